Public Class FilterGaussianBlur

    ''' <summary>
    ''' Returns a new bitmap and never writes to the input image. The radius must stay between 1 and
    ''' 12: from 13 the centre weight, 10,400,600, times 255 exceeds the Integer range in w * a.
    ''' </summary>
    Public Function Process(InstImage As Image, radius As Integer) As Image

        Dim b As New Bitmap(InstImage)

        If radius < 1 Then Throw New ArgumentOutOfRangeException("radius", "The radius must be greater than or equal to 1")
        ' generate the Gaussian kernel
        Dim size As Integer = radius * 2 + 1
        ' The weights are row 2*radius of Pascal's triangle, so radius 2 gives 1,4,6,4,1. Each
        ' step multiplies by (size - i) / i, and the result is a whole number.
        Dim weights(size - 1) As Integer
        weights(0) = 1
        For i As Integer = 1 To weights.Length - 1
            'from Pascal's Triangle
            weights(i) = CInt(weights(i - 1) * ((size - i) / i))
        Next

        ' Rows in 32bpp need no padding, so the locked data is one block of Width*Height Integers,
        ' with alpha in the high byte.
        Dim bd As Imaging.BitmapData = b.LockBits(New Rectangle(New Point(), b.Size), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)

        ' get the pixels from the bitmap
        Dim inPixels(b.Width * b.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(bd.Scan0, inPixels, 0, inPixels.Length)

        'multiply the color components by the alpha component
        PreMultiply(inPixels)

        ' apply the blur twice, once vertically and once horizontally
        Dim outPixels(inPixels.Length - 1) As Integer
        ' The first pass blurs rows and stores them transposed. The second pass blurs the former
        ' columns and transposes back, so the result ends in inPixels in its original orientation.
        ConvolveAndTranspose(inPixels, outPixels, b.Width, b.Height, weights, radius)
        ConvolveAndTranspose(outPixels, inPixels, b.Height, b.Width, weights, radius)

        'divide the color components by the alpha component
        UnPremultiply(inPixels)

        ' put the pixels back into the bitmap
        Runtime.InteropServices.Marshal.Copy(inPixels, 0, bd.Scan0, outPixels.Length)
        b.UnlockBits(bd)


        Return b
    End Function


    Private Sub ConvolveAndTranspose(inPixels() As Integer, outPixels() As Integer, width As Integer, height As Integer, weights() As Integer, radius As Integer)

        Dim totalWeight As Integer

        ' the weights don't sum to one, so add them up
        For i As Integer = 0 To weights.Length - 1
            ' The total is 2^(2*radius), which is 16 for radius 2.
            totalWeight += weights(i)
        Next

        For y As Integer = 0 To height - 1
            Dim index As Integer = y * width
            For x As Integer = 0 To width - 1

                'each color result is the dot product of the color channels and the weight
                Dim sumA As Long = 0
                Dim sumR As Long = 0
                Dim sumG As Long = 0
                Dim sumB As Long = 0
                ' The weight of the taps inside the row, so a pixel near the edge keeps its level.
                Dim weight As Integer = totalWeight

                For i As Integer = -radius To radius

                    ' handle the edge pixel
                    Dim pixelIndex As Integer = x + i
                    ' Taps outside the row are skipped and their weight is taken from the total.
                    ' At x = 0 with radius 2, the sum is divided by 11 of the 16 parts.
                    If Not (pixelIndex < 0 OrElse pixelIndex >= width) Then

                        ' get the pixel and the weight
                        Dim argb As Integer = inPixels(pixelIndex + index)
                        Dim w As Integer = weights(i + radius)

                        ' extract the components and add them to the total
                        Dim a As Integer = (argb >> 24) And &HFF
                        Dim r As Integer = (argb >> 16) And &HFF
                        Dim g As Integer = (argb >> 8) And &HFF
                        Dim b As Integer = argb And &HFF
                        sumA += w * a
                        sumR += w * r
                        sumG += w * g
                        sumB += w * b
                    Else
                        weight -= weights(i + radius)
                    End If
                Next

                'copy the resulting color and set as outPixel
                outPixels(x * height + y) = CInt(sumA \ weight) << 24 Or CInt(sumR \ weight) << 16 Or CInt(sumG \ weight) << 8 Or CInt(sumB \ weight)

            Next x
        Next y
    End Sub


    'The actual blur might be more correct with gamma corrected color values, but it is way too slow
    Private Sub PreMultiply(pixels() As Integer)

        For i As Integer = 0 To pixels.Length - 1
            Dim c As Integer = pixels(i)
            Dim a As Integer = (c >> 24) And &HFF
            Dim r As Integer = (c >> 16) And &HFF
            Dim g As Integer = (c >> 8) And &HFF
            Dim b As Integer = c And &HFF
            r = r * a \ 255
            g = g * a \ 255
            b = b * a \ 255
            pixels(i) = a << 24 Or r << 16 Or g << 8 Or b
        Next
    End Sub

    Private Sub UnPremultiply(pixels() As Integer)

        For i As Integer = 0 To pixels.Length - 1
            Dim c As Integer = pixels(i)
            Dim a As Integer = (c >> 24) And &HFF
            Dim r As Integer = (c >> 16) And &HFF
            Dim g As Integer = (c >> 8) And &HFF
            Dim b As Integer = c And &HFF
            ' Premultiplied channels never exceed alpha, so r*255\a stays at or below 255. Alpha 0
            ' is skipped to avoid dividing by zero. The round trip loses precision: 200 at alpha
            ' 128 becomes 100, then 199.
            If a <> 0 AndAlso a <> 255 Then
                r = (r * 255) \ a
                g = (g * 255) \ a
                b = (b * 255) \ a
                pixels(i) = a << 24 Or r << 16 Or g << 8 Or b
            End If
        Next i
    End Sub


End Class
