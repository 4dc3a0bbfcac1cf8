''' <summary>
''' Resize and corrections typed into Form1's boxes, checked on the file Convert writes.
''' </summary>
Public Class CorrectionTests

    Private Shared ReadOnly Grey As Color = Color.FromArgb(100, 100, 100)

    <Fact>
    Public Sub PercentTypedInItsBoxResizesTheOutput()
        Using h As New Harness
            h.Form.TextBoxResizeProcents.Text = "50"
            Assert.Equal(New Size(200, 150), h.ConvertOne(h.Picture("p.png", Grey)).Size)
            ' A corrected picture is made in memory and reports no resolution.
            h.Form.TextBoxContrast.Text = "20"
            Assert.Equal(New Size(200, 150), h.ConvertOne(h.Picture("corrected.png", Grey)).Size)
        End Using
    End Sub

    <Fact>
    Public Sub PixelSizeResizesTheOutput()
        Using h As New Harness
            h.Form.RadioButtonResizeInPixels.Checked = True
            h.Form.TextBoxResizePixelsWidth.Text = "120"
            h.Form.TextBoxResizePixelsHeight.Text = "90"
            Assert.Equal(New Size(120, 90), h.ConvertOne(h.Picture("p.png", Grey)).Size)
        End Using
    End Sub

    <Fact>
    Public Sub TypedBrightnessLightensAndDarkensTheOutput()
        Using h As New Harness
            h.Form.TextBoxBrightness.Text = "50"
            ' 50 adds half of full scale: 100 + 127.5.
            Assert.InRange(h.ConvertOne(h.Picture("light.png", Grey)).GetPixel(390, 290).R, 225, 230)
            ' -40 takes 102 away: grey 100 is clamped to 0 and grey 200 becomes 98.
            h.Form.TextBoxBrightness.Text = "-40"
            Dim dark As Bitmap = h.ConvertOne(h.Picture("dark.png", Grey, right:=Color.FromArgb(200, 200, 200)))
            Assert.Equal(Color.FromArgb(0, 0, 0).ToArgb(), dark.GetPixel(100, 290).ToArgb())
            Assert.Equal(Color.FromArgb(98, 98, 98).ToArgb(), dark.GetPixel(390, 290).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TypedContrastSpreadsTheOutput()
        Using h As New Harness
            h.Form.TextBoxContrast.Text = "50"
            ' 50 scales the distance from mid grey by 2.25: 100 becomes 66.
            Assert.InRange(h.ConvertOne(h.Picture("p.png", Grey)).GetPixel(390, 290).R, 65, 67)
            ' -50 scales it by 0.25 and leaves the picture opaque: 100 becomes 121.
            h.Form.TextBoxContrast.Text = "-50"
            Assert.Equal(Color.FromArgb(121, 121, 121).ToArgb(), h.ConvertOne(h.Picture("flat.png", Grey)).GetPixel(390, 290).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TemperatureWarmsAndCoolsTheOutput()
        Using h As New Harness
            h.Form.TextBoxTemperature.Text = "60"
            Dim warm As Color = h.ConvertOne(h.Picture("warm.png", Grey)).GetPixel(390, 290)
            h.Form.TextBoxTemperature.Text = "-60"
            Dim cool As Color = h.ConvertOne(h.Picture("cool.png", Grey)).GetPixel(390, 290)

            Assert.True(warm.R > 240 AndAlso warm.G = 100 AndAlso warm.B = 0, warm.ToString())
            Assert.True(cool.R = 0 AndAlso cool.G = 100 AndAlso cool.B > 240, cool.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub TypedBlurSoftensAnEdgeInTheOutput()
        Using h As New Harness
            h.Form.TextBoxBlur.Text = "50"
            Dim b As Bitmap = h.ConvertOne(h.Picture("p.png", Color.Black, right:=Color.White))
            ' The edge lies between columns 199 and 200; radius 5 mixes both sides.
            Assert.InRange(b.GetPixel(199, 290).R, 60, 127)
            Assert.InRange(b.GetPixel(200, 290).R, 128, 195)
            Assert.Equal(0, b.GetPixel(150, 290).R)
            ' Near the border only the taps inside count, so the white corner stays opaque white.
            Assert.Equal(Color.White.ToArgb(), b.GetPixel(399, 299).ToArgb())
        End Using
    End Sub
End Class
