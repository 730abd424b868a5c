' Runs the purchase-order commit for the code typed in MyTextBox1. It loads the stored header
' record, asks for confirmation and compares the stored weight and scale with freshly queried
' values. When they match, it commits the DataGridView1 lines against stock; when they differ, it
' offers to store the new values instead. The commit walks the grid twice: first a read-only
' shortage check that stops at the first short line, then the stock deductions once the header
' removal succeeds. Afterwards it starts the form's two background workers, and the remaining
' shared members are thin Object-typed wrappers that wire events, dispose, suspend layout, and set
' or read the form's designer fields.
Namespace App.Forms7
Partial Friend Class PurchaseOrderForm
    Inherits Form

    ''' <summary>
    ''' Click handler for Button1 and the only entry point of the workflow. Every branch ends in a
    ''' modal dialog, and nothing is written to storage until the user has confirmed and the
    ''' shortage pass over the grid has found no short line.
    ''' </summary>
    Private Sub RunPurchaseWorkflow(sender As Object, e As System.EventArgs) Handles Button1.Click
        Dim s As String
        ' The order code is trimmed once here and reused as the key for the record load, the
        ' confirmation text and both value queries.
        s = CStr(TrimText(MyTextBox1.Text))
        Dim stamps As New Timing2.TimeStamps
        ' The freshly constructed instance above is replaced by whatever LoadRecord returns for
        ' the code, so all later checks read the loaded record.
        stamps = CType(Checks.OleDbRecordLoader.LoadRecord(s), Timing2.TimeStamps)
        ' The record is accepted only when its Tag equals resource string 53204 and its Title is
        ' non-empty; any other record, including one loaded for an unknown code, falls through to
        ' the not-found dialog at the end.
        If CompareStrings(stamps.Tag, Resources2.ResourceStrings.GetString(53204), False) = 0 And CompareStrings(stamps.Title, "", False) <> 0 Then
            ' The confirmation message is the entered code placed between two resource strings.
            Dim confirm As New App.Dialogs.StartupDialog(CStr(ConcatThree(Resources2.ResourceStrings.GetString(67594), s, Resources2.ResourceStrings.GetString(67606))), Resources2.ResourceStrings.GetString(12258))
            If confirm.ShowDialog() = DialogResult.OK Then
                Dim weight As Long = 0
                Dim level As Double = 0
                ' Val parses the leading numeric part of the text and yields 0 when there is none.
                ' Math.Round then uses banker's rounding, so "12.5" becomes 12 and "13.5" becomes
                ' 14 before the CLng conversion.
                weight = CLng(Math.Round(Val(ReportData.OleDbQueries.GetScalarText(s))))
                ' Unlike weight, level keeps its fractional part, so the comparison below needs an
                ' exact match with the stored Scale.
                level = Val(ReportData.OleDbQueries.GetValueText(s))
                ' A match means the stored header still agrees with the current query results, and
                ' only then does the commit run; any difference leads to the update prompt in the
                ' Else branch.
                If stamps.Weight = weight And stamps.Scale = level Then
                    ' Rows.Count is read once; with an empty grid lastRow is -1 and the loop body
                    ' never runs, so the commit proceeds without any stock check.
                    Dim lastRow As Integer = DataGridView1.Rows.Count - 1
                    For ws As Integer = 0 To lastRow
                        ' Pumps pending window messages on each row so the form keeps repainting
                        ' while the per-row lookups run on the UI thread.
                        Application.DoEvents()
                        Dim profile As New App.Runtime.StartupSequence
                        ' LoadProfile turns grid row ws into the fields used to look up the
                        ' matching stock record: title, prefix, suffix, notes, category and unit.
                        profile = LoadProfile(ws)
                        Dim result As New bm.WorkerResult
                        result = CType(DataAccess6.AccessDataGateway.LoadRecordFromFields(profile.Title, profile.Prefix, profile.Suffix, profile.Notes, profile.Category, profile.Unit), bm.WorkerResult)
                        ' Shortage check: a line asking for more than the stock amount stops the
                        ' whole commit. For example, Scale 5 against Amount1 3 shows the dialog
                        ' with both figures and their unit.
                        If profile.Scale > result.Amount1 Then
                            Dim shortage As New App.Ui.WelcomeDialog(CStr(String.Concat(New String() {Resources2.ResourceStrings.GetString(34740), CStr(profile.Title), Resources2.ResourceStrings.GetString(34752), result.Amount1.ToString(), Resources2.ResourceStrings.GetString(7790), CStr(profile.Unit), Resources2.ResourceStrings.GetString(67622), profile.Scale.ToString(), Resources2.ResourceStrings.GetString(7790), CStr(profile.Unit)})), Resources2.ResourceStrings.GetString(3964))
                            shortage.ShowDialog()
                            ' Returning here, before any write, leaves the header and every stock
                            ' record untouched.
                            Return
                        End If
                    Next

                    ' The new Tag and the modification time are set on the in-memory record before
                    ' it is handed to RemoveRecord. If removal fails, these changes stay local to
                    ' this method.
                    stamps.Tag = Resources2.ResourceStrings.GetString(60474)
                    ' Now is formatted with a resource-supplied pattern and parsed back with
                    ' CDate, so the stored time carries only the parts that pattern keeps.
                    stamps.ModifiedOn = CDate(Format(Now, Resources2.ResourceStrings.GetString(3860)))
                    ' Stock deductions run only when this call reports success, so a failed
                    ' removal leaves all stock amounts as they were.
                    If Checks.OleDbRecordLoader.RemoveRecord(stamps) Then
                        Dim skipped As Long = 0
                        Dim lastIndex As Integer = DataGridView1.Rows.Count - 1
                        ' Second pass over the same rows; each lookup is repeated rather than
                        ' reused from the first pass.
                        For i As Integer = 0 To lastIndex
                            Application.DoEvents()
                            Dim item As New App.Runtime.StartupSequence
                            item = LoadProfile(i)
                            Dim stock As New bm.WorkerResult
                            stock = CType(DataAccess6.AccessDataGateway.LoadRecordFromFields(item.Title, item.Prefix, item.Suffix, item.Notes, item.Category, item.Unit), bm.WorkerResult)
                            ' A stock record with an empty Key1 counts as not found; that line is
                            ' counted as skipped and nothing is saved for it.
                            If CompareStrings(stock.Key1, "", False) <> 0 Then
                                ' Deducts the line quantity, so an Amount1 of 10 with Scale 4 is
                                ' saved as 6. The first pass already ensured Scale never exceeds
                                ' the amount read at that moment.
                                stock.Amount1 = stock.Amount1 - item.Scale
                                ' A failed save is only counted; the loop continues with the
                                ' remaining lines and does not restore earlier deductions.
                                If Not DataAccess6.AccessDataGateway.SaveRecordAmount(stock) Then
                                    skipped = skipped + 1
                                End If
                            Else
                                skipped = skipped + 1
                            End If
                        Next
                        ' Progress reporting and cancellation are enabled on each run, before the
                        ' worker is started.
                        Worker.WorkerReportsProgress = True
                        Worker.WorkerSupportsCancellation = True
                        ' The IsBusy guard matters because calling RunWorkerAsync on a worker that
                        ' is still running throws InvalidOperationException; a busy worker is
                        ' simply not restarted.
                        If Not Worker.IsBusy Then
                            Worker.RunWorkerAsync()
                        End If
                        ' _statusText is cleared before SecondaryWorker starts, so that run begins
                        ' with an empty status.
                        _statusText = ""
                        SecondaryWorker.WorkerReportsProgress = True
                        SecondaryWorker.WorkerSupportsCancellation = True
                        If Not SecondaryWorker.IsBusy Then
                            SecondaryWorker.RunWorkerAsync()
                        End If
                        ' After a commit, a freshly constructed TimeStamps is saved. The update
                        ' branch, by contrast, saves the updated record.
                        SaveTimeStamps(New Timing2.TimeStamps())
                        MyTextBox8.Text = ""
                        Dim finished As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(67636), Resources2.ResourceStrings.GetString(3964))
                        finished.ShowDialog()
                    Else
                        ' Shown when RemoveRecord reports failure; it uses the same resource text
                        ' as the not-found dialog.
                        Dim failed As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(67650), Resources2.ResourceStrings.GetString(3964))
                        failed.ShowDialog()
                    End If
                Else
                    ' The stored weight and scale differ from the fresh query results, so the user
                    ' is asked whether to store the new values; declining ends the method without
                    ' changes.
                    Dim change As New App.Dialogs.StartupDialog(Resources2.ResourceStrings.GetString(67664), Resources2.ResourceStrings.GetString(12258))
                    If change.ShowDialog() = DialogResult.OK Then
                        stamps.Weight = weight
                        stamps.Scale = level
                        ' The record is changed in memory first. Only a successful UpdateRecord
                        ' leads to SaveTimeStamps and the worker start.
                        If Checks.OleDbRecordLoader.UpdateRecord(stamps) Then
                            SaveTimeStamps(stamps)
                            SecondaryWorker.WorkerReportsProgress = True
                            SecondaryWorker.WorkerSupportsCancellation = True
                            ' The progress view is reset and shown only when the worker is
                            ' actually started, so a busy worker leaves the current progress
                            ' display as it is.
                            If Not SecondaryWorker.IsBusy Then
                                MyProgress1.SpinTicks = 0
                                MyProgress1.Subtitle = Resources2.ResourceStrings.GetString(35604)
                                ' Layout is recalculated after the subtitle changes and before the
                                ' view is made visible.
                                MyProgress1.PositionControls()
                                MyProgress1.Visible = True
                                SecondaryWorker.RunWorkerAsync()
                            End If
                            Dim saved As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(67694), Resources2.ResourceStrings.GetString(3964))
                            saved.ShowDialog()
                        Else
                            Dim notSaved As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(67708), Resources2.ResourceStrings.GetString(3964))
                            notSaved.ShowDialog()
                        End If
                    End If
                End If
            End If
        Else
            ' Reached when the loaded record fails the Tag or Title test.
            Dim notFound As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(67650), Resources2.ResourceStrings.GetString(3964))
            notFound.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Shared entry point that forwards to Host.StartupHelper.Initialize and holds no state of its
    ''' own.
    ''' </summary>
    Friend Shared Sub InitializeResources()
        Host.StartupHelper.Initialize()
    End Sub

    ''' <summary>
    ''' The event wiring helpers take Object parameters and cast them with DirectCast. A target or
    ''' handler of the wrong type throws InvalidCastException, and a Nothing handler is cast to
    ''' Nothing.
    ''' </summary>
    Friend Shared Sub WireFormClosing(e As Object, o As Object)
        AddHandler DirectCast(e, Form).FormClosing, DirectCast(o, FormClosingEventHandler)
    End Sub

    Friend Shared Sub WireFormLoad(e As Object, o As Object)
        AddHandler DirectCast(e, Form).Load, DirectCast(o, EventHandler)
    End Sub

    Friend Shared Sub WireControlResize(e As Object, o As Object)
        AddHandler DirectCast(e, Control).Resize, DirectCast(o, EventHandler)
    End Sub

    ''' <summary>
    ''' Constant predicates that take no input and have no side effects.
    ''' </summary>
    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Calls Dispose through IDisposable, so the argument must implement that interface.
    ''' </summary>
    Friend Shared Sub DisposeObject(e As Object)
        DirectCast(e, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Calls the form's Dispose(Boolean) overload with the given flag, which is reachable from this
    ''' shared member because it is inside the form class.
    ''' </summary>
    Friend Shared Sub DisposeForm(e As Object, o As Boolean)
        DirectCast(e, PurchaseOrderForm).Dispose(o)
    End Sub

    ''' <summary>
    ''' Converts a runtime type handle to its Type via Type.GetTypeFromHandle.
    ''' </summary>
    Friend Shared Function ToSystemType(e As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(e)
    End Function

    ''' <summary>
    ''' The Set helpers assign one designer field on a PurchaseOrderForm instance. The first
    ''' argument must be that form, and the second must match the field's declared type.
    ''' </summary>
    Friend Shared Sub SetBackgroundWorker1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Worker = DirectCast(o, System.ComponentModel.BackgroundWorker)
    End Sub

    ''' <summary>
    ''' The field name is used exactly as declared in the form.
    ''' </summary>
    Friend Shared Sub SetDeleteMenuItem(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).删除ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetToolStripSeparator3(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ToolStripSeparator3 = DirectCast(o, ToolStripSeparator)
    End Sub

    Friend Shared Sub SetEditMenuItem(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).修改ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetToolStripSeparator2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ToolStripSeparator2 = DirectCast(o, ToolStripSeparator)
    End Sub

    Friend Shared Sub SetContextMenuStrip2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ContextMenuStrip2 = DirectCast(o, ContextMenuStrip)
    End Sub

    Friend Shared Sub SetAddMenuItem(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).添加ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' The field set here is the SecondaryWorker that RunPurchaseWorkflow starts after a commit or
    ''' an update.
    ''' </summary>
    Friend Shared Sub SetBackgroundWorker2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).SecondaryWorker = DirectCast(o, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub SetRefreshMenuItem(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).刷新ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetToolStripSeparator1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ToolStripSeparator1 = DirectCast(o, ToolStripSeparator)
    End Sub

    Friend Shared Sub SetDeletePurchaseOrderMenuItem(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).删除采购单ToolStripMenuItem = DirectCast(o, ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetContextMenuStrip1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ContextMenuStrip1 = DirectCast(o, ContextMenuStrip)
    End Sub

    Friend Shared Sub SetColumnHeader1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).FirstColumnHeader = DirectCast(o, ColumnHeader)
    End Sub

    Friend Shared Sub SetColumnHeader2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).SecondColumnHeader = DirectCast(o, ColumnHeader)
    End Sub

    Friend Shared Sub SetListView1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).ListView1 = DirectCast(o, ListView)
    End Sub

    Friend Shared Sub SetPanel1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Panel1 = DirectCast(o, Panel)
    End Sub

    Friend Shared Sub SetPanel3(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Panel3 = DirectCast(o, Panel)
    End Sub

    Friend Shared Sub SetLabel4(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label4 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetLabel9(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label9 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetLabel10(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label10 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetButton3(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Button3 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetButton2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Button2 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetButton1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Button1 = DirectCast(o, Button)
    End Sub

    Friend Shared Sub SetMtSplitter1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MtSplitter1 = DirectCast(o, LayoutHosts.Splitter3D)
    End Sub

    Friend Shared Sub SetPanel2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Panel2 = DirectCast(o, Panel)
    End Sub

    Friend Shared Sub SetMyTextBox8(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox8 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel8(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label8 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox7(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox7 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel7(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label7 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox6(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox6 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel6(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label6 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox5(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox5 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel5(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label5 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox3(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox3 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel3(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label3 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox2 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label2 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyTextBox1 = DirectCast(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Label1 = DirectCast(o, Label)
    End Sub

    Friend Shared Sub SetMtSplitter2(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MtSplitter2 = DirectCast(o, LayoutHosts.Splitter3D)
    End Sub

    Friend Shared Sub SetPanel4(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).Panel4 = DirectCast(o, Panel)
    End Sub

    Friend Shared Sub SetMyProgress1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).MyProgress1 = DirectCast(o, ProgressWidgets.ProgressView)
    End Sub

    Friend Shared Sub SetDataGridView1(e As Object, o As Object)
        DirectCast(e, PurchaseOrderForm).DataGridView1 = DirectCast(o, DataGridView)
    End Sub

    ''' <summary>
    ''' The Get helpers return a designer field as Object, so callers cast the result back to the
    ''' control type before using it.
    ''' </summary>
    Friend Shared Function GetContextMenuStrip2(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).ContextMenuStrip2
    End Function

    ''' <summary>
    ''' Suspends layout on any Control. SuspendLayoutControl below does the same.
    ''' </summary>
    Friend Shared Sub SuspendControlLayout(e As Object)
        DirectCast(e, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetContextMenuStrip1(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).ContextMenuStrip1
    End Function

    Friend Shared Function GetPanel1(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).Panel1
    End Function

    Friend Shared Function GetPanel3(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).Panel3
    End Function

    Friend Shared Function GetPanel2(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).Panel2
    End Function

    Friend Shared Function GetPanel4(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).Panel4
    End Function

    Friend Shared Function GetDataGridView1(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).DataGridView1
    End Function

    ''' <summary>
    ''' Starts initialization on any component implementing ISupportInitialize, such as a
    ''' DataGridView.
    ''' </summary>
    Friend Shared Sub BeginComponentInit(e As Object)
        DirectCast(e, System.ComponentModel.ISupportInitialize).BeginInit()
    End Sub

    Friend Shared Sub SuspendLayoutControl(e As Object)
        DirectCast(e, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetDeleteMenuItem(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).删除ToolStripMenuItem
    End Function

    ''' <summary>
    ''' Sets a ToolStripItem's Name; CStr converts the value first, so a value with no string
    ''' conversion throws.
    ''' </summary>
    Friend Shared Sub SetToolStripItemName(e As Object, o As Object)
        DirectCast(e, ToolStripItem).Name = CStr(o)
    End Sub

    ''' <summary>
    ''' Size is passed as a typed value, so only the item argument is cast.
    ''' </summary>
    Friend Shared Sub SetToolStripItemSize(e As Object, o As Size)
        DirectCast(e, ToolStripItem).Size = o
    End Sub

    Friend Shared Sub SetToolStripItemText(e As Object, o As Object)
        DirectCast(e, ToolStripItem).Text = CStr(o)
    End Sub

    Friend Shared Function GetToolStripSeparator3(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).ToolStripSeparator3
    End Function

    Friend Shared Function GetEditMenuItem(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).修改ToolStripMenuItem
    End Function

    Friend Shared Function GetToolStripSeparator2(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).ToolStripSeparator2
    End Function

    ''' <summary>
    ''' Returns the ToolStrip's item collection as Object, for callers that add or read items
    ''' through it.
    ''' </summary>
    Friend Shared Function GetToolStripItems(e As Object) As Object
        Return DirectCast(e, ToolStrip).Items
    End Function

    Friend Shared Function GetAddMenuItem(e As Object) As Object
        Return DirectCast(e, PurchaseOrderForm).添加ToolStripMenuItem
    End Function
End Class
End Namespace
