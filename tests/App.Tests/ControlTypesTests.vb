Imports System.Windows.Forms
Imports App.Controls3
Imports Itboy.Components

Public Class ControlTypesTests

    ''' <summary>Password and its repeat, checked as CaptchaForm and ValidatedForm set them up.</summary>
    <Fact>
    Public Sub ValidatorRefusesEmptyRequiredFieldBadPatternAndFailedComparison()
        Using form As New Form(), components As New System.ComponentModel.Container()
            Dim password As New CustomTextBox()
            Dim repeat As New CustomTextBox()
            form.Controls.AddRange({password, repeat})
            Dim validator As New Validator(components)
            validator.SetRegularExpression(password, "\w{6,32}")
            validator.SetType(password, ValidationType.Required Or ValidationType.RegularExpression)
            validator.SetComparedControl(repeat, password)
            validator.SetCompareOperator(repeat, ValidationCompareOperator.Equal)
            validator.SetType(repeat, ValidationType.Required Or ValidationType.Compare)
            form.Show()

            password.Text = ""
            repeat.Text = ""
            Assert.False(validator.Validate())
            password.Text = "abc"
            repeat.Text = "abc"
            Assert.False(validator.Validate())
            password.Text = "abc_123"
            repeat.Text = "abc_124"
            Assert.False(validator.Validate())
            repeat.Text = "abc_123"
            Assert.True(validator.Validate())
        End Using
    End Sub

    <Fact>
    Public Sub TabControlAddsSelectsDrawsAndDropsPages()
        Using host As New Form()
            Dim tabs As New TabControls.CustomTabControl()
            tabs.Dock = DockStyle.Fill
            host.Controls.Add(tabs)
            Dim drawn As New List(Of Point())
            ' The main window's PaintTabArrow slants the left edge of every tab this way.
            AddHandler tabs.TabDraw, Sub(sender As Object, e As TabControls.CustomTabControl.TabDrawEventArgs)
                                         e.Points(1) = New Point(e.TabHeight - 2, 2)
                                         e.Points(2) = New Point(e.TabHeight + 2, 0)
                                         drawn.Add(e.Points)
                                     End Sub
            host.Show()

            Dim first As k.PrintBinding = tabs.TabPages.Add(New Form() With {.Text = "销售"})
            Dim second As k.PrintBinding = tabs.TabPages.Add(New Form() With {.Text = "库存"})
            Assert.Same(second, tabs.SelectedTab)
            Assert.True(second.Visible)
            Assert.False(first.Visible)
            first.Select()
            Assert.Same(first, tabs.SelectedTab)
            Assert.True(first.Form.Visible)
            Assert.False(second.Visible)

            drawn.Clear()
            tabs.Refresh()
            Assert.Equal(2, drawn.Count)
            Assert.Equal(New Point(tabs.TabHeight + 2, 0), drawn(0)(2))

            first.Close()
            Assert.Equal(1, tabs.TabPages.Count)
            Assert.Same(second, tabs.SelectedTab)
            Assert.True(second.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' The label and the icon panel cover the whole button, so a click lands on one of them; the
    ''' forms' Click and MouseClick handlers sit on the button itself.
    ''' </summary>
    <Fact>
    Public Sub ImageButtonClickOnItsChildrenReachesTheFormsHandlers()
        Using form As New Form()
            Dim button As New ImageButtons.ImageButton()
            form.Controls.Add(button)
            Dim clicks As Integer = 0
            Dim mouseClicks As New List(Of Point)
            AddHandler button.Click, Sub() clicks += 1
            AddHandler button.MouseClick, Sub(sender As Object, e As MouseEventArgs) mouseClicks.Add(e.Location)
            form.Show()

            For Each child As Control In {CType(button.Label1, Control), button.Panel2}
                Dim args As New MouseEventArgs(MouseButtons.Left, 1, 5, 6, 0)
                Raise(child, "OnClick", args)
                Raise(child, "OnMouseClick", args)
            Next

            Assert.Equal(2, clicks)
            Assert.Equal({New Point(5, button.Label1.Top + 6), New Point(5, button.Panel2.Top + 6)}, mouseClicks.ToArray())
        End Using
    End Sub

    ''' <summary>The preview's file server answers a file whose name has a space or Chinese characters.</summary>
    <Fact>
    Public Sub PreviewServerAnswersAFileWhoseNameNeedsEscaping()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "商品 图.txt"), "hello")
        Dim server As New WebPreview.PreviewBrowser.LocalFileServer()
        server.SetContent("<html/>", folder)
        Using client As New Net.WebClient()
            Assert.Equal("hello", client.DownloadString(New Uri(server.BuildUri, "商品 图.txt")))
        End Using
    End Sub

End Class
