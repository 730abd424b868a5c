' Two image buttons each add a form as a tab page on first click, store the result in a property
' and set a flag. Later clicks cast the stored value to k.PrintBinding and call Select instead.
' Dispose frees the component container, then the base form.
Namespace App3
    Partial Friend Class BSForm
        Inherits Form

        Private _components As System.ComponentModel.IContainer

        Private Sub ProcessRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles imageButton3.Click
            Dim isFirstOpen As Boolean = Not Me.HasReportHistory
            If isFirstOpen Then
                Dim entryForm As New DataEntry.MainForm()
                Me.InvoiceRequest = tabControl1.TabPages.Add(entryForm)
                Me.HasReportHistory = True
            Else
                CType(Me.InvoiceRequest, k.PrintBinding).Select()
            End If
        End Sub

        Private Sub ProcessLookup(ByVal sender As Object, ByVal e As System.EventArgs) Handles imageButton4.Click
            Dim isFirstOpen As Boolean = Not Me.HasExpenseItems
            If isFirstOpen Then
                Dim lookupForm As New App.Forms2.MainForm()
                Me.ExpenseItems = tabControl1.TabPages.Add(lookupForm)
                ' Clearing the flag when the form closes makes the next click add a new tab;
                ' ProcessRequest adds no such handler, so its flag stays set.
                AddHandler lookupForm.FormClosed, Sub() Me.HasExpenseItems = False
                Me.HasExpenseItems = True
            Else
                CType(Me.ExpenseItems, k.PrintBinding).Select()
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso Me._components IsNot Nothing Then
                    Me._components.Dispose()
                End If
            Finally
                ' Inside Finally, so the base form is disposed even if disposing the components
                ' throws.
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class
End Namespace
