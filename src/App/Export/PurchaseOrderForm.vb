#Region "公共命名空间"
Imports System.Text
Imports System.Math
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
#End Region

Imports App
Imports App.Ui
Imports App.Dialogs
Imports App.Settings
Imports App.Security
Imports UsageTracking
Imports Effects
Imports Estimates
Imports Resources2
Imports bm

Namespace App.Export
Partial Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    Private _pendingText As Object

    ''' <summary>
    ''' Runs only when the trimmed product code is non-empty and numeric; otherwise it does nothing
    ''' and shows no message.
    ''' </summary>
    Private Sub HandleFormLoad2(ByVal e As System.Object, ByVal o As System.EventArgs)

        If CompareTextValues(TrimText(GetTextBoxText(GetTextBox1(Me))), "", False) <> 0 Then
            If IsValueNumeric(TrimText(GetTextBoxText(GetTextBox1(Me)))) Then
                ' CurrentState is replaced before the password dialog opens. The dialog reports
                ' back through it, and a non-empty Title afterwards is the only thing that lets
                ' this flow go on.
                AppStartup.CurrentState = New StateMachine()
                Dim passwordDialog As New PasswordForm()
                ShowFormDialog(passwordDialog)
                If CompareTextValues(CType(AppStartup.CurrentState, StateMachine).Title, "", False) <> 0 Then
                    CType(AppStartup.CurrentState, StateMachine).Label = TrimText(GetTextBoxText(GetTextBox1(Me)))
                    Dim record As New UsageRecord()
                    ' The code is looked up again. The record must carry the Tag from string 53204
                    ' and a non-empty Prefix, or the generic error dialog is shown.
                    record = CType(ToStoredValue(CType(AppStartup.CurrentState, StateMachine).Label), UsageRecord)
                    If CompareTextValues(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareTextValues(record.Prefix, "", False) <> 0 Then
                        If IsValueDate(AppStartup.CurrentState) Then
                            Dim quantity As Long = 0L
                            Dim price As Double = 0.0
                            ' Quantity and price are both parsed from the same code text. CLng
                            ' raises an OverflowException when the parsed value is outside Long's
                            ' range, and this handler has no Try.
                            quantity = CLng(RoundValue(ParseStringValue(ToCleanValue(CType(AppStartup.CurrentState, StateMachine).Label))))
                            price = ParseStringValue(ToWideValue(CType(AppStartup.CurrentState, StateMachine).Label))
                            ' Both values must be strictly positive. Zero or a negative value in
                            ' either one goes to the invalid-value dialog and nothing is stored.
                            If quantity > 0L And price > 0.0 Then
                                record.Ratio = quantity
                                record.Threshold = price
                                If IsValueSet(record) Then
                                    ' The record is read back after the save, so the form shows
                                    ' what was stored. An empty Prefix on that re-read shows the
                                    ' not-found dialog, even though the save reported success.
                                    record = CType(ToStoredValue(CType(AppStartup.CurrentState, StateMachine).Label), UsageRecord)
                                    If CompareTextValues(record.Prefix, "", False) <> 0 Then
                                        '加载货品信息
                                        FillFromRecord(record)
                                        SetWorkerReportsProgress(RunFormInitializer(Me), True)
                                        SetWorkerSupportsCancellation(RunFormInitializer(Me), True)
                                        ' The progress bar is reset and shown only when a new run
                                        ' actually starts, so a run that is already busy keeps its
                                        ' current bar.
                                        If Not GetWorkerIsBusy(RunFormInitializer(Me)) Then
                                            SetDataStoreInt64(GetProgressBar(Me), 0L)
                                            SetDataStoreLabel(GetProgressBar(Me), ResourceStrings.GetString(35604))
                                            ResetDataStore(GetProgressBar(Me))
                                            SetControlVisible(GetProgressBar(Me), True)
                                            StartWorkerAsync(RunFormInitializer(Me))
                                        End If
                                    Else
                                        Dim notFoundDialog As New WelcomeDialog(ResourceStrings.GetString(67780), ResourceStrings.GetString(3964))
                                        ShowFormDialog(notFoundDialog)
                                    End If
                                Else
                                    Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                                    ShowFormDialog(saveFailedDialog)
                                End If
                            Else
                                Dim invalidValueDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                                ShowFormDialog(invalidValueDialog)
                            End If
                        Else
                            Dim invalidDateDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                            ShowFormDialog(invalidDateDialog)
                        End If
                    Else
                        Dim invalidRecordDialog As New WelcomeDialog(ResourceStrings.GetString(57638), ResourceStrings.GetString(3964))
                        ShowFormDialog(invalidRecordDialog)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The record must carry the Tag from string 53204 and a non-empty Prefix before the
    ''' confirmation is offered. Otherwise string 67650 is shown, the same text used when the save
    ''' fails.
    ''' </summary>
    Private Sub HandleValidateAndSave(ByVal e As System.Object, ByVal o As System.EventArgs)

        Dim s As String = CStr(TrimText(GetTextBoxText(GetTextBox1(Me))))
        Dim record As New UsageRecord()
        record = CType(ToStoredValue(s), UsageRecord)
        If CompareTextValues(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareTextValues(record.Prefix, "", False) <> 0 Then
            Dim confirmDialog As New StartupDialog(CStr(ConcatThreeStrings(ResourceStrings.GetString(67594), s, ResourceStrings.GetString(67836))), ResourceStrings.GetString(12258))
            If ShowFormDialog(confirmDialog) = DialogResult.OK Then
                Dim quantity As Long = 0L
                Dim price As Double = 0.0
                quantity = CLng(RoundValue(ParseStringValue(ToCleanValue(s))))
                price = ParseStringValue(ToWideValue(s))
                ' The parsed price must equal the stored Threshold exactly. Any difference,
                ' however small, goes to the changed-values branch instead of the
                ' confirm-and-check path.
                If record.Ratio = quantity And record.Threshold = price Then
                    record.Tag = ResourceStrings.GetString(60474)
                    ' The current time is formatted with pattern 3860 and parsed back. LastCheck
                    ' keeps only the parts of the time that this pattern writes out.
                    record.LastCheck = ParseDateText(FormatValue(GetCurrentDateTime(), ResourceStrings.GetString(3860)))
                    If IsValueTrimmed(record) Then
                        Dim failedCount As Long = 0L
                        '逐行检查货品列表
                        For i As Integer = 0 To GetGridRowCount(GetDataGrid(Me)) - 1
                            ' This lets the window repaint and take input while every row is
                            ' checked on the UI thread.
                            ProcessPendingEvents()
                            Dim rowState As New StateMachine()
                            rowState = GetRowState(i)
                            Dim result As New WorkerResult()
                            ' A non-empty Title means a matching stored entry exists. The row's
                            ' Ratio is added to it, so a stored 5 plus a row's 3 is saved as 8.
                            result = CType(LoadDataRecords(rowState.Title, rowState.Prefix, rowState.Suffix, rowState.Notes, rowState.Summary, rowState.Caption), WorkerResult)
                            If CompareTextValues(result.Title, "", False) <> 0 Then
                                result.Ratio = result.Ratio + rowState.Ratio
                                If Not HasDataRecords(result) Then
                                    failedCount = failedCount + 1L
                                End If
                            Else
                                ' When no entry exists, a new one is built from the row's fields
                                ' plus the defaults returned here. An empty Locale counts the row
                                ' as failed and builds nothing.
                                Dim defaults As New SessionDefaults()
                                defaults = CType(SaveDataRecords(rowState.Title, rowState.Prefix, rowState.Suffix, rowState.Notes, rowState.Summary, rowState.Caption), SessionDefaults)
                                If CompareTextValues(defaults.Locale, "", False) <> 0 Then
                                    result.Title = rowState.Title
                                    result.Prefix = rowState.Prefix
                                    result.Suffix = rowState.Suffix
                                    result.Notes = rowState.Notes
                                    result.Summary = rowState.Summary
                                    result.Ratio = rowState.Ratio
                                    result.Caption = rowState.Caption
                                    result.Weight = rowState.Weight
                                    result.Scale = defaults.Scale
                                    result.Volume = defaults.Volume
                                    result.Theme = defaults.Theme
                                    result.Region = defaults.Region
                                    result.Brightness = defaults.Brightness
                                    result.Tab = defaults.Tab
                                    If Not IsDataRecordValid(result) Then
                                        failedCount = failedCount + 1L
                                    End If
                                Else
                                    failedCount = failedCount + 1L
                                End If
                            End If
                        Next

                        ' Unlike the other paths, neither worker started here resets or shows the
                        ' progress bar first.
                        SetWorkerReportsProgress(GetDesignerContainer(Me), True)
                        SetWorkerSupportsCancellation(GetDesignerContainer(Me), True)
                        If Not GetWorkerIsBusy(GetDesignerContainer(Me)) Then
                            StartWorkerAsync(GetDesignerContainer(Me))
                        End If
                        _pendingText = ""
                        SetWorkerReportsProgress(RunFormInitializer(Me), True)
                        SetWorkerSupportsCancellation(RunFormInitializer(Me), True)
                        If Not GetWorkerIsBusy(RunFormInitializer(Me)) Then
                            StartWorkerAsync(RunFormInitializer(Me))
                        End If
                        ' An empty record clears the product fields, and the code box is cleared
                        ' next, so the form is ready for another entry.
                        FillFromRecord(New UsageRecord())
                        SetTextBoxText(GetTextBox8(Me), "")
                        Dim doneDialog As New WelcomeDialog(ResourceStrings.GetString(67636), ResourceStrings.GetString(3964))
                        ShowFormDialog(doneDialog)
                    Else
                        Dim failedDialog As New WelcomeDialog(ResourceStrings.GetString(67650), ResourceStrings.GetString(3964))
                        ShowFormDialog(failedDialog)
                    End If
                Else
                    '提示用户数量或价格已变更，询问是否保存
                    Dim changedDialog As New StartupDialog(ResourceStrings.GetString(67664), ResourceStrings.GetString(12258))
                    ' Cancelling here leaves the stored quantity and price unchanged and shows no
                    ' message.
                    If ShowFormDialog(changedDialog) = DialogResult.OK Then
                        record.Ratio = quantity
                        record.Threshold = price
                        If IsValueSet(record) Then
                            ' The form is filled from the record in memory, not from a re-read as
                            ' in the load path.
                            FillFromRecord(record)
                            SetWorkerReportsProgress(RunFormInitializer(Me), True)
                            SetWorkerSupportsCancellation(RunFormInitializer(Me), True)
                            If Not GetWorkerIsBusy(RunFormInitializer(Me)) Then
                                SetDataStoreInt64(GetProgressBar(Me), 0L)
                                SetDataStoreLabel(GetProgressBar(Me), ResourceStrings.GetString(35604))
                                ResetDataStore(GetProgressBar(Me))
                                SetControlVisible(GetProgressBar(Me), True)
                                StartWorkerAsync(RunFormInitializer(Me))
                            End If
                            Dim savedDialog As New WelcomeDialog(ResourceStrings.GetString(67694), ResourceStrings.GetString(3964))
                            ShowFormDialog(savedDialog)
                        Else
                            Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(67708), ResourceStrings.GetString(3964))
                            ShowFormDialog(saveFailedDialog)
                        End If
                    End If
                End If
            End If
        Else
            Dim invalidDialog As New WelcomeDialog(ResourceStrings.GetString(67650), ResourceStrings.GetString(3964))
            ShowFormDialog(invalidDialog)
        End If

    End Sub

    Private Sub HandleSaveInvoice(ByVal e As System.Object, ByVal o As System.EventArgs)
        ' Any exception raised in this handler is swallowed and the handler ends with no message.
        Try

            Dim ss As Integer = -1

            ' The row under the current cell is the only one that gets edited. A row with an empty
            ' Title ends the handler quietly.
            ss = GetCellRowIndex(GetCurrentCell(GetDataGrid(Me)))
            Dim rowState As New StateMachine()
            rowState = GetRowState(ss)
            If CompareTextValues(rowState.Title, "", False) <> 0 Then
                ' CurrentState is replaced before the estimate dialog opens, and a non-empty Title
                ' afterwards means the dialog returned values.
                AppStartup.CurrentState = New StateMachine()
                Dim estimateDialog As New EstimateForm(rowState)
                ShowFormDialog(estimateDialog)
                ' Label is overwritten with the code box text before the Title check, so anything
                ' the dialog left in Label is never used.
                CType(AppStartup.CurrentState, StateMachine).Label = TrimText(GetTextBoxText(GetTextBox1(Me)))
                If CompareTextValues(CType(AppStartup.CurrentState, StateMachine).Title, "", False) <> 0 Then
                    ' Only Ratio, Weight and Scale are taken from the dialog. The row's other
                    ' fields keep their grid values.
                    rowState.Ratio = CType(AppStartup.CurrentState, StateMachine).Ratio
                    rowState.Weight = CType(AppStartup.CurrentState, StateMachine).Weight
                    rowState.Scale = CType(AppStartup.CurrentState, StateMachine).Scale
                    Dim record As New UsageRecord()
                    record = CType(ToStoredValue(CType(AppStartup.CurrentState, StateMachine).Label), UsageRecord)
                    If CompareTextValues(record.Tag, ResourceStrings.GetString(53204), False) = 0 And CompareTextValues(record.Prefix, "", False) <> 0 Then
                        If IsCellValueEmpty(rowState) Then
                            Dim quantity As Long = 0L
                            Dim price As Double = 0.0
                            ' An overflow in CLng here is caught by the empty Catch below.
                            quantity = CLng(RoundValue(ParseStringValue(ToCleanValue(CType(AppStartup.CurrentState, StateMachine).Label))))
                            price = ParseStringValue(ToWideValue(CType(AppStartup.CurrentState, StateMachine).Label))
                            If quantity > 0L And price > 0.0 Then
                                record.Ratio = quantity
                                record.Threshold = price
                                If IsValueSet(record) Then
                                    record = CType(ToStoredValue(CType(AppStartup.CurrentState, StateMachine).Label), UsageRecord)
                                    If CompareTextValues(record.Prefix, "", False) <> 0 Then
                                        FillFromRecord(record)
                                        SetWorkerReportsProgress(RunFormInitializer(Me), True)
                                        SetWorkerSupportsCancellation(RunFormInitializer(Me), True)
                                        If Not GetWorkerIsBusy(RunFormInitializer(Me)) Then
                                            SetDataStoreInt64(GetProgressBar(Me), 0L)
                                            SetDataStoreLabel(GetProgressBar(Me), ResourceStrings.GetString(35604))
                                            ResetDataStore(GetProgressBar(Me))
                                            SetControlVisible(GetProgressBar(Me), True)
                                            StartWorkerAsync(RunFormInitializer(Me))
                                        End If
                                    Else
                                        Dim notFoundDialog As New WelcomeDialog(ResourceStrings.GetString(67780), ResourceStrings.GetString(3964))
                                        ShowFormDialog(notFoundDialog)
                                    End If
                                Else
                                    ' Every failure in this handler shows string 57666, where the
                                    ' load handler shows 57638.
                                    Dim saveFailedDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                                    ShowFormDialog(saveFailedDialog)
                                End If
                            Else
                                Dim invalidValueDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                                ShowFormDialog(invalidValueDialog)
                            End If
                        Else
                            Dim emptyCellDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                            ShowFormDialog(emptyCellDialog)
                        End If
                    Else
                        Dim invalidRecordDialog As New WelcomeDialog(ResourceStrings.GetString(57666), ResourceStrings.GetString(3964))
                        ShowFormDialog(invalidRecordDialog)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
