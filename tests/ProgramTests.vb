Imports System.IO

''' <summary>
''' The program's jobs as Form1 joins them: start, activation, the picture list and Convert.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartSelectsDefaultsAndAsksForActivation()
        Using h As New Harness
            Assert.Equal("Jpeg", h.Form.ComboBoxConvertFormat.SelectedItem)
            Assert.Equal(New Size(128, 128), h.Form.ImageList1.ImageSize)
            Assert.True(Directory.Exists(h.Form.TextBoxDestinationFolder.Text))
            Assert.True(Harness.Open(Of FormActivate)().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ActivationRefusesAWrongKeyAndStoresDemo()
        Using h As New Harness
            Dim dialog As FormActivate = Harness.Open(Of FormActivate)()
            Dim caption As String = Nothing
            ' The message box is modal, so a timer on this thread reads and closes it.
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot dialog AndAlso f IsNot h.Form)
                                       If box IsNot Nothing Then
                                           caption = box.Text
                                           box.Close()
                                       End If
                                   End Sub
                t.Start()
                dialog.TextBoxLicenseKey.Text = "not a key"
                dialog.ButtonActivate.PerformClick()
            End Using
            Assert.Equal("Error activate application.", caption)
            Assert.True(dialog.Visible)

            dialog.ButtonUseDemo.PerformClick()
            Harness.Pump()
            Assert.Equal("DEMO", PictureConverter.My.Settings.LicenseKey)
            Assert.Null(Harness.Open(Of FormActivate)())
        End Using
    End Sub

    <Fact>
    Public Sub PictureListShowsRemovesResizesAndPreviews()
        Using h As New Harness
            h.Add(h.Picture("a.png", Color.Red), h.Picture("b.png", Color.Blue, 200, 100))
            Assert.Equal({"a.png", "b.png"}, h.Form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            Assert.Equal(2, h.Form.ImageList1.Images.Count)

            h.Form.ListView1.Items(0).Selected = True
            h.Form.ButtonRemove.PerformClick()
            Assert.Equal("b.png", h.Form.ListView1.Items.Cast(Of ListViewItem).Single().Text)

            h.Form.ComboBoxSizeListView.SelectedIndex = 1
            Assert.Equal(New Size(32, 32), h.Form.ImageList1.ImageSize)
            Assert.Equal(1, h.Form.ImageList1.Images.Count)

            h.Form.ListView1.Items(0).Selected = True
            h.Form.ButtonPreviewImage.PerformClick()
            Harness.Pump()
            Dim preview As FormPreview = Harness.Open(Of FormPreview)()
            Assert.True(preview.Visible)
            Assert.Equal(New Size(200, 100), preview.PictureBox1.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWritesEachPictureInTheChosenFormatWithTheDemoStamp()
        Using h As New Harness
            Dim fill As Color = Color.FromArgb(20, 40, 120)
            h.Add(h.Picture("one.png", fill), h.Picture("two.png", fill))
            h.Form.ComboBoxConvertFormat.SelectedItem = "Bmp"
            Dim out As String = h.Convert()

            Assert.Equal({"one.bmp", "two.bmp"}, Directory.GetFiles(out).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
            For Each file As String In Directory.GetFiles(out)
                Using picture As Image = Image.FromFile(file)
                    Assert.Equal(Imaging.ImageFormat.Bmp, picture.RawFormat)
                End Using
                Dim b As Bitmap = Harness.Load(file)
                Assert.Equal(fill.ToArgb(), b.GetPixel(390, 290).ToArgb())
                ' The stamp is drawn in beige from the top-left corner.
                Assert.Contains(Enumerable.Range(0, 40), Function(x) b.GetPixel(x + 5, 25).R > 200)
            Next
        End Using
    End Sub
End Class
