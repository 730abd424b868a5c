' Moves an amount from one record to another through a modal form, and supplies shared helpers
' that set, read and dispose the form's controls by casting plain Object arguments. The Button2
' handler reads a defaults record by six keys and runs five input checks. It then asks for
' confirmation, lowers the source record's amount, and either adds to the matching target record
' or inserts a new one built from the defaults. If that second write fails, the source amount is
' written back to its starting value. The cancel handlers close the form with DialogResult.No, and
' the refresh handlers copy three defaults figures into text boxes once _listsLoaded is set.
Namespace App.Forms3
Partial Friend Class ConfigForm
    Inherits ae.BaseForm
    ''' <summary>
    ''' Refreshes the three figures from the record matching the current keys, but only while
    ''' _listsLoaded is set. Otherwise it returns without reading any control.
    ''' </summary>
    Private Sub RefreshTargetFigures()

        Dim e As Boolean = _listsLoaded
        If Not e Then
            Return
        End If
        Dim defaults As App.Settings.SessionDefaults = New App.Settings.SessionDefaults()
        ' The six lookup keys are two text boxes and four combo boxes, in the same order
        ' ApplyEditorState uses, so both read the same defaults record for the same screen state.
        ' CType raises InvalidCastException if the returned object is not a SessionDefaults.
        defaults = CType(Tokens.DataAccess15.ReadRecordWithArgs(MyTextBox11.Text, MyTextBox12.Text, MyComboBox1.Text, MyComboBox2.Text, MyComboBox3.Text, MyComboBox4.Text), App.Settings.SessionDefaults)
        ' Opacity, Scale and Volume go to TextBox14, TextBox15 and TextBox16 in that order; these
        ' are the same fields the create branch of ApplyEditorState copies into Amount2 to
        ' Amount4.
        MyTextBox14.Text = CStr(defaults.Opacity)
        MyTextBox15.Text = CStr(defaults.Scale)
        MyTextBox16.Text = CStr(defaults.Volume)
    End Sub

    ''' <summary>
    ''' Refresh, save and reload all call the same guarded refresh, so each does nothing while
    ''' _listsLoaded is False.
    ''' </summary>
    Private Sub OnRefreshRequested(o As Object, e As EventArgs)
        RefreshTargetFigures()
    End Sub

    Private Sub OnSaveRequested(o As Object, e As EventArgs)
        ' Saving writes nothing to the store here; it only re-reads the three figures.
        RefreshTargetFigures()
    End Sub

    Private Sub OnReloadRequested(o As Object, e As EventArgs)
        RefreshTargetFigures()
    End Sub
    ''' <summary>
    ''' Validates the transfer inputs and confirms with the user, then writes the source record
    ''' first and the target second. Each failed check shows a message and returns before any write,
    ''' so the store changes only after confirmation. Example: TextBox7 = 50, TextBox17 = 20 and
    ''' TextBox18 = 25 pass every numeric check; the source is saved with 30, and a found target
    ''' gains 25.
    ''' </summary>
    Private Sub ApplyEditorState(o As Object, e As EventArgs) Handles Button2.Click
        Dim defaults As App.Settings.SessionDefaults = New App.Settings.SessionDefaults()
        ' The defaults lookup comes first because its Locale gates the whole method and the create
        ' branch copies its fields.
        defaults = CType(Tokens.DataAccess15.ReadRecordWithArgs(MyTextBox11.Text, MyTextBox12.Text, MyComboBox1.Text, MyComboBox2.Text, MyComboBox3.Text, MyComboBox4.Text), App.Settings.SessionDefaults)

        ' An empty Locale from the lookup means no record matched the six keys. The create branch
        ' below copies its fields from defaults, so the method stops here.
        Dim hasLocale As Boolean = CompareStrings(defaults.Locale, "", False) <> 0
        If Not hasLocale Then
            Dim noLocale As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36372), Resources2.ResourceStrings.GetString(3964))
            noLocale.ShowDialog()
            Exit Sub
        End If

        ' Val reads the leading number and yields 0 when the text starts with none, so blank or
        ' non-numeric boxes count as 0. With TextBox7 = 10 and TextBox17 = 15, 10 >= 15 is false
        ' and the method stops here.
        Dim enoughStock As Boolean = Val(MyTextBox7.Text) >= Val(MyTextBox17.Text)
        If Not enoughStock Then
            Dim lowStock As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36344), Resources2.ResourceStrings.GetString(3964))
            lowStock.ShowDialog()
            Exit Sub
        End If

        ' The amount added to the target must be strictly greater than the amount taken from the
        ' source: TextBox17 = 20 with TextBox18 = 20 fails, and 20.5 passes.
        Dim exceeds As Boolean = Val(MyTextBox18.Text) > Val(MyTextBox17.Text)
        If Not exceeds Then
            Dim notExceeding As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36314), Resources2.ResourceStrings.GetString(3964))
            notExceeding.ShowDialog()
            Exit Sub
        End If

        ' TextBox6 fills Key6 of the source record, while MyComboBox4 is the last key used to find
        ' the target, so equal values are refused.
        Dim differs As Boolean = CompareStrings(MyTextBox6.Text, MyComboBox4.Text, False) <> 0
        If Not differs Then
            Dim sameTarget As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36280), Resources2.ResourceStrings.GetString(3964))
            sameTarget.ShowDialog()
            Exit Sub
        End If

        ' This runs after the comparisons above, so it catches a zero or negative TextBox17 that
        ' passed them: TextBox7 = 0, TextBox17 = 0 and TextBox18 = 5 pass the first three checks
        ' and stop here.
        Dim positive As Boolean = Val(MyTextBox17.Text) > 0
        If Not positive Then
            Dim notPositive As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36256), Resources2.ResourceStrings.GetString(3964))
            notPositive.ShowDialog()
            Exit Sub
        End If

        ' The confirmation text joins TextBox1, TextBox17, TextBox6, TextBox18 and MyComboBox4
        ' with separators from the resource strings, so the user sees both amounts and both ends
        ' before anything is written.
        Dim confirm As New App.Dialogs.StartupDialog(CStr(String.Concat(New String() {
                            MyTextBox1.Text,
                            Resources2.ResourceStrings.GetString(7790),
                            MyTextBox17.Text,
                            Resources2.ResourceStrings.GetString(7790),
                            MyTextBox6.Text,
                            Resources2.ResourceStrings.GetString(36214),
                            MyTextBox18.Text,
                            Resources2.ResourceStrings.GetString(7790),
                            MyComboBox4.Text
                            })), Resources2.ResourceStrings.GetString(12258))
        ' Only OK continues. The result is stored in the local before Dispose, so disposing the
        ' dialog does not affect the test below.
        Dim confirmed As Boolean = confirm.ShowDialog() = DialogResult.OK
        confirm.Dispose()
        If Not confirmed Then
            Exit Sub
        End If

        ' The source record is named by TextBox1 to TextBox6 as Key1 to Key6. Only Amount1 is set,
        ' to TextBox7 minus TextBox17, for example 50 - 20 = 30.
        Dim outgoing As New bm.WorkerResult()
        outgoing.Key1 = MyTextBox1.Text
        outgoing.Key2 = MyTextBox2.Text
        outgoing.Key3 = MyTextBox3.Text
        outgoing.Key4 = MyTextBox4.Text
        outgoing.Key5 = MyTextBox5.Text
        outgoing.Key6 = MyTextBox6.Text
        outgoing.Amount1 = Val(MyTextBox7.Text) - Val(MyTextBox17.Text)
        ' The source is written first; if this write fails nothing has changed yet, so the method
        ' just reports and stops.
        Dim saved As Boolean = DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing)
        If Not saved Then
            Dim saveFailed As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36242), Resources2.ResourceStrings.GetString(3964))
            saveFailed.ShowDialog()
            Exit Sub
        End If

        Dim incoming As New bm.WorkerResult()
        ' The target lookup uses the same six keys as the defaults lookup, but through
        ' DataAccess6. A non-empty Key1 in the result marks a match.
        incoming = CType(DataAccess6.AccessDataGateway.LoadRecordFromFields(MyTextBox11.Text, MyTextBox12.Text, MyComboBox1.Text, MyComboBox2.Text, MyComboBox3.Text, MyComboBox4.Text), bm.WorkerResult)
        Dim found As Boolean = CompareStrings(incoming.Key1, "", False) <> 0
        If found Then
            ' Adds TextBox18 to the amount already stored: a stored 40 with TextBox18 = 25 is
            ' saved as 65.
            incoming.Amount1 = incoming.Amount1 + Val(MyTextBox18.Text)
            Dim updated As Boolean = DataAccess6.AccessDataGateway.SaveRecordAmount(incoming)
            If updated Then
                Dim done As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36228), Resources2.ResourceStrings.GetString(3964))
                done.ShowDialog()
                ' Setting DialogResult on a form shown modally closes it, so the caller gets OK
                ' only after both writes report success.
                Me.DialogResult = DialogResult.OK
            Else
                ' Undoes the first write by setting Amount1 back to the full TextBox7 value, for
                ' example 50 rather than 30, and saving the source again.
                outgoing.Amount1 = Val(MyTextBox7.Text)
                DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing)
                Dim updateFailed As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36242), Resources2.ResourceStrings.GetString(3964))
                updateFailed.ShowDialog()
            End If
        Else
            ' No target matched, so the new record takes every descriptive field from defaults. Only the
            ' amount comes from TextBox18.
            incoming.Key1 = defaults.Locale
            incoming.Key2 = defaults.Currency
            incoming.Key3 = defaults.TimeZone
            incoming.Key4 = defaults.Language
            incoming.Key5 = defaults.Encoding
            incoming.Amount1 = Val(MyTextBox18.Text)
            ' Key6 takes defaults.Culture rather than MyComboBox4, and Amount2 to Amount5 and the
            ' text fields come straight from the defaults record.
            incoming.Key6 = defaults.Culture
            incoming.Amount2 = defaults.Opacity
            incoming.Amount3 = defaults.Scale
            incoming.Amount4 = defaults.Volume
            incoming.Text1 = defaults.Theme
            incoming.Text2 = defaults.Region
            incoming.Amount5 = defaults.Brightness
            incoming.Text4 = defaults.Remark
            ' The record is inserted rather than saved, since no record matched these keys. On
            ' success the form closes with OK, as in the found branch.
            Dim created As Boolean = DataAccess6.AccessDataGateway.InsertRecord(incoming)
            If created Then
                Dim done As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36228), Resources2.ResourceStrings.GetString(3964))
                done.ShowDialog()
                Me.DialogResult = DialogResult.OK
            Else
                ' Same restore as in the update branch: the source goes back to the TextBox7
                ' amount before the failure message.
                outgoing.Amount1 = Val(MyTextBox7.Text)
                DataAccess6.AccessDataGateway.SaveRecordAmount(outgoing)
                Dim createFailed As New App.Ui.WelcomeDialog(Resources2.ResourceStrings.GetString(36242), Resources2.ResourceStrings.GetString(3964))
                createFailed.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both cancel paths set DialogResult.No before Close, so a caller of ShowDialog sees No rather
    ''' than the Cancel that a plain close would give.
    ''' </summary>
    Private Sub OnCancelClicked(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handles MouseClick, so only a mouse click on the image button closes the form this way;
    ''' Button1.Click is also raised by keyboard activation.
    ''' </summary>
    Private Sub OnCancelMouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Casts, then disposes. An object that is not IDisposable raises InvalidCastException, and
    ''' Nothing raises NullReferenceException at the Dispose call.
    ''' </summary>
    Friend Shared Sub DisposeObject(o As Object)
        CType(o, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' Returns a constant and reads no state.
    ''' </summary>
    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Each Assign helper casts the first argument to ConfigForm and the second to the field's
    ''' control type, so a wrong type raises InvalidCastException before the field changes.
    ''' </summary>
    Friend Shared Sub BindWorker(o As Object, b As Object)
        CType(o, ConfigForm).BackgroundWorker1 = CType(b, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub AssignPanel3(o As Object, b As Object)
        CType(o, ConfigForm).Panel3 = CType(b, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignPanel6(o As Object, b As Object)
        CType(o, ConfigForm).Panel6 = CType(b, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignLabel26(o As Object, b As Object)
        CType(o, ConfigForm).Label26 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel25(o As Object, b As Object)
        CType(o, ConfigForm).Label25 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' Button2 carries a Handles clause, so assigning a new instance here moves the
    ''' ApplyEditorState Click handler to that instance.
    ''' </summary>
    Friend Shared Sub AssignButton2(o As Object, b As Object)
        CType(o, ConfigForm).Button2 = CType(b, System.Windows.Forms.Button)
    End Sub

    ''' <summary>
    ''' MyTextBox18 holds the amount added to the target or used as the new record's Amount1.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox18(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox18 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel24(o As Object, b As Object)
        CType(o, ConfigForm).Label24 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox17 holds the amount taken from the source, and every numeric check compares against
    ''' it.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox17(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox17 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel23(o As Object, b As Object)
        CType(o, ConfigForm).Label23 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignSplitter4(o As Object, b As Object)
        CType(o, ConfigForm).Splitter4 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignPanel5(o As Object, b As Object)
        CType(o, ConfigForm).Panel5 = CType(b, System.Windows.Forms.Panel)
    End Sub

    ''' <summary>
    ''' MyComboBox4 is the last lookup key and is compared against TextBox6 before a transfer.
    ''' </summary>
    Friend Shared Sub AssignMyComboBox4(o As Object, b As Object)
        CType(o, ConfigForm).MyComboBox4 = CType(b, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub AssignMyComboBox3(o As Object, b As Object)
        CType(o, ConfigForm).MyComboBox3 = CType(b, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub AssignMyComboBox2(o As Object, b As Object)
        CType(o, ConfigForm).MyComboBox2 = CType(b, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub AssignMyComboBox1(o As Object, b As Object)
        CType(o, ConfigForm).MyComboBox1 = CType(b, ComboWidgets.SearchComboBox)
    End Sub

    Friend Shared Sub AssignSplitter6(o As Object, b As Object)
        CType(o, ConfigForm).Splitter6 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignPanel8(o As Object, b As Object)
        CType(o, ConfigForm).Panel8 = CType(b, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignLabel22(o As Object, b As Object)
        CType(o, ConfigForm).Label22 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox11 is the first of the six lookup keys used by both reads.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox11(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox11 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox16(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox16 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel1(o As Object, b As Object)
        CType(o, ConfigForm).Label1 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel12(o As Object, b As Object)
        CType(o, ConfigForm).Label12 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel13(o As Object, b As Object)
        CType(o, ConfigForm).Label13 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignMyTextBox15(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox15 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox12(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox12 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel14(o As Object, b As Object)
        CType(o, ConfigForm).Label14 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel15(o As Object, b As Object)
        CType(o, ConfigForm).Label15 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox14 receives Opacity from the refresh.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox14(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox14 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel16(o As Object, b As Object)
        CType(o, ConfigForm).Label16 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel17(o As Object, b As Object)
        CType(o, ConfigForm).Label17 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignMyTextBox13(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox13 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel18(o As Object, b As Object)
        CType(o, ConfigForm).Label18 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel19(o As Object, b As Object)
        CType(o, ConfigForm).Label19 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel20(o As Object, b As Object)
        CType(o, ConfigForm).Label20 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignSplitter3(o As Object, b As Object)
        CType(o, ConfigForm).Splitter3 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignPanel4(o As Object, b As Object)
        CType(o, ConfigForm).Panel4 = CType(b, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignSplitter5(o As Object, b As Object)
        CType(o, ConfigForm).Splitter5 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignPanel7(o As Object, b As Object)
        CType(o, ConfigForm).Panel7 = CType(b, System.Windows.Forms.Panel)
    End Sub

    Friend Shared Sub AssignLabel21(o As Object, b As Object)
        CType(o, ConfigForm).Label21 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox1 supplies Key1 of the source record and opens the confirmation text.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox1(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox1 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox10(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox10 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel2(o As Object, b As Object)
        CType(o, ConfigForm).Label2 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel11(o As Object, b As Object)
        CType(o, ConfigForm).Label11 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel3(o As Object, b As Object)
        CType(o, ConfigForm).Label3 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignMyTextBox9(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox9 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox2(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox2 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel10(o As Object, b As Object)
        CType(o, ConfigForm).Label10 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel4(o As Object, b As Object)
        CType(o, ConfigForm).Label4 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignMyTextBox8(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox8 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox3(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox3 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel9(o As Object, b As Object)
        CType(o, ConfigForm).Label9 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel5(o As Object, b As Object)
        CType(o, ConfigForm).Label5 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox7 supplies the source's starting amount, used both in the subtraction and in the
    ''' restore after a failed second write.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox7(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox7 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox4(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox4 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel8(o As Object, b As Object)
        CType(o, ConfigForm).Label8 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignLabel6(o As Object, b As Object)
        CType(o, ConfigForm).Label6 = CType(b, System.Windows.Forms.Label)
    End Sub

    ''' <summary>
    ''' MyTextBox6 supplies Key6 of the source and must differ from MyComboBox4.
    ''' </summary>
    Friend Shared Sub AssignMyTextBox6(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox6 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignMyTextBox5(o As Object, b As Object)
        CType(o, ConfigForm).MyTextBox5 = CType(b, App.Controls3.CustomTextBox)
    End Sub

    Friend Shared Sub AssignLabel7(o As Object, b As Object)
        CType(o, ConfigForm).Label7 = CType(b, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub AssignSplitter1(o As Object, b As Object)
        CType(o, ConfigForm).Splitter1 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub AssignSplitter2(o As Object, b As Object)
        CType(o, ConfigForm).Splitter2 = CType(b, System.Windows.Forms.Splitter)
    End Sub

    ''' <summary>
    ''' PngButton1 carries a Handles clause, so replacing it here rebinds the MouseClick cancel
    ''' handler.
    ''' </summary>
    Friend Shared Sub AssignPngButton1(o As Object, b As Object)
        CType(o, ConfigForm).PngButton1 = CType(b, ImageButtons.ImageButton)
    End Sub

    Friend Shared Sub AssignPanel2(o As Object, b As Object)
        CType(o, ConfigForm).Panel2 = CType(b, System.Windows.Forms.Panel)
    End Sub

    ''' <summary>
    ''' Button1 carries a Handles clause, so replacing it here rebinds the Click cancel handler.
    ''' </summary>
    Friend Shared Sub AssignButton1(o As Object, b As Object)
        CType(o, ConfigForm).Button1 = CType(b, System.Windows.Forms.Button)
    End Sub

    ''' <summary>
    ''' Returns the panel typed as Object, so callers cast it back to use it as a Panel.
    ''' </summary>
    Friend Shared Function GetPanel3(o As Object) As Object
        Return CType(o, ConfigForm).Panel3
    End Function

    ''' <summary>
    ''' Layout on the control stays deferred until ResumeLayout is called on the same control.
    ''' </summary>
    Friend Shared Sub SuspendControlLayout(o As Object)
        CType(o, System.Windows.Forms.Control).SuspendLayout()
    End Sub

    Friend Shared Function GetPanel6(o As Object) As Object
        Return CType(o, ConfigForm).Panel6
    End Function

    ''' <summary>
    ''' Like GetPanel3 and GetPanel6, this casts the argument to ConfigForm and raises
    ''' InvalidCastException for any other type.
    ''' </summary>
    Friend Shared Function GetPanel5(o As Object) As Object
        Return CType(o, ConfigForm).Panel5
    End Function

End Class

End Namespace
