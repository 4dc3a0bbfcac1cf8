''' <summary>
''' Raises or lowers the contrast of a copy of the image by moving each red, green and blue byte
''' away from or toward mid grey, then clamping to 0..255. The bytes are copied out of the locked
''' bitmap, changed in an array and copied back before unlocking.
''' </summary>
Public Class FilterContrast
    Function Process(ByVal InstImage As Image, ByVal Value As Integer) As Bitmap
        Dim InstFilter As Bitmap = New Bitmap(InstImage)
        With InstFilter
            Dim ResultData As System.Drawing.Imaging.BitmapData = .LockBits(New Rectangle(0, 0, InstFilter.Width, InstFilter.Height), Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

            Dim Iptr As IntPtr = ResultData.Scan0()

            ' Four bytes per pixel, so the array holds the whole image.
            Dim Ergebnis(4 * InstFilter.Width * InstFilter.Height - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(Iptr, Ergebnis, 0, Ergebnis.Length)

            Dim Temp As Double
            ' Value 50 gives ((50 + 100) / 100)^2 = 2.25. Value -100 gives 0, which turns every
            ' colour byte into mid grey.
            Dim Contrast As Double = Value + 100

            Contrast /= 100

            ' Value 0 gives a factor of 1, which leaves every byte unchanged.
            Contrast = Math.Pow(Contrast, 2)

            For i As Integer = 0 To Ergebnis.Length - 1
                ' Byte 3 of each pixel is alpha, which keeps its value.
                If i Mod 4 = 3 Then Continue For

                ' Maps the byte to 0..1, centres it on 0.5 and scales it. For example, 200 with
                ' Contrast 2.25 becomes about 290.5, which is then clamped to 255.
                Temp = Ergebnis(i) / 255
                Temp -= 0.5
                Temp *= Contrast
                Temp += 0.5
                Temp *= 255

                If Temp < 0 Then

                    Temp = 0

                ElseIf Temp > 255 Then

                    Temp = 255

                End If

                Ergebnis(i) = Convert.ToByte(Temp)
            Next

            ' The changed bytes must be copied back before UnlockBits so that they end up in the
            ' returned bitmap.
            Runtime.InteropServices.Marshal.Copy(Ergebnis, 0, Iptr, Ergebnis.Length)

            InstFilter.UnlockBits(ResultData)
        End With
        Return InstFilter
    End Function
End Class
