' Handles the menu items and button of an order page whose code is typed into MyTextBox1 and whose
' lines are listed in DataGridView1. Adding, editing and removing a line share one chain. It
' checks that the record loaded for the code has the expected Tag and a Title, then changes the
' lines through ReportData.OleDbQueries and reads back two numbers for the code. It writes those
' numbers into the record with Checks.OleDbRecordLoader.UpdateRecord, reloads the record, passes
' it to SaveTimeStamps and starts SecondaryWorker behind the progress overlay. The add and edit
' handlers exchange lines with their dialogs through the shared AppStartup.duo, and a separate
' handler exports the grid.
Imports App
Imports App.Dialogs
Imports App.Forms8
Imports App.Runtime
Imports App.Ui
Imports DataExport
Imports gz
Imports Resources2
Imports Timing2

Namespace App.Forms7
    Partial Friend Class PurchaseOrderForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Adds a line for the code in MyTextBox1. A blank code, or one HasMatchingRows rejects,
        ''' ends the click with no message. Otherwise the goods picked in MainForm become a line
        ''' through ToLine and run through the shared chain. Every stage failure except the final
        ''' Title check shows the message keyed 57638.
        ''' </summary>
        Private Sub OnSaveClicked(e As Object, o As EventArgs) Handles 添加ToolStripMenuItem.Click
            ' Trim drops the surrounding spaces, so a code made only of spaces counts as blank.
            Dim hasCode As Boolean = Trim(MyTextBox1.Text) <> ""
            If Not hasCode Then
                Return
            End If

            Dim codeAccepted As Boolean = Checks.OleDbRecordLoader.HasMatchingRows(Trim(MyTextBox1.Text))
            If codeAccepted Then
                ' The lookup reports the picked goods in SelectedRow, which it resets first, so a
                ' value left from an earlier run never counts as a selection. Only a non-empty
                ' Title after the dialog lets the flow go on; an empty one ends the click without
                ' a message.
                AppStartup.duo = New StartupSequence()
                Dim mainWindow As MainForm = New MainForm()
                mainWindow.ShowDialog()
                AppStartup.duo = ToLine(CType(AppStartup.SelectedRow, bg.GridRow))

                Dim hasSelection As Boolean = CType(AppStartup.duo, StartupSequence).Title <> ""
                If hasSelection Then
                    ' Code is assigned only now because ToLine never sets it. Every later load and
                    ' query in this handler keys on it.
                    CType(AppStartup.duo, StartupSequence).Code = Trim(MyTextBox1.Text)
                    Dim stamps As TimeStamps = New TimeStamps()
                    ' The record is loaded before the insert, so a record with the wrong Tag or no
                    ' Title stops the add before the line table changes.
                    stamps = CType(Checks.OleDbRecordLoader.LoadRecord(CType(AppStartup.duo, StartupSequence).Code), TimeStamps)

                    ' The record passes only when its Tag equals the resource string keyed 53204
                    ' and its Title is not empty. VB's And evaluates both sides, which is harmless
                    ' here because both are plain comparisons.
                    Dim isValid As Boolean = (stamps.Tag = ResourceStrings.ahak(53204)) And (stamps.Title <> "")
                    If isValid Then
                        Dim registered As Boolean = ReportData.OleDbQueries.InsertRecord(AppStartup.duo)
                        If registered Then
                            Dim weight As Long = 0
                            Dim amount As Double = 0
                            ' Val reads the leading number of the text and stops at the first
                            ' character it cannot parse. For example, "12.7kg" gives 12.7, which
                            ' CLng rounds to 13. Text with no leading number gives 0, and 0.4 also
                            ' rounds to 0.
                            weight = CLng(Val(ReportData.OleDbQueries.GetScalarText(CType(AppStartup.duo, StartupSequence).Code)))
                            amount = Val(ReportData.OleDbQueries.GetValueText(CType(AppStartup.duo, StartupSequence).Code))

                            ' Both numbers must be positive. A 0 from empty or non-numeric text
                            ' stops the chain here, even though InsertRecord has already written
                            ' the line.
                            Dim hasValues As Boolean = (weight > 0) And (amount > 0)
                            If hasValues Then
                                stamps.Weight = weight
                                stamps.Scale = amount

                                ' The record is reloaded after the update, so SaveTimeStamps
                                ' receives what the loader returns rather than the copy changed in
                                ' memory.
                                Dim checkedOk As Boolean = Checks.OleDbRecordLoader.UpdateRecord(stamps)
                                If checkedOk Then
                                    stamps = CType(Checks.OleDbRecordLoader.LoadRecord(CType(AppStartup.duo, StartupSequence).Code), TimeStamps)
                                    Dim hasTitle As Boolean = stamps.Title <> ""
                                    If hasTitle Then
                                        SaveTimeStamps(stamps)
                                        ' The worker flags are set on every run before the IsBusy
                                        ' check. If the worker is still running, the record is
                                        ' saved but no new run or overlay starts, and no message
                                        ' appears.
                                        SecondaryWorker.WorkerReportsProgress = True
                                        SecondaryWorker.WorkerSupportsCancellation = True

                                        Dim isIdle As Boolean = Not SecondaryWorker.IsBusy
                                        If isIdle Then
                                            ' The overlay's tick count, subtitle and layout are
                                            ' reset before it is shown, so nothing from a previous
                                            ' run carries over. RunWorkerAsync comes only after
                                            ' the overlay is visible.
                                            MyProgress1.SpinTicks = 0L
                                            MyProgress1.Subtitle = ResourceStrings.ahak(35604)
                                            MyProgress1.PositionControls()
                                            MyProgress1.Visible = True
                                            SecondaryWorker.RunWorkerAsync()
                                        End If
                                    Else
                                        ' Only a reloaded record without a Title reaches this
                                        ' message. The add, edit and remove handlers all use the
                                        ' same key, 73314, for it.
                                        Dim titleMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(73314), ResourceStrings.ahak(3964))
                                        titleMessage.ShowDialog()
                                    End If
                                Else
                                    Dim checkMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57638), ResourceStrings.ahak(3964))
                                    checkMessage.ShowDialog()
                                End If
                            Else
                                Dim valueMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57638), ResourceStrings.ahak(3964))
                                valueMessage.ShowDialog()
                            End If
                        Else
                            Dim registerMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57638), ResourceStrings.ahak(3964))
                            registerMessage.ShowDialog()
                        End If
                    Else
                        Dim invalidMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57638), ResourceStrings.ahak(3964))
                        invalidMessage.ShowDialog()
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Edits the selected grid line. LoadProfile copies the row and EstimateForm edits that
        ''' copy. Only Scale, Count and Price come back from AppStartup.duo, so the copy keeps the
        ''' row's own Id and text columns. The empty Catch turns any exception into a silent end of
        ''' the click.
        ''' </summary>
        Private Sub OnApplyClicked(e As Object, o As EventArgs) Handles 修改ToolStripMenuItem.Click
            Try
                Dim rowIndex As Integer = -1
                ' When the grid has no current cell, reading RowIndex throws and the empty Catch
                ' ends the click quietly.
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim profile As StartupSequence = New StartupSequence()
                profile = LoadProfile(rowIndex)

                ' An empty first cell gives a Title of Nothing, which VB's <> treats as equal to
                ' "", so nothing happens.
                Dim hasProfile As Boolean = profile.Title <> ""
                If hasProfile Then
                    ' duo is reset before the dialog, so a line left by an earlier add or edit
                    ' cannot pass the Title test below.
                    AppStartup.duo = New StartupSequence()
                    Dim writer As Estimator.EstimateForm = New Estimator.EstimateForm(profile)
                    writer.ShowDialog()
                    ' Code is set after the dialog closes. It therefore lands on whatever object
                    ' duo holds at that point, including one stored there during the dialog.
                    CType(AppStartup.duo, StartupSequence).Code = Trim(MyTextBox1.Text)

                    Dim confirmed As Boolean = CType(AppStartup.duo, StartupSequence).Title <> ""
                    If confirmed Then
                        profile.Scale = CType(AppStartup.duo, StartupSequence).Scale
                        profile.Count = CType(AppStartup.duo, StartupSequence).Count
                        profile.Price = CType(AppStartup.duo, StartupSequence).Price

                        Dim stamps As TimeStamps = New TimeStamps()
                        ' Unlike the add, this lookup uses duo's Code, which is the trimmed
                        ' MyTextBox1 text assigned just above.
                        stamps = CType(Checks.OleDbRecordLoader.LoadRecord(CType(AppStartup.duo, StartupSequence).Code), TimeStamps)

                        Dim isValid As Boolean = (stamps.Tag = ResourceStrings.ahak(53204)) And (stamps.Title <> "")
                        If isValid Then
                            ' This UpdateRecord belongs to ReportData.OleDbQueries and takes the
                            ' edited line. Checks.OleDbRecordLoader.UpdateRecord below takes the
                            ' TimeStamps record instead.
                            Dim registered As Boolean = ReportData.OleDbQueries.UpdateRecord(profile)
                            If registered Then
                                Dim weight As Long = 0
                                Dim amount As Double = 0
                                ' If Val returns a number beyond the Long range, CLng throws
                                ' OverflowException and the empty Catch absorbs it.
                                weight = CLng(Val(ReportData.OleDbQueries.GetScalarText(CType(AppStartup.duo, StartupSequence).Code)))
                                amount = Val(ReportData.OleDbQueries.GetValueText(CType(AppStartup.duo, StartupSequence).Code))

                                Dim hasValues As Boolean = (weight > 0) And (amount > 0)
                                If hasValues Then
                                    stamps.Weight = weight
                                    stamps.Scale = amount

                                    Dim checkedOk As Boolean = Checks.OleDbRecordLoader.UpdateRecord(stamps)
                                    If checkedOk Then
                                        stamps = CType(Checks.OleDbRecordLoader.LoadRecord(CType(AppStartup.duo, StartupSequence).Code), TimeStamps)
                                        Dim hasTitle As Boolean = stamps.Title <> ""
                                        If hasTitle Then
                                            SaveTimeStamps(stamps)
                                            SecondaryWorker.WorkerReportsProgress = True
                                            SecondaryWorker.WorkerSupportsCancellation = True

                                            Dim isIdle As Boolean = Not SecondaryWorker.IsBusy
                                            If isIdle Then
                                                MyProgress1.SpinTicks = 0L
                                                MyProgress1.Subtitle = ResourceStrings.ahak(35604)
                                                MyProgress1.PositionControls()
                                                MyProgress1.Visible = True
                                                SecondaryWorker.RunWorkerAsync()
                                            End If
                                        Else
                                            Dim titleMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(73314), ResourceStrings.ahak(3964))
                                            titleMessage.ShowDialog()
                                        End If
                                    Else
                                        ' Failures after the edit dialog use the message keyed
                                        ' 57666, while a reloaded record with no Title still uses
                                        ' 73314.
                                        Dim checkMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57666), ResourceStrings.ahak(3964))
                                        checkMessage.ShowDialog()
                                    End If
                                Else
                                    Dim valueMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57666), ResourceStrings.ahak(3964))
                                    valueMessage.ShowDialog()
                                End If
                            Else
                                Dim registerMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57666), ResourceStrings.ahak(3964))
                                registerMessage.ShowDialog()
                            End If
                        Else
                            Dim invalidMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(57666), ResourceStrings.ahak(3964))
                            invalidMessage.ShowDialog()
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The goods row the lookup dialogs report, as an order line of this page.
        ''' </summary>
        Private Shared Function ToLine(ByVal row As bg.GridRow) As StartupSequence
            ' Fields are copied across under different names: Summary becomes Category, Ratio
            ' becomes Scale, Caption becomes Unit, Weight becomes Count and Scale becomes Price.
            ' So the row's Scale ends up as the line's Price. Code and Id are left unset.
            Dim line As New StartupSequence()
            line.Title = row.Title
            line.Prefix = row.Prefix
            line.Suffix = row.Suffix
            line.Notes = row.Notes
            line.Category = row.Summary
            line.Scale = row.Ratio
            line.Unit = row.Caption
            line.Count = row.Weight
            line.Price = row.Scale
            Return line
        End Function

        ''' <summary>
        ''' Reads one grid row by column position in the same field order ToLine fills, with the Id
        ''' in column 9. Reordering the grid columns changes which field each value lands in.
        ''' rowIndex must name an existing row, or the Rows indexer throws.
        ''' </summary>
        Private Function LoadProfile(rowIndex As Integer) As StartupSequence
            Dim profile As StartupSequence = New StartupSequence()
            profile.Title = CStr(DataGridView1.Rows(rowIndex).Cells(0).Value)
            profile.Prefix = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)
            profile.Suffix = CStr(DataGridView1.Rows(rowIndex).Cells(2).Value)
            profile.Notes = CStr(DataGridView1.Rows(rowIndex).Cells(3).Value)
            profile.Category = CStr(DataGridView1.Rows(rowIndex).Cells(4).Value)
            ' Val turns numeric cell text into a Double and stops at the first character it cannot
            ' parse. For example, "3 pcs" gives 3.
            profile.Scale = Val(DataGridView1.Rows(rowIndex).Cells(5).Value)
            profile.Unit = CStr(DataGridView1.Rows(rowIndex).Cells(6).Value)
            profile.Count = Val(DataGridView1.Rows(rowIndex).Cells(7).Value)
            profile.Price = Val(DataGridView1.Rows(rowIndex).Cells(8).Value)
            ' CLng of an empty (Nothing) cell gives 0, and a fractional value is rounded to a
            ' whole number.
            profile.Id = CLng(DataGridView1.Rows(rowIndex).Cells(9).Value)
            Return profile
        End Function

        ''' <summary>
        ''' Removes the selected line once the confirmation dialog returns DialogResult.OK; any
        ''' other result ends quietly. The prompt is the resource string keyed 67722 followed by the
        ''' line's Title. Unlike the add and edit handlers, the chain here keys on the trimmed
        ''' MyTextBox1 text rather than AppStartup.duo, and its failures use the message keyed
        ''' 33546.
        ''' </summary>
        Private Sub OnExportClicked(e As Object, o As EventArgs) Handles 删除ToolStripMenuItem.Click
            Try
                Dim rowIndex As Integer = -1
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim profile As StartupSequence = New StartupSequence()
                profile = LoadProfile(rowIndex)

                Dim hasProfile As Boolean = profile.Title <> ""
                If hasProfile Then
                    Dim confirmDialog As StartupDialog = New StartupDialog(ResourceStrings.ahak(67722) & profile.Title, ResourceStrings.ahak(12258))
                    Dim confirmed As Boolean = confirmDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK
                    If confirmed Then
                        Dim stamps As TimeStamps = New TimeStamps()
                        ' The record check comes after the confirmation but before the removal, so
                        ' a record failing the Tag or Title test leaves the line in place.
                        stamps = CType(Checks.OleDbRecordLoader.LoadRecord(Trim(MyTextBox1.Text)), TimeStamps)

                        Dim isValid As Boolean = (stamps.Tag = ResourceStrings.ahak(53204)) And (stamps.Title <> "")
                        If isValid Then
                            ' The Id comes from column 9 through LoadProfile. An empty cell there
                            ' gives 0, so the statement receives "0".
                            Dim registered As Boolean = ReportData.OleDbQueries.TryExecuteStatement(profile.Id.ToString())
                            If registered Then
                                Dim weight As Long = 0
                                Dim amount As Double = 0
                                weight = CLng(Val(ReportData.OleDbQueries.GetScalarText(Trim(MyTextBox1.Text))))
                                amount = Val(ReportData.OleDbQueries.GetValueText(Trim(MyTextBox1.Text)))

                                Dim hasValues As Boolean = (weight > 0) And (amount > 0)
                                If hasValues Then
                                    stamps.Weight = weight
                                    stamps.Scale = amount

                                    Dim checkedOk As Boolean = Checks.OleDbRecordLoader.UpdateRecord(stamps)
                                    If checkedOk Then
                                        stamps = CType(Checks.OleDbRecordLoader.LoadRecord(Trim(MyTextBox1.Text)), TimeStamps)
                                        Dim hasTitle As Boolean = stamps.Title <> ""
                                        If hasTitle Then
                                            SaveTimeStamps(stamps)
                                            SecondaryWorker.WorkerReportsProgress = True
                                            SecondaryWorker.WorkerSupportsCancellation = True

                                            Dim isIdle As Boolean = Not SecondaryWorker.IsBusy
                                            If isIdle Then
                                                MyProgress1.SpinTicks = 0L
                                                MyProgress1.Subtitle = ResourceStrings.ahak(35604)
                                                MyProgress1.PositionControls()
                                                MyProgress1.Visible = True
                                                SecondaryWorker.RunWorkerAsync()
                                            End If
                                        Else
                                            Dim titleMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(73314), ResourceStrings.ahak(3964))
                                            titleMessage.ShowDialog()
                                        End If
                                    Else
                                        Dim checkMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(33546), ResourceStrings.ahak(3964))
                                        checkMessage.ShowDialog()
                                    End If
                                Else
                                    Dim valueMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(33546), ResourceStrings.ahak(3964))
                                    valueMessage.ShowDialog()
                                End If
                            Else
                                Dim registerMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(33546), ResourceStrings.ahak(3964))
                                registerMessage.ShowDialog()
                            End If
                        Else
                            Dim invalidMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(33546), ResourceStrings.ahak(3964))
                            invalidMessage.ShowDialog()
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Exports DataGridView1 through ExportHelper.ExportWithDialog. A False result ends the
        ''' click quietly, and only a successful export shows the done message.
        ''' </summary>
        Private Sub OnReportRequested(e As Object, o As EventArgs) Handles Button3.Click
            Dim exported As Boolean
            ' The name joins two resource strings with the untrimmed texts of MyTextBox1 and
            ' MyTextBox2. So a code typed as " A1 " keeps its spaces in the name, unlike the
            ' trimmed code the other handlers use.
            exported = ExportHelper.ExportWithDialog(DataGridView1, ResourceStrings.ahak(73338) & MyTextBox1.Text & ResourceStrings.ahak(13466) & MyTextBox2.Text)
            If Not exported Then
                Return
            End If
            Dim doneMessage As WelcomeDialog = New WelcomeDialog(ResourceStrings.ahak(35646), ResourceStrings.ahak(3964))
            doneMessage.ShowDialog()
        End Sub

    End Class
End Namespace
