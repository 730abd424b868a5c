Namespace GridCells
''' <summary>
''' Holds one column's value, flag state, column position and display height for an item that can be
''' checked, and builds its display text from resource format strings.
''' </summary>
Friend Class GridCell
    Inherits cz.CheckableItem

    ''' <summary>
    ''' 获取或设置值
    ''' </summary>
    Protected CellValue As Object = Nothing

    ''' <summary>
    ''' 获取或设置描述
    ''' </summary>
    Protected TextOverride As Object

    ''' <summary>
    ''' 获取或设置是否选择
    ''' </summary>
    Protected IsFlagged As Boolean

    ''' <summary>
    ''' Typed as Object but only ever cast to DataGridViewColumn; Text uses it to choose between the
    ''' two format strings.
    ''' </summary>
    Protected OwningColumn As Object = Nothing

    Protected ColumnIndex As Integer

    ''' <summary>
    ''' The default height of 34 applies until Height is set.
    ''' </summary>
    Protected PreferredHeight As Integer = 34

    Public Overrides Property Text() As String
        Get
            ' With no column, the chosen format leaves out the header text.
            Dim text_old As Boolean = OwningColumn Is Nothing

            If text_old Then
                ' Index 1 takes one fixed resource string; any other index becomes its number
                ' followed by a suffix string. Value must not be Nothing, since its ToString is
                ' called.
                Text = String.Format(Resources2.ResourceStrings.ahak(38826), Value.ToString, _
                        If(ColumnIndex = 1, Resources2.ResourceStrings.ahak(38890), ColumnIndex.ToString & Resources2.ResourceStrings.ahak(38878)))
            Else
                Text = String.Format(Resources2.ResourceStrings.ahak(38904), CType(OwningColumn, DataGridViewColumn).HeaderText, Value.ToString, _
                        If(ColumnIndex = 1, Resources2.ResourceStrings.ahak(38890), ColumnIndex.ToString & Resources2.ResourceStrings.ahak(38878)))
            End If
        End Get
        Set(ByVal value As String)
            ' The getter never reads the stored text; only Clone copies it.
            TextOverride = value
        End Set
    End Property

    Public Overridable Property Value As Object
        Get
            Return CellValue
        End Get
        Set(ByVal newValue As Object)
            CellValue = newValue
        End Set
    End Property

    Public Overrides Property Flagged As Boolean
        Get
            Return IsFlagged
        End Get
        Set(ByVal newValue As Boolean)
            IsFlagged = newValue
        End Set
    End Property

    Public Overridable Property Column As DataGridViewColumn
        Get
            Return CType(OwningColumn, DataGridViewColumn)
        End Get
        Set(ByVal newValue As DataGridViewColumn)
            OwningColumn = newValue
        End Set
    End Property

    Public Overridable Property Index As Integer
        Get
            Return ColumnIndex
        End Get
        Set(ByVal newValue As Integer)
            ColumnIndex = newValue
        End Set
    End Property

    Public Overridable Property Height As Integer
        Get
            Return PreferredHeight
        End Get
        Set(ByVal newValue As Integer)
            PreferredHeight = newValue
        End Set
    End Property

    ''' <summary>
    ''' Copies each field into a new cell; the column reference and the value object are shared with
    ''' the clone, not duplicated.
    ''' </summary>
    Public Overridable Function Clone() As Object

        Dim ret As New GridCell
        ret.Column = CType(OwningColumn, DataGridViewColumn)
        ret.CellValue = CellValue
        ret.Flagged = IsFlagged
        ret.Index = ColumnIndex
        ret.Text = CStr(TextOverride)
        ret.Height = PreferredHeight

        Return ret
    End Function
    Public Overridable Function CompareTo(ByVal obj As Object) As Integer
        ' Culture-sensitive comparison of the value's text with the argument's text; it throws if
        ' either the value or the argument is Nothing.
        Return String.Compare(CellValue.ToString, obj.ToString)
    End Function
End Class
End Namespace

Namespace GridLabels
''' <summary>
''' Keeps only the first letter of a value, uppercased, and compares against other text by that
''' letter too.
''' </summary>
Friend Class LabelCell
    Inherits GridCells.GridCell

    Public Overrides Property Text As String
        Get
            ' Always reads Column.HeaderText, so a column must be set before Text is read.
            Return String.Format(Resources2.ResourceStrings.ahak(38936), Column.HeaderText, Value.ToString, _
                        If(Index = 1, Resources2.ResourceStrings.ahak(38890), Index.ToString & Resources2.ResourceStrings.ahak(38878)))
        End Get
        Set(value As String)
            MyBase.Text = value
        End Set
    End Property
    Public Overrides Property Value As Object
        Get
            Return CellValue
        End Get
        Set(ByVal newValue As Object)
            ' "apple" is stored as "A"; an empty string makes Substring throw.
            CellValue = newValue.ToString.Substring(0, 1).ToUpper
        End Set
    End Property
    Public Overrides Function Clone() As Object

        Dim ret As New LabelCell
        ret.Column = Column
        ret.CellValue = CellValue
        ret.Flagged = Flagged
        ret.Index = Index
        ' Stores the formatted text as the clone's text override.
        ret.Text = Text
        ret.Height = Height

        Return ret
    End Function
    Public Overrides Function CompareTo(obj As Object) As Integer
        ' With value "A" and argument "banana", this compares "A" to "B" and returns a negative
        ' number.
        Return String.Compare(CellValue.ToString, obj.ToString.Substring(0, 1).ToUpper)
    End Function
End Class
End Namespace
