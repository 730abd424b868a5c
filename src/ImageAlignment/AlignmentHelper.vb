' Draws one frame of a horizontal frame strip into a rectangle on a Graphics canvas, either
' stretched whole or cut into border and center pieces so the margins keep their pixel size while
' the rest stretches. It also places content of a given size inside an area by ContentAlignment,
' testing against row and column masks built once by the shared constructor. The painting methods
' take canvas and picture as Object and do every cast, size read and draw through the small Friend
' helpers at the end, so a canvas that is not a Graphics or a picture that is not an Image fails
' there with an InvalidCastException.
Namespace ImageAlignment
Friend Partial Class AlignmentHelper
	''' <summary>
	''' Each ContentAlignment member is a distinct bit, so an alignment And-ed with one of these
	''' three-flag masks is nonzero only when it lies in that column or row; no Left or Top masks
	''' exist because those alignments leave the position unchanged.
	''' </summary>
	Public Shared RightColumn As ContentAlignment
	Public Shared TopRow As ContentAlignment
	Public Shared BottomRow As ContentAlignment
	Public Shared CenterColumn As ContentAlignment
	Public Shared MiddleRow As ContentAlignment

	''' <summary>
	''' Runs once before the class is first used, so the masks are set before any alignment call,
	''' with InitializeResources called first.
	''' </summary>
	Shared Sub New()
		InitializeResources()
		RightColumn = ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight
		TopRow = ContentAlignment.TopLeft Or ContentAlignment.TopCenter Or ContentAlignment.TopRight
		BottomRow = ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight
		CenterColumn = ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter
		MiddleRow = ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight
	End Sub

	''' <summary>
	''' Calls InitializeResources again for each instance after the shared constructor already has,
	''' then passes the new instance to cyx.
	''' </summary>
	Public Sub New()
		InitializeResources()
		cyx(Me)
	End Sub

	''' <summary>
	''' picture holds frameCount equal frames side by side and frameIndex is 1-based. margins is
	''' both the source border in pixels and its size on the canvas: Left and Top are its X and Y,
	''' but Rectangle computes Right and Bottom as X+Width and Y+Height, so four margins of 4 come
	''' from New Rectangle(4, 4, 0, 0). One of four cases runs, chosen by comparing bounds with one
	''' frame's size.
	''' </summary>
	Public Shared Sub PaintScaledImage(ByVal canvas As Object, ByVal picture As Object, ByVal bounds As Rectangle, ByVal margins As Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
		Dim sourceRect As Rectangle, destRect As Rectangle
		Dim sourceX As Integer, sourceY As Integer, destX As Integer, destY As Integer
		Dim noImage As Boolean, tallerOnly As Boolean, noVerticalMargins As Boolean, widerOnly As Boolean, fitsBoth As Boolean, largerBoth As Boolean

		noImage = picture Is Nothing
		If noImage Then
			Return
		End If

		' Left edge of the frame: width 300, frameCount 3, frameIndex 2 gives 1*300/3 = 100. A
		' frameCount of zero makes this NaN or infinity, and CInt then throws an
		' OverflowException.
		sourceX = CInt(RoundValue(CDbl((frameIndex - 1) * GetImageWidth(picture)) / CDbl(frameCount)))
		sourceY = 0
		destX = bounds.Left
		destY = bounds.Top

		' Taller than the frame, width fits: top, middle and bottom strips
		tallerOnly = bounds.Height > GetImageHeight(picture) And bounds.Width <= CDbl(GetImageWidth(picture)) / CDbl(frameCount)
		' Widths are compared with the unrounded frame width, so a 33-wide bounds counts as
		' fitting a 100-pixel image split into 3 frames (33.33).
		If tallerOnly Then
			sourceRect = New Rectangle(sourceX, sourceY, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount))), margins.Top)
			destRect = New Rectangle(destX, destY, bounds.Width, margins.Top)
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

			sourceRect = New Rectangle(sourceX, sourceY + margins.Top, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount))), GetImageHeight(picture) - margins.Top - margins.Bottom)
			destRect = New Rectangle(destX, destY + margins.Top, bounds.Width, bounds.Height - margins.Top - margins.Bottom)
			' With both vertical margins zero, the top and bottom strips are empty and the middle
			' strip spans the whole frame, with its source height cut by one row.
			noVerticalMargins = margins.Top + margins.Bottom = 0
			If noVerticalMargins Then
				sourceRect.Height = sourceRect.Height - 1
			End If
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

			' Taken from the frame's last margins.Bottom rows and drawn flush with the bottom of
			' bounds.
			sourceRect = New Rectangle(sourceX, sourceY + GetImageHeight(picture) - margins.Bottom, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount))), margins.Bottom)
			destRect = New Rectangle(destX, destY + bounds.Height - margins.Bottom, bounds.Width, margins.Bottom)
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)
			Return
		End If

		' Wider than the frame, height fits: left, center and right strips
		widerOnly = bounds.Height <= GetImageHeight(picture) And bounds.Width > CDbl(GetImageWidth(picture)) / CDbl(frameCount)
		' The same three-strip layout on the other axis: every strip keeps the full frame height
		' stretched to bounds.Height, and only the center strip stretches across.
		If widerOnly Then
			sourceRect = New Rectangle(sourceX, sourceY, margins.Left, GetImageHeight(picture))
			destRect = New Rectangle(destX, destY, margins.Left, bounds.Height)
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

			' Frame width 33.33 with margins 4 and 4 gives a center source width of round(25.33) =
			' 25.
			sourceRect = New Rectangle(sourceX + margins.Left, sourceY, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Left - margins.Right)), GetImageHeight(picture))
			destRect = New Rectangle(destX + margins.Left, destY, bounds.Width - margins.Left - margins.Right, bounds.Height)
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

			' Starts margins.Right pixels before the frame's unrounded right edge: sourceX 100
			' plus 33.33 minus 4 rounds to 129.
			sourceRect = New Rectangle(CInt(RoundValue(sourceX + CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Right)), sourceY, margins.Right, GetImageHeight(picture))
			destRect = New Rectangle(destX + bounds.Width - margins.Right, destY, margins.Right, bounds.Height)
			DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)
			Return
		End If

		' Fits in both directions: the whole frame at once
		fitsBoth = bounds.Height <= GetImageHeight(picture) And bounds.Width <= CDbl(GetImageWidth(picture)) / CDbl(frameCount)
		If fitsBoth Then
			' Recomputes the frame's left edge with the sourceX formula and draws the whole frame,
			' one row shorter, scaled into bounds in a single call.
			sourceRect = New Rectangle(CInt(RoundValue(CDbl((frameIndex - 1) * GetImageWidth(picture)) / CDbl(frameCount))), 0, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount))), GetImageHeight(picture) - 1)
			DrawImageRegion(canvas, picture, New Rectangle(destX, destY, bounds.Width, bounds.Height), sourceRect, GraphicsUnit.Pixel)
			Return
		End If

		' Larger in both directions: nine pieces
		largerBoth = bounds.Height > GetImageHeight(picture) And bounds.Width > CDbl(GetImageWidth(picture)) / CDbl(frameCount)
		If Not largerBoth Then
			Return
		End If

		' Left column first: top-left corner, bottom-left corner, then the left edge stretched
		' vertically; the corners keep their margin size on the canvas.
		sourceRect = New Rectangle(sourceX, sourceY, margins.Left, margins.Top)
		destRect = New Rectangle(destX, destY, margins.Left, margins.Top)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		sourceRect = New Rectangle(sourceX, sourceY + GetImageHeight(picture) - margins.Bottom, margins.Left, margins.Bottom)
		destRect = New Rectangle(destX, destY + bounds.Height - margins.Bottom, margins.Left, margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		sourceRect = New Rectangle(sourceX, sourceY + margins.Top, margins.Left, GetImageHeight(picture) - margins.Top - margins.Bottom)
		destRect = New Rectangle(destX, destY + margins.Top, margins.Left, bounds.Height - margins.Top - margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		' Top edge, stretched horizontally between the two top corners.
		sourceRect = New Rectangle(sourceX + margins.Left, sourceY, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Left - margins.Right)), margins.Top)
		destRect = New Rectangle(destX + margins.Left, destY, bounds.Width - margins.Left - margins.Right, margins.Top)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		' All three right-column pieces use the same rounded source X as the right strip of the
		' wider-only case.
		sourceRect = New Rectangle(CInt(RoundValue(sourceX + CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Right)), sourceY, margins.Right, margins.Top)
		destRect = New Rectangle(destX + bounds.Width - margins.Right, destY, margins.Right, margins.Top)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		sourceRect = New Rectangle(CInt(RoundValue(sourceX + CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Right)), sourceY + margins.Top, margins.Right, GetImageHeight(picture) - margins.Top - margins.Bottom)
		destRect = New Rectangle(destX + bounds.Width - margins.Right, destY + margins.Top, margins.Right, bounds.Height - margins.Top - margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		sourceRect = New Rectangle(CInt(RoundValue(sourceX + CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Right)), sourceY + GetImageHeight(picture) - margins.Bottom, margins.Right, margins.Bottom)
		destRect = New Rectangle(destX + bounds.Width - margins.Right, destY + bounds.Height - margins.Bottom, margins.Right, margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		' Bottom edge, stretched horizontally between the two bottom corners.
		sourceRect = New Rectangle(sourceX + margins.Left, sourceY + GetImageHeight(picture) - margins.Bottom, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Left - margins.Right)), margins.Bottom)
		destRect = New Rectangle(destX + margins.Left, destY + bounds.Height - margins.Bottom, bounds.Width - margins.Left - margins.Right, margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)

		' Center, stretched both ways to bounds less all four margins.
		sourceRect = New Rectangle(sourceX + margins.Left, sourceY + margins.Top, CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount) - margins.Left - margins.Right)), GetImageHeight(picture) - margins.Top - margins.Bottom)
		destRect = New Rectangle(destX + margins.Left, destY + margins.Top, bounds.Width - margins.Left - margins.Right, bounds.Height - margins.Top - margins.Bottom)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)
	End Sub

	''' <summary>
	''' Stretches the selected frame over all of bounds in one draw call, with no margins and no
	''' case split. Frame width is rounded before multiplying, so for width 100 and frameCount 3,
	''' frame 3 starts at 2*33 = 66, while PaintScaledImage computes round(200/3) = 67.
	''' </summary>
	Public Shared Sub PaintTiledImage(ByVal canvas As Object, ByVal picture As Object, ByVal bounds As Rectangle, ByVal frameIndex As Integer, ByVal frameCount As Integer)
		Dim frameWidth As Integer, frameHeight As Integer, sourceRect As Rectangle, destRect As Rectangle
		Dim sourceX As Integer, sourceY As Integer, destX As Integer, destY As Integer, noImage As Boolean

		noImage = picture Is Nothing
		If noImage Then
			Return
		End If
		frameWidth = CInt(RoundValue(CDbl(GetImageWidth(picture)) / CDbl(frameCount)))
		frameHeight = GetImageHeight(picture)
		sourceX = (frameIndex - 1) * frameWidth
		sourceY = 0
		destX = bounds.Left
		destY = bounds.Top
		sourceRect = New Rectangle(sourceX, sourceY, frameWidth, frameHeight)
		destRect = New Rectangle(destX, destY, bounds.Width, bounds.Height)
		DrawImageRegion(canvas, picture, destRect, sourceRect, GraphicsUnit.Pixel)
	End Sub

	''' <summary>
	''' Only X and Width change, and Width becomes contentSize.Width. For area X 10, Width 100 and
	''' content 40, right gives 10+60 = 70, and center gives 10 + 61/2 = 40.5, which rounds to even,
	''' 40. Any other alignment keeps X. Content wider than the area makes the offset negative.
	''' </summary>
	Public Shared Function AlignRectangleHorizontally(ByVal contentSize As Size, ByVal area As Rectangle, ByVal alignment As ContentAlignment) As Rectangle
		Dim result As Rectangle, rightAligned As Boolean, centered As Boolean

		' Right is tested before center, so an alignment with flags in both columns aligns right.
		rightAligned = (alignment And RightColumn) <> 0
		If rightAligned Then
			area.X = area.X + (area.Width - contentSize.Width)
		Else
			centered = (alignment And CenterColumn) <> 0
			If centered Then
				area.X = CInt(RoundValue(area.X + (area.Width - contentSize.Width + 1) / 2))
			End If
		End If
		area.Width = contentSize.Width
		result = area
		Return result
	End Function

	''' <summary>
	''' Same rules on Y and Height, bottom tested before middle. For area Y 0, Height 20 and content
	''' 15, bottom gives 5 and middle gives (20-15+1)/2 = 3.
	''' </summary>
	Public Shared Function AlignRectangleVertically(ByVal contentSize As Size, ByVal area As Rectangle, ByVal alignment As ContentAlignment) As Rectangle
		Dim result As Rectangle, bottomAligned As Boolean, middleAligned As Boolean

		bottomAligned = (alignment And BottomRow) <> 0
		If bottomAligned Then
			area.Y = area.Y + (area.Height - contentSize.Height)
		Else
			middleAligned = (alignment And MiddleRow) <> 0
			If middleAligned Then
				area.Y = CInt(RoundValue(area.Y + (area.Height - contentSize.Height + 1) / 2))
			End If
		End If
		area.Height = contentSize.Height
		result = area
		Return result
	End Function

	''' <summary>
	''' Called first by both constructors.
	''' </summary>
	Friend Shared Sub InitializeResources()
		Host.StartupHelper.ahcu()
	End Sub

	Friend Shared Function AlwaysTrue() As Boolean
		Return True
	End Function

	Friend Shared Function AlwaysFalse() As Boolean
		Return False
	End Function

	Friend Shared Function GetImageWidth(ByVal picture As Object) As Integer
		Return DirectCast(picture, Image).Width
	End Function

	''' <summary>
	''' Math.Round with no mode rounds halves to the even neighbour, so 2.5 becomes 2 and 3.5
	''' becomes 4. Every rounded pixel position in this class comes through here.
	''' </summary>
	Friend Shared Function RoundValue(ByVal value As Double) As Double
		Return Math.Round(value)
	End Function

	Friend Shared Function GetImageHeight(ByVal picture As Object) As Integer
		Return DirectCast(picture, Image).Height
	End Function

	''' <summary>
	''' Draws the sourceRect part of the image scaled into destRect, with unit telling DrawImage to
	''' read sourceRect in pixels.
	''' </summary>
	Friend Shared Sub DrawImageRegion(ByVal canvas As Object, ByVal picture As Object, ByVal destRect As Rectangle, ByVal sourceRect As Rectangle, ByVal unit As GraphicsUnit)
		DirectCast(canvas, Graphics).DrawImage(DirectCast(picture, Image), destRect, sourceRect, unit)
	End Sub

	Friend Shared Function IntToString(ByVal value As Integer) As Object
		Return CStr(value)
	End Function

	Friend Shared Function ConcatStrings(ByVal first As Object, ByVal second As Object) As Object
		Return String.Concat(DirectCast(first, String), DirectCast(second, String))
	End Function

	''' <summary>
	''' CDbl parses with the current culture's number format, so the decimal separator depends on
	''' the machine. Non-numeric text throws an InvalidCastException, and so does a non-String
	''' argument at the DirectCast.
	''' </summary>
	Friend Shared Function ParseDouble(ByVal text As Object) As Double
		Return CDbl(DirectCast(text, String))
	End Function
End Class
End Namespace
