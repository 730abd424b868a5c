' Shows one record's keys and amounts, lets the user pick a destination record, and moves an
' amount from the shown record to that destination. The constructor stores the record. The Load
' handler copies it into the fields and starts the background worker, whose DoWork reads four
' option lists; its completion handler then fills the four combos from those lists. Button2
' validates the entered amounts and asks for confirmation, then lowers the source amount and
' either raises an existing destination amount or inserts a new destination record built from
' defaults. If that second write fails, the source amount is put back. The shared members cast an
' Object argument to this form or to a control and get or set one member on it.
Namespace App.Ui2
Partial Friend Class ConfigForm
    Inherits ae.BaseForm

    ''' <summary>
    ''' The record is only stored here. OnFormLoad casts _pendingState back to bm.WorkerResult, so
    ''' anything else left in that field before Load would make that cast throw.
    ''' </summary>
    Public Sub New(ByVal record As bm.WorkerResult)
        InitializeComponent()
        _pendingState = record
    End Sub

    ''' <summary>
    ''' Shows the source record as the sibling split dialog does, then reads the combos' lists.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        Dim r As bm.WorkerResult = CType(_pendingState, bm.WorkerResult)
        ' Text boxes 1 to 10 show the source record. Boxes 11 and 12 and the four combos start
        ' with the same keys, so until the user edits them the destination names the source record
        ' itself.
        MyTextBox1.Text = r.Key1
        MyTextBox2.Text = r.Key2
        MyTextBox3.Text = r.Key3
        MyTextBox4.Text = r.Key4
        MyTextBox5.Text = r.Key5
        MyTextBox7.Text = r.Amount1
        MyTextBox6.Text = r.Key6
        MyTextBox8.Text = r.Amount2
        MyTextBox9.Text = r.Amount3
        MyTextBox10.Text = r.Amount4
        ' Because MyComboBox4 starts equal to MyTextBox6, Button2 rejects the move until the user
        ' changes MyComboBox4.
        MyTextBox11.Text = r.Key1
        MyTextBox12.Text = r.Key2
        MyComboBox1.Text = r.Key3
        MyComboBox2.Text = r.Key4
        MyComboBox3.Text = r.Key5
        MyComboBox4.Text = r.Key6
        Label25.Text = r.Key6
        Label26.Text = r.Key6
        ' RunWorkerAsync throws InvalidOperationException on a busy worker, so a reload is skipped
        ' instead. The keys go in as a copied array so the worker thread never reads the text
        ' boxes, which belong to the UI thread.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync(New String() {MyTextBox11.Text, MyTextBox12.Text})
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread and touches no controls; all input comes from e.Argument and
    ''' all output goes through e.Result.
    ''' </summary>
    Private Sub OnWorkerDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim keys As String() = CType(e.Argument, String())
        ' Four slots, one per combo: slot 0 fills MyComboBox1, and so on up to slot 3 for
        ' MyComboBox4, matching the index k in OnWorkerCompleted.
        Dim lists As String()() = New String(3)() {}
        ' When a reader returns False, its slot becomes a one-element array. That array's only
        ' entry sits at index 0, which the completion loop skips, so the matching combo ends up
        ' with no items.
        If Not Tokens.DataAccess15.TryReadRecordPair(lists(0), keys(0), keys(1)) Then lists(0) = New String(0) {}
        If Not Tokens.DataAccess15.TryReadNamedRecord(lists(1), keys(0), keys(1)) Then lists(1) = New String(0) {}
        If Not Tokens.DataAccess15.TryReadSequence(lists(2), keys(0), keys(1)) Then lists(2) = New String(0) {}
        If Not Tokens.DataAccess15.TryReadBatch(lists(3), keys(0), keys(1)) Then lists(3) = New String(0) {}
        ' The jagged array is handed to RunWorkerCompleted, which runs back on the UI thread.
        e.Result = lists
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the combos can be changed directly.
    ''' </summary>
    Private Sub OnWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim lists As String()() = CType(e.Result, String()())
        Dim combos As ComboBox() = {MyComboBox1, MyComboBox2, MyComboBox3, MyComboBox4}
        For k As Integer = 0 To 3
            ' Clearing first keeps a repeated load from appending the same entries again.
            combos(k).Items.Clear()
            ' The loop starts at 1, so element 0 of every list is never shown. For example,
            ' {"a","b","c"} has UBound 2 and adds "b" and "c". A one-element fallback array has
            ' UBound 0 and adds nothing.
            For i As Integer = 1 To UBound(lists(k))
                combos(k).Items.Add(lists(k)(i))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Checks five conditions in order, each failure showing its own message and writing nothing:
    ''' non-empty defaults, enough source amount, deducted amount above added amount, different
    ''' Key6, and a positive added amount. Then it asks for confirmation and writes. Only a
    ''' completed write pair sets DialogResult to OK; every failure leaves the form open for another
    ''' try.
    ''' </summary>
    Private Sub PopulateFields(ByVal e As Object, ByVal o As EventArgs) Handles Button2.Click
        Dim defaults As New App.Settings.SessionDefaults
        ' Reads defaults for the destination keys. An empty Locale ends the method at the last
        ' Else. On the insert path these values also fill every field of the new destination
        ' record.
        defaults = Tokens.DataAccess15.ReadRecordWithArgs(MyTextBox11.Text, MyTextBox12.Text, MyComboBox1.Text, MyComboBox2.Text, MyComboBox3.Text, MyComboBox4.Text)
        If defaults.Locale <> "" Then
            ' Val reads the leading number and gives 0 for empty or non-numeric text. For example,
            ' Val("12.5kg") is 12.5 and Val("") is 0. The source amount in MyTextBox7 must cover
            ' the deducted amount in MyTextBox17.
            If Val(MyTextBox7.Text) >= Val(MyTextBox17.Text) Then
                ' The deducted amount must be strictly greater than the added amount in
                ' MyTextBox18. For example, 30 and 25 pass, while 30 and 30 fail.
                If Val(MyTextBox17.Text) > Val(MyTextBox18.Text) Then
                    If MyTextBox6.Text <> MyComboBox4.Text Then
                        ' Together with the checks above, this gives 0 < added < deducted <=
                        ' source amount before any record is written.
                        If Val(MyTextBox18.Text) > 0 Then
                            ' The confirmation text joins source Key1, the deducted amount, source
                            ' Key6, the added amount and the destination combo value with resource
                            ' separators. Using disposes the dialog on every path, including after
                            ' the nested message dialogs.
                            Using confirm As New App.Dialogs.StartupDialog(MyTextBox1.Text & Resources2.ResourceStrings.ahak(7790) & MyTextBox17.Text & Resources2.ResourceStrings.ahak(7790) & MyTextBox6.Text & Resources2.ResourceStrings.ahak(34174) & MyTextBox18.Text & Resources2.ResourceStrings.ahak(7790) & MyComboBox4.Text, Resources2.ResourceStrings.ahak(12258))
                            ' Any result other than OK leaves both records unchanged.
                            If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                ' Only Key1 to Key6 and Amount1 are filled here; the other members
                                ' keep their defaults.
                                Dim outgoing As New bm.WorkerResult
                                outgoing.Key1 = MyTextBox1.Text
                                outgoing.Key2 = MyTextBox2.Text
                                outgoing.Key3 = MyTextBox3.Text
                                outgoing.Key4 = MyTextBox4.Text
                                outgoing.Key5 = MyTextBox5.Text
                                outgoing.Key6 = MyTextBox6.Text
                                ' With 100 in MyTextBox7 and 30 in MyTextBox17, the source record
                                ' is saved with 70.
                                outgoing.Amount1 = Val(MyTextBox7.Text) - Val(MyTextBox17.Text)
                                ' If this first save fails, the Else further down only shows a
                                ' message, and neither record has been written by this method.
                                If DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing) Then
                                    Dim incoming As New bm.WorkerResult
                                    ' This runs only after the outgoing update has succeeded. Both
                                    ' failure branches below put the outgoing amount back first.
                                    incoming = DataAccess6.AccessDataGateway.LoadRecordFromFields(MyTextBox11.Text, MyTextBox12.Text, MyComboBox1.Text, MyComboBox2.Text, MyComboBox3.Text, MyComboBox4.Text)
                                    ' A non-empty Key1 from the loader is taken to mean the
                                    ' destination record exists and gets updated. Otherwise a new
                                    ' one is inserted below.
                                    If incoming.Key1 <> "" Then
                                        ' An existing destination amount of 40 with 25 in
                                        ' MyTextBox18 is saved as 65.
                                        incoming.Amount1 = incoming.Amount1 + Val(MyTextBox18.Text)
                                        If DataAccess6.AccessDataGateway.SaveRecordAmount(incoming) Then
                                            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34188), Resources2.ResourceStrings.ahak(3964))
                                            tip.ShowDialog()
                                            ' Setting DialogResult on a form shown with ShowDialog
                                            ' hides it and returns OK to the caller.
                                            Me.DialogResult = Windows.Forms.DialogResult.OK
                                        Else
                                            ' Val(MyTextBox7.Text) is the amount read before the
                                            ' deduction, and this method never changes MyTextBox7.
                                            ' With 100 and 30, the source goes from 70 back to
                                            ' 100.
                                            outgoing.Amount1 = Val(MyTextBox7.Text)
                                            DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing)
                                            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34202), Resources2.ResourceStrings.ahak(3964))
                                            tip.ShowDialog()
                                        End If
                                    Else
                                        ' All keys of the new record come from the defaults, not
                                        ' from the destination text boxes or combos.
                                        incoming.Key1 = defaults.Locale
                                        incoming.Key2 = defaults.Currency
                                        incoming.Key3 = defaults.TimeZone
                                        incoming.Key4 = defaults.Language
                                        incoming.Key5 = defaults.Encoding
                                        ' There is no earlier destination amount to add to, so the
                                        ' new record starts with just the added amount, for
                                        ' example 25.
                                        incoming.Amount1 = Val(MyTextBox18.Text)
                                        incoming.Key6 = defaults.Culture
                                        incoming.Amount2 = defaults.Opacity
                                        incoming.Amount3 = defaults.Scale
                                        incoming.Amount4 = defaults.Volume
                                        incoming.Text1 = defaults.Theme
                                        incoming.Text2 = defaults.Region
                                        incoming.Amount5 = defaults.Brightness
                                        incoming.Text4 = defaults.Remark
                                        ' A successful insert ends the same way as a successful
                                        ' update: the same message, then DialogResult OK.
                                        If DataAccess6.AccessDataGateway.InsertRecord(incoming) Then
                                            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34188), Resources2.ResourceStrings.ahak(3964))
                                            tip.ShowDialog()
                                            Me.DialogResult = Windows.Forms.DialogResult.OK
                                        Else
                                            ' Same restore as the update branch, so a failed
                                            ' insert also leaves the source at its amount from
                                            ' before the move.
                                            outgoing.Amount1 = Val(MyTextBox7.Text)
                                            DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing)
                                            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34202), Resources2.ResourceStrings.ahak(3964))
                                            tip.ShowDialog()
                                        End If
                                    End If
                                Else
                                    ' Reached when the source save failed. No restore is needed
                                    ' because nothing was changed.
                                    Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34202), Resources2.ResourceStrings.ahak(3964))
                                    tip.ShowDialog()
                                End If
                            End If
                            End Using
                        Else
                            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34216), Resources2.ResourceStrings.ahak(3964))
                            tip.ShowDialog()
                        End If
                    Else
                        Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34240), Resources2.ResourceStrings.ahak(3964))
                        tip.ShowDialog()
                    End If
                Else
                    Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34274), Resources2.ResourceStrings.ahak(3964))
                    tip.ShowDialog()
                End If
            Else
                Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34304), Resources2.ResourceStrings.ahak(3964))
                tip.ShowDialog()
            End If
        Else
            Dim tip As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.ahak(34332), Resources2.ResourceStrings.ahak(3964))
            tip.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The caller of ShowDialog sees No, which is distinct from the OK set only after a completed
    ''' move.
    ''' </summary>
    Private Sub OnCancelClicked(ByVal e As Object, ByVal o As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same effect as Button1. MouseClick is raised only by the mouse, so keyboard activation of
    ''' PngButton1 does not reach this handler.
    ''' </summary>
    Private Sub OnCancelMouseClick(ByVal e As Object, ByVal o As MouseEventArgs) Handles PngButton1.MouseClick
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' An argument that is not IDisposable throws InvalidCastException, and Nothing throws
    ''' NullReferenceException at the Dispose call.
    ''' </summary>
    Friend Shared Sub DisposeObject(ByVal e As Object)
        CType(e, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Returns a constant; no state is read.
    ''' </summary>
    Friend Shared Function IsAvailable() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns a constant; no state is read.
    ''' </summary>
    Friend Shared Function IsUnavailable() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' BackgroundWorker1 is named in Handles clauses, so it is a WithEvents field. Assigning it
    ''' moves the DoWork and RunWorkerCompleted handlers from the old worker to the new one.
    ''' </summary>
    Friend Shared Sub AssignWorker(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).BackgroundWorker1 = CType(o, System.ComponentModel.BackgroundWorker)
    End Sub

    ''' <summary>
    ''' Each setter casts its first argument to ConfigForm and its second to the field's type, then
    ''' assigns; a wrong type throws InvalidCastException before the field changes. PngButton1 is
    ''' WithEvents, so its MouseClick handler follows the new button.
    ''' </summary>
    Friend Shared Sub SetPngButton1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).PngButton1 = CType(o, ImageButtons.ImageButton)
    End Sub

    ''' <summary>
    ''' Button1 is WithEvents, so the cancel handler moves to the assigned button.
    ''' </summary>
    Friend Shared Sub SetButton1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Button1 = CType(o, Button)
    End Sub

    Friend Shared Sub SetSplitter2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter2 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel2 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetSplitter1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter1 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel3(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel3 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetPanel6(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel6 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetLabel26(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label26 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel25(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label25 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' Button2 is WithEvents, so PopulateFields is wired to whichever button is assigned last.
    ''' </summary>
    Friend Shared Sub SetButton2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Button2 = CType(o, Button)
    End Sub

    ''' <summary>
    ''' MyTextBox18 holds the added amount that Button2 reads.
    ''' </summary>
    Friend Shared Sub SetMyTextBox18(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox18 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel24(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label24 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' MyTextBox17 holds the deducted amount that Button2 reads.
    ''' </summary>
    Friend Shared Sub SetMyTextBox17(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox17 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel23(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label23 = CType(o, Label)
    End Sub

    Friend Shared Sub SetSplitter4(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter4 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel5(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel5 = CType(o, Panel)
    End Sub

    ''' <summary>
    ''' The combo fields are SearchComboBox. OnWorkerCompleted handles them through their ComboBox
    ''' base, so any assigned combo must still derive from ComboBox.
    ''' </summary>
    Friend Shared Sub SetMyComboBox4(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyComboBox4 = CType(o, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox3(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyComboBox3 = CType(o, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyComboBox2 = CType(o, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyComboBox1 = CType(o, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub SetSplitter6(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter6 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel8(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel8 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetLabel22(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label22 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' MyTextBox11 and MyTextBox12 hold the destination keys passed to the worker and to both
    ''' destination reads in Button2.
    ''' </summary>
    Friend Shared Sub SetMyTextBox11(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox11 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox16(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox16 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label1 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel12(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label12 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel13(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label13 = CType(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox15(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox15 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox12(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox12 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel14(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label14 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel15(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label15 = CType(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox14(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox14 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel16(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label16 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel17(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label17 = CType(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox13(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox13 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel18(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label18 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel19(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label19 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel20(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label20 = CType(o, Label)
    End Sub

    Friend Shared Sub SetSplitter3(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter3 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel4(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel4 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetSplitter5(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Splitter5 = CType(o, Splitter)
    End Sub

    Friend Shared Sub SetPanel7(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Panel7 = CType(o, Panel)
    End Sub

    Friend Shared Sub SetLabel21(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label21 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' MyTextBox1 to MyTextBox6 supply the keys of the outgoing record.
    ''' </summary>
    Friend Shared Sub SetMyTextBox1(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox1 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox10(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox10 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label2 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel11(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label11 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel3(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label3 = CType(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox9(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox9 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox2(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox2 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel10(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label10 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel4(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label4 = CType(o, Label)
    End Sub

    Friend Shared Sub SetMyTextBox8(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox8 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox3(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox3 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel9(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label9 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel5(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label5 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' MyTextBox7 is both the source amount checked by Button2 and the value restored after a
    ''' failed second write.
    ''' </summary>
    Friend Shared Sub SetMyTextBox7(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox7 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox4(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox4 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel8(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label8 = CType(o, Label)
    End Sub

    Friend Shared Sub SetLabel6(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label6 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' MyTextBox6 is compared with MyComboBox4 to reject a move whose Key6 does not change.
    ''' </summary>
    Friend Shared Sub SetMyTextBox6(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox6 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetMyTextBox5(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).MyTextBox5 = CType(o, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel7(ByVal e As Object, ByVal o As Object)
        CType(e, ConfigForm).Label7 = CType(o, Label)
    End Sub

    ''' <summary>
    ''' Each getter returns the field typed as Object, so the caller must cast it. The result is
    ''' Nothing if the field was never assigned.
    ''' </summary>
    Friend Shared Function GetPanel2(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel2
    End Function

    ''' <summary>
    ''' SuspendLayout raises the control's suspend count; layout stays suspended until a matching
    ''' ResumeLayout on the same control.
    ''' </summary>
    Friend Shared Sub SuspendLayoutOfControl(ByVal e As Object)
        CType(e, Control).SuspendLayout()
    End Sub

    Friend Shared Function GetPanel3(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel3
    End Function

    Friend Shared Function GetPanel6(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel6
    End Function

    Friend Shared Function GetPanel5(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel5
    End Function

    Friend Shared Function GetPanel8(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel8
    End Function

    Friend Shared Function GetPanel4(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel4
    End Function

    Friend Shared Function GetPanel7(ByVal e As Object) As Object
        Return CType(e, ConfigForm).Panel7
    End Function

    ''' <summary>
    ''' Same body as SuspendLayoutOfControl, so the two are interchangeable.
    ''' </summary>
    Friend Shared Sub SuspendControlLayout(ByVal e As Object)
        CType(e, Control).SuspendLayout()
    End Sub

    ''' <summary>
    ''' Returns the field typed as Object, like the panel getters above.
    ''' </summary>
    Friend Shared Function GetPngButton1(ByVal e As Object) As Object
        Return CType(e, ConfigForm).PngButton1
    End Function

    ''' <summary>
    ''' Works on any Control; a non-Control argument throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetControlAnchor(ByVal e As Object, ByVal o As AnchorStyles)
        CType(e, Control).Anchor = o
    End Sub

    ''' <summary>
    ''' Returns the same color on every call.
    ''' </summary>
    Friend Shared Function GetTransparentColor() As Color
        Return Color.Transparent
    End Function

    ''' <summary>
    ''' Assigning Color.Transparent throws ArgumentException on controls that do not support a
    ''' transparent back color.
    ''' </summary>
    Friend Shared Sub SetControlBackColor(ByVal e As Object, ByVal o As Color)
        CType(e, Control).BackColor = o
    End Sub

    ''' <summary>
    ''' Sets FocusedImage on an ImageButton. Nothing passes through the cast and clears that image.
    ''' </summary>
    Friend Shared Sub LoadPictureImage(ByVal e As Object, ByVal o As Object)
        CType(e, ImageButtons.ImageButton).FocusedImage = (CType(o, Image))
    End Sub

    ''' <summary>
    ''' Sets Caption; a non-String argument throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetPictureCaption(ByVal e As Object, ByVal o As Object)
        CType(e, ImageButtons.ImageButton).Caption = (CType(o, String))
    End Sub

    ''' <summary>
    ''' Sets HoverImage, not FocusedImage, on the ImageButton.
    ''' </summary>
    Friend Shared Sub LoadPictureBitmap(ByVal e As Object, ByVal o As Object)
        CType(e, ImageButtons.ImageButton).HoverImage = (CType(o, Image))
    End Sub

End Class
End Namespace
