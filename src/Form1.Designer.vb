<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TrackBarResizeProcents = New System.Windows.Forms.TrackBar()
        Me.TextBoxResizePixelsHeight = New System.Windows.Forms.TextBox()
        Me.TextBoxResizePixelsWidth = New System.Windows.Forms.TextBox()
        Me.TextBoxResizeProcents = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RadioButtonResizeInProcent = New System.Windows.Forms.RadioButton()
        Me.RadioButtonResizeInPixels = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxConvertFormat = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxBlur = New System.Windows.Forms.TextBox()
        Me.TrackBarBlur = New System.Windows.Forms.TrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TrackBarTemperature = New System.Windows.Forms.TrackBar()
        Me.TextBoxTemperature = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxContrast = New System.Windows.Forms.TextBox()
        Me.TrackBarContrast = New System.Windows.Forms.TrackBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TrackBarBrightness = New System.Windows.Forms.TrackBar()
        Me.TextBoxBrightness = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NumericUpDownTransparent = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBoxWatermarkPosition = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxWatermarkText = New System.Windows.Forms.TextBox()
        Me.ButtonWatermarkSelectFont = New System.Windows.Forms.Button()
        Me.ButtonWatermarkSelectImage = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonPreviewImage = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxSizeListView = New System.Windows.Forms.ComboBox()
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LinkLabelOpenDestinationFolder = New System.Windows.Forms.LinkLabel()
        Me.ButtonSelectWorkDirectory = New System.Windows.Forms.Button()
        Me.ButtonConvert = New System.Windows.Forms.Button()
        Me.TextBoxDestinationFolder = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialogSelectDestinationFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialogAdd = New System.Windows.Forms.OpenFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialogSelectWatermark = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialogWatermarkFont = New System.Windows.Forms.FontDialog()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.TrackBarResizeProcents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.TrackBarBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TrackBarTemperature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBarContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDownTransparent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(981, 561)
        Me.SplitContainer1.SplitterDistance = 371
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(371, 561)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.ComboBoxConvertFormat)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(363, 532)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Conversion"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TrackBarResizeProcents)
        Me.GroupBox5.Controls.Add(Me.TextBoxResizePixelsHeight)
        Me.GroupBox5.Controls.Add(Me.TextBoxResizePixelsWidth)
        Me.GroupBox5.Controls.Add(Me.TextBoxResizeProcents)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.RadioButtonResizeInProcent)
        Me.GroupBox5.Controls.Add(Me.RadioButtonResizeInPixels)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 41)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(349, 212)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Resize"
        '
        'TrackBarResizeProcents
        '
        Me.TrackBarResizeProcents.LargeChange = 20
        Me.TrackBarResizeProcents.Location = New System.Drawing.Point(80, 48)
        Me.TrackBarResizeProcents.Maximum = 300
        Me.TrackBarResizeProcents.Minimum = 5
        Me.TrackBarResizeProcents.Name = "TrackBarResizeProcents"
        Me.TrackBarResizeProcents.Size = New System.Drawing.Size(208, 56)
        Me.TrackBarResizeProcents.SmallChange = 5
        Me.TrackBarResizeProcents.TabIndex = 15
        Me.TrackBarResizeProcents.TickFrequency = 100
        Me.TrackBarResizeProcents.Value = 100
        '
        'TextBoxResizePixelsHeight
        '
        Me.TextBoxResizePixelsHeight.Location = New System.Drawing.Point(92, 174)
        Me.TextBoxResizePixelsHeight.Name = "TextBoxResizePixelsHeight"
        Me.TextBoxResizePixelsHeight.Size = New System.Drawing.Size(196, 22)
        Me.TextBoxResizePixelsHeight.TabIndex = 14
        Me.TextBoxResizePixelsHeight.Text = "900"
        '
        'TextBoxResizePixelsWidth
        '
        Me.TextBoxResizePixelsWidth.Location = New System.Drawing.Point(92, 146)
        Me.TextBoxResizePixelsWidth.Name = "TextBoxResizePixelsWidth"
        Me.TextBoxResizePixelsWidth.Size = New System.Drawing.Size(196, 22)
        Me.TextBoxResizePixelsWidth.TabIndex = 13
        Me.TextBoxResizePixelsWidth.Text = "1200"
        '
        'TextBoxResizeProcents
        '
        Me.TextBoxResizeProcents.Location = New System.Drawing.Point(294, 68)
        Me.TextBoxResizeProcents.Name = "TextBoxResizeProcents"
        Me.TextBoxResizeProcents.Size = New System.Drawing.Size(49, 22)
        Me.TextBoxResizeProcents.TabIndex = 12
        Me.TextBoxResizeProcents.Text = "100"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 17)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Width:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 17)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Height:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Procents:"
        '
        'RadioButtonResizeInProcent
        '
        Me.RadioButtonResizeInProcent.AutoSize = True
        Me.RadioButtonResizeInProcent.Checked = True
        Me.RadioButtonResizeInProcent.Location = New System.Drawing.Point(6, 21)
        Me.RadioButtonResizeInProcent.Name = "RadioButtonResizeInProcent"
        Me.RadioButtonResizeInProcent.Size = New System.Drawing.Size(146, 21)
        Me.RadioButtonResizeInProcent.TabIndex = 7
        Me.RadioButtonResizeInProcent.TabStop = True
        Me.RadioButtonResizeInProcent.Text = "Resize in procents"
        Me.RadioButtonResizeInProcent.UseVisualStyleBackColor = True
        '
        'RadioButtonResizeInPixels
        '
        Me.RadioButtonResizeInPixels.AutoSize = True
        Me.RadioButtonResizeInPixels.Location = New System.Drawing.Point(6, 110)
        Me.RadioButtonResizeInPixels.Name = "RadioButtonResizeInPixels"
        Me.RadioButtonResizeInPixels.Size = New System.Drawing.Size(126, 21)
        Me.RadioButtonResizeInPixels.TabIndex = 8
        Me.RadioButtonResizeInPixels.Text = "Resize in pixels"
        Me.RadioButtonResizeInPixels.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Convert to"
        '
        'ComboBoxConvertFormat
        '
        Me.ComboBoxConvertFormat.DisplayMember = "0"
        Me.ComboBoxConvertFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxConvertFormat.FormattingEnabled = True
        Me.ComboBoxConvertFormat.Items.AddRange(New Object() {"Bmp", "Emf", "Exif", "Gif", "Icon", "Jpeg", "Memory Bmp", "Png", "Tiff", "Wmf"})
        Me.ComboBoxConvertFormat.Location = New System.Drawing.Point(87, 11)
        Me.ComboBoxConvertFormat.Name = "ComboBoxConvertFormat"
        Me.ComboBoxConvertFormat.Size = New System.Drawing.Size(162, 24)
        Me.ComboBoxConvertFormat.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(363, 532)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Corrections"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxBlur)
        Me.GroupBox4.Controls.Add(Me.TrackBarBlur)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(351, 90)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Blur / Sharpen"
        '
        'TextBoxBlur
        '
        Me.TextBoxBlur.Location = New System.Drawing.Point(305, 36)
        Me.TextBoxBlur.Name = "TextBoxBlur"
        Me.TextBoxBlur.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxBlur.TabIndex = 2
        Me.TextBoxBlur.Text = "0"
        '
        'TrackBarBlur
        '
        Me.TrackBarBlur.Location = New System.Drawing.Point(104, 21)
        Me.TrackBarBlur.Maximum = 100
        Me.TrackBarBlur.Name = "TrackBarBlur"
        Me.TrackBarBlur.Size = New System.Drawing.Size(195, 56)
        Me.TrackBarBlur.SmallChange = 5
        Me.TrackBarBlur.TabIndex = 1
        Me.TrackBarBlur.TickFrequency = 100
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Blur:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TrackBarTemperature)
        Me.GroupBox3.Controls.Add(Me.TextBoxTemperature)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 198)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(351, 90)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Temperature"
        '
        'TrackBarTemperature
        '
        Me.TrackBarTemperature.Location = New System.Drawing.Point(104, 21)
        Me.TrackBarTemperature.Maximum = 100
        Me.TrackBarTemperature.Minimum = -100
        Me.TrackBarTemperature.Name = "TrackBarTemperature"
        Me.TrackBarTemperature.Size = New System.Drawing.Size(195, 56)
        Me.TrackBarTemperature.SmallChange = 5
        Me.TrackBarTemperature.TabIndex = 2
        Me.TrackBarTemperature.TickFrequency = 100
        '
        'TextBoxTemperature
        '
        Me.TextBoxTemperature.Location = New System.Drawing.Point(305, 35)
        Me.TextBoxTemperature.Name = "TextBoxTemperature"
        Me.TextBoxTemperature.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxTemperature.TabIndex = 1
        Me.TextBoxTemperature.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Temperature:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextBoxContrast)
        Me.GroupBox2.Controls.Add(Me.TrackBarContrast)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(351, 90)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Contrast"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Contrast:"
        '
        'TextBoxContrast
        '
        Me.TextBoxContrast.Location = New System.Drawing.Point(305, 34)
        Me.TextBoxContrast.Name = "TextBoxContrast"
        Me.TextBoxContrast.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxContrast.TabIndex = 1
        Me.TextBoxContrast.Text = "0"
        '
        'TrackBarContrast
        '
        Me.TrackBarContrast.Location = New System.Drawing.Point(104, 21)
        Me.TrackBarContrast.Maximum = 100
        Me.TrackBarContrast.Minimum = -100
        Me.TrackBarContrast.Name = "TrackBarContrast"
        Me.TrackBarContrast.Size = New System.Drawing.Size(195, 56)
        Me.TrackBarContrast.SmallChange = 5
        Me.TrackBarContrast.TabIndex = 0
        Me.TrackBarContrast.TickFrequency = 100
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TrackBarBrightness)
        Me.GroupBox1.Controls.Add(Me.TextBoxBrightness)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(351, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Brightness"
        '
        'TrackBarBrightness
        '
        Me.TrackBarBrightness.Location = New System.Drawing.Point(104, 21)
        Me.TrackBarBrightness.Maximum = 100
        Me.TrackBarBrightness.Minimum = -100
        Me.TrackBarBrightness.Name = "TrackBarBrightness"
        Me.TrackBarBrightness.Size = New System.Drawing.Size(195, 56)
        Me.TrackBarBrightness.SmallChange = 5
        Me.TrackBarBrightness.TabIndex = 2
        Me.TrackBarBrightness.TickFrequency = 100
        '
        'TextBoxBrightness
        '
        Me.TextBoxBrightness.Location = New System.Drawing.Point(305, 32)
        Me.TextBoxBrightness.Name = "TextBoxBrightness"
        Me.TextBoxBrightness.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxBrightness.TabIndex = 1
        Me.TextBoxBrightness.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Brightness:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumericUpDownTransparent)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.ComboBoxWatermarkPosition)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.TextBoxWatermarkText)
        Me.TabPage3.Controls.Add(Me.ButtonWatermarkSelectFont)
        Me.TabPage3.Controls.Add(Me.ButtonWatermarkSelectImage)
        Me.TabPage3.Controls.Add(Me.RadioButton2)
        Me.TabPage3.Controls.Add(Me.RadioButton1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(363, 532)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Watermark"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumericUpDownTransparent
        '
        Me.NumericUpDownTransparent.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDownTransparent.Location = New System.Drawing.Point(30, 314)
        Me.NumericUpDownTransparent.Name = "NumericUpDownTransparent"
        Me.NumericUpDownTransparent.Size = New System.Drawing.Size(103, 22)
        Me.NumericUpDownTransparent.TabIndex = 9
        Me.NumericUpDownTransparent.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 294)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 17)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Transparent:"
        '
        'ComboBoxWatermarkPosition
        '
        Me.ComboBoxWatermarkPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxWatermarkPosition.FormattingEnabled = True
        Me.ComboBoxWatermarkPosition.Items.AddRange(New Object() {"TopLeft", "TopCenter", "TopRight", "MiddleLeft", "MiddleCenter", "MiddleRight", "BottomLeft", "BottomCenter", "BottomRight"})
        Me.ComboBoxWatermarkPosition.Location = New System.Drawing.Point(30, 250)
        Me.ComboBoxWatermarkPosition.Name = "ComboBoxWatermarkPosition"
        Me.ComboBoxWatermarkPosition.Size = New System.Drawing.Size(228, 24)
        Me.ComboBoxWatermarkPosition.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 230)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Watermark position:"
        '
        'TextBoxWatermarkText
        '
        Me.TextBoxWatermarkText.Location = New System.Drawing.Point(30, 138)
        Me.TextBoxWatermarkText.Name = "TextBoxWatermarkText"
        Me.TextBoxWatermarkText.Size = New System.Drawing.Size(282, 22)
        Me.TextBoxWatermarkText.TabIndex = 5
        Me.TextBoxWatermarkText.Text = "Test Watermark"
        '
        'ButtonWatermarkSelectFont
        '
        Me.ButtonWatermarkSelectFont.Location = New System.Drawing.Point(30, 166)
        Me.ButtonWatermarkSelectFont.Name = "ButtonWatermarkSelectFont"
        Me.ButtonWatermarkSelectFont.Size = New System.Drawing.Size(145, 28)
        Me.ButtonWatermarkSelectFont.TabIndex = 3
        Me.ButtonWatermarkSelectFont.Text = "Font"
        Me.ButtonWatermarkSelectFont.UseVisualStyleBackColor = True
        '
        'ButtonWatermarkSelectImage
        '
        Me.ButtonWatermarkSelectImage.Location = New System.Drawing.Point(30, 37)
        Me.ButtonWatermarkSelectImage.Name = "ButtonWatermarkSelectImage"
        Me.ButtonWatermarkSelectImage.Size = New System.Drawing.Size(156, 28)
        Me.ButtonWatermarkSelectImage.TabIndex = 2
        Me.ButtonWatermarkSelectImage.Text = "Select watermark"
        Me.ButtonWatermarkSelectImage.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 105)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(125, 21)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Text watermark"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 10)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(136, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Image watermark"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListView1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ProgressBar1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LinkLabelOpenDestinationFolder)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ButtonSelectWorkDirectory)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ButtonConvert)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TextBoxDestinationFolder)
        Me.SplitContainer2.Size = New System.Drawing.Size(606, 561)
        Me.SplitContainer2.SplitterDistance = 455
        Me.SplitContainer2.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(0, 35)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(606, 420)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(128, 128)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonPreviewImage)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComboBoxSizeListView)
        Me.Panel1.Controls.Add(Me.ButtonRemove)
        Me.Panel1.Controls.Add(Me.ButtonAdd)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 35)
        Me.Panel1.TabIndex = 0
        '
        'ButtonPreviewImage
        '
        Me.ButtonPreviewImage.Location = New System.Drawing.Point(290, 3)
        Me.ButtonPreviewImage.Name = "ButtonPreviewImage"
        Me.ButtonPreviewImage.Size = New System.Drawing.Size(133, 29)
        Me.ButtonPreviewImage.TabIndex = 4
        Me.ButtonPreviewImage.Text = "Preview"
        Me.ButtonPreviewImage.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(466, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Size"
        '
        'ComboBoxSizeListView
        '
        Me.ComboBoxSizeListView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSizeListView.FormattingEnabled = True
        Me.ComboBoxSizeListView.Items.AddRange(New Object() {"16 x 16", "32 x 32", "64 x 64", "128 x 128", "256 x 256"})
        Me.ComboBoxSizeListView.Location = New System.Drawing.Point(507, 5)
        Me.ComboBoxSizeListView.Name = "ComboBoxSizeListView"
        Me.ComboBoxSizeListView.Size = New System.Drawing.Size(87, 24)
        Me.ComboBoxSizeListView.TabIndex = 2
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(121, 3)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(112, 29)
        Me.ButtonRemove.TabIndex = 1
        Me.ButtonRemove.Text = "Remove"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(3, 3)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(112, 29)
        Me.ButtonAdd.TabIndex = 0
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(22, 67)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(435, 23)
        Me.ProgressBar1.TabIndex = 4
        '
        'LinkLabelOpenDestinationFolder
        '
        Me.LinkLabelOpenDestinationFolder.AutoSize = True
        Me.LinkLabelOpenDestinationFolder.Location = New System.Drawing.Point(19, 23)
        Me.LinkLabelOpenDestinationFolder.Name = "LinkLabelOpenDestinationFolder"
        Me.LinkLabelOpenDestinationFolder.Size = New System.Drawing.Size(123, 17)
        Me.LinkLabelOpenDestinationFolder.TabIndex = 1
        Me.LinkLabelOpenDestinationFolder.TabStop = True
        Me.LinkLabelOpenDestinationFolder.Text = "Destination Folder"
        '
        'ButtonSelectWorkDirectory
        '
        Me.ButtonSelectWorkDirectory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelectWorkDirectory.Location = New System.Drawing.Point(507, 20)
        Me.ButtonSelectWorkDirectory.Name = "ButtonSelectWorkDirectory"
        Me.ButtonSelectWorkDirectory.Size = New System.Drawing.Size(87, 23)
        Me.ButtonSelectWorkDirectory.TabIndex = 3
        Me.ButtonSelectWorkDirectory.Text = "Browse ..."
        Me.ButtonSelectWorkDirectory.UseVisualStyleBackColor = True
        '
        'ButtonConvert
        '
        Me.ButtonConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConvert.Location = New System.Drawing.Point(463, 63)
        Me.ButtonConvert.Name = "ButtonConvert"
        Me.ButtonConvert.Size = New System.Drawing.Size(131, 27)
        Me.ButtonConvert.TabIndex = 2
        Me.ButtonConvert.Text = "Convert Now!"
        Me.ButtonConvert.UseVisualStyleBackColor = True
        '
        'TextBoxDestinationFolder
        '
        Me.TextBoxDestinationFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDestinationFolder.Location = New System.Drawing.Point(148, 21)
        Me.TextBoxDestinationFolder.Name = "TextBoxDestinationFolder"
        Me.TextBoxDestinationFolder.ReadOnly = True
        Me.TextBoxDestinationFolder.Size = New System.Drawing.Size(353, 22)
        Me.TextBoxDestinationFolder.TabIndex = 1
        '
        'OpenFileDialogAdd
        '
        Me.OpenFileDialogAdd.Filter = "Image files|*.bmp;*.emf;*.exif;*.gif;*.ico;*.jpeg;*.jpg;*.png;*.tiff;*.wmf"
        Me.OpenFileDialogAdd.Multiselect = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'OpenFileDialogSelectWatermark
        '
        Me.OpenFileDialogSelectWatermark.Filter = "Image files|*.bmp;*.emf;*.exif;*.gif;*.ico;*.jpeg;*.jpg;*.png;*.tiff;*.wmf"
        '
        'FontDialogWatermarkFont
        '
        Me.FontDialogWatermarkFont.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontDialogWatermarkFont.ShowColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Picture Converter"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.TrackBarResizeProcents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.TrackBarBlur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TrackBarTemperature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrackBarContrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDownTransparent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonSelectWorkDirectory As System.Windows.Forms.Button
    Friend WithEvents ButtonConvert As System.Windows.Forms.Button
    Friend WithEvents TextBoxDestinationFolder As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialogSelectDestinationFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LinkLabelOpenDestinationFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonRemove As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogAdd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSizeListView As System.Windows.Forms.ComboBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxConvertFormat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxBlur As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarBlur As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBarTemperature As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxTemperature As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxContrast As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarContrast As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TrackBarBrightness As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxBrightness As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonResizeInProcent As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonResizeInPixels As System.Windows.Forms.RadioButton
    Friend WithEvents TrackBarResizeProcents As System.Windows.Forms.TrackBar
    Friend WithEvents TextBoxResizePixelsHeight As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxResizePixelsWidth As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxResizeProcents As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxWatermarkText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonWatermarkSelectFont As System.Windows.Forms.Button
    Friend WithEvents ButtonWatermarkSelectImage As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogSelectWatermark As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FontDialogWatermarkFont As System.Windows.Forms.FontDialog
    Friend WithEvents ButtonPreviewImage As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ComboBoxWatermarkPosition As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTransparent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
