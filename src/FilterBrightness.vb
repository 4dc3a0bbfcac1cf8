Public Class FilterBrightness
    Function Process(ByVal InstImage As Image, ByVal Brightness As Single) As Image

        ' Turns the percentage into a color-matrix offset that is added to red, green and blue.
        ' For example, 50 becomes 0.5.
        Brightness /= 100
        Dim Grafik As Graphics = Graphics.FromImage(InstImage)
        Dim Rec As New Rectangle(0, 0, InstImage.Width, InstImage.Height)
        Grafik.DrawImage(InstImage, Rec)

        Dim Matrix As Imaging.ColorMatrix
        Dim ColorMatrix As Single()() = { _
            New Single() {1, 0, 0, 0, 0}, _
            New Single() {0, 1, 0, 0, 0}, _
            New Single() {0, 0, 1, 0, 0}, _
            New Single() {0, 0, 0, 1, 0}, _
            New Single() {Brightness, Brightness, Brightness, 0, 1} _
        }
        Matrix = New Imaging.ColorMatrix(ColorMatrix)

        Dim Attributes As New System.Drawing.Imaging.ImageAttributes
        Attributes.SetColorMatrix(Matrix, System.Drawing.Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)

        ' Redraws the image onto itself through the matrix, so the passed image itself is changed
        ' and returned.
        Grafik.DrawImage(InstImage, Rec, 0, 0, InstImage.Width, InstImage.Height, GraphicsUnit.Pixel, Attributes)

        Return InstImage
    End Function
End Class
