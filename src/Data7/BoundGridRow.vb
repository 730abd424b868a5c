' A DataGridView row that carries a cz.CheckableItem and, when its flag is set, draws itself as a
' header line instead of normal cells. Paint fills the row background, writes the item's Text,
' draws a bottom line and draws an icon chosen by the item's Flagged value. PaintCells skips cell
' painting for flagged rows. IsOverIcon hit-tests a mouse event against the same icon area that
' Paint uses, so the offsets in both methods must stay in step. The row must live in a
' Controls5.GridView, since Paint and IsOverIcon cast the owning grid to that type.
Imports System.ComponentModel

Namespace Data7
Class BoundGridRow
    Inherits DataGridViewRow

    Public Sub New()
        ' The parameterless constructor yields an unflagged row with no item, so BoundItem returns
        ' Nothing until it is set.
        MyClass.New(Nothing, False)
    End Sub
    Public Sub New(ByVal rowInfo As cz.CheckableItem)
        MyClass.New(rowInfo, False)
    End Sub

    ''' <summary>
    ''' canValidate becomes the initial flag that switches Paint, PaintCells and IsOverIcon into
    ''' header mode.
    ''' </summary>
    Sub New(ByVal rowInfo As cz.CheckableItem, ByVal canValidate As Boolean)
        MyBase.New()

        Me.m_boundItem = rowInfo
        Me.m_flagged = canValidate

    End Sub

    Private m_flagged As Boolean
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsFlagged() As Boolean
        Get
            Return m_flagged
        End Get
        Set(ByVal value As Boolean)
            m_flagged = value
        End Set
    End Property

    ''' <summary>
    ''' The item is stored as Object and cast back on read, while the setter only accepts
    ''' cz.CheckableItem.
    ''' </summary>
    Private m_boundItem As Object
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property BoundItem() As cz.CheckableItem
        Get
            Return CType(m_boundItem, cz.CheckableItem)
        End Get
        Set(ByVal value As cz.CheckableItem)
            m_boundItem = value
        End Set
    End Property

    Public Overloads Overrides Function GetState(ByVal rowIndex_ As Integer) As DataGridViewElementStates
        ' Only unflagged rows with a non-null item that reports Flagged take the masked path.
        Dim isChecked As Boolean = Not Me.m_flagged AndAlso Me.m_boundItem IsNot Nothing AndAlso Me.BoundItem.Flagged

        If isChecked Then
            ' The bitwise And keeps only the Selected bit of the base state. For example,
            ' Displayed, Visible and Selected together become Selected, and a row that is not
            ' selected returns None.
            Return MyBase.GetState(rowIndex_) And DataGridViewElementStates.Selected
        End If

        Return MyBase.GetState(rowIndex_)
    End Function

