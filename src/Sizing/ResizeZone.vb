Namespace Sizing
''' <summary>
''' The edge or corner of a ResizableLabel under the mouse; None means the label is moved.
''' </summary>
Friend Enum ResizeZone
    None
    Left
    TopLeft
    Top
    TopRight
    Right
    BottomRight
    Bottom
    BottomLeft
End Enum
End Namespace
