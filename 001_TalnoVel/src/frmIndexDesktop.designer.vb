Partial Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIndexDesktop))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ribbonIndexing = New DevComponents.DotNetBar.RibbonBar()
        Me.btnDeleteDoc = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNextFile = New DevComponents.DotNetBar.ButtonItem()
        Me.btnIndexDoc = New DevComponents.DotNetBar.ButtonItem()
        Me.ribbonBar5 = New DevComponents.DotNetBar.RibbonBar()
        Me.btnFitWidth = New DevComponents.DotNetBar.ButtonItem()
        Me.btnZoomWindow = New DevComponents.DotNetBar.ButtonItem()
        Me.btnZoomIn = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnZoomOut = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnTurn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPan = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonIO = New DevComponents.DotNetBar.RibbonBar()
        Me.btnCLoseIndexing = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClearIndex = New DevComponents.DotNetBar.ButtonItem()
        Me.btnShowKeyboard = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOCRField = New DevComponents.DotNetBar.ButtonItem()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupIndexFile = New System.Windows.Forms.GroupBox()
        Me.chkPreserveProperties = New System.Windows.Forms.CheckBox()
        Me.PanelIndexFile = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cmdGotoSvr = New System.Windows.Forms.Button()
        Me.PBarPage = New System.Windows.Forms.ProgressBar()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.lblMouse = New System.Windows.Forms.Label()
        Me.GdViewer1 = New GdPicture11.GdViewer()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        CType(Me.cmdBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupIndexFile.SuspendLayout()
        Me.PanelIndexFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(227, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ImageRamp Station"
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.Transparent
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.Location = New System.Drawing.Point(-151, -1)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(55, 48)
        Me.cmdBack.TabIndex = 4
        Me.cmdBack.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer2.Panel1.Controls.Add(Me.ribbonIndexing)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ribbonBar5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.RibbonIO)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(784, 730)
        Me.SplitContainer2.SplitterDistance = 94
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 1
        Me.SplitContainer2.TabStop = False
        '
        'ribbonIndexing
        '
        Me.ribbonIndexing.AntiAlias = False
        Me.ribbonIndexing.AutoOverflowEnabled = True
        Me.ribbonIndexing.ContainerControlProcessDialogKey = True
        Me.ribbonIndexing.Dock = System.Windows.Forms.DockStyle.Left
        Me.ribbonIndexing.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnDeleteDoc, Me.btnNextFile, Me.btnIndexDoc})
        Me.ribbonIndexing.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.ribbonIndexing.Location = New System.Drawing.Point(496, 0)
        Me.ribbonIndexing.Name = "ribbonIndexing"
        Me.ribbonIndexing.Size = New System.Drawing.Size(288, 94)
        Me.ribbonIndexing.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ribbonIndexing.TabIndex = 0
        Me.ribbonIndexing.TabStop = False
        Me.ribbonIndexing.Text = "Document Indexing"
        '
        'btnDeleteDoc
        '
        Me.btnDeleteDoc.Image = CType(resources.GetObject("btnDeleteDoc.Image"), System.Drawing.Image)
        Me.btnDeleteDoc.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnDeleteDoc.Name = "btnDeleteDoc"
        Me.btnDeleteDoc.RibbonWordWrap = False
        Me.btnDeleteDoc.Text = "Delete"
        Me.btnDeleteDoc.Tooltip = "Fit the full extents of the documents"
        '
        'btnNextFile
        '
        Me.btnNextFile.Image = CType(resources.GetObject("btnNextFile.Image"), System.Drawing.Image)
        Me.btnNextFile.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnNextFile.Name = "btnNextFile"
        Me.btnNextFile.RibbonWordWrap = False
        Me.btnNextFile.Text = "Skip"
        Me.btnNextFile.Tooltip = "skip to the next document"
        '
        'btnIndexDoc
        '
        Me.btnIndexDoc.Image = CType(resources.GetObject("btnIndexDoc.Image"), System.Drawing.Image)
        Me.btnIndexDoc.ImageFixedSize = New System.Drawing.Size(80, 42)
        Me.btnIndexDoc.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnIndexDoc.Name = "btnIndexDoc"
        Me.btnIndexDoc.RibbonWordWrap = False
        Me.btnIndexDoc.Text = "Index"
        Me.btnIndexDoc.Tooltip = "Index this Document"
        '
        'ribbonBar5
        '
        Me.ribbonBar5.AutoOverflowEnabled = True
        Me.ribbonBar5.ContainerControlProcessDialogKey = True
        Me.ribbonBar5.Dock = System.Windows.Forms.DockStyle.Left
        Me.ribbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnFitWidth, Me.btnZoomWindow, Me.btnTurn, Me.btnPan})
        Me.ribbonBar5.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.ribbonBar5.Location = New System.Drawing.Point(251, 0)
        Me.ribbonBar5.Name = "ribbonBar5"
        Me.ribbonBar5.Size = New System.Drawing.Size(245, 94)
        Me.ribbonBar5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ribbonBar5.TabIndex = 1
        Me.ribbonBar5.TabStop = False
        Me.ribbonBar5.Text = "Zoom Control"
        '
        'btnFitWidth
        '
        Me.btnFitWidth.Image = CType(resources.GetObject("btnFitWidth.Image"), System.Drawing.Image)
        Me.btnFitWidth.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnFitWidth.Name = "btnFitWidth"
        Me.btnFitWidth.RibbonWordWrap = False
        Me.btnFitWidth.Text = "Extents"
        Me.btnFitWidth.Tooltip = "Fit the full extents of the documents"
        '
        'btnZoomWindow
        '
        Me.btnZoomWindow.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnZoomWindow.Image = CType(resources.GetObject("btnZoomWindow.Image"), System.Drawing.Image)
        Me.btnZoomWindow.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnZoomWindow.Name = "btnZoomWindow"
        Me.btnZoomWindow.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnZoomIn, Me.btnZoomOut, Me.ItemContainer2})
        Me.btnZoomWindow.Text = "Window"
        Me.btnZoomWindow.Tooltip = "Zoom to a designated Window"
        '
        'btnZoomIn
        '
        Me.btnZoomIn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnZoomIn.Image = CType(resources.GetObject("btnZoomIn.Image"), System.Drawing.Image)
        Me.btnZoomIn.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.btnZoomIn.Text = "In"
        Me.btnZoomIn.Tooltip = "Zoom in by 50%"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        '
        'btnZoomOut
        '
        Me.btnZoomOut.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnZoomOut.Image = CType(resources.GetObject("btnZoomOut.Image"), System.Drawing.Image)
        Me.btnZoomOut.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Text = "Out"
        Me.btnZoomOut.Tooltip = "Zoom out by 50%"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        '
        'btnTurn
        '
        Me.btnTurn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnTurn.Image = CType(resources.GetObject("btnTurn.Image"), System.Drawing.Image)
        Me.btnTurn.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnTurn.Name = "btnTurn"
        Me.btnTurn.Text = "Rotate"
        Me.btnTurn.Tooltip = "Rotate Clockwise"
        '
        'btnPan
        '
        Me.btnPan.Image = CType(resources.GetObject("btnPan.Image"), System.Drawing.Image)
        Me.btnPan.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnPan.Name = "btnPan"
        Me.btnPan.Text = "Pan"
        Me.btnPan.Tooltip = "Scroll on mouse moves"
        '
        'RibbonIO
        '
        Me.RibbonIO.AutoOverflowEnabled = True
        Me.RibbonIO.ContainerControlProcessDialogKey = True
        Me.RibbonIO.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonIO.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCLoseIndexing, Me.btnClearIndex, Me.btnShowKeyboard, Me.btnOCRField})
        Me.RibbonIO.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonIO.Location = New System.Drawing.Point(0, 0)
        Me.RibbonIO.Name = "RibbonIO"
        Me.RibbonIO.Size = New System.Drawing.Size(251, 94)
        Me.RibbonIO.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonIO.TabIndex = 2
        Me.RibbonIO.TabStop = False
        Me.RibbonIO.Text = "Field Indexing"
        '
        'btnCLoseIndexing
        '
        Me.btnCLoseIndexing.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnCLoseIndexing.Image = CType(resources.GetObject("btnCLoseIndexing.Image"), System.Drawing.Image)
        Me.btnCLoseIndexing.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnCLoseIndexing.Name = "btnCLoseIndexing"
        Me.btnCLoseIndexing.RibbonWordWrap = False
        Me.btnCLoseIndexing.Text = "Close"
        Me.btnCLoseIndexing.Tooltip = "Close Indexing"
        '
        'btnClearIndex
        '
        Me.btnClearIndex.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnClearIndex.Image = CType(resources.GetObject("btnClearIndex.Image"), System.Drawing.Image)
        Me.btnClearIndex.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnClearIndex.Name = "btnClearIndex"
        Me.btnClearIndex.RibbonWordWrap = False
        Me.btnClearIndex.Text = "Clear Fields"
        Me.btnClearIndex.Tooltip = "Clear the input Fields"
        '
        'btnShowKeyboard
        '
        Me.btnShowKeyboard.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnShowKeyboard.Image = CType(resources.GetObject("btnShowKeyboard.Image"), System.Drawing.Image)
        Me.btnShowKeyboard.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnShowKeyboard.Name = "btnShowKeyboard"
        Me.btnShowKeyboard.RibbonWordWrap = False
        Me.btnShowKeyboard.Text = "Keyboard"
        Me.btnShowKeyboard.Tooltip = "Show the onscreen keyboard"
        '
        'btnOCRField
        '
        Me.btnOCRField.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnOCRField.Image = CType(resources.GetObject("btnOCRField.Image"), System.Drawing.Image)
        Me.btnOCRField.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnOCRField.Name = "btnOCRField"
        Me.btnOCRField.RibbonWordWrap = False
        Me.btnOCRField.Text = "OCR Field"
        Me.btnOCRField.Tooltip = "OCR Field Capture"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupIndexFile)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblMouse)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GdViewer1)
        Me.SplitContainer3.Size = New System.Drawing.Size(784, 631)
        Me.SplitContainer3.SplitterDistance = 273
        Me.SplitContainer3.SplitterWidth = 6
        Me.SplitContainer3.TabIndex = 0
        Me.SplitContainer3.TabStop = False
        '
        'GroupIndexFile
        '
        Me.GroupIndexFile.BackColor = System.Drawing.Color.Transparent
        Me.GroupIndexFile.Controls.Add(Me.chkPreserveProperties)
        Me.GroupIndexFile.Controls.Add(Me.PanelIndexFile)
        Me.GroupIndexFile.Controls.Add(Me.cmdGotoSvr)
        Me.GroupIndexFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupIndexFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupIndexFile.ForeColor = System.Drawing.Color.Orange
        Me.GroupIndexFile.Location = New System.Drawing.Point(0, 0)
        Me.GroupIndexFile.Name = "GroupIndexFile"
        Me.GroupIndexFile.Size = New System.Drawing.Size(273, 631)
        Me.GroupIndexFile.TabIndex = 0
        Me.GroupIndexFile.TabStop = False
        Me.GroupIndexFile.Text = "Index Properties"
        '
        'chkPreserveProperties
        '
        Me.chkPreserveProperties.AutoSize = True
        Me.chkPreserveProperties.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreserveProperties.ForeColor = System.Drawing.Color.White
        Me.chkPreserveProperties.Location = New System.Drawing.Point(126, 20)
        Me.chkPreserveProperties.Name = "chkPreserveProperties"
        Me.chkPreserveProperties.Size = New System.Drawing.Size(147, 20)
        Me.chkPreserveProperties.TabIndex = 0
        Me.chkPreserveProperties.TabStop = False
        Me.chkPreserveProperties.Text = "Preserve Properties"
        Me.chkPreserveProperties.UseVisualStyleBackColor = True
        '
        'PanelIndexFile
        '
        Me.PanelIndexFile.AutoScroll = True
        Me.PanelIndexFile.Controls.Add(Me.PBarPage)
        Me.PanelIndexFile.Controls.Add(Me.DateTimePicker1)
        Me.PanelIndexFile.Controls.Add(Me.lblPage)
        Me.PanelIndexFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelIndexFile.Location = New System.Drawing.Point(3, 22)
        Me.PanelIndexFile.Name = "PanelIndexFile"
        Me.PanelIndexFile.Size = New System.Drawing.Size(267, 606)
        Me.PanelIndexFile.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = " "
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(140, 3)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 26)
        Me.DateTimePicker1.TabIndex = 0
        Me.DateTimePicker1.TabStop = False
        '
        'cmdGotoSvr
        '
        Me.cmdGotoSvr.FlatAppearance.BorderColor = System.Drawing.Color.SlateGray
        Me.cmdGotoSvr.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SlateGray
        Me.cmdGotoSvr.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SlateGray
        Me.cmdGotoSvr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGotoSvr.Image = CType(resources.GetObject("cmdGotoSvr.Image"), System.Drawing.Image)
        Me.cmdGotoSvr.Location = New System.Drawing.Point(569, 306)
        Me.cmdGotoSvr.Name = "cmdGotoSvr"
        Me.cmdGotoSvr.Size = New System.Drawing.Size(35, 40)
        Me.cmdGotoSvr.TabIndex = 0
        Me.cmdGotoSvr.TabStop = False
        Me.cmdGotoSvr.UseVisualStyleBackColor = True
        Me.cmdGotoSvr.Visible = False
        '
        'PBarPage
        '
        Me.PBarPage.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PBarPage.ForeColor = System.Drawing.Color.ForestGreen
        Me.PBarPage.Location = New System.Drawing.Point(79, 559)
        Me.PBarPage.Name = "PBarPage"
        Me.PBarPage.Size = New System.Drawing.Size(185, 21)
        Me.PBarPage.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBarPage.TabIndex = 87
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.BackColor = System.Drawing.Color.Transparent
        Me.lblPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPage.Location = New System.Drawing.Point(20, 559)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(40, 15)
        Me.lblPage.TabIndex = 86
        Me.lblPage.Text = "Page"
        '
        'lblMouse
        '
        Me.lblMouse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMouse.AutoSize = True
        Me.lblMouse.BackColor = System.Drawing.Color.Wheat
        Me.lblMouse.Location = New System.Drawing.Point(11, 27)
        Me.lblMouse.Name = "lblMouse"
        Me.lblMouse.Size = New System.Drawing.Size(itemCount, 13)
        Me.lblMouse.TabIndex = 0
        Me.lblMouse.Text = "OCR"
        '
        'GdViewer1
        '
        Me.GdViewer1.AllowDrop = True
        Me.GdViewer1.AllowDropFile = False
        Me.GdViewer1.AnimateGIF = False
        Me.GdViewer1.AnnotationDropShadow = False
        Me.GdViewer1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.GdViewer1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.GdViewer1.BackColor = System.Drawing.Color.SteelBlue
        Me.GdViewer1.BackgroundImage = Nothing
        Me.GdViewer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GdViewer1.ContinuousViewMode = True
        Me.GdViewer1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GdViewer1.DisplayQuality = GdPicture11.DisplayQuality.DisplayQualityBicubic
        Me.GdViewer1.DisplayQualityAuto = False
        Me.GdViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GdViewer1.DocumentAlignment = GdPicture11.ViewerDocumentAlignment.DocumentAlignmentBottomLeft
        Me.GdViewer1.DocumentPosition = GdPicture11.ViewerDocumentPosition.DocumentPositionTopRight
        Me.GdViewer1.EnabledProgressBar = True
        Me.GdViewer1.EnableICM = False
        Me.GdViewer1.EnableMenu = True
        Me.GdViewer1.EnableMouseWheel = True
        Me.GdViewer1.Font = New System.Drawing.Font("Modern No. 20", 8.249999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GdViewer1.ForceScrollBars = False
        Me.GdViewer1.ForceTemporaryModeForImage = False
        Me.GdViewer1.ForceTemporaryModeForPDF = False
        Me.GdViewer1.ForeColor = System.Drawing.Color.White
        Me.GdViewer1.Gamma = 1.0!
        Me.GdViewer1.HQAnnotationRendering = True
        Me.GdViewer1.IgnoreDocumentResolution = False
        Me.GdViewer1.KeepDocumentPosition = False
        Me.GdViewer1.Location = New System.Drawing.Point(0, 0)
        Me.GdViewer1.LockViewer = False
        Me.GdViewer1.MagnifierHeight = 90
        Me.GdViewer1.MagnifierWidth = 160
        Me.GdViewer1.MagnifierZoomX = 2.0!
        Me.GdViewer1.MagnifierZoomY = 2.0!
        Me.GdViewer1.MouseButtonForMouseMode = GdPicture11.MouseButton.MouseButtonLeft
        Me.GdViewer1.MouseMode = GdPicture11.ViewerMouseMode.MouseModePan
        Me.GdViewer1.MouseWheelMode = GdPicture11.ViewerMouseWheelMode.MouseWheelModeZoom
        Me.GdViewer1.Name = "GdViewer1"
        Me.GdViewer1.OptimizeDrawingSpeed = False
        Me.GdViewer1.PdfDisplayFormField = True
        Me.GdViewer1.PdfEnableFileLinks = True
        Me.GdViewer1.PdfEnableLinks = True
        Me.GdViewer1.PdfShowDialogForPassword = True
        Me.GdViewer1.PdfVerifyDigitalCertificates = False
        Me.GdViewer1.RectBorderColor = System.Drawing.Color.Black
        Me.GdViewer1.RectBorderSize = 1
        Me.GdViewer1.RectIsEditable = True
        Me.GdViewer1.RegionsAreEditable = True
        Me.GdViewer1.ScrollBars = True
        Me.GdViewer1.ScrollLargeChange = CType(50, Short)
        Me.GdViewer1.ScrollSmallChange = CType(1, Short)
        Me.GdViewer1.SilentMode = False
        Me.GdViewer1.Size = New System.Drawing.Size(505, 631)
        Me.GdViewer1.TabIndex = 1
        Me.GdViewer1.TabStop = False
        Me.GdViewer1.Zoom = 1.0E-3R
        Me.GdViewer1.ZoomCenterAtMousePosition = False
        Me.GdViewer1.ZoomMode = GdPicture11.ViewerZoomMode.ZoomModeFitToViewer
        Me.GdViewer1.ZoomStep = 25
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.RibbonWordWrap = False
        Me.ButtonItem3.Text = "Zoom Extents"
        Me.ButtonItem3.Tooltip = "Fit the full extents of the documents"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 708)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'frmIndexDesktop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.RoyalBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(784, 730)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmIndexDesktop"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Folder Indexing"
        CType(Me.cmdBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupIndexFile.ResumeLayout(False)
        Me.GroupIndexFile.PerformLayout()
        Me.PanelIndexFile.ResumeLayout(False)
        Me.PanelIndexFile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
