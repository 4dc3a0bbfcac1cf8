' Produces a new bitmap of an image file with either rendered text or a second image stamped onto
' it at one of nine anchor positions. Callers set the properties first, then call
' PerformWatermarking, which dispatches on WatermarkType to a helper that loads the bitmaps and
' passes them to AddWatermark. AddWatermark draws the mark onto a transparent canvas and darkens
' each original pixel the canvas covers, scaled by WatermarkTransparent. The returned bitmap
' belongs to the caller, while the helpers dispose the source bitmaps they loaded.
#If CONFIG = "Debug" Then
Imports System.Diagnostics
#End If
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class ImageWatermarkWorker

    Private wtWatermarkType As ImageWatermarkingUtilities.WatermarkType
    Private wlWatermarkLocation As ImageWatermarkingUtilities.WatermarkLocation
    Private sWatermarkText As String
    Private fWatermarkFont As Font
    Private sOriginalFileName As String
    Private sWatermarkFileName As String
    ''' <summary>
    ''' Percentage from 0 to 100 used as the darkening strength; left at its default 0, watermarking
    ''' returns an unchanged copy.
    ''' </summary>
    Private _WatermarkTransparent As Integer

    Public Property WatermarkTransparent As Integer
        Get
            Return _WatermarkTransparent
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are clamped rather than rejected, e.g. 150 becomes 100 and -5
            ' becomes 0.
            _WatermarkTransparent = value
            If value < 0 Then _WatermarkTransparent = 0
            If value > 100 Then _WatermarkTransparent = 100
        End Set
    End Property

    Public Property WatermarkType() As ImageWatermarkingUtilities.WatermarkType
        Get
            Return wtWatermarkType
        End Get
        Set(ByVal Value As ImageWatermarkingUtilities.WatermarkType)
            wtWatermarkType = Value
        End Set
    End Property

    Public Property WatermarkLocation() As ImageWatermarkingUtilities.WatermarkLocation
        Get
            Return wlWatermarkLocation
        End Get
        Set(ByVal Value As ImageWatermarkingUtilities.WatermarkLocation)
            wlWatermarkLocation = Value
        End Set
    End Property

    Public Property WatermarkText() As String
        Get
            Return sWatermarkText
        End Get
        Set(ByVal Value As String)
            sWatermarkText = Value
        End Set
    End Property

    Public Property WatermarkFont() As Font
        Get
            Return fWatermarkFont
        End Get
        Set(ByVal Value As Font)
            fWatermarkFont = Value
        End Set
    End Property

    Public Property OriginalFileName() As String
        Get
            Return sOriginalFileName
        End Get
        Set(ByVal Value As String)
            sOriginalFileName = Value
        End Set
    End Property

    Public Property WatermarkFileName() As String
        Get
            Return sWatermarkFileName
        End Get
        Set(ByVal Value As String)
            sWatermarkFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Renders the text onto a bitmap sized to fit it, then hands that bitmap to AddWatermark; the
    ''' source image is loaded from disk and disposed once AddWatermark has copied it.
    ''' </summary>
    Private Function PerformTextWatermark(ByVal OriginalImageFileName As String, ByVal WatermarkLabel As String, ByVal WatermarkFont As Font, ByVal Location As ImageWatermarkingUtilities.WatermarkLocation) As Bitmap
        ' helper function to only produce text watermarks

        Dim bmpOriginalBitmap As New Bitmap(OriginalImageFileName)
        ' This 1x1 surface exists only to obtain a Graphics for MeasureString before the real size
        ' is known.
        Dim bmpWatermarkTemp As New Bitmap(1, 1)
        Dim gdGraphicsDevice As Graphics = System.Drawing.Graphics.FromImage(bmpWatermarkTemp)

        ' The size comes from the WatermarkText property, not the WatermarkLabel parameter;
        ' PerformWatermarking passes the same string for both. Ceiling keeps partial pixels, e.g.
        ' a measured width of 120.3 gives 121.
        bmpWatermarkTemp = New Bitmap(CInt(Math.Ceiling(gdGraphicsDevice.MeasureString(WatermarkText, WatermarkFont).Width)), CInt(Math.Ceiling(gdGraphicsDevice.MeasureString(WatermarkText, WatermarkFont).Height)))
        gdGraphicsDevice.Dispose()
        gdGraphicsDevice = Graphics.FromImage(bmpWatermarkTemp)

        ' Single-bit rendering without antialiasing leaves each pixel either fully opaque black or
        ' fully transparent, so AddWatermark's alpha test picks out exactly the glyph pixels.
        gdGraphicsDevice.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
        gdGraphicsDevice.DrawString(WatermarkLabel, WatermarkFont, Brushes.Black, 0, 0)

        Dim bmpWatermarkedBitmap As Bitmap
        bmpWatermarkedBitmap = AddWatermark(bmpOriginalBitmap, bmpWatermarkTemp, Location)

        ' Disposing the loaded bitmap releases the file it was read from; AddWatermark has already
        ' made its own copy.
        bmpOriginalBitmap.Dispose()
        gdGraphicsDevice.Dispose()
        bmpWatermarkTemp.Dispose()

        Return bmpWatermarkedBitmap


    End Function

    ''' <summary>
    ''' Loads both files as bitmaps and passes them to AddWatermark; the watermark image must fit
    ''' within the original or AddWatermark throws.
    ''' </summary>
    Private Function PerformImageWatermark(ByVal OriginalImageFileName As String, ByVal WatermarkImageFileName As String, ByVal Location As ImageWatermarkingUtilities.WatermarkLocation) As Bitmap
        ' helper function to only produce image watermarks

        Dim bmpOriginalBitmap As New Bitmap(OriginalImageFileName)
        Dim bmpWatermarkTemp As New Bitmap(WatermarkImageFileName)

        Dim bmpWatermarkedBitmap As Bitmap
        bmpWatermarkedBitmap = AddWatermark(bmpOriginalBitmap, bmpWatermarkTemp, Location)

        bmpOriginalBitmap.Dispose()
        bmpWatermarkTemp.Dispose()

        Return bmpWatermarkedBitmap


    End Function

    Private Function AddWatermark(ByVal OriginalImage As Bitmap, ByVal WatermarkImage As Bitmap, ByVal Location As ImageWatermarkingUtilities.WatermarkLocation) As Bitmap
        Dim intX, intY, intWidth, intHeight As Integer

        Dim clrNewColor, clrOriginalColor, clrWatermarkPixel As Color
        Dim bmpNewImage As Bitmap
        Dim gdGraphicsDevice As Graphics
        Dim fBrightness As Single
        Dim intWatermarkHeight, intWatermarkWidth As Integer
        Dim bmpWatermarkTempImage As Bitmap
        Dim intPixelX, intPixelY As Integer

        ' A mark larger than the original in either dimension is rejected, which also keeps the
        ' pixel loop below inside the image.
        If WatermarkImage.Width > OriginalImage.Width Or WatermarkImage.Height > OriginalImage.Height Then
            Throw New Exception("The watermark must be smaller than the original image.")
        End If

        ' All changes are made on this copy, so the caller's bitmap is left untouched and can be
        ' disposed afterwards.
        bmpNewImage = New Bitmap(OriginalImage)

        ' A transparent canvas the size of the image; once the watermark is drawn onto it, its
        ' alpha channel marks which pixels to darken.
        bmpWatermarkTempImage = New System.Drawing.Bitmap(bmpNewImage.Width, bmpNewImage.Height)
        gdGraphicsDevice = Graphics.FromImage(bmpWatermarkTempImage)

        '-- figure the position
        '--- initialize the dimensions
        intWatermarkWidth = WatermarkImage.Width
        intWatermarkHeight = WatermarkImage.Height

        '--- calculate the location
        Select Case Location
            Case ImageWatermarkingUtilities.WatermarkLocation.TopLeft
                intX = 0
                intY = 0
            Case ImageWatermarkingUtilities.WatermarkLocation.TopCenter
                ' Centering uses floating division and CInt, which rounds half to even, e.g. width
                ' 500 with a mark 101 wide gives 250 - 50.5 = 199.5, rounded to 200.
                intX = Math.Max(CInt((bmpNewImage.Width / 2) - (intWatermarkWidth / 2)), 0)
                intY = 0
            Case ImageWatermarkingUtilities.WatermarkLocation.TopRight
                intX = Math.Max((bmpNewImage.Width - intWatermarkWidth), 0)
                intY = 0
            Case ImageWatermarkingUtilities.WatermarkLocation.MiddleLeft
                intX = 0
                intY = Math.Max(CInt((bmpNewImage.Height / 2) - (intWatermarkHeight / 2)), 0)
            Case ImageWatermarkingUtilities.WatermarkLocation.MiddleCenter
                intX = Math.Max(CInt((bmpNewImage.Width / 2) - (intWatermarkWidth / 2)), 0)
                intY = Math.Max(CInt((bmpNewImage.Height / 2) - (intWatermarkHeight / 2)), 0)
            Case ImageWatermarkingUtilities.WatermarkLocation.MiddleRight
                intX = Math.Max((bmpNewImage.Width - intWatermarkWidth), 0)
                intY = Math.Max(CInt((bmpNewImage.Height / 2) - (intWatermarkHeight / 2)), 0)
            Case ImageWatermarkingUtilities.WatermarkLocation.BottomLeft
                intX = 0
                intY = Math.Max((bmpNewImage.Height - intWatermarkHeight), 0)
            Case ImageWatermarkingUtilities.WatermarkLocation.BottomCenter
                intX = Math.Max(CInt((bmpNewImage.Width / 2) - (intWatermarkWidth / 2)), 0)
                intY = Math.Max((bmpNewImage.Height - intWatermarkHeight), 0)
            Case ImageWatermarkingUtilities.WatermarkLocation.BottomRight
                intX = Math.Max((bmpNewImage.Width - intWatermarkWidth), 0)
                intY = Math.Max((bmpNewImage.Height - intWatermarkHeight), 0)
        End Select

        '--- adjust for progressive watermarking on tiled watermarks
        intX = Math.Max(intX - 1, 0)
        intY = Math.Max(intY - 1, 0)

        '--- figure the end positions
        intWidth = (intX + intWatermarkWidth - 1)
        intHeight = (intY + intWatermarkHeight - 1)

        '-- draw the transparent watermark
        gdGraphicsDevice.DrawImage(WatermarkImage, intX, intY)
        ' loop through the x coordinates
        For intPixelX = intX To intWidth
            ' and for each x coordinate, processing all y coordinates
            For intPixelY = intY To intHeight
                ' get a watermark color - may leave it alone if alpha 0
                clrWatermarkPixel = bmpWatermarkTempImage.GetPixel(intPixelX, intPixelY)
                ' Only pixels the drawn mark covers are changed; each is scaled by 1 - (1 -
                ' markBrightness) * WatermarkTransparent / 100 and keeps its own alpha, e.g. a
                ' black mark pixel at 40 gives 0.6, turning red 200 into 120, while white mark
                ' pixels leave the original unchanged.
                If clrWatermarkPixel.A > 0 Then
                    ' get corresponding original image color
                    clrOriginalColor = bmpNewImage.GetPixel(intPixelX, intPixelY)

                    ' Lighten the watermark 
                    fBrightness = 1 - ((1 - clrWatermarkPixel.GetBrightness()) * _WatermarkTransparent / 100)

                    ' get the new color
                    clrNewColor = Color.FromArgb(clrOriginalColor.A, CInt(clrOriginalColor.R * fBrightness), CInt(clrOriginalColor.G * fBrightness), CInt(clrOriginalColor.B * fBrightness))
                    ' and commit to the new image
                    bmpNewImage.SetPixel(intPixelX, intPixelY, clrNewColor)
                End If
            Next intPixelY
        Next intPixelX

        ' cleanup 
        WatermarkImage = Nothing
        ' Clearing the ByVal parameters only drops local references; the helpers dispose those
        ' bitmaps themselves.
        OriginalImage = Nothing
        gdGraphicsDevice.Dispose()
        bmpWatermarkTempImage.Dispose()

        ' The caller owns this bitmap and must dispose it.
        Return bmpNewImage

    End Function

    ''' <summary>
    ''' OriginalFileName must be set beforehand, plus WatermarkText and WatermarkFont for text marks
    ''' or WatermarkFileName for image marks; an unset WatermarkLocation defaults to TopLeft.
    ''' </summary>
    Public Function PerformWatermarking() As Bitmap

        Select Case WatermarkType
            Case ImageWatermarkingUtilities.WatermarkType.TextWatermark
                Return PerformTextWatermark(OriginalFileName, WatermarkText, WatermarkFont, WatermarkLocation)
            Case ImageWatermarkingUtilities.WatermarkType.ImageWatermark
                Return PerformImageWatermark(OriginalFileName, WatermarkFileName, WatermarkLocation)
            Case Else
                ' return a generic bitmap. This shouldn't happen,
                ' but just in case, we don't return null.
                Return New Bitmap(1, 1)
        End Select
    End Function

End Class
