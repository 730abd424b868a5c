' Shows a preview in the embedded browser by serving it from a private local HTTP server instead
' of opening files directly. ShowContent creates one LocalFileServer for each PreviewBrowser on
' first use, passes it the two strings, and navigates to the server's root address. The server
' answers "/" with the first string as an HTML page. It answers every other path with a file read
' from under the folder named by the second string. Requests are handled in asynchronous callbacks
' that read the TargetURL and LastURL fields, which SetContent overwrites.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Namespace WebPreview
Friend Class PreviewBrowser
    Inherits Global.System.Windows.Forms.WebBrowser

    Private _targetUrl As String = String.Empty
    Private _lastUrl As String = String.Empty
    Private _wbContext As SynchronizationContext = Nothing
    Private _initialized As Boolean = False
    Private _current As LocalFileServer = Nothing

    Public Sub New()
        _wbContext = SynchronizationContext.Current
    End Sub

    ''' <summary>
    ''' The first argument is sent as-is as the HTML of the root page, and the second is the folder
    ''' that relative resources such as scripts and images resolve against. SetContent runs before
    ''' Navigate so the root request sees the new text.
    ''' </summary>
    Public Sub ShowContent(url As String, Debug As String)
        Call InitializeHttpBuffer()
        _targetUrl = url
        _lastUrl = Debug
        ' _initialized is set before the server is built. If construction throws, the exception
        ' leaves this method, no later call retries, and later calls return here without
        ' navigating.
        If IsNothing(_current) Then
            Return
        End If
        Call _current.SetContent(url, Debug)
        Call Navigate(_current.BuildUri)
    End Sub

    Private Sub InitializeHttpBuffer()
        If Not _initialized Then
            _initialized = True
            ' 2016年6月24日 因为在这里只启动了一个端口监听，而我们之前又没有管理
            ' 所以很有可能出现有多个实例下代码出现其他窗体端的请求被复用的问题
            ' 所以为了保证资源的隔离性，在这里对于每一个实例窗体都必须要分配一
            ' 个唯一的端口
            _current = New LocalFileServer()
        End If
    End Sub

    ''' <summary>
    ''' Each instance owns its own HttpListener and port, so one preview window's content is not
    ''' served to another.
    ''' </summary>
    Friend Class LocalFileServer

        Dim TargetURL As String = String.Empty
        Dim LastURL As String = String.Empty
        Dim listener As HttpListener = Nothing
        Dim port As Integer = -1

        Public Sub SetContent(url As String, Debug As String)
            TargetURL = url
            LastURL = Debug
        End Sub

        Public ReadOnly Property BuildUri As Uri
            Get
                Return New Uri($"http://localhost:{port.ToString}/")
            End Get
        End Property

        ''' <summary>
        ''' Tries up to 100 random ports from 48888 to 65535, since Random.Next excludes its upper
        ''' bound. A failed Start closes that listener and the next pass makes a new one, and after
        ''' the hundredth failure the constructor throws.
        ''' </summary>
        Public Sub New()
            Dim rnd As New Random()
            Dim i As Integer = 0

            Do While i <= 99
                Dim newPort As Integer = rnd.Next(48888, 65536)

                Try
                    listener = New HttpListener
                    listener.Prefixes.Add($"http://localhost:{newPort.ToString}/")
                    listener.Start()
                    port = newPort

                    ' Accepts the first request; each callback then re-arms this for the next one.
                    Call listener.BeginGetContext(New AsyncCallback(AddressOf OnRequestReceived), Nothing)

                    Return
                Catch ex As Exception
                    Call listener.Close()

                    Call Debug.WriteLine("Service starts failure error: " & ex.ToString)
                End Try

                i += 1
            Loop

            Throw New ApplicationException("Unable to start the local http service on any port.")
        End Sub

        Public Sub OnRequestReceived(ar As IAsyncResult)
            ' Re-arming before EndGetContext lets the next request be accepted while this one is
            ' being handled.
            Call listener.BeginGetContext(New AsyncCallback(AddressOf OnRequestReceived), Nothing)

            Dim context = listener.EndGetContext(ar)
            Dim request As HttpListenerRequest = context.Request
            Dim response As HttpListenerResponse = context.Response

            Call Debug.WriteLine("Http request: " & LastURL.ToString & " " & request.Url.ToString)

            ' This header goes on every response, including 200, 404 and 500.
            Call response.AddHeader("Location", "index.html")

            Try
                ' The root path returns the TargetURL text itself as the page, not a file.
                If request.Url.AbsolutePath = "/" Then
                    response.ContentType = "text/html"
                    response.ContentEncoding = Encoding.UTF8

                    Dim data As Byte() = Encoding.UTF8.GetBytes(TargetURL)

                    response.ContentLength64 = data.Length
                    Using stream As Stream = response.OutputStream
                        stream.Write(data, 0, data.Length)
                    End Using

                    Return
                End If

                ' The leading "/" is dropped and the rest percent-decoded, so "/img/a%20b.png"
                ' becomes "img/a b.png" under LastURL.
                Dim filePath As String = Path.Combine(LastURL, Uri.UnescapeDataString(request.Url.AbsolutePath.Substring(1)))

                Call Debug.WriteLine("Responding file: " & filePath)

                ' Paths that resolve outside the folder get the same 404 as missing files.
                If Not IsUnderFolder(LastURL, filePath) OrElse Not File.Exists(filePath) Then
                    response.StatusCode = 404
                    response.StatusDescription = "Not Found"
                    response.ContentType = "text/html"
                    response.ContentEncoding = Encoding.UTF8

                    Dim data As Byte() = Encoding.UTF8.GetBytes("404 Not found")

                    response.ContentLength64 = data.Length
                    Using stream As Stream = response.OutputStream
                        stream.Write(data, 0, data.Length)
                    End Using

                    Return
                End If

                ' 不再考虑那些block的情况了，可以直接将文件内容translate到客户端上面
                Dim total As Byte() = Nothing

                Try
                    total = File.ReadAllBytes(filePath)
                Catch ex As Exception
                    Call Debug.WriteLine($"Unable to read from: '{filePath}', exception error is: {ex.ToString}")

                    response.StatusCode = 500
                    response.StatusDescription = "Internal Server Error"
                    response.ContentType = "text/html"
                    response.ContentEncoding = Encoding.UTF8

                    Dim data As Byte() = Encoding.UTF8.GetBytes("500 Internal Server Error")

                    response.ContentLength64 = data.Length
                    Using stream As Stream = response.OutputStream
                        stream.Write(data, 0, data.Length)
                    End Using

                    Return
                End Try

                response.ContentLength64 = total.Length
                ' The extension is matched without regard to case, and any unlisted type is sent
                ' as text/plain.
                Select Case Path.GetExtension(filePath).ToLowerInvariant
                    Case ".html", ".htm" : response.ContentType = "text/html"
                    Case ".css" : response.ContentType = "text/css"
                    Case ".js" : response.ContentType = "application/javascript"
                    Case ".jpeg", ".jpg" : response.ContentType = "image/jpeg"
                    Case ".gif" : response.ContentType = "image/gif"
                    Case ".png" : response.ContentType = "image/png"
                    Case ".bmp" : response.ContentType = "image/bmp"
                    Case ".woff" : response.ContentType = "application/x-font-woff"
                    Case ".ico" : response.ContentType = "image/x-icon"
                    Case Else : response.ContentType = "text/plain"
                End Select

                Using stream As Stream = response.OutputStream
                    stream.Write(total, 0, total.Length)
                End Using

            Catch ex As Exception
                Call Debug.WriteLine("Responding file http error: " & ex.ToString)

                ' Any failure during handling aborts the connection instead of sending a status.
                Call response.Abort()
            End Try
        End Sub

        ''' <summary>
        ''' Both paths go through GetFullPath so ".." segments are resolved before comparing, and an
        ''' empty folder means the current directory. The trailing separator matters: root "C:\site"
        ''' becomes "C:\site\", so "C:\site2\a.css" fails although it shares the prefix. Likewise
        ''' "C:\site\..\x.txt" normalizes to "C:\x.txt" and fails.
        ''' </summary>
        Private Shared Function IsUnderFolder(folder As String, filePath As String) As Boolean
            Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(folder), ".", folder))
            If Not root.EndsWith(Path.DirectorySeparatorChar.ToString) Then
                root &= Path.DirectorySeparatorChar
            End If
            Dim full As String = Path.GetFullPath(filePath)
            Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        End Function

    End Class
End Class
End Namespace
