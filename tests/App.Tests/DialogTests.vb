Imports App.Dialogs
Imports App.Ui

Public Class DialogTests

    <Fact>
    Public Sub WelcomeDialogShowsMessageAndTitleAndReturnsOk()
        Using dialog As New WelcomeDialog("库存不足", "提示")
            Dim shownText As String = Nothing
            AddHandler dialog.Shown, Sub()
                                         shownText = dialog.Label1.Text & "|" & dialog.Text
                                         dialog.Button1.PerformClick()
                                     End Sub
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            Assert.Equal("库存不足|提示", shownText)
        End Using
    End Sub

    <Fact>
    Public Sub StartupDialogReturnsOkFromConfirmAndNoOtherwise()
        Using dialog As New StartupDialog("删除该记录？", "确认")
            AddHandler dialog.Shown, Sub() dialog.CommandLink1.PerformClick()
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            Assert.Equal("删除该记录？", dialog.Label1.Text)
            Assert.Equal("确认", dialog.Text)
        End Using
        Using dialog As New StartupDialog("删除该记录？", "确认")
            AddHandler dialog.Shown, Sub() dialog.CommandLink2.PerformClick()
            Assert.Equal(DialogResult.No, dialog.ShowDialog())
        End Using
        Using dialog As New StartupDialog("删除该记录？", "确认")
            AddHandler dialog.Shown, Sub() dialog.Close()
            Assert.Equal(DialogResult.No, dialog.ShowDialog())
        End Using
    End Sub

End Class
