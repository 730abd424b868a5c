' Saves a data-entry form as a set of row records plus one header record, and provides shared
' helpers that let setup code work with the form through plain Object references. ProcessRecords
' confirms with the user and checks that the combo box and grid are not empty. It then rejects a
' title that already has matching rows, saves each grid row, and adds up weight, amount, cost and
' margin in the form-level totals. The header is written only after every row has saved. Each
' helper casts its Object arguments to the needed form or control type, then assigns a field,
' reads one back, attaches a handler or sets a layout property.
Imports Resources2.ResourceStrings
Namespace DataEntry
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the summed row scale after rounding to a whole number. It is reset at the start of
    ''' each save and copied into the header's Weight.
    ''' </summary>
    Private TotalWeight As Long
    ''' <summary>
    ''' Running sum of price minus cost over all rows. It is reset at the start of each save and
    ''' copied into the header's Rate.
    ''' </summary>
    Private TotalMargin As Double

    ''' <summary>
    ''' Runs on Button2.Click; here e carries the sender and o the event arguments. Editors are
    ''' disabled once the user confirms, and every branch after that calls EnableEditors before
    ''' leaving.
    ''' </summary>
    Private Sub ProcessRecords(ByVal e As Object, ByVal o As System.EventArgs) Handles Button2.Click
        ' Only an OK result continues; any other result leaves the form untouched and does not
        ' disable the editors.
        Dim t As New App.Dialogs.StartupDialog(GetString(73610), GetString(12258))
        If t.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DisableEditors()
            ' Trim makes a combo box holding only spaces count as empty.
            If Trim(MyComboBox1.Text) = "" Then
                Dim emptyNotice As New App.Ui.WelcomeDialog(GetString(73636), GetString(3964))
                emptyNotice.ShowDialog()
                EnableEditors()
                Exit Sub
            End If
            If DataGridView1.RowCount = 0 Then
                Dim noRowsNotice As New App.Ui.WelcomeDialog(GetString(73656), GetString(3964))
                noRowsNotice.ShowDialog()
                EnableEditors()
                Exit Sub
            End If
            ' The numeric header fields start at zero and are filled only after every row has
            ' saved.
            Dim header As New Timing2.TimeStamps
            ' Formatting Now and parsing it back with CDate keeps only the date and time parts
            ' that the format string includes. The parse uses the current culture.
            header.EntryDate = CDate(Format(Now, GetString(3860)))
            header.Title = MyTextBox2.Text
            header.Note = MyComboBox1.Text
            header.Detail = MyTextBox3.Text
            header.Weight = 0
            header.Scale = 0
            header.Amount = 0
            header.Rate = 0
            header.Remark = MyTextBox5.Text
            ' The totals are fields, so they are cleared here to stop an earlier save's sums
            ' leaking into this one.
            TotalWeight = 0
            TotalAmount = 0
            TotalCost = 0
            TotalMargin = 0
            Try
                ' A title that already has matching rows stops the save before any row is written.
                ' This is the only branch that calls BuildDateText.
                If Checks.OleDbRecordLoader.HasMatchingRows(header.Title) Then
                    Dim titleNotice As New App.Ui.WelcomeDialog(GetString(34724), GetString(3964))
                    titleNotice.ShowDialog()
                    BuildDateText()
                    EnableEditors()
                    Exit Sub
                End If
                ' Counts rows whose save returned False. The loop keeps going after a failure, so
                ' every row is attempted.
                Dim iCount As Long = 0
                Dim weightSum As Double = 0
                Dim n As Integer = DataGridView1.RowCount - 1
                For I As Integer = 0 To n
                    ' Lets the message loop run between rows, so the window keeps painting and
                    ' other queued events can be handled while saving.
                    Application.DoEvents()
                    Dim row As New App.Runtime.StartupSequence
                    row = BuildRow(I)
                    ' Setting Code to the header title ties every saved row to the header written
                    ' after the loop.
                    row.Code = header.Title
                    Dim defaults As New App.Settings.SessionDefaults
                    ' The six row fields select a defaults record, and its Opacity is used below
                    ' as the cost per unit of Scale.
                    defaults = Tokens.DataAccess15.ReadRecordWithArgs(row.Title, row.Prefix, row.Suffix, row.Notes, row.Category, row.Unit)
                    ' The weight is summed exactly and rounded once after the loop, half away from
                    ' zero, so two lines of 1.4 total 3.
                    weightSum += row.Scale
                    ' Worked example: Price 50, Scale 2 and Opacity 20 give a cost of 40 and a
                    ' margin of 10. Those values go into TotalCost and TotalMargin and into this
                    ' row's Total and Balance.
                    TotalAmount += row.Price
                    TotalCost += defaults.Opacity * row.Scale
                    TotalMargin += row.Price - defaults.Opacity * row.Scale
                    ' Total and Balance are set before SaveRecord, so the stored row carries its
                    ' own cost and margin.
                    row.Total = defaults.Opacity * row.Scale
                    row.Balance = row.Price - defaults.Opacity * row.Scale
                    ' A False result counts as a failed row; an exception instead jumps straight
                    ' to the Catch block.
                    If Not ReportData.OleDbQueries.SaveRecord(row) Then
                        iCount += 1
                    End If
                Next
                ' CLng alone rounds half to even, so 2.5 would become 2. Rounding explicitly first
                ' turns it into 3.
                TotalWeight = CLng(Math.Round(weightSum, MidpointRounding.AwayFromZero))
                ' If any row failed, the header is not saved and the form is not reset, so the
                ' user's entries stay in place.
                If iCount > 0 Then
                    Dim failedNotice As New App.Ui.WelcomeDialog(GetString(67262), GetString(3964))
                    failedNotice.ShowDialog()
                    EnableEditors()
                    Exit Sub
                End If
                ' Header fields take the totals as follows: Weight gets the rounded weight, Scale
                ' the total cost, Amount the total price, and Rate the total margin.
                header.Weight = TotalWeight
                header.Scale = TotalCost
                header.Amount = TotalAmount
                header.Rate = TotalMargin
                ' Only a successful header save clears the form with ResetForm; on failure the
                ' entries remain for another attempt.
                If Checks.OleDbRecordLoader.SaveRecord(header) Then
                    Dim doneNotice As New App.Ui.WelcomeDialog(GetString(61386), GetString(3964))
                    doneNotice.ShowDialog()
                    ResetForm()
                    EnableEditors()
                Else
                    Dim errorNotice As New App.Ui.WelcomeDialog(GetString(67280), GetString(3964))
                    errorNotice.ShowDialog()
                    EnableEditors()
                    Exit Sub
                End If
            Catch ex As Exception
                ' A query that cannot run (its SQL is missing) ends like a header that was not
                ' saved.
                Dim errorNotice As New App.Ui.WelcomeDialog(GetString(67280), GetString(3964))
                ' This path handles any exception raised from the duplicate check through the
                ' header save, and shows the same notice as a failed header save.
                errorNotice.ShowDialog()
                EnableEditors()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on Button4.Click. After an OK confirmation it only calls ResetForm; any other result
    ''' changes nothing.
    ''' </summary>
    Private Sub RunImportDialog(ByVal e As System.Object, ByVal o As System.EventArgs) Handles Button4.Click
        Dim dialog As New App.Dialogs.StartupDialog(GetString(73678), GetString(12258))
        If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ResetForm()
        End If
    End Sub

    ''' <summary>
    ''' The worker's progress and cancellation flags are set again on every click. While the worker
    ''' is busy, further clicks start nothing.
    ''' </summary>
    Private Sub HandleMouseClick(ByVal e As System.Object, ByVal o As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Passes straight through to Host.StartupHelper.Start.
    ''' </summary>
    Friend Shared Sub RunApplication()
        Host.StartupHelper.Start()
    End Sub

    ''' <summary>
    ''' The Attach helpers cast the target and the delegate and then add the handler. A target or
    ''' handler of the wrong type throws InvalidCastException before anything is attached.
    ''' </summary>
    Friend Shared Sub AttachFormClosing(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Form).FormClosing, CType(handler, System.Windows.Forms.FormClosingEventHandler)
    End Sub

    Friend Shared Sub AttachLoad(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Form).Load, CType(handler, System.EventHandler)
    End Sub

    Friend Shared Sub AttachKeyDown(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Control).KeyDown, CType(handler, System.Windows.Forms.KeyEventHandler)
    End Sub

    Friend Shared Sub AttachKeyPress(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Control).KeyPress, CType(handler, System.Windows.Forms.KeyPressEventHandler)
    End Sub

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Friend Shared Function ShouldContinue() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Always returns False.
    ''' </summary>
    Friend Shared Function ShouldStop() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The target must implement IDisposable, or the cast throws.
    ''' </summary>
    Friend Shared Sub DisposeObject(ByVal target As Object)
        CType(target, System.IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' The Dispose(Boolean) overload is reachable here because this is a member of MainForm; the
    ''' disposing flag is passed through unchanged.
    ''' </summary>
    Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
        CType(target, MainForm).Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The Assign helpers cast the value and store it in the named field. Passing Nothing stores
    ''' Nothing, and a value of the wrong type throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub AssignContentPanel1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel1 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignOptionCheckBox2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).CheckBox2 = CType(value, System.Windows.Forms.CheckBox)
    End Sub

    Friend Shared Sub AssignFieldLabel13(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label13 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignOptionCheckBox1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).CheckBox1 = CType(value, System.Windows.Forms.CheckBox)
    End Sub

    Friend Shared Sub AssignFieldLabel12(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label12 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel11(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label11 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel10(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label10 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel9(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label9 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel8(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label8 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel7(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label7 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel6(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label6 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignRowContextMenu(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ContextMenuStrip1 = CType(value, System.Windows.Forms.ContextMenuStrip)
    End Sub

    Friend Shared Sub AssignDeleteMenuItem(ByVal target As Object, ByVal value As Object)
        ' The field name is used exactly as declared, non-ASCII characters included.
        CType(target, MainForm).删除ToolStripMenuItem = CType(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub AssignMenuSeparator3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator3 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub AssignClearMenuItem(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).清空ToolStripMenuItem = CType(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Despite the name, this only stores the worker. HandleMouseClick later sets its flags and
    ''' starts it through this field.
    ''' </summary>
    Friend Shared Sub InvokeWorkerSetup(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).BackgroundWorker1 = CType(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub InvokeToolTipSetup(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).toolTip1 = CType(value, System.Windows.Forms.ToolTip)
    End Sub

    ''' <summary>
    ''' PngButton1 has a Handles clause, so storing a button here is what connects its MouseClick to
    ''' HandleMouseClick.
    ''' </summary>
    Friend Shared Sub AssignImageButton1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).PngButton1 = CType(value, ImageButtons.ImageButton)
    End Sub

    Friend Shared Sub AssignThemedSplitter1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MtSplitter1 = CType(value, LayoutHosts.Splitter3D)
    End Sub

    Friend Shared Sub AssignLayoutSplitter3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Splitter3 = CType(value, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignContentPanel3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel3 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignContentPanel7(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel7 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignValueTextBox1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyTextBox1 = CType(value, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLayoutSplitter5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Splitter5 = CType(value, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignContentPanel6(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel6 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignActionButton1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Button1 = CType(value, System.Windows.Forms.Button)
    End Sub

    Friend Shared Sub AssignLayoutSplitter2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Splitter2 = CType(value, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignContentPanel2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel2 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignOptionComboBox1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyComboBox1 = CType(value, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub AssignFieldLabel15(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label15 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignValueTextBox5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyTextBox5 = CType(value, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignFieldLabel5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label5 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignValueTextBox3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyTextBox3 = CType(value, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignFieldLabel3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label3 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignValueTextBox2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyTextBox2 = CType(value, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignFieldLabel1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label1 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignThemedSplitter2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MtSplitter2 = CType(value, LayoutHosts.Splitter3D)
    End Sub

    Friend Shared Sub AssignContentPanel4(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel4 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignFieldLabel16(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label16 = CType(value, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' Button4 has a Handles clause, so the button stored here is the one whose Click runs
    ''' RunImportDialog.
    ''' </summary>
    Friend Shared Sub AssignActionButton4(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Button4 = CType(value, System.Windows.Forms.Button)
    End Sub

    Friend Shared Sub AssignFieldLabel14(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label14 = CType(value, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' Button2 has a Handles clause, so the button stored here is the one whose Click runs
    ''' ProcessRecords.
    ''' </summary>
    Friend Shared Sub AssignActionButton2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Button2 = CType(value, System.Windows.Forms.Button)
    End Sub

    Friend Shared Sub AssignFieldLabel4(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label4 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignFieldLabel2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Label2 = CType(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignContentPanel5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).Panel5 = CType(value, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignRecordGrid(ByVal target As Object, ByVal value As Object)
        ' ProcessRecords reads its row count from the grid stored here.
        CType(target, MainForm).DataGridView1 = CType(value, System.Windows.Forms.DataGridView)
    End Sub

    ''' <summary>
    ''' The Read helpers return the current field value typed as Object, so it can be passed on to
    ''' other helpers such as ReadControls or AssignDock.
    ''' </summary>
    Friend Shared Function ReadContentPanel1(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel1
    End Function

    ''' <summary>
    ''' Same effect as SuspendControlLayout: the target is cast to Control and SuspendLayout is
    ''' called on it.
    ''' </summary>
    Friend Shared Sub SuspendControl(ByVal target As Object)
        CType(target, System.Windows.Forms.Control).SuspendLayout()
    End Sub

    Friend Shared Function ReadRowContextMenu(ByVal target As Object) As Object
        Return CType(target, MainForm).ContextMenuStrip1
    End Function

    Friend Shared Function ReadContentPanel3(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel3
    End Function

    Friend Shared Function ReadContentPanel7(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel7
    End Function

    Friend Shared Function ReadContentPanel6(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel6
    End Function

    Friend Shared Function ReadContentPanel2(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel2
    End Function

    Friend Shared Function ReadContentPanel4(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel4
    End Function

    Friend Shared Function ReadContentPanel5(ByVal target As Object) As Object
        Return CType(target, MainForm).Panel5
    End Function

    Friend Shared Function ReadRecordGrid(ByVal target As Object) As Object
        Return CType(target, MainForm).DataGridView1
    End Function

    ''' <summary>
    ''' The target must implement ISupportInitialize, or the cast throws.
    ''' </summary>
    Friend Shared Sub BeginInitialize(ByVal target As Object)
        CType(target, System.ComponentModel.ISupportInitialize).BeginInit()
    End Sub

    Friend Shared Sub SuspendControlLayout(ByVal target As Object)
        CType(target, System.Windows.Forms.Control).SuspendLayout()
    End Sub

    ''' <summary>
    ''' Alpha is always 255. Each component must lie between 0 and 255, or FromArgb throws
    ''' ArgumentException.
    ''' </summary>
    Friend Shared Function MakeColor(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As System.Drawing.Color
        Return System.Drawing.Color.FromArgb(red, green, blue)
    End Function

    Friend Shared Sub AssignBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        CType(target, System.Windows.Forms.Control).BackColor = value
    End Sub

    ''' <summary>
    ''' Returns the target's ControlCollection as Object. AddControl expects exactly that object as
    ''' its target.
    ''' </summary>
    Friend Shared Function ReadControls(ByVal target As Object) As Object
        Return CType(target, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Function ReadOptionCheckBox2(ByVal target As Object) As Object
        Return CType(target, MainForm).CheckBox2
    End Function

    ''' <summary>
    ''' The first argument is a ControlCollection, such as the one ReadControls returns, not the
    ''' parent control itself.
    ''' </summary>
    Friend Shared Sub AddControl(ByVal target As Object, ByVal value As Object)
        CType(target, System.Windows.Forms.Control.ControlCollection).Add(CType(value, System.Windows.Forms.Control))
    End Sub

    Friend Shared Function ReadFieldLabel13(ByVal target As Object) As Object
        Return CType(target, MainForm).Label13
    End Function

    Friend Shared Function ReadOptionCheckBox1(ByVal target As Object) As Object
        Return CType(target, MainForm).CheckBox1
    End Function

    Friend Shared Function ReadFieldLabel12(ByVal target As Object) As Object
        Return CType(target, MainForm).Label12
    End Function

    Friend Shared Function ReadFieldLabel11(ByVal target As Object) As Object
        Return CType(target, MainForm).Label11
    End Function

    Friend Shared Function ReadFieldLabel10(ByVal target As Object) As Object
        Return CType(target, MainForm).Label10
    End Function

    Friend Shared Function ReadFieldLabel9(ByVal target As Object) As Object
        Return CType(target, MainForm).Label9
    End Function

    Friend Shared Function ReadFieldLabel8(ByVal target As Object) As Object
        Return CType(target, MainForm).Label8
    End Function

    Friend Shared Function ReadFieldLabel7(ByVal target As Object) As Object
        Return CType(target, MainForm).Label7
    End Function

    Friend Shared Function ReadFieldLabel6(ByVal target As Object) As Object
        Return CType(target, MainForm).Label6
    End Function

    Friend Shared Sub AssignDock(ByVal target As Object, ByVal value As System.Windows.Forms.DockStyle)
        CType(target, System.Windows.Forms.Control).Dock = value
    End Sub

    Friend Shared Sub AssignLocation(ByVal target As Object, ByVal value As System.Drawing.Point)
        CType(target, System.Windows.Forms.Control).Location = value
    End Sub

    ''' <summary>
    ''' DirectCast needs an actual String; a value of any other type throws, while Nothing is passed
    ''' through.
    ''' </summary>
    Friend Shared Sub AssignName(ByVal target As Object, ByVal value As Object)
        CType(target, System.Windows.Forms.Control).Name = DirectCast(value, String)
    End Sub

    Friend Shared Sub AssignSize(ByVal target As Object, ByVal value As System.Drawing.Size)
        CType(target, System.Windows.Forms.Control).Size = value
    End Sub
End Class
End Namespace
