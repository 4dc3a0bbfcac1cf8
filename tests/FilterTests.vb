''' <summary>
''' The rules the filters rest on, where a fault would not show in an ordinary picture.
''' </summary>
Public Class FilterTests

    Private Shared Function Filled(width As Integer, height As Integer, fill As Color) As Bitmap
        Dim b As New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(fill)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub ContrastClampsAtBlackAndWhite()
        Dim b As Bitmap = Filled(2, 1, Color.FromArgb(20, 128, 235))
        Dim c As Color = New FilterContrast().Process(b, 100).GetPixel(0, 0)
        Assert.Equal(Color.FromArgb(255, 0, 130, 255), c)
    End Sub

    <Fact>
    Public Sub BlurWeighsByPascalsRowKeepsTheLevelAtTheEdgeAndRefusesRadiusBelowOne()
        ' One white column in black: radius 2 spreads it as 1, 4, 6, 4, 1 sixteenths.
        Dim stripe As Bitmap = Filled(9, 9, Color.Black)
        For y As Integer = 0 To 8
            stripe.SetPixel(4, y, Color.White)
        Next
        Dim blurred As Bitmap = New FilterGaussianBlur().Process(stripe, 2)
        Assert.Equal({0, 15, 63, 95, 63, 15, 0}, Enumerable.Range(1, 7).Select(Function(x) CInt(blurred.GetPixel(x, 4).R)))

        ' Taps past the edge are dropped with their weight, so an even picture stays opaque white.
        Dim edges As Bitmap = New FilterGaussianBlur().Process(Filled(5, 5, Color.White), 1)
        Assert.Equal(Color.White.ToArgb(), edges.GetPixel(0, 2).ToArgb())
        Assert.Equal(Color.White.ToArgb(), edges.GetPixel(0, 0).ToArgb())

        Assert.Throws(Of ArgumentOutOfRangeException)(Function() New FilterGaussianBlur().Process(stripe, 0))
    End Sub

    <Fact>
    Public Sub ResizesTruncatePercentAndKeepChannelsInPlace()
        ' A bitmap made in memory has no resolution under libgdiplus, and the resize copies it.
        Dim wide As New Bitmap(641, 11)
        wide.SetResolution(96, 96)
        Assert.Equal(New Size(320, 5), New FilterResizePercent().Process(wide, 50).Size)

        Dim source As Bitmap = Filled(4, 4, Color.FromArgb(200, 10, 80, 160))
        Dim resized As Bitmap = New FilterResizePixel().Process(source, 7, 3, True)
        Assert.Equal(New Size(7, 3), resized.Size)
        Assert.Equal(source.GetPixel(0, 0), resized.GetPixel(3, 1))
    End Sub
End Class
