Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Main window. Source files and settings are kept in fields, which the background worker reads
''' when converting.
''' </summary>
Public Class Form1
    Dim ListOfFiles As New List(Of String)
    Dim SelectedImageFormat As String = "Jpeg"
    Dim FilterBrightnessValue As Integer
    Dim FilterContrastValue As Integer
    Dim FilterTemperatureValue As Integer
    Dim FilterBlurValue As Integer

    ''' <summary>
    ''' True selects the image watermark and False the text watermark.
    ''' </summary>
    Dim WatermarkType As Boolean = True
    Dim WatermarkImage As String = ""
    Dim WatermarkText As String
    Dim WatermarkFont As Font
    ''' <summary>
    ''' This is an index into ComboBoxWatermarkPosition, from 0 for TopLeft to 8 for BottomRight.
    ''' </summary>
    Dim WatermarkPosition As Integer = 0
    Dim WatermarkTransparent As Integer = 25

    ''' <summary>
    ''' True selects resizing in percent and False resizing in pixels.
    ''' </summary>
    Dim ResizeType As Boolean = True
    Dim ResizePercent As Integer = 100
    Dim ResizeWidth As Integer = 1200
    Dim ResizeHeight As Integer = 900

    Private Sub UpdateImageView()
        ImageList1.Images.Clear()
        ListView1.Items.Clear()
        For Each picture As String In ListOfFiles
            ' Both the thumbnail key and the item text are the bare file name, not the full path.
            ' Remove and Preview match on it.
            ImageList1.Images.Add(My.Computer.FileSystem.GetName(picture), Image.FromFile(picture))
            ListView1.Items.Add(My.Computer.FileSystem.GetName(picture), My.Computer.FileSystem.GetName(picture))
        Next
    End Sub
#Region "Form Control"

    Private Sub ButtonSelectWorkDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectWorkDirectory.Click
        If FolderBrowserDialogSelectDestinationFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBoxDestinationFolder.Text = FolderBrowserDialogSelectDestinationFolder.SelectedPath
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The activation form is shown without blocking, so the main form finishes loading either
        ' way.
        If Not CheckLicenseKey.IsCorrectLicenseKey(My.Settings.LicenseKey) Then
            FormActivate.Show()
        End If

        TextBoxDestinationFolder.Text = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        ' Index 5 is Jpeg, matching the default of SelectedImageFormat. Index 3 is 128 x 128, the
        ' ImageList's designer size.
        ComboBoxConvertFormat.SelectedIndex = 5
        ComboBoxSizeListView.SelectedIndex = 3
        ComboBoxWatermarkPosition.SelectedIndex = 0
    End Sub

    Private Sub LinkLabelOpenDestinationFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelOpenDestinationFolder.LinkClicked
        Try
            ' Opens the destination folder in the shell; any failure is ignored.
            System.Diagnostics.Process.Start(TextBoxDestinationFolder.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim DialogResult As DialogResult = OpenFileDialogAdd.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.OK Then
            Dim StringArray As String() = OpenFileDialogAdd.FileNames
            For Each FileName As String In StringArray
                ListOfFiles.Add(FileName)
            Next
            UpdateImageView()
        End If
    End Sub
    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        If ListView1.SelectedIndices.Count > 0 Then
            For Each Item In ListView1.SelectedItems
                For Each File In ListOfFiles
                    If My.Computer.FileSystem.GetName(File) = Item.ImageKey Then
                        ' Exit For is required because removing from ListOfFiles while enumerating
                        ' it would throw on the next step. Matching is by file name alone, so the
                        ' first entry with that name is the one removed.
                        ListOfFiles.Remove(File)
                        Exit For
                    End If
                Next
            Next
        End If
        UpdateImageView()
    End Sub
    Private Sub ComboBoxSizeListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSizeListView.SelectedIndexChanged
        Select Case ComboBoxSizeListView.SelectedIndex
            Case 0
                ListView1.LargeImageList.ImageSize = New Size(16, 16)
            Case 1
                ListView1.LargeImageList.ImageSize = New Size(32, 32)
            Case 2
                ListView1.LargeImageList.ImageSize = New Size(64, 64)
            Case 3
                ListView1.LargeImageList.ImageSize = New Size(128, 128)
            Case 4
                ListView1.LargeImageList.ImageSize = New Size(256, 256)
        End Select
        ' Thumbnails are rebuilt at the new size. This also runs once when Form1_Load sets the
        ' default index.
        UpdateImageView()
    End Sub
    Private Sub ButtonConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvert.Click
        ' RunWorkerAsync throws while the worker is busy, so clicks during a run are ignored.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
#End Region
#Region "Background Worker"
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim File_extension As String
        Dim File_extension_function As Imaging.ImageFormat
        ' These names must match the items of ComboBoxConvertFormat exactly. Any other text falls
        ' back to Png.
        Select Case SelectedImageFormat
            Case "Bmp"
                File_extension_function = Imaging.ImageFormat.Bmp
                File_extension = ".bmp"
            Case "Emf"
                File_extension_function = Imaging.ImageFormat.Emf
                File_extension = ".emf"
            Case "Exif"
                File_extension_function = Imaging.ImageFormat.Exif
                File_extension = ".exif"
            Case "Gif"
                File_extension_function = Imaging.ImageFormat.Gif
                File_extension = ".gif"
            Case "Icon"
                File_extension_function = Imaging.ImageFormat.Icon
                File_extension = ".ico"
            Case "Jpeg"
                File_extension_function = Imaging.ImageFormat.Jpeg
                File_extension = ".jpg"
            Case "Memory Bmp"
                File_extension_function = Imaging.ImageFormat.MemoryBmp
                File_extension = ".mbmp"
            Case "Png"
                File_extension_function = Imaging.ImageFormat.Png
                File_extension = ".png"
            Case "Tiff"
                File_extension_function = Imaging.ImageFormat.Tiff
                File_extension = ".tiff"
            Case "Wmf"
                File_extension_function = Imaging.ImageFormat.Wmf
                File_extension = ".wmf"
            Case Else
                File_extension_function = Imaging.ImageFormat.Png
                File_extension = ".png"
        End Select

        Dim b As Integer = 0
        For Each File As String In ListOfFiles
            b += 1
            ' Progress is reported before the file is processed. For example, the third of four
            ' files reports 75, so the bar shows 100 while the last file is still being converted.
            BackgroundWorker1.ReportProgress(CInt(b / ListOfFiles.Count * 100))

            Dim TempFile As Image = Image.FromFile(File)
            ' Kept so that the source file is released once the picture has been saved.
            Dim SourceImage As Image = TempFile

            ' Temperature, contrast, brightness and blur run in this order, each replacing TempFile
            ' with its result. A zero value skips that filter.
            If Not FilterTemperatureValue = 0 Then
                Dim TempTemperature As New FilterTemperature
                TempFile = TempTemperature.Process(TempFile, FilterTemperatureValue)
            End If

            If Not FilterContrastValue = 0 Then
                Dim TempContrast As New FilterContrast
                TempFile = TempContrast.Process(TempFile, FilterContrastValue)
            End If

            If Not FilterBrightnessValue = 0 Then
                Dim TempBrightness As New FilterBrightness
                TempFile = TempBrightness.Process(TempFile, FilterBrightnessValue)
            End If

            If Not FilterBlurValue = 0 Then
                Dim TempBlur As New FilterGaussianBlur
                TempFile = TempBlur.Process(TempFile, FilterBlurValue)
            End If

            Dim ImageWatermark As New ImageWatermarkWorker
            ImageWatermark.WatermarkLocation = WatermarkPosition
            ImageWatermark.OriginalFileName = File
            ImageWatermark.WatermarkTransparent = WatermarkTransparent
            ' True means image watermark. With no image chosen the picture gets no watermark,
            ' whereas text mode always applies one.
            If WatermarkType Then
                If Not WatermarkImage = "" Then
                    ImageWatermark.WatermarkType = ImageWatermarkingUtilities.WatermarkType.ImageWatermark
                    ImageWatermark.WatermarkFileName = WatermarkImage
                    TempFile = ImageWatermark.PerformWatermarking()
                End If
            Else
                ImageWatermark.WatermarkType = ImageWatermarkingUtilities.WatermarkType.TextWatermark
                ImageWatermark.WatermarkText = WatermarkText
                ImageWatermark.WatermarkFont = WatermarkFont
                TempFile = ImageWatermark.PerformWatermarking()

            End If

            Dim ResizeImagePercent As New FilterResizePercent
            Dim ResizeImagePixel As New FilterResizePixel
            If ResizeType Then
                ' At 100 percent the resize step is skipped.
                If Not ResizePercent = 100 Then TempFile = ResizeImagePercent.Process(TempFile, ResizePercent)
            Else
                ' The pixel resize takes a Bitmap, so the image must be one at this point. Casting
                ' any other Image type throws and ends the run.
                TempFile = ResizeImagePixel.Process(CType(TempFile, Bitmap), ResizeWidth, ResizeHeight, True)
            End If

            ' This runs on every file, after the filters, watermark and resize.
            SetDemoStamp.SetDemoStampToPicture(TempFile)

            ' Only saving is guarded. A file that fails to save is skipped and the loop goes on,
            ' while a failure in loading or filtering ends the whole run.
            Try
                Dim NewFile As String = My.Computer.FileSystem.GetName(File)

                NewFile = Path.GetFileNameWithoutExtension(NewFile) + File_extension
                ' The output keeps only the source base name, e.g. photo.png converted to Jpeg
                ' becomes photo.jpg in the destination folder. Sources with the same base name
                ' from different folders write to the same target, and the later one replaces the
                ' earlier.
                TempFile.Save(Path.Combine(TextBoxDestinationFolder.Text, NewFile), File_extension_function)
            Catch ex As Exception

            End Try
            SourceImage.Dispose()
            TempFile.Dispose()
        Next
    End Sub
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            ProgressBar1.Value = e.ProgressPercentage
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Resets the bar for the next run.
        ProgressBar1.Value = 0
    End Sub
#End Region
#Region "Resize"

    Private Sub TrackBarResizeProcents_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarResizeProcents.Scroll, TrackBarResizeProcents.ValueChanged
        TextBoxResizeProcents.Text = TrackBarResizeProcents.Value
        ResizePercent = TrackBarResizeProcents.Value
    End Sub
    Private Sub TextBoxResizeProcents_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxResizeProcents.TextChanged
        If IsNumeric(TextBoxResizeProcents.Text) Then
            ' The accepted range of 5 to 300 matches the slider's Minimum and Maximum. Anything
            ' outside it, or anything non-numeric, resets both to 100.
            If CDbl(TextBoxResizeProcents.Text) > 300 Or CDbl(TextBoxResizeProcents.Text) < 5 Then
                TextBoxResizeProcents.Text = 100
                TrackBarResizeProcents.Value = 100
            Else
                ' Setting Value raises ValueChanged, which TrackBarResizeProcents_Scroll also
                ' handles, so ResizePercent follows the typed value too.
                TrackBarResizeProcents.Value = CInt(TextBoxResizeProcents.Text)
            End If
        Else
            TextBoxResizeProcents.Text = 100
            TrackBarResizeProcents.Value = 100
        End If
    End Sub

    Private Sub RadioButtonResizeInProcent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonResizeInProcent.CheckedChanged
        If RadioButtonResizeInProcent.Checked = True Then
            ResizeType = True
        End If
    End Sub

    Private Sub RadioButtonResizeInPixels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonResizeInPixels.CheckedChanged
        If RadioButtonResizeInPixels.Checked = True Then
            ResizeType = False
        End If
    End Sub

    Private Sub TextBoxResizePixelsWidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxResizePixelsWidth.TextChanged
        If IsNumeric(TextBoxResizePixelsWidth.Text) Then
            ResizeWidth = CInt(TextBoxResizePixelsWidth.Text)
        End If

    End Sub
    Private Sub TextBoxResizePixelsHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxResizePixelsHeight.TextChanged
        If IsNumeric(TextBoxResizePixelsHeight.Text) Then
            ResizeHeight = CInt(TextBoxResizePixelsHeight.Text)
        End If
    End Sub

#End Region
#Region "Correction"

    Private Sub TrackBarBrightness_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarBrightness.Scroll, TrackBarBrightness.ValueChanged
        TextBoxBrightness.Text = TrackBarBrightness.Value
        FilterBrightnessValue = TrackBarBrightness.Value
    End Sub

    Private Sub TrackBarContrast_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarContrast.Scroll, TrackBarContrast.ValueChanged
        TextBoxContrast.Text = TrackBarContrast.Value
        FilterContrastValue = TrackBarContrast.Value
    End Sub

    Private Sub TrackBarTemperature_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarTemperature.Scroll, TrackBarTemperature.ValueChanged
        TextBoxTemperature.Text = TrackBarTemperature.Value
        FilterTemperatureValue = TrackBarTemperature.Value
    End Sub

    Private Sub TrackBarBlur_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarBlur.Scroll, TrackBarBlur.ValueChanged
        TextBoxBlur.Text = TrackBarBlur.Value
        ' The slider runs 0 to 100 and is divided by ten into an Integer with banker's rounding,
        ' e.g. 25 gives 2, 35 gives 4, and 1 to 5 give 0. Blur therefore stays off until the
        ' slider reaches 6.
        FilterBlurValue = TrackBarBlur.Value / 10
    End Sub
    Private Sub TextBoxBrightness_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBrightness.TextChanged
        If IsNumeric(TextBoxBrightness.Text) Then
            ' Out-of-range values leave the slider unchanged rather than resetting it, so its -100
            ' to 100 range is never exceeded.
            If CDbl(TextBoxBrightness.Text) >= -100 And CDbl(TextBoxBrightness.Text) <= 100 Then
                TrackBarBrightness.Value = CInt(TextBoxBrightness.Text)
            End If
        End If
    End Sub
    Private Sub TextBoxContrast_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxContrast.TextChanged
        If IsNumeric(TextBoxContrast.Text) Then
            If CDbl(TextBoxContrast.Text) >= -100 And CDbl(TextBoxContrast.Text) <= 100 Then
                TrackBarContrast.Value = CInt(TextBoxContrast.Text)
            End If
        End If
    End Sub
    Private Sub TextBoxTemperature_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxTemperature.TextChanged
        If IsNumeric(TextBoxTemperature.Text) Then
            If CDbl(TextBoxTemperature.Text) >= -100 And CDbl(TextBoxTemperature.Text) <= 100 Then
                TrackBarTemperature.Value = CInt(TextBoxTemperature.Text)
            End If
        End If
    End Sub
    Private Sub TextBoxBlur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBlur.TextChanged
        If IsNumeric(TextBoxBlur.Text) Then
            If CDbl(TextBoxBlur.Text) >= 0 And CDbl(TextBoxBlur.Text) <= 100 Then
                TrackBarBlur.Value = CInt(TextBoxBlur.Text)
            End If
        End If
    End Sub
    Private Sub ButtonPreviewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPreviewImage.Click
        FormPreview.Show()
        If ListView1.SelectedItems.Count > 0 Then
            For Each File As String In ListOfFiles
                ' The selected item's key is a bare file name, so it is compared with the tail of
                ' each full path. Every match is loaded and the last one stays in the preview; a
                ' load failure closes the preview.
                If ListView1.SelectedItems.Item(0).ImageKey = File.Substring(File.Length - ListView1.SelectedItems.Item(0).ImageKey.Length) Then
                    Try
                        FormPreview.PictureBox1.Image = Drawing.Image.FromFile(File)
                    Catch ex As Exception
                        FormPreview.Close()
                    End Try
                End If
            Next
        End If
    End Sub
#End Region
    Private Sub ComboBoxConvertFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxConvertFormat.SelectedIndexChanged
        SelectedImageFormat = ComboBoxConvertFormat.SelectedItem.ToString()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            WatermarkType = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            WatermarkType = False
            ' Text and font are captured when text mode is switched on. Later edits of the text
            ' box and the font button hand their changes on directly.
            WatermarkText = TextBoxWatermarkText.Text
            WatermarkFont = FontDialogWatermarkFont.Font
        End If
    End Sub

    Private Sub TextBoxWatermarkText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxWatermarkText.TextChanged
        WatermarkText = TextBoxWatermarkText.Text
    End Sub

    Private Sub ButtonWatermarkSelectImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWatermarkSelectImage.Click
        If OpenFileDialogSelectWatermark.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            WatermarkImage = OpenFileDialogSelectWatermark.FileName
        End If
    End Sub

    Private Sub ButtonWatermarkSelectFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWatermarkSelectFont.Click
        If FontDialogWatermarkFont.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            WatermarkFont = FontDialogWatermarkFont.Font
        End If
    End Sub

    Private Sub ComboBoxWatermarkPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxWatermarkPosition.SelectedIndexChanged
        WatermarkPosition = ComboBoxWatermarkPosition.SelectedIndex
    End Sub

    Private Sub NumericUpDownTransparent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownTransparent.ValueChanged
        WatermarkTransparent = NumericUpDownTransparent.Value
    End Sub
End Class
