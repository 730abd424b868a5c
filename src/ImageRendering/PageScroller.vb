' Draws one bitmap per scroller instance at a horizontal offset driven by an elapsed position, so
' several instances with different page indexes scroll staggered copies of the same image.
' DrawPage adds a steady drift to two extra ramps that each grow only inside their own position
' window, draws the image at the rounded sum, and stops drawing once that sum passes maxOffset.
' The shared FrameCount counts instances that finished this way; Reset clears it for every
' instance.
Namespace ImageRendering
Partial Friend Class PageScroller
    Private segmentLength As Single
    Private speed As Single
    Private spacing As Single
    Private pageIndex As Single
    Private startOffset As Single
    Private baseOffset As Single
    Private firstOffset As Single
    Private secondOffset As Single
    ''' <summary>
    ''' Once set, DrawPage no longer draws or counts this instance until Reset clears it.
    ''' </summary>
    Private completed As Boolean
    Public Shared FrameCount As Long

    Shared Sub New()
        Initialize()
        FrameCount = 0
    End Sub

    Sub New(e As Single)
        Initialize()
        ApplyDefaults(Me)
        segmentLength = 150
        speed = 100
        spacing = 30
        pageIndex = 0
        startOffset = 0
        baseOffset = 0
        firstOffset = 0
        secondOffset = 0
        completed = False
        pageIndex = e
        ' Staggers instances backwards by spacing per page, e.g. page 2 starts at -60.
        startOffset = -1 * spacing * e
    End Sub

    Public Sub DrawPage(ByRef e As PaintEventArgs, ByRef position As Single, startPosition As Long, maxOffset As Long, ByVal endPosition As Long)
        ' With segmentLength 150 and pageIndex 1 the window is 150..950; at position 550 the ramp
        ' is 400/1000*100*2 = 80. Outside the window the last value is kept.
        If pageIndex * segmentLength <= position And position <= segmentLength * 4 + 200 + pageIndex * segmentLength Then
            firstOffset = (position - pageIndex * segmentLength) / 1000 * speed * 2
        End If
        ' This second ramp begins at 600+1100+150 = 1850 for page 1 and also keeps its last value
        ' after its window.
        If segmentLength * 4 + 1100 + pageIndex * segmentLength <= position And position <= segmentLength * 4 + 11000 + pageIndex * segmentLength + segmentLength * 4 Then
            secondOffset = (position - (segmentLength * 4 + 1100 + pageIndex * segmentLength)) / 1000 * speed * 2
        End If
        ' Recomputed from position on every call, e.g. page 1 at position 550 gives -30+55 = 25.
        baseOffset = startOffset + speed * (position / 1000)

        If Not completed Then
            Try
                Dim imageHeight As Integer = GetImageHeight(GetSourceImage())
                Dim imageWidth As Integer = GetImageWidth(GetSourceImage())
                Dim unit As GraphicsUnit = GraphicsUnit.Pixel
                Dim x As Single = baseOffset + firstOffset + secondOffset
                Dim y As Single = 0
                Dim destRect As New Rectangle(CInt(RoundToPixel(x)), CInt(RoundToPixel(y)), imageWidth, imageHeight)
                Dim srcRect As New Rectangle(0, 0, imageWidth, imageHeight)
                DrawImageRegion(GetGraphics(e), GetSourceImage(), destRect, srcRect, unit)
            Catch ex As Exception
            End Try
        End If

        If Not (baseOffset + firstOffset + secondOffset > maxOffset) Then
            Return
        End If
        If Not completed Then
            completed = True
            ' Counted once per instance, guarded by completed.
            FrameCount += 1
        End If
    End Sub

    Public Sub Reset()
        baseOffset = 0
        firstOffset = 0
        secondOffset = 0
        FrameCount = 0
        completed = False
    End Sub

    Friend Shared Sub Initialize()
        Global.hi.StartupHelper.ahcu()
    End Sub

    Friend Shared Function GetSourceImage() As Object
        Return Global.App.Imaging.ImageResources.BitmapResource1442()
    End Function

    Friend Shared Function GetImageHeight(e As Object) As Integer
        Return CType(e, Image).Height
    End Function

    Friend Shared Function GetImageWidth(e As Object) As Integer
        Return CType(e, Image).Width
    End Function

    ''' <summary>
    ''' Math.Round rounds halves to even, so 2.5 gives 2.
    ''' </summary>
    Friend Shared Function RoundToPixel(e As Double) As Double
        Return Math.Round(e)
    End Function

    Friend Shared Function GetGraphics(e As Object) As Object
        Return DirectCast(e, PaintEventArgs).Graphics
    End Function

    Friend Shared Sub DrawImageRegion(e As Object, o As Object, s As Rectangle, [as] As Rectangle, by As GraphicsUnit)
        CType(e, Graphics).DrawImage(CType(o, Image), s, [as], by)
    End Sub
End Class
End Namespace
