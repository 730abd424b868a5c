Namespace App.Licensing
    ''' <summary>
    ''' The renewal form's layout. The source has no designer for it, so this holds the controls that
    ''' BrowserForm.vb uses: the account's expiry (Label2) and the expired notice (Label7) over the
    ''' payment page (WebBrowser1), a spinner while the account loads (LoadingCircle1), a reload link,
    ''' the three renewal buttons (1, 2 and 3 months) and a busy panel (MyPanel1 with LoadingCircle2).
    ''' </summary>
    Partial Class BrowserForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents Label2 As Label
        Friend WithEvents Label7 As Label
        Friend WithEvents LinkLabel1 As LinkLabel
        Friend WithEvents LoadingCircle1 As dj.LoadingCircle
        Friend WithEvents WebBrowser1 As WebBrowser
        Friend WithEvents Button1 As Button
        Friend WithEvents Button2 As Button
        Friend WithEvents Button3 As Button
        Friend WithEvents MyPanel1 As Panel
        Friend WithEvents LoadingCircle2 As dj.LoadingCircle
        Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Label2 = New Label With {.AutoSize = True, .Location = New Point(12, 15)}
            Label7 = New Label With {.AutoSize = True, .Location = New Point(200, 15), .ForeColor = Color.Red, .Visible = False}
            LinkLabel1 = New LinkLabel With {.AutoSize = True, .Location = New Point(400, 15)}
            LoadingCircle1 = New dj.LoadingCircle With {.Location = New Point(520, 6), .Size = New Size(32, 32), .Active = True}
            WebBrowser1 = New WebBrowser With {.Location = New Point(12, 45), .Size = New Size(560, 300)}
            Button1 = New Button With {.Location = New Point(12, 355), .Size = New Size(120, 29)}
            Button2 = New Button With {.Location = New Point(142, 355), .Size = New Size(120, 29)}
            Button3 = New Button With {.Location = New Point(272, 355), .Size = New Size(120, 29)}
            LoadingCircle2 = New dj.LoadingCircle With {.Location = New Point(264, 134), .Size = New Size(32, 32)}
            MyPanel1 = New Panel With {.Dock = DockStyle.Fill, .Visible = False}
            MyPanel1.Controls.Add(LoadingCircle2)
            BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
            Controls.Add(MyPanel1)
            Controls.AddRange(New Control() {Label2, Label7, LinkLabel1, LoadingCircle1, WebBrowser1, Button1, Button2, Button3})
            ClientSize = New Size(584, 396)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
        End Sub
    End Class
End Namespace
