''' <summary>
''' Scales an image by a whole-number percentage into a new 24bpp RGB bitmap, drawn with
''' high-quality bicubic interpolation. Each side is truncated, so 50 percent of a 101 by 60 image
''' gives 50 by 30. The source resolution is copied only when both values are positive.
''' </summary>
Public Class FilterResizePercent


    Public Function Process(InstImage As Image, PercentResize As Integer) As Image
        Dim fPerCent As Single = PercentResize / 100.0F
        Dim wid As Integer, hgt As Integer
        wid = InstImage.Width
        hgt = InstImage.Height
        Dim wid2 As Integer
        Dim hgt2 As Integer
        wid2 = CInt(Math.Truncate(wid * fPerCent))
        hgt2 = CInt(Math.Truncate(hgt * fPerCent))
        Dim newBM As New Bitmap(wid2, hgt2, Imaging.PixelFormat.Format24bppRgb)

        ' A picture made in memory may report no resolution, which SetResolution refuses.
        If InstImage.HorizontalResolution > 0 AndAlso InstImage.VerticalResolution > 0 Then newBM.SetResolution(InstImage.HorizontalResolution, InstImage.VerticalResolution)
        Dim G2 As Graphics = Graphics.FromImage(newBM)
        G2.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        G2.DrawImage(InstImage, New Rectangle(0, 0, wid2, hgt2), New Rectangle(0, 0, wid, hgt), GraphicsUnit.Pixel)
        G2.Dispose()
        Return newBM
    End Function

End Class
