Imports System.Drawing.Imaging
Imports System.IO
Imports App.Ui
Imports App.Data2
Imports DataAccess3
Imports Resources2

Namespace App.Forms
Partial Class CaptchaForm

    ''' <summary>
    ''' Holds the service's reply text after a registration attempt, or the resource string 20100
    ''' when the call threw; DoWork writes it and RunWorkerCompleted compares it against resource
    ''' strings to decide whether to close.
    ''' </summary>
    Dim registering As Object
    ''' <summary>
    ''' Shared, so every instance of the form checks against the same expected code, and each
    ''' regeneration replaces it for all of them.
    ''' </summary>
    Public Shared CaptchaAnswer As Object = ""
    ''' <summary>
    ''' Must be set before Load runs, because Load casts it to String to prefill MyTextBox1.
    ''' </summary>
    Dim presetEmail As Object
    ''' <summary>
    ''' Sent unchanged, through CStr, as one field of the registration payload built in DoWork.
    ''' </summary>
    Dim cpa As Object
    ''' <summary>
    ''' Must hold a Control before Load, which hides it once this form is shown.
    ''' </summary>
    Dim callerForm As Object


    Private Sub CaptchaForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' A fresh code is drawn on every load, so a reopened form never shows an earlier code.
        CaptchaAnswer = CreateCode(4)
        ImportCodePicture(DirectCast(CaptchaAnswer, String))
        Me.Show()
        DirectCast(callerForm, Control).Hide()
        Me.MyTextBox1.Text = DirectCast(presetEmail, String)
    End Sub


#Region "生成注册验证码"

    ''' <summary>
    ''' Always builds four characters from the digits and lowercase letters, with no two
    ''' neighbouring characters equal.
    ''' </summary>
    Private Function CreateCode(ByVal lenght As Integer) As String
        ' The leading comma makes element 0 of the split an empty string, and the index arithmetic
        ' below skips it.
        Dim chars As String = ",0,1,2,3,4,5,6,7,8,9,a,b,c,d,e,f,g,h,i,j,k,l,m,n,o,p,q,r,s,t,u,v,w,x,y,z"
        Dim rr As String() = chars.Split(New Char() {","c})

        Dim str As String = ""

        Dim last As Integer = -1

        Dim ra As Random = New Random()

        Dim cnt As Integer = 0

        Dim slt As Integer


        While cnt < 4
            If last <> -1 Then
                ' Every character after the first comes from a new Random seeded by the clock.
                ' Iterations within the same tick get the same seed and the same pick, which the
                ' duplicate check then rejects until the clock moves.
                Dim ss As Integer = CInt(DateTime.Now.Ticks Mod 2147483647)
                ra = New Random(ss)
            End If

            ' The array has 37 elements, so Next(36) gives 0 to 35, and adding 1 gives indexes 1
            ' to 36, which are the 36 real characters.
            slt = ra.Next(rr.Length - 1) + 1
            If slt > rr.Length - 1 Then
                slt = rr.Length - 1
            End If

            ' Trimming off the previous character and adding it back leaves str and cnt unchanged,
            ' so the loop retries this position. For example, "a3" followed by another "3" becomes
            ' "a" and then "a3" again.
            If last = slt Then
                cnt = cnt - 1
                str = Strings.Left(str, cnt)
            End If

            last = slt
            str = str & rr(slt)
            cnt = cnt + 1
        End While

        Return str
    End Function

    Private Sub ImportCodePicture(ByVal code As String)

        Dim w As Integer
        ' Four characters give a 56 by 21 bitmap. Glyphs start at x = 3, 15, 27 and 39, so each
        ' one sits within its 14-pixel slot.
        w = code.Length * 14
        Dim pic As Bitmap = New Bitmap(w, 21)
        Dim grap As Graphics = Graphics.FromImage(pic)

        Dim fon As Font = New Font("微软雅黑", 10)

        Dim br As Brush = New SolidBrush(Color.Black)

        Dim brr As Brush = New SolidBrush(Color.FromArgb(166, 8, 8))

        grap.Clear(System.Drawing.ColorTranslator.FromHtml("#FFFFFF"))

        Dim chars As Char() = code.ToCharArray()
        For c As Integer = 0 To chars.Length - 1
            ' Digits are drawn in dark red and letters in black.
            If chars(c) >= "0"c AndAlso chars(c) <= "9"c Then
                grap.DrawString(chars(c).ToString, fon, brr, 3 + (c * 12), 3)
            Else
                grap.DrawString(chars(c).ToString, fon, br, 3 + (c * 12), 3)
            End If
        Next
        grap.Dispose()
        fon.Dispose()
        br.Dispose()
        brr.Dispose()

        Dim stm As New MemoryStream()
        pic.Save(stm, ImageFormat.Jpeg)
        stm.Dispose()
        ' The new bitmap goes into the box before the old one is disposed, so the control never
        ' holds a disposed image.
        Dim oldImage As Image = pictureBox2.Image
        pictureBox2.Image = pic
        If oldImage IsNot Nothing Then oldImage.Dispose()

    End Sub
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles pictureBox2.Click
        CaptchaAnswer = CreateCode(4)


        ImportCodePicture(DirectCast(CaptchaAnswer, String))
    End Sub

#End Region


