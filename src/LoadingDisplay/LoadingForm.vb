Namespace LoadingDisplay
    Partial Class LoadingForm

        Private Sub LoadingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            LoadingCircle1.Active = True
            Timer1.Enabled = True
        End Sub

        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
            ' Disabled first so this cleanup runs only once, one second after loading.
            Timer1.Enabled = False

            Dim mf As String
            ' Date parts are not zero-padded, so 5 January 2024 gives "gooooo202415.dll".
            mf = Application.StartupPath & "\banana\gooooo" & Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & ".dll"

            Dim str As String = Application.StartupPath & "\delete.cache"
            Try
                ' Clear today's name first so the move below has a free target.
                Kill(mf)
            Catch ex As Exception
            End Try

            Try
                App.AppStartup.ReplaceWithCopy(str, mf)
            Catch ex As Exception
            End Try

            Dim time As DateTime
            ' Deletes the files dated 30 through 40 days back.
            Dim i As Integer = 30
            Do
                time = Now.AddDays(-i)
                Dim str1 As String = Application.StartupPath & "\banana\gooooo" & time.Year.ToString & time.Month.ToString & time.Day.ToString & ".dll"
                Try
                    Kill(str1)
                Catch ex As Exception
                End Try
                i = i + 1
            Loop While i <= 40

            LoadingCircle1.Active = False
            Me.Close()
        End Sub

    End Class
End Namespace