#Region "绘制以及验证相关"

    Protected Overloads Overrides Sub Paint(ByVal e As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal rowBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal rowState As System.Windows.Forms.DataGridViewElementStates, ByVal isFirstDisplayedRow As Boolean, ByVal isLastVisibleRow As Boolean)


        If Not Me.m_flagged Then
            MyBase.Paint(e, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow)
            Return
        End If

        ' DirectCast throws InvalidCastException if the row sits in any other grid type.
        Dim gridView As Controls5.GridView = DirectCast(Me.DataGridView, Controls5.GridView)

        Dim RowHeaderVisible As Boolean = gridView.RowHeadersVisible

        ' Drawing starts after the row header when it is shown. Each X below also subtracts
        ' HorizontalScrollingOffset, so the drawing scrolls with the columns.
        Dim startX As Integer = (If(RowHeaderVisible, gridView.RowHeadersWidth, 0))

        Dim backBrush As Brush = New SolidBrush(gridView.DefaultCellStyle.BackColor)

        Dim lineBrush As Brush = New SolidBrush(Color.FromKnownColor(System.Drawing.KnownColor.GradientActiveCaption))

        Dim columnsWidth As Integer = gridView.Columns.GetColumnsWidth(DataGridViewElementStates.Displayed)

        e.FillRectangle(backBrush, rowBounds.Left + startX - gridView.HorizontalScrollingOffset, rowBounds.Top, columnsWidth, rowBounds.Height - 1)

        ' The text starts 23 pixels from the start, past the 11-pixel icon drawn at +4, and its
        ' top sits 18 pixels above the row bottom, level with the icon.
        e.DrawString(Me.BoundItem.Text, gridView.Font, Brushes.Black, startX - gridView.HorizontalScrollingOffset + 23, rowBounds.Bottom - 18)

        e.FillRectangle(lineBrush, rowBounds.Left + startX - gridView.HorizontalScrollingOffset, rowBounds.Bottom - 2, columnsWidth - 1, 2)

        ' A right border is drawn at the edge of the last displayed column only when the grid's
        ' borders include vertical lines.
        If gridView.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical OrElse gridView.CellBorderStyle = DataGridViewCellBorderStyle.Single Then
            e.FillRectangle(lineBrush, rowBounds.Left + startX - gridView.HorizontalScrollingOffset + columnsWidth - 1, rowBounds.Top, 1, rowBounds.Height)
        End If

        ' A flagged row is expected to have a BoundItem, since its Text and Flagged are read here
        ' directly.
        Dim isLocked As Boolean = Me.BoundItem.Flagged

        ' Each image is optional and is drawn at 11 by 11 pixels in the spot that IsOverIcon
        ' tests.
        If isLocked Then

            If gridView.ahjv IsNot Nothing Then
                e.DrawImage(gridView.ahjv, rowBounds.Left + startX - gridView.HorizontalScrollingOffset + 4, rowBounds.Bottom - 18, 11, 11)
            End If

        Else

            If gridView.ahju IsNot Nothing Then
                e.DrawImage(gridView.ahju, rowBounds.Left + startX - gridView.HorizontalScrollingOffset + 4, rowBounds.Bottom - 18, 11, 11)
            End If

        End If

        ' The two brushes created above are disposed here. Brushes.Black is shared and is not
        ' disposed.
        backBrush.Dispose()
        lineBrush.Dispose()

        ' Base painting still runs afterward, but PaintCells draws nothing for flagged rows, so
        ' cell content does not cover the drawing.
        MyBase.Paint(e, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow)

    End Sub

    Protected Overloads Overrides Sub PaintCells(ByVal e As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal rowBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal rowState As System.Windows.Forms.DataGridViewElementStates, ByVal isFirstDisplayedRow As Boolean, ByVal isLastVisibleRow As Boolean, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)

        Dim willRowPaintCells As Boolean = Not Me.m_flagged

        If willRowPaintCells Then

            MyBase.PaintCells(e, clipBounds, rowBounds, rowIndex, rowState, isFirstDisplayedRow, isLastVisibleRow, paintParts)

        End If

    End Sub

''' <summary>
''' 检测鼠标是否点在行首的图标上
''' </summary>
''' <param name="e"></param>
''' <returns></returns>
''' <remarks></remarks>
Friend Function IsOverIcon(ByVal e As DataGridViewCellMouseEventArgs) As Boolean

    ' A negative column index means the row header, which never counts as the icon.
    If 0 > e.ColumnIndex Then
        Return False
    End If

    Dim headFeature As Controls5.GridView = DirectCast(DataGridView, Controls5.GridView)

    Dim bounds As Rectangle = headFeature.GetRowDisplayRectangle(Me.Index, False)

    Dim rp As Integer = e.X

    Dim columName As DataGridViewColumn = headFeature.Columns(e.ColumnIndex)

    If Not Me.m_flagged Then
        Return False
    End If

    ' Only the column displayed first holds the icon.
    If 0 <> columName.DisplayIndex Then
        Return False
    End If

    ' X must lie strictly between bounds.Left + 4 and + 16. With Left at 0, X from 5 to 15 hits,
    ' which matches the icon drawn at +4.
    If 4 + bounds.Left >= rp Then
        Return False
    End If

    If 16 + bounds.Left <= rp Then
        Return False
    End If

    ' Y must lie strictly between Height - 18 and Height - 7. For a 30-pixel row, 13 < Y < 23
    ' hits, which matches the icon drawn 18 pixels above the bottom.
    If bounds.Height - 18 < e.Y AndAlso e.Y < bounds.Height - 7 Then
        Return True
    End If

    Return False

End Function

#End Region

End Class
End Namespace
