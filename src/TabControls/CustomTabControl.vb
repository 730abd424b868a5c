Imports System.Drawing.Drawing2D
Imports App.Controls4

Namespace TabControls
    ''' <summary>
    ''' A tab host for forms, one page (k.PrintBinding) per form. Tabs are drawn along the top from
    ''' an outline that TabDraw lets a handler reshape; the ShadedButton at the right of the strip
    ''' closes the selected page, and a page goes away when its form closes.
    ''' </summary>
    Partial Friend Class CustomTabControl

        ''' <summary>
        ''' Raised for each tab before it is drawn. Points is the tab's outline in its own
        ''' coordinates, from (0, TabHeight) at the bottom left to (TabWidth, TabHeight) at the bottom
        ''' right; a handler may replace any of them.
        ''' </summary>
        Friend Class TabDrawEventArgs : Inherits EventArgs
            Private ReadOnly _points As Point()
            Private ReadOnly _tabWidth As Integer
            Private ReadOnly _tabHeight As Integer

            Public Sub New(points As Point(), tabWidth As Integer, tabHeight As Integer)
                _points = points
                _tabWidth = tabWidth
                _tabHeight = tabHeight
            End Sub

            Public ReadOnly Property Points As Point()
                Get
                    Return _points
                End Get
            End Property

            Public ReadOnly Property TabWidth As Integer
                Get
                    Return _tabWidth
                End Get
            End Property

            Public ReadOnly Property TabHeight As Integer
                Get
                    Return _tabHeight
                End Get
            End Property
        End Class

        ''' <summary>The pages in the order they were added.</summary>
        Friend Class PageCollection
            Private ReadOnly _owner As CustomTabControl
            Private ReadOnly _pages As New List(Of k.PrintBinding)

            Public Sub New(owner As CustomTabControl)
                _owner = owner
            End Sub

            ''' <summary>Puts the form on a new page, selects it and returns the page.</summary>
            Public Function Add(form As Form) As k.PrintBinding
                Dim page As New k.PrintBinding(_owner, form)
                _pages.Add(page)
                _owner.Controls.Add(page)
                page.Select()
                Return page
            End Function

            Default Public ReadOnly Property Item(index As Integer) As k.PrintBinding
                Get
                    Return _pages(index)
                End Get
            End Property

            Public ReadOnly Property Count As Integer
                Get
                    Return _pages.Count
                End Get
            End Property

            Friend Sub Remove(page As k.PrintBinding)
                _pages.Remove(page)
                _owner.Controls.Remove(page)
                If _owner.SelectedTab Is page Then
                    _owner.SelectedTab = If(_pages.Count > 0, _pages(_pages.Count - 1), Nothing)
                End If
                _owner.Invalidate()
            End Sub
        End Class

        Public Event TabDraw As EventHandler(Of TabDrawEventArgs)
        Public Event TabPaint As EventHandler(Of TabPaintEventArgs)
        Public Event SelectedIndexChanged As EventHandler

        Private ReadOnly _tabPages As PageCollection
        Private _selectedTab As k.PrintBinding
        Private _hotTab As k.PrintBinding
        Private ReadOnly _tabBounds As New Dictionary(Of k.PrintBinding, GraphicsPath)
        Private WithEvents _closeButton As New ShadedButton()

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            _tabPages = New PageCollection(Me)
            _closeButton.Size = New Size(17, 17)
            Controls.Add(_closeButton)
        End Sub

        Public Property BackHighColor As Color = SystemColors.Control
        Public Property BackLowColor As Color = SystemColors.Control
        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property BorderColorDisabled As Color = SystemColors.ControlDark
        Public Property CloseButtonVisible As Boolean = True
        Public Property DropButtonVisible As Boolean
        Public Property FontBoldOnSelect As Boolean
        Public Property MenuRenderer As ToolStripRenderer
        Public Property SmoothingMode As SmoothingMode = SmoothingMode.HighQuality
        Public Property TabBackHighColor As Color = SystemColors.Window
        Public Property TabBackHighColorDisabled As Color = SystemColors.Control
        Public Property TabBackLowColor As Color = SystemColors.Window
        Public Property TabBackLowColorDisabled As Color = SystemColors.Control
        Public Property TabBorderEnhanced As Boolean
        Public Property TabCloseButtonImage As Image
        Public Property TabCloseButtonImageDisabled As Image
        Public Property TabCloseButtonImageHot As Image
        Public Property TabCloseButtonSize As New Size(14, 14)
        Public Property TabCloseButtonVisible As Boolean
        Public Property TabGlassGradient As Boolean
        Public Property TabHeight As Integer = 25
        Public Property TabIconSize As New Size(16, 16)
        Public Property TabTop As Integer = 1
        Public Property TabMinimumWidth As Integer = 80
        Public Property TabOffset As Integer
        Public Property TabPadLeft As Integer = 5
        Public Property TabPadRight As Integer = 5
        Public Property TopSeparator As Boolean

        Public ReadOnly Property TabPages As PageCollection
            Get
                Return _tabPages
            End Get
        End Property

        Public Property SelectedTab As k.PrintBinding
            Get
                Return _selectedTab
            End Get
            Set(value As k.PrintBinding)
                If value Is _selectedTab Then
                    Return
                End If
                _selectedTab = value
                For i As Integer = 0 To _tabPages.Count - 1
                    _tabPages(i).Visible = _tabPages(i) Is value
                Next
                PerformLayout()
                Invalidate()
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property StripHeight As Integer
            Get
                Return TabTop + TabHeight
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            For i As Integer = 0 To _tabPages.Count - 1
                _tabPages(i).Bounds = New Rectangle(0, StripHeight, Width, Math.Max(0, Height - StripHeight))
            Next
            _closeButton.Visible = CloseButtonVisible
            _closeButton.Location = New Point(Width - _closeButton.Width - 2, TabTop + (TabHeight - _closeButton.Height) \ 2)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode
            If Width > 0 AndAlso StripHeight > 0 Then
                Using brush As New LinearGradientBrush(New Rectangle(0, 0, Width, StripHeight), BackHighColor, BackLowColor, LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(brush, 0, 0, Width, StripHeight)
                End Using
            End If
            If TopSeparator Then
                e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
                e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, 1, Width, 1)
            End If
            For Each path As GraphicsPath In _tabBounds.Values
                path.Dispose()
            Next
            _tabBounds.Clear()
            Dim x As Integer = 0
            Dim selectedIndex As Integer = -1
            For i As Integer = 0 To _tabPages.Count - 1
                Dim page As k.PrintBinding = _tabPages(i)
                Dim textWidth As Integer = TextRenderer.MeasureText(page.Text, Font).Width
                Dim tabWidth As Integer = Math.Max(TabMinimumWidth, TabPadLeft + textWidth + TabPadRight)
                Dim h As Integer = TabHeight
                Dim points As Point() = {New Point(0, h), New Point(0, 2), New Point(2, 0), New Point(tabWidth - 2, 0), New Point(tabWidth, 2), New Point(tabWidth, h)}
                RaiseEvent TabDraw(Me, New TabDrawEventArgs(points, tabWidth, h))
                Dim path As New GraphicsPath()
                path.AddPolygon(points)
                Using move As New Matrix()
                    move.Translate(x, TabTop)
                    path.Transform(move)
                End Using
                _tabBounds(page) = path
                If page Is _selectedTab Then
                    selectedIndex = i
                End If
                x += tabWidth + TabOffset
            Next
            ' The selected tab is drawn last so that it lies over the tabs it overlaps.
            For i As Integer = 0 To _tabPages.Count - 1
                If i <> selectedIndex Then
                    PaintTab(e, _tabPages(i))
                End If
            Next
            If selectedIndex >= 0 Then
                PaintTab(e, _selectedTab)
            End If
        End Sub

        Private Sub PaintTab(e As PaintEventArgs, page As k.PrintBinding)
            Dim path As GraphicsPath = _tabBounds(page)
            Dim bounds As Rectangle = Rectangle.Round(path.GetBounds())
            Dim selected As Boolean = page Is _selectedTab
            Dim args As New TabPaintEventArgs(e.Graphics, bounds, selected, page Is _hotTab, path, bounds.Width, bounds.Height)
            RaiseEvent TabPaint(Me, args)
            If args.Handled OrElse bounds.Width <= 0 OrElse bounds.Height <= 0 Then
                Return
            End If
            Dim high As Color = If(selected, TabBackHighColor, TabBackHighColorDisabled)
            Dim low As Color = If(selected, TabBackLowColor, TabBackLowColorDisabled)
            Using brush As LinearGradientBrush = If(TabGlassGradient, Visuals.GradientHelpers.CreateGradientBrush(bounds, high, low), New LinearGradientBrush(bounds, high, low, LinearGradientMode.Vertical))
                e.Graphics.FillPath(brush, path)
            End Using
            Using pen As New Pen(If(selected, BorderColor, BorderColorDisabled), If(TabBorderEnhanced AndAlso selected, 2, 1))
                e.Graphics.DrawPath(pen, path)
            End Using
            Dim textBounds As New Rectangle(bounds.Left + TabPadLeft, bounds.Top, bounds.Width - TabPadLeft - TabPadRight, bounds.Height)
            Using textFont As New Font(Font, If(selected AndAlso FontBoldOnSelect, FontStyle.Bold, Font.Style))
                TextRenderer.DrawText(e.Graphics, page.Text, textFont, textBounds, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            End Using
        End Sub

        Private Function TabAt(location As Point) As k.PrintBinding
            If _selectedTab IsNot Nothing AndAlso _tabBounds.ContainsKey(_selectedTab) AndAlso _tabBounds(_selectedTab).IsVisible(location) Then
                Return _selectedTab
            End If
            For Each pair As KeyValuePair(Of k.PrintBinding, GraphicsPath) In _tabBounds
                If pair.Value.IsVisible(location) Then
                    Return pair.Key
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim page As k.PrintBinding = TabAt(e.Location)
            If page IsNot Nothing Then
                page.Select()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim page As k.PrintBinding = TabAt(e.Location)
            If page IsNot _hotTab Then
                _hotTab = page
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hotTab = Nothing
            Invalidate()
        End Sub

        Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles _closeButton.Click
            If _selectedTab IsNot Nothing Then
                _selectedTab.Close()
            End If
        End Sub

    End Class
End Namespace

Namespace k
    ''' <summary>A page of the tab control: it holds one form, which fills it.</summary>
    Friend Class PrintBinding
        Inherits Panel

        Private ReadOnly _owner As TabControls.CustomTabControl
        Private ReadOnly _form As Form

        Public Sub New(owner As TabControls.CustomTabControl, form As Form)
            _owner = owner
            _form = form
            Text = form.Text
            Visible = False
            form.TopLevel = False
            form.FormBorderStyle = FormBorderStyle.None
            form.Dock = DockStyle.Fill
            Controls.Add(form)
            AddHandler form.TextChanged, AddressOf Form_TextChanged
            AddHandler form.FormClosed, AddressOf Form_FormClosed
            form.Show()
        End Sub

        Public ReadOnly Property Form As Form
            Get
                Return _form
            End Get
        End Property

        ''' <summary>Makes this the selected page of its tab control.</summary>
        Public Shadows Sub [Select]()
            _owner.SelectedTab = Me
        End Sub

        ''' <summary>Closes the form; the page leaves the tab control when the form has closed.</summary>
        Public Sub Close()
            _form.Close()
        End Sub

        Private Sub Form_TextChanged(sender As Object, e As EventArgs)
            Text = _form.Text
            _owner.Invalidate()
        End Sub

        Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs)
            _owner.TabPages.Remove(Me)
        End Sub
    End Class
End Namespace
