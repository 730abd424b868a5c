' A Windows Forms combo box with three optional behaviours added to the standard control: a grey
' hint shown while the box is empty and unfocused, list-based autocomplete, and a right-click menu
' whose items send editing keystrokes. The HandleCreated, LostFocus and GotFocus handlers share
' hintReady and hasUserText to decide whether the visible text is the hint or a real value. The
' first hint is placed only when the handle is created, so a hint switched on later first appears
' at the next LostFocus with an empty box. KeyPress filters typed characters according to
' DataType, and in IP mode it checks the text the keystroke would produce with ValidateIPAddress.
Namespace ComboWidgets
Class SearchComboBox

    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Starts with the hint off and typing unrestricted, and builds the five menu items up front;
    ''' no item is attached to the strip or wired to a handler until ShowContextMenu is turned on.
    ''' </summary>
    Public Sub New()
        Me._IsShowTips = False
        Me.private_Tips = ""
        Me.hintReady = True
        Me.hasUserText = False
        ' isAlways is the mode KeyPress leaves alone, so by default every key passes.
        Me.DateTypeProperty = TextDataType.isAlways

        ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip
        Me._IsContacMenu = False
        Me.DropDownOpen = False

        ToolStripMenuItemAll = New ToolStripMenuItem
        ToolStripMenuItemAll.Name = "AllToolStripMenuItem"
        ToolStripMenuItemAll.Text = "全选"
        ToolStripMenuItemCopy = New ToolStripMenuItem
        ToolStripMenuItemCopy.Name = "CopyToolStripMenuItem"
        ToolStripMenuItemCopy.Text = "复制"
        ToolStripMenuItemCut = New ToolStripMenuItem
        ToolStripMenuItemCut.Name = "CutToolStripMenuItem1"
        ToolStripMenuItemCut.Text = "剪切"
        ToolStripMenuItemPast = New ToolStripMenuItem
        ToolStripMenuItemPast.Name = "PastToolStripMenuItem"
        ToolStripMenuItemPast.Text = "粘贴"
        ToolStripMenuItemDelete = New ToolStripMenuItem
        ToolStripMenuItemDelete.Name = "DeleteToolStripMenuItem"
        ToolStripMenuItemDelete.Text = "删除"
    End Sub

    ''' <summary>
    ''' Empties the box when it is entered so the user types into a blank field in black rather than
    ''' after the hint.
    ''' </summary>
    Private Sub SearchComboBox_GotFocus(sender As System.Object, e As System.EventArgs) Handles Me.GotFocus

        If Me._IsShowTips Then
            ' The hint is cleared only if the last LostFocus recorded no user text and the box
            ' still shows the hint. Otherwise a typed or assigned value would be wiped on focus.
            If Me.hintReady Then
                If Not Me.hasUserText AndAlso Me.Text = Me.private_Tips Then
                    Me.Text = ""
                    Me.ForeColor = Color.Black
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records whether the user left a real value; hasUserText = False is what lets the next
    ''' GotFocus clear the hint again, while text such as "abc" gives True and survives the next
    ''' focus.
    ''' </summary>
    Private Sub SearchComboBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles Me.LostFocus

        If Me._IsShowTips Then
            If Me.hintReady Then
                ' Len treats Nothing as 0, so a null Text also brings the hint back.
                If Len(Me.Text) > 0 Then
                    Me.hasUserText = True
                Else
                    Me.hasUserText = False
                    Me.Text = Me.private_Tips
                    Me.ForeColor = Color.Silver
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs once the native window exists, so Text set before the control is shown is already in
    ''' place. With HintText "Search" and Text "" the box shows "Search" in silver; with Text "abc"
    ''' it keeps "abc" in black and marks it as user text.
    ''' </summary>
    Private Sub SearchComboBox_HandleCreated(sender As System.Object, e As System.EventArgs) Handles Me.HandleCreated

        If Me._IsShowTips Then
            If Len(Me.private_Tips) > 0 And (Len(Me.Text) = 0 Or Me.Text = Me.private_Tips) Then
                Me.Text = Me.private_Tips
                Me.ForeColor = Color.Silver
                Me.hintReady = True
            Else
                Me.hasUserText = Len(Me.Text) > 0
                Me.Text = Me.Text
                Me.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only stores the AutoCompleteEnabled flag; no handler reads it.
    ''' </summary>
    Private DropDownOpen As Boolean

    ''' <summary>
    ''' Both focus handlers act only while this is True; the constructor and HandleCreated set it.
    ''' </summary>
    Private hintReady As Boolean

    ''' <summary>
    ''' True when the last LostFocus or HandleCreated found real text, which stops GotFocus wiping a
    ''' value that happens to equal the hint.
    ''' </summary>
    Private hasUserText As Boolean

