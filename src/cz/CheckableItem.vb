Namespace cz
''' <summary>
''' Base of the grid's group rows (GridCells.GridCell): a row item with a text and a collapsed
''' state (Flagged), which BoundGridRow reads.
''' </summary>
Public Class CheckableItem

    Private _text As String = ""
    Private _collapsed As Boolean

    Public Overridable Property Text As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
        End Set
    End Property

    Public Overridable Property Flagged As Boolean
        Get
            Return _collapsed
        End Get
        Set(value As Boolean)
            _collapsed = value
        End Set
    End Property

End Class
End Namespace
