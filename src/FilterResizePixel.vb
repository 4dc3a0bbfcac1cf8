Public Class FilterResizePixel


    ''' <summary>
    ''' Only a clone of the caller's bitmap is read, and it is disposed at the end. A zero nWidth or
    ''' nHeight makes the Bitmap constructor throw.
    ''' </summary>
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

        Dim nPixel As Byte

        b = New Bitmap(nWidth, nHeight, Imaging.PixelFormat.Format32bppArgb)
        Dim bmd2 As Imaging.BitmapData
        Dim nX, nY As Double
        Dim nXFact As Double
        Dim nYFact As Double

        ' This is source pixels per target pixel, so going from 200 wide to 100 gives 2.0.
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

                    ' The largest X2 maps below the source width, so the floored index stays in
                    ' range. A 32bppArgb pixel is stored as blue, green, red, alpha at offsets 0
                    ' to 3.
                    pSrc = CType(Math.Floor(nY), Integer) * srcStr + CType(Math.Floor(nX), Integer) * 4

                    blue = bp(pSrc)
                    g = bp(pSrc + 1)
                    r = bp(pSrc + 2)

                    nPixel = bp(pSrc + 3)

                    p = Y2 * Str + X2 * 4
                    bc(p) = blue
                    bc(p + 1) = g
                    bc(p + 2) = r
                    bc(p + 3) = nPixel

                Next
            Next
            bmSrc.UnlockBits(bmData)
            bmSrc.Dispose()

            Runtime.InteropServices.Marshal.Copy(bc, 0, Scan0, bc.Length)
            b.UnlockBits(bmd2)
            Return b
        Else

            Dim Nymker(0 To 4) As Integer
            Dim Red(0 To 4) As Integer
            Dim Green(0 To 4) As Integer
            Dim BlueArr(0 To 4) As Integer
            Dim X1, X1b As Integer
            Dim Y1, Y1b As Integer
            Dim tR, tB, tG, tNim As Byte
            Dim A, B1 As Double

            For X2 = 0 To b.Width - 1
                For Y2 = 0 To b.Height - 1
                    nX = X2 * nXFact
                    nY = Y2 * nYFact

                    X1 = CType(Math.Floor(nX), Integer)
                    Y1 = CType(Math.Floor(nY), Integer)

                    X1b = X1 + 1
                    ' At the last column or row, the neighbour is clamped to the pixel itself, so
                    ' reads never pass the buffer.
                    If X1b >= bmSrc.Width Then X1b = X1
                    Y1b = Y1 + 1
                    If Y1b >= bmSrc.Height Then Y1b = Y1

                    ' nX = 2.25 takes 0.75 of column 2 and 0.25 of column 3.
                    A = nX - X1
                    B1 = nY - Y1

                    pSrc = Y1 * srcStr + X1 * 4
                    ' Nymker, Red, Green and BlueArr hold byte offsets 0 to 3. Each result goes
                    ' back at the same offset, so the channels keep their positions.
                    Nymker(0) = bp(pSrc)
                    Red(0) = bp(pSrc + 1)
                    Green(0) = bp(pSrc + 2)
                    BlueArr(0) = bp(pSrc + 3)

                    pSrc = Y1 * srcStr + X1b * 4
                    Nymker(1) = bp(pSrc)
                    Red(1) = bp(pSrc + 1)
                    Green(1) = bp(pSrc + 2)
                    BlueArr(1) = bp(pSrc + 3)

                    pSrc = Y1b * srcStr + X1 * 4
                    Nymker(2) = bp(pSrc)
                    Red(2) = bp(pSrc + 1)
                    Green(2) = bp(pSrc + 2)
                    BlueArr(2) = bp(pSrc + 3)

                    pSrc = Y1b * srcStr + X1b * 4
                    Nymker(3) = bp(pSrc)
                    Red(3) = bp(pSrc + 1)
                    Green(3) = bp(pSrc + 2)
                    BlueArr(3) = bp(pSrc + 3)

                    ' Each result is a weighted mean of bytes, so it stays between 0 and 255 when
                    ' converted to Byte.
                    tNim = CType(((1 - A) * Nymker(0) + A * Nymker(1)), Byte)
                    tB = CType(((1 - A) * Nymker(2) + A * Nymker(3)), Byte)
                    tNim = CType(((1 - B1) * tNim + B1 * tB), Byte)

                    tR = CType(((1 - A) * Red(0) + A * Red(1)), Byte)
                    tB = CType(((1 - A) * Red(2) + A * Red(3)), Byte)
                    tR = CType(((1 - B1) * tR + B1 * tB), Byte)

                    tG = CType(((1 - A) * Green(0) + A * Green(1)), Byte)
                    tB = CType(((1 - A) * Green(2) + A * Green(3)), Byte)
                    tG = CType(((1 - B1) * tG + B1 * tB), Byte)

                    ' tB serves as scratch for the lower row in the three blocks above, so this
                    ' block must remain last.
                    tB = CType(((1 - A) * BlueArr(0) + A * BlueArr(1)), Byte)
                    g = CType(((1 - A) * BlueArr(2) + A * BlueArr(3)), Byte)
                    blue = CType(((1 - B1) * tB + B1 * g), Byte)

                    p = Y2 * Str + X2 * 4
                    bc(p) = tNim
                    bc(p + 1) = tR
                    bc(p + 2) = tG
                    bc(p + 3) = blue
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