#Region "网络注册"

    Private Sub CommandLink1_Click(sender As Object, e As EventArgs) Handles CommandLink1.Click
        If validator1.Validate Then

        Else
            Exit Sub
        End If

        ' The comparison ignores case and any surrounding spaces in the typed answer. Every
        ' rejection path below also makes a new code, so an answer can be tried only once.
        If DirectCast(CaptchaAnswer, String).ToLower() = MyTextBox5.Text.Trim().ToLower() Then
            Dim db As New DatabaseGateway(ek.SessionKinds.SessionKind.MySql)
            db.MySql.CopyFrom(AppStartup.dua)

            If db.IsProviderOpen() Then
                Dim count As Long = 0
                count = MySqlHelper.GetRecordId(AppStartup.dto, db.GetMySqlConnection())

                ' A value of 3 or more from GetRecordId stops registration before the
                ' duplicate-account check runs.
                If count >= 3 Then
                    Dim dlg As New WelcomeDialog(ResourceStrings.GetString(19958), ResourceStrings.GetString(3964))
                    dlg.TopMost = True
                    dlg.ShowDialog()
                    CaptchaAnswer = CreateCode(4)
                    ImportCodePicture(DirectCast(CaptchaAnswer, String))
                ElseIf MySqlHelper.CheckRecordExists(AppStartup.dva(MyTextBox1.Text.Trim(), MyTextBox1.Text.Trim()), db.GetMySqlConnection()) Then
                    Dim dlg As New WelcomeDialog(ResourceStrings.GetString(19982), ResourceStrings.GetString(3964))
                    dlg.TopMost = True
                    dlg.ShowDialog()
                    CaptchaAnswer = CreateCode(4)
                    ImportCodePicture(DirectCast(CaptchaAnswer, String))
                Else
                    ' The input boxes and button stay disabled until RunWorkerCompleted turns them
                    ' back on. The IsBusy check keeps a second attempt from starting while one is
                    ' running.
                    Me.BackgroundWorker1.WorkerReportsProgress = True
                    Me.BackgroundWorker1.WorkerSupportsCancellation = True


                    If Me.BackgroundWorker1.IsBusy = False Then
                        LoadingCircle1.Visible = True
                        LoadingCircle1.Active = True

                        Me.CommandLink1.Enabled = False
                        Me.MyTextBox3.Enabled = False
                        Me.MyTextBox4.Enabled = False
                        Me.MyTextBox5.Enabled = False
                        Me.CommandLink1.Title = ResourceStrings.GetString(20002)

                        Me.BackgroundWorker1.RunWorkerAsync()
                    End If
                End If
            Else
                Dim dlg As New WelcomeDialog(ResourceStrings.GetString(20026), ResourceStrings.GetString(3964))
                dlg.TopMost = True
                dlg.ShowDialog()
                CaptchaAnswer = CreateCode(4)
                ImportCodePicture(DirectCast(CaptchaAnswer, String))
            End If

            ' Called after every branch that follows the captcha match, whether or not the
            ' provider opened.
            db.CanConnect()
        Else
            Dim dlg As New WelcomeDialog(ResourceStrings.GetString(13284), ResourceStrings.GetString(3964))
            dlg.TopMost = True
            dlg.ShowDialog()
            CaptchaAnswer = CreateCode(4)
            ImportCodePicture(DirectCast(CaptchaAnswer, String))
        End If

    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try

            ' Resource string 13466 is removed from the encrypted text before it goes into the
            ' payload.
            Dim cuI As String = ai.Encryptor.edt(Me.MyTextBox1.Text)
            cuI = cuI.Replace(ResourceStrings.GetString(13466), "")

            ' The fields are joined with resource string 19632 as the separator and sent in one
            ' call to the web service. Resource string 20072 is passed as its second argument.
            Dim Tttt As String = Servicephp.BSService.Module1.ws.add(Me.MyTextBox1.Text & ResourceStrings.GetString(19632) & cuI & ResourceStrings.GetString(19632) & AppStartup.dva(Me.MyTextBox1.Text, Me.MyTextBox1.Text) & ResourceStrings.GetString(19632) & CStr(cpa) & ResourceStrings.GetString(19632) & Me.MyTextBox3.Text.Trim() & ResourceStrings.GetString(19632) & AppStartup.dva(Me.MyTextBox3.Text, Me.MyTextBox3.Text) & ResourceStrings.GetString(19632) & CStr(AppStartup.dto) & ResourceStrings.GetString(19632) & AppStartup.dva(Me.MyTextBox1.Text, ResourceStrings.GetString(20038)), ResourceStrings.GetString(20072))

            registering = Tttt

        Catch ex As Exception

            ' Any exception is reduced to this one sentinel, so RunWorkerCompleted can tell a
            ' failed call from a reply.
            registering = ResourceStrings.GetString(20100)

        End Try

    End Sub


    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        LoadingCircle1.Visible = False
        LoadingCircle1.Active = False

        Me.CommandLink1.Enabled = True
        Me.MyTextBox3.Enabled = True
        Me.MyTextBox4.Enabled = True
        Me.MyTextBox5.Enabled = True
        Me.CommandLink1.Title = "点击注册并登陆后，您将自动同意服务协议和隐私条款"

        ' On the failure sentinel, the form shows the message and closes. On any other reply, it
        ' shows the reply text and makes a new code. It closes only when the reply equals resource
        ' string 20112.
        If DirectCast(registering, String) = ResourceStrings.GetString(20100) Then
            Dim dlg As New WelcomeDialog(ResourceStrings.GetString(20100), ResourceStrings.GetString(3964))
            dlg.TopMost = True
            dlg.ShowDialog()

            Me.Close()
        Else
            Dim dlg As New WelcomeDialog(DirectCast(registering, String), ResourceStrings.GetString(3964))
            dlg.TopMost = True
            dlg.ShowDialog()

            CaptchaAnswer = CreateCode(4)
            ImportCodePicture(DirectCast(CaptchaAnswer, String))

            If DirectCast(registering, String) = ResourceStrings.GetString(20112) Then
                Me.Close()
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
