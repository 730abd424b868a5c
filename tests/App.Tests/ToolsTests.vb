Imports App
Imports App.Ui
Imports Mono.Data.Sqlite

Public Class ToolsTests
    Implements IDisposable

    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    Public Sub New()
        Directory.CreateDirectory(_folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim connection = Gateway.GetOleDbConnection()
        If connection IsNot Nothing Then connection.Close()
        Directory.Delete(_folder, True)
    End Sub

    Private Shared Function Codes(file As String) As List(Of String)
        Dim found As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            connection.Open()
            Using command As New SqliteCommand("select ADCode from Advertisement order by ID", connection)
                Using reader = command.ExecuteReader()
                    While reader.Read()
                        found.Add(reader.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return found
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers each window that it opens: a file dialog gets the
    ''' given file and its accept button; every other window is noted and closed.
    ''' </summary>
    Private Shared Function Answering(action As Action, Optional chosenFile As String = Nothing, Optional keep As Form = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim answerer As New Timer With {.Interval = 150}
        AddHandler answerer.Tick, Sub()
                                      For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If form Is keep Then Continue For
                                          If form.GetType().Name = "DialogForm" Then
                                              shown.Add("file dialog")
                                              form.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = chosenFile
                                              form.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                          ElseIf TypeOf form Is WelcomeDialog Then
                                              shown.Add(CType(form, WelcomeDialog).Label1.Text & "|" & form.Text)
                                              form.Close()
                                          Else
                                              shown.Add(form.Text)
                                              form.Close()
                                          End If
                                      Next
                                  End Sub
        answerer.Start()
        Try
            action()
        Finally
            answerer.Stop()
        End Try
        Return shown
    End Function

    Private Shared Sub MouseClick(button As Control)
        Raise(button, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    <Fact>
    Public Sub CopyOutWithoutADatabaseEndsInItsConnectionMessageAndWritesNothing()
        Dim target As String = Path.Combine(_folder, "对账.xls")
        Using form As New Exporter.MainForm()
            form.Show()
            Assert.Equal({"file dialog", "数据库连接失败|提示"}, Answering(Sub() MouseClick(form.CrystalButton1), target, form))
            Assert.True(form.CrystalButton1.Enabled)
        End Using
        Assert.False(File.Exists(target))
    End Sub

    <Fact>
    Public Sub SortSettingIsReadAsAnyNonzeroNumberAndWrittenBackAsOneOrZero()
        Dim ini As String = Path.Combine(Application.StartupPath, "Setting.ini")
        File.WriteAllText(ini, "[预约单商品排序设置]" & vbCrLf & "最低价优先=5" & vbCrLf, System.Text.Encoding.GetEncoding(936))
        Try
            Using form As New Exporter.MainForm()
                form.Show()
                Assert.True(form.CheckBox2.Checked)
                Assert.Equal("1", LegacyIni.IniFileApi.GetIni(ini, "预约单商品排序设置", "最低价优先", ""))
                form.CheckBox2.Checked = False
                Assert.Equal("0", LegacyIni.IniFileApi.GetIni(ini, "预约单商品排序设置", "最低价优先", ""))
            End Using
        Finally
            File.Delete(ini)
        End Try
    End Sub

    <Fact>
    Public Sub CompactionWritesTheRowsToTheNewFileAndRefusesATargetThatExists()
        Dim source As String = Path.Combine(_folder, "live.mdb")
        Dim target As String = Path.Combine(_folder, "tmp.MDB")
        MakeDatabase(source)
        For Each code As String In {"B1", "B2", "B3", "B4"}
            Execute(source, "insert into Advertisement (ADCode, AdContent) values (@p0, @p1)", code, New String("x"c, 2000))
        Next
        Execute(source, "delete from Advertisement where ADCode in ('B2', 'B3')")
        Dim repair As New WC_DatabaseRepair.WC_DatabaseRepair()

        Assert.True(repair.CompactJetDatabase(source, target, ""))
        Assert.Equal({"B1", "B4"}, Codes(target))
        Assert.True(New FileInfo(target).Length < New FileInfo(source).Length)

        Assert.False(repair.CompactJetDatabase(source, target, ""))
        Assert.False(repair.CompactJetDatabase(source & ".absent", Path.Combine(_folder, "other.MDB"), ""))
    End Sub

    ''' <summary>
    ''' The restore's database path is a hidden string and the repair's paths are blank in the
    ''' source: both name the program folder, which does not open, so neither reaches a file.
    ''' </summary>
    <Fact>
    Public Sub RestoreAndRepairEndInTheirConnectionMessagesBeforeTouchingAFile()
        Using restore As New Exporting.MainForm()
            restore.Show()
            Assert.Equal({"|"}, Answering(Sub() MouseClick(restore.CrystalButton1), keep:=restore))
            Assert.True(restore.CrystalButton1.Enabled)
        End Using
        Using repair As New DatabaseRepairTool.RepairForm()
            repair.Show()
            Assert.Equal({"|提示"}, Answering(Sub() MouseClick(repair.CrystalButton1), keep:=repair))
            Assert.True(repair.CrystalButton1.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The buttons' captions are hidden strings, all alike here; each still answers its own result.
    ''' </summary>
    <Fact>
    Public Sub MessageDialogReturnsTheResultOfThePressedButton()
        For Each pressed As Integer In {0, 1, 2}
            Dim index As Integer = pressed
            Dim presser As New Timer With {.Interval = 150}
            AddHandler presser.Tick, Sub()
                                         Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                                         If dialog Is Nothing Then Return
                                         presser.Stop()
                                         dialog.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).ElementAt(index).PerformClick()
                                     End Sub
            presser.Start()
            Dim result As DialogResult = MessageDialogs.MessageDialog.Show("保存修改？", "提示", MessageBoxIcon.Question, MessageBoxButtons.YesNoCancel)
            Assert.Equal({DialogResult.Yes, DialogResult.No, DialogResult.Cancel}(pressed), result)
        Next
    End Sub

    <Fact>
    Public Sub SearchPanelRaisesClickFromEnterAndFromItsButtonWithTheTypedText()
        Using host As New Form(), panel As New SearchForms.SearchPanel()
            host.Controls.Add(panel)
            host.Show()
            Assert.Equal("", panel.SearchText)
            Dim searched As New List(Of String)
            AddHandler panel.Click, Sub() searched.Add(panel.SearchText)
            panel.FocusSearch()
            panel.SearchText = "牛奶"
            Dim enter As New KeyPressEventArgs(ChrW(Keys.Enter))
            Raise(panel.MyTextBox1, "OnKeyPress", enter)
            MouseClick(panel.PngButton1)
            Assert.Equal({"牛奶", "牛奶"}, searched)
            Assert.True(enter.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub FindFormRefusesAnEmptySearchTextAndThenTakesTheTextAndOptions()
        Using dialog As New FindDialogs.FindForm("", RichTextBoxFinds.MatchCase)
            Dim refusals As New List(Of String)
            AddHandler dialog.Shown, Sub()
                                         refusals.AddRange(Answering(Sub() dialog.btnFind.PerformClick(), keep:=dialog))
                                         refusals.Add(dialog.DialogResult.ToString())
                                         dialog.txtSearchText.Text = "货号"
                                         dialog.rdoSearchUp.Checked = True
                                         dialog.btnFind.PerformClick()
                                     End Sub
            Assert.Equal(DialogResult.OK, dialog.ShowDialog())
            Assert.Equal({"查找", "None"}, refusals)
            Assert.Equal("货号", dialog.GetSearchText())
            Assert.Equal(RichTextBoxFinds.Reverse Or RichTextBoxFinds.MatchCase, dialog.GetFindOptions())
        End Using
    End Sub
End Class
