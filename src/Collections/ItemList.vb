' Wraps a ComboBox.ObjectCollection and gives typed access to ImageItem entries, passing each item
' operation straight to that collection. SetItemCollection must run before any item method,
' because every one of them goes through GetItemCollection. A separate list of EventHandler
' subscribers is kept, and it is updated without locks through compare-and-swap loops.
Imports System.Reflection

Namespace Collections
<DefaultMember("Item")>
Friend Class ItemList(Of T0)
    Inherits CollectionBase

    ''' <summary>
    ''' Holds the combined multicast delegate. Delegates are immutable, so each change publishes a
    ''' whole new instance.
    ''' </summary>
    Private changedHandlers As EventHandler

    Private Items As ComboBox.ObjectCollection

    Public Sub AddChangedHandler(e As EventHandler)
        Dim original As EventHandler = changedHandlers
        Dim previous As EventHandler
        ' Builds a new delegate from a snapshot and publishes it only if the field still holds
        ' that snapshot. If another thread changed it first, CompareExchange returns the newer
        ' value and the loop retries on it, so no concurrent change is lost.
        Do
            previous = original
            Dim combined As EventHandler = CType([Delegate].Combine(previous, e), EventHandler)
            original = Threading.Interlocked.CompareExchange(changedHandlers, combined, previous)
        Loop While original IsNot previous
    End Sub

    Public Sub RemoveChangedHandler(e As EventHandler)
        Dim original As EventHandler = changedHandlers
        Dim previous As EventHandler
        Do
            previous = original
            ' Removes the last occurrence of e. If e is absent, previous comes back unchanged.
            ' Removing the only handler yields Nothing.
            Dim remaining As EventHandler = CType([Delegate].Remove(previous, e), EventHandler)
            original = Threading.Interlocked.CompareExchange(changedHandlers, remaining, previous)
        Loop While original IsNot previous
    End Sub

    Public Function GetItemCollection() As ComboBox.ObjectCollection
        Return Items
    End Function

    Public Sub SetItemCollection(e As ComboBox.ObjectCollection)
        Items = e
    End Sub

    Public Function GetItemAt(e As Integer) As Models2.ImageItem
        ' Throws InvalidCastException if the slot holds a non-ImageItem, and
        ' ArgumentOutOfRangeException for a bad index.
        Return CType(GetItemCollection()(e), Models2.ImageItem)
    End Function

    Public Sub SetItemAt(e As Integer, item As Models2.ImageItem)
        GetItemCollection()(e) = item
    End Sub

    Public Function AddItem(e As Models2.ImageItem) As Integer
        ' Returns the zero-based position of the new entry, which is a sorted position when the
        ' owning combo box is Sorted.
        Dim index As Integer = GetItemCollection().Add(e)
        Return index
    End Function

    Public Function IndexOfItem(e As Models2.ImageItem) As Integer
        Return GetItemCollection().IndexOf(e)
    End Function

    Public Sub InsertItem(e As Integer, item As Models2.ImageItem)
        GetItemCollection().Insert(e, item)
    End Sub

    Public Sub RemoveItem(e As Models2.ImageItem)
        GetItemCollection().Remove(e)
    End Sub

    Public Sub ClearItems()
        GetItemCollection().Clear()
    End Sub

    Public Function GetCount() As Integer
        Return GetItemCollection().Count
    End Function

    Public Function ContainsItem(e As Models2.ImageItem) As Boolean
        Return GetItemCollection().Contains(e)
    End Function

End Class
End Namespace
