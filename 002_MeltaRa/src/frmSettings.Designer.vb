Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdCancelIndex = New System.Windows.Forms.Button()
        Me.cmdGoIndex = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.bCancel = New DevComponents.DotNetBar.ButtonX()
        Me.ImageListlarge = New System.Windows.Forms.ImageList(Me.components)
        Me.TabOCR = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.rbOCRTopThird = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopCenter = New System.Windows.Forms.RadioButton()
        Me.rbOCRAllZones = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopRight = New System.Windows.Forms.RadioButton()
        Me.rbOCRTopLeft = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rbOCRUseGoogle = New System.Windows.Forms.RadioButton()
        Me.rbOCRUseLanmeRix = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.chkOCRRemGarbage = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveUnderlines = New System.Windows.Forms.CheckBox()
        Me.chkOCRInvert = New System.Windows.Forms.CheckBox()
        Me.chkOCRAutoRotate = New System.Windows.Forms.CheckBox()
        Me.chkOCRisOthers = New System.Windows.Forms.CheckBox()
        Me.txtOCRNumericChars = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkOCRisNumeric = New System.Windows.Forms.CheckBox()
        Me.txtOCRSpecialCharacters = New System.Windows.Forms.TextBox()
        Me.chkOCRisLower = New System.Windows.Forms.CheckBox()
        Me.chkOCRisUpper = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveSpaces = New System.Windows.Forms.CheckBox()
        Me.chkOCRDespeckle = New System.Windows.Forms.CheckBox()
        Me.chkOCRRemoveGridLines = New System.Windows.Forms.CheckBox()
        Me.chkOCRThickenCharacters = New System.Windows.Forms.CheckBox()
        Me.tabBarcode = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCSVDelimiter = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblMinimallength = New System.Windows.Forms.Label()
        Me.BarcodeMinLength = New DevComponents.Editors.IntegerInput()
        Me.txtLineJump = New System.Windows.Forms.TextBox()
        Me.txtSkewTolerance = New System.Windows.Forms.TextBox()
        Me.txtNoiseReduction = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkUseOverSampling = New System.Windows.Forms.CheckBox()
        Me.chkMedianFilter = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupLinear = New System.Windows.Forms.GroupBox()
        Me.chkQRCodes = New System.Windows.Forms.CheckBox()
        Me.chkNoStartStop = New System.Windows.Forms.CheckBox()
        Me.CodeDataMatrix = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.codePDF417 = New System.Windows.Forms.CheckBox()
        Me.PatchCode = New System.Windows.Forms.CheckBox()
        Me.Code25Non = New System.Windows.Forms.CheckBox()
        Me.Code39Ext = New System.Windows.Forms.CheckBox()
        Me.EAN13 = New System.Windows.Forms.CheckBox()
        Me.UPCE = New System.Windows.Forms.CheckBox()
        Me.I25 = New System.Windows.Forms.CheckBox()
        Me.Code128 = New System.Windows.Forms.CheckBox()
        Me.EAN8 = New System.Windows.Forms.CheckBox()
        Me.UPCA = New System.Windows.Forms.CheckBox()
        Me.Code93 = New System.Windows.Forms.CheckBox()
        Me.Codabar = New System.Windows.Forms.CheckBox()
        Me.Code39 = New System.Windows.Forms.CheckBox()
        Me.tabSplitRename = New System.Windows.Forms.TabPage()
        Me.grpSplitting = New System.Windows.Forms.GroupBox()
        Me.btnManualSplit = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtRegexBarcodePattern = New System.Windows.Forms.TextBox()
        Me.chkRemoveIfContains = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.optBCSearchRL = New System.Windows.Forms.RadioButton()
        Me.optBCSearchLR = New System.Windows.Forms.RadioButton()
        Me.optBCSearchTB = New System.Windows.Forms.RadioButton()
        Me.txtBCContains = New System.Windows.Forms.TextBox()
        Me.chkSplitIfContains = New System.Windows.Forms.CheckBox()
        Me.chkRemoveSeparationSheet = New System.Windows.Forms.CheckBox()
        Me.txtBlankSplit = New System.Windows.Forms.TextBox()
        Me.lblBlankSplit = New System.Windows.Forms.Label()
        Me.lblPages = New System.Windows.Forms.Label()
        Me.txtPagesPer = New System.Windows.Forms.TextBox()
        Me.btnNoSplit = New System.Windows.Forms.RadioButton()
        Me.btnSplitatBarcodes = New System.Windows.Forms.RadioButton()
        Me.btnSplitnPages = New System.Windows.Forms.RadioButton()
        Me.btnSplitatBlanks = New System.Windows.Forms.RadioButton()
        Me.tabPDF = New System.Windows.Forms.TabPage()
        Me.grpBookmarks = New System.Windows.Forms.GroupBox()
        Me.chkBookMarkSplits = New System.Windows.Forms.CheckBox()
        Me.chkBookMarkPages = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.btnAppendPDF = New System.Windows.Forms.CheckBox()
        Me.chkPDFA = New System.Windows.Forms.CheckBox()
        Me.chkAutoInvert = New System.Windows.Forms.CheckBox()
        Me.chkPDFISMono = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupPDFSecurity = New System.Windows.Forms.GroupBox()
        Me.chkDisallowModify = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtConfirmUserPassword = New System.Windows.Forms.TextBox()
        Me.txtUserPassword = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxPDFConfirm = New System.Windows.Forms.TextBox()
        Me.ChkEncrypt = New System.Windows.Forms.CheckBox()
        Me.TextBoxPDFPassword = New System.Windows.Forms.TextBox()
        Me.lblPDFPassword = New System.Windows.Forms.Label()
        Me.lblPDFEncryption = New System.Windows.Forms.Label()
        Me.ComboPDFEncryption = New System.Windows.Forms.ComboBox()
        Me.ChkLinearize = New System.Windows.Forms.CheckBox()
        Me.ChkDisAllowCutCopy = New System.Windows.Forms.CheckBox()
        Me.chkDisAllowPrint = New System.Windows.Forms.CheckBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.RadioPDFExtract = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbResolution = New System.Windows.Forms.ComboBox()
        Me.radioPDFColor = New System.Windows.Forms.RadioButton()
        Me.radioPDFGrey = New System.Windows.Forms.RadioButton()
        Me.radioPDFBW = New System.Windows.Forms.RadioButton()
        Me.tabFileSplitIndex = New System.Windows.Forms.TabPage()
        Me.GrpIndex = New System.Windows.Forms.GroupBox()
        Me.cmdEditProfile = New System.Windows.Forms.Button()
        Me.combIndexProfile = New System.Windows.Forms.ComboBox()
        Me.grpIndexData = New System.Windows.Forms.GroupBox()
        Me.grpXMLCSV = New System.Windows.Forms.GroupBox()
        Me.chkSavetoCSV = New System.Windows.Forms.CheckBox()
        Me.chkSavetoXML = New System.Windows.Forms.CheckBox()
        Me.chkAutoIndex = New System.Windows.Forms.CheckBox()
        Me.chkUseInternalProfiles = New System.Windows.Forms.CheckBox()
        Me.chkSavetoDB = New System.Windows.Forms.CheckBox()
        Me.grpTargetDB = New System.Windows.Forms.GroupBox()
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabBatchRenew = New System.Windows.Forms.TabPage()
        Me.grpImgEnhance = New System.Windows.Forms.GroupBox()
        Me.grpRotate = New System.Windows.Forms.GroupBox()
        Me.rbrotate270 = New System.Windows.Forms.RadioButton()
        Me.rbrotatenone = New System.Windows.Forms.RadioButton()
        Me.rbrotate180 = New System.Windows.Forms.RadioButton()
        Me.rbrotate90 = New System.Windows.Forms.RadioButton()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.chkBlankPages = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkAutoRotate = New System.Windows.Forms.CheckBox()
        Me.chkInvertText = New System.Windows.Forms.CheckBox()
        Me.chkRemLines = New System.Windows.Forms.CheckBox()
        Me.grpColor = New System.Windows.Forms.GroupBox()
        Me.chkFormClarify = New System.Windows.Forms.CheckBox()
        Me.txtSensitivity = New System.Windows.Forms.TextBox()
        Me.lblSensitivity = New System.Windows.Forms.Label()
        Me.txtThreshold = New System.Windows.Forms.TextBox()
        Me.lblThreshold = New System.Windows.Forms.Label()
        Me.chkAdvClarify = New System.Windows.Forms.CheckBox()
        Me.grpDespeckle = New System.Windows.Forms.GroupBox()
        Me.chkRemoveNoise = New System.Windows.Forms.CheckBox()
        Me.lblSpeckle1 = New System.Windows.Forms.Label()
        Me.txtSpeckle = New System.Windows.Forms.TextBox()
        Me.grpThickenThin = New System.Windows.Forms.GroupBox()
        Me.RadioNoneThickenThin = New System.Windows.Forms.RadioButton()
        Me.RadioThin = New System.Windows.Forms.RadioButton()
        Me.radioThicken = New System.Windows.Forms.RadioButton()
        Me.chkRemoveHalftones = New System.Windows.Forms.CheckBox()
        Me.grpCrop = New System.Windows.Forms.GroupBox()
        Me.chkAutoCrop = New System.Windows.Forms.CheckBox()
        Me.txtBorderSize = New System.Windows.Forms.TextBox()
        Me.lblMarginSize1 = New System.Windows.Forms.Label()
        Me.chkSmoothChars = New System.Windows.Forms.CheckBox()
        Me.chkStraightenPage = New System.Windows.Forms.CheckBox()
        Me.tabRouting = New System.Windows.Forms.TabPage()
        Me.grpSourceFolder = New System.Windows.Forms.GroupBox()
        Me.chkFolderIndex = New System.Windows.Forms.CheckBox()
        Me.btnIndexFolderBrowse = New System.Windows.Forms.Button()
        Me.txtIndexFolder = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.grpFileFormat = New System.Windows.Forms.GroupBox()
        Me.lblFileExt = New System.Windows.Forms.Label()
        Me.lblMode2 = New System.Windows.Forms.Label()
        Me.grpFTP = New System.Windows.Forms.GroupBox()
        Me.chkRestServices = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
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
        Me.grpLocation = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubFolder = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optFolder = New System.Windows.Forms.RadioButton()
        Me.optUSB = New System.Windows.Forms.RadioButton()
        Me.cmdBrowseLocation = New System.Windows.Forms.Button()
        Me.txtRouteFolder = New System.Windows.Forms.TextBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.txtBaseName = New System.Windows.Forms.TextBox()
        Me.TabWorkflow = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkFolderIndexing = New System.Windows.Forms.CheckBox()
        Me.chkDesktopSearch = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSoftKeyboard = New System.Windows.Forms.CheckBox()
        Me.chkSPPageFlow = New System.Windows.Forms.CheckBox()
        Me.chkPreviewBefore = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkPreviewAfter = New System.Windows.Forms.CheckBox()
        Me.chkEnableEmail = New System.Windows.Forms.CheckBox()
        Me.TabSettings = New System.Windows.Forms.TabControl()
        Me.btnNewIndexProfile = New System.Windows.Forms.Button()
        Me.picTextBox = New System.Windows.Forms.PictureBox()
        Me.btnMode2 = New DevComponents.DotNetBar.ButtonX()
        Me.btnFileExt = New DevComponents.DotNetBar.ButtonX()
        Me.BtnColor = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFormat = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Dim dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.TabOCR.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tabBarcode.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.BarcodeMinLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupLinear.SuspendLayout()
        Me.tabSplitRename.SuspendLayout()
        Me.grpSplitting.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tabPDF.SuspendLayout()
        Me.grpBookmarks.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupPDFSecurity.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.tabFileSplitIndex.SuspendLayout()
        Me.GrpIndex.SuspendLayout()
        Me.grpIndexData.SuspendLayout()
        Me.grpXMLCSV.SuspendLayout()
        Me.grpTargetDB.SuspendLayout()
        Me.tabBatchRenew.SuspendLayout()
        Me.grpImgEnhance.SuspendLayout()
        Me.grpRotate.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpColor.SuspendLayout()
        Me.grpDespeckle.SuspendLayout()
        Me.grpThickenThin.SuspendLayout()
        Me.grpCrop.SuspendLayout()
        Me.tabRouting.SuspendLayout()
        Me.grpSourceFolder.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.grpFileFormat.SuspendLayout()
        Me.grpFTP.SuspendLayout()
        Me.grpLocation.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabWorkflow.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        CType(Me.picTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "unselected_smallStart.GIF")
        Me.ImageList1.Images.SetKeyName(1, "eCpySystem_smallStart.gif")
        Me.ImageList1.Images.SetKeyName(2, "checkedred.ico")
        Me.ImageList1.Images.SetKeyName(3, "checkedgreen.ico")
        Me.ImageList1.Images.SetKeyName(4, "ProjectDoc_32x321.gif")
        Me.ImageList1.Images.SetKeyName(5, "PrintDoc_64.gif")
        Me.ImageList1.Images.SetKeyName(6, "eCpySystem_ScanMore.gif")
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
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(24, 21)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(114, 19)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Route To Folder"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.SteelBlue
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(301, 47)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 22)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Browse..."
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(6, 47)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(289, 20)
        Me.TextBox1.TabIndex = 0
        '
        'cmdCancelIndex
        '
        Me.cmdCancelIndex.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancelIndex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelIndex.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelIndex.ForeColor = System.Drawing.Color.Maroon
        Me.cmdCancelIndex.Location = New System.Drawing.Point(382, 9)
        Me.cmdCancelIndex.Name = "cmdCancelIndex"
        Me.cmdCancelIndex.Size = New System.Drawing.Size(109, 40)
        Me.cmdCancelIndex.TabIndex = 1
        Me.cmdCancelIndex.Text = "Cancel"
        Me.cmdCancelIndex.UseVisualStyleBackColor = True
        '
        'cmdGoIndex
        '
        Me.cmdGoIndex.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdGoIndex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGoIndex.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGoIndex.ForeColor = System.Drawing.Color.Maroon
        Me.cmdGoIndex.Location = New System.Drawing.Point(511, 9)
        Me.cmdGoIndex.Name = "cmdGoIndex"
        Me.cmdGoIndex.Size = New System.Drawing.Size(108, 40)
        Me.cmdGoIndex.TabIndex = 0
        Me.cmdGoIndex.Text = "GO"
        Me.cmdGoIndex.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(415, 548)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdSave.Size = New System.Drawing.Size(116, 44)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Save"
        '
        'bCancel
        '
        Me.bCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.bCancel.BackColor = System.Drawing.Color.Transparent
        Me.bCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.bCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCancel.Location = New System.Drawing.Point(546, 548)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.bCancel.Size = New System.Drawing.Size(116, 44)
        Me.bCancel.TabIndex = 22
        Me.bCancel.Text = "Close"
        '
        'ImageListlarge
        '
        Me.ImageListlarge.ImageStream = CType(resources.GetObject("ImageListlarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListlarge.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListlarge.Images.SetKeyName(0, "001-doc_1.gif")
        Me.ImageListlarge.Images.SetKeyName(1, "011-copy.gif")
        Me.ImageListlarge.Images.SetKeyName(2, "144-adobe.gif")
        Me.ImageListlarge.Images.SetKeyName(3, "152-text_font.gif")
        Me.ImageListlarge.Images.SetKeyName(4, "750-class_browser.gif")
        Me.ImageListlarge.Images.SetKeyName(5, "817-toolbar_button.gif")
        Me.ImageListlarge.Images.SetKeyName(6, "001-doc_1.gif")
        Me.ImageListlarge.Images.SetKeyName(7, "001-doc-blackwhite.gif")
        '
        'TabOCR
        '
        Me.TabOCR.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabOCR.Controls.Add(Me.GroupBox6)
        Me.TabOCR.Location = New System.Drawing.Point(4, 32)
        Me.TabOCR.Name = "TabOCR"
        Me.TabOCR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOCR.Size = New System.Drawing.Size(654, 497)
        Me.TabOCR.TabIndex = 9
        Me.TabOCR.Text = "OCR"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.GroupBox27)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Controls.Add(Me.GroupBox12)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox6.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(651, 399)
        Me.GroupBox6.TabIndex = 50
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "OCR"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.rbOCRTopThird)
        Me.GroupBox27.Controls.Add(Me.rbOCRTopCenter)
        Me.GroupBox27.Controls.Add(Me.rbOCRAllZones)
        Me.GroupBox27.Controls.Add(Me.rbOCRTopRight)
        Me.GroupBox27.Controls.Add(Me.rbOCRTopLeft)
        Me.GroupBox27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox27.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox27.Location = New System.Drawing.Point(262, 27)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(319, 84)
        Me.GroupBox27.TabIndex = 53
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Zone Location"
        '
        'rbOCRTopThird
        '
        Me.rbOCRTopThird.AutoSize = True
        Me.rbOCRTopThird.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopThird.Location = New System.Drawing.Point(14, 55)
        Me.rbOCRTopThird.Name = "rbOCRTopThird"
        Me.rbOCRTopThird.Size = New System.Drawing.Size(82, 20)
        Me.rbOCRTopThird.TabIndex = 49
        Me.rbOCRTopThird.Text = "Top third"
        Me.rbOCRTopThird.UseVisualStyleBackColor = True
        '
        'rbOCRTopCenter
        '
        Me.rbOCRTopCenter.AutoSize = True
        Me.rbOCRTopCenter.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopCenter.Location = New System.Drawing.Point(109, 29)
        Me.rbOCRTopCenter.Name = "rbOCRTopCenter"
        Me.rbOCRTopCenter.Size = New System.Drawing.Size(95, 20)
        Me.rbOCRTopCenter.TabIndex = 48
        Me.rbOCRTopCenter.Text = "Top Center"
        Me.rbOCRTopCenter.UseVisualStyleBackColor = True
        '
        'rbOCRAllZones
        '
        Me.rbOCRAllZones.AutoSize = True
        Me.rbOCRAllZones.ForeColor = System.Drawing.Color.White
        Me.rbOCRAllZones.Location = New System.Drawing.Point(109, 58)
        Me.rbOCRAllZones.Name = "rbOCRAllZones"
        Me.rbOCRAllZones.Size = New System.Drawing.Size(87, 20)
        Me.rbOCRAllZones.TabIndex = 47
        Me.rbOCRAllZones.Text = "Full Page"
        Me.rbOCRAllZones.UseVisualStyleBackColor = True
        '
        'rbOCRTopRight
        '
        Me.rbOCRTopRight.AutoSize = True
        Me.rbOCRTopRight.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopRight.Location = New System.Drawing.Point(221, 29)
        Me.rbOCRTopRight.Name = "rbOCRTopRight"
        Me.rbOCRTopRight.Size = New System.Drawing.Size(86, 20)
        Me.rbOCRTopRight.TabIndex = 46
        Me.rbOCRTopRight.Text = "Top Right"
        Me.rbOCRTopRight.UseVisualStyleBackColor = True
        '
        'rbOCRTopLeft
        '
        Me.rbOCRTopLeft.AutoSize = True
        Me.rbOCRTopLeft.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopLeft.Location = New System.Drawing.Point(14, 29)
        Me.rbOCRTopLeft.Name = "rbOCRTopLeft"
        Me.rbOCRTopLeft.Size = New System.Drawing.Size(77, 20)
        Me.rbOCRTopLeft.TabIndex = 45
        Me.rbOCRTopLeft.Text = "Top Left"
        Me.rbOCRTopLeft.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rbOCRUseGoogle)
        Me.GroupBox9.Controls.Add(Me.rbOCRUseLanmeRix)
        Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox9.Location = New System.Drawing.Point(18, 27)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(238, 84)
        Me.GroupBox9.TabIndex = 48
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "OCR Engine"
        '
        'rbOCRUseGoogle
        '
        Me.rbOCRUseGoogle.AutoSize = True
        Me.rbOCRUseGoogle.ForeColor = System.Drawing.Color.White
        Me.rbOCRUseGoogle.Location = New System.Drawing.Point(32, 49)
        Me.rbOCRUseGoogle.Name = "rbOCRUseGoogle"
        Me.rbOCRUseGoogle.Size = New System.Drawing.Size(162, 20)
        Me.rbOCRUseGoogle.TabIndex = 46
        Me.rbOCRUseGoogle.Text = "Use Google Tesseract"
        Me.rbOCRUseGoogle.UseVisualStyleBackColor = True
        Me.rbOCRUseGoogle.Visible = False
        '
        'rbOCRUseLanmeRix
        '
        Me.rbOCRUseLanmeRix.AutoSize = True
        Me.rbOCRUseLanmeRix.Checked = True
        Me.rbOCRUseLanmeRix.ForeColor = System.Drawing.Color.White
        Me.rbOCRUseLanmeRix.Location = New System.Drawing.Point(32, 27)
        Me.rbOCRUseLanmeRix.Name = "rbOCRUseLanmeRix"
        Me.rbOCRUseLanmeRix.Size = New System.Drawing.Size(129, 20)
        Me.rbOCRUseLanmeRix.TabIndex = 45
        Me.rbOCRUseLanmeRix.TabStop = True
        Me.rbOCRUseLanmeRix.Text = "Use LanmeRix OCR"
        Me.rbOCRUseLanmeRix.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkOCRRemGarbage)
        Me.GroupBox12.Controls.Add(Me.chkOCRRemoveUnderlines)
        Me.GroupBox12.Controls.Add(Me.chkOCRInvert)
        Me.GroupBox12.Controls.Add(Me.chkOCRAutoRotate)
        Me.GroupBox12.Controls.Add(Me.chkOCRisOthers)
        Me.GroupBox12.Controls.Add(Me.txtOCRNumericChars)
        Me.GroupBox12.Controls.Add(Me.Label14)
        Me.GroupBox12.Controls.Add(Me.Label11)
        Me.GroupBox12.Controls.Add(Me.Label10)
        Me.GroupBox12.Controls.Add(Me.chkOCRisNumeric)
        Me.GroupBox12.Controls.Add(Me.txtOCRSpecialCharacters)
        Me.GroupBox12.Controls.Add(Me.chkOCRisLower)
        Me.GroupBox12.Controls.Add(Me.chkOCRisUpper)
        Me.GroupBox12.Controls.Add(Me.chkOCRRemoveSpaces)
        Me.GroupBox12.Controls.Add(Me.chkOCRDespeckle)
        Me.GroupBox12.Controls.Add(Me.chkOCRRemoveGridLines)
        Me.GroupBox12.Controls.Add(Me.chkOCRThickenCharacters)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox12.Location = New System.Drawing.Point(18, 129)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(568, 242)
        Me.GroupBox12.TabIndex = 46
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Characters for Zonal or Drag Drop OCR"
        '
        'chkOCRRemGarbage
        '
        Me.chkOCRRemGarbage.AutoSize = True
        Me.chkOCRRemGarbage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRRemGarbage.ForeColor = System.Drawing.Color.White
        Me.chkOCRRemGarbage.Location = New System.Drawing.Point(32, 108)
        Me.chkOCRRemGarbage.Name = "chkOCRRemGarbage"
        Me.chkOCRRemGarbage.Size = New System.Drawing.Size(138, 20)
        Me.chkOCRRemGarbage.TabIndex = 66
        Me.chkOCRRemGarbage.Text = "Remove Garbage"
        Me.chkOCRRemGarbage.UseVisualStyleBackColor = True
        Me.chkOCRRemGarbage.Visible = False
        '
        'chkOCRRemoveUnderlines
        '
        Me.chkOCRRemoveUnderlines.AutoSize = True
        Me.chkOCRRemoveUnderlines.BackColor = System.Drawing.Color.Transparent
        Me.chkOCRRemoveUnderlines.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRRemoveUnderlines.ForeColor = System.Drawing.Color.White
        Me.chkOCRRemoveUnderlines.Location = New System.Drawing.Point(32, 185)
        Me.chkOCRRemoveUnderlines.Name = "chkOCRRemoveUnderlines"
        Me.chkOCRRemoveUnderlines.Size = New System.Drawing.Size(151, 20)
        Me.chkOCRRemoveUnderlines.TabIndex = 65
        Me.chkOCRRemoveUnderlines.Text = "Remove Underlines"
        Me.chkOCRRemoveUnderlines.UseVisualStyleBackColor = False
        '
        'chkOCRInvert
        '
        Me.chkOCRInvert.AutoSize = True
        Me.chkOCRInvert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRInvert.ForeColor = System.Drawing.Color.White
        Me.chkOCRInvert.Location = New System.Drawing.Point(32, 134)
        Me.chkOCRInvert.Name = "chkOCRInvert"
        Me.chkOCRInvert.Size = New System.Drawing.Size(123, 20)
        Me.chkOCRInvert.TabIndex = 64
        Me.chkOCRInvert.Text = "AutoInvert Text"
        Me.chkOCRInvert.UseVisualStyleBackColor = True
        '
        'chkOCRAutoRotate
        '
        Me.chkOCRAutoRotate.AutoSize = True
        Me.chkOCRAutoRotate.BackColor = System.Drawing.Color.Transparent
        Me.chkOCRAutoRotate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRAutoRotate.ForeColor = System.Drawing.Color.White
        Me.chkOCRAutoRotate.Location = New System.Drawing.Point(32, 160)
        Me.chkOCRAutoRotate.Name = "chkOCRAutoRotate"
        Me.chkOCRAutoRotate.Size = New System.Drawing.Size(101, 20)
        Me.chkOCRAutoRotate.TabIndex = 62
        Me.chkOCRAutoRotate.Text = "Auto Rotate"
        Me.chkOCRAutoRotate.UseVisualStyleBackColor = False
        '
        'chkOCRisOthers
        '
        Me.chkOCRisOthers.AutoSize = True
        Me.chkOCRisOthers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisOthers.ForeColor = System.Drawing.Color.White
        Me.chkOCRisOthers.Location = New System.Drawing.Point(278, 124)
        Me.chkOCRisOthers.Name = "chkOCRisOthers"
        Me.chkOCRisOthers.Size = New System.Drawing.Size(232, 20)
        Me.chkOCRisOthers.TabIndex = 59
        Me.chkOCRisOthers.Text = "Others !@#$%^&*()_+-=,./?<>'"";:[]{}"
        Me.chkOCRisOthers.UseVisualStyleBackColor = True
        '
        'txtOCRNumericChars
        '
        Me.txtOCRNumericChars.Location = New System.Drawing.Point(444, 211)
        Me.txtOCRNumericChars.Name = "txtOCRNumericChars"
        Me.txtOCRNumericChars.Size = New System.Drawing.Size(107, 22)
        Me.txtOCRNumericChars.TabIndex = 57
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(254, 194)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(231, 16)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Other Characters for Numeric fields"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(263, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(209, 16)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Settings for standard text boxes"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(275, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 16)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Special Characters"
        '
        'chkOCRisNumeric
        '
        Me.chkOCRisNumeric.AutoSize = True
        Me.chkOCRisNumeric.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisNumeric.ForeColor = System.Drawing.Color.White
        Me.chkOCRisNumeric.Location = New System.Drawing.Point(278, 98)
        Me.chkOCRisNumeric.Name = "chkOCRisNumeric"
        Me.chkOCRisNumeric.Size = New System.Drawing.Size(116, 20)
        Me.chkOCRisNumeric.TabIndex = 53
        Me.chkOCRisNumeric.Text = "Numerics (0-9)"
        Me.chkOCRisNumeric.UseVisualStyleBackColor = True
        '
        'txtOCRSpecialCharacters
        '
        Me.txtOCRSpecialCharacters.Location = New System.Drawing.Point(311, 169)
        Me.txtOCRSpecialCharacters.Name = "txtOCRSpecialCharacters"
        Me.txtOCRSpecialCharacters.Size = New System.Drawing.Size(240, 22)
        Me.txtOCRSpecialCharacters.TabIndex = 52
        '
        'chkOCRisLower
        '
        Me.chkOCRisLower.AutoSize = True
        Me.chkOCRisLower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisLower.ForeColor = System.Drawing.Color.White
        Me.chkOCRisLower.Location = New System.Drawing.Point(278, 72)
        Me.chkOCRisLower.Name = "chkOCRisLower"
        Me.chkOCRisLower.Size = New System.Drawing.Size(96, 20)
        Me.chkOCRisLower.TabIndex = 50
        Me.chkOCRisLower.Text = "lower case"
        Me.chkOCRisLower.UseVisualStyleBackColor = True
        '
        'chkOCRisUpper
        '
        Me.chkOCRisUpper.AutoSize = True
        Me.chkOCRisUpper.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisUpper.ForeColor = System.Drawing.Color.White
        Me.chkOCRisUpper.Location = New System.Drawing.Point(278, 46)
        Me.chkOCRisUpper.Name = "chkOCRisUpper"
        Me.chkOCRisUpper.Size = New System.Drawing.Size(110, 20)
        Me.chkOCRisUpper.TabIndex = 49
        Me.chkOCRisUpper.Text = "UPPER CASE"
        Me.chkOCRisUpper.UseVisualStyleBackColor = True
        '
        'chkOCRRemoveSpaces
        '
        Me.chkOCRRemoveSpaces.AutoSize = True
        Me.chkOCRRemoveSpaces.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRRemoveSpaces.ForeColor = System.Drawing.Color.White
        Me.chkOCRRemoveSpaces.Location = New System.Drawing.Point(33, 213)
        Me.chkOCRRemoveSpaces.Name = "chkOCRRemoveSpaces"
        Me.chkOCRRemoveSpaces.Size = New System.Drawing.Size(94, 20)
        Me.chkOCRRemoveSpaces.TabIndex = 48
        Me.chkOCRRemoveSpaces.Text = "No Spaces"
        Me.chkOCRRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkOCRDespeckle
        '
        Me.chkOCRDespeckle.AutoSize = True
        Me.chkOCRDespeckle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRDespeckle.ForeColor = System.Drawing.Color.White
        Me.chkOCRDespeckle.Location = New System.Drawing.Point(33, 82)
        Me.chkOCRDespeckle.Name = "chkOCRDespeckle"
        Me.chkOCRDespeckle.Size = New System.Drawing.Size(140, 20)
        Me.chkOCRDespeckle.TabIndex = 47
        Me.chkOCRDespeckle.Text = "Remove Speckles"
        Me.chkOCRDespeckle.UseVisualStyleBackColor = True
        '
        'chkOCRRemoveGridLines
        '
        Me.chkOCRRemoveGridLines.AutoSize = True
        Me.chkOCRRemoveGridLines.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRRemoveGridLines.ForeColor = System.Drawing.Color.White
        Me.chkOCRRemoveGridLines.Location = New System.Drawing.Point(33, 56)
        Me.chkOCRRemoveGridLines.Name = "chkOCRRemoveGridLines"
        Me.chkOCRRemoveGridLines.Size = New System.Drawing.Size(144, 20)
        Me.chkOCRRemoveGridLines.TabIndex = 46
        Me.chkOCRRemoveGridLines.Text = "Remove GridLines"
        Me.chkOCRRemoveGridLines.UseVisualStyleBackColor = True
        '
        'chkOCRThickenCharacters
        '
        Me.chkOCRThickenCharacters.AutoSize = True
        Me.chkOCRThickenCharacters.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRThickenCharacters.ForeColor = System.Drawing.Color.White
        Me.chkOCRThickenCharacters.Location = New System.Drawing.Point(33, 30)
        Me.chkOCRThickenCharacters.Name = "chkOCRThickenCharacters"
        Me.chkOCRThickenCharacters.Size = New System.Drawing.Size(149, 20)
        Me.chkOCRThickenCharacters.TabIndex = 45
        Me.chkOCRThickenCharacters.Text = "Thicken Characters"
        Me.chkOCRThickenCharacters.UseVisualStyleBackColor = True
        '
        'tabBarcode
        '
        Me.tabBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabBarcode.Controls.Add(Me.GroupBox23)
        Me.tabBarcode.Location = New System.Drawing.Point(4, 32)
        Me.tabBarcode.Margin = New System.Windows.Forms.Padding(0)
        Me.tabBarcode.Name = "tabBarcode"
        Me.tabBarcode.Size = New System.Drawing.Size(654, 497)
        Me.tabBarcode.TabIndex = 3
        Me.tabBarcode.Text = "Barcode"
        Me.tabBarcode.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox10)
        Me.GroupBox23.Controls.Add(Me.GroupBox2)
        Me.GroupBox23.Controls.Add(Me.GroupLinear)
        Me.GroupBox23.Location = New System.Drawing.Point(-4, 0)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(655, 406)
        Me.GroupBox23.TabIndex = 16
        Me.GroupBox23.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label18)
        Me.GroupBox10.Controls.Add(Me.txtCSVDelimiter)
        Me.GroupBox10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox10.Location = New System.Drawing.Point(33, 331)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(180, 57)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Use a Delimiter Value "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(33, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 16)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Value:"
        '
        'txtCSVDelimiter
        '
        Me.txtCSVDelimiter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVDelimiter.Location = New System.Drawing.Point(88, 25)
        Me.txtCSVDelimiter.Name = "txtCSVDelimiter"
        Me.txtCSVDelimiter.Size = New System.Drawing.Size(31, 22)
        Me.txtCSVDelimiter.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblMinimallength)
        Me.GroupBox2.Controls.Add(Me.BarcodeMinLength)
        Me.GroupBox2.Controls.Add(Me.txtLineJump)
        Me.GroupBox2.Controls.Add(Me.txtSkewTolerance)
        Me.GroupBox2.Controls.Add(Me.txtNoiseReduction)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.chkUseOverSampling)
        Me.GroupBox2.Controls.Add(Me.chkMedianFilter)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox2.Location = New System.Drawing.Point(330, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 270)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Barcode Enhancements:"
        '
        'lblMinimallength
        '
        Me.lblMinimallength.AutoSize = True
        Me.lblMinimallength.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinimallength.ForeColor = System.Drawing.Color.White
        Me.lblMinimallength.Location = New System.Drawing.Point(18, 206)
        Me.lblMinimallength.Name = "lblMinimallength"
        Me.lblMinimallength.Size = New System.Drawing.Size(164, 16)
        Me.lblMinimallength.TabIndex = 19
        Me.lblMinimallength.Text = "Minimal Barcode Length"
        '
        'BarcodeMinLength
        '
        '
        '
        '
        Me.BarcodeMinLength.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.BarcodeMinLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.BarcodeMinLength.ForeColor = System.Drawing.Color.DarkBlue
        Me.BarcodeMinLength.Location = New System.Drawing.Point(187, 201)
        Me.BarcodeMinLength.MaxValue = 255
        Me.BarcodeMinLength.MinValue = 1
        Me.BarcodeMinLength.Name = "BarcodeMinLength"
        Me.BarcodeMinLength.ShowUpDown = True
        Me.BarcodeMinLength.Size = New System.Drawing.Size(47, 25)
        Me.BarcodeMinLength.TabIndex = 18
        Me.BarcodeMinLength.Value = 1
        '
        'txtLineJump
        '
        Me.txtLineJump.Location = New System.Drawing.Point(145, 96)
        Me.txtLineJump.Name = "txtLineJump"
        Me.txtLineJump.Size = New System.Drawing.Size(36, 25)
        Me.txtLineJump.TabIndex = 7
        '
        'txtSkewTolerance
        '
        Me.txtSkewTolerance.Location = New System.Drawing.Point(145, 63)
        Me.txtSkewTolerance.Name = "txtSkewTolerance"
        Me.txtSkewTolerance.Size = New System.Drawing.Size(36, 25)
        Me.txtSkewTolerance.TabIndex = 6
        '
        'txtNoiseReduction
        '
        Me.txtNoiseReduction.Location = New System.Drawing.Point(145, 31)
        Me.txtNoiseReduction.Name = "txtNoiseReduction"
        Me.txtNoiseReduction.Size = New System.Drawing.Size(36, 25)
        Me.txtNoiseReduction.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(18, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Line Jump:"
        '
        'chkUseOverSampling
        '
        Me.chkUseOverSampling.AutoSize = True
        Me.chkUseOverSampling.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseOverSampling.ForeColor = System.Drawing.Color.White
        Me.chkUseOverSampling.Location = New System.Drawing.Point(18, 170)
        Me.chkUseOverSampling.Name = "chkUseOverSampling"
        Me.chkUseOverSampling.Size = New System.Drawing.Size(149, 20)
        Me.chkUseOverSampling.TabIndex = 3
        Me.chkUseOverSampling.Text = "Use Over Sampling"
        Me.chkUseOverSampling.UseVisualStyleBackColor = True
        '
        'chkMedianFilter
        '
        Me.chkMedianFilter.AutoSize = True
        Me.chkMedianFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedianFilter.ForeColor = System.Drawing.Color.White
        Me.chkMedianFilter.Location = New System.Drawing.Point(18, 133)
        Me.chkMedianFilter.Name = "chkMedianFilter"
        Me.chkMedianFilter.Size = New System.Drawing.Size(111, 20)
        Me.chkMedianFilter.TabIndex = 2
        Me.chkMedianFilter.Text = "Median Filter"
        Me.chkMedianFilter.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(18, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Skew Tolerance:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(18, 34)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
