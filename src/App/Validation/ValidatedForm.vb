' Shows a four-character captcha image on a form and, once the input passes validation and matches
' the captcha, sends the entered values to a web service. GetRandomCode builds the code,
' DrawCaptcha renders it into pictureBox2, and the shared _captchaText holds the current code for
' the submit handler to compare. A new code is drawn on load, on clicking the image, and after
' every submit attempt.
Namespace App.Validation
Partial Friend Class ValidatedForm
    Inherits ae.BaseForm
    Private Sub ValidatedForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        _captchaText = GetRandomCode(4)
        DrawCaptcha(CStr(_captchaText))
    End Sub
    ''' <summary>
    ''' The length argument is not read: the loop runs until intMin reaches intMax, so the result is
    ''' always four characters long.
    ''' </summary>
    Private Function GetRandomCode(ByVal length As Integer) As String
        Dim intMax As Integer = 4    '最大个位数
        Dim intMin As Integer = 0     '最小个位数
        ''------取随机数------
        Dim randStr As String = "1,2,3,4,5,6,7,8,9,0,a,A,b,B,c,C,d,D,e,E,f,F,g,G,h,H,i,I,j,J,k,K,l,L,m,M,n,N,o,O,p,P,q,Q,r,R,s,S,t,T,u,U,v,V,w,W,x,X,y,Y,z,Z,!,@,#,$,%,^,&,*,(,),-,=,_,+,[,],{,},|,;,',:,',<,>,?,/,."
        Dim split1() As String = randStr.Split(","c)
        Dim iResult As String = ""        '最后的随机数  
        Dim t As Integer
        t = -1
        Dim random As Random
        random = New Random()
        Dim i As Integer
        Dim seeds As Integer
        Dim dtNow As Date
        While intMin < intMax
            ' From the second draw onward, a new Random seeded from the current tick count
            ' replaces the first one.
            If t <> -1 Then
                dtNow = DateTime.Now
                seeds = CInt(dtNow.Ticks Mod Integer.MaxValue)
                random = New Random(seeds)
            End If
            ' Picks an index from 1 to 61, so only the second through sixty-second entries of
            ' split1 can appear.
            i = random.Next(61) + 1
            If i > split1.Length - 1 Then
                i = split1.Length - 1
            End If
            ' A draw equal to the previous one removes and re-adds that character without
            ' advancing the count. For example, indices 5 then 5 give "6", then "" plus "6" again,
            ' so no two adjacent characters match.
            If t = i Then
                intMin = intMin - 1
                iResult = Strings.Left(iResult, intMin)
            End If
            t = i
            iResult = iResult & split1(i)
            intMin = intMin + 1
        End While
        Return iResult
    End Function

    Private Sub DrawCaptcha(ByVal text1 As String)
        ' Each character gets 14 pixels of width. Glyphs are placed at x = 3 + 12·i, so for four
        ' characters x runs 3, 15, 27, 39 inside a 56-pixel bitmap.
        Dim strWidth As Integer = text1.Length * 14
        Dim bmp As System.Drawing.Bitmap = New System.Drawing.Bitmap(strWidth, 21)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim drawFont As New Font("Simhei ", 10)
        Dim brushRed As New SolidBrush(Color.FromArgb(166, 8, 8))
        Dim brushBlack As New SolidBrush(Color.Black)
        g.Clear(ColorTranslator.FromHtml("White"))
        Dim Info() As Char = text1.ToCharArray()
        Dim len As Integer = Info.Length - 1
        For i As Integer = 0 To len
            If (Info(i) >= "0"c AndAlso Info(i) <= "9"c) Then
                g.DrawString(Info(i).ToString(), drawFont, brushRed, 3 + i * 12, 3)
            Else
                g.DrawString(Info(i).ToString(), drawFont, brushBlack, 3 + i * 12, 3)
            End If
        Next
        g.Dispose()
        drawFont.Dispose()
        brushRed.Dispose()
        brushBlack.Dispose()
        Dim ms As New System.IO.MemoryStream
        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
        ms.Dispose()
        ' The old image is disposed only after the new bitmap is assigned, so the PictureBox never
        ' shows a disposed image.
        Dim oldImage As Image = Me.pictureBox2.Image
        Me.pictureBox2.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    Private Sub 生成验证码(ByVal sende As Object, ByVal e As System.EventArgs) Handles pictureBox2.Click
        _captchaText = GetRandomCode(4)
        DrawCaptcha(CStr(_captchaText))
    End Sub
    Private Sub 处理(ByVal sende As Object, ByVal e As System.EventArgs) Handles CommandLink1.Click
        If validator1.Validate() Then
            ' The comparison ignores case and surrounding spaces in the typed code.
            If CStr(_captchaText).ToLower = MyTextBox5.Text.Trim.ToLower Then
                Dim result As String = ""
                Try
                    ' The fields are joined with CRLF into one string. Any exception becomes the
                    ' failure message that the dialog shows.
                    result = Servicephp.BSService.Module1.ws.add(AppStartup.dtq & vbCrLf & AppStartup.dtr & vbCrLf & MyTextBox1.Text.Trim & vbCrLf & MyTextBox3.Text.Trim & vbCrLf & AppStartup.dva(MyTextBox1.Text.Trim, MyTextBox1.Text.Trim) & vbCrLf & AppStartup.dva(MyTextBox3.Text.Trim, MyTextBox3.Text.Trim) & vbCrLf & AppStartup.dtt, "")
                Catch ex As Exception
                    result = "修改失败"
                End Try

                Dim b As New App.Ui.WelcomeDialog(result, "提示")
                b.ShowDialog()

                ' Settings are rebuilt and the form closes only when the service returns exactly
                ' "true".
                If result = "true" Then
                    AppStartup.dub.BuildSettings(AppStartup.ReplaceSubstring(AppStartup.dtq), AppStartup.ReplaceSubstring(MyTextBox3.Text.Trim))
                    Me.Close()
                End If
                '重绘验证码
                _captchaText = GetRandomCode(4)
                DrawCaptcha(CStr(_captchaText))
            Else
                Dim b As New App.Ui.WelcomeDialog("", "提示")
                b.ShowDialog()
                _captchaText = GetRandomCode(4)
                DrawCaptcha(CStr(_captchaText))
            End If
        Else
            Dim b As New App.Ui.WelcomeDialog("", "提示")
            b.ShowDialog()
            _captchaText = GetRandomCode(4)
            DrawCaptcha(CStr(_captchaText))
        End If
    End Sub

    ''' <summary>
    ''' Shared, so every instance of this form reads and overwrites the same code.
    ''' </summary>
    Public Shared _captchaText As Object = ""

End Class

End Namespace
