Public Class FilterTemperature
    Function Process(ByVal InstImage As Image, ByVal Value As Integer) As Image
        ' Works on a copy, so the passed image is left unchanged.
        Dim InstFilter As Bitmap = New Bitmap(InstImage)
        Dim ResultData As System.Drawing.Imaging.BitmapData = InstFilter.LockBits(New Rectangle(0, 0, InstFilter.Width, InstFilter.Height), Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim Ergebnis(4 * InstFilter.Width * InstFilter.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(ResultData.Scan0, Ergebnis, 0, Ergebnis.Length)

        ' The scale of FilterBrightness, where value / 100 is an offset of the full range: 50 adds
        ' 127.5 to red and takes it from blue, which warms the picture, and -50 cools it.
        Dim Offset As Double = Value / 100 * 255

        ' Format32bppArgb stores blue, green, red and alpha, so blue is byte 0 and red byte 2 of
        ' each pixel. Results are clamped to 0..255.
        For i As Integer = 0 To Ergebnis.Length - 1 Step 4
            Ergebnis(i) = CByte(Math.Min(Math.Max(Ergebnis(i) - Offset, 0), 255))
            Ergebnis(i + 2) = CByte(Math.Min(Math.Max(Ergebnis(i + 2) + Offset, 0), 255))
        Next

        Runtime.InteropServices.Marshal.Copy(Ergebnis, 0, ResultData.Scan0, Ergebnis.Length)
        InstFilter.UnlockBits(ResultData)
        Return InstFilter
    End Function
End Class
