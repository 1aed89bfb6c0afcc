Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.tabImageCleanup.Name = "tabImageCleanup"
        Me.tabImageCleanup.Size = New System.Drawing.Size(835, 506)
        Me.tabImageCleanup.TabIndex = 1
        Me.tabImageCleanup.Text = "Clean-up"
        '
        'btnShowBlanks
        '
        Me.btnShowBlanks.Image = CType(resources.GetObject("btnShowBlanks.Image"), System.Drawing.Image)
        Me.btnShowBlanks.Location = New System.Drawing.Point(210, 286)
        Me.btnShowBlanks.Name = "btnShowBlanks"
        Me.btnShowBlanks.Size = New System.Drawing.Size(59, 46)
        Me.btnShowBlanks.TabIndex = 110
        Me.btnShowBlanks.Text = "Show Blanks"
        Me.btnShowBlanks.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitContainer2.Location = New System.Drawing.Point(324, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.groupThreshold)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GdViewerCleanup)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ExpandablePanel2)
        Me.SplitContainer2.Size = New System.Drawing.Size(511, 506)
        Me.SplitContainer2.SplitterDistance = 437
        Me.SplitContainer2.SplitterWidth = 6
        Me.SplitContainer2.TabIndex = 109
        '
        'groupThreshold
        '
        Me.groupThreshold.BackColor = System.Drawing.Color.Transparent
        Me.groupThreshold.Controls.Add(Me.rbStandardThreshold)
        Me.groupThreshold.Controls.Add(Me.RBSauvola)
        Me.groupThreshold.Controls.Add(Me.LabelValue)
        Me.groupThreshold.Controls.Add(Me.LabelRadius)
        Me.groupThreshold.Controls.Add(Me.ButtonCloseThresholding)
        Me.groupThreshold.Controls.Add(Me.sldSensitivity)
        Me.groupThreshold.Controls.Add(Me.sldThreshold)
        Me.groupThreshold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupThreshold.ForeColor = System.Drawing.Color.Gold
        Me.groupThreshold.Location = New System.Drawing.Point(4, 256)
        Me.groupThreshold.Name = "groupThreshold"
        Me.groupThreshold.Size = New System.Drawing.Size(434, 116)
        Me.groupThreshold.TabIndex = 42
        Me.groupThreshold.TabStop = False
        Me.groupThreshold.Text = "Color and Grayscale"
        Me.groupThreshold.Visible = False
        '
        'rbStandardThreshold
        '
        Me.rbStandardThreshold.AutoSize = True
        Me.rbStandardThreshold.ForeColor = System.Drawing.Color.White
        Me.rbStandardThreshold.Location = New System.Drawing.Point(27, 87)
        Me.rbStandardThreshold.Name = "rbStandardThreshold"
        Me.rbStandardThreshold.Size = New System.Drawing.Size(84, 20)
        Me.rbStandardThreshold.TabIndex = 66
        Me.rbStandardThreshold.Text = "Standard"
        Me.rbStandardThreshold.UseVisualStyleBackColor = True
        '
        'RBSauvola
        '
        Me.RBSauvola.AutoSize = True
        Me.RBSauvola.ForeColor = System.Drawing.Color.White
        Me.RBSauvola.Location = New System.Drawing.Point(27, 64)
        Me.RBSauvola.Name = "RBSauvola"
        Me.RBSauvola.Size = New System.Drawing.Size(78, 20)
        Me.RBSauvola.TabIndex = 65
        Me.RBSauvola.Text = "Sauvola"
        Me.RBSauvola.UseVisualStyleBackColor = True
        '
        'LabelValue
        '
        Me.LabelValue.ForeColor = System.Drawing.Color.White
        Me.LabelValue.Location = New System.Drawing.Point(313, 63)
        Me.LabelValue.Name = "LabelValue"
        Me.LabelValue.Size = New System.Drawing.Size(106, 19)
        Me.LabelValue.TabIndex = 64
        Me.LabelValue.Text = "Threshold"
        '
        'LabelRadius
        '
        Me.LabelRadius.ForeColor = System.Drawing.Color.White
        Me.LabelRadius.Location = New System.Drawing.Point(148, 63)
        Me.LabelRadius.Name = "LabelRadius"
        Me.LabelRadius.Size = New System.Drawing.Size(109, 19)
        Me.LabelRadius.TabIndex = 63
        Me.LabelRadius.Text = "Sensitivity"
        '
        'ButtonCloseThresholding
        '
        Me.ButtonCloseThresholding.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCloseThresholding.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonCloseThresholding.ForeColor = System.Drawing.Color.SteelBlue
        Me.ButtonCloseThresholding.Location = New System.Drawing.Point(18, 30)
        Me.ButtonCloseThresholding.Name = "ButtonCloseThresholding"
        Me.ButtonCloseThresholding.Size = New System.Drawing.Size(84, 26)
        Me.ButtonCloseThresholding.TabIndex = 62
        Me.ButtonCloseThresholding.Text = "Close"
        '
        'sldSensitivity
        '
        Me.sldSensitivity.LabelWidth = 12
        Me.sldSensitivity.Location = New System.Drawing.Point(115, 21)
        Me.sldSensitivity.Minimum = 1
        Me.sldSensitivity.Name = "sldSensitivity"
        Me.sldSensitivity.Size = New System.Drawing.Size(149, 38)
        Me.sldSensitivity.TabIndex = 61
        Me.sldSensitivity.Value = 5
        '
        'sldThreshold
        '
        Me.sldThreshold.LabelWidth = 12
        Me.sldThreshold.Location = New System.Drawing.Point(270, 21)
        Me.sldThreshold.Maximum = 256
        Me.sldThreshold.Minimum = 1
        Me.sldThreshold.Name = "sldThreshold"
        Me.sldThreshold.Size = New System.Drawing.Size(155, 38)
        Me.sldThreshold.TabIndex = 60
        Me.sldThreshold.Value = 128
        '
        'GdViewerCleanup
        '
        Me.GdViewerCleanup.AllowDrop = True
        Me.GdViewerCleanup.AllowDropFile = False
        Me.GdViewerCleanup.AnimateGIF = False
        Me.GdViewerCleanup.AnnotationDropShadow = False
        Me.GdViewerCleanup.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.GdViewerCleanup.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.GdViewerCleanup.AutoSize = True
        Me.GdViewerCleanup.BackColor = System.Drawing.Color.PowderBlue
        Me.GdViewerCleanup.BackgroundImage = Nothing
        Me.GdViewerCleanup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GdViewerCleanup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GdViewerCleanup.ContinuousViewMode = False
        Me.GdViewerCleanup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GdViewerCleanup.DisplayQuality = GdPicture11.DisplayQuality.DisplayQualityBicubic
        Me.GdViewerCleanup.DisplayQualityAuto = False
        Me.GdViewerCleanup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GdViewerCleanup.DocumentAlignment = GdPicture11.ViewerDocumentAlignment.DocumentAlignmentMiddleRight
        Me.GdViewerCleanup.DocumentPosition = GdPicture11.ViewerDocumentPosition.DocumentPositionTopCenter
        Me.GdViewerCleanup.EnabledProgressBar = True
        Me.GdViewerCleanup.EnableICM = False
        Me.GdViewerCleanup.EnableMenu = False
        Me.GdViewerCleanup.EnableMouseWheel = True
        Me.GdViewerCleanup.ForceScrollBars = False
        Me.GdViewerCleanup.ForceTemporaryModeForImage = False
        Me.GdViewerCleanup.ForceTemporaryModeForPDF = False
        Me.GdViewerCleanup.ForeColor = System.Drawing.Color.Black
        Me.GdViewerCleanup.Gamma = 1.0!
        Me.GdViewerCleanup.HQAnnotationRendering = True
        Me.GdViewerCleanup.IgnoreDocumentResolution = False
        Me.GdViewerCleanup.KeepDocumentPosition = False
        Me.GdViewerCleanup.Location = New System.Drawing.Point(0, 0)
        Me.GdViewerCleanup.LockViewer = False
        Me.GdViewerCleanup.MagnifierHeight = 90
        Me.GdViewerCleanup.MagnifierWidth = 160
        Me.GdViewerCleanup.MagnifierZoomX = 2.0!
        Me.GdViewerCleanup.MagnifierZoomY = 2.0!
        Me.GdViewerCleanup.MouseButtonForMouseMode = GdPicture11.MouseButton.MouseButtonLeft
        Me.GdViewerCleanup.MouseMode = GdPicture11.ViewerMouseMode.MouseModePan
        Me.GdViewerCleanup.MouseWheelMode = GdPicture11.ViewerMouseWheelMode.MouseWheelModeZoom
        Me.GdViewerCleanup.Name = "GdViewerCleanup"
        Me.GdViewerCleanup.OptimizeDrawingSpeed = False
        Me.GdViewerCleanup.PdfDisplayFormField = True
        Me.GdViewerCleanup.PdfEnableFileLinks = True
        Me.GdViewerCleanup.PdfEnableLinks = True
        Me.GdViewerCleanup.PdfShowDialogForPassword = True
        Me.GdViewerCleanup.PdfVerifyDigitalCertificates = False
        Me.GdViewerCleanup.RectBorderColor = System.Drawing.Color.Black
        Me.GdViewerCleanup.RectBorderSize = 1
        Me.GdViewerCleanup.RectIsEditable = True
        Me.GdViewerCleanup.RegionsAreEditable = True
        Me.GdViewerCleanup.ScrollBars = False
        Me.GdViewerCleanup.ScrollLargeChange = CType(50, Short)
        Me.GdViewerCleanup.ScrollSmallChange = CType(1, Short)
        Me.GdViewerCleanup.SilentMode = False
        Me.GdViewerCleanup.Size = New System.Drawing.Size(437, 506)
        Me.GdViewerCleanup.TabIndex = 86
        Me.GdViewerCleanup.Zoom = 0.001R
        Me.GdViewerCleanup.ZoomCenterAtMousePosition = False
        Me.GdViewerCleanup.ZoomMode = GdPicture11.ViewerZoomMode.ZoomModeFitToViewer
        Me.GdViewerCleanup.ZoomStep = 25
        '
        'ExpandablePanel2
        '
        Me.ExpandablePanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ExpandablePanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel2.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ExpandablePanel2.Controls.Add(Me.ThumbCleanup)
        Me.ExpandablePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpandablePanel2.ExpandOnTitleClick = True
        Me.ExpandablePanel2.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        Me.ExpandablePanel2.Size = New System.Drawing.Size(68, 506)
        '
        '
        '
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TabIndex = 90
        Me.ExpandablePanel2.Text = "Pages Panel"
        '
        '
        '
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel2.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel2.TitleText = "Pages"
        '
        'ThumbCleanup
        '
        Me.ThumbCleanup.AllowDropFiles = False
        Me.ThumbCleanup.AllowMoveItems = True
        Me.ThumbCleanup.BackColor = System.Drawing.Color.White
        Me.ThumbCleanup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ThumbCleanup.CheckBoxes = True
        Me.ThumbCleanup.CheckBoxesMarginLeft = 0
        Me.ThumbCleanup.CheckBoxesMarginTop = 0
        Me.ThumbCleanup.DisplayAnnotations = True
        Me.ThumbCleanup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThumbCleanup.HorizontalTextAlignment = GdPicture11.TextAlignment.TextAlignmentCenter
        Me.ThumbCleanup.HotTracking = False
        Me.ThumbCleanup.Location = New System.Drawing.Point(0, 26)
        Me.ThumbCleanup.LockGdViewerEvents = False
        Me.ThumbCleanup.Margin = New System.Windows.Forms.Padding(2)
        Me.ThumbCleanup.MultiSelect = False
        Me.ThumbCleanup.Name = "ThumbCleanup"
        Me.ThumbCleanup.OwnDrop = False
        Me.ThumbCleanup.PauseThumbsLoading = False
        Me.ThumbCleanup.PreloadAllItems = False
        Me.ThumbCleanup.RotateExif = True
        Me.ThumbCleanup.SelectedThumbnailBackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ThumbCleanup.ShowText = True
        Me.ThumbCleanup.Size = New System.Drawing.Size(68, 480)
        Me.ThumbCleanup.TabIndex = 3
        Me.ThumbCleanup.TextMarginLeft = 0
        Me.ThumbCleanup.TextMarginTop = 0
        Me.ThumbCleanup.ThumbnailAlignment = GdPicture11.ThumbnailAlignment.ThumbnailAlignmentVertical
        Me.ThumbCleanup.ThumbnailBackColor = System.Drawing.Color.Gray
        Me.ThumbCleanup.ThumbnailBorder = True
        Me.ThumbCleanup.ThumbnailSize = New System.Drawing.Size(64, 64)
        Me.ThumbCleanup.ThumbnailSpacing = New System.Drawing.Size(0, 0)
        Me.ThumbCleanup.VerticalTextAlignment = GdPicture11.TextAlignment.TextAlignmentCenter
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(222, 240)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(36, 32)
        Me.Button4.TabIndex = 108
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnExecute
        '
        Me.btnExecute.Enabled = False
        Me.btnExecute.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecute.ForeColor = System.Drawing.Color.Navy
        Me.btnExecute.Location = New System.Drawing.Point(179, 370)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(97, 40)
        Me.btnExecute.TabIndex = 86
        Me.btnExecute.Text = "Clean Page"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(574, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 23)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "Preview Thresholding"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.intBPRatio)
        Me.GroupBox16.Controls.Add(Me.chkThicken)
        Me.GroupBox16.Controls.Add(Me.LinkLineRemoval)
        Me.GroupBox16.Controls.Add(Me.chkAdvClarify)
        Me.GroupBox16.Controls.Add(Me.lblBlank)
        Me.GroupBox16.Controls.Add(Me.chkRemoveBlankPages)
        Me.GroupBox16.Controls.Add(Me.chkDitherOutput)
        Me.GroupBox16.Controls.Add(Me.chkRemoveLines)
        Me.GroupBox16.Controls.Add(Me.txtCropBorderSize)
        Me.GroupBox16.Controls.Add(Me.numSpeckle)
        Me.GroupBox16.Controls.Add(Me.lblBorderSize2)
        Me.GroupBox16.Controls.Add(Me.lblBorderSize1)
        Me.GroupBox16.Controls.Add(Me.chkSmoothChars)
        Me.GroupBox16.Controls.Add(Me.chkInvertText)
        Me.GroupBox16.Controls.Add(Me.chkCropON)
        Me.GroupBox16.Controls.Add(Me.chkStraightenPage)
        Me.GroupBox16.Controls.Add(Me.lblSpeckle2)
        Me.GroupBox16.Controls.Add(Me.chkRemoveNoise)
        Me.GroupBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox16.Location = New System.Drawing.Point(12, 10)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(185, 333)
        Me.GroupBox16.TabIndex = 49
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Image Clean-up"
        '
        'intBPRatio
        '
        Me.intBPRatio.DecimalPlaces = 1
        Me.intBPRatio.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.intBPRatio.Location = New System.Drawing.Point(117, 185)
        Me.intBPRatio.Minimum = New Decimal(New Integer() {95, 0, 0, 0})
        Me.intBPRatio.Name = "intBPRatio"
        Me.intBPRatio.Size = New System.Drawing.Size(63, 22)
        Me.intBPRatio.TabIndex = 111
        Me.intBPRatio.Value = New Decimal(New Integer() {995, 0, 0, 65536})
        '
        'chkThicken
        '
        Me.chkThicken.AutoSize = True
        Me.chkThicken.BackColor = System.Drawing.Color.Transparent
        Me.chkThicken.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkThicken.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkThicken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkThicken.ForeColor = System.Drawing.Color.White
        Me.chkThicken.Location = New System.Drawing.Point(14, 129)
        Me.chkThicken.Name = "chkThicken"
        Me.chkThicken.Size = New System.Drawing.Size(107, 19)
        Me.chkThicken.TabIndex = 112
        Me.chkThicken.Text = "Thicken Text"
        Me.chkThicken.UseVisualStyleBackColor = False
        '
        'LinkLineRemoval
        '
        Me.LinkLineRemoval.AutoSize = True
        Me.LinkLineRemoval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLineRemoval.Location = New System.Drawing.Point(51, 81)
        Me.LinkLineRemoval.Name = "LinkLineRemoval"
        Me.LinkLineRemoval.Size = New System.Drawing.Size(91, 15)
        Me.LinkLineRemoval.TabIndex = 111
        Me.LinkLineRemoval.TabStop = True
        Me.LinkLineRemoval.Text = "Line Settings"
        '
        'chkAdvClarify
        '
        Me.chkAdvClarify.AutoSize = True
        Me.chkAdvClarify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvClarify.ForeColor = System.Drawing.Color.White
        Me.chkAdvClarify.Location = New System.Drawing.Point(14, 303)
        Me.chkAdvClarify.Name = "chkAdvClarify"
        Me.chkAdvClarify.Size = New System.Drawing.Size(148, 19)
        Me.chkAdvClarify.TabIndex = 64
        Me.chkAdvClarify.Text = "Adaptive Threshold"
        Me.chkAdvClarify.UseVisualStyleBackColor = True
        '
        'lblBlank
        '
        Me.lblBlank.AutoSize = True
        Me.lblBlank.BackColor = System.Drawing.Color.Transparent
        Me.lblBlank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlank.ForeColor = System.Drawing.Color.White
        Me.lblBlank.Location = New System.Drawing.Point(27, 185)
        Me.lblBlank.Name = "lblBlank"
        Me.lblBlank.Size = New System.Drawing.Size(71, 15)
        Me.lblBlank.TabIndex = 62
        Me.lblBlank.Text = "Threshold"
        Me.lblBlank.Visible = False
        '
        'chkRemoveBlankPages
        '
        Me.chkRemoveBlankPages.AutoSize = True
        Me.chkRemoveBlankPages.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveBlankPages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveBlankPages.ForeColor = System.Drawing.Color.White
        Me.chkRemoveBlankPages.Location = New System.Drawing.Point(14, 163)
        Me.chkRemoveBlankPages.Name = "chkRemoveBlankPages"
        Me.chkRemoveBlankPages.Size = New System.Drawing.Size(162, 19)
        Me.chkRemoveBlankPages.TabIndex = 61
        Me.chkRemoveBlankPages.Text = "Remove Blank Pages"
        Me.chkRemoveBlankPages.UseVisualStyleBackColor = False
        '
        'chkDitherOutput
        '
        Me.chkDitherOutput.AutoSize = True
        Me.chkDitherOutput.BackColor = System.Drawing.Color.Transparent
        Me.chkDitherOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDitherOutput.ForeColor = System.Drawing.Color.White
        Me.chkDitherOutput.Location = New System.Drawing.Point(14, 234)
        Me.chkDitherOutput.Name = "chkDitherOutput"
        Me.chkDitherOutput.Size = New System.Drawing.Size(133, 19)
        Me.chkDitherOutput.TabIndex = 60
        Me.chkDitherOutput.Text = "Dither Form Fills"
        Me.chkDitherOutput.UseVisualStyleBackColor = False
        '
        'chkRemoveLines
        '
        Me.chkRemoveLines.AutoSize = True
        Me.chkRemoveLines.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveLines.ForeColor = System.Drawing.Color.White
        Me.chkRemoveLines.Location = New System.Drawing.Point(14, 64)
        Me.chkRemoveLines.Name = "chkRemoveLines"
        Me.chkRemoveLines.Size = New System.Drawing.Size(117, 19)
        Me.chkRemoveLines.TabIndex = 59
        Me.chkRemoveLines.Text = "Remove Lines"
        Me.chkRemoveLines.UseVisualStyleBackColor = False
        '
        'txtCropBorderSize
        '
        Me.txtCropBorderSize.Border.Class = "TextBoxBorder"
        Me.txtCropBorderSize.Location = New System.Drawing.Point(109, 279)
        Me.txtCropBorderSize.Name = "txtCropBorderSize"
        Me.txtCropBorderSize.Size = New System.Drawing.Size(36, 22)
        Me.txtCropBorderSize.TabIndex = 58
        Me.txtCropBorderSize.Visible = False
        '
        'numSpeckle
        '
        '
        '
        '
        Me.numSpeckle.BackgroundStyle.Class = "DateTimeInputBackground"
        '
        '
        '
        Me.numSpeckle.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.numSpeckle.ForeColor = System.Drawing.Color.MidnightBlue
        Me.numSpeckle.Location = New System.Drawing.Point(128, 96)
        Me.numSpeckle.Name = "numSpeckle"
        Me.numSpeckle.ShowUpDown = True
        Me.numSpeckle.Size = New System.Drawing.Size(42, 22)
        Me.numSpeckle.TabIndex = 57
        Me.numSpeckle.Value = 1
        Me.numSpeckle.Visible = False
        '
        'lblBorderSize2
        '
        Me.lblBorderSize2.AutoSize = True
        Me.lblBorderSize2.BackColor = System.Drawing.Color.Transparent
        Me.lblBorderSize2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBorderSize2.ForeColor = System.Drawing.Color.White
        Me.lblBorderSize2.Location = New System.Drawing.Point(146, 280)
        Me.lblBorderSize2.Name = "lblBorderSize2"
        Me.lblBorderSize2.Size = New System.Drawing.Size(45, 15)
        Me.lblBorderSize2.TabIndex = 55
        Me.lblBorderSize2.Text = "pixels"
        Me.lblBorderSize2.Visible = False
        '
        'lblBorderSize1
        '
        Me.lblBorderSize1.AutoSize = True
        Me.lblBorderSize1.BackColor = System.Drawing.Color.Transparent
        Me.lblBorderSize1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBorderSize1.ForeColor = System.Drawing.Color.White
        Me.lblBorderSize1.Location = New System.Drawing.Point(26, 280)
        Me.lblBorderSize1.Name = "lblBorderSize1"
        Me.lblBorderSize1.Size = New System.Drawing.Size(86, 15)
        Me.lblBorderSize1.TabIndex = 52
        Me.lblBorderSize1.Text = "Border Size:"
        Me.lblBorderSize1.Visible = False
        '
        'chkSmoothChars
        '
        Me.chkSmoothChars.AutoSize = True
        Me.chkSmoothChars.BackColor = System.Drawing.Color.Transparent
        Me.chkSmoothChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSmoothChars.ForeColor = System.Drawing.Color.White
        Me.chkSmoothChars.Location = New System.Drawing.Point(14, 206)
        Me.chkSmoothChars.Name = "chkSmoothChars"
        Me.chkSmoothChars.Size = New System.Drawing.Size(102, 19)
        Me.chkSmoothChars.TabIndex = 54
        Me.chkSmoothChars.Text = "SmoothText"
        Me.chkSmoothChars.UseVisualStyleBackColor = False
        '
        'chkInvertText
        '
        Me.chkInvertText.AutoSize = True
        Me.chkInvertText.BackColor = System.Drawing.Color.Transparent
        Me.chkInvertText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvertText.ForeColor = System.Drawing.Color.White
        Me.chkInvertText.Location = New System.Drawing.Point(119, 12)
        Me.chkInvertText.Name = "chkInvertText"
        Me.chkInvertText.Size = New System.Drawing.Size(92, 19)
        Me.chkInvertText.TabIndex = 38
        Me.chkInvertText.Text = "Invert Text"
        Me.chkInvertText.UseVisualStyleBackColor = False
        Me.chkInvertText.Visible = False
        '
        'chkCropON
        '
        Me.chkCropON.AutoSize = True
        Me.chkCropON.BackColor = System.Drawing.Color.Transparent
        Me.chkCropON.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCropON.ForeColor = System.Drawing.Color.White
        Me.chkCropON.Location = New System.Drawing.Point(14, 261)
        Me.chkCropON.Name = "chkCropON"
        Me.chkCropON.Size = New System.Drawing.Size(119, 19)
        Me.chkCropON.TabIndex = 45
        Me.chkCropON.Text = "Reset Margins"
        Me.chkCropON.UseVisualStyleBackColor = False
        '
        'chkStraightenPage
        '
        Me.chkStraightenPage.AutoSize = True
        Me.chkStraightenPage.BackColor = System.Drawing.Color.Transparent
        Me.chkStraightenPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStraightenPage.ForeColor = System.Drawing.Color.White
        Me.chkStraightenPage.Location = New System.Drawing.Point(14, 31)
        Me.chkStraightenPage.Name = "chkStraightenPage"
        Me.chkStraightenPage.Size = New System.Drawing.Size(129, 19)
        Me.chkStraightenPage.TabIndex = 50
        Me.chkStraightenPage.Text = "Straighten Page"
        Me.chkStraightenPage.UseVisualStyleBackColor = False
        '
        'lblSpeckle2
        '
        Me.lblSpeckle2.AutoSize = True
        Me.lblSpeckle2.BackColor = System.Drawing.Color.Transparent
        Me.lblSpeckle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeckle2.ForeColor = System.Drawing.Color.White
        Me.lblSpeckle2.Location = New System.Drawing.Point(133, 119)
        Me.lblSpeckle2.Name = "lblSpeckle2"
        Me.lblSpeckle2.Size = New System.Drawing.Size(45, 15)
        Me.lblSpeckle2.TabIndex = 49
        Me.lblSpeckle2.Text = "pixels"
        Me.lblSpeckle2.Visible = False
        '
        'chkRemoveNoise
        '
        Me.chkRemoveNoise.AutoSize = True
        Me.chkRemoveNoise.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveNoise.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkRemoveNoise.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRemoveNoise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveNoise.ForeColor = System.Drawing.Color.White
        Me.chkRemoveNoise.Location = New System.Drawing.Point(14, 97)
        Me.chkRemoveNoise.Name = "chkRemoveNoise"
        Me.chkRemoveNoise.Size = New System.Drawing.Size(119, 19)
        Me.chkRemoveNoise.TabIndex = 46
        Me.chkRemoveNoise.Text = "Remove Noise"
        Me.chkRemoveNoise.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(222, 194)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 32)
        Me.Button5.TabIndex = 107
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnPreviewTif
        '
        Me.btnPreviewTif.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviewTif.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPreviewTif.Location = New System.Drawing.Point(205, 4)
        Me.btnPreviewTif.Name = "btnPreviewTif"
        Me.btnPreviewTif.Size = New System.Drawing.Size(70, 46)
        Me.btnPreviewTif.TabIndex = 48
        Me.btnPreviewTif.Text = "Open TIF/PDF"
        Me.btnPreviewTif.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.optNone)
        Me.GroupBox14.Controls.Add(Me.optThin)
        Me.GroupBox14.Controls.Add(Me.optThicken)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.SaddleBrown
        Me.GroupBox14.Location = New System.Drawing.Point(663, 46)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(137, 139)
        Me.GroupBox14.TabIndex = 41
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Thicken or Thin"
        Me.GroupBox14.Visible = False
        '
        'optNone
        '
        Me.optNone.AutoSize = True
        Me.optNone.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.optNone.Location = New System.Drawing.Point(24, 92)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(59, 20)
        Me.optNone.TabIndex = 2
        Me.optNone.TabStop = True
        Me.optNone.Text = "None"
        Me.optNone.UseVisualStyleBackColor = True
        '
        'optThin
        '
        Me.optThin.AutoSize = True
        Me.optThin.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.optThin.Location = New System.Drawing.Point(23, 61)
        Me.optThin.Name = "optThin"
        Me.optThin.Size = New System.Drawing.Size(54, 20)
        Me.optThin.TabIndex = 1
        Me.optThin.TabStop = True
        Me.optThin.Text = "Thin"
        Me.optThin.UseVisualStyleBackColor = True
        '
        'optThicken
        '
        Me.optThicken.AutoSize = True
        Me.optThicken.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.optThicken.Location = New System.Drawing.Point(23, 30)
        Me.optThicken.Name = "optThicken"
        Me.optThicken.Size = New System.Drawing.Size(76, 20)
        Me.optThicken.TabIndex = 0
        Me.optThicken.TabStop = True
        Me.optThicken.Text = "Thicken"
        Me.optThicken.UseVisualStyleBackColor = True
        '
        'chkRemoveHalftones
        '
        Me.chkRemoveHalftones.AutoSize = True
        Me.chkRemoveHalftones.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveHalftones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveHalftones.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.chkRemoveHalftones.Location = New System.Drawing.Point(133, 4)
        Me.chkRemoveHalftones.Name = "chkRemoveHalftones"
        Me.chkRemoveHalftones.Size = New System.Drawing.Size(143, 19)
        Me.chkRemoveHalftones.TabIndex = 35
        Me.chkRemoveHalftones.Text = "Remove Halftones"
        Me.chkRemoveHalftones.UseVisualStyleBackColor = False
        Me.chkRemoveHalftones.Visible = False
        '
        'LinklblLine
        '
        Me.LinklblLine.AutoSize = True
        Me.LinklblLine.BackColor = System.Drawing.Color.Transparent
        Me.LinklblLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinklblLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinklblLine.LinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinklblLine.Location = New System.Drawing.Point(460, 0)
        Me.LinklblLine.Name = "LinklblLine"
        Me.LinklblLine.Size = New System.Drawing.Size(97, 15)
        Me.LinklblLine.TabIndex = 33
        Me.LinklblLine.TabStop = True
        Me.LinklblLine.Text = "Set Line Options"
        Me.LinklblLine.Visible = False
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(222, 148)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 32)
        Me.Button6.TabIndex = 106
        Me.Button6.UseVisualStyleBackColor = True
        '
        'lblBlankPage
        '
        Me.lblBlankPage.AutoSize = True
        Me.lblBlankPage.BackColor = System.Drawing.Color.Transparent
        Me.lblBlankPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlankPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBlankPage.Location = New System.Drawing.Point(637, 28)
        Me.lblBlankPage.Name = "lblBlankPage"
        Me.lblBlankPage.Size = New System.Drawing.Size(94, 15)
        Me.lblBlankPage.TabIndex = 29
        Me.lblBlankPage.Text = "Blank page  (%)"
        Me.lblBlankPage.Visible = False
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(222, 56)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 32)
        Me.Button8.TabIndex = 104
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(222, 102)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 32)
        Me.Button7.TabIndex = 105
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.optRotationAuto)
        Me.GroupBox9.Controls.Add(Me.optRotation270)
        Me.GroupBox9.Controls.Add(Me.optRotation180)
        Me.GroupBox9.Controls.Add(Me.optRotationNo)
        Me.GroupBox9.Controls.Add(Me.optRotation90)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox9.Location = New System.Drawing.Point(12, 360)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(162, 117)
        Me.GroupBox9.TabIndex = 22
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Rotate Pages"
        '
        'optRotationAuto
        '
        Me.optRotationAuto.AutoSize = True
        Me.optRotationAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRotationAuto.ForeColor = System.Drawing.Color.White
        Me.optRotationAuto.Location = New System.Drawing.Point(19, 76)
        Me.optRotationAuto.Name = "optRotationAuto"
        Me.optRotationAuto.Size = New System.Drawing.Size(111, 19)
        Me.optRotationAuto.TabIndex = 5
        Me.optRotationAuto.Text = "Auto Rotation"
        Me.optRotationAuto.UseVisualStyleBackColor = True
        '
        'optRotation270
        '
        Me.optRotation270.AutoSize = True
        Me.optRotation270.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRotation270.ForeColor = System.Drawing.Color.White
        Me.optRotation270.Location = New System.Drawing.Point(12, 45)
        Me.optRotation270.Name = "optRotation270"
        Me.optRotation270.Size = New System.Drawing.Size(49, 19)
        Me.optRotation270.TabIndex = 4
        Me.optRotation270.TabStop = True
        Me.optRotation270.Text = "270"
        Me.optRotation270.UseVisualStyleBackColor = True
        '
        'optRotation180
        '
        Me.optRotation180.AutoSize = True
        Me.optRotation180.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRotation180.ForeColor = System.Drawing.Color.White
        Me.optRotation180.Location = New System.Drawing.Point(80, 20)
        Me.optRotation180.Name = "optRotation180"
        Me.optRotation180.Size = New System.Drawing.Size(49, 19)
        Me.optRotation180.TabIndex = 3
        Me.optRotation180.TabStop = True
        Me.optRotation180.Text = "180"
        Me.optRotation180.UseVisualStyleBackColor = True
        '
        'optRotationNo
        '
        Me.optRotationNo.AutoSize = True
        Me.optRotationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRotationNo.ForeColor = System.Drawing.Color.White
        Me.optRotationNo.Location = New System.Drawing.Point(80, 45)
        Me.optRotationNo.Name = "optRotationNo"
        Me.optRotationNo.Size = New System.Drawing.Size(59, 19)
        Me.optRotationNo.TabIndex = 2
        Me.optRotationNo.Text = "None"
        Me.optRotationNo.UseVisualStyleBackColor = True
        '
        'optRotation90
        '
        Me.optRotation90.AutoSize = True
        Me.optRotation90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRotation90.ForeColor = System.Drawing.Color.White
        Me.optRotation90.Location = New System.Drawing.Point(12, 20)
        Me.optRotation90.Name = "optRotation90"
        Me.optRotation90.Size = New System.Drawing.Size(41, 19)
        Me.optRotation90.TabIndex = 1
        Me.optRotation90.Text = "90"
        Me.optRotation90.UseVisualStyleBackColor = True
        '
        'tabIO
        '
        Me.tabIO.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabIO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabIO.Controls.Add(Me.grpLocation)
        Me.tabIO.Controls.Add(Me.GroupCSV)
        Me.tabIO.Controls.Add(Me.GroupBox17)
        Me.tabIO.Controls.Add(Me.GroupBox5)
        Me.tabIO.Controls.Add(Me.GroupBox6)
        Me.tabIO.Controls.Add(Me.GroupBox2)
        Me.tabIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabIO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabIO.Location = New System.Drawing.Point(4, 32)
        Me.tabIO.Margin = New System.Windows.Forms.Padding(0)
        Me.tabIO.Name = "tabIO"
        Me.tabIO.Size = New System.Drawing.Size(835, 506)
        Me.tabIO.TabIndex = 0
        Me.tabIO.Text = "Input/Output "
        '
        'grpLocation
        '
        Me.grpLocation.Controls.Add(Me.chkUseRestServices)
        Me.grpLocation.Controls.Add(Me.numFTPPort)
        Me.grpLocation.Controls.Add(Me.Label48)
        Me.grpLocation.Controls.Add(Me.btnPrivateKeyFile)
        Me.grpLocation.Controls.Add(Me.Label46)
        Me.grpLocation.Controls.Add(Me.txtPassphrase)
        Me.grpLocation.Controls.Add(Me.txtPrivateKeyFile)
        Me.grpLocation.Controls.Add(Me.Label47)
        Me.grpLocation.Controls.Add(Me.Label45)
        Me.grpLocation.Controls.Add(Me.txtFTPSubFolder)
        Me.grpLocation.Controls.Add(Me.chkIsSecureFTP)
        Me.grpLocation.Controls.Add(Me.btnTestFTP)
        Me.grpLocation.Controls.Add(Me.lblpvPassword)
        Me.grpLocation.Controls.Add(Me.txtUploadServerPassword)
        Me.grpLocation.Controls.Add(Me.lblpvUserName)
        Me.grpLocation.Controls.Add(Me.txtUploadServerUserName)
        Me.grpLocation.Controls.Add(Me.lblPVServer)
        Me.grpLocation.Controls.Add(Me.txtUploadServer)
        Me.grpLocation.Controls.Add(Me.chkPosttoHTTP)
        Me.grpLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLocation.ForeColor = System.Drawing.Color.Gold
        Me.grpLocation.Location = New System.Drawing.Point(342, 300)
        Me.grpLocation.Name = "grpLocation"
        Me.grpLocation.Size = New System.Drawing.Size(485, 189)
        Me.grpLocation.TabIndex = 75
        Me.grpLocation.TabStop = False
        Me.grpLocation.Text = "Upload to FTP Site (Pro Only)"
        '
        'chkUseRestServices
        '
        Me.chkUseRestServices.AutoSize = True
        Me.chkUseRestServices.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseRestServices.ForeColor = System.Drawing.Color.White
        Me.chkUseRestServices.Location = New System.Drawing.Point(40, 74)
        Me.chkUseRestServices.Name = "chkUseRestServices"
        Me.chkUseRestServices.Size = New System.Drawing.Size(122, 20)
        Me.chkUseRestServices.TabIndex = 97
        Me.chkUseRestServices.Text = "Azure Services"
        Me.chkUseRestServices.UseVisualStyleBackColor = True
        '
        'numFTPPort
        '
        Me.numFTPPort.Location = New System.Drawing.Point(85, 98)
        Me.numFTPPort.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numFTPPort.Name = "numFTPPort"
        Me.numFTPPort.Size = New System.Drawing.Size(58, 22)
        Me.numFTPPort.TabIndex = 96
        Me.numFTPPort.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label48.Location = New System.Drawing.Point(41, 100)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(38, 16)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "Port:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnPrivateKeyFile
        '
        Me.btnPrivateKeyFile.Location = New System.Drawing.Point(431, 129)
        Me.btnPrivateKeyFile.Name = "btnPrivateKeyFile"
        Me.btnPrivateKeyFile.Size = New System.Drawing.Size(24, 23)
        Me.btnPrivateKeyFile.TabIndex = 94
        Me.btnPrivateKeyFile.Text = "..."
        Me.btnPrivateKeyFile.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(164, 159)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(95, 16)
        Me.Label46.TabIndex = 93
        Me.Label46.Text = "Passphrase:"
        '
        'txtPassphrase
        '
        Me.txtPassphrase.Location = New System.Drawing.Point(264, 156)
        Me.txtPassphrase.Name = "txtPassphrase"
        Me.txtPassphrase.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassphrase.Size = New System.Drawing.Size(182, 22)
        Me.txtPassphrase.TabIndex = 92
        '
        'txtPrivateKeyFile
        '
        Me.txtPrivateKeyFile.Location = New System.Drawing.Point(264, 130)
        Me.txtPrivateKeyFile.Name = "txtPrivateKeyFile"
        Me.txtPrivateKeyFile.Size = New System.Drawing.Size(161, 22)
        Me.txtPrivateKeyFile.TabIndex = 91
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(138, 131)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(121, 16)
        Me.Label47.TabIndex = 90
        Me.Label47.Text = "Private Key File:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Location = New System.Drawing.Point(187, 56)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(78, 16)
        Me.Label45.TabIndex = 89
        Me.Label45.Text = "SubFolder:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFTPSubFolder
        '
        Me.txtFTPSubFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTPSubFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTPSubFolder.Location = New System.Drawing.Point(271, 56)
        Me.txtFTPSubFolder.Name = "txtFTPSubFolder"
        Me.txtFTPSubFolder.Size = New System.Drawing.Size(185, 22)
        Me.txtFTPSubFolder.TabIndex = 88
        '
        'chkIsSecureFTP
        '
        Me.chkIsSecureFTP.AutoSize = True
        Me.chkIsSecureFTP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSecureFTP.ForeColor = System.Drawing.Color.White
        Me.chkIsSecureFTP.Location = New System.Drawing.Point(40, 48)
        Me.chkIsSecureFTP.Name = "chkIsSecureFTP"
        Me.chkIsSecureFTP.Size = New System.Drawing.Size(101, 20)
        Me.chkIsSecureFTP.TabIndex = 87
        Me.chkIsSecureFTP.Text = "Secure FTP"
        Me.chkIsSecureFTP.UseVisualStyleBackColor = True
        '
        'btnTestFTP
        '
        Me.btnTestFTP.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnTestFTP.BackColor = System.Drawing.Color.Transparent
        Me.btnTestFTP.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnTestFTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestFTP.ForeColor = System.Drawing.Color.Navy
        Me.btnTestFTP.Location = New System.Drawing.Point(44, 139)
        Me.btnTestFTP.Name = "btnTestFTP"
        Me.btnTestFTP.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.btnTestFTP.Size = New System.Drawing.Size(69, 35)
        Me.btnTestFTP.TabIndex = 86
        Me.btnTestFTP.Text = "Test"
        '
        'lblpvPassword
        '
        Me.lblpvPassword.AutoSize = True
        Me.lblpvPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpvPassword.ForeColor = System.Drawing.Color.White
        Me.lblpvPassword.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpvPassword.Location = New System.Drawing.Point(334, 79)
        Me.lblpvPassword.Name = "lblpvPassword"
        Me.lblpvPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpvPassword.Size = New System.Drawing.Size(73, 16)
        Me.lblpvPassword.TabIndex = 78
        Me.lblpvPassword.Text = "Password:"
        Me.lblpvPassword.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUploadServerPassword
        '
        Me.txtUploadServerPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtUploadServerPassword.Enabled = False
        Me.txtUploadServerPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUploadServerPassword.Location = New System.Drawing.Point(347, 97)
        Me.txtUploadServerPassword.Name = "txtUploadServerPassword"
        Me.txtUploadServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUploadServerPassword.Size = New System.Drawing.Size(133, 22)
        Me.txtUploadServerPassword.TabIndex = 77
        '
        'lblpvUserName
        '
        Me.lblpvUserName.AutoSize = True
        Me.lblpvUserName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpvUserName.ForeColor = System.Drawing.Color.White
        Me.lblpvUserName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpvUserName.Location = New System.Drawing.Point(189, 78)
    End Sub

End Class