#Region "属性"

    ''' <summary>
    ''' Backs ShowHint; all three hint handlers do nothing while it is False.
    ''' </summary>
    Private _IsShowTips As Boolean

    <System.ComponentModel.DefaultValue(False) _
    , System.ComponentModel.Description("是否显示自定义的查询下拉列表.") _
    , System.ComponentModel.Category("MyCustomize")> _
    Public Property AutoCompleteEnabled() As Boolean
        Get
            Return Me.DropDownOpen
        End Get
        Set(ByVal value As Boolean)

            ' The AutoComplete properties are only touched when the value actually changes.
            If Me.DropDownOpen <> value Then

                Me.DropDownOpen = value

                Dim IsautoComplete As Boolean = Me.DropDownOpen

                If IsautoComplete Then

                    ' Suggestions come from the combo's own Items collection, so nothing is
                    ' suggested until items are added.
                    Me.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    Me.AutoCompleteSource = AutoCompleteSource.ListItems
                Else

                    Me.AutoCompleteMode = AutoCompleteMode.None
                    Me.AutoCompleteSource = AutoCompleteSource.None
                End If

            End If


        End Set
    End Property


    Private _IsContacMenu As Boolean

    <System.ComponentModel.Category("MyCustomize") _
   , System.ComponentModel.Description("是否显示自定义的右键菜单.") _
   , System.ComponentModel.DefaultValue(False)> _
    Public Property ShowContextMenu() As Boolean
        Get
            Return Me._IsContacMenu
        End Get
        Set(ByVal value As Boolean)

            ' This guard keeps the AddHandler and RemoveHandler calls paired; calling
            ' SetRightClick(True) twice would attach each Click handler twice and send each
            ' keystroke twice.
            If Me._IsContacMenu <> value Then

                Me._IsContacMenu = value
                Call SetRightClick(Me._IsContacMenu)
            End If
        End Set
    End Property

    Private private_Tips As String

    <System.ComponentModel.Description("提示文本.") _
   , System.ComponentModel.Category("MyCustomize") _
   , System.ComponentModel.DefaultValue("")> _
    Public Property HintText() As String
        Get
            Return Me.private_Tips
        End Get
        Set(ByVal value As String)

            ' Changing the hint does not update the displayed text; the new hint shows at the next
            ' LostFocus with an empty box or the next handle creation.
            Me.private_Tips = value
        End Set
    End Property

    <System.ComponentModel.Description("提示文本开关.") _
    , System.ComponentModel.Category("MyCustomize") _
    , System.ComponentModel.DefaultValue(False)> _
    Public Property ShowHint() As Boolean
        Get
            Return Me._IsShowTips
        End Get
        Set(ByVal value As Boolean)

            ' Switching the hint on or off does not change Text or its colour straight away.
            Me._IsShowTips = value

        End Set
    End Property

    ''' <summary>
    ''' Backs DataType, which KeyPress reads on every keystroke.
    ''' </summary>
    Private DateTypeProperty As TextDataType

    <System.ComponentModel.Description("文本数据类型.") _
    , System.ComponentModel.DefaultValue(1) _
    , System.ComponentModel.Category("MyCustomize") _
    , System.ComponentModel.Browsable(True)> _
    Public Property DataType() As TextDataType
        Get
            Return DateTypeProperty
        End Get
        Set(ByVal value As TextDataType)
            DateTypeProperty = value
        End Set
    End Property

