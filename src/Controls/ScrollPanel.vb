' Draws five page scrollers on a panel that a timer scrolls. Each tick adds 10 to a shared offset
' and repaints, and each paint passes that offset, the page index and the panel size to every
' scroller. Load must run before the first paint, because it fills the array that Paint walks.
Imports ImageRendering

Namespace Controls
Partial Class ScrollPanel
    Private scrollOffset As Single = 0
    Private pages() As PageScroller

    Private Sub ScrollPanel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Upper bound 4 gives five elements, indexes 0 to 4.
        pages = New PageScroller(4) {}
        For i = 0 To pages.Length - 1
            pages(i) = New PageScroller(i)
        Next
    End Sub

    Private Sub ScrollPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        For i = 0 To pages.Length - 1
            pages(i).DrawPage(e, scrollOffset, i, Me.Width, Me.Height)
        Next
        ' Once the shared frame count reaches 4, the offset and every scroller start again from
        ' the beginning.
        If PageScroller.FrameCount >= 4 Then
            scrollOffset = 0
            For n = 0 To pages.Length - 1
                pages(n).Reset()
            Next
        End If
    End Sub

    Private Sub ScrollPanel_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    Public Sub StartScrolling()
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
    End Sub

    Public Sub StopScrolling()
        Me.Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        scrollOffset = scrollOffset + 10
        Me.Refresh()
    End Sub

End Class
End Namespace
