''' <summary>
''' Image and text watermarks through Convert, and the rules ImageWatermarkWorker rests on.
''' </summary>
Public Class WatermarkTests

    Private Shared ReadOnly Light As Color = Color.FromArgb(200, 200, 200)

    ''' <summary>
    ''' The smallest rectangle holding every pixel darker than the light fill.
    ''' </summary>
    Private Shared Function Darkened(b As Bitmap) As Rectangle
        Dim left As Integer = b.Width, top As Integer = b.Height, right As Integer = -1, bottom As Integer = -1
        For x As Integer = 0 To b.Width - 1
            For y As Integer = 0 To b.Height - 1
                If b.GetPixel(x, y).R < Light.R Then
                    left = Math.Min(left, x) : top = Math.Min(top, y)
                    right = Math.Max(right, x) : bottom = Math.Max(bottom, y)
                End If
            Next
        Next
        Return Rectangle.FromLTRB(left, top, right + 1, bottom + 1)
    End Function

    Private Shared Function Watermark(h As Harness, location As Integer, transparent As Integer, Optional mark As String = "mark.png") As Bitmap
        Dim worker As New ImageWatermarkWorker With {
            .WatermarkType = ImageWatermarkingUtilities.WatermarkType.ImageWatermark,
            .OriginalFileName = h.Picture("picture.png", Light, 100, 80),
            .WatermarkFileName = h.Picture(mark, Color.Black, 10, 8),
            .WatermarkLocation = location,
            .WatermarkTransparent = transparent}
        Return worker.PerformWatermarking()
    End Function

    <Fact>
    Public Sub ImageWatermarkDarkensTheCoveredPixelsByItsTransparency()
        Using h As New Harness
            h.SetField("WatermarkImage", h.Picture("mark.png", Color.Black, 50, 40))
            h.Form.ComboBoxWatermarkPosition.SelectedIndex = 8
            h.Form.NumericUpDownTransparent.Value = 50
            Dim b As Bitmap = h.ConvertOne(h.Picture("p.png", Light))

            ' BottomRight starts one pixel up and left of its anchor, at 349, 259.
            Assert.Equal(New Rectangle(349, 259, 50, 40), Darkened(b))
            Assert.Equal(100, b.GetPixel(370, 280).R)
            Assert.Equal(Light, b.GetPixel(200, 150))
        End Using
    End Sub

    <Fact>
    Public Sub TextTypedAfterChoosingTextModeIsDrawn()
        Using h As New Harness
            h.Form.RadioButton2.Checked = True
            h.Form.TextBoxWatermarkText.Text = "Holiday 2026"
            h.Form.ComboBoxWatermarkPosition.SelectedIndex = 8
            h.Form.NumericUpDownTransparent.Value = 100
            Dim b As Bitmap = h.ConvertOne(h.Picture("p.png", Light))

            Dim width As Integer
            Using g As Graphics = Graphics.FromImage(b)
                width = CInt(Math.Ceiling(g.MeasureString("Holiday 2026", h.Form.FontDialogWatermarkFont.Font).Width))
            End Using
            Dim text As Rectangle = Darkened(b)
            Assert.False(text.IsEmpty)
            Assert.InRange(text.Left, 400 - width - 1, 399)
        End Using
    End Sub

    <Fact>
    Public Sub EachPositionStartsInsideOnePixelUpAndLeftOfItsAnchor()
        Using h As New Harness
            ' 100 x 80 picture, 10 x 8 mark: left 0, 45 or 90, top 0, 36 or 72, less one where there is room.
            Dim starts As Point() = {New Point(0, 0), New Point(44, 0), New Point(89, 0),
                                     New Point(0, 35), New Point(44, 35), New Point(89, 35),
                                     New Point(0, 71), New Point(44, 71), New Point(89, 71)}
            For location As Integer = 0 To 8
                Assert.Equal(New Rectangle(starts(location), New Size(10, 8)), Darkened(Watermark(h, location, 100)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TransparencyIsClampedToZeroToHundred()
        Using h As New Harness
            Assert.Equal(Color.FromArgb(0, 0, 0), Color.FromArgb(Watermark(h, 0, 150).GetPixel(5, 4).ToArgb()))
            Assert.Equal(Light, Color.FromArgb(Watermark(h, 0, -20).GetPixel(5, 4).ToArgb()))
        End Using
    End Sub

    <Fact>
    Public Sub WatermarkLargerThanThePictureIsRefused()
        Using h As New Harness
            Dim worker As New ImageWatermarkWorker With {
                .WatermarkType = ImageWatermarkingUtilities.WatermarkType.ImageWatermark,
                .OriginalFileName = h.Picture("picture.png", Light, 10, 80),
                .WatermarkFileName = h.Picture("mark.png", Color.Black, 11, 8)}
            Assert.Equal("The watermark must be smaller than the original image.", Assert.ThrowsAny(Of Exception)(Function() worker.PerformWatermarking()).Message)
        End Using
    End Sub
End Class
