Public Class FilterBrightness
    Function Process(ByVal InstImage As Image, ByVal Brightness As Single) As Image

        ' Turns the percentage into an offset of the full range that is added to red, green and
        ' blue. For example, 50 becomes 127.5.
        Brightness = Brightness / 100 * 255

        ' Works on a copy, so the passed image is left unchanged.
        Dim InstFilter As Bitmap = New Bitmap(InstImage)
        Dim ResultData As System.Drawing.Imaging.BitmapData = InstFilter.LockBits(New Rectangle(0, 0, InstFilter.Width, InstFilter.Height), Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim Ergebnis(4 * InstFilter.Width * InstFilter.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(ResultData.Scan0, Ergebnis, 0, Ergebnis.Length)

        ' Format32bppArgb stores blue, green, red and alpha, so alpha, byte 3 of each pixel, is left
        ' as it is. Results are clamped to 0..255.
        For i As Integer = 0 To Ergebnis.Length - 1
            If i Mod 4 <> 3 Then Ergebnis(i) = CByte(Math.Min(Math.Max(Ergebnis(i) + Brightness, 0), 255))
        Next

        Runtime.InteropServices.Marshal.Copy(Ergebnis, 0, ResultData.Scan0, Ergebnis.Length)
        InstFilter.UnlockBits(ResultData)
        Return InstFilter
    End Function
End Class
