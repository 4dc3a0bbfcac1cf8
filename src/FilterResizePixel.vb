''' <summary>
''' Resizes a bitmap to nWidth by nHeight pixels into a new 32bpp ARGB bitmap, leaving the argument
''' untouched. A clone is locked and copied into a byte array, each target pixel is computed from
''' it, and the result array is copied back before unlocking. Each target coordinate maps back by
''' source size over target size and takes the floored source pixel. With bBilinear, that pixel is
''' blended with its right, lower and diagonal neighbours, reusing the last column or row at the
''' edge: scaling a 4-wide source to 8, target x 3 maps to 1.5, weighting columns 1 and 2 by 0.5
''' each.
''' </summary>
Public Class FilterResizePixel


    Public Function Process(b As Bitmap, nWidth As Integer, nHeight As Integer, bBilinear As Boolean) As Bitmap

        Dim bmData As Imaging.BitmapData
        Dim bmSrc As Bitmap = CType(b.Clone(), Bitmap)
        Dim Str As Integer
        Dim Scan0 As IntPtr
        Dim pSrc As Integer
        Dim bp() As Byte  'link to source pixels
        Dim bc() As Byte  'link to target pixels
        Dim p As Integer
        Dim srcStr As Integer
        Dim srcScan0 As IntPtr

        Dim nAlpha As Byte

        b = New Bitmap(nWidth, nHeight, Imaging.PixelFormat.Format32bppArgb)
        Dim bmd2 As Imaging.BitmapData
        Dim nX, nY As Double
        Dim nXFact As Double
        Dim nYFact As Double

        nXFact = bmSrc.Width / nWidth
        nYFact = bmSrc.Height / nHeight

        bmData = bmSrc.LockBits(New Rectangle(0, 0, bmSrc.Width, bmSrc.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        srcScan0 = bmData.Scan0
        srcStr = bmData.Stride
        ReDim bp(0 To (srcStr * bmSrc.Height) - 1)
        Runtime.InteropServices.Marshal.Copy(srcScan0, bp, 0, bp.Length)

        bmd2 = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format32bppArgb)
        Scan0 = bmd2.Scan0
        Str = bmd2.Stride
        ReDim bc(0 To (Str * b.Height) - 1)
        Runtime.InteropServices.Marshal.Copy(Scan0, bc, 0, bc.Length)

        Dim X2, Y2 As Integer
        Dim r, g, blue As Byte

        If Not bBilinear Then

            For X2 = 0 To b.Width - 1
                For Y2 = 0 To b.Height - 1
                    nX = X2 * nXFact
                    nY = Y2 * nYFact

                    pSrc = CType(Math.Floor(nY), Integer) * srcStr + CType(Math.Floor(nX), Integer) * 4

                    blue = bp(pSrc)
                    g = bp(pSrc + 1)
                    r = bp(pSrc + 2)

                    nAlpha = bp(pSrc + 3)

                    p = Y2 * Str + X2 * 4
                    bc(p) = blue
                    bc(p + 1) = g
                    bc(p + 2) = r
                    bc(p + 3) = nAlpha

                Next
            Next
            bmSrc.UnlockBits(bmData)
            bmSrc.Dispose()

            Runtime.InteropServices.Marshal.Copy(bc, 0, Scan0, bc.Length)
            b.UnlockBits(bmd2)
            Return b
        Else

            Dim BlueArr(0 To 4) As Integer
            Dim GreenArr(0 To 4) As Integer
            Dim RedArr(0 To 4) As Integer
            Dim AlphaArr(0 To 4) As Integer
            Dim X1, X1b As Integer
            Dim Y1, Y1b As Integer
            Dim tRed, tLower, tGreen, tBlue, tAlpha As Byte
            Dim A, B1 As Double

            For X2 = 0 To b.Width - 1
                For Y2 = 0 To b.Height - 1
                    nX = X2 * nXFact
                    nY = Y2 * nYFact

                    X1 = CType(Math.Floor(nX), Integer)
                    Y1 = CType(Math.Floor(nY), Integer)

                    X1b = X1 + 1
                    If X1b >= bmSrc.Width Then X1b = X1
                    Y1b = Y1 + 1
                    If Y1b >= bmSrc.Height Then Y1b = Y1

                    A = nX - X1
                    B1 = nY - Y1

                    pSrc = Y1 * srcStr + X1 * 4
                    ' BlueArr, GreenArr, RedArr and AlphaArr hold byte offsets 0 to 3. Each result
                    ' goes back at the same offset, so the channels keep their positions.
                    BlueArr(0) = bp(pSrc)
                    GreenArr(0) = bp(pSrc + 1)
                    RedArr(0) = bp(pSrc + 2)
                    AlphaArr(0) = bp(pSrc + 3)

                    pSrc = Y1 * srcStr + X1b * 4
                    BlueArr(1) = bp(pSrc)
                    GreenArr(1) = bp(pSrc + 1)
                    RedArr(1) = bp(pSrc + 2)
                    AlphaArr(1) = bp(pSrc + 3)

                    pSrc = Y1b * srcStr + X1 * 4
                    BlueArr(2) = bp(pSrc)
                    GreenArr(2) = bp(pSrc + 1)
                    RedArr(2) = bp(pSrc + 2)
                    AlphaArr(2) = bp(pSrc + 3)

                    pSrc = Y1b * srcStr + X1b * 4
                    BlueArr(3) = bp(pSrc)
                    GreenArr(3) = bp(pSrc + 1)
                    RedArr(3) = bp(pSrc + 2)
                    AlphaArr(3) = bp(pSrc + 3)

                    tBlue = CType(((1 - A) * BlueArr(0) + A * BlueArr(1)), Byte)
                    tLower = CType(((1 - A) * BlueArr(2) + A * BlueArr(3)), Byte)
                    tBlue = CType(((1 - B1) * tBlue + B1 * tLower), Byte)

                    tGreen = CType(((1 - A) * GreenArr(0) + A * GreenArr(1)), Byte)
                    tLower = CType(((1 - A) * GreenArr(2) + A * GreenArr(3)), Byte)
                    tGreen = CType(((1 - B1) * tGreen + B1 * tLower), Byte)

                    tRed = CType(((1 - A) * RedArr(0) + A * RedArr(1)), Byte)
                    tLower = CType(((1 - A) * RedArr(2) + A * RedArr(3)), Byte)
                    tRed = CType(((1 - B1) * tRed + B1 * tLower), Byte)

                    tAlpha = CType(((1 - A) * AlphaArr(0) + A * AlphaArr(1)), Byte)
                    tLower = CType(((1 - A) * AlphaArr(2) + A * AlphaArr(3)), Byte)
                    tAlpha = CType(((1 - B1) * tAlpha + B1 * tLower), Byte)

                    p = Y2 * Str + X2 * 4
                    bc(p) = tBlue
                    bc(p + 1) = tGreen
                    bc(p + 2) = tRed
                    bc(p + 3) = tAlpha
                Next
            Next
            bmSrc.UnlockBits(bmData)
            bmSrc.Dispose()

            Runtime.InteropServices.Marshal.Copy(bc, 0, Scan0, bc.Length)
            b.UnlockBits(bmd2)
            Return b
        End If
    End Function


End Class
