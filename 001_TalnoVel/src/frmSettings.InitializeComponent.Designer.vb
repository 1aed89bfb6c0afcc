Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.TabIndexing = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cmdEditProfile = New System.Windows.Forms.Button()
        Me.combIndexProfile = New System.Windows.Forms.ComboBox()
        Me.grpIndexData = New System.Windows.Forms.GroupBox()
        Me.chkUseInternalProfiles = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chkSavetoXML = New System.Windows.Forms.CheckBox()
        Me.chkSavetoDB = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.optODBC = New System.Windows.Forms.RadioButton()
        Me.btnCabAuthenticate = New DevComponents.DotNetBar.ButtonX()
        Me.optDBCabinet = New System.Windows.Forms.RadioButton()
        Me.optExcell = New System.Windows.Forms.RadioButton()
        Me.txtspLibrary = New System.Windows.Forms.TextBox()
        Me.lblspLibrary = New System.Windows.Forms.Label()
        Me.optSharePoint = New System.Windows.Forms.RadioButton()
        Me.btnAccess = New System.Windows.Forms.Button()
        Me.lblSQL4 = New System.Windows.Forms.Label()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.lblTableName = New System.Windows.Forms.Label()
        Me.txtSQLPassword = New System.Windows.Forms.TextBox()
        Me.txtSQLLogin = New System.Windows.Forms.TextBox()
        Me.txtSQLServer = New System.Windows.Forms.TextBox()
        Me.txtSQLDBName = New System.Windows.Forms.TextBox()
        Me.lblSQL6 = New System.Windows.Forms.Label()
        Me.lblSQL5 = New System.Windows.Forms.Label()
        Me.lblSQL2 = New System.Windows.Forms.Label()
        Me.lblSQL1 = New System.Windows.Forms.Label()
        Me.txtIndexAccessDB = New System.Windows.Forms.TextBox()
        Me.lblAccess = New System.Windows.Forms.Label()
        Me.optDBSQL = New System.Windows.Forms.RadioButton()
        Me.optDBAccess = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tabImageCleanup = New System.Windows.Forms.TabPage()
        Me.btnShowBlanks = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.groupThreshold = New System.Windows.Forms.GroupBox()
        Me.rbStandardThreshold = New System.Windows.Forms.RadioButton()
        Me.RBSauvola = New System.Windows.Forms.RadioButton()
        Me.LabelValue = New DevComponents.DotNetBar.LabelX()
        Me.LabelRadius = New DevComponents.DotNetBar.LabelX()
        Me.ButtonCloseThresholding = New DevComponents.DotNetBar.ButtonX()
        Me.sldSensitivity = New DevComponents.DotNetBar.Controls.Slider()
        Me.sldThreshold = New DevComponents.DotNetBar.Controls.Slider()
        Me.GdViewerCleanup = New GdPicture11.GdViewer()
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ThumbCleanup = New GdPicture11.ThumbnailEx()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.intBPRatio = New System.Windows.Forms.NumericUpDown()
        Me.chkThicken = New System.Windows.Forms.CheckBox()
        Me.LinkLineRemoval = New System.Windows.Forms.LinkLabel()
        Me.chkAdvClarify = New System.Windows.Forms.CheckBox()
        Me.lblBlank = New System.Windows.Forms.Label()
        Me.chkRemoveBlankPages = New System.Windows.Forms.CheckBox()
        Me.chkDitherOutput = New System.Windows.Forms.CheckBox()
        Me.chkRemoveLines = New System.Windows.Forms.CheckBox()
        Me.txtCropBorderSize = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.numSpeckle = New DevComponents.Editors.IntegerInput()
        Me.lblBorderSize2 = New System.Windows.Forms.Label()
        Me.lblBorderSize1 = New System.Windows.Forms.Label()
        Me.chkSmoothChars = New System.Windows.Forms.CheckBox()
        Me.chkInvertText = New System.Windows.Forms.CheckBox()
        Me.chkCropON = New System.Windows.Forms.CheckBox()
        Me.chkStraightenPage = New System.Windows.Forms.CheckBox()
        Me.lblSpeckle2 = New System.Windows.Forms.Label()
        Me.chkRemoveNoise = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnPreviewTif = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.optNone = New System.Windows.Forms.RadioButton()
        Me.optThin = New System.Windows.Forms.RadioButton()
        Me.optThicken = New System.Windows.Forms.RadioButton()
        Me.chkRemoveHalftones = New System.Windows.Forms.CheckBox()
        Me.LinklblLine = New System.Windows.Forms.LinkLabel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lblBlankPage = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.optRotationAuto = New System.Windows.Forms.RadioButton()
        Me.optRotation270 = New System.Windows.Forms.RadioButton()
        Me.optRotation180 = New System.Windows.Forms.RadioButton()
        Me.optRotationNo = New System.Windows.Forms.RadioButton()
        Me.optRotation90 = New System.Windows.Forms.RadioButton()
        Me.tabIO = New System.Windows.Forms.TabPage()
        Me.grpLocation = New System.Windows.Forms.GroupBox()
        Me.chkUseRestServices = New System.Windows.Forms.CheckBox()
        Me.numFTPPort = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnPrivateKeyFile = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtPassphrase = New System.Windows.Forms.TextBox()
        Me.txtPrivateKeyFile = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtFTPSubFolder = New System.Windows.Forms.TextBox()
        Me.chkIsSecureFTP = New System.Windows.Forms.CheckBox()
        Me.btnTestFTP = New DevComponents.DotNetBar.ButtonX()
        Me.lblpvPassword = New System.Windows.Forms.Label()
        Me.txtUploadServerPassword = New System.Windows.Forms.TextBox()
        Me.lblpvUserName = New System.Windows.Forms.Label()
        Me.txtUploadServerUserName = New System.Windows.Forms.TextBox()
        Me.lblPVServer = New System.Windows.Forms.Label()
        Me.txtUploadServer = New System.Windows.Forms.TextBox()
        Me.chkPosttoHTTP = New System.Windows.Forms.CheckBox()
        Me.GroupCSV = New System.Windows.Forms.GroupBox()
        Me.chkSavetoCSV = New System.Windows.Forms.CheckBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnBrowseDest = New System.Windows.Forms.Button()
        Me.chkProcessSubFolders = New System.Windows.Forms.CheckBox()
        Me.txtDestFolder = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtSourceFolder = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.optSequence = New System.Windows.Forms.RadioButton()
        Me.optAppend = New System.Windows.Forms.RadioButton()
        Me.optOverwrite = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.radioSaveJPG = New System.Windows.Forms.RadioButton()
        Me.chkOCRtoTXT = New System.Windows.Forms.CheckBox()
        Me.PanelOCR = New System.Windows.Forms.Panel()
        Me.cmbOcrLanguage = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.radioOCRModeAccu = New System.Windows.Forms.RadioButton()
        Me.lblOCRMode = New System.Windows.Forms.Label()
        Me.radioOCRModeFast = New System.Windows.Forms.RadioButton()
        Me.RadioSaveOCR = New System.Windows.Forms.RadioButton()
        Me.radioSavePDF = New System.Windows.Forms.RadioButton()
        Me.radioSaveTif = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDateFormat = New System.Windows.Forms.Label()
        Me.txtDateFormat = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtAddFolder = New System.Windows.Forms.TextBox()
        Me.chkAddFolder = New System.Windows.Forms.CheckBox()
        Me.txtBaseName = New System.Windows.Forms.TextBox()
        Me.chkBaseName = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPDF = New System.Windows.Forms.TabPage()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.chkBookMarkSplits = New System.Windows.Forms.CheckBox()
        Me.chkBookMarkPages = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkAutoInvert = New System.Windows.Forms.CheckBox()
        Me.chkPDFISMono = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupPDFSecurity = New System.Windows.Forms.GroupBox()
        Me.chkDisallowModify = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConfirmUserPassword = New System.Windows.Forms.TextBox()
        Me.txtUserPassword = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxPDFConfirm = New System.Windows.Forms.TextBox()
        Me.ChkEncrypt = New System.Windows.Forms.CheckBox()
        Me.TextBoxPDFPassword = New System.Windows.Forms.TextBox()
        Me.lblPDFPassword = New System.Windows.Forms.Label()
        Me.lblPDFEncryption = New System.Windows.Forms.Label()
        Me.ComboPDFEncryption = New System.Windows.Forms.ComboBox()
        Me.ChkLinearize = New System.Windows.Forms.CheckBox()
        Me.ChkDisAllowCutCopy = New System.Windows.Forms.CheckBox()
        Me.chkDisAllowPrint = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbExtractPDFImages = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbResolution = New System.Windows.Forms.ComboBox()
        Me.radioPDFColor = New System.Windows.Forms.RadioButton()
        Me.radioPDFGrey = New System.Windows.Forms.RadioButton()
        Me.radioPDFBW = New System.Windows.Forms.RadioButton()
        Me.TabOCR = New System.Windows.Forms.TabPage()
        Me.grpZoneOCR = New System.Windows.Forms.GroupBox()
        Me.rbOCRTopThird = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopCenter = New System.Windows.Forms.RadioButton()
        Me.rbOCRAllZones = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopRight = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopLeft = New System.Windows.Forms.RadioButton()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.rbOCRFast = New System.Windows.Forms.RadioButton()
        Me.rbOCRAccurate = New System.Windows.Forms.RadioButton()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.chkThreaded = New System.Windows.Forms.CheckBox()
        Me.rbOCRUseGoogle = New System.Windows.Forms.RadioButton()
        Me.rbOCRUseLanmeRix = New System.Windows.Forms.RadioButton()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkOCRRemGarbage = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveUnderlines = New System.Windows.Forms.CheckBox()
        Me.chkOCRAutoRotate = New System.Windows.Forms.CheckBox()
        Me.chkOCRInvert = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkOCRisOthers = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkOCRisNumeric = New System.Windows.Forms.CheckBox()
        Me.txtOCRSpecialCharacters = New System.Windows.Forms.TextBox()
        Me.chkOCRisLower = New System.Windows.Forms.CheckBox()
        Me.chkOCRisUpper = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkOCRDespeckle = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveGridLines = New System.Windows.Forms.CheckBox()
        Me.chkOCRThickenCharacters = New System.Windows.Forms.CheckBox()
        Me.TabRegex = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabBar1 = New System.Windows.Forms.TabPage()
        Me.chkExportCSVofBarcodes = New System.Windows.Forms.CheckBox()
        Me.grp2DBarcodes = New System.Windows.Forms.GroupBox()
        Me.chkQRCodes = New System.Windows.Forms.CheckBox()
        Me.BCPDF417 = New System.Windows.Forms.CheckBox()
        Me.BCDataMatrix = New System.Windows.Forms.CheckBox()
        Me.numExpectCoverPageBarcodes = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.chkDuplicateCoverPage = New System.Windows.Forms.CheckBox()
        Me.chkMultipleBarcodes = New System.Windows.Forms.CheckBox()
        Me.chkRemoveLeading0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCSVDelimiter = New System.Windows.Forms.TextBox()
        Me.BarcodeOrder = New System.Windows.Forms.GroupBox()
        Me.optRL = New System.Windows.Forms.RadioButton()
        Me.optLR = New System.Windows.Forms.RadioButton()
        Me.optTB = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.numLineJump = New System.Windows.Forms.NumericUpDown()
        Me.numReduceNoise = New System.Windows.Forms.NumericUpDown()
        Me.cmbSkewTolerance = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkUseOverSampling = New System.Windows.Forms.CheckBox()
        Me.chkMedianFilter = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupLinear = New System.Windows.Forms.GroupBox()
        Me.chkExtendedCode39 = New System.Windows.Forms.CheckBox()
        Me.chkBarcodeIsNumeric = New System.Windows.Forms.CheckBox()
        Me.chk39NoStartStop = New System.Windows.Forms.CheckBox()
        Me.BCPatch = New System.Windows.Forms.CheckBox()
        Me.BCCodabar = New System.Windows.Forms.CheckBox()
        Me.BC25Int = New System.Windows.Forms.CheckBox()
        Me.BC128 = New System.Windows.Forms.CheckBox()
        Me.BC39 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRegexBarcodePattern = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.BarcodeMaxLength = New DevComponents.Editors.IntegerInput()
        Me.lblMinimallength = New System.Windows.Forms.Label()
        Me.BarcodeMinLength = New DevComponents.Editors.IntegerInput()
        Me.chkSplitOnCommon = New System.Windows.Forms.CheckBox()
        Me.txtPagesPer = New System.Windows.Forms.TextBox()
        Me.chkSplitnPages = New System.Windows.Forms.CheckBox()
        Me.chkSplitatBarcodes = New System.Windows.Forms.CheckBox()
        Me.txtBarcodeContainString = New System.Windows.Forms.TextBox()
        Me.chkSplitContain = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkRemoveSeparationSheet = New System.Windows.Forms.CheckBox()
        Me.TabRegexTest = New System.Windows.Forms.TabPage()
        Me.btnShowFormPages = New System.Windows.Forms.Button()
        Me.SliderAccuracy = New DevComponents.DotNetBar.Controls.Slider()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblBalloon = New System.Windows.Forms.Label()
        Me.expTextPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GdViewerRegex = New GdPicture11.GdViewer()
        Me.OverlayPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.thumbRegex = New GdPicture11.ThumbnailEx()
        Me.btnRotate = New System.Windows.Forms.Button()
        Me.btnPan = New System.Windows.Forms.Button()
        Me.btnZoomWin = New System.Windows.Forms.Button()
        Me.btnZoomWidth = New System.Windows.Forms.Button()
        Me.btnZoomExtents = New System.Windows.Forms.Button()
        Me.btnShowRegexSplitPages = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtPageSelected = New System.Windows.Forms.TextBox()
        Me.btnLoadRegexTest = New System.Windows.Forms.Button()
        Me.TabRegexBuild = New System.Windows.Forms.TabPage()
        Me.grpHeader = New System.Windows.Forms.GroupBox()
        Me.chkSaveHeaderPages = New System.Windows.Forms.CheckBox()
        Me.intInputHeaderPages = New DevComponents.Editors.IntegerInput()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRegexPageDefinition = New System.Windows.Forms.TextBox()
        Me.chkRegexMultiline = New System.Windows.Forms.CheckBox()
        Me.chkSplitatRegex = New System.Windows.Forms.CheckBox()
        Me.chkRegexIgnoreWhiteSpace = New System.Windows.Forms.CheckBox()
        Me.chkRegexIgnoreCase = New System.Windows.Forms.CheckBox()
        Me.grpFields = New System.Windows.Forms.GroupBox()
        Me.btnInsertFieldName = New System.Windows.Forms.Button()
        Me.TabFields = New System.Windows.Forms.TabControl()
        Me.TabField1 = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtField1Title = New System.Windows.Forms.TextBox()
        Me.chkRegexField1RemSp = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRegexField1Remove = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtRegexField1 = New System.Windows.Forms.TextBox()
        Me.TabField2 = New System.Windows.Forms.TabPage()
        Me.txtField2Title = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkRegexField2RemSp = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtRegexField2Remove = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtRegexField2 = New System.Windows.Forms.TextBox()
        Me.TabField3 = New System.Windows.Forms.TabPage()
        Me.txtField3Title = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkRegexField3RemSp = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtRegexField3Remove = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtRegexField3 = New System.Windows.Forms.TextBox()
        Me.TabField4 = New System.Windows.Forms.TabPage()
        Me.txtField4Title = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkRegexField4RemSP = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtRegexField4Remove = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtRegexField4 = New System.Windows.Forms.TextBox()
        Me.TabField5 = New System.Windows.Forms.TabPage()
        Me.txtField5Title = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkRegexField5RemSp = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRegexField5Remove = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtRegexField5 = New System.Windows.Forms.TextBox()
        Me.grpRegexOptions = New System.Windows.Forms.GroupBox()
        Me.chkSplitRuleRemSp = New System.Windows.Forms.CheckBox()
        Me.lblRegexFile = New System.Windows.Forms.Label()
        Me.txtRegexSplitting = New System.Windows.Forms.TextBox()
        Me.TabLibrary = New System.Windows.Forms.TabPage()
        Me.btnRegexAddToLibrary = New System.Windows.Forms.Button()
        Me.LibTree = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnRunScript = New System.Windows.Forms.Button()
        Me.txtLibValue = New System.Windows.Forms.TextBox()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.PBarPage = New System.Windows.Forms.ProgressBar()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnPanning = New DevComponents.DotNetBar.ButtonItem()
        Me.btnOut = New DevComponents.DotNetBar.ButtonItem()
        Me.btnIn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnZoomWin2 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnZExt = New DevComponents.DotNetBar.ButtonItem()
        Me.btnZAll = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem7 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem9 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem10 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem11 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem12 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem13 = New DevComponents.DotNetBar.ButtonItem()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.BalloonTip2 = New DevComponents.DotNetBar.BalloonTip()
        Dim dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.TabIndexing.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.grpIndexData.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.tabImageCleanup.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.groupThreshold.SuspendLayout()
        CType(Me.ExpandablePanel2, System.Windows.Forms.Control).SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.intBPRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSpeckle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.tabIO.SuspendLayout()
        Me.grpLocation.SuspendLayout()
        CType(Me.numFTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupCSV.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.PanelOCR.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabPDF.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupPDFSecurity.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabOCR.SuspendLayout()
        Me.grpZoneOCR.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabRegex.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabBar1.SuspendLayout()
        Me.grp2DBarcodes.SuspendLayout()
        CType(Me.numExpectCoverPageBarcodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.BarcodeOrder.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.numLineJump, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numReduceNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupLinear.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BarcodeMaxLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarcodeMinLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRegexTest.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.expTextPanel, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.OverlayPanel, System.Windows.Forms.Control).SuspendLayout()
        Me.TabRegexBuild.SuspendLayout()
        Me.grpHeader.SuspendLayout()
        CType(Me.intInputHeaderPages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox23.SuspendLayout()
        Me.grpFields.SuspendLayout()
        Me.TabFields.SuspendLayout()
        Me.TabField1.SuspendLayout()
        Me.TabField2.SuspendLayout()
        Me.TabField3.SuspendLayout()
        Me.TabField4.SuspendLayout()
        Me.TabField5.SuspendLayout()
        Me.grpRegexOptions.SuspendLayout()
        Me.TabLibrary.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgPrintPreview
        '
        dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        dlgPrintPreview.Enabled = True
        dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        dlgPrintPreview.Name = "dlgPrintPreview"
        dlgPrintPreview.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(60, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(78, 19)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.Text = "Code 128"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.White
        Me.RadioButton2.Location = New System.Drawing.Point(176, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(73, 19)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.Text = "PDF 417"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.White
        Me.RadioButton3.Location = New System.Drawing.Point(273, 16)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 19)
        Me.RadioButton3.TabIndex = 6
        Me.RadioButton3.Text = "Code 39"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(343, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(111, 40)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "Save Profile"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.Navy
        Me.cmdCancel.Location = New System.Drawing.Point(568, 10)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'TabIndexing
        '
        Me.TabIndexing.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabIndexing.Controls.Add(Me.GroupBox10)
        Me.TabIndexing.ForeColor = System.Drawing.Color.SteelBlue
        Me.TabIndexing.Location = New System.Drawing.Point(4, 32)
        Me.TabIndexing.Name = "TabIndexing"
        Me.TabIndexing.Size = New System.Drawing.Size(835, 506)
        Me.TabIndexing.TabIndex = 5
        Me.TabIndexing.Text = "Indexing"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GroupBox10.Controls.Add(Me.cmdEditProfile)
        Me.GroupBox10.Controls.Add(Me.combIndexProfile)
        Me.GroupBox10.Controls.Add(Me.grpIndexData)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox10.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(781, 447)
        Me.GroupBox10.TabIndex = 80
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Index Data"
        '
        'cmdEditProfile
        '
        Me.cmdEditProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditProfile.ForeColor = System.Drawing.Color.White
        Me.cmdEditProfile.Location = New System.Drawing.Point(501, 30)
        Me.cmdEditProfile.Name = "cmdEditProfile"
        Me.cmdEditProfile.Size = New System.Drawing.Size(71, 27)
        Me.cmdEditProfile.TabIndex = 24
        Me.cmdEditProfile.Text = "Edit ..."
        Me.cmdEditProfile.UseVisualStyleBackColor = False
        '
        'combIndexProfile
        '
        Me.combIndexProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combIndexProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combIndexProfile.FormattingEnabled = True
        Me.combIndexProfile.Location = New System.Drawing.Point(161, 33)
        Me.combIndexProfile.Name = "combIndexProfile"
        Me.combIndexProfile.Size = New System.Drawing.Size(315, 24)
        Me.combIndexProfile.TabIndex = 23
        '
        'grpIndexData
        '
        Me.grpIndexData.Controls.Add(Me.chkUseInternalProfiles)
        Me.grpIndexData.Controls.Add(Me.CheckBox2)
        Me.grpIndexData.Controls.Add(Me.chkSavetoXML)
        Me.grpIndexData.Controls.Add(Me.chkSavetoDB)
        Me.grpIndexData.Controls.Add(Me.GroupBox11)
        Me.grpIndexData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIndexData.ForeColor = System.Drawing.Color.Gold
        Me.grpIndexData.Location = New System.Drawing.Point(24, 63)
        Me.grpIndexData.Name = "grpIndexData"
        Me.grpIndexData.Size = New System.Drawing.Size(725, 327)
        Me.grpIndexData.TabIndex = 22
        Me.grpIndexData.TabStop = False
        Me.grpIndexData.Text = "Index"
        '
        'chkUseInternalProfiles
        '
        Me.chkUseInternalProfiles.AutoSize = True
        Me.chkUseInternalProfiles.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseInternalProfiles.ForeColor = System.Drawing.Color.White
        Me.chkUseInternalProfiles.Location = New System.Drawing.Point(196, 25)
        Me.chkUseInternalProfiles.Name = "chkUseInternalProfiles"
        Me.chkUseInternalProfiles.Size = New System.Drawing.Size(155, 20)
        Me.chkUseInternalProfiles.TabIndex = 54
        Me.chkUseInternalProfiles.Text = "Use Internal Profiles"
        Me.chkUseInternalProfiles.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.White
        Me.CheckBox2.Location = New System.Drawing.Point(537, 25)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox2.TabIndex = 53
        Me.CheckBox2.Text = "Save CSV Index"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'chkSavetoXML
        '
        Me.chkSavetoXML.AutoSize = True
        Me.chkSavetoXML.BackColor = System.Drawing.Color.Transparent
        Me.chkSavetoXML.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoXML.ForeColor = System.Drawing.Color.White
        Me.chkSavetoXML.Location = New System.Drawing.Point(374, 25)
        Me.chkSavetoXML.Name = "chkSavetoXML"
        Me.chkSavetoXML.Size = New System.Drawing.Size(131, 20)
        Me.chkSavetoXML.TabIndex = 49
        Me.chkSavetoXML.Text = "Save XML Index"
        Me.chkSavetoXML.UseVisualStyleBackColor = False
        '
        'chkSavetoDB
        '
        Me.chkSavetoDB.AutoSize = True
        Me.chkSavetoDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoDB.ForeColor = System.Drawing.Color.White
        Me.chkSavetoDB.Location = New System.Drawing.Point(34, 25)
        Me.chkSavetoDB.Name = "chkSavetoDB"
        Me.chkSavetoDB.Size = New System.Drawing.Size(145, 20)
        Me.chkSavetoDB.TabIndex = 5
        Me.chkSavetoDB.Text = "Index To Database"
        Me.chkSavetoDB.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.optODBC)
        Me.GroupBox11.Controls.Add(Me.btnCabAuthenticate)
        Me.GroupBox11.Controls.Add(Me.optDBCabinet)
        Me.GroupBox11.Controls.Add(Me.optExcell)
        Me.GroupBox11.Controls.Add(Me.txtspLibrary)
        Me.GroupBox11.Controls.Add(Me.lblspLibrary)
        Me.GroupBox11.Controls.Add(Me.optSharePoint)
        Me.GroupBox11.Controls.Add(Me.btnAccess)
        Me.GroupBox11.Controls.Add(Me.lblSQL4)
        Me.GroupBox11.Controls.Add(Me.txtTableName)
        Me.GroupBox11.Controls.Add(Me.lblTableName)
        Me.GroupBox11.Controls.Add(Me.txtSQLPassword)
        Me.GroupBox11.Controls.Add(Me.txtSQLLogin)
        Me.GroupBox11.Controls.Add(Me.txtSQLServer)
        Me.GroupBox11.Controls.Add(Me.txtSQLDBName)
        Me.GroupBox11.Controls.Add(Me.lblSQL6)
        Me.GroupBox11.Controls.Add(Me.lblSQL5)
        Me.GroupBox11.Controls.Add(Me.lblSQL2)
        Me.GroupBox11.Controls.Add(Me.lblSQL1)
        Me.GroupBox11.Controls.Add(Me.txtIndexAccessDB)
        Me.GroupBox11.Controls.Add(Me.lblAccess)
        Me.GroupBox11.Controls.Add(Me.optDBSQL)
        Me.GroupBox11.Controls.Add(Me.optDBAccess)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox11.Location = New System.Drawing.Point(18, 58)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(678, 234)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Target Database "
        '
        'optODBC
        '
        Me.optODBC.AutoSize = True
        Me.optODBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optODBC.ForeColor = System.Drawing.Color.White
        Me.optODBC.Location = New System.Drawing.Point(312, 21)
        Me.optODBC.Name = "optODBC"
        Me.optODBC.Size = New System.Drawing.Size(130, 20)
        Me.optODBC.TabIndex = 77
        Me.optODBC.TabStop = True
        Me.optODBC.Text = "ODBC (Pro Only)"
        Me.optODBC.UseVisualStyleBackColor = True
        '
        'btnCabAuthenticate
        '
        Me.btnCabAuthenticate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCabAuthenticate.BackColor = System.Drawing.Color.Transparent
        Me.btnCabAuthenticate.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnCabAuthenticate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCabAuthenticate.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.btnCabAuthenticate.Location = New System.Drawing.Point(485, 176)
        Me.btnCabAuthenticate.Name = "btnCabAuthenticate"
        Me.btnCabAuthenticate.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.btnCabAuthenticate.Size = New System.Drawing.Size(164, 35)
        Me.btnCabAuthenticate.TabIndex = 76
        Me.btnCabAuthenticate.Text = "Cabinet Setup"
        Me.btnCabAuthenticate.Visible = False
        '
        'optDBCabinet
        '
        Me.optDBCabinet.AutoSize = True
        Me.optDBCabinet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDBCabinet.ForeColor = System.Drawing.Color.White
        Me.optDBCabinet.Location = New System.Drawing.Point(511, 10)
        Me.optDBCabinet.Name = "optDBCabinet"
        Me.optDBCabinet.Size = New System.Drawing.Size(75, 20)
        Me.optDBCabinet.TabIndex = 75
        Me.optDBCabinet.TabStop = True
        Me.optDBCabinet.Text = "Cabinet"
        Me.optDBCabinet.UseVisualStyleBackColor = True
        Me.optDBCabinet.Visible = False
        '
        'optExcell
        '
        Me.optExcell.AutoSize = True
        Me.optExcell.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExcell.ForeColor = System.Drawing.Color.White
        Me.optExcell.Location = New System.Drawing.Point(592, 23)
        Me.optExcell.Name = "optExcell"
        Me.optExcell.Size = New System.Drawing.Size(65, 20)
        Me.optExcell.TabIndex = 74
        Me.optExcell.TabStop = True
        Me.optExcell.Text = "Excell"
        Me.optExcell.UseVisualStyleBackColor = True
        Me.optExcell.Visible = False
        '
        'txtspLibrary
        '
        Me.txtspLibrary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtspLibrary.Location = New System.Drawing.Point(126, 156)
        Me.txtspLibrary.Name = "txtspLibrary"
        Me.txtspLibrary.Size = New System.Drawing.Size(170, 22)
        Me.txtspLibrary.TabIndex = 73
        '
        'lblspLibrary
        '
        Me.lblspLibrary.AutoSize = True
        Me.lblspLibrary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblspLibrary.ForeColor = System.Drawing.Color.White
        Me.lblspLibrary.Location = New System.Drawing.Point(23, 156)
        Me.lblspLibrary.Name = "lblspLibrary"
        Me.lblspLibrary.Size = New System.Drawing.Size(79, 16)
        Me.lblspLibrary.TabIndex = 72
        Me.lblspLibrary.Text = "SP Library:"
        '
        'optSharePoint
        '
        Me.optSharePoint.AutoSize = True
        Me.optSharePoint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSharePoint.ForeColor = System.Drawing.Color.White
        Me.optSharePoint.Location = New System.Drawing.Point(448, 21)
        Me.optSharePoint.Name = "optSharePoint"
        Me.optSharePoint.Size = New System.Drawing.Size(97, 20)
        Me.optSharePoint.TabIndex = 71
        Me.optSharePoint.TabStop = True
        Me.optSharePoint.Text = "SharePoint"
        Me.optSharePoint.UseVisualStyleBackColor = True
        Me.optSharePoint.Visible = False
        '
        'btnAccess
        '
        Me.btnAccess.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnAccess.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.btnAccess.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.btnAccess.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAccess.ForeColor = System.Drawing.Color.White
        Me.btnAccess.Location = New System.Drawing.Point(588, 44)
        Me.btnAccess.Name = "btnAccess"
        Me.btnAccess.Size = New System.Drawing.Size(61, 30)
        Me.btnAccess.TabIndex = 70
        Me.btnAccess.Text = "..."
        Me.btnAccess.UseVisualStyleBackColor = False
        '
        'lblSQL4
        '
        Me.lblSQL4.AutoSize = True
        Me.lblSQL4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL4.ForeColor = System.Drawing.Color.White
        Me.lblSQL4.Location = New System.Drawing.Point(317, 68)
        Me.lblSQL4.Name = "lblSQL4"
        Me.lblSQL4.Size = New System.Drawing.Size(89, 15)
        Me.lblSQL4.TabIndex = 17
        Me.lblSQL4.Text = "Authentication"
        '
        'txtTableName
        '
        Me.txtTableName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTableName.Location = New System.Drawing.Point(126, 123)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(170, 22)
        Me.txtTableName.TabIndex = 16
        '
        'lblTableName
        '
        Me.lblTableName.AutoSize = True
        Me.lblTableName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableName.ForeColor = System.Drawing.Color.White
        Me.lblTableName.Location = New System.Drawing.Point(22, 126)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Size = New System.Drawing.Size(88, 16)
        Me.lblTableName.TabIndex = 15
        Me.lblTableName.Text = "Table Name:"
        '
        'txtSQLPassword
        '
        Me.txtSQLPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLPassword.Location = New System.Drawing.Point(411, 120)
        Me.txtSQLPassword.Name = "txtSQLPassword"
        Me.txtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSQLPassword.Size = New System.Drawing.Size(103, 22)
        Me.txtSQLPassword.TabIndex = 14
        '
        'txtSQLLogin
        '
        Me.txtSQLLogin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLLogin.Location = New System.Drawing.Point(411, 89)
        Me.txtSQLLogin.Name = "txtSQLLogin"
        Me.txtSQLLogin.Size = New System.Drawing.Size(103, 22)
        Me.txtSQLLogin.TabIndex = 13
        '
        'txtSQLServer
        '
        Me.txtSQLServer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLServer.Location = New System.Drawing.Point(125, 61)
        Me.txtSQLServer.Name = "txtSQLServer"
        Me.txtSQLServer.Size = New System.Drawing.Size(171, 22)
        Me.txtSQLServer.TabIndex = 11
        '
        'txtSQLDBName
        '
        Me.txtSQLDBName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLDBName.Location = New System.Drawing.Point(126, 92)
        Me.txtSQLDBName.Name = "txtSQLDBName"
        Me.txtSQLDBName.Size = New System.Drawing.Size(170, 22)
        Me.txtSQLDBName.TabIndex = 10
        '
        'lblSQL6
        '
        Me.lblSQL6.AutoSize = True
        Me.lblSQL6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL6.ForeColor = System.Drawing.Color.White
        Me.lblSQL6.Location = New System.Drawing.Point(316, 120)
        Me.lblSQL6.Name = "lblSQL6"
        Me.lblSQL6.Size = New System.Drawing.Size(73, 16)
        Me.lblSQL6.TabIndex = 9
        Me.lblSQL6.Text = "Password:"
        '
        'lblSQL5
        '
        Me.lblSQL5.AutoSize = True
        Me.lblSQL5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL5.ForeColor = System.Drawing.Color.White
        Me.lblSQL5.Location = New System.Drawing.Point(316, 92)
        Me.lblSQL5.Name = "lblSQL5"
        Me.lblSQL5.Size = New System.Drawing.Size(89, 16)
        Me.lblSQL5.TabIndex = 8
        Me.lblSQL5.Text = "Login Name:"
        '
        'lblSQL2
        '
        Me.lblSQL2.AutoSize = True
        Me.lblSQL2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL2.ForeColor = System.Drawing.Color.White
        Me.lblSQL2.Location = New System.Drawing.Point(23, 95)
        Me.lblSQL2.Name = "lblSQL2"
        Me.lblSQL2.Size = New System.Drawing.Size(71, 16)
        Me.lblSQL2.TabIndex = 6
        Me.lblSQL2.Text = "Database:"
        '
        'lblSQL1
        '
        Me.lblSQL1.AutoSize = True
        Me.lblSQL1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL1.ForeColor = System.Drawing.Color.White
        Me.lblSQL1.Location = New System.Drawing.Point(22, 65)
        Me.lblSQL1.Name = "lblSQL1"
        Me.lblSQL1.Size = New System.Drawing.Size(54, 16)
        Me.lblSQL1.TabIndex = 5
        Me.lblSQL1.Text = "Server:"
        '
        'txtIndexAccessDB
        '
        Me.txtIndexAccessDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndexAccessDB.Location = New System.Drawing.Point(126, 50)
        Me.txtIndexAccessDB.Name = "txtIndexAccessDB"
        Me.txtIndexAccessDB.Size = New System.Drawing.Size(446, 22)
        Me.txtIndexAccessDB.TabIndex = 4
        Me.txtIndexAccessDB.Visible = False
        '
        'lblAccess
        '
        Me.lblAccess.AutoSize = True
        Me.lblAccess.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccess.ForeColor = System.Drawing.Color.White
        Me.lblAccess.Location = New System.Drawing.Point(335, 27)
        Me.lblAccess.Name = "lblAccess"
        Me.lblAccess.Size = New System.Drawing.Size(71, 16)
        Me.lblAccess.TabIndex = 3
        Me.lblAccess.Text = "Database:"
        Me.lblAccess.Visible = False
        '
        'optDBSQL
        '
        Me.optDBSQL.AutoSize = True
        Me.optDBSQL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDBSQL.ForeColor = System.Drawing.Color.White
        Me.optDBSQL.Location = New System.Drawing.Point(207, 21)
        Me.optDBSQL.Name = "optDBSQL"
        Me.optDBSQL.Size = New System.Drawing.Size(99, 20)
        Me.optDBSQL.TabIndex = 2
        Me.optDBSQL.TabStop = True
        Me.optDBSQL.Text = "SQL Server"
        Me.optDBSQL.UseVisualStyleBackColor = True
        '
        'optDBAccess
        '
        Me.optDBAccess.AutoSize = True
        Me.optDBAccess.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDBAccess.ForeColor = System.Drawing.Color.White
        Me.optDBAccess.Location = New System.Drawing.Point(120, 21)
        Me.optDBAccess.Name = "optDBAccess"
        Me.optDBAccess.Size = New System.Drawing.Size(69, 20)
        Me.optDBAccess.TabIndex = 1
        Me.optDBAccess.TabStop = True
        Me.optDBAccess.Text = "Access"
        Me.optDBAccess.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(22, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(21, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(134, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Index Field Profile: "
        '
        'tabImageCleanup
        '
        Me.tabImageCleanup.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabImageCleanup.Controls.Add(Me.btnShowBlanks)
        Me.tabImageCleanup.Controls.Add(Me.SplitContainer2)
        Me.tabImageCleanup.Controls.Add(Me.Button4)
        Me.tabImageCleanup.Controls.Add(Me.btnExecute)
        Me.tabImageCleanup.Controls.Add(Me.Button2)
        Me.tabImageCleanup.Controls.Add(Me.GroupBox16)
        Me.tabImageCleanup.Controls.Add(Me.Button5)
        Me.tabImageCleanup.Controls.Add(Me.btnPreviewTif)
        Me.tabImageCleanup.Controls.Add(Me.GroupBox14)
        Me.tabImageCleanup.Controls.Add(Me.chkRemoveHalftones)
        Me.tabImageCleanup.Controls.Add(Me.LinklblLine)
        Me.tabImageCleanup.Controls.Add(Me.Button6)
        Me.tabImageCleanup.Controls.Add(Me.lblBlankPage)
        Me.tabImageCleanup.Controls.Add(Me.Button8)
        Me.tabImageCleanup.Controls.Add(Me.Button7)
        Me.tabImageCleanup.Controls.Add(Me.GroupBox9)
        Me.tabImageCleanup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabImageCleanup.ForeColor = System.Drawing.Color.Maroon
        Me.tabImageCleanup.Location = New System.Drawing.Point(4, 32)
        Me.tabImageCleanup.Margin = New System.Windows.Forms.Padding(0)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
