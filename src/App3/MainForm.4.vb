Namespace App3
    Partial Friend Class MainForm
        Inherits Form

        Private _components As Object

        Private Sub ProcessRequest(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim isFirstOpen As Boolean = Not Me.HasReportHistory
            If isFirstOpen Then
                Dim entryForm As New DataEntry.MainForm()
                Me.InvoiceRequest = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), entryForm)
                ' Set only after the call returns, so if opening the page throws, the flag stays
                ' False and the next request tries again.
                Me.HasReportHistory = True
            Else
                ' Relies on the value stored when the page first opened; casting it to
                ' k.PrintBinding fails if that call returned anything else.
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.InvoiceRequest, k.PrintBinding))
            End If
        End Sub

        Private Sub ProcessLookup(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim isFirstOpen As Boolean = Not Me.HasExpenseItems
            If isFirstOpen Then
                Dim lookupForm As New App.Forms2.MainForm()
                Me.ExpenseItems = InvokeBjzWithForm(GetHwId(GetTabControl1(Me)), lookupForm)
                Me.HasExpenseItems = True
            Else
                InvokeBkb(GetHwId(GetTabControl1(Me)), CType(Me.ExpenseItems, k.PrintBinding))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso Me._components IsNot Nothing Then
                    DisposeObject(Me._components)
                End If
            Finally
                ' Inside Finally so the base teardown still runs if releasing the components
                ' throws.
                DisposeForm(Me, disposing)
            End Try
        End Sub

    End Class
End Namespace
