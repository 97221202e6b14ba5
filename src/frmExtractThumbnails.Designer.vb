<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractThumbnails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtractThumbnails))
        Me.tsTop = New System.Windows.Forms.ToolStrip()
        Me.tsBtnExtractThumbnails = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnCancelExtraction = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBtnSelectVideo = New System.Windows.Forms.ToolStripButton()
        Me.tsMnuSaveThumbnailFolder = New System.Windows.Forms.ToolStripButton()
        Me.tsBtnOpenImageFolder = New System.Windows.Forms.ToolStripButton()
        Me.tsDdBtnOptions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsMnuIncludeWatermarkImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuAddWatermark = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuWatermarkLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuWatermarkTopLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuWatermarkTopRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuWatermarkBottomLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuWatermarkBottomRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsCmbWatermarkLocation = New System.Windows.Forms.ToolStripComboBox()
        Me.tsMnuStampTimeDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuCreateCustomTextWatermark = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMnuUseFastExtraction = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuShowAdvancedInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuDisplayAllPrompts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMnuPlaySoundWhenFinished = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuAskBeforeOverwrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuCloseOnEscapeKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMnuClearTextbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMnuCleanupTempFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsMnuAboutProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbSourceVideo = New System.Windows.Forms.GroupBox()
        Me.cmbImageResolution = New System.Windows.Forms.ComboBox()
        Me.lblImageSize = New System.Windows.Forms.Label()
        Me.numExtractionDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblEndSecondsValue = New System.Windows.Forms.Label()
        Me.lblEndSecondsTime = New System.Windows.Forms.Label()
        Me.lblInputDuration = New System.Windows.Forms.Label()
        Me.chkEnableTimeValues = New System.Windows.Forms.CheckBox()
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.numImagesPerSecond = New System.Windows.Forms.NumericUpDown()
        Me.lblImagesPerSecond = New System.Windows.Forms.Label()
        Me.progressPosition = New System.Windows.Forms.ProgressBar()
        Me.lblElaspedTime = New System.Windows.Forms.Label()
        Me.lblTimeLeft = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblTimeSeperator = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.txtVideoPath = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.bgExtract = New System.ComponentModel.BackgroundWorker()
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbStatus = New System.Windows.Forms.GroupBox()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.tssBottom = New System.Windows.Forms.StatusStrip()
        Me.tssLblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tssLblInternalPosition = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tssLblInternalLength = New System.Windows.Forms.ToolStripStatusLabel()
        Me.helpCTL = New System.Windows.Forms.HelpProvider()
        Me.tsTop.SuspendLayout()
        Me.gbSourceVideo.SuspendLayout()
        CType(Me.numExtractionDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numImagesPerSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStatus.SuspendLayout()
        Me.tssBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsTop
        '
        Me.tsTop.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tsTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBtnExtractThumbnails, Me.tsBtnCancelExtraction, Me.ToolStripSeparator1, Me.tsBtnSelectVideo, Me.tsMnuSaveThumbnailFolder, Me.tsBtnOpenImageFolder, Me.tsDdBtnOptions})
        Me.tsTop.Location = New System.Drawing.Point(0, 0)
        Me.tsTop.Name = "tsTop"
        Me.tsTop.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsTop.Size = New System.Drawing.Size(569, 25)
        Me.tsTop.TabIndex = 0
        Me.tsTop.Text = "ToolStrip1"
        '
        'tsBtnExtractThumbnails
        '
        Me.tsBtnExtractThumbnails.Image = CType(resources.GetObject("tsBtnExtractThumbnails.Image"), System.Drawing.Image)
        Me.tsBtnExtractThumbnails.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnExtractThumbnails.Name = "tsBtnExtractThumbnails"
        Me.tsBtnExtractThumbnails.Size = New System.Drawing.Size(67, 22)
        Me.tsBtnExtractThumbnails.Text = "Extract"
        Me.tsBtnExtractThumbnails.ToolTipText = "Click here to start," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the thumbnail extraction process"
        '
        'tsBtnCancelExtraction
        '
        Me.tsBtnCancelExtraction.Enabled = False
        Me.tsBtnCancelExtraction.Image = CType(resources.GetObject("tsBtnCancelExtraction.Image"), System.Drawing.Image)
        Me.tsBtnCancelExtraction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnCancelExtraction.Name = "tsBtnCancelExtraction"
        Me.tsBtnCancelExtraction.Size = New System.Drawing.Size(66, 22)
        Me.tsBtnCancelExtraction.Text = "Cancel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsBtnSelectVideo
        '
        Me.tsBtnSelectVideo.Image = CType(resources.GetObject("tsBtnSelectVideo.Image"), System.Drawing.Image)
        Me.tsBtnSelectVideo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnSelectVideo.Name = "tsBtnSelectVideo"
        Me.tsBtnSelectVideo.Size = New System.Drawing.Size(106, 22)
        Me.tsBtnSelectVideo.Text = "Select Source"
        Me.tsBtnSelectVideo.ToolTipText = "Click to select your source video," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " or a proper jpg/png" & _
            " file"
        '
        'tsMnuSaveThumbnailFolder
        '
        Me.tsMnuSaveThumbnailFolder.Image = CType(resources.GetObject("tsMnuSaveThumbnailFolder.Image"), System.Drawing.Image)
        Me.tsMnuSaveThumbnailFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMnuSaveThumbnailFolder.Name = "tsMnuSaveThumbnailFolder"
        Me.tsMnuSaveThumbnailFolder.Size = New System.Drawing.Size(113, 22)
        Me.tsMnuSaveThumbnailFolder.Text = "Where to Save"
        Me.tsMnuSaveThumbnailFolder.ToolTipText = "Click to the select folder," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and filename to save your image(s)"
        '
        'tsBtnOpenImageFolder
        '
        Me.tsBtnOpenImageFolder.Image = CType(resources.GetObject("tsBtnOpenImageFolder.Image"), System.Drawing.Image)
        Me.tsBtnOpenImageFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnOpenImageFolder.Name = "tsBtnOpenImageFolder"
        Me.tsBtnOpenImageFolder.Size = New System.Drawing.Size(155, 22)
        Me.tsBtnOpenImageFolder.Text = "Open Image(s) Folder"
        Me.tsBtnOpenImageFolder.ToolTipText = "Opens the destination Folder," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " you selected using the," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  'Where" & _
            " to Save' button," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   to the left"
        '
        'tsDdBtnOptions
        '
        Me.tsDdBtnOptions.AutoToolTip = False
        Me.tsDdBtnOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDdBtnOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuIncludeWatermarkImage, Me.tsMnuAddWatermark, Me.tsMnuWatermarkLocation, Me.tsMnuStampTimeDate, Me.tsMnuCreateCustomTextWatermark, Me.ToolStripMenuItem1, Me.tsMnuUseFastExtraction, Me.tsMnuShowAdvancedInfo, Me.tsMnuDisplayAllPrompts, Me.ToolStripMenuItem3, Me.tsMnuPlaySoundWhenFinished, Me.tsMnuAskBeforeOverwrite, Me.tsMnuCloseOnEscapeKey, Me.ToolStripMenuItem4, Me.tsMnuClearTextbox, Me.tsMnuCleanupTempFiles, Me.ToolStripMenuItem2, Me.tsMnuAboutProgram})
        Me.tsDdBtnOptions.Image = CType(resources.GetObject("tsDdBtnOptions.Image"), System.Drawing.Image)
        Me.tsDdBtnOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDdBtnOptions.Name = "tsDdBtnOptions"
        Me.tsDdBtnOptions.Size = New System.Drawing.Size(29, 22)
        Me.tsDdBtnOptions.Text = "Options"
        Me.tsDdBtnOptions.ToolTipText = "Click here to view the program options"
        '
        'tsMnuIncludeWatermarkImage
        '
        Me.tsMnuIncludeWatermarkImage.CheckOnClick = True
        Me.tsMnuIncludeWatermarkImage.Image = CType(resources.GetObject("tsMnuIncludeWatermarkImage.Image"), System.Drawing.Image)
        Me.tsMnuIncludeWatermarkImage.Name = "tsMnuIncludeWatermarkImage"
        Me.tsMnuIncludeWatermarkImage.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuIncludeWatermarkImage.Text = "Include Logo/Watermark"
        Me.tsMnuIncludeWatermarkImage.ToolTipText = "Click here if you want to," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " apply a watermark or log" & _
            "o," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  when you extract your video"
        '
        'tsMnuAddWatermark
        '
        Me.tsMnuAddWatermark.Enabled = False
        Me.tsMnuAddWatermark.Image = CType(resources.GetObject("tsMnuAddWatermark.Image"), System.Drawing.Image)
        Me.tsMnuAddWatermark.Name = "tsMnuAddWatermark"
        Me.tsMnuAddWatermark.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuAddWatermark.Text = "Select Logo/Watermark"
        '
        'tsMnuWatermarkLocation
        '
        Me.tsMnuWatermarkLocation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuWatermarkTopLeft, Me.tsMnuWatermarkTopRight, Me.tsMnuWatermarkBottomLeft, Me.tsMnuWatermarkBottomRight, Me.tsCmbWatermarkLocation})
        Me.tsMnuWatermarkLocation.Enabled = False
        Me.tsMnuWatermarkLocation.Image = CType(resources.GetObject("tsMnuWatermarkLocation.Image"), System.Drawing.Image)
        Me.tsMnuWatermarkLocation.Name = "tsMnuWatermarkLocation"
        Me.tsMnuWatermarkLocation.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuWatermarkLocation.Text = "Logo/Watermark Location"
        '
        'tsMnuWatermarkTopLeft
        '
        Me.tsMnuWatermarkTopLeft.Name = "tsMnuWatermarkTopLeft"
        Me.tsMnuWatermarkTopLeft.Size = New System.Drawing.Size(181, 22)
        Me.tsMnuWatermarkTopLeft.Text = "Top Left"
        Me.tsMnuWatermarkTopLeft.Visible = False
        '
        'tsMnuWatermarkTopRight
        '
        Me.tsMnuWatermarkTopRight.Name = "tsMnuWatermarkTopRight"
        Me.tsMnuWatermarkTopRight.Size = New System.Drawing.Size(181, 22)
        Me.tsMnuWatermarkTopRight.Text = "Top Right"
        Me.tsMnuWatermarkTopRight.Visible = False
        '
        'tsMnuWatermarkBottomLeft
        '
        Me.tsMnuWatermarkBottomLeft.Name = "tsMnuWatermarkBottomLeft"
        Me.tsMnuWatermarkBottomLeft.Size = New System.Drawing.Size(181, 22)
        Me.tsMnuWatermarkBottomLeft.Text = "Bottom Left"
        Me.tsMnuWatermarkBottomLeft.Visible = False
        '
        'tsMnuWatermarkBottomRight
        '
        Me.tsMnuWatermarkBottomRight.Name = "tsMnuWatermarkBottomRight"
        Me.tsMnuWatermarkBottomRight.Size = New System.Drawing.Size(181, 22)
        Me.tsMnuWatermarkBottomRight.Text = "Bottom Right"
        Me.tsMnuWatermarkBottomRight.Visible = False
        '
        'tsCmbWatermarkLocation
        '
        Me.tsCmbWatermarkLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCmbWatermarkLocation.Items.AddRange(New Object() {"Top Left", "Top Right", "Bottom Left", "Bottom Right", "Center Position", "Custom Position"})
        Me.tsCmbWatermarkLocation.Name = "tsCmbWatermarkLocation"
        Me.tsCmbWatermarkLocation.Size = New System.Drawing.Size(121, 25)
        Me.tsCmbWatermarkLocation.ToolTipText = "Select the relative position for your watermark"
        '
        'tsMnuStampTimeDate
        '
        Me.tsMnuStampTimeDate.CheckOnClick = True
        Me.tsMnuStampTimeDate.Name = "tsMnuStampTimeDate"
        Me.tsMnuStampTimeDate.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuStampTimeDate.Text = "Stamp Time/Date on Image"
        Me.tsMnuStampTimeDate.Visible = False
        '
        'tsMnuCreateCustomTextWatermark
        '
        Me.tsMnuCreateCustomTextWatermark.Name = "tsMnuCreateCustomTextWatermark"
        Me.tsMnuCreateCustomTextWatermark.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuCreateCustomTextWatermark.Text = "Create a Custom Text Watermark"
        Me.tsMnuCreateCustomTextWatermark.ToolTipText = "This feature will simply allow you," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to specify some text which will," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  create an image with your specified data"
        Me.tsMnuCreateCustomTextWatermark.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(266, 6)
        '
        'tsMnuUseFastExtraction
        '
        Me.tsMnuUseFastExtraction.Checked = True
        Me.tsMnuUseFastExtraction.CheckOnClick = True
        Me.tsMnuUseFastExtraction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuUseFastExtraction.Name = "tsMnuUseFastExtraction"
        Me.tsMnuUseFastExtraction.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuUseFastExtraction.Text = "Fast Extraction"
        Me.tsMnuUseFastExtraction.ToolTipText = "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then the extraction process," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  should be somewhat faster," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   but might not be as P" & _
            "recise"
        '
        'tsMnuShowAdvancedInfo
        '
        Me.tsMnuShowAdvancedInfo.CheckOnClick = True
        Me.tsMnuShowAdvancedInfo.Name = "tsMnuShowAdvancedInfo"
        Me.tsMnuShowAdvancedInfo.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuShowAdvancedInfo.Text = "Display Advanced Info"
        Me.tsMnuShowAdvancedInfo.ToolTipText = "Checkmarking this opion," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " will show the full," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  extraction progress informati" & _
            "on"
        '
        'tsMnuDisplayAllPrompts
        '
        Me.tsMnuDisplayAllPrompts.Checked = True
        Me.tsMnuDisplayAllPrompts.CheckOnClick = True
        Me.tsMnuDisplayAllPrompts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuDisplayAllPrompts.Name = "tsMnuDisplayAllPrompts"
        Me.tsMnuDisplayAllPrompts.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuDisplayAllPrompts.Text = "Display All Message Prompts"
        Me.tsMnuDisplayAllPrompts.ToolTipText = "If this item is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then both confirmation," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  and error message will be shown"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(266, 6)
        '
        'tsMnuPlaySoundWhenFinished
        '
        Me.tsMnuPlaySoundWhenFinished.Checked = True
        Me.tsMnuPlaySoundWhenFinished.CheckOnClick = True
        Me.tsMnuPlaySoundWhenFinished.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuPlaySoundWhenFinished.Name = "tsMnuPlaySoundWhenFinished"
        Me.tsMnuPlaySoundWhenFinished.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuPlaySoundWhenFinished.Text = "Play Sound when Finished"
        Me.tsMnuPlaySoundWhenFinished.ToolTipText = "If this item is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and the process either fa" & _
            "ils," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  or finishes then a beep will follow"
        '
        'tsMnuAskBeforeOverwrite
        '
        Me.tsMnuAskBeforeOverwrite.Checked = True
        Me.tsMnuAskBeforeOverwrite.CheckOnClick = True
        Me.tsMnuAskBeforeOverwrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuAskBeforeOverwrite.Name = "tsMnuAskBeforeOverwrite"
        Me.tsMnuAskBeforeOverwrite.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuAskBeforeOverwrite.Text = "Ask Before Over-Writing File"
        Me.tsMnuAskBeforeOverwrite.ToolTipText = "If checked when you start extracting," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and file(s) already has" & _
            " the same name," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then it will ask before over-wri" & _
            "ting the file(s)"
        '
        'tsMnuCloseOnEscapeKey
        '
        Me.tsMnuCloseOnEscapeKey.Checked = True
        Me.tsMnuCloseOnEscapeKey.CheckOnClick = True
        Me.tsMnuCloseOnEscapeKey.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuCloseOnEscapeKey.Name = "tsMnuCloseOnEscapeKey"
        Me.tsMnuCloseOnEscapeKey.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuCloseOnEscapeKey.Text = "Close Me with Escape Key"
        Me.tsMnuCloseOnEscapeKey.ToolTipText = "If this item is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and you press the escape key," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  " & _
            "and no other items are active," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   then this program will" & _
            " close"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(266, 6)
        '
        'tsMnuClearTextbox
        '
        Me.tsMnuClearTextbox.Name = "tsMnuClearTextbox"
        Me.tsMnuClearTextbox.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuClearTextbox.Text = "Clear Advanced Info Box"
        Me.tsMnuClearTextbox.ToolTipText = "You can click here," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to clear the data," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  from the 'Complete " & _
            "Report' box"
        '
        'tsMnuCleanupTempFiles
        '
        Me.tsMnuCleanupTempFiles.Name = "tsMnuCleanupTempFiles"
        Me.tsMnuCleanupTempFiles.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuCleanupTempFiles.Text = "Clean Up Temp Files"
        Me.tsMnuCleanupTempFiles.ToolTipText = "This will clean up," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " temporary files that may have b" & _
            "een made"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(266, 6)
        '
        'tsMnuAboutProgram
        '
        Me.tsMnuAboutProgram.Image = CType(resources.GetObject("tsMnuAboutProgram.Image"), System.Drawing.Image)
        Me.tsMnuAboutProgram.Name = "tsMnuAboutProgram"
        Me.tsMnuAboutProgram.Size = New System.Drawing.Size(269, 22)
        Me.tsMnuAboutProgram.Text = "About Program"
        Me.tsMnuAboutProgram.ToolTipText = "Click here to view the about box"
        '
        'gbSourceVideo
        '
        Me.gbSourceVideo.Controls.Add(Me.cmbImageResolution)
        Me.gbSourceVideo.Controls.Add(Me.lblImageSize)
        Me.gbSourceVideo.Controls.Add(Me.numExtractionDuration)
        Me.gbSourceVideo.Controls.Add(Me.lblEndSecondsValue)
        Me.gbSourceVideo.Controls.Add(Me.lblEndSecondsTime)
        Me.gbSourceVideo.Controls.Add(Me.lblInputDuration)
        Me.gbSourceVideo.Controls.Add(Me.chkEnableTimeValues)
        Me.gbSourceVideo.Controls.Add(Me.dtStartTime)
        Me.gbSourceVideo.Controls.Add(Me.numImagesPerSecond)
        Me.gbSourceVideo.Controls.Add(Me.lblImagesPerSecond)
        Me.gbSourceVideo.Controls.Add(Me.progressPosition)
        Me.gbSourceVideo.Controls.Add(Me.lblElaspedTime)
        Me.gbSourceVideo.Controls.Add(Me.lblTimeLeft)
        Me.gbSourceVideo.Controls.Add(Me.lblProgress)
        Me.gbSourceVideo.Controls.Add(Me.lblTimeSeperator)
        Me.gbSourceVideo.Controls.Add(Me.lblStartTime)
        Me.gbSourceVideo.Controls.Add(Me.txtVideoPath)
        Me.gbSourceVideo.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbSourceVideo.Location = New System.Drawing.Point(0, 25)
        Me.gbSourceVideo.Name = "gbSourceVideo"
        Me.gbSourceVideo.Size = New System.Drawing.Size(569, 110)
        Me.gbSourceVideo.TabIndex = 1
        Me.gbSourceVideo.TabStop = False
        Me.gbSourceVideo.Text = "Source Video"
        '
        'cmbImageResolution
        '
        Me.cmbImageResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageResolution.DropDownWidth = 145
        Me.cmbImageResolution.FormattingEnabled = True
        Me.cmbImageResolution.Items.AddRange(New Object() {"◄ No Change ►", "16x16", "32x32", "128x128", "256x192", "256x256", "320x320", "320x240", "480x234", "480x320", "640x480", "800x600", "852x480", "1024x600", "1024x768", "1280x720", "1" & _
                    "280x800", "1360x768", "1366x768", "1600x1024", "1600x1200", "1920x1080", "1920x1200", "◄ Custom ►"})
        Me.cmbImageResolution.Location = New System.Drawing.Point(294, 72)
        Me.cmbImageResolution.Name = "cmbImageResolution"
        Me.cmbImageResolution.Size = New System.Drawing.Size(96, 22)
        Me.cmbImageResolution.TabIndex = 22
        Me.tTip.SetToolTip(Me.cmbImageResolution, "You can select or specify," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the resoluti" & _
                "on you want," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  the" & _
                " extracted images to be")
        '
        'lblImageSize
        '
        Me.lblImageSize.Location = New System.Drawing.Point(291, 54)
        Me.lblImageSize.Name = "lblImageSize"
        Me.lblImageSize.Size = New System.Drawing.Size(139, 15)
        Me.lblImageSize.TabIndex = 21
        Me.lblImageSize.Text = "Image Size: n/a"
        Me.tTip.SetToolTip(Me.lblImageSize, "You can specify," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " a specific image resolution below.")
        '
        'numExtractionDuration
        '
        Me.numExtractionDuration.Enabled = False
        Me.helpCTL.SetHelpString(Me.numExtractionDuration, resources.GetString("numExtractionDuration.HelpString"))
        Me.numExtractionDuration.Location = New System.Drawing.Point(136, 84)
        Me.numExtractionDuration.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numExtractionDuration.Name = "numExtractionDuration"
        Me.helpCTL.SetShowHelp(Me.numExtractionDuration, True)
        Me.numExtractionDuration.Size = New System.Drawing.Size(50, 20)
        Me.numExtractionDuration.TabIndex = 15
        Me.tTip.SetToolTip(Me.numExtractionDuration, resources.GetString("numExtractionDuration.ToolTip"))
        '
        'lblEndSecondsValue
        '
        Me.lblEndSecondsValue.AutoSize = True
        Me.lblEndSecondsValue.Location = New System.Drawing.Point(133, 68)
        Me.lblEndSecondsValue.Name = "lblEndSecondsValue"
        Me.lblEndSecondsValue.Size = New System.Drawing.Size(88, 15)
        Me.lblEndSecondsValue.TabIndex = 16
        Me.lblEndSecondsValue.Text = "0 = Remaining"
        Me.tTip.SetToolTip(Me.lblEndSecondsValue, "Below, you can set how long," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " after the starting posi" & _
                "tion," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  to extract images" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Set to 0 (Zero)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " for t" & _
                "he rest of the video")
        '
        'lblEndSecondsTime
        '
        Me.lblEndSecondsTime.AutoSize = True
        Me.lblEndSecondsTime.Location = New System.Drawing.Point(185, 87)
        Me.lblEndSecondsTime.Name = "lblEndSecondsTime"
        Me.lblEndSecondsTime.Size = New System.Drawing.Size(27, 15)
        Me.lblEndSecondsTime.TabIndex = 2
        Me.lblEndSecondsTime.Text = "sec"
        '
        'lblInputDuration
        '
        Me.lblInputDuration.AutoSize = True
        Me.lblInputDuration.Location = New System.Drawing.Point(427, 56)
        Me.lblInputDuration.Name = "lblInputDuration"
        Me.lblInputDuration.Size = New System.Drawing.Size(77, 15)
        Me.lblInputDuration.TabIndex = 14
        Me.lblInputDuration.Text = "Duration: n/a"
        '
        'chkEnableTimeValues
        '
        Me.chkEnableTimeValues.AutoSize = True
        Me.chkEnableTimeValues.Location = New System.Drawing.Point(9, 49)
        Me.chkEnableTimeValues.Name = "chkEnableTimeValues"
        Me.chkEnableTimeValues.Size = New System.Drawing.Size(221, 19)
        Me.chkEnableTimeValues.TabIndex = 13
        Me.chkEnableTimeValues.Text = "Use the Parameters you Set Below.."
        Me.tTip.SetToolTip(Me.chkEnableTimeValues, "Checkmark here," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to have the option," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  " & _
                "to specify the start," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   and ending times")
        Me.chkEnableTimeValues.UseVisualStyleBackColor = True
        '
        'dtStartTime
        '
        Me.dtStartTime.Checked = False
        Me.dtStartTime.CustomFormat = "HH:mm:ss"
        Me.dtStartTime.Enabled = False
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.helpCTL.SetHelpString(Me.dtStartTime, resources.GetString("dtStartTime.HelpString"))
        Me.dtStartTime.Location = New System.Drawing.Point(9, 84)
        Me.dtStartTime.Name = "dtStartTime"
        Me.helpCTL.SetShowHelp(Me.dtStartTime, True)
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(97, 20)
        Me.dtStartTime.TabIndex = 11
        Me.tTip.SetToolTip(Me.dtStartTime, "Click on the value you want to change," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then click on the up/down arrow" & _
                "s," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   or type in the value you want" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hours:Minutes:Seconds" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Press the F1 key for more info")
        '
        'numImagesPerSecond
        '
        Me.numImagesPerSecond.Location = New System.Drawing.Point(246, 72)
        Me.numImagesPerSecond.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.numImagesPerSecond.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numImagesPerSecond.Name = "numImagesPerSecond"
        Me.numImagesPerSecond.Size = New System.Drawing.Size(42, 20)
        Me.numImagesPerSecond.TabIndex = 10
        Me.tTip.SetToolTip(Me.numImagesPerSecond, "How many images to extract," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " from each second of video")
        Me.numImagesPerSecond.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblImagesPerSecond
        '
        Me.lblImagesPerSecond.AutoSize = True
        Me.lblImagesPerSecond.Location = New System.Drawing.Point(246, 56)
        Me.lblImagesPerSecond.Name = "lblImagesPerSecond"
        Me.lblImagesPerSecond.Size = New System.Drawing.Size(33, 15)
        Me.lblImagesPerSecond.TabIndex = 9
        Me.lblImagesPerSecond.Text = "Rate"
        Me.tTip.SetToolTip(Me.lblImagesPerSecond, "You can specify below," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " how many images to extract," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  from each secon" & _
                "d of video")
        '
        'progressPosition
        '
        Me.progressPosition.Location = New System.Drawing.Point(430, 29)
        Me.progressPosition.Name = "progressPosition"
        Me.progressPosition.Size = New System.Drawing.Size(125, 17)
        Me.progressPosition.TabIndex = 3
        Me.tTip.SetToolTip(Me.progressPosition, "This displays the extraction progress")
        '
        'lblElaspedTime
        '
        Me.lblElaspedTime.AutoSize = True
        Me.lblElaspedTime.Location = New System.Drawing.Point(427, 74)
        Me.lblElaspedTime.Name = "lblElaspedTime"
        Me.lblElaspedTime.Size = New System.Drawing.Size(58, 15)
        Me.lblElaspedTime.TabIndex = 1
        Me.lblElaspedTime.Text = "Time: n/a"
        '
        'lblTimeLeft
        '
        Me.lblTimeLeft.AutoSize = True
        Me.lblTimeLeft.Location = New System.Drawing.Point(427, 89)
        Me.lblTimeLeft.Name = "lblTimeLeft"
        Me.lblTimeLeft.Size = New System.Drawing.Size(81, 15)
        Me.lblTimeLeft.TabIndex = 2
        Me.lblTimeLeft.Text = "Time Left: n/a"
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(427, 16)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(75, 15)
        Me.lblProgress.TabIndex = 4
        Me.lblProgress.Text = "Position: n/a"
        Me.tTip.SetToolTip(Me.lblProgress, "The progress for the extraction process")
        '
        'lblTimeSeperator
        '
        Me.lblTimeSeperator.AutoSize = True
        Me.lblTimeSeperator.Location = New System.Drawing.Point(109, 87)
        Me.lblTimeSeperator.Name = "lblTimeSeperator"
        Me.lblTimeSeperator.Size = New System.Drawing.Size(21, 15)
        Me.lblTimeSeperator.TabIndex = 7
        Me.lblTimeSeperator.Text = "for"
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Location = New System.Drawing.Point(6, 68)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(63, 15)
        Me.lblStartTime.TabIndex = 1
        Me.lblStartTime.Text = "Start Time"
        '
        'txtVideoPath
        '
        Me.helpCTL.SetHelpString(Me.txtVideoPath, "This will simply display the path and the filename of the video and/or image you " & _
                "selected as the source")
        Me.txtVideoPath.Location = New System.Drawing.Point(6, 20)
        Me.txtVideoPath.Name = "txtVideoPath"
        Me.helpCTL.SetShowHelp(Me.txtVideoPath, True)
        Me.txtVideoPath.Size = New System.Drawing.Size(384, 20)
        Me.txtVideoPath.TabIndex = 0
        Me.txtVideoPath.Text = "Click on the Select Source button above and select what to extract"
        Me.tTip.SetToolTip(Me.txtVideoPath, "Shows the path and filename you selected")
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(614, 13)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(10, 10)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'bgExtract
        '
        Me.bgExtract.WorkerReportsProgress = True
        Me.bgExtract.WorkerSupportsCancellation = True
        '
        'tTip
        '
        Me.tTip.AutomaticDelay = 1000
        '
        'gbStatus
        '
        Me.gbStatus.Controls.Add(Me.txtOutput)
        Me.gbStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbStatus.Location = New System.Drawing.Point(0, 135)
        Me.gbStatus.Name = "gbStatus"
        Me.gbStatus.Size = New System.Drawing.Size(569, 156)
        Me.gbStatus.TabIndex = 5
        Me.gbStatus.TabStop = False
        Me.gbStatus.Text = "Complete Report"
        '
        'txtOutput
        '
        Me.txtOutput.BackColor = System.Drawing.SystemColors.Window
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Font = New System.Drawing.Font("Arial", 9.980198!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutput.Location = New System.Drawing.Point(3, 16)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOutput.Size = New System.Drawing.Size(563, 137)
        Me.txtOutput.TabIndex = 0
        Me.txtOutput.WordWrap = False
        '
        'tssBottom
        '
        Me.tssBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tssBottom.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tssBottom.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tssBottom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.tssBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssLblStatus, Me.ToolStripSeparator3, Me.tssLblInternalPosition, Me.ToolStripSeparator2, Me.tssLblInternalLength})
        Me.tssBottom.Location = New System.Drawing.Point(0, 130)
        Me.tssBottom.Name = "tssBottom"
        Me.tssBottom.Padding = New System.Windows.Forms.Padding(2, 0, 15, 0)
        Me.tssBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tssBottom.ShowItemToolTips = True
        Me.tssBottom.Size = New System.Drawing.Size(569, 25)
        Me.tssBottom.SizingGrip = False
        Me.tssBottom.TabIndex = 106
        '
        'tssLblStatus
        '
        Me.tssLblStatus.AutoSize = False
        Me.tssLblStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssLblStatus.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tssLblStatus.Name = "tssLblStatus"
        Me.tssLblStatus.Size = New System.Drawing.Size(310, 20)
        Me.tssLblStatus.Text = "Status: idle"
        Me.tssLblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tssLblInternalPosition
        '
        Me.tssLblInternalPosition.AutoSize = False
        Me.tssLblInternalPosition.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssLblInternalPosition.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tssLblInternalPosition.Name = "tssLblInternalPosition"
        Me.tssLblInternalPosition.Size = New System.Drawing.Size(125, 20)
        Me.tssLblInternalPosition.Text = "Position: n/a"
        Me.tssLblInternalPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tssLblInternalLength
        '
        Me.tssLblInternalLength.AutoSize = False
        Me.tssLblInternalLength.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tssLblInternalLength.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.tssLblInternalLength.Name = "tssLblInternalLength"
        Me.tssLblInternalLength.Size = New System.Drawing.Size(125, 20)
        Me.tssLblInternalLength.Text = "Length: n/a"
        Me.tssLblInternalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tssLblInternalLength.ToolTipText = "The playback length of the file"
        '
        'frmExtractThumbnails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(569, 155)
        Me.Controls.Add(Me.tssBottom)
        Me.Controls.Add(Me.gbStatus)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.gbSourceVideo)
        Me.Controls.Add(Me.tsTop)
        Me.Font = New System.Drawing.Font("Arial", 7.841584!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(575, 345)
        Me.MinimumSize = New System.Drawing.Size(575, 182)
        Me.Name = "frmExtractThumbnails"
        Me.helpCTL.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  csSimple Video To Image Extraction Tool"
        Me.tsTop.ResumeLayout(False)
        Me.tsTop.PerformLayout()
        Me.gbSourceVideo.ResumeLayout(False)
        Me.gbSourceVideo.PerformLayout()
        CType(Me.numExtractionDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numImagesPerSecond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatus.ResumeLayout(False)
        Me.gbStatus.PerformLayout()
        Me.tssBottom.ResumeLayout(False)
        Me.tssBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBtnSelectVideo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents gbSourceVideo As System.Windows.Forms.GroupBox
    Friend WithEvents txtVideoPath As System.Windows.Forms.TextBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tsBtnExtractThumbnails As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblEndSecondsTime As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblTimeSeperator As System.Windows.Forms.Label
    Friend WithEvents tsBtnCancelExtraction As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTimeLeft As System.Windows.Forms.Label
    Friend WithEvents lblElaspedTime As System.Windows.Forms.Label
    Friend WithEvents progressPosition As System.Windows.Forms.ProgressBar
    Friend WithEvents bgExtract As System.ComponentModel.BackgroundWorker
    Friend WithEvents tsDdBtnOptions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMnuStampTimeDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents tsMnuAddWatermark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnOpenImageFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMnuSaveThumbnailFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMnuWatermarkLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuWatermarkTopLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuWatermarkTopRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuWatermarkBottomLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuWatermarkBottomRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCmbWatermarkLocation As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents numImagesPerSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents tTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblImagesPerSecond As System.Windows.Forms.Label
    Friend WithEvents tsMnuIncludeWatermarkImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkEnableTimeValues As System.Windows.Forms.CheckBox
    Friend WithEvents lblInputDuration As System.Windows.Forms.Label
    Friend WithEvents numExtractionDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEndSecondsValue As System.Windows.Forms.Label
    Friend WithEvents tsMnuUseFastExtraction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbStatus As System.Windows.Forms.GroupBox
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents tsMnuAboutProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuShowAdvancedInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuClearTextbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbImageResolution As System.Windows.Forms.ComboBox
    Friend WithEvents lblImageSize As System.Windows.Forms.Label
    Friend WithEvents tssBottom As System.Windows.Forms.StatusStrip
    Friend WithEvents tssLblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssLblInternalPosition As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssLblInternalLength As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuCleanupTempFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuAskBeforeOverwrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuDisplayAllPrompts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuCloseOnEscapeKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuCreateCustomTextWatermark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents helpCTL As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuPlaySoundWhenFinished As System.Windows.Forms.ToolStripMenuItem

End Class
