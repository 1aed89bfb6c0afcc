Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        '
        'expTextPanel
        '
        expTextPanel.Expanded = False
        expTextPanel.ExpandedBounds = New System.Drawing.Rectangle(0, 0, 201, 392)
        expTextPanel.ExpandOnTitleClick = True
        expTextPanel.Location = New System.Drawing.Point(0, 0)
        expTextPanel.Name = "expTextPanel"
        expTextPanel.Size = New System.Drawing.Size(30, 466)
        expTextPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        expTextPanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        expTextPanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        expTextPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        expTextPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        expTextPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        expTextPanel.Style.GradientAngle = 90
        expTextPanel.TabIndex = 107
        expTextPanel.Text = "Extracted Text"
        expTextPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        expTextPanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        expTextPanel.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        expTextPanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RoundedWithBottomLine
        expTextPanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        expTextPanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        expTextPanel.TitleStyle.GradientAngle = 90
        expTextPanel.TitleText = "Extracted Text"
        '
        'RichTextBox1
        '
        RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        RichTextBox1.Location = New System.Drawing.Point(0, 26)
        RichTextBox1.Name = "RichTextBox1"
        RichTextBox1.Size = New System.Drawing.Size(30, 366)
        RichTextBox1.TabIndex = 1
        RichTextBox1.Text = ""
        '
        'GdViewerRegex
        '
        GdViewerRegex.AllowDrop = True
        GdViewerRegex.AllowDropFile = False
        GdViewerRegex.AnimateGIF = False
        GdViewerRegex.AnnotationDropShadow = False
        GdViewerRegex.AutoScrollMargin = New System.Drawing.Size(0, 0)
        GdViewerRegex.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        GdViewerRegex.AutoSize = True
        GdViewerRegex.BackColor = System.Drawing.Color.PowderBlue
        GdViewerRegex.BackgroundImage = Nothing
        GdViewerRegex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        GdViewerRegex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        GdViewerRegex.ContinuousViewMode = False
        GdViewerRegex.Cursor = System.Windows.Forms.Cursors.Hand
        GdViewerRegex.DisplayQuality = CType(4, GdPicture11.DisplayQuality)
        GdViewerRegex.DisplayQualityAuto = False
        GdViewerRegex.Dock = System.Windows.Forms.DockStyle.Fill
        GdViewerRegex.DocumentAlignment = CType(6, GdPicture11.ViewerDocumentAlignment)
        GdViewerRegex.DocumentPosition = CType(2, GdPicture11.ViewerDocumentPosition)
        GdViewerRegex.EnabledProgressBar = True
        GdViewerRegex.EnableICM = False
        GdViewerRegex.EnableMenu = False
        GdViewerRegex.EnableMouseWheel = True
        GdViewerRegex.ForceScrollBars = False
        GdViewerRegex.ForceTemporaryModeForImage = False
        GdViewerRegex.ForceTemporaryModeForPDF = False
        GdViewerRegex.ForeColor = System.Drawing.Color.Black
        GdViewerRegex.Gamma = CType(1.0!, Single)
        GdViewerRegex.HQAnnotationRendering = True
        GdViewerRegex.IgnoreDocumentResolution = False
        GdViewerRegex.KeepDocumentPosition = False
        GdViewerRegex.Location = New System.Drawing.Point(0, 0)
        GdViewerRegex.LockViewer = False
        GdViewerRegex.MagnifierHeight = 90
        GdViewerRegex.MagnifierWidth = 160
        GdViewerRegex.MagnifierZoomX = CType(2.0!, Single)
        GdViewerRegex.MagnifierZoomY = CType(2.0!, Single)
        GdViewerRegex.MouseButtonForMouseMode = CType(1, GdPicture11.MouseButton)
        GdViewerRegex.MouseMode = CType(2, GdPicture11.ViewerMouseMode)
        GdViewerRegex.MouseWheelMode = CType(0, GdPicture11.ViewerMouseWheelMode)
        GdViewerRegex.Name = "GdViewerRegex"
        GdViewerRegex.OptimizeDrawingSpeed = False
        GdViewerRegex.PdfDisplayFormField = True
        GdViewerRegex.PdfEnableFileLinks = True
        GdViewerRegex.PdfEnableLinks = True
        GdViewerRegex.PdfShowDialogForPassword = True
        GdViewerRegex.PdfVerifyDigitalCertificates = False
        GdViewerRegex.RectBorderColor = System.Drawing.Color.Black
        GdViewerRegex.RectBorderSize = 1
        GdViewerRegex.RectIsEditable = True
        GdViewerRegex.RegionsAreEditable = True
        GdViewerRegex.ScrollBars = False
        GdViewerRegex.ScrollLargeChange = CType(50, Short)
        GdViewerRegex.ScrollSmallChange = CType(1, Short)
        GdViewerRegex.SilentMode = False
        GdViewerRegex.Size = New System.Drawing.Size(342, 466)
        GdViewerRegex.TabIndex = 86
        GdViewerRegex.Zoom = 0.001R
        GdViewerRegex.ZoomCenterAtMousePosition = False
        GdViewerRegex.ZoomMode = CType(2, GdPicture11.ViewerZoomMode)
        GdViewerRegex.ZoomStep = 25
        '
        'OverlayPanel
        '
        OverlayPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        OverlayPanel.CanvasColor = System.Drawing.SystemColors.Control
        OverlayPanel.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        OverlayPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        OverlayPanel.Controls.Add(thumbRegex)
        OverlayPanel.Dock = System.Windows.Forms.DockStyle.Fill
        OverlayPanel.ExpandOnTitleClick = True
        OverlayPanel.Location = New System.Drawing.Point(0, 0)
        OverlayPanel.Name = "OverlayPanel"
        OverlayPanel.Size = New System.Drawing.Size(240, 466)
        OverlayPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        OverlayPanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        OverlayPanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        OverlayPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        OverlayPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        OverlayPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        OverlayPanel.Style.GradientAngle = 90
        OverlayPanel.TabIndex = 90
        OverlayPanel.Text = "Pages Panel"
        OverlayPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        OverlayPanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        OverlayPanel.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        OverlayPanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RoundedWithBottomLine
        OverlayPanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        OverlayPanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        OverlayPanel.TitleStyle.GradientAngle = 90
        OverlayPanel.TitleText = "Pages"
        '
        'thumbRegex
        '
        thumbRegex.AllowDropFiles = False
        thumbRegex.AllowMoveItems = False
        thumbRegex.BackColor = System.Drawing.Color.White
        thumbRegex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        thumbRegex.CheckBoxes = True
        thumbRegex.CheckBoxesMarginLeft = CType(0, Short)
        thumbRegex.CheckBoxesMarginTop = CType(0, Short)
        thumbRegex.DisplayAnnotations = True
        thumbRegex.Dock = System.Windows.Forms.DockStyle.Fill
        thumbRegex.HorizontalTextAlignment = CType(1, GdPicture11.TextAlignment)
        thumbRegex.HotTracking = False
        thumbRegex.Location = New System.Drawing.Point(0, 26)
        thumbRegex.LockGdViewerEvents = False
        thumbRegex.Margin = New System.Windows.Forms.Padding(2)
        thumbRegex.MultiSelect = False
        thumbRegex.Name = "thumbRegex"
        thumbRegex.OwnDrop = False
        thumbRegex.PauseThumbsLoading = False
        thumbRegex.PreloadAllItems = False
        thumbRegex.RotateExif = True
        thumbRegex.SelectedThumbnailBackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        thumbRegex.ShowText = True
        thumbRegex.Size = New System.Drawing.Size(240, 440)
        thumbRegex.TabIndex = 3
        thumbRegex.TextMarginLeft = CType(0, Short)
        thumbRegex.TextMarginTop = CType(0, Short)
        thumbRegex.ThumbnailAlignment = CType(2, GdPicture11.ThumbnailAlignment)
        thumbRegex.ThumbnailBackColor = System.Drawing.Color.Gray
        thumbRegex.ThumbnailBorder = True
        thumbRegex.ThumbnailSize = New System.Drawing.Size(64, 64)
        thumbRegex.ThumbnailSpacing = New System.Drawing.Size(0, 0)
        thumbRegex.VerticalTextAlignment = CType(1, GdPicture11.TextAlignment)
        '
        'btnRotate
        '
        btnRotate.Image = CType(resources.GetObject("btnRotate.Image"), System.Drawing.Image)
        btnRotate.Location = New System.Drawing.Point(170, 168)
        btnRotate.Name = "btnRotate"
        btnRotate.Size = New System.Drawing.Size(36, 32)
        btnRotate.TabIndex = 103
        btnRotate.UseVisualStyleBackColor = True
        '
        'btnPan
        '
        btnPan.Image = CType(resources.GetObject("btnPan.Image"), System.Drawing.Image)
        btnPan.Location = New System.Drawing.Point(170, 128)
        btnPan.Name = "btnPan"
        btnPan.Size = New System.Drawing.Size(36, 32)
        btnPan.TabIndex = 102
        btnPan.UseVisualStyleBackColor = True
        '
        'btnZoomWin
        '
        btnZoomWin.Image = CType(resources.GetObject("btnZoomWin.Image"), System.Drawing.Image)
        btnZoomWin.Location = New System.Drawing.Point(170, 88)
        btnZoomWin.Name = "btnZoomWin"
        btnZoomWin.Size = New System.Drawing.Size(36, 32)
        btnZoomWin.TabIndex = 101
        btnZoomWin.UseVisualStyleBackColor = True
        '
        'btnZoomWidth
        '
        btnZoomWidth.Image = CType(resources.GetObject("btnZoomWidth.Image"), System.Drawing.Image)
        btnZoomWidth.Location = New System.Drawing.Point(170, 48)
        btnZoomWidth.Name = "btnZoomWidth"
        btnZoomWidth.Size = New System.Drawing.Size(36, 32)
        btnZoomWidth.TabIndex = 100
        btnZoomWidth.UseVisualStyleBackColor = True
        '
        'btnZoomExtents
        '
        btnZoomExtents.Image = CType(resources.GetObject("btnZoomExtents.Image"), System.Drawing.Image)
        btnZoomExtents.Location = New System.Drawing.Point(170, 8)
        btnZoomExtents.Name = "btnZoomExtents"
        btnZoomExtents.Size = New System.Drawing.Size(36, 32)
        btnZoomExtents.TabIndex = 99
        btnZoomExtents.UseVisualStyleBackColor = True
        '
        'btnShowRegexSplitPages
        '
        btnShowRegexSplitPages.ForeColor = System.Drawing.Color.Navy
        btnShowRegexSplitPages.Location = New System.Drawing.Point(27, 69)
        btnShowRegexSplitPages.Name = "btnShowRegexSplitPages"
        btnShowRegexSplitPages.Size = New System.Drawing.Size(125, 31)
        btnShowRegexSplitPages.TabIndex = 98
        btnShowRegexSplitPages.Text = "Show Split Breaks"
        btnShowRegexSplitPages.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Button3.ForeColor = System.Drawing.Color.Navy
        Button3.Location = New System.Drawing.Point(27, 101)
        Button3.Name = "Button3"
        Button3.Size = New System.Drawing.Size(125, 31)
        Button3.TabIndex = 97
        Button3.Text = "Show Empty Pages"
        Button3.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.BackColor = System.Drawing.Color.Transparent
        Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Label28.Location = New System.Drawing.Point(6, 188)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(98, 15)
        Label28.TabIndex = 96
        Label28.Text = "Extracted Text"
        '
        'txtPageSelected
        '
        txtPageSelected.Location = New System.Drawing.Point(15, 207)
        txtPageSelected.Multiline = True
        txtPageSelected.Name = "txtPageSelected"
        txtPageSelected.Size = New System.Drawing.Size(207, 259)
        txtPageSelected.TabIndex = 95
        '
        'btnLoadRegexTest
        '
        btnLoadRegexTest.ForeColor = System.Drawing.Color.Navy
        btnLoadRegexTest.Location = New System.Drawing.Point(17, 21)
        btnLoadRegexTest.Name = "btnLoadRegexTest"
        btnLoadRegexTest.Size = New System.Drawing.Size(145, 40)
        btnLoadRegexTest.TabIndex = 91
        btnLoadRegexTest.Text = "Load Test File"
        btnLoadRegexTest.UseVisualStyleBackColor = True
        '
        'TabRegexBuild
        '
        TabRegexBuild.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        TabRegexBuild.Controls.Add(grpHeader)
        TabRegexBuild.Controls.Add(GroupBox23)
        TabRegexBuild.Controls.Add(chkRegexMultiline)
        TabRegexBuild.Controls.Add(chkSplitatRegex)
        TabRegexBuild.Controls.Add(chkRegexIgnoreWhiteSpace)
        TabRegexBuild.Controls.Add(chkRegexIgnoreCase)
        TabRegexBuild.Controls.Add(grpFields)
        TabRegexBuild.Controls.Add(grpRegexOptions)
        TabRegexBuild.Location = New System.Drawing.Point(4, 24)
        TabRegexBuild.Name = "TabRegexBuild"
        TabRegexBuild.Padding = New System.Windows.Forms.Padding(3)
        TabRegexBuild.Size = New System.Drawing.Size(821, 472)
        TabRegexBuild.TabIndex = 0
        TabRegexBuild.Text = "Data Mining"
        '
        'grpHeader
        '
        grpHeader.Controls.Add(chkSaveHeaderPages)
        grpHeader.Controls.Add(intInputHeaderPages)
        grpHeader.ForeColor = System.Drawing.Color.Gold
        grpHeader.Location = New System.Drawing.Point(17, 414)
        grpHeader.Name = "grpHeader"
        grpHeader.Size = New System.Drawing.Size(515, 52)
        grpHeader.TabIndex = 55
        grpHeader.TabStop = False
        grpHeader.Text = "Document Header"
        '
        'chkSaveHeaderPages
        '
        chkSaveHeaderPages.AutoSize = True
        chkSaveHeaderPages.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSaveHeaderPages.ForeColor = System.Drawing.Color.White
        chkSaveHeaderPages.Location = New System.Drawing.Point(17, 20)
        chkSaveHeaderPages.Name = "chkSaveHeaderPages"
        chkSaveHeaderPages.Size = New System.Drawing.Size(137, 19)
        chkSaveHeaderPages.TabIndex = 19
        chkSaveHeaderPages.Text = "Save Header Pages"
        chkSaveHeaderPages.UseVisualStyleBackColor = True
        '
        'intInputHeaderPages
        '
        intInputHeaderPages.BackgroundStyle.Class = "DateTimeInputBackground"
        intInputHeaderPages.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        intInputHeaderPages.ForeColor = System.Drawing.Color.Black
        intInputHeaderPages.Location = New System.Drawing.Point(176, 19)
        intInputHeaderPages.MaxValue = 255
        intInputHeaderPages.MinValue = 1
        intInputHeaderPages.Name = "intInputHeaderPages"
        intInputHeaderPages.ShowUpDown = True
        intInputHeaderPages.Size = New System.Drawing.Size(55, 21)
        intInputHeaderPages.TabIndex = 20
        intInputHeaderPages.Value = 1
        '
        'GroupBox23
        '
        GroupBox23.Controls.Add(Label25)
        GroupBox23.Controls.Add(txtRegexPageDefinition)
        GroupBox23.ForeColor = System.Drawing.Color.Gold
        GroupBox23.Location = New System.Drawing.Point(211, 6)
        GroupBox23.Name = "GroupBox23"
        GroupBox23.Size = New System.Drawing.Size(487, 72)
        GroupBox23.TabIndex = 54
        GroupBox23.TabStop = False
        GroupBox23.Text = "Text File Page Definitions"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.White
        Label25.Location = New System.Drawing.Point(6, 19)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(195, 15)
        Label25.TabIndex = 22
        Label25.Text = "Page Matching Script for .txt files"
        '
        'txtRegexPageDefinition
        '
        txtRegexPageDefinition.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexPageDefinition.Location = New System.Drawing.Point(18, 37)
        txtRegexPageDefinition.Multiline = True
        txtRegexPageDefinition.Name = "txtRegexPageDefinition"
        txtRegexPageDefinition.Size = New System.Drawing.Size(365, 25)
        txtRegexPageDefinition.TabIndex = 21
        txtRegexPageDefinition.Text = "(?<page>######.*######)"
        '
        'chkRegexMultiline
        '
        chkRegexMultiline.AutoSize = True
        chkRegexMultiline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexMultiline.ForeColor = System.Drawing.Color.White
        chkRegexMultiline.Location = New System.Drawing.Point(399, 376)
        chkRegexMultiline.Name = "chkRegexMultiline"
        chkRegexMultiline.Size = New System.Drawing.Size(86, 19)
        chkRegexMultiline.TabIndex = 53
        chkRegexMultiline.Text = "MultiLine"
        chkRegexMultiline.UseVisualStyleBackColor = True
        '
        'chkSplitatRegex
        '
        chkSplitatRegex.AutoSize = True
        chkSplitatRegex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSplitatRegex.ForeColor = System.Drawing.Color.White
        chkSplitatRegex.Location = New System.Drawing.Point(17, 49)
        chkSplitatRegex.Name = "chkSplitatRegex"
        chkSplitatRegex.Size = New System.Drawing.Size(126, 19)
        chkSplitatRegex.TabIndex = 25
        chkSplitatRegex.Text = "Split if Matched"
        chkSplitatRegex.UseVisualStyleBackColor = True
        '
        'chkRegexIgnoreWhiteSpace
        '
        chkRegexIgnoreWhiteSpace.AutoSize = True
        chkRegexIgnoreWhiteSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexIgnoreWhiteSpace.ForeColor = System.Drawing.Color.White
        chkRegexIgnoreWhiteSpace.Location = New System.Drawing.Point(211, 376)
        chkRegexIgnoreWhiteSpace.Name = "chkRegexIgnoreWhiteSpace"
        chkRegexIgnoreWhiteSpace.Size = New System.Drawing.Size(151, 19)
        chkRegexIgnoreWhiteSpace.TabIndex = 52
        chkRegexIgnoreWhiteSpace.Text = "Ignore White Space"
        chkRegexIgnoreWhiteSpace.UseVisualStyleBackColor = True
        '
        'chkRegexIgnoreCase
        '
        chkRegexIgnoreCase.AutoSize = True
        chkRegexIgnoreCase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexIgnoreCase.ForeColor = System.Drawing.Color.White
        chkRegexIgnoreCase.Location = New System.Drawing.Point(47, 376)
        chkRegexIgnoreCase.Name = "chkRegexIgnoreCase"
        chkRegexIgnoreCase.Size = New System.Drawing.Size(103, 19)
        chkRegexIgnoreCase.TabIndex = 51
        chkRegexIgnoreCase.Text = "Ignore Case"
        chkRegexIgnoreCase.UseVisualStyleBackColor = True
        '
        'grpFields
        '
        grpFields.Controls.Add(btnInsertFieldName)
        grpFields.Controls.Add(TabFields)
        grpFields.ForeColor = System.Drawing.Color.Gold
        grpFields.Location = New System.Drawing.Point(17, 179)
        grpFields.Name = "grpFields"
        grpFields.Size = New System.Drawing.Size(684, 187)
        grpFields.TabIndex = 50
        grpFields.TabStop = False
        grpFields.Text = "Index Fields"
        '
        'btnInsertFieldName
        '
        btnInsertFieldName.ForeColor = System.Drawing.Color.Navy
        btnInsertFieldName.Location = New System.Drawing.Point(382, 25)
        btnInsertFieldName.Name = "btnInsertFieldName"
        btnInsertFieldName.Size = New System.Drawing.Size(128, 25)
        btnInsertFieldName.TabIndex = 45
        btnInsertFieldName.Text = "Insert Field Name"
        btnInsertFieldName.UseVisualStyleBackColor = True
        '
        'TabFields
        '
        TabFields.Controls.Add(TabField1)
        TabFields.Controls.Add(TabField2)
        TabFields.Controls.Add(TabField3)
        TabFields.Controls.Add(TabField4)
        TabFields.Controls.Add(TabField5)
        TabFields.Location = New System.Drawing.Point(17, 29)
        TabFields.Name = "TabFields"
        TabFields.SelectedIndex = 0
        TabFields.Size = New System.Drawing.Size(647, 149)
        TabFields.TabIndex = 51
        '
        'TabField1
        '
        TabField1.BackColor = System.Drawing.Color.LightGray
        TabField1.Controls.Add(Label39)
        TabField1.Controls.Add(txtField1Title)
        TabField1.Controls.Add(chkRegexField1RemSp)
        TabField1.Controls.Add(Label29)
        TabField1.Controls.Add(txtRegexField1Remove)
        TabField1.Controls.Add(Label30)
        TabField1.Controls.Add(txtRegexField1)
        TabField1.Location = New System.Drawing.Point(4, 24)
        TabField1.Name = "TabField1"
        TabField1.Padding = New System.Windows.Forms.Padding(3)
        TabField1.Size = New System.Drawing.Size(639, 121)
        TabField1.TabIndex = 0
        TabField1.Text = "Field1"
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.ForeColor = System.Drawing.Color.Black
        Label39.Location = New System.Drawing.Point(236, 8)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(40, 15)
        Label39.TabIndex = 44
        Label39.Text = "Field1"
        '
        'txtField1Title
        '
        txtField1Title.Location = New System.Drawing.Point(282, 3)
        txtField1Title.Name = "txtField1Title"
        txtField1Title.Size = New System.Drawing.Size(104, 21)
        txtField1Title.TabIndex = 39
        '
        'chkRegexField1RemSp
        '
        chkRegexField1RemSp.AutoSize = True
        chkRegexField1RemSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexField1RemSp.ForeColor = System.Drawing.Color.Black
        chkRegexField1RemSp.Location = New System.Drawing.Point(239, 72)
        chkRegexField1RemSp.Name = "chkRegexField1RemSp"
        chkRegexField1RemSp.Size = New System.Drawing.Size(129, 19)
        chkRegexField1RemSp.TabIndex = 37
        chkRegexField1RemSp.Text = "Remove Spaces"
        chkRegexField1RemSp.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.ForeColor = System.Drawing.Color.Black
        Label29.Location = New System.Drawing.Point(11, 77)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(115, 15)
        Label29.TabIndex = 36
        Label29.Text = "Match and Remove"
        '
        'txtRegexField1Remove
        '
        txtRegexField1Remove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField1Remove.Location = New System.Drawing.Point(49, 95)
        txtRegexField1Remove.Name = "txtRegexField1Remove"
        txtRegexField1Remove.Size = New System.Drawing.Size(584, 21)
        txtRegexField1Remove.TabIndex = 35
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.ForeColor = System.Drawing.Color.Black
        Label30.Location = New System.Drawing.Point(6, 9)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(110, 15)
        Label30.TabIndex = 34
        Label30.Text = "Match and Extract"
        '
        'txtRegexField1
        '
        txtRegexField1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField1.Location = New System.Drawing.Point(49, 27)
        txtRegexField1.Multiline = True
        txtRegexField1.Name = "txtRegexField1"
        txtRegexField1.Size = New System.Drawing.Size(584, 44)
        txtRegexField1.TabIndex = 33
        '
        'TabField2
        '
        TabField2.BackColor = System.Drawing.Color.LightGray
        TabField2.Controls.Add(txtField2Title)
        TabField2.Controls.Add(Label40)
        TabField2.Controls.Add(chkRegexField2RemSp)
        TabField2.Controls.Add(Label31)
        TabField2.Controls.Add(txtRegexField2Remove)
        TabField2.Controls.Add(Label32)
        TabField2.Controls.Add(txtRegexField2)
        TabField2.Location = New System.Drawing.Point(4, 24)
        TabField2.Name = "TabField2"
        TabField2.Padding = New System.Windows.Forms.Padding(3)
        TabField2.Size = New System.Drawing.Size(639, 121)
        TabField2.TabIndex = 1
        TabField2.Text = "Field2"
        '
        'txtField2Title
        '
        txtField2Title.Location = New System.Drawing.Point(282, 3)
        txtField2Title.Name = "txtField2Title"
        txtField2Title.Size = New System.Drawing.Size(104, 21)
        txtField2Title.TabIndex = 44
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(236, 8)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(40, 15)
        Label40.TabIndex = 43
        Label40.Text = "Field2"
        '
        'chkRegexField2RemSp
        '
        chkRegexField2RemSp.AutoSize = True
        chkRegexField2RemSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexField2RemSp.ForeColor = System.Drawing.Color.Black
        chkRegexField2RemSp.Location = New System.Drawing.Point(239, 72)
        chkRegexField2RemSp.Name = "chkRegexField2RemSp"
        chkRegexField2RemSp.Size = New System.Drawing.Size(129, 19)
        chkRegexField2RemSp.TabIndex = 42
        chkRegexField2RemSp.Text = "Remove Spaces"
        chkRegexField2RemSp.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.Black
        Label31.Location = New System.Drawing.Point(11, 77)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(115, 15)
        Label31.TabIndex = 41
        Label31.Text = "Match and Remove"
        '
        'txtRegexField2Remove
        '
        txtRegexField2Remove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField2Remove.Location = New System.Drawing.Point(49, 95)
        txtRegexField2Remove.Name = "txtRegexField2Remove"
        txtRegexField2Remove.Size = New System.Drawing.Size(584, 21)
        txtRegexField2Remove.TabIndex = 40
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.ForeColor = System.Drawing.Color.Black
        Label32.Location = New System.Drawing.Point(6, 9)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(110, 15)
        Label32.TabIndex = 39
        Label32.Text = "Match and Extract"
        '
        'txtRegexField2
        '
        txtRegexField2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField2.Location = New System.Drawing.Point(49, 27)
        txtRegexField2.Multiline = True
        txtRegexField2.Name = "txtRegexField2"
        txtRegexField2.Size = New System.Drawing.Size(584, 44)
        txtRegexField2.TabIndex = 38
        '
        'TabField3
        '
        TabField3.BackColor = System.Drawing.Color.LightGray
        TabField3.Controls.Add(txtField3Title)
        TabField3.Controls.Add(Label41)
        TabField3.Controls.Add(chkRegexField3RemSp)
        TabField3.Controls.Add(Label33)
        TabField3.Controls.Add(txtRegexField3Remove)
        TabField3.Controls.Add(Label34)
        TabField3.Controls.Add(txtRegexField3)
        TabField3.Location = New System.Drawing.Point(4, 24)
        TabField3.Name = "TabField3"
        TabField3.Size = New System.Drawing.Size(639, 121)
        TabField3.TabIndex = 2
        TabField3.Text = "Field3"
        '
        'txtField3Title
        '
        txtField3Title.Location = New System.Drawing.Point(282, 3)
        txtField3Title.Name = "txtField3Title"
        txtField3Title.Size = New System.Drawing.Size(104, 21)
        txtField3Title.TabIndex = 49
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(236, 8)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(40, 15)
        Label41.TabIndex = 48
        Label41.Text = "Field3"
        '
        'chkRegexField3RemSp
        '
        chkRegexField3RemSp.AutoSize = True
        chkRegexField3RemSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexField3RemSp.ForeColor = System.Drawing.Color.Black
        chkRegexField3RemSp.Location = New System.Drawing.Point(239, 72)
        chkRegexField3RemSp.Name = "chkRegexField3RemSp"
        chkRegexField3RemSp.Size = New System.Drawing.Size(129, 19)
        chkRegexField3RemSp.TabIndex = 47
        chkRegexField3RemSp.Text = "Remove Spaces"
        chkRegexField3RemSp.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = System.Drawing.Color.Black
        Label33.Location = New System.Drawing.Point(11, 77)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(115, 15)
        Label33.TabIndex = 46
        Label33.Text = "Match and Remove"
        '
        'txtRegexField3Remove
        '
        txtRegexField3Remove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField3Remove.Location = New System.Drawing.Point(49, 95)
        txtRegexField3Remove.Name = "txtRegexField3Remove"
        txtRegexField3Remove.Size = New System.Drawing.Size(584, 21)
        txtRegexField3Remove.TabIndex = 45
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.Color.Black
        Label34.Location = New System.Drawing.Point(6, 9)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(110, 15)
        Label34.TabIndex = 44
        Label34.Text = "Match and Extract"
        '
        'txtRegexField3
        '
        txtRegexField3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField3.Location = New System.Drawing.Point(49, 27)
        txtRegexField3.Multiline = True
        txtRegexField3.Name = "txtRegexField3"
        txtRegexField3.Size = New System.Drawing.Size(584, 44)
        txtRegexField3.TabIndex = 43
        '
        'TabField4
        '
        TabField4.BackColor = System.Drawing.Color.LightGray
        TabField4.Controls.Add(txtField4Title)
        TabField4.Controls.Add(Label42)
        TabField4.Controls.Add(chkRegexField4RemSP)
        TabField4.Controls.Add(Label35)
        TabField4.Controls.Add(txtRegexField4Remove)
        TabField4.Controls.Add(Label36)
        TabField4.Controls.Add(txtRegexField4)
        TabField4.Location = New System.Drawing.Point(4, 24)
        TabField4.Name = "TabField4"
        TabField4.Size = New System.Drawing.Size(639, 121)
        TabField4.TabIndex = 3
        TabField4.Text = "Field4"
        '
        'txtField4Title
        '
        txtField4Title.Location = New System.Drawing.Point(282, 3)
        txtField4Title.Name = "txtField4Title"
        txtField4Title.Size = New System.Drawing.Size(104, 21)
        txtField4Title.TabIndex = 54
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(236, 8)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(40, 15)
        Label42.TabIndex = 53
        Label42.Text = "Field4"
        '
        'chkRegexField4RemSP
        '
        chkRegexField4RemSP.AutoSize = True
        chkRegexField4RemSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexField4RemSP.ForeColor = System.Drawing.Color.Black
        chkRegexField4RemSP.Location = New System.Drawing.Point(239, 72)
        chkRegexField4RemSP.Name = "chkRegexField4RemSP"
        chkRegexField4RemSP.Size = New System.Drawing.Size(129, 19)
        chkRegexField4RemSP.TabIndex = 52
        chkRegexField4RemSP.Text = "Remove Spaces"
        chkRegexField4RemSP.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.Color.Black
        Label35.Location = New System.Drawing.Point(11, 77)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(115, 15)
        Label35.TabIndex = 51
        Label35.Text = "Match and Remove"
        '
        'txtRegexField4Remove
        '
        txtRegexField4Remove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField4Remove.Location = New System.Drawing.Point(49, 95)
        txtRegexField4Remove.Name = "txtRegexField4Remove"
        txtRegexField4Remove.Size = New System.Drawing.Size(584, 21)
        txtRegexField4Remove.TabIndex = 50
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.ForeColor = System.Drawing.Color.Black
        Label36.Location = New System.Drawing.Point(6, 9)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(110, 15)
        Label36.TabIndex = 49
        Label36.Text = "Match and Extract"
        '
        'txtRegexField4
        '
        txtRegexField4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField4.Location = New System.Drawing.Point(49, 27)
        txtRegexField4.Multiline = True
        txtRegexField4.Name = "txtRegexField4"
        txtRegexField4.Size = New System.Drawing.Size(584, 44)
        txtRegexField4.TabIndex = 48
        '
        'TabField5
        '
        TabField5.BackColor = System.Drawing.Color.LightGray
        TabField5.Controls.Add(txtField5Title)
        TabField5.Controls.Add(Label43)
        TabField5.Controls.Add(chkRegexField5RemSp)
        TabField5.Controls.Add(Label37)
        TabField5.Controls.Add(txtRegexField5Remove)
        TabField5.Controls.Add(Label38)
        TabField5.Controls.Add(txtRegexField5)
        TabField5.Location = New System.Drawing.Point(4, 24)
        TabField5.Name = "TabField5"
        TabField5.Size = New System.Drawing.Size(639, 121)
        TabField5.TabIndex = 4
        TabField5.Text = "Field5"
        '
        'txtField5Title
        '
        txtField5Title.Location = New System.Drawing.Point(282, 3)
        txtField5Title.Name = "txtField5Title"
        txtField5Title.Size = New System.Drawing.Size(104, 21)
        txtField5Title.TabIndex = 54
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(236, 8)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(40, 15)
        Label43.TabIndex = 53
        Label43.Text = "Field5"
        '
        'chkRegexField5RemSp
        '
        chkRegexField5RemSp.AutoSize = True
        chkRegexField5RemSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkRegexField5RemSp.ForeColor = System.Drawing.Color.Black
        chkRegexField5RemSp.Location = New System.Drawing.Point(239, 72)
        chkRegexField5RemSp.Name = "chkRegexField5RemSp"
        chkRegexField5RemSp.Size = New System.Drawing.Size(129, 19)
        chkRegexField5RemSp.TabIndex = 52
        chkRegexField5RemSp.Text = "Remove Spaces"
        chkRegexField5RemSp.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.Black
        Label37.Location = New System.Drawing.Point(11, 77)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(115, 15)
        Label37.TabIndex = 51
        Label37.Text = "Match and Remove"
        '
        'txtRegexField5Remove
        '
        txtRegexField5Remove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField5Remove.Location = New System.Drawing.Point(49, 95)
        txtRegexField5Remove.Name = "txtRegexField5Remove"
        txtRegexField5Remove.Size = New System.Drawing.Size(584, 21)
        txtRegexField5Remove.TabIndex = 50
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label38.ForeColor = System.Drawing.Color.Black
        Label38.Location = New System.Drawing.Point(6, 9)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(110, 15)
        Label38.TabIndex = 49
        Label38.Text = "Match and Extract"
        '
        'txtRegexField5
        '
        txtRegexField5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexField5.Location = New System.Drawing.Point(49, 27)
        txtRegexField5.Multiline = True
        txtRegexField5.Name = "txtRegexField5"
        txtRegexField5.Size = New System.Drawing.Size(584, 44)
        txtRegexField5.TabIndex = 48
        '
        'grpRegexOptions
        '
        grpRegexOptions.Controls.Add(chkSplitRuleRemSp)
        grpRegexOptions.Controls.Add(lblRegexFile)
        grpRegexOptions.Controls.Add(txtRegexSplitting)
        grpRegexOptions.ForeColor = System.Drawing.Color.Gold
        grpRegexOptions.Location = New System.Drawing.Point(17, 81)
        grpRegexOptions.Name = "grpRegexOptions"
        grpRegexOptions.Size = New System.Drawing.Size(681, 92)
        grpRegexOptions.TabIndex = 48
        grpRegexOptions.TabStop = False
        grpRegexOptions.Text = "Splitting Rules"
        '
        'chkSplitRuleRemSp
        '
        chkSplitRuleRemSp.AutoSize = True
        chkSplitRuleRemSp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkSplitRuleRemSp.ForeColor = System.Drawing.Color.White
        chkSplitRuleRemSp.Location = New System.Drawing.Point(194, 15)
        chkSplitRuleRemSp.Name = "chkSplitRuleRemSp"
        chkSplitRuleRemSp.Size = New System.Drawing.Size(129, 19)
        chkSplitRuleRemSp.TabIndex = 26
        chkSplitRuleRemSp.Text = "Remove Spaces"
        chkSplitRuleRemSp.UseVisualStyleBackColor = True
        '
        'lblRegexFile
        '
        lblRegexFile.AutoSize = True
        lblRegexFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRegexFile.ForeColor = System.Drawing.Color.White
        lblRegexFile.Location = New System.Drawing.Point(6, 19)
        lblRegexFile.Name = "lblRegexFile"
        lblRegexFile.Size = New System.Drawing.Size(110, 15)
        lblRegexFile.TabIndex = 22
        lblRegexFile.Text = "Match and Extract"
        '
        'txtRegexSplitting
        '
        txtRegexSplitting.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRegexSplitting.Location = New System.Drawing.Point(18, 37)
        txtRegexSplitting.Multiline = True
        txtRegexSplitting.Name = "txtRegexSplitting"
        txtRegexSplitting.Size = New System.Drawing.Size(628, 44)
        txtRegexSplitting.TabIndex = 21
        '
        'TabLibrary
        '
        TabLibrary.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        TabLibrary.Controls.Add(btnRegexAddToLibrary)
        TabLibrary.Controls.Add(LibTree)
        TabLibrary.Controls.Add(TreeView1)
        TabLibrary.Controls.Add(RichTextBox2)
        TabLibrary.Controls.Add(Label26)
        TabLibrary.Controls.Add(btnRunScript)
        TabLibrary.Controls.Add(txtLibValue)
        TabLibrary.Location = New System.Drawing.Point(4, 24)
        TabLibrary.Name = "TabLibrary"
        TabLibrary.Padding = New System.Windows.Forms.Padding(3)
        TabLibrary.Size = New System.Drawing.Size(821, 472)
        TabLibrary.TabIndex = 2
        TabLibrary.Text = "Regex Library"
        '
        'btnRegexAddToLibrary
        '
        btnRegexAddToLibrary.Location = New System.Drawing.Point(206, 4)
        btnRegexAddToLibrary.Name = "btnRegexAddToLibrary"
        btnRegexAddToLibrary.Size = New System.Drawing.Size(153, 27)
        btnRegexAddToLibrary.TabIndex = 27
        btnRegexAddToLibrary.Text = "Add to Library"
        btnRegexAddToLibrary.UseVisualStyleBackColor = True
        '
        'LibTree
        '
        LibTree.ImageIndex = 0
        LibTree.ImageList = ImageList1
        LibTree.Location = New System.Drawing.Point(17, 97)
        LibTree.Name = "LibTree"
        LibTree.SelectedImageIndex = 0
        LibTree.Size = New System.Drawing.Size(233, 295)
        LibTree.TabIndex = 26
        '
        'ImageList1
        '
        ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList1.TransparentColor = System.Drawing.Color.Transparent
        ImageList1.Images.SetKeyName(0, "066-text_search.gif")
        ImageList1.Images.SetKeyName(1, "836-search_id.gif")
        ImageList1.Images.SetKeyName(2, "119-doc_bended.gif")
        ImageList1.Images.SetKeyName(3, "120-doc_clip.gif")
        '
        'TreeView1
        '
        TreeView1.ImageIndex = 0
        TreeView1.ImageList = ImageList1
        TreeView1.Location = New System.Drawing.Point(263, 153)
        TreeView1.Name = "TreeView1"
        TreeView1.SelectedImageIndex = 0
        TreeView1.Size = New System.Drawing.Size(191, 235)
        TreeView1.TabIndex = 25
        '
        'RichTextBox2
        '
        RichTextBox2.Dock = System.Windows.Forms.DockStyle.Right
        RichTextBox2.Location = New System.Drawing.Point(489, 3)
        RichTextBox2.Name = "RichTextBox2"
        RichTextBox2.Size = New System.Drawing.Size(329, 466)
        RichTextBox2.TabIndex = 24
        RichTextBox2.Text = ""
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.Gold
        Label26.Location = New System.Drawing.Point(14, 16)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(118, 15)
        Label26.TabIndex = 23
        Label26.Text = "Regular Expression"
        '
        'btnRunScript
        '
        btnRunScript.Location = New System.Drawing.Point(285, 108)
        btnRunScript.Name = "btnRunScript"
        btnRunScript.Size = New System.Drawing.Size(128, 37)
        btnRunScript.TabIndex = 2
        btnRunScript.Text = "Run Script"
        btnRunScript.UseVisualStyleBackColor = True
        '
        'txtLibValue
        '
        txtLibValue.Location = New System.Drawing.Point(16, 34)
        txtLibValue.Multiline = True
        txtLibValue.Name = "txtLibValue"
        txtLibValue.Size = New System.Drawing.Size(449, 57)
        txtLibValue.TabIndex = 0
        '
        'lblPage
        '
        lblPage.AutoSize = True
        lblPage.BackColor = System.Drawing.Color.Transparent
        lblPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblPage.ForeColor = System.Drawing.Color.MidnightBlue
        lblPage.Location = New System.Drawing.Point(25, 11)
        lblPage.Name = "lblPage"
        lblPage.Size = New System.Drawing.Size(40, 15)
        lblPage.TabIndex = 94
        lblPage.Text = "Page"
        '
        'PBarPage
        '
        PBarPage.Location = New System.Drawing.Point(54, 29)
        PBarPage.Name = "PBarPage"
        PBarPage.Size = New System.Drawing.Size(192, 21)
        PBarPage.TabIndex = 93
        '
        'GroupBox15
        '
        GroupBox15.BackColor = System.Drawing.Color.SteelBlue
        GroupBox15.Controls.Add(RadioButton4)
        GroupBox15.Controls.Add(RadioButton5)
        GroupBox15.Controls.Add(RadioButton6)
        GroupBox15.Location = New System.Drawing.Point(34, 157)
    End Sub
End Class
