' Builds a two-band vertical gradient brush and maps ToolStrip render modes to colors.
' CreateGradientBrush paints an ordinary two-color gradient into a one-pixel-wide bitmap, reads
' back three rows, and turns them into a four-stop blend on the same brush. ToolStripColorTable
' has one Select method per visual element; each tests System first, then Professional, and
' otherwise hands back the color the caller passed in. One shared instance lives in the module
' field ColorTable, and building it passes it to RegisterInstance.
Imports System.Drawing.Drawing2D

Namespace Visuals
Module GradientHelpers
    ''' <summary>
    ''' Created once, when the module is first used. Because it is typed as Object, a caller must
    ''' either cast it to ToolStripColorTable or rely on late binding to reach the Select methods.
    ''' </summary>
    Friend ColorTable As Object = New ToolStripColorTable()

    ''' <summary>
    ''' Returns a brush the caller must dispose; the temporary bitmap and Graphics are released
    ''' before returning. rect needs a positive height, since neither the brush nor a bitmap of that
    ''' height accepts an empty size.
    ''' </summary>
    Friend Function CreateGradientBrush(ByVal rect As Rectangle, ByVal startColor As Color, ByVal endColor As Color) As LinearGradientBrush
        Dim brush As New LinearGradientBrush(rect, startColor, endColor, LinearGradientMode.Vertical)
        ' One pixel wide is enough because the gradient is vertical: every pixel in a row has the
        ' same color, so a single column captures the whole ramp.
        Dim bmp As New Bitmap(1, rect.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.FillRectangle(brush, New Rectangle(0, 0, 1, rect.Height))
        ' Four stops, with positions 1 and 2 both at 0.335, so the blend jumps at that point
        ' instead of fading, giving an upper band and a lower band.
        Dim blend As New ColorBlend(4)
        blend.Colors(0) = bmp.GetPixel(0, 0)
        ' Row at one third of the height, with CInt rounding the quotient to the nearest row. For
        ' Height 30 the rows read are 0, 10 and 29; for Height 8 the middle row is 3 (2.67 rounds
        ' up); for Height 1 all three reads hit row 0 and the brush becomes one flat color.
        blend.Colors(1) = bmp.GetPixel(0, CInt(bmp.Height / 3))
        ' Height - 1 is the last valid row; the color sampled here, close to endColor, starts the
        ' lower band.
        blend.Colors(2) = bmp.GetPixel(0, bmp.Height - 1)
        ' Reuses the one-third color as the bottom stop, so the lower band fades from the end
        ' color back to that tone rather than finishing at endColor.
        blend.Colors(3) = bmp.GetPixel(0, CInt(bmp.Height / 3))
        blend.Positions(0) = 0.0F
        ' Trace for white to black: the top is white, fades to the one-third gray by 33.5%, snaps
        ' to near-black, then lightens back to that same gray at the bottom.
        blend.Positions(1) = 0.335F
        blend.Positions(2) = 0.335F
        blend.Positions(3) = 1.0F
        ' Setting InterpolationColors replaces the two-color ramp the brush was built with; the
        ' brush still spans rect, so the stops are spread over rect's height.
        brush.InterpolationColors = blend
        ' Released only after all GetPixel reads. The brush does not depend on the bitmap, so it
        ' stays usable after this.
        g.Dispose()
        bmp.Dispose()
        Return brush
    End Function

    Partial Friend Class ToolStripColorTable

        ''' <summary>
        ''' Every instance, including the one held in ColorTable, is handed to RegisterInstance as
        ''' soon as it is built.
        ''' </summary>
        Public Sub New()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' Pattern shared by every Select method: System and Professional return fixed colors, and
        ''' any other mode, Custom or ManagerRenderMode, returns actualColor unchanged. Here System
        ''' gives a transparent strip and Professional the end color of the professional toolstrip
        ''' gradient.
        ''' </summary>
        Public Function SelectToolStripColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            ' renderMode.System reaches the enumeration constant through the parameter, so this
            ' compares against ToolStripRenderMode.System whatever value was passed.
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                ' ProfessionalColors and SystemColors are read on every call; nothing is cached in
                ' this class.
                Return ProfessionalColors.ToolStripGradientEnd
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Pairs with SelectToolStripColor: Professional takes the begin color of the same gradient
        ''' rather than its end.
        ''' </summary>
        Public Function SelectMenuColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ToolStripGradientBegin
            End If
            Return actualColor
        End Function

        Public Function SelectGripColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ControlDarkDark
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.GripDark
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Separators get one shade lighter than grips in System mode, ControlDark instead of
        ''' ControlDarkDark.
        ''' </summary>
        Public Function SelectSeparatorColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ControlDark
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.SeparatorDark
            End If
            Return actualColor
        End Function

        Public Function SelectButtonColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ButtonHighlight
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ButtonSelectedGradientBegin
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Same System color as SelectButtonColor; only Professional differs, taking the
        ''' selected-button gradient end instead of its begin.
        ''' </summary>
        Public Function SelectDropDownColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ButtonHighlight
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ButtonSelectedGradientEnd
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' In System mode this shares HotTrack with SelectFillColor.
        ''' </summary>
        Public Function SelectPressedColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.HotTrack
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ButtonPressedBorder
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Highlight and checked colors both use Control in System mode and split the pressed
        ''' menu-item gradient into its begin and end in Professional mode.
        ''' </summary>
        Public Function SelectHighlightColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.Control
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.MenuItemPressedGradientBegin
            End If
            Return actualColor
        End Function

        Public Function SelectCheckedColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.Control
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.MenuItemPressedGradientEnd
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Overflow and border colors also use Control in System mode but take different
        ''' professional entries.
        ''' </summary>
        Public Function SelectOverflowColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.Control
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ToolStripDropDownBackground
            End If
            Return actualColor
        End Function

        Public Function SelectBorderColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.Control
            End If
            If renderMode = renderMode.Professional Then
                Return ProfessionalColors.ToolStripGradientMiddle
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Both fixed modes give Transparent, so actualColor takes effect only under Custom or
        ''' ManagerRenderMode; SelectGradientColor, SelectBackgroundColor and SelectSelectedColor
        ''' follow the same rule.
        ''' </summary>
        Public Function SelectTextColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        Public Function SelectGradientColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Professional returns a named color, not a ProfessionalColors entry, so its value stays
        ''' the same whatever the system color scheme.
        ''' </summary>
        Public Function SelectIconColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ButtonHighlight
            End If
            If renderMode = renderMode.Professional Then
                Return Color.WhiteSmoke
            End If
            Return actualColor
        End Function

        Public Function SelectBackgroundColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        Public Function SelectSelectedColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return Color.Transparent
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Shares ButtonHighlight with the button and icon colors in System mode, while
        ''' Professional uses a fixed LightGray.
        ''' </summary>
        Public Function SelectDisabledColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ButtonHighlight
            End If
            If renderMode = renderMode.Professional Then
                Return Color.LightGray
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Transparent only in Professional mode; System gives ControlDark.
        ''' </summary>
        Public Function SelectContentColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ControlDark
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' System GrayText matches SelectFocusColor.
        ''' </summary>
        Public Function SelectHoverColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.GrayText
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Transparent
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Professional Gray is shared by the fill, stroke and focus colors.
        ''' </summary>
        Public Function SelectFillColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.HotTrack
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Gray
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' System ControlText is the same as in SelectScrollColor.
        ''' </summary>
        Public Function SelectStrokeColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ControlText
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Gray
            End If
            Return actualColor
        End Function

        Public Function SelectFocusColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.GrayText
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Gray
            End If
            Return actualColor
        End Function

        ''' <summary>
        ''' Professional returns Firebrick, the only fixed color in this table that is not a gray or
        ''' white.
        ''' </summary>
        Public Function SelectScrollColor(ByVal renderMode As System.Windows.Forms.ToolStripRenderMode, ByVal actualColor As System.Drawing.Color) As System.Drawing.Color
            If renderMode = renderMode.System Then
                Return SystemColors.ControlText
            End If
            If renderMode = renderMode.Professional Then
                Return Color.Firebrick
            End If
            Return actualColor
        End Function
    End Class
End Module
End Namespace