#End Region


#Region "初始化"


    ''' <summary>
    ''' True clears the strip, subscribes each item and adds them in the order select all, copy,
    ''' cut, paste, delete, then attaches the strip; False unsubscribes the items and detaches the
    ''' strip but leaves the items in it.
    ''' </summary>
    Private Sub SetRightClick(ByVal isShow As Boolean)


        If isShow Then

            ' Clearing first stops the items being listed twice when the menu is turned on again
            ' after being turned off.
            ContextMenuStrip1.Items.Clear()

            '全选
            AddHandler ToolStripMenuItemAll.Click, AddressOf ToolStripMenuItem_SelectAll_Click
            ContextMenuStrip1.Items.Add(ToolStripMenuItemAll)
            '复制
            AddHandler ToolStripMenuItemCopy.Click, AddressOf ToolStripMenuItemCopy_Click
            ContextMenuStrip1.Items.Add(ToolStripMenuItemCopy)
            '剪切
            AddHandler ToolStripMenuItemCut.Click, AddressOf ToolStripMenuItemCut_Click
            ContextMenuStrip1.Items.Add(ToolStripMenuItemCut)
            '粘贴
            AddHandler ToolStripMenuItemPast.Click, AddressOf ToolStripMenuItemPast_Click
            ContextMenuStrip1.Items.Add(ToolStripMenuItemPast)
            '删除
            AddHandler ToolStripMenuItemDelete.Click, AddressOf ToolStripMenuItemDelete_Click
            ContextMenuStrip1.Items.Add(ToolStripMenuItemDelete)

            Me.ContextMenuStrip = ContextMenuStrip1

        Else

            '全选
            RemoveHandler ToolStripMenuItemAll.Click, AddressOf ToolStripMenuItem_SelectAll_Click
            '复制
            RemoveHandler ToolStripMenuItemCopy.Click, AddressOf ToolStripMenuItemCopy_Click
            '剪切
            RemoveHandler ToolStripMenuItemCut.Click, AddressOf ToolStripMenuItemCut_Click
            '粘贴
            RemoveHandler ToolStripMenuItemPast.Click, AddressOf ToolStripMenuItemPast_Click
            '删除
            RemoveHandler ToolStripMenuItemDelete.Click, AddressOf ToolStripMenuItemDelete_Click

            Me.ContextMenuStrip = Nothing

        End If

    End Sub

    Private ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private ToolStripMenuItemAll As System.Windows.Forms.ToolStripMenuItem       '全选
    Private ToolStripMenuItemCopy As System.Windows.Forms.ToolStripMenuItem      '复制
    Private ToolStripMenuItemCut As System.Windows.Forms.ToolStripMenuItem       '剪切
    Private ToolStripMenuItemPast As System.Windows.Forms.ToolStripMenuItem      '粘贴
    Private ToolStripMenuItemDelete As System.Windows.Forms.ToolStripMenuItem    '删除


#End Region

    ''' <summary>
    ''' Each menu action works by sending the standard shortcut through SendKeys to the active
    ''' application, so it acts on whichever control holds focus once the menu closes.
    ''' </summary>
    Private Sub ToolStripMenuItem_SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send("^A")
    End Sub

    Private Sub ToolStripMenuItemCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send("^C")
    End Sub

    Private Sub ToolStripMenuItemCut_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send("^X")
    End Sub


    Private Sub ToolStripMenuItemPast_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        SendKeys.Send("^V")
    End Sub


    Private Sub ToolStripMenuItemDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' {DEL} sends the Delete key, removing the selection or the character after the caret.
        SendKeys.Send("{DEL}")
    End Sub


    ''' <summary>
    ''' Setting e.Handled = True drops the key; leaving it False lets the box insert it. A key
    ''' outside every Char class tested, such as a control character other than backspace, never has
    ''' Handled set and so passes in every mode.
    ''' </summary>
    Private Sub SearchComboBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Select Case Me.DataType

            Case TextDataType.IpAddress 'IP地址

                ' Builds the text as it would look after the key: the selection is removed and the
                ' key inserted at the caret. With "192.168.1", the caret at the end and key "0",
                ' the candidate is "192.168.10".
                Dim proposedText As String = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength).Insert(Me.SelectionStart, e.KeyChar.ToString())

                ' An invalid candidate rejects any printable key.
                If Not ValidateIPAddress(proposedText) Then

                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                        e.Handled = True
                    End If

                ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = "." Then

                    ' A dot is refused in an empty box, so the address cannot start with one.
                    If e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf Me.Text = Resources2.ResourceStrings.ahak(7520) And e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If

                Else

                    ' A valid candidate still rejects every printable key other than digits and
                    ' dots.
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If

            ' Accepts digits, backspace, a single dot and the ahak(13466) character; everything
            ' else printable is refused.
            Case TextDataType.IsNumber '限定只能输入数字.

                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = "." Or e.KeyChar = Resources2.ResourceStrings.ahak(13466) Then

                    ' The ahak(13466) character is judged against the whole current text, so it is
                    ' refused whenever any text is present, whatever the caret position.
                    If e.KeyChar = Resources2.ResourceStrings.ahak(13466) And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".", CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = Resources2.ResourceStrings.ahak(7520) Or Me.Text = Resources2.ResourceStrings.ahak(39606)) And e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If

                Else

                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If

            ' No filtering: Handled stays False for every key.
            Case TextDataType.isAlways

            ' Works like IsNumber except that "." is not in the accepted set, so it falls to the
            ' Else branch and is dropped as punctuation.
            Case TextDataType.IsInteger '限定只能输入整数.

                If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = Resources2.ResourceStrings.ahak(13466) Then

                    If e.KeyChar = Resources2.ResourceStrings.ahak(13466) And Me.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." And InStr(Me.Text, ".", CompareMethod.Binary) > 0 Then
                        e.Handled = True
                    ElseIf e.KeyChar = "." Then
                        If Me.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (Me.Text = Resources2.ResourceStrings.ahak(7520) Or Me.Text = Resources2.ResourceStrings.ahak(39606)) And e.KeyChar = Resources2.ResourceStrings.ahak(7520) Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If

                Else

                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Or Char.IsLetter(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' ValidateIPAddress -  Tests if a string value represents a valid IP address.
    ''' </summary>
    Private Function ValidateIPAddress(ByVal s As String) As Boolean
        ' An empty string is valid. More than four dot-separated parts, any part above 255, an
        ' empty first part, or an empty part right after another empty part makes it invalid. So
        ' "10." passes while typing, but ".5", "10.." and "256" fail.
        Dim isValid As Boolean = True
        If s = "" Then
            isValid = True
        Else
            Dim octets As String() = s.Split(New Char() {"."c})

            ' "1.2.3.4." splits into five parts, which is what blocks a fourth dot.
            If octets.Length > 4 Then
                isValid = False
            Else
                Dim i As Integer
                For i = 0 To octets.Length - 1
                    Dim octet As String = octets(i)
                    ' Val reads only leading digits and gives 0 for an empty part, so "" reaches
                    ' the inner checks, "300" fails, and "1a" counts as 1.
                    If octet = "" Or Val(octet) > 255 Then
                        If Val(octet) > 255 Then
                            isValid = False
                            Exit For
                        ElseIf i > 0 Then
                            If octets(i - 1) = "" Then
                                isValid = False
                                Exit For
                            End If
                        Else
                            isValid = False
                            Exit For
                        End If
                    End If
                Next
            End If
        End If
        Return isValid
    End Function

    ''' <summary>
    ''' isAlways = 1 matches the constructor default and the DefaultValue(1) on DataType.
    ''' </summary>
    Public Enum TextDataType
        isAlways = 1
        IsInteger = 2
        IsNumber = 3
        IpAddress = 4
    End Enum

End Class
End Namespace
