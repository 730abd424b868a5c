' Owner-drawn, drop-down-list ComboBox that paints each entry as an ImageItem with an optional
' square icon before its text. The typed Items wrapper is created inside the
' CreateControlsInstance override and shares the base item collection, so entries added through
' either view are drawn. DrawItem reads entries back through the wrapper, which means every entry
' must be an ImageItem.
Namespace Controls2
Friend Class ImageComboBox
    Inherits ComboBox

#Region "属性"

    ''' <summary>
    ''' The designer does not serialize the wrapper, so the entries live only in the base
    ''' collection.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property Items As Global.Collections.ItemList(Of Models2.ImageItem)

    ''' <summary>
    ''' When True, each row shows the icon followed by the text. When False, the text starts at the
    ''' row's left edge.
    ''' </summary>
    Private highlightSelected As Boolean = True

    Public Function GetHighlightSelected() As Boolean
        Return highlightSelected
    End Function

    Public Sub SetHighlightSelected(value As Boolean)
        highlightSelected = value
    End Sub

#End Region
#Region "New"
    Public Sub New()
        Me.DropDownStyle = ComboBoxStyle.DropDownList

        ' OwnerDrawVariable makes the control raise MeasureItem per entry and DrawItem for
        ' painting, which the two handlers below answer.
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        AddHandler Me.DrawItem, AddressOf DrawItemMethod
        AddHandler Me.MeasureItem, AddressOf MeasureItemMainthod
    End Sub
    Protected Overrides Function CreateControlsInstance() As Windows.Forms.Control.ControlCollection
        Items = New Global.Collections.ItemList(Of Models2.ImageItem)
        ' MyBase.Items is the real ComboBox collection, and the Items property here shadows it for
        ' this class.
        Items.SetItemCollection(MyBase.Items)
        Items.AddChangedHandler(AddressOf Mainthod)

        CreateControlsInstance = MyBase.CreateControlsInstance

    End Function

#End Region
#Region "方法"
    Private Sub Mainthod(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub MeasureItemMainthod(sender As Object, e As MeasureItemEventArgs)

        ' e.ItemHeight is left as supplied, so every row keeps the default height.
        Dim ac As Graphics = Me.CreateGraphics
        ac.Dispose()

    End Sub

    Private Sub DrawItemMethod(sender As Object, e As DrawItemEventArgs)
        Dim navigationBarItemColor As Models2.ImageItem

        e.DrawBackground()

#Region "draw"
        ' Index is -1 when nothing is selected, and then only the background and focus rectangle
        ' are painted.
        If e.Index <> -1 Then

            navigationBarItemColor = Me.Items.GetItemAt(e.Index)

            If highlightSelected Then

                ' The icon is scaled into an ItemHeight square at the row's corner. For example,
                ' with ItemHeight 16 and Bounds.X 0, the text box starts at x 16.
                e.Graphics.DrawImage(navigationBarItemColor.GetImage(), e.Bounds.X, e.Bounds.Y, Me.ItemHeight, Me.ItemHeight)

                e.Graphics.DrawString(Me.Items.GetItemAt(e.Index).Value.ToString, Me.Font, Brushes.Black, New RectangleF(e.Bounds.X + Me.ItemHeight, e.Bounds.Y, Me.DropDownWidth, Me.ItemHeight))

            Else

                e.Graphics.DrawString(Me.Items.GetItemAt(e.Index).Value.ToString, Me.Font, Brushes.Black, New RectangleF(e.Bounds.X, e.Bounds.Y, Me.DropDownWidth, Me.ItemHeight))

            End If

        End If

        e.DrawFocusRectangle()

#End Region
    End Sub
#End Region

End Class
End Namespace
