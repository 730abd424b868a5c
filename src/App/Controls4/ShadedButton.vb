' Draws a small borderless button that shows a drop-down arrow or a cross in its ForeColor,
' centred in the control. While the mouse is over it, a gradient background and border are also
' painted. Mouse enter and leave flip a hover flag and invalidate the control so OnPaint redraws.
' The three colours, picked through lookups keyed by the render mode, have ShouldSerialize and
' Reset pairs. The constructor sets them to their system defaults.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace App.Controls4
Partial Class ShadedButton

	Private isHovered As Boolean = False
	Private _lightColor As Color
	Private _shadowColor As Color
	Private _deepShadowColor As Color
	Private _buttonStyle As ButtonStyle
	Private _renderMode As ToolStripRenderMode
	Private ReadOnly defaultLightColor As Color = SystemColors.ControlLightLight
	Private ReadOnly defaultShadowColor As Color = SystemColors.ControlDark
	Private ReadOnly defaultDeepShadowColor As Color = SystemColors.ControlDarkDark

	Public Sub New()
		InitializeComponent()
		SuspendLayout()
		SetStyle(ControlStyles.SupportsTransparentBackColor, True)
		BackColor = Color.Transparent
		ResetLightColor()
		ResetShadowColor()
		ResetDeepShadowColor()
		ResumeLayout()
	End Sub

	Friend Function GetRenderMode() As ToolStripRenderMode
		Return _renderMode
	End Function

	''' <summary>
	''' Invalidates so a render-mode change repaints at once.
	''' </summary>
	Friend Sub SetRenderMode(ByVal e As ToolStripRenderMode)
		_renderMode = e
		Invalidate()
	End Sub

	Public Overloads Function GetStyle() As ButtonStyle
		Return _buttonStyle
	End Function

	''' <summary>
	''' Unlike SetRenderMode, this does not call Invalidate, so the new glyph shows on the next
	''' repaint.
	''' </summary>
	Public Sub SetStyle2(ByVal e As ButtonStyle)
		_buttonStyle = e
	End Sub

	<Browsable(True), Category("Appearance")> _
	Public Property LightColor As Color
		Get
			Return _lightColor
		End Get
		Set(value As Color)
			_lightColor = value
		End Set
	End Property

	''' <summary>
	''' The designer finds ShouldSerializeX and ResetX by name, so a colour left at its default is
	''' not written out.
	''' </summary>
	Public Function ShouldSerializeLightColor() As Boolean
		Return _lightColor <> defaultLightColor
	End Function

	Public Sub ResetLightColor()
		_lightColor = defaultLightColor
	End Sub

	<Category("Appearance"), Browsable(True)> _
	Public Property ShadowColor As Color
		Get
			Return _shadowColor
		End Get
		Set(value As Color)
			_shadowColor = value
		End Set
	End Property

	Public Function ShouldSerializeShadowColor() As Boolean
		Return _shadowColor <> defaultShadowColor
	End Function

	Public Sub ResetShadowColor()
		_shadowColor = defaultShadowColor
	End Sub

	<Category("Appearance"), Browsable(True)> _
	Public Property DeepShadowColor As Color
		Get
			Return _deepShadowColor
		End Get
		Set(value As Color)
			_deepShadowColor = value
		End Set
	End Property

	Public Function ShouldSerializeDeepShadowColor() As Boolean
		Return _deepShadowColor <> defaultDeepShadowColor
	End Function

	Public Sub ResetDeepShadowColor()
		_deepShadowColor = defaultDeepShadowColor
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		' The arrow is an 11-wide, 6-tall triangle. The cross outline fits in 11 by 9 pixels, both
		' with their origin at the top-left.
		Dim arrowPoints() As Point = {New Point(0, 0), New Point(11, 0), New Point(5, 6)}
		Dim crossPoints() As Point = {New Point(0, 0), New Point(2, 0), New Point(5, 3), New Point(8, 0), New Point(10, 0), _
			New Point(6, 4), New Point(10, 8), New Point(8, 8), New Point(5, 5), New Point(2, 8), New Point(0, 8), New Point(4, 4)}
		Dim bounds As New Rectangle
		' One pixel smaller so DrawRectangle, which paints one pixel past the width and height,
		' stays inside the control. A 20x20 control gives a 19x19 rectangle.
		bounds.Size = New Size(Width - 1, Height - 1)
		Dim hovered As Boolean = isHovered
		' Skips the hover fill when the control is under 2 pixels in either dimension.
		If hovered And bounds.Width > 0 And bounds.Height > 0 Then
			e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
			Using fill As LinearGradientBrush = Visuals.GradientHelpers.CreateGradientBrush(bounds, Visuals.GradientHelpers.ColorTable.SelectButtonColor(_renderMode, _lightColor), Visuals.GradientHelpers.ColorTable.SelectDropDownColor(_renderMode, _shadowColor))
				e.Graphics.FillRectangle(fill, bounds)
			End Using
			Using border As New Pen(CType(Visuals.GradientHelpers.ColorTable.SelectPressedColor(_renderMode, _deepShadowColor), Color))
				e.Graphics.DrawRectangle(border, bounds)
			End Using
			e.Graphics.SmoothingMode = SmoothingMode.Default
		End If
		Dim path As New GraphicsPath
		Dim transform As New Matrix
		' Centres the 11-pixel glyph. CInt rounds halves to even, so Width 22 gives 5.5, then 6,
		' and Width 24 gives 6.5, then 6. Height 21 gives y = 6.
		Dim x As Integer = CInt((Width - 11) / 2)
		Dim y As Integer = CInt((Height - 11) / 2 + 1)
		Dim isDropDown As Boolean = _buttonStyle = ButtonStyle.DropDown
		Dim brush As New SolidBrush(ForeColor)
		If isDropDown Then
			' The drop-down glyph is a 2-pixel bar with the triangle 3 pixels below it, from y+3
			' to y+9.
			e.Graphics.FillRectangle(brush, x, y, 11, 2)
			path.AddPolygon(arrowPoints)
			transform.Translate(x, y + 3)
			path.Transform(transform)
			e.Graphics.FillPolygon(brush, path.PathPoints)
		Else
			path.AddPolygon(crossPoints)
			transform.Translate(x, y)
			path.Transform(transform)
			' The cross outline is stroked before the fill so its thin diagonal edges still show.
			Using pen As New Pen(ForeColor)
				e.Graphics.DrawPolygon(pen, path.PathPoints)
			End Using
			e.Graphics.FillPolygon(brush, path.PathPoints)
		End If
		' These GDI+ objects are freed by hand because they are not wrapped in Using.
		brush.Dispose()
		path.Dispose()
		transform.Dispose()
	End Sub

	Private Sub ShadedButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
		isHovered = True
		Invalidate()
	End Sub

	Private Sub ShadedButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
		isHovered = False
		Invalidate()
	End Sub

End Class

Public Enum ButtonStyle
	Close
	DropDown
End Enum
End Namespace
