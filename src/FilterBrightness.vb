Public Class FilterBrightness
    Function Process(ByVal InstImage As Image, ByVal Brightness As Single) As Image

        ' Turns the percentage into an offset of the full range that is added to red, green and
        ' blue. For example, 50 becomes 127.5.
        Brightness = Brightness / 100 * 255
        Return AddToChannels(InstImage, Brightness, Brightness, Brightness)
    End Function

    ''' <summary>
    ''' Adds the offsets to blue, green and red of a copy, so the passed image is left unchanged.
    ''' Results are clamped to 0..255, and alpha is left as it is.
    ''' </summary>
    Shared Function AddToChannels(ByVal InstImage As Image, ByVal Blue As Double, ByVal Green As Double, ByVal Red As Double) As Bitmap
        Dim InstFilter As Bitmap = New Bitmap(InstImage)
        Dim ResultData As System.Drawing.Imaging.BitmapData = InstFilter.LockBits(New Rectangle(0, 0, InstFilter.Width, InstFilter.Height), Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim Ergebnis(4 * InstFilter.Width * InstFilter.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(ResultData.Scan0, Ergebnis, 0, Ergebnis.Length)

        ' Format32bppArgb stores blue, green, red and alpha, so blue is byte 0, green byte 1, red
        ' byte 2 and alpha byte 3 of each pixel.
        Dim Offsets As Double() = {Blue, Green, Red}
        For i As Integer = 0 To Ergebnis.Length - 1
            If i Mod 4 <> 3 Then Ergebnis(i) = CByte(Math.Min(Math.Max(Ergebnis(i) + Offsets(i Mod 4), 0), 255))
        Next

        Runtime.InteropServices.Marshal.Copy(Ergebnis, 0, ResultData.Scan0, Ergebnis.Length)
        InstFilter.UnlockBits(ResultData)
        Return InstFilter
    End Function
End Class
