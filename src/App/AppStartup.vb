Imports Microsoft.Win32
Imports Microsoft.VisualBasic.CompilerServices

Namespace App
''' <summary>
''' Shared startup state and helpers. As a module, its members are shared for the whole process, and
''' Sub New runs once before the first member is used. Every field declared without a type is Object
''' and is used late-bound.
''' </summary>
Friend Module AppStartup
    ''' <summary>
    ''' Sub New sets dto to an empty String, so it starts as "" rather than Nothing. Being Object,
    ''' it can later hold any type, and every member access on it is resolved at run time against
    ''' whatever it holds at that moment.
    ''' </summary>
    Public dto
    ''' <summary>
    ''' Text2 is the only one of these six fields that Sub New never assigns, so it stays Nothing
    ''' until other code sets it. Late-bound string use treats Nothing as "", but a DirectCast of it
    ''' to String gives Nothing and a member call on it throws NullReferenceException.
    ''' </summary>
    Public Text2
    ''' <summary>
    ''' dtq, dtr, dts and dtt are set to "" in Sub New along with dto, so they all begin as empty
    ''' Strings in the same initialiser pass.
    ''' </summary>
    Public dtq
    Public dtr
    Public dts
    Public dtt
    ''' <summary>
    ''' dtu, Time2 and Time3 each take their own Now reading in Sub New, so they can differ by a few
    ''' ticks.
    ''' </summary>
    Public dtu As Date
    ''' <summary>
    ''' Time2 is read after dtu and before Time3, so when the clock ticks between the reads the
    ''' three values are non-decreasing in that order.
    ''' </summary>
    Public Time2 As Date
    Public Time3 As Date
    ''' <summary>
    ''' Sub New builds this gateway with the Network session kind. dty is built with the same kind,
    ''' but it is a separate object, so whatever one instance holds does not appear on the other.
    ''' </summary>
    Public PrimaryGateway
    ''' <summary>
    ''' A second Network-kind gateway, created right after PrimaryGateway. Because it is a distinct
    ''' instance, code must pick the right field rather than treat the two as interchangeable.
    ''' </summary>
    Public dty
    ''' <summary>
    ''' This is the only gateway built with the Local session kind, and it is the one
    ''' RunStartupAction hands the startup item path to.
    ''' </summary>
    Public Database
    ''' <summary>
    ''' dua and dub each get their own Configuration.ConfigLoader in Sub New, so settings loaded
    ''' through one are held by that object only.
    ''' </summary>
    Public dua
    Public dub
    Public Text7
    Public Text8
    ''' <summary>
    ''' A Boolean field already starts as False. Sub New assigns False again, so the value is False
    ''' no matter what runs first.
    ''' </summary>
    Public Flag1 As Boolean
    Public Text9
    Public Text10
    Public Text11
    Public Flag2 As Boolean
    ''' <summary>
    ''' Holds an Effects.StateMachine created in Sub New. The field is Object, so every call on it
    ''' is late-bound and a misspelt member name fails only at run time.
    ''' </summary>
    Public CurrentState
    ''' <summary>
    ''' Despite the field name, this holds a Startup.StateInitializer instance, not an item picked
    ''' from a list.
    ''' </summary>
    Public SelectedItem
    ''' <summary>
    ''' Holds a new bg.GridRow instance created in Sub New. Because the field is Object, the
    ''' compiler does not check any member access on it.
    ''' </summary>
    Public SelectedRow
    ''' <summary>
    ''' dum, dun and duo are each filled with a fresh instance of their own class in Sub New, in the
    ''' order dum, dun, duo.
    ''' </summary>
    Public dum
    Public dun
    Public duo
    ''' <summary>
    ''' Count1, Count2 and Count3 are never assigned in this module, so they hold 0 until other code
    ''' changes them.
    ''' </summary>
    Public Count1 As Long
    Public Count2 As Long
    Public Count3 As Long
    ''' <summary>
    ''' Text12, Text13 and Text14 are set to "" at the end of Sub New, after every object field has
    ''' been constructed.
    ''' </summary>
    Public Text12
    Public Text13
    Public Text14
    ''' <summary>
    ''' Set in Sub New from resource 7520, the same string ReadRegistryPath returns when its
    ''' registry value is absent.
    ''' </summary>
    Public DefaultPath
    ''' <summary>
    ''' A structure held in a module field. LoadSettings assigns its members in place, but any copy
    ''' taken before that keeps the old values, and before LoadSettings runs every member is
    ''' Nothing.
    ''' </summary>
    Public Settings As ServerSettings

    ''' <summary>
    ''' ResetCache runs first, so StartupHelper.Initialize has finished before any gateway, loader
    ''' or state object below is constructed.
    ''' </summary>
    Sub New()
        ' A module's Sub New is its shared constructor. If Initialize, or any constructor below,
        ' throws, the module fails to initialise, and every later use of any member of this module
        ' throws TypeInitializationException for the rest of the process.
        ResetCache()
        ' Sub New assigns these fields to "" so that late-bound string use sees an empty String
        ' rather than Nothing.
        dto = ""
        dtq = ""
        dtr = ""
        dts = ""
        dtt = ""
        ' Each GetCurrentTime call reads Now separately, which is why the three Date fields are
        ' not guaranteed to be equal.
        dtu = GetCurrentTime()
        Time2 = GetCurrentTime()
        Time3 = GetCurrentTime()
        ' The objects are constructed in the order written here. A constructor that throws stops
        ' the rest, and the whole module initialisation fails as described above.
        PrimaryGateway = New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Network)
        dty = New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Network)
        Database = New App.Data2.DatabaseGateway(ek.SessionKinds.SessionKind.Local)
        ' Two separate loaders are built here, and neither receives a path or argument at
        ' construction.
        dua = New Configuration.ConfigLoader()
        dub = New Configuration.ConfigLoader()
        Text7 = ""
        Text8 = ""
        Flag1 = False
        Text9 = ""
        Text10 = ""
        Text11 = ""
        Flag2 = False
        ' CurrentState, SelectedItem and SelectedRow are created after the gateways and loaders,
        ' so their constructors can rely on those fields already being set.
        CurrentState = New Effects.StateMachine()
        SelectedItem = New Startup.StateInitializer()
        SelectedRow = New bg.GridRow()
        dum = New Core.Bootstrap2()
        dun = New gq.ColumnRecord()
        duo = New App.Runtime.StartupSequence()
        Text12 = ""
        Text13 = ""
        Text14 = ""
        ' DefaultPath is read from resources once, here. ReadRegistryPath looks up resource 7520
        ' again on each call, so the two agree as long as GetString returns the same text for the
        ' same id.
        DefaultPath = hh.ResourceStrings.GetString(7520)
    End Sub

    ''' <summary>
    ''' Applies the startup item through the local settings gateway, then loads the server settings.
    ''' A failure in the first step, whether thrown or returned as False, never stops the second.
    ''' </summary>
    Public Sub RunStartupAction()
        ' The Try covers building the path as well as the gateway call. Exceptions from
        ' GetStartupPath, CombinePaths or the resource lookup are swallowed too, and the caught
        ' exception is neither logged nor kept.
        Try
            ' CombinePaths concatenates with no separator, and Application.StartupPath has no
            ' trailing backslash. The resource string therefore has to begin with its own
            ' backslash.
            InvokeStartupItem(Database, CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(7526)))
        Catch ex As Exception
        End Try
        ' RunSettingsLoad sits outside the Try. An exception from LoadSettings, such as a failed
        ' DirectCast or an error inside IniFileApi.GetIni, therefore reaches the caller of
        ' RunStartupAction.
        RunSettingsLoad()
    End Sub

    ''' <summary>
    ''' All six reads use the same file under the startup folder and the same section; only the key
    ''' differs. Members are assigned in order. If ReadSettingValue hands back anything other than a
    ''' String, DirectCast throws and the members after that point keep their previous values.
    ''' </summary>
    Public Sub LoadSettings()
        ' Settings is the module field itself, not a copy, so each assignment writes straight into
        ' the shared structure. The file path is rebuilt from the startup folder and resource 3710
        ' on every line, resource 7566 names the section, and "" is passed to GetIni as the
        ' default value.
        Settings.ReportField1 = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7580), ""), String)
        Settings.ReportField2 = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7592), ""), String)
        Settings.ReportField3 = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7614), ""), String)
        Settings.ReportField4 = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7644), ""), String)
        Settings.ReportField5 = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7658), ""), String)
        ' PrinterName is assigned last. If any of the five earlier reads throws, this member keeps
        ' whatever value it had before the call.
        Settings.PrinterName = DirectCast(ReadSettingValue(CombinePaths(GetStartupPath(), hh.ResourceStrings.GetString(3710)), hh.ResourceStrings.GetString(7566), hh.ResourceStrings.GetString(7674), ""), String)
    End Sub

    ''' <summary>
    ''' Returns the whole file as text. An empty path, a missing file and any exception all give the
    ''' same resource 7692 string, so a caller cannot tell a failure from a file whose content
    ''' equals that string.
    ''' </summary>
    Public Function ReadTextFile(path As Object) As String
        ' result gets a value on every branch below, so the final Return never hands back an
        ' unassigned String.
        Dim result As String
        Dim isEmpty As Boolean
        Dim stream As IO.FileStream
        Dim reader As IO.StreamReader
        Dim content As String
        ' StrComp treats Nothing as "", so a Nothing path takes this branch as well.
        isEmpty = CompareStrings(path, "", False) = 0
        If isEmpty Then
            ' Resource 7692 is the single fallback value; this empty-path case, the missing-file
            ' case and the catch all return it.
            result = hh.ResourceStrings.GetString(7692)
        Else
            Try
                ' File.Exists returns False for a path that names a folder, a path with invalid
                ' characters, or one the process cannot access, rather than throwing. Those paths
                ' therefore take the Else branch and get the fallback.
                Dim exists As Boolean = FileExists(path)
                If exists Then
                    ' This FileStream constructor asks for read and write access. A read-only
                    ' file, or one another process holds open for writing, throws here and ends in
                    ' the fallback string.
                    stream = New IO.FileStream(DirectCast(path, String), IO.FileMode.Open)
                    ' A byte order mark in the file overrides this encoding. Without one, the text
                    ' is decoded in the current ANSI code page, so the same file can read
                    ' differently on machines with different system locales.
                    reader = New IO.StreamReader(stream, DirectCast(GetDefaultEncoding(), System.Text.Encoding))
                    ' ReadToEnd reads from the current position, which for a freshly opened stream
                    ' is the start, so the whole file is loaded into one String in memory.
                    content = DirectCast(AsText(ReadToEnd(reader)), String)
                    ' Closing the reader also closes the stream under it, so the later stream
                    ' close has no further effect.
                    CloseReader(reader)
                    CloseStream(stream)
                    ' content is the file text as decoded, with line endings and any trailing
                    ' newline kept exactly as stored.
                    result = content
                Else
                    ' A missing file returns the same string as an empty path, so callers cannot
                    ' tell these two cases apart.
                    result = hh.ResourceStrings.GetString(7692)
                End If
            Catch ex As Exception
                ' Every exception type lands here, including access denied, a sharing violation
                ' and a decoding error, and all become the same fallback.
                result = hh.ResourceStrings.GetString(7692)
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Encrypts text with key (TripleDES through Crypto.PasswordCipher.Encrypt, which needs no
    ''' hidden string). The result depends only on text and key, so it can be compared with a
    ''' value stored earlier.
    ''' </summary>
    Public Function dva(text As Object, key As Object) As String
        ' A non-String key throws InvalidCastException before any encryption is attempted, and dva
        ' does not catch it. A new PasswordCipher is built on every call, so nothing is cached
        ' between calls.
        Return DirectCast(EncryptText(New Crypto.PasswordCipher(DirectCast(key, String)), text), String)
    End Function

    ''' <summary>
    ''' Decrypts what dva made with the same key. Text that does not decrypt gives "", so the
    ''' connection parts decrypted in Sub New can never stop this module from starting.
    ''' </summary>
    Public Function dvb(text As Object, key As Object) As String
        Try
            ' The cipher is rebuilt from the key on each call. The Try also covers the key cast,
            ' so a non-String key gives "" here instead of throwing as it does in dva.
            Return DirectCast(DecryptText(New Crypto.PasswordCipher(DirectCast(key, String)), text), String)
        Catch ex As Exception
            ' Because failure returns "", a caller cannot tell a failed decryption from an empty
            ' result by the returned value alone.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads value 7706 from the current-user subkey named by resource 3736 and returns "" when the
    ''' value is absent. The subkey is opened writable and created when missing, so even a read
    ''' leaves it in place. A user without write permission on it gets an exception rather than a
    ''' read-only handle.
    ''' </summary>
    Public Function ReadRegistryValue() As String
        Dim value As String
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        ' This initial "" is overwritten on both branches below, so it only matters if the code
        ' between here and there is changed.
        value = ""
        ' My.Computer returns a Computer object, which derives from ServerComputer, so the cast in
        ' GetRegistry succeeds. CurrentUser is the per-user hive, so every Windows user has their
        ' own copy of these values.
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        ' OpenSubKey returns Nothing rather than throwing when the subkey does not exist, which is
        ' what makes the keyMissing test below work.
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            ' CreateSubKey opens the subkey if it already exists or creates it otherwise, and
            ' returns a writable handle in both cases.
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        ' GetValue returns Nothing for a missing name, which is the absence test here. The value
        ' is then read a second time for the result.
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7706)) Is Nothing
        If valueMissing Then
            value = ""
        Else
            ' A present value is returned even when it is an empty string; only a missing name
            ' gives "" through the other branch. A DWORD of 5, for example, comes back as "5".
            value = DirectCast(ConvertToString(GetRegistryValue(appKey, hh.ResourceStrings.GetString(7706))), String)
        End If
        ' Only appKey is closed here. The String in value was already copied out of the registry,
        ' so it stays valid after the handle is released.
        appKey.Close()
        Return value
    End Function

    ''' <summary>
    ''' Stores value under 7706 in the same subkey, creating the subkey first if needed. Both
    ''' branches make the same call, because SetValue creates the name or overwrites it.
    ''' </summary>
    Public Sub WriteRegistryValue(value As Object)
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        ' The open, create and absence-test steps are the same as in ReadRegistryValue, so a write
        ' also creates the subkey when it is missing.
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        ' The result of this read changes nothing about what is written, because both branches
        ' make the same SetValue call.
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7706)) Is Nothing
        If valueMissing Then
            ' value goes to SetValue as Object, so its runtime type decides the registry kind
            ' stored (see SetRegistryValue). An Integer written here later reads back through
            ' ReadRegistryValue as its decimal text.
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7706), value)
        Else
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7706), value)
        End If
        ' Closing the handle releases it. Whether the write reaches disk immediately is left to
        ' the registry, since no flush is requested.
        appKey.Close()
    End Sub

    ''' <summary>
    ''' Reads value 7730 from the same subkey and returns "" when it is absent. This method never
    ''' writes the value, so it exists only once WriteRegistryValueAlt or something outside this
    ''' module has stored it.
    ''' </summary>
    Public Function ReadOrCreateInstallId() As String
        Dim value As String
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        Dim generator As New Random()
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        ' This method reads the same subkey as ReadRegistryValue but a different value name,
        ' resource 7730, so the two values are independent.
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        ' The same test-then-read pattern is used, and the value name is looked up from resources
        ' once for the test and once more for the read.
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7730)) Is Nothing
        If valueMissing Then
            value = ""
        Else
            ' A stored value is converted through CStr, so a DWORD comes back as decimal text and
            ' a multi-string value throws.
            value = DirectCast(ConvertToString(GetRegistryValue(appKey, hh.ResourceStrings.GetString(7730))), String)
        End If
        appKey.Close()
        Return value
    End Function

    ''' <summary>
    ''' Writes value 7730, the one ReadOrCreateInstallId reads back.
    ''' </summary>
    Public Sub WriteRegistryValueAlt(value As Object)
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7730)) Is Nothing
        If valueMissing Then
            ' This writes to name 7730 in the same subkey that ReadOrCreateInstallId reads, so a
            ' value written here is what that method returns next.
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7730), value)
        Else
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7730), value)
        End If
        appKey.Close()
    End Sub

    ''' <summary>
    ''' Same pattern for value 7766: the subkey is created if missing, and an absent value gives "".
    ''' </summary>
    Public Function ReadRegistryString() As String
        Dim value As String
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        value = ""
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        ' The same subkey is opened writable and created when missing, as in the other registry
        ' helpers; only the value name, 7766, differs.
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7766)) Is Nothing
        If valueMissing Then
            value = ""
        Else
            ' An empty stored string is returned as "", which looks the same as an absent value,
            ' so callers cannot tell those two cases apart.
            value = DirectCast(ConvertToString(GetRegistryValue(appKey, hh.ResourceStrings.GetString(7766))), String)
        End If
        appKey.Close()
        Return value
    End Function

    ''' <summary>
    ''' Writes value 7766, the one ReadRegistryString reads back.
    ''' </summary>
    Public Sub WriteRegistryString(value As Object)
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7766)) Is Nothing
        If valueMissing Then
            ' The value's runtime type sets the stored kind here as well, so writing an Integer
            ' and then reading it back through ReadRegistryString gives its decimal text.
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7766), value)
        Else
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7766), value)
        End If
        appKey.Close()
    End Sub

    ''' <summary>
    ''' Removes every occurrence of two resource strings, matched case-sensitively. The output of
    ''' the first pass feeds the second, so if removing the first string joins text into an
    ''' occurrence of the second, that occurrence is removed too.
    ''' </summary>
    Public Function ReplaceSubstring(text As Object) As String
        Dim result As String
        Dim isNull As Boolean
        result = ""
        ' Start 1 keeps the whole string, since a larger start would drop the characters before
        ' it. Count -1 replaces every match.
        text = ReplaceText(text, hh.ResourceStrings.GetString(7784), "", 1, -1, CompareMethod.Binary)
        text = ReplaceText(text, hh.ResourceStrings.GetString(7790), "", 1, -1, CompareMethod.Binary)
        ' Strings.Replace returns Nothing for an empty or Nothing input, so this check is what
        ' keeps the result "" instead of Nothing.
        isNull = text Is Nothing
        If isNull Then
            text = ""
        End If
        result = DirectCast(text, String)
        Return result
    End Function

    ''' <summary>
    ''' There is no size threshold: this returns True for an existing file of at least one byte and
    ''' False for a missing or zero-length file. Only ApplicationException is caught. Other
    ''' exceptions, such as an InvalidCastException from a path that is not a String, reach the
    ''' caller.
    ''' </summary>
    Public Function IsLargeFile(path As Object) As Boolean
        Dim result As Boolean
        Dim info As IO.FileInfo
        Dim isEmpty As Boolean
        Try
            Dim exists As Boolean = FileExists(path)
            If exists Then
                info = New IO.FileInfo(DirectCast(path, String))
                isEmpty = GetFileLength(info) <= 0
                If isEmpty Then
                    result = False
                Else
                    result = True
                End If
                info = Nothing
            Else
                result = False
            End If
        Catch ex As ApplicationException
            result = False
        End Try
        ' Forces a full, blocking collection on every call that ends normally or through
        ' ApplicationException, so calling this in a loop pays that cost each time.
        CollectGarbage()
        Return result
    End Function

    ''' <summary>
    ''' Does work only when path does not exist as a file. It then creates each missing parent
    ''' folder of path and deletes nothing. When the file already exists its folders exist too, so
    ''' returning early leaves nothing undone.
    ''' </summary>
    Public Sub DeleteOldFiles(path As Object)
        Dim missing As Boolean
        Dim parts As String()
        Dim folder As String
        Dim index As Integer
        Dim folderMissing As Boolean
        missing = Not FileExists(path)
        If Not missing Then
            Return
        End If
        ' path must not be Nothing: File.Exists returns False for it, and the Split here then
        ' throws NullReferenceException.
        parts = DirectCast(SplitText(path, New Char() {"\"c}), String())
        folder = String.Empty
        ' The loop stops at Length - 2 so the last segment, the file name, is never made a folder.
        ' Example: "C:\a\b\f.txt" splits into 4 parts, so three folders are built cumulatively
        ' from "C:", "a" and "b". A path with no backslash gives one part, and the loop does not
        ' run.
        For index = 0 To parts.Length - 2
            ' Each segment is trimmed before joining. A folder name with leading or trailing
            ' spaces is therefore created without them, and can differ from the folder the later
            ' copy writes to.
            folder = DirectCast(ConcatThree(folder, TrimText(parts(index)), hh.ResourceStrings.GetString(7796)), String)
            folderMissing = Not DirectoryExists(folder)
            If folderMissing Then
                CreateDirectory(folder)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies source over target and leaves source in place. A missing or zero-length source makes
    ''' this return before target is touched.
    ''' </summary>
    Public Sub ReplaceWithCopy(source As Object, target As Object)
        Dim sourceMissing As Boolean
        sourceMissing = Not IsLargeFileCheck(source)
        If sourceMissing Then
            Return
        End If
        ' The folders have to exist before both the delete and the copy. File.Delete throws
        ' DirectoryNotFoundException when the folder is missing, while a missing file in an
        ' existing folder is no error.
        DeleteOldFilesCheck(target)
        ' If the copy below throws, the old target has already been removed.
        DeleteFile(target)
        CopyFile(source, target, True)
    End Sub

    ''' <summary>
    ''' Reads value 7802. When it is absent the result is resource 7520, the same string as
    ''' DefaultPath, not "".
    ''' </summary>
    Public Function ReadRegistryPath() As String
        Dim value As String
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        ' The fallback is assigned before the registry is touched. If opening or creating the
        ' subkey throws, though, the exception propagates and this default is never returned.
        value = hh.ResourceStrings.GetString(7520)
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        ' Only a missing name counts as absent. A stored empty string is a present value and is
        ' returned as "" rather than replaced by the resource 7520 default.
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7802)) Is Nothing
        If valueMissing Then
            ' This reassigns the same resource string that was set at the start, so a missing
            ' value and the initial default give identical results.
            value = hh.ResourceStrings.GetString(7520)
        Else
            ' A stored path is returned exactly as written, with no trimming, expansion of the
            ' path or check that it exists.
            value = DirectCast(ConvertToString(GetRegistryValue(appKey, hh.ResourceStrings.GetString(7802))), String)
        End If
        appKey.Close()
        Return value
    End Function

    ''' <summary>
    ''' Writes value 7802, the one ReadRegistryPath reads back.
    ''' </summary>
    Public Sub WriteRegistryPath(value As Object)
        Dim userKey As RegistryKey
        Dim appKey As RegistryKey
        Dim keyMissing As Boolean
        Dim valueMissing As Boolean
        userKey = DirectCast(GetCurrentUserKey(GetRegistry(GetRegistryRoot())), RegistryKey)
        appKey = DirectCast(OpenSubKey(userKey, hh.ResourceStrings.GetString(3736), True), RegistryKey)
        keyMissing = appKey Is Nothing
        If keyMissing Then
            appKey = DirectCast(CreateSubKey(userKey, hh.ResourceStrings.GetString(3736)), RegistryKey)
        End If
        ' The same subkey as the other helpers is used, under name 7802, which ReadRegistryPath
        ' reads. Writing the default string here makes a later read indistinguishable from an
        ' absent value.
        valueMissing = GetRegistryValue(appKey, hh.ResourceStrings.GetString(7802)) Is Nothing
        If valueMissing Then
            ' A Nothing value throws ArgumentNullException from SetValue after the subkey has
            ' already been created, so the subkey can exist even though the write failed.
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7802), value)
        Else
            SetRegistryValue(appKey, hh.ResourceStrings.GetString(7802), value)
        End If
        appKey.Close()
    End Sub

    ''' <summary>
    ''' Builds a table of key and code pairs, then maps each character of text. Codes 1 to 159 pass
    ''' through unchanged. Codes outside the table range, and 0, give "". Any other code gives the
    ''' key of the last entry whose code is at or below it. With mode 1, the default, only the first
    ''' character of each mapped piece is kept; any other mode keeps the whole piece. Empty or
    ''' Nothing text returns "".
    ''' </summary>
    Public Function ProcessRecords(text As Object, Optional mode As Long = 1) As Object
        ' Declared without types, all nine locals are Object, so every comparison, subtraction and
        ' index below is resolved at run time.
        Dim result, table, buffer, code, index, part, values, keys, position
        ' CreateObject throws when the class named by resource 7832 is not registered on the
        ' machine, so this method only works where that COM class is installed.
        table = GetObjectValue(CreateComObject(hh.ResourceStrings.GetString(7832), ""))
        ' Entries are added in ascending order of code, from -20319 up to -10254. The backward
        ' search below relies on the table returning them in the order added, so a new entry has
        ' to go in its sorted place rather than at the end. The first code matches the lower bound
        ' of the range check, which is what lets every looked-up character find an entry.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7886), -20319}, Nothing, Nothing, Nothing, True)
        ' Each call passes a two-element array, the key string then the code, to the method named
        ' by resource 7876. There are 396 such calls, from here to the last entry.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7892), -20317}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7900), -20304}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7908), -20295}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7918), -20292}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7926), -20283}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7934), -20265}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7944), -20257}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7954), -20242}, Nothing, Nothing, Nothing, True)
        ' The next entry jumps from -20230 to -20051. A code such as -20100 therefore scans past
        ' -20051, which is too high, and stops at this entry.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7966), -20230}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7976), -20051}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7986), -20036}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(7996), -20032}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8008), -20026}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8016), -20002}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8028), -19990}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8040), -19986}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8050), -19982}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8060), -19976}, Nothing, Nothing, Nothing, True)
        ' Codes from -19975 up to -19806 fall between the entry before this one and this one, so
        ' they all map to the key added at -19976.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8072), -19805}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8080), -19784}, Nothing, Nothing, Nothing, True)
        ' This entry and the next differ by one, so this key covers exactly one code, -19775. The
        ' code -19774 belongs to the next entry.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8088), -19775}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8096), -19774}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8106), -19763}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8116), -19756}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8128), -19751}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8138), -19746}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8146), -19741}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8158), -19739}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8168), -19728}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8180), -19725}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8192), -19715}, Nothing, Nothing, Nothing, True)
        ' After -19715 the next code is -19540, so codes -19714 to -19541 map to the key added at
        ' -19715.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8206), -19540}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8218), -19531}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8228), -19525}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8240), -19515}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8254), -19500}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8264), -19484}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8278), -19479}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8290), -19467}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8300), -19289}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8314), -19288}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8328), -19281}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8344), -19275}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8356), -19270}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8368), -19263}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8380), -19261}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8388), -19249}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8400), -19243}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8410), -19242}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8418), -19238}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8430), -19235}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8440), -19227}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8450), -19224}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8460), -19218}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8468), -19212}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8478), -19038}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8488), -19023}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8500), -19018}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8510), -19006}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8518), -19003}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8530), -18996}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8538), -18977}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8550), -18961}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8562), -18952}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8572), -18783}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8584), -18774}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8594), -18773}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8606), -18763}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8616), -18756}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8624), -18741}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8636), -18735}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8646), -18731}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8656), -18722}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8666), -18710}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8672), -18697}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8680), -18696}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8688), -18526}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8696), -18518}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8706), -18501}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8718), -18490}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8728), -18478}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8738), -18463}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8750), -18448}, Nothing, Nothing, Nothing, True)
        ' -18448, -18447 and -18446 are consecutive entries, so each of the first two covers a
        ' single code and -18446 covers every code up to -18240.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8758), -18447}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8768), -18446}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8776), -18239}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8784), -18237}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8794), -18231}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8804), -18220}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8816), -18211}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8826), -18201}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8834), -18184}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8844), -18183}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8854), -18181}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8866), -18012}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8878), -17997}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8888), -17988}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8896), -17970}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8906), -17964}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8918), -17961}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8930), -17950}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8944), -17947}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8954), -17931}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8964), -17928}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8974), -17922}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8982), -17759}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(8992), -17752}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9002), -17733}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9014), -17730}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9024), -17721}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9032), -17703}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9042), -17701}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9052), -17697}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9064), -17692}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9076), -17683}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9086), -17676}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9094), -17496}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9104), -17487}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9116), -17482}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9128), -17468}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9142), -17454}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9152), -17433}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9162), -17427}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9172), -17417}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9180), -17202}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9190), -17185}, Nothing, Nothing, Nothing, True)
        ' The step from -17185 to -16983 is one of the wider gaps. A code of -17000 scans down to
        ' -17185 and takes that entry's key.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9202), -16983}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9216), -16970}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9228), -16942}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9238), -16915}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9248), -16733}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9260), -16708}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9274), -16706}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9284), -16689}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9292), -16664}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9304), -16657}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9314), -16647}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9324), -16474}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9332), -16470}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9342), -16465}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9352), -16459}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9364), -16452}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9374), -16448}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9382), -16433}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9392), -16429}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9404), -16427}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9416), -16423}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9426), -16419}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9434), -16412}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9444), -16407}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9456), -16403}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9468), -16401}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9482), -16393}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9492), -16220}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9502), -16216}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9512), -16212}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9520), -16205}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9530), -16202}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9540), -16187}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9552), -16180}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9562), -16171}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9570), -16169}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9580), -16158}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9592), -16155}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9600), -15959}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9610), -15958}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9622), -15944}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9636), -15933}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9648), -15920}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9658), -15915}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9668), -15903}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9680), -15889}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9690), -15878}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9702), -15707}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9712), -15701}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9720), -15681}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9728), -15667}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9740), -15661}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9750), -15659}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9760), -15652}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9770), -15640}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9778), -15631}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9788), -15625}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9798), -15454}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9810), -15448}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9820), -15436}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9828), -15435}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9838), -15419}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9848), -15416}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9860), -15408}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9868), -15394}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9880), -15385}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9892), -15377}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9902), -15375}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9912), -15369}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9924), -15363}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9934), -15362}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9942), -15183}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9952), -15180}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9960), -15165}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9968), -15158}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9978), -15153}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(9988), -15150}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10000), -15149}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10010), -15144}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10018), -15143}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10028), -15141}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10038), -15140}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10050), -15139}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10058), -15128}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10070), -15121}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10084), -15119}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10096), -15117}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10106), -15110}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10116), -15109}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10128), -14941}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10138), -14937}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10150), -14933}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10158), -14930}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10166), -14929}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10178), -14928}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10188), -14926}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10198), -14922}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10204), -14921}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10212), -14914}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10220), -14908}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10230), -14902}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10240), -14894}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10252), -14889}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10262), -14882}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10272), -14873}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10282), -14871}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10294), -14857}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10302), -14678}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10314), -14674}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10326), -14670}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10336), -14668}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10346), -14663}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10358), -14654}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10366), -14645}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10374), -14630}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10382), -14594}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10392), -14429}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10404), -14407}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10418), -14399}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10430), -14384}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10440), -14379}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10450), -14368}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10462), -14355}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10476), -14353}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10486), -14345}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10494), -14170}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10506), -14159}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10516), -14151}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10526), -14149}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10536), -14145}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10548), -14140}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10558), -14137}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10566), -14135}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10576), -14125}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10588), -14123}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10596), -14122}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10608), -14112}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10618), -14109}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10626), -14099}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10638), -14097}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10648), -14094}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10658), -14092}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10668), -14090}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10676), -14087}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10686), -14083}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10696), -13917}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10708), -13914}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10718), -13910}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10726), -13907}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10736), -13906}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10748), -13905}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10758), -13896}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10770), -13894}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10782), -13878}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10796), -13870}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10808), -13859}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10818), -13847}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10830), -13831}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10844), -13658}, Nothing, Nothing, Nothing, True)
        ' -13658, -13611, -13601 and -13406 are added in turn, so -13500 stops at -13601 and takes
        ' that key.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10854), -13611}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10866), -13601}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10876), -13406}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10888), -13404}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10902), -13400}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10916), -13398}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10932), -13395}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10944), -13391}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10956), -13387}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10968), -13383}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10976), -13367}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10988), -13359}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(10998), -13356}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11006), -13343}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11018), -13340}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11028), -13329}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11038), -13326}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11048), -13318}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11056), -13147}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11066), -13138}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11076), -13120}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11088), -13107}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11098), -13096}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11106), -13095}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11118), -13091}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11126), -13076}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11138), -13068}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11150), -13063}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11160), -13060}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11172), -12888}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11184), -12875}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11194), -12871}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11202), -12860}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11214), -12858}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11224), -12852}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11234), -12849}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11244), -12838}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11252), -12831}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11262), -12829}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11272), -12812}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11284), -12802}, Nothing, Nothing, Nothing, True)
        ' Codes -12801 to -12608 map to the -12802 entry added just before this one.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11294), -12607}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11304), -12597}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11316), -12594}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11324), -12585}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11332), -12556}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11340), -12359}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11350), -12346}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11362), -12320}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11376), -12300}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11388), -12120}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11398), -12099}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11408), -12089}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11420), -12074}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11434), -12067}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11444), -12058}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11452), -12039}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11464), -11867}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11474), -11861}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11484), -11847}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11492), -11831}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11502), -11798}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11514), -11781}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11524), -11604}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11532), -11589}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11540), -11536}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11550), -11358}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11562), -11340}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11570), -11339}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11582), -11324}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11592), -11303}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11600), -11097}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11612), -11077}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11622), -11067}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11632), -11055}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11640), -11052}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11650), -11045}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11660), -11041}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11672), -11038}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11682), -11024}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11690), -11020}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11700), -11019}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11710), -11018}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11722), -11014}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11732), -10838}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11744), -10832}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11756), -10815}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11770), -10800}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11782), -10790}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11792), -10780}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11804), -10764}, Nothing, Nothing, Nothing, True)
        ' Codes -10763 to -10588 resolve to the -10764 entry, the one added immediately before
        ' this one.
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11818), -10587}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11828), -10544}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11842), -10533}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11854), -10519}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11864), -10331}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11876), -10329}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11890), -10328}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11904), -10322}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11920), -10315}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11932), -10309}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11944), -10307}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11956), -10296}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11964), -10281}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11976), -10274}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11986), -10270}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(11994), -10262}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(12006), -10260}, Nothing, Nothing, Nothing, True)
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(12016), -10256}, Nothing, Nothing, Nothing, True)
        ' This is the last entry. The range check lets codes up to -10247 through, so every code
        ' from -10254 to -10247 inclusive maps to this key, while -10246 is rejected and gives "".
        InvokeMember(table, Nothing, hh.ResourceStrings.GetString(7876), New Object() {hh.ResourceStrings.GetString(12026), -10254}, Nothing, Nothing, Nothing, True)
        ' Starting from "" means text with no characters, or Nothing, returns "", since Len of
        ' Nothing is 0 and the loop does not run.
        buffer = ""
        ' The loop bound is evaluated once, before the first pass. GetStringLength casts text to
        ' String, so text that is neither a String nor Nothing throws InvalidCastException before
        ' any character is processed.
        For index = 1 To GetStringLength(text)
            ' Asc works in the system ANSI code page. On a double-byte code page a character
            ' outside the single-byte range comes back as a negative 16-bit value, the same form
            ' the table codes take. On a machine with a different code page the same text gives
            ' different codes and so different output.
            code = GetCharCode(GetSubstring(text, ToInteger(index), 1))
            ' Codes 1 to 159 are copied through with Chr, so ASCII letters, digits and punctuation
            ' survive as they are: "A" (65) stays "A".
            If ToBoolean(AndValues(IsGreater(code, 0, False), IsLess(code, 160, False))) Then
                part = GetCharFromCode(ToInteger(code))
            ElseIf ToBoolean(OrValues(IsLess(code, -20319, False), IsGreater(code, -10247, False))) Then
                part = ""
            Else
                ' Values and keys are fetched by late-bound member names and read again for every
                ' character that reaches this branch.
                values = GetObjectValue(GetMember(table, Nothing, hh.ResourceStrings.GetString(12036), New Object() {}, Nothing, Nothing, Nothing))
                keys = GetObjectValue(GetMember(table, Nothing, hh.ResourceStrings.GetString(12050), New Object() {}, Nothing, Nothing, Nothing))
                ' Scans from the last index down and stops at the first entry whose code is at or
                ' below the character's code. Example: -20300 passes -20295, which is too high,
                ' and stops at -20304, the third entry. Every code that reaches this branch is at
                ' least -20319, the first entry, so the scan stops at index 0 at the latest and
                ' position never runs past it.
                For position = SubtractValues(GetMember(table, Nothing, hh.ResourceStrings.GetString(12062), New Object() {}, Nothing, Nothing, Nothing), 1) To 0 Step -1
                    ' An exact match stops the scan as well. The code -20317 stops at the second
                    ' entry, the one added with -20317, rather than moving down to -20319.
                    If CompareLessEqual(GetIndexed(values, New Object() {position}, Nothing), code, False) Then
                        Exit For
                    End If
                Next
                ' Exit For leaves position at the index that matched, so keys and values are read
                ' at the same index and stay paired only if the table keeps them in the same
                ' order.
                part = GetObjectValue(GetIndexed(keys, New Object() {position}, Nothing))
            End If
            ' mode is compared with 1 exactly. Left keeps one character of the piece, and an empty
            ' piece stays empty, so unmapped characters add nothing in either mode.
            If mode = 1 Then
                ' ConvertToString turns a Char from Chr, or a key, into a String so Left can take
                ' its first character. The Chr branch already gives one character, so mode 1
                ' changes nothing for it.
                buffer = ConcatenateObjects(buffer, GetLeftSubstring(ConvertToString(part), 1))
            Else
                buffer = ConcatenateObjects(buffer, part)
            End If
        Next
        ' Setting table to Nothing only drops this reference; the COM object is released when its
        ' runtime wrapper is collected. The whole table is rebuilt on each call, so nothing
        ' carries over between calls.
        table = Nothing
        ' buffer only grows through &, so it is always a String here. The result is returned as
        ' Object to match the function's declared type.
        result = GetObjectValue(buffer)
        Return result
    End Function

    Friend Sub ResetCache()
        ' ResetCache does nothing but forward to this call; Sub New depends on that call happening
        ' before anything else it builds.
        hi.StartupHelper.Initialize()
    End Sub

    Friend Function GetCurrentTime() As Date
        ' Now is local time and is limited by the system clock's resolution, so two calls in quick
        ' succession can return the same value.
        Return Now
    End Function

    Friend Function AlwaysTrue() As Boolean
        ' AlwaysTrue returns the constant True and takes no input, so it can stand in any Boolean
        ' condition without changing that condition's result.
        Return True
    End Function

    Friend Function AlwaysFalse() As Boolean
        ' AlwaysFalse returns the constant False with no side effects.
        Return False
    End Function

    ''' <summary>
    ''' The executable's folder, without a trailing backslash.
    ''' </summary>
    Friend Function GetStartupPath() As Object
        ' Application.StartupPath is the folder of the running executable, not the current working
        ' directory, so these paths stay the same however the process was launched.
        Return Application.StartupPath
    End Function

    ''' <summary>
    ''' Plain concatenation with no separator and no normalisation. Both arguments must be String or
    ''' Nothing, since DirectCast throws for any other type.
    ''' </summary>
    Friend Function CombinePaths(first As Object, second As Object) As Object
        ' Nothing on either side becomes "". "C:\App" & "\x.ini" gives "C:\App\x.ini", but
        ' "C:\App" & "x.ini" gives "C:\Appx.ini", because no separator is ever inserted.
        Return DirectCast(first, String) & DirectCast(second, String)
    End Function

    ''' <summary>
    ''' Returns the gateway's Boolean result, which RunStartupAction discards.
    ''' </summary>
    Friend Function InvokeStartupItem(gateway As Object, path As Object) As Boolean
        ' The cast accepts a DatabaseGateway or a derived type; anything else, including Nothing
        ' passed through unchanged to the call, fails here. path is handed to TryApplySettings as
        ' given.
        Return DirectCast(gateway, App.Data2.DatabaseGateway).TryApplySettings(path)
    End Function

    Friend Sub SetProjectError(ex As Object)
        ' SetProjectError records the exception in the Visual Basic Err object, so Err.Number and
        ' Err.Description describe it afterwards.
        ProjectData.SetProjectError(DirectCast(ex, Exception))
    End Sub

    Friend Sub ClearProjectError()
        ' Err.Clear resets Err.Number to 0 and empties the description, undoing what
        ' SetProjectError recorded.
        Err.Clear()
    End Sub

    Friend Sub RunSettingsLoad()
        ' This only forwards to LoadSettings. RunStartupAction calls it outside its Try, so
        ' exceptions from it are not swallowed.
        LoadSettings()
    End Sub

    Friend Function ReadSettingValue(path As Object, section As Object, key As Object, defaultValue As Object) As Object
        ' All four arguments go to GetIni as Object, unchanged. What it does with a missing file,
        ' section or key is decided by IniFileApi, with defaultValue as the fallback argument.
        Return LegacyIni.IniFileApi.GetIni(path, section, key, defaultValue)
    End Function

    ''' <summary>
    ''' Returns 0 for equal strings. Binary compares by character code, so case matters unless
    ''' textCompare is True. Nothing counts as "".
    ''' </summary>
    Friend Function CompareStrings(left As Object, right As Object, textCompare As Boolean) As Integer
        ' StrComp returns -1, 0 or 1. With Binary, StrComp("a", "A") is 1 because 97 is greater
        ' than 65; with Text the same pair gives 0.
        Return StrComp(DirectCast(left, String), DirectCast(right, String), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
    End Function

    Friend Function FileExists(path As Object) As Boolean
        ' File.Exists returns False for Nothing, for an empty string, for a folder and for a path
        ' it cannot check, instead of throwing. The DirectCast still throws for a non-String
        ' argument.
        Return IO.File.Exists(DirectCast(path, String))
    End Function

    Friend Function GetDefaultEncoding() As Object
        ' Returns the Encoding.Default instance unchanged; ReadTextFile casts it back to Encoding
        ' before passing it to StreamReader.
        Return System.Text.Encoding.Default
    End Function

    Friend Function ReadToEnd(reader As Object) As Object
        ' ReadToEnd returns "" for an empty file, never Nothing, which keeps AsText from failing
        ' on an empty file.
        Return DirectCast(reader, IO.StreamReader).ReadToEnd()
    End Function

    Friend Function AsText(value As Object) As Object
        ' ToString on a String returns the same String. A Nothing value here would throw
        ' NullReferenceException, but ReadToEnd does not return Nothing.
        Return DirectCast(value, String).ToString()
    End Function

    Friend Sub CloseReader(reader As Object)
        DirectCast(reader, IO.StreamReader).Close()
    End Sub

    Friend Sub CloseStream(stream As Object)
        ' Closing a stream that is already closed returns without error. ReadTextFile relies on
        ' that when it closes the reader first and then the stream.
        DirectCast(stream, IO.Stream).Close()
    End Sub

    ''' <summary>
    ''' All four cipher helpers need a Crypto.PasswordCipher and String arguments; any other type
    ''' throws InvalidCastException.
    ''' </summary>
    Friend Function EncryptText(cipher As Object, value As Object) As Object
        Return DirectCast(cipher, Crypto.PasswordCipher).Encrypt(DirectCast(value, String))
    End Function

    Friend Function EncryptTextHex(cipher As Object, value As Object, key As Object) As Object
        ' Both text arguments are cast to String before the call, so a Nothing value or key
        ' reaches EncryptHex as Nothing rather than failing the cast.
        Return DirectCast(cipher, Crypto.PasswordCipher).EncryptHex(DirectCast(value, String), DirectCast(key, String))
    End Function

    Friend Function CreateError(number As Integer) As Object
        ' CreateProjectError returns the exception for a Visual Basic error number without
        ' throwing it. The caller has to Throw the returned object to raise the error.
        Return ProjectData.CreateProjectError(number)
    End Function

    Friend Function DecryptTextHex(cipher As Object, value As Object, key As Object) As Object
        Return DirectCast(cipher, Crypto.PasswordCipher).DecryptHex(DirectCast(value, String), DirectCast(key, String))
    End Function

    Friend Function DecryptText(cipher As Object, value As Object) As Object
        Return DirectCast(cipher, Crypto.PasswordCipher).Decrypt(DirectCast(value, String))
    End Function

    Friend Function GetRegistryRoot() As Object
        Return My.Computer
    End Function

    Friend Function GetRegistry(computer As Object) As Object
        ' Registry on ServerComputer is the My registry proxy. Its CurrentUser property is what
        ' GetCurrentUserKey reads next.
        Return DirectCast(computer, Microsoft.VisualBasic.Devices.ServerComputer).Registry
    End Function

    Friend Function GetCurrentUserKey(registry As Object) As Object
        ' CurrentUser is the per-user registry root. Every helper in this module opens its subkey
        ' beneath it, so all values are stored per Windows user.
        Return DirectCast(registry, Microsoft.VisualBasic.MyServices.RegistryProxy).CurrentUser
    End Function

    Friend Function OpenSubKey(key As Object, name As Object, writable As Boolean) As Object
        ' With writable True, an existing key the user may only read throws SecurityException or
        ' UnauthorizedAccessException instead of returning a read-only handle.
        Return DirectCast(key, RegistryKey).OpenSubKey(DirectCast(name, String), writable)
    End Function

    Friend Function CreateSubKey(key As Object, name As Object) As Object
        ' CreateSubKey needs write access to the parent. When the subkey already exists it simply
        ' opens it, so calling this again does no harm.
        Return DirectCast(key, RegistryKey).CreateSubKey(DirectCast(name, String))
    End Function

    Friend Function GetRegistryValue(key As Object, name As Object) As Object
        ' GetValue returns Nothing for a missing name, and by default expands environment
        ' references in an expandable string value before returning it.
        Return DirectCast(key, RegistryKey).GetValue(DirectCast(name, String))
    End Function

    Friend Function ConvertToString(value As Object) As Object
        ' CStr turns a DWORD into its decimal text, but a multi-string value, which arrives as a
        ' String array, throws InvalidCastException here.
        Return CStr(value)
    End Function

    ''' <summary>
    ''' SetValue infers the registry kind from the runtime type: an Integer becomes a DWORD, a
    ''' String becomes a string value and a String array becomes a multi-string. A Nothing value
    ''' throws ArgumentNullException.
    ''' </summary>
    Friend Sub SetRegistryValue(key As Object, name As Object, value As Object)
        ' SetValue writes to an open key handle, so the key must have been opened writable, as
        ' OpenSubKey with True and CreateSubKey both do here.
        DirectCast(key, RegistryKey).SetValue(DirectCast(name, String), value)
    End Sub

    Friend Function ReplaceText(text As Object, find As Object, replacement As Object, start As Integer, count As Integer, compare As CompareMethod) As Object
        ' Strings.Replace with start 1 returns the whole string with the replacements made. A
        ' Nothing text gives Nothing, which ReplaceSubstring then turns into "".
        Return Replace(DirectCast(text, String), DirectCast(find, String), DirectCast(replacement, String), start, count, compare)
    End Function

    Friend Function GetFileLength(info As Object) As Long
        ' FileInfo.Length throws FileNotFoundException if the file is not present at the moment of
        ' the call, even though the FileInfo object was created without error.
        Return DirectCast(info, IO.FileInfo).Length
    End Function

    ''' <summary>
    ''' Collects all generations and blocks the calling thread until it finishes.
    ''' </summary>
    Friend Sub CollectGarbage()
        GC.Collect()
    End Sub

    Friend Function SplitText(text As Object, separators As Object) As Object
        ' Consecutive separators produce empty elements between them, and an empty string gives a
        ' single empty element.
        Return DirectCast(text, String).Split(DirectCast(separators, Char()))
    End Function

    Friend Function TrimText(text As Object) As Object
        ' Trim removes white space from both ends only, so " a b " becomes "a b" and inner spaces
        ' are kept.
        Return DirectCast(text, String).Trim()
    End Function

    Friend Function ConcatThree(first As Object, second As Object, third As Object) As Object
        ' Each Nothing part becomes "". "C:" & "a" & resource 7796 is the form each step of
        ' DeleteOldFiles builds.
        Return DirectCast(first, String) & DirectCast(second, String) & DirectCast(third, String)
    End Function

    Friend Function DirectoryExists(path As Object) As Boolean
        ' A relative path is resolved against the process's current directory. Directory.Exists
        ' returns False on an error or invalid path instead of throwing.
        Return IO.Directory.Exists(DirectCast(path, String))
    End Function

    Friend Function CreateDirectory(path As Object) As Object
        ' CreateDirectory creates every missing level of the path and returns the existing folder
        ' without error when it is already there. DeleteOldFiles ignores the returned
        ' DirectoryInfo.
        Return IO.Directory.CreateDirectory(DirectCast(path, String))
    End Function

    Friend Function IsLargeFileCheck(path As Object) As Boolean
        ' Forwards to IsLargeFile, so each call also triggers its forced garbage collection.
        ' ReplaceWithCopy reaches it through here.
        Return IsLargeFile(path)
    End Function

    Friend Sub DeleteOldFilesCheck(path As Object)
        ' Forwards to DeleteOldFiles, which creates the target's parent folders only when the
        ' target file is missing.
        DeleteOldFiles(path)
    End Sub

    ''' <summary>
    ''' No error when the file is missing, but a missing folder in the path throws.
    ''' </summary>
    Friend Sub DeleteFile(path As Object)
        IO.File.Delete(DirectCast(path, String))
    End Sub

    ''' <summary>
    ''' With overwrite True an existing target is replaced instead of raising an error.
    ''' </summary>
    Friend Sub CopyFile(source As Object, target As Object, overwrite As Boolean)
        ' File.Copy throws when the source is missing or the target folder does not exist. When
        ' source and target name the same file, ReplaceWithCopy has already deleted it by the time
        ' this runs, so the copy finds no source.
        IO.File.Copy(DirectCast(source, String), DirectCast(target, String), overwrite)
    End Sub

    Friend Function CreateComObject(progId As Object, serverName As Object) As Object
        ' ProcessRecords passes "" as the server name, which makes CreateObject create the object
        ' on the local machine.
        Return CreateObject(DirectCast(progId, String), DirectCast(serverName, String))
    End Function

    Friend Function GetObjectValue(value As Object) As Object
        ' Returns its argument unchanged; the callers in ProcessRecords use it only as a
        ' pass-through around late-bound results.
        Return value
    End Function

    Friend Function InvokeMember(target As Object, targetType As Type, name As Object, args As Object, argNames As Object, typeArgs As Object, copyBack As Object, ignoreReturn As Boolean) As Object
        ' Calls a method by name at run time; a name the object lacks raises
        ' MissingMemberException. Only the name and args are used.
        Return CallByName(target, DirectCast(name, String), CallType.Method, DirectCast(args, Object()))
    End Function

    Friend Function GetStringLength(text As Object) As Integer
        Return Len(DirectCast(text, String))
    End Function

    Friend Function ToInteger(value As Object) As Integer
        ' CInt rounds a fraction half to even and throws OverflowException outside the Integer
        ' range. ProcessRecords passes only whole numbers that fit.
        Return CInt(value)
    End Function

    Friend Function GetSubstring(text As Object, start As Integer, length As Integer) As Object
        ' Mid is 1-based; a start past the end gives "".
        Return Mid(DirectCast(text, String), start, length)
    End Function

    Friend Function GetCharCode(text As Object) As Integer
        ' Asc throws ArgumentException for ""; ProcessRecords always passes exactly one character.
        Return Asc(DirectCast(text, String))
    End Function

    Friend Function IsGreater(left As Object, right As Object, textCompare As Boolean) As Object
        ' textCompare is ignored. The comparison is late-bound, so two Integers compare
        ' numerically, while two Strings would compare under the file's Option Compare setting.
        Return left > right
    End Function

    Friend Function IsLess(left As Object, right As Object, textCompare As Boolean) As Object
        ' The same late-bound rules as IsGreater apply, and the textCompare argument is ignored
        ' here too.
        Return left < right
    End Function

    ''' <summary>
    ''' And and Or on Object values are late-bound and do not short-circuit, so both comparisons
    ''' always run.
    ''' </summary>
    Friend Function AndValues(left As Object, right As Object) As Object
        ' With two Booleans this is a logical And. With two integers the same operator would be a
        ' bitwise And, so callers must pass Booleans.
        Return left And right
    End Function

    Friend Function ToBoolean(value As Object) As Boolean
        ' CBool maps any nonzero number to True and 0 to False, and throws for a String that is
        ' not a Boolean or a number.
        Return CBool(value)
    End Function

    Friend Function GetCharFromCode(code As Integer) As Char
        ' Chr for codes 128 to 255 depends on the current code page.
        Return Chr(code)
    End Function

    Friend Function OrValues(left As Object, right As Object) As Object
        ' As with AndValues, two Booleans give a logical Or and both sides are already evaluated
        ' before the call.
        Return left Or right
    End Function

    Friend Function GetMember(target As Object, targetType As Type, name As Object, args As Object, argNames As Object, typeArgs As Object, copyBack As Object) As Object
        ' Reads a property by name at run time.
        Return CallByName(target, DirectCast(name, String), CallType.Get, DirectCast(args, Object()))
    End Function

    Friend Function SubtractValues(left As Object, right As Object) As Object
        ' Late-bound subtraction. For an Integer count of 396, ProcessRecords gets 395 as the
        ' first index of its backward scan.
        Return left - right
    End Function

    Friend Function GetIndexed(target As Object, args As Object, argNames As Object) As Object
        ' Late-bound default-member call using only the first argument; any further arguments are
        ' ignored.
        Return target(DirectCast(args, Object())(0))
    End Function

    Friend Function CompareLessEqual(left As Object, right As Object, textCompare As Boolean) As Boolean
        ' textCompare is ignored. ProcessRecords compares a table code with a character code, both
        ' numeric, so the comparison is numeric.
        Return left <= right
    End Function

    Friend Function ConcatenateObjects(left As Object, right As Object) As Object
        ' & on Object converts both sides to String, and Nothing becomes "".
        Return left & right
    End Function

    Friend Function GetLeftSubstring(text As Object, length As Integer) As Object
        ' Left of Nothing returns "", and a length past the end returns the whole text.
        Return Left(DirectCast(text, String), length)
    End Function

    ''' <summary>
    ''' Holds a form size and one ControlInfo per control. Copying the structure copies only the
    ''' reference to Items, so both copies share the same array.
    ''' </summary>
    Friend Structure WindowLayout
        ''' <summary>
        ''' PageSize is a Size value, so copying the structure copies it fully, unlike Items.
        ''' </summary>
        Public PageSize As Size
        ''' <summary>
        ''' Items starts as Nothing in a new WindowLayout and must be sized with ReDim before any
        ''' element is read or written.
        ''' </summary>
        Public Items() As ControlInfo
    End Structure

    ''' <summary>
    ''' Copying this structure copies references to the Font, Image and ResizableLabel, not the
    ''' objects, so disposing one through any copy affects all copies.
    ''' </summary>
    Friend Structure ControlInfo
        ''' <summary>
        ''' Location, Size, LineStart and LineEnd are value types, so each copy of a ControlInfo
        ''' gets its own values, unlike the reference members.
        ''' </summary>
        Public Location As Point
        Public Size As Size
        Public Font As Font
        Public Kind As String
        Public Source As String
        Public Text As String
        Public Extra As Boolean
        Public Label As Sizing.ResizableLabel
        Public LineStart As Point
        Public LineEnd As Point
        Public Picture As Image
    End Structure

    ''' <summary>
    ''' The six values LoadSettings reads from the settings file, all String.
    ''' </summary>
    Friend Structure ServerSettings
        ''' <summary>
        ''' Every member of a new ServerSettings is Nothing. LoadSettings is what fills them, each
        ''' through a DirectCast to String.
        ''' </summary>
        Public ReportField1 As String
        Public ReportField2 As String
        Public ReportField3 As String
        Public ReportField4 As String
        Public ReportField5 As String
        ''' <summary>
        ''' PrinterName is read from the same file and section as the five report fields, under its
        ''' own key, resource 7674.
        ''' </summary>
        Public PrinterName As String
    End Structure
End Module
End Namespace
