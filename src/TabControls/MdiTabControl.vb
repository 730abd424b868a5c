Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace TabControls
    <DesignTimeVisible(True)>
    Partial Friend Class CustomTabControl
        Inherits UserControl

#Region "Properties"
#Region "PaintEventArgs"
        <Description("Provides data for the MdiTabControl.TabControl.TabPaint event.")>
        Partial Friend Class TabPaintEventArgs : Inherits PaintEventArgs

            ''' <summary>
            ''' Packages what a handler needs to draw one tab: the Graphics and clip rectangle held
            ''' by the PaintEventArgs base, the tab's selected and hot flags, its outline path, and
            ''' its width and height. Every value is fixed by the constructor except Handled, which
            ''' a handler can set for the raising code to read afterwards.
            ''' </summary>
            Private ReadOnly _isHot As Boolean
            Private ReadOnly _isSelected As Boolean
            ''' <summary>
            ''' Not ReadOnly and never set by the constructor, so it starts as False and stays False
            ''' unless a handler assigns it.
            ''' </summary>
            Private _handled As Boolean
            Private ReadOnly _tabWidth As Integer
            Private ReadOnly _tabHeight As Integer
            Private ReadOnly _tabPath As GraphicsPath

            ''' <summary>
            ''' Graphics and clipRect go to the base class, which exposes them as Graphics and
            ''' ClipRectangle; the other arguments are stored without checks, so a Nothing tabPath
            ''' comes back as Nothing and TabWidth and TabHeight need not match the path's bounds.
            ''' </summary>
            Public Sub New(graphics As Graphics, clipRect As Rectangle, isSelected As Boolean, isHot As Boolean, tabPath As GraphicsPath, tabWidth As Integer, tabHeight As Integer)
                MyBase.New(graphics, clipRect)
                _isSelected = isSelected
                _isHot = isHot
                _tabPath = tabPath
                _tabWidth = tabWidth
                _tabHeight = tabHeight
            End Sub

#Region "Properties"
            <Description("Returns the tab's hot state.")> _
            Public ReadOnly Property IsHot() As Boolean
                Get
                    Return Me._isHot
                End Get
            End Property

            <Description("Returns whether the tab is selected or not.")> _
            Public ReadOnly Property IsSelected() As Boolean
                Get
                    Return Me._isSelected
                End Get
            End Property

            ''' <summary>
            ''' The only writable member here, so it is the one way a handler can report back to the
            ''' code that raised the event; every other value is read-only to handlers.
            ''' </summary>
            <Description("Gets or sets a value that indicates whether the event handler has completely handled the paint or whether the system should continue its own processing.")> _
            Public Property Handled() As Boolean
                Get
                    Return Me._handled
                End Get
                Set(ByVal value As Boolean)
                    ' The setter only records the value; the flag has an effect only where the
                    ' code that raised the event reads it after the handlers have run.
                    Me._handled = value
                End Set
            End Property

            <Description("Returns the tab width.")> _
            Public ReadOnly Property TabWidth() As Integer
                Get
                    Return Me._tabWidth
                End Get
            End Property

            ''' <summary>
            ''' Like TabWidth, this returns the number given to the constructor and is not measured
            ''' from TabPath.
            ''' </summary>
            <Description("Returns the tab height.")> _
            Public ReadOnly Property TabHeight() As Integer
                Get
                    Return Me._tabHeight
                End Get
            End Property

            <Description("Represents a series of connected lines and curves which the tab path is constructed.")> _
            Public ReadOnly Property TabPath() As GraphicsPath
                Get
                    ' Hands out the stored path object itself rather than a copy, so any transform
                    ' or added figure a handler applies changes the path this instance holds.
                    Return Me._tabPath
                End Get
            End Property
#End Region

        End Class
#End Region

#End Region

    End Class
End Namespace
