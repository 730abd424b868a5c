Namespace Controls5
''' <summary>
''' The grid that owns Data7.BoundGridRow group rows. A group row draws ahjv beside its text while
''' its group is collapsed and ahju while it is open.
''' </summary>
Friend Class GridView
    Inherits DataGridView

    Public ahjv As Image
    Public ahju As Image
End Class
End Namespace
