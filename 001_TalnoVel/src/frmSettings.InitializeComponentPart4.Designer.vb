Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.GroupBox20.Controls.Add(Me.chkOCRRemGarbage)
        Me.GroupBox20.Controls.Add(Me.chkOCRRemoveUnderlines)
        Me.GroupBox20.Controls.Add(Me.chkOCRAutoRotate)
        Me.GroupBox20.Controls.Add(Me.chkOCRInvert)
        Me.GroupBox20.Controls.Add(Me.Label22)
        Me.GroupBox20.Controls.Add(Me.chkOCRisOthers)
        Me.GroupBox20.Controls.Add(Me.Label23)
        Me.GroupBox20.Controls.Add(Me.Label24)
        Me.GroupBox20.Controls.Add(Me.chkOCRisNumeric)
        Me.GroupBox20.Controls.Add(Me.txtOCRSpecialCharacters)
        Me.GroupBox20.Controls.Add(Me.chkOCRisLower)
        Me.GroupBox20.Controls.Add(Me.chkOCRisUpper)
        Me.GroupBox20.Controls.Add(Me.chkOCRRemoveSpaces)
        Me.GroupBox20.Controls.Add(Me.chkOCRDespeckle)
        Me.GroupBox20.Controls.Add(Me.chkOCRRemoveGridLines)
        Me.GroupBox20.Controls.Add(Me.chkOCRThickenCharacters)
        Me.GroupBox20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox20.Location = New System.Drawing.Point(32, 152)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(766, 274)
        Me.GroupBox20.TabIndex = 49
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Character Considerations"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(581, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(177, 16)
        Me.Label15.TabIndex = 64
        Me.Label15.Text = "Drag && Drop OCR Indexing"
        Me.Label15.Visible = False
        '
        'chkOCRRemGarbage
        '
        Me.chkOCRRemGarbage.AutoSize = True
        Me.chkOCRRemGarbage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRRemGarbage.ForeColor = System.Drawing.Color.White
        Me.chkOCRRemGarbage.Location = New System.Drawing.Point(36, 203)
        Me.chkOCRRemGarbage.Name = "chkOCRRemGarbage"
        Me.chkOCRRemGarbage.Size = New System.Drawing.Size(138, 20)
        Me.chkOCRRemGarbage.TabIndex = 63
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
        Me.chkOCRRemoveUnderlines.Location = New System.Drawing.Point(36, 177)
        Me.chkOCRRemoveUnderlines.Name = "chkOCRRemoveUnderlines"
        Me.chkOCRRemoveUnderlines.Size = New System.Drawing.Size(151, 20)
        Me.chkOCRRemoveUnderlines.TabIndex = 62
        Me.chkOCRRemoveUnderlines.Text = "Remove Underlines"
        Me.chkOCRRemoveUnderlines.UseVisualStyleBackColor = False
        '
        'chkOCRAutoRotate
        '
        Me.chkOCRAutoRotate.AutoSize = True
        Me.chkOCRAutoRotate.BackColor = System.Drawing.Color.Transparent
        Me.chkOCRAutoRotate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRAutoRotate.ForeColor = System.Drawing.Color.White
        Me.chkOCRAutoRotate.Location = New System.Drawing.Point(36, 152)
        Me.chkOCRAutoRotate.Name = "chkOCRAutoRotate"
        Me.chkOCRAutoRotate.Size = New System.Drawing.Size(101, 20)
        Me.chkOCRAutoRotate.TabIndex = 61
        Me.chkOCRAutoRotate.Text = "Auto Rotate"
        Me.chkOCRAutoRotate.UseVisualStyleBackColor = False
        '
        'chkOCRInvert
        '
        Me.chkOCRInvert.AutoSize = True
        Me.chkOCRInvert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRInvert.ForeColor = System.Drawing.Color.White
        Me.chkOCRInvert.Location = New System.Drawing.Point(36, 126)
        Me.chkOCRInvert.Name = "chkOCRInvert"
        Me.chkOCRInvert.Size = New System.Drawing.Size(123, 20)
        Me.chkOCRInvert.TabIndex = 60
        Me.chkOCRInvert.Text = "AutoInvert Text"
        Me.chkOCRInvert.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(227, 16)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Image Processing (Global settings)"
        '
        'chkOCRisOthers
        '
        Me.chkOCRisOthers.AutoSize = True
        Me.chkOCRisOthers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisOthers.ForeColor = System.Drawing.Color.White
        Me.chkOCRisOthers.Location = New System.Drawing.Point(278, 126)
        Me.chkOCRisOthers.Name = "chkOCRisOthers"
        Me.chkOCRisOthers.Size = New System.Drawing.Size(232, 20)
        Me.chkOCRisOthers.TabIndex = 58
        Me.chkOCRisOthers.Text = "Others !@#$%^&*()_+-=,./?<>'"";:[]{}"
        Me.chkOCRisOthers.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(256, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(162, 16)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Special Character Types"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(275, 152)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 16)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "Special Characters"
        '
        'chkOCRisNumeric
        '
        Me.chkOCRisNumeric.AutoSize = True
        Me.chkOCRisNumeric.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisNumeric.ForeColor = System.Drawing.Color.White
        Me.chkOCRisNumeric.Location = New System.Drawing.Point(278, 100)
        Me.chkOCRisNumeric.Name = "chkOCRisNumeric"
        Me.chkOCRisNumeric.Size = New System.Drawing.Size(116, 20)
        Me.chkOCRisNumeric.TabIndex = 53
        Me.chkOCRisNumeric.Text = "Numerics (0-9)"
        Me.chkOCRisNumeric.UseVisualStyleBackColor = True
        '
        'txtOCRSpecialCharacters
        '
        Me.txtOCRSpecialCharacters.Location = New System.Drawing.Point(311, 175)
        Me.txtOCRSpecialCharacters.Name = "txtOCRSpecialCharacters"
        Me.txtOCRSpecialCharacters.Size = New System.Drawing.Size(240, 22)
        Me.txtOCRSpecialCharacters.TabIndex = 52
        '
        'chkOCRisLower
        '
        Me.chkOCRisLower.AutoSize = True
        Me.chkOCRisLower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRisLower.ForeColor = System.Drawing.Color.White
        Me.chkOCRisLower.Location = New System.Drawing.Point(278, 74)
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
        Me.chkOCRisUpper.Location = New System.Drawing.Point(278, 48)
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
        Me.chkOCRRemoveSpaces.Location = New System.Drawing.Point(608, 57)
        Me.chkOCRRemoveSpaces.Name = "chkOCRRemoveSpaces"
        Me.chkOCRRemoveSpaces.Size = New System.Drawing.Size(129, 20)
        Me.chkOCRRemoveSpaces.TabIndex = 48
        Me.chkOCRRemoveSpaces.Text = "Remove Spaces"
        Me.chkOCRRemoveSpaces.UseVisualStyleBackColor = True
        '
        'chkOCRDespeckle
        '
        Me.chkOCRDespeckle.AutoSize = True
        Me.chkOCRDespeckle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRDespeckle.ForeColor = System.Drawing.Color.White
        Me.chkOCRDespeckle.Location = New System.Drawing.Point(36, 100)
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
        Me.chkOCRRemoveGridLines.Location = New System.Drawing.Point(36, 74)
        Me.chkOCRRemoveGridLines.Name = "chkOCRRemoveGridLines"
        Me.chkOCRRemoveGridLines.Size = New System.Drawing.Size(117, 20)
        Me.chkOCRRemoveGridLines.TabIndex = 46
        Me.chkOCRRemoveGridLines.Text = "Remove Lines"
        Me.chkOCRRemoveGridLines.UseVisualStyleBackColor = True
        '
        'chkOCRThickenCharacters
        '
        Me.chkOCRThickenCharacters.AutoSize = True
        Me.chkOCRThickenCharacters.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRThickenCharacters.ForeColor = System.Drawing.Color.White
        Me.chkOCRThickenCharacters.Location = New System.Drawing.Point(36, 48)
        Me.chkOCRThickenCharacters.Name = "chkOCRThickenCharacters"
        Me.chkOCRThickenCharacters.Size = New System.Drawing.Size(108, 20)
        Me.chkOCRThickenCharacters.TabIndex = 45
        Me.chkOCRThickenCharacters.Text = "Thicken Text"
        Me.chkOCRThickenCharacters.UseVisualStyleBackColor = True
        '
        'TabRegex
        '
        Me.TabRegex.BackColor = System.Drawing.Color.LightGray
        Me.TabRegex.Controls.Add(Me.TabControl2)
        Me.TabRegex.Location = New System.Drawing.Point(4, 32)
        Me.TabRegex.Name = "TabRegex"
        Me.TabRegex.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRegex.Size = New System.Drawing.Size(835, 506)
        Me.TabRegex.TabIndex = 9
        Me.TabRegex.Text = "Splitting and Extraction"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabBar1)
        Me.TabControl2.Controls.Add(Me.TabRegexTest)
        Me.TabControl2.Controls.Add(Me.TabRegexBuild)
        Me.TabControl2.Controls.Add(Me.TabLibrary)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(829, 500)
        Me.TabControl2.TabIndex = 0
        '
        'TabBar1
        '
        Me.TabBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabBar1.Controls.Add(Me.chkExportCSVofBarcodes)
        Me.TabBar1.Controls.Add(Me.grp2DBarcodes)
        Me.TabBar1.Controls.Add(Me.numExpectCoverPageBarcodes)
        Me.TabBar1.Controls.Add(Me.Label49)
        Me.TabBar1.Controls.Add(Me.chkDuplicateCoverPage)
        Me.TabBar1.Controls.Add(Me.chkMultipleBarcodes)
        Me.TabBar1.Controls.Add(Me.chkRemoveLeading0)
        Me.TabBar1.Controls.Add(Me.GroupBox4)
        Me.TabBar1.Controls.Add(Me.BarcodeOrder)
        Me.TabBar1.Controls.Add(Me.GroupBox7)
        Me.TabBar1.Controls.Add(Me.GroupLinear)
        Me.TabBar1.Controls.Add(Me.GroupBox1)
        Me.TabBar1.ForeColor = System.Drawing.Color.White
        Me.TabBar1.Location = New System.Drawing.Point(4, 24)
        Me.TabBar1.Name = "TabBar1"
        Me.TabBar1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBar1.Size = New System.Drawing.Size(821, 472)
        Me.TabBar1.TabIndex = 3
        Me.TabBar1.Text = "Barcodes"
        '
        'chkExportCSVofBarcodes
        '
        Me.chkExportCSVofBarcodes.AutoSize = True
        Me.chkExportCSVofBarcodes.BackColor = System.Drawing.Color.Transparent
        Me.chkExportCSVofBarcodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExportCSVofBarcodes.ForeColor = System.Drawing.Color.White
        Me.chkExportCSVofBarcodes.Location = New System.Drawing.Point(42, 417)
        Me.chkExportCSVofBarcodes.Name = "chkExportCSVofBarcodes"
        Me.chkExportCSVofBarcodes.Size = New System.Drawing.Size(161, 17)
        Me.chkExportCSVofBarcodes.TabIndex = 58
        Me.chkExportCSVofBarcodes.Text = "Export CSV of barcodes"
        Me.chkExportCSVofBarcodes.UseVisualStyleBackColor = False
        '
        'grp2DBarcodes
        '
        Me.grp2DBarcodes.BackColor = System.Drawing.Color.Transparent
        Me.grp2DBarcodes.Controls.Add(Me.chkQRCodes)
        Me.grp2DBarcodes.Controls.Add(Me.BCPDF417)
        Me.grp2DBarcodes.Controls.Add(Me.BCDataMatrix)
        Me.grp2DBarcodes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp2DBarcodes.ForeColor = System.Drawing.Color.Gold
        Me.grp2DBarcodes.Location = New System.Drawing.Point(484, 173)
        Me.grp2DBarcodes.Name = "grp2DBarcodes"
        Me.grp2DBarcodes.Size = New System.Drawing.Size(313, 73)
        Me.grp2DBarcodes.TabIndex = 57
        Me.grp2DBarcodes.TabStop = False
        Me.grp2DBarcodes.Text = "2D Barcodes (Pro Only)"
        '
        'chkQRCodes
        '
        Me.chkQRCodes.AutoSize = True
        Me.chkQRCodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQRCodes.ForeColor = System.Drawing.Color.White
        Me.chkQRCodes.Location = New System.Drawing.Point(20, 46)
        Me.chkQRCodes.Name = "chkQRCodes"
        Me.chkQRCodes.Size = New System.Drawing.Size(86, 19)
        Me.chkQRCodes.TabIndex = 28
        Me.chkQRCodes.Text = "QRCodes"
        Me.chkQRCodes.UseVisualStyleBackColor = True
        '
        'BCPDF417
        '
        Me.BCPDF417.AutoSize = True
        Me.BCPDF417.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCPDF417.ForeColor = System.Drawing.Color.White
        Me.BCPDF417.Location = New System.Drawing.Point(20, 21)
        Me.BCPDF417.Name = "BCPDF417"
        Me.BCPDF417.Size = New System.Drawing.Size(81, 19)
        Me.BCPDF417.TabIndex = 23
        Me.BCPDF417.Text = "PDF 417"
        Me.BCPDF417.UseVisualStyleBackColor = True
        '
        'BCDataMatrix
        '
        Me.BCDataMatrix.AutoSize = True
        Me.BCDataMatrix.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCDataMatrix.ForeColor = System.Drawing.Color.White
        Me.BCDataMatrix.Location = New System.Drawing.Point(129, 21)
        Me.BCDataMatrix.Name = "BCDataMatrix"
        Me.BCDataMatrix.Size = New System.Drawing.Size(100, 19)
        Me.BCDataMatrix.TabIndex = 24
        Me.BCDataMatrix.Text = "Data Matrix"
        Me.BCDataMatrix.UseVisualStyleBackColor = True
        '
        'numExpectCoverPageBarcodes
        '
        Me.numExpectCoverPageBarcodes.Location = New System.Drawing.Point(362, 413)
        Me.numExpectCoverPageBarcodes.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numExpectCoverPageBarcodes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numExpectCoverPageBarcodes.Name = "numExpectCoverPageBarcodes"
        Me.numExpectCoverPageBarcodes.Size = New System.Drawing.Size(42, 21)
        Me.numExpectCoverPageBarcodes.TabIndex = 56
        Me.numExpectCoverPageBarcodes.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(278, 415)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(82, 15)
        Me.Label49.TabIndex = 55
        Me.Label49.Text = "Expected #:"
        '
        'chkDuplicateCoverPage
        '
        Me.chkDuplicateCoverPage.AutoSize = True
        Me.chkDuplicateCoverPage.BackColor = System.Drawing.Color.Transparent
        Me.chkDuplicateCoverPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDuplicateCoverPage.ForeColor = System.Drawing.Color.White
        Me.chkDuplicateCoverPage.Location = New System.Drawing.Point(232, 394)
        Me.chkDuplicateCoverPage.Name = "chkDuplicateCoverPage"
        Me.chkDuplicateCoverPage.Size = New System.Drawing.Size(172, 17)
        Me.chkDuplicateCoverPage.TabIndex = 54
        Me.chkDuplicateCoverPage.Text = "Duplicate the Cover Page"
        Me.chkDuplicateCoverPage.UseVisualStyleBackColor = False
        '
        'chkMultipleBarcodes
        '
        Me.chkMultipleBarcodes.AutoSize = True
        Me.chkMultipleBarcodes.BackColor = System.Drawing.Color.Transparent
        Me.chkMultipleBarcodes.Checked = True
        Me.chkMultipleBarcodes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMultipleBarcodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultipleBarcodes.ForeColor = System.Drawing.Color.White
        Me.chkMultipleBarcodes.Location = New System.Drawing.Point(232, 343)
        Me.chkMultipleBarcodes.Name = "chkMultipleBarcodes"
        Me.chkMultipleBarcodes.Size = New System.Drawing.Size(155, 17)
        Me.chkMultipleBarcodes.TabIndex = 53
        Me.chkMultipleBarcodes.Text = "Find Multiple Barcodes"
        Me.chkMultipleBarcodes.UseVisualStyleBackColor = False
        Me.chkMultipleBarcodes.Visible = False
        '
        'chkRemoveLeading0
        '
        Me.chkRemoveLeading0.AutoSize = True
        Me.chkRemoveLeading0.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveLeading0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveLeading0.ForeColor = System.Drawing.Color.White
        Me.chkRemoveLeading0.Location = New System.Drawing.Point(232, 370)
        Me.chkRemoveLeading0.Name = "chkRemoveLeading0"
        Me.chkRemoveLeading0.Size = New System.Drawing.Size(208, 17)
        Me.chkRemoveLeading0.TabIndex = 52
        Me.chkRemoveLeading0.Text = "Remove Barcode Leading Zeros"
        Me.chkRemoveLeading0.UseVisualStyleBackColor = False
        Me.chkRemoveLeading0.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.txtCSVDelimiter)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox4.Location = New System.Drawing.Point(232, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(165, 62)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Use a Delimiter Value"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(31, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Value: "
        '
        'txtCSVDelimiter
        '
        Me.txtCSVDelimiter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVDelimiter.Location = New System.Drawing.Point(86, 27)
        Me.txtCSVDelimiter.Name = "txtCSVDelimiter"
        Me.txtCSVDelimiter.Size = New System.Drawing.Size(38, 22)
        Me.txtCSVDelimiter.TabIndex = 1
        '
        'BarcodeOrder
        '
        Me.BarcodeOrder.BackColor = System.Drawing.Color.Transparent
        Me.BarcodeOrder.Controls.Add(Me.optRL)
        Me.BarcodeOrder.Controls.Add(Me.optLR)
        Me.BarcodeOrder.Controls.Add(Me.optTB)
        Me.BarcodeOrder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarcodeOrder.ForeColor = System.Drawing.Color.Gold
        Me.BarcodeOrder.Location = New System.Drawing.Point(19, 260)
        Me.BarcodeOrder.Name = "BarcodeOrder"
        Me.BarcodeOrder.Size = New System.Drawing.Size(191, 127)
        Me.BarcodeOrder.TabIndex = 50
        Me.BarcodeOrder.TabStop = False
        Me.BarcodeOrder.Text = "Barcode Search Order"
        '
        'optRL
        '
        Me.optRL.AutoSize = True
        Me.optRL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRL.ForeColor = System.Drawing.Color.White
        Me.optRL.Location = New System.Drawing.Point(23, 93)
        Me.optRL.Name = "optRL"
        Me.optRL.Size = New System.Drawing.Size(103, 19)
        Me.optRL.TabIndex = 2
        Me.optRL.TabStop = True
        Me.optRL.Text = "Right to Left"
        Me.optRL.UseVisualStyleBackColor = True
        '
        'optLR
        '
        Me.optLR.AutoSize = True
        Me.optLR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLR.ForeColor = System.Drawing.Color.White
        Me.optLR.Location = New System.Drawing.Point(23, 60)
        Me.optLR.Name = "optLR"
        Me.optLR.Size = New System.Drawing.Size(103, 19)
        Me.optLR.TabIndex = 1
        Me.optLR.TabStop = True
        Me.optLR.Text = "Left to Right"
        Me.optLR.UseVisualStyleBackColor = True
        '
        'optTB
        '
        Me.optTB.AutoSize = True
        Me.optTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTB.ForeColor = System.Drawing.Color.White
        Me.optTB.Location = New System.Drawing.Point(23, 27)
        Me.optTB.Name = "optTB"
        Me.optTB.Size = New System.Drawing.Size(114, 19)
        Me.optTB.TabIndex = 0
        Me.optTB.TabStop = True
        Me.optTB.Text = "Top to Bottom"
        Me.optTB.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.numLineJump)
        Me.GroupBox7.Controls.Add(Me.numReduceNoise)
        Me.GroupBox7.Controls.Add(Me.cmbSkewTolerance)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.chkUseOverSampling)
        Me.GroupBox7.Controls.Add(Me.chkMedianFilter)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox7.Location = New System.Drawing.Point(484, 260)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(313, 210)
        Me.GroupBox7.TabIndex = 49
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Barcode Enhancements"
        '
        'numLineJump
        '
        Me.numLineJump.Location = New System.Drawing.Point(131, 89)
        Me.numLineJump.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numLineJump.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numLineJump.Name = "numLineJump"
        Me.numLineJump.Size = New System.Drawing.Size(42, 22)
        Me.numLineJump.TabIndex = 10
        Me.numLineJump.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numReduceNoise
        '
        Me.numReduceNoise.Location = New System.Drawing.Point(131, 23)
        Me.numReduceNoise.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numReduceNoise.Name = "numReduceNoise"
        Me.numReduceNoise.Size = New System.Drawing.Size(42, 22)
        Me.numReduceNoise.TabIndex = 9
        '
        'cmbSkewTolerance
        '
        Me.cmbSkewTolerance.FormattingEnabled = True
        Me.cmbSkewTolerance.Items.AddRange(New Object() {"5 Degrees", "13 Degrees", "21 Degrees", "29 Degrees", "37 Degrees", "45 Degrees"})
        Me.cmbSkewTolerance.Location = New System.Drawing.Point(131, 53)
        Me.cmbSkewTolerance.Name = "cmbSkewTolerance"
        Me.cmbSkewTolerance.Size = New System.Drawing.Size(95, 24)
        Me.cmbSkewTolerance.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(18, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Line Jump:"
        '
        'chkUseOverSampling
        '
        Me.chkUseOverSampling.AutoSize = True
        Me.chkUseOverSampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseOverSampling.ForeColor = System.Drawing.Color.White
        Me.chkUseOverSampling.Location = New System.Drawing.Point(20, 154)
        Me.chkUseOverSampling.Name = "chkUseOverSampling"
        Me.chkUseOverSampling.Size = New System.Drawing.Size(149, 19)
        Me.chkUseOverSampling.TabIndex = 3
        Me.chkUseOverSampling.Text = "Use Over Sampling"
        Me.chkUseOverSampling.UseVisualStyleBackColor = True
        '
        'chkMedianFilter
        '
        Me.chkMedianFilter.AutoSize = True
        Me.chkMedianFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMedianFilter.ForeColor = System.Drawing.Color.White
        Me.chkMedianFilter.Location = New System.Drawing.Point(20, 119)
        Me.chkMedianFilter.Name = "chkMedianFilter"
        Me.chkMedianFilter.Size = New System.Drawing.Size(111, 19)
        Me.chkMedianFilter.TabIndex = 2
        Me.chkMedianFilter.Text = "Median Filter"
        Me.chkMedianFilter.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(18, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Skew Tolerance:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(18, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Noise Reduction:"
        '
        'GroupLinear
        '
        Me.GroupLinear.BackColor = System.Drawing.Color.Transparent
        Me.GroupLinear.Controls.Add(Me.chkExtendedCode39)
        Me.GroupLinear.Controls.Add(Me.chkBarcodeIsNumeric)
        Me.GroupLinear.Controls.Add(Me.chk39NoStartStop)
        Me.GroupLinear.Controls.Add(Me.BCPatch)
        Me.GroupLinear.Controls.Add(Me.BCCodabar)
        Me.GroupLinear.Controls.Add(Me.BC25Int)
        Me.GroupLinear.Controls.Add(Me.BC128)
        Me.GroupLinear.Controls.Add(Me.BC39)
        Me.GroupLinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLinear.ForeColor = System.Drawing.Color.Gold
        Me.GroupLinear.Location = New System.Drawing.Point(482, 14)
        Me.GroupLinear.Name = "GroupLinear"
        Me.GroupLinear.Size = New System.Drawing.Size(313, 142)
        Me.GroupLinear.TabIndex = 48
        Me.GroupLinear.TabStop = False
        Me.GroupLinear.Text = "Barcode Type"
        '
        'chkExtendedCode39
        '
        Me.chkExtendedCode39.AutoSize = True
        Me.chkExtendedCode39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExtendedCode39.ForeColor = System.Drawing.Color.White
        Me.chkExtendedCode39.Location = New System.Drawing.Point(129, 52)
        Me.chkExtendedCode39.Name = "chkExtendedCode39"
        Me.chkExtendedCode39.Size = New System.Drawing.Size(139, 19)
        Me.chkExtendedCode39.TabIndex = 27
        Me.chkExtendedCode39.Text = "Extended Code39"
        Me.chkExtendedCode39.UseVisualStyleBackColor = True
        '
        'chkBarcodeIsNumeric
        '
        Me.chkBarcodeIsNumeric.AutoSize = True
        Me.chkBarcodeIsNumeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBarcodeIsNumeric.ForeColor = System.Drawing.Color.White
        Me.chkBarcodeIsNumeric.Location = New System.Drawing.Point(129, 108)
        Me.chkBarcodeIsNumeric.Name = "chkBarcodeIsNumeric"
        Me.chkBarcodeIsNumeric.Size = New System.Drawing.Size(152, 19)
        Me.chkBarcodeIsNumeric.TabIndex = 26
        Me.chkBarcodeIsNumeric.Text = "Barcode Is Numeric"
        Me.chkBarcodeIsNumeric.UseVisualStyleBackColor = True
        '
        'chk39NoStartStop
        '
        Me.chk39NoStartStop.AutoSize = True
        Me.chk39NoStartStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk39NoStartStop.ForeColor = System.Drawing.Color.White
        Me.chk39NoStartStop.Location = New System.Drawing.Point(129, 24)
        Me.chk39NoStartStop.Name = "chk39NoStartStop"
        Me.chk39NoStartStop.Size = New System.Drawing.Size(188, 19)
        Me.chk39NoStartStop.TabIndex = 25
        Me.chk39NoStartStop.Text = "Expect Start/Stop char (*)"
        Me.chk39NoStartStop.UseVisualStyleBackColor = True
        '
        'BCPatch
        '
        Me.BCPatch.AutoSize = True
        Me.BCPatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCPatch.ForeColor = System.Drawing.Color.White
        Me.BCPatch.Location = New System.Drawing.Point(20, 80)
        Me.BCPatch.Name = "BCPatch"
        Me.BCPatch.Size = New System.Drawing.Size(106, 19)
        Me.BCPatch.TabIndex = 7
        Me.BCPatch.Text = "Patch Codes"
        Me.BCPatch.UseVisualStyleBackColor = True
        '
        'BCCodabar
        '
        Me.BCCodabar.AutoSize = True
        Me.BCCodabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BCCodabar.ForeColor = System.Drawing.Color.Black
        Me.BCCodabar.Location = New System.Drawing.Point(129, 80)
        Me.BCCodabar.Name = "BCCodabar"
        Me.BCCodabar.Size = New System.Drawing.Size(80, 19)
        Me.BCCodabar.TabIndex = 6
        Me.BCCodabar.Text = "Codabar"
        Me.BCCodabar.UseVisualStyleBackColor = True
        '
        'BC25Int
        '
        Me.BC25Int.AutoSize = True
        Me.BC25Int.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BC25Int.ForeColor = System.Drawing.Color.White
        Me.BC25Int.Location = New System.Drawing.Point(20, 108)
        Me.BC25Int.Name = "BC25Int"
        Me.BC25Int.Size = New System.Drawing.Size(79, 19)
        Me.BC25Int.TabIndex = 4
        Me.BC25Int.Text = "Code 25"
        Me.BC25Int.UseVisualStyleBackColor = True
        '
        'BC128
        '
        Me.BC128.AutoSize = True
        Me.BC128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BC128.ForeColor = System.Drawing.Color.White
        Me.BC128.Location = New System.Drawing.Point(20, 52)
        Me.BC128.Name = "BC128"
        Me.BC128.Size = New System.Drawing.Size(87, 19)
        Me.BC128.TabIndex = 3
        Me.BC128.Text = "Code 128"
        Me.BC128.UseVisualStyleBackColor = True
        '
        'BC39
        '
        Me.BC39.AutoSize = True
        Me.BC39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BC39.ForeColor = System.Drawing.Color.White
        Me.BC39.Location = New System.Drawing.Point(20, 24)
        Me.BC39.Name = "BC39"
        Me.BC39.Size = New System.Drawing.Size(79, 19)
        Me.BC39.TabIndex = 1
        Me.BC39.Text = "Code 39"
        Me.BC39.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtRegexBarcodePattern)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.BarcodeMaxLength)
        Me.GroupBox1.Controls.Add(Me.lblMinimallength)
        Me.GroupBox1.Controls.Add(Me.BarcodeMinLength)
        Me.GroupBox1.Controls.Add(Me.chkSplitOnCommon)
        Me.GroupBox1.Controls.Add(Me.txtPagesPer)
        Me.GroupBox1.Controls.Add(Me.chkSplitnPages)
        Me.GroupBox1.Controls.Add(Me.chkSplitatBarcodes)
        Me.GroupBox1.Controls.Add(Me.txtBarcodeContainString)
        Me.GroupBox1.Controls.Add(Me.chkSplitContain)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chkRemoveSeparationSheet)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(459, 232)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Splitting Files"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(44, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Barcode Regex Pattern"
        '
        'txtRegexBarcodePattern
        '
        Me.txtRegexBarcodePattern.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegexBarcodePattern.Location = New System.Drawing.Point(81, 204)
        Me.txtRegexBarcodePattern.Name = "txtRegexBarcodePattern"
        Me.txtRegexBarcodePattern.Size = New System.Drawing.Size(342, 21)
        Me.txtRegexBarcodePattern.TabIndex = 20
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(264, 97)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(105, 15)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "Maximum Length"
        '
        'BarcodeMaxLength
        '
        '
        '
        '
        Me.BarcodeMaxLength.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.BarcodeMaxLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.BarcodeMaxLength.ForeColor = System.Drawing.Color.DarkBlue
        Me.BarcodeMaxLength.Location = New System.Drawing.Point(375, 90)
        Me.BarcodeMaxLength.MaxValue = 255
        Me.BarcodeMaxLength.MinValue = 1
        Me.BarcodeMaxLength.Name = "BarcodeMaxLength"
        Me.BarcodeMaxLength.ShowUpDown = True
        Me.BarcodeMaxLength.Size = New System.Drawing.Size(65, 22)
        Me.BarcodeMaxLength.TabIndex = 18
        Me.BarcodeMaxLength.Value = 255
        '
        'lblMinimallength
        '
        Me.lblMinimallength.AutoSize = True
        Me.lblMinimallength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinimallength.ForeColor = System.Drawing.Color.White
        Me.lblMinimallength.Location = New System.Drawing.Point(261, 56)
        Me.lblMinimallength.Name = "lblMinimallength"
        Me.lblMinimallength.Size = New System.Drawing.Size(93, 15)
        Me.lblMinimallength.TabIndex = 17
        Me.lblMinimallength.Text = "Minimal Length"
        '
        'BarcodeMinLength
        '
        '
        '
        '
        Me.BarcodeMinLength.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.BarcodeMinLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.BarcodeMinLength.ForeColor = System.Drawing.Color.DarkBlue
        Me.BarcodeMinLength.Location = New System.Drawing.Point(361, 56)
        Me.BarcodeMinLength.MaxValue = 255
        Me.BarcodeMinLength.MinValue = 1
        Me.BarcodeMinLength.Name = "BarcodeMinLength"
        Me.BarcodeMinLength.ShowUpDown = True
        Me.BarcodeMinLength.Size = New System.Drawing.Size(65, 22)
        Me.BarcodeMinLength.TabIndex = 16
        Me.BarcodeMinLength.Value = 1
        '
        'chkSplitOnCommon
        '
        Me.chkSplitOnCommon.AutoSize = True
        Me.chkSplitOnCommon.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplitOnCommon.ForeColor = System.Drawing.Color.White
        Me.chkSplitOnCommon.Location = New System.Drawing.Point(39, 159)
        Me.chkSplitOnCommon.Name = "chkSplitOnCommon"
        Me.chkSplitOnCommon.Size = New System.Drawing.Size(180, 19)
        Me.chkSplitOnCommon.TabIndex = 15
        Me.chkSplitOnCommon.Text = "Split on Common Barcodes"
        Me.chkSplitOnCommon.UseVisualStyleBackColor = True
        '
        'txtPagesPer
        '
        Me.txtPagesPer.Enabled = False
        Me.txtPagesPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPagesPer.Location = New System.Drawing.Point(102, 35)
        Me.txtPagesPer.Name = "txtPagesPer"
        Me.txtPagesPer.Size = New System.Drawing.Size(66, 21)
        Me.txtPagesPer.TabIndex = 14
        '
        'chkSplitnPages
        '
        Me.chkSplitnPages.AutoSize = True
        Me.chkSplitnPages.BackColor = System.Drawing.Color.Transparent
        Me.chkSplitnPages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplitnPages.ForeColor = System.Drawing.Color.White
        Me.chkSplitnPages.Location = New System.Drawing.Point(6, 35)
        Me.chkSplitnPages.Name = "chkSplitnPages"
        Me.chkSplitnPages.Size = New System.Drawing.Size(92, 19)
        Me.chkSplitnPages.TabIndex = 13
        Me.chkSplitnPages.Text = "Split every"
        Me.chkSplitnPages.UseVisualStyleBackColor = False
        '
        'chkSplitatBarcodes
        '
        Me.chkSplitatBarcodes.AutoSize = True
        Me.chkSplitatBarcodes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplitatBarcodes.ForeColor = System.Drawing.Color.White
        Me.chkSplitatBarcodes.Location = New System.Drawing.Point(7, 77)
        Me.chkSplitatBarcodes.Name = "chkSplitatBarcodes"
        Me.chkSplitatBarcodes.Size = New System.Drawing.Size(135, 19)
        Me.chkSplitatBarcodes.TabIndex = 12
        Me.chkSplitatBarcodes.Text = "Split at Barcodes"
        Me.chkSplitatBarcodes.UseVisualStyleBackColor = True
        '
        'txtBarcodeContainString
        '
        Me.txtBarcodeContainString.Enabled = False
        Me.txtBarcodeContainString.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcodeContainString.Location = New System.Drawing.Point(271, 134)
        Me.txtBarcodeContainString.Name = "txtBarcodeContainString"
        Me.txtBarcodeContainString.Size = New System.Drawing.Size(182, 21)
        Me.txtBarcodeContainString.TabIndex = 11
        '
        'chkSplitContain
        '
        Me.chkSplitContain.AutoSize = True
        Me.chkSplitContain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplitContain.ForeColor = System.Drawing.Color.White
        Me.chkSplitContain.Location = New System.Drawing.Point(39, 134)
        Me.chkSplitContain.Name = "chkSplitContain"
        Me.chkSplitContain.Size = New System.Drawing.Size(226, 19)
        Me.chkSplitContain.TabIndex = 10
        Me.chkSplitContain.Text = "Only split if barcode value contains:"
        Me.chkSplitContain.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(152, 74)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(65, 25)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(181, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Pages"
        '
        'chkRemoveSeparationSheet
        '
        Me.chkRemoveSeparationSheet.AutoSize = True
        Me.chkRemoveSeparationSheet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveSeparationSheet.ForeColor = System.Drawing.Color.White
        Me.chkRemoveSeparationSheet.Location = New System.Drawing.Point(39, 109)
        Me.chkRemoveSeparationSheet.Name = "chkRemoveSeparationSheet"
        Me.chkRemoveSeparationSheet.Size = New System.Drawing.Size(219, 19)
        Me.chkRemoveSeparationSheet.TabIndex = 3
        Me.chkRemoveSeparationSheet.Text = "Remove barcode separator pages"
        Me.chkRemoveSeparationSheet.UseVisualStyleBackColor = True
        '
        'TabRegexTest
        '
        Me.TabRegexTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabRegexTest.Controls.Add(Me.btnShowFormPages)
        Me.TabRegexTest.Controls.Add(Me.SliderAccuracy)
        Me.TabRegexTest.Controls.Add(Me.SplitContainer1)
        Me.TabRegexTest.Controls.Add(Me.btnRotate)
        Me.TabRegexTest.Controls.Add(Me.btnPan)
        Me.TabRegexTest.Controls.Add(Me.btnZoomWin)
        Me.TabRegexTest.Controls.Add(Me.btnZoomWidth)
        Me.TabRegexTest.Controls.Add(Me.btnZoomExtents)
        Me.TabRegexTest.Controls.Add(Me.btnShowRegexSplitPages)
        Me.TabRegexTest.Controls.Add(Me.Button3)
        Me.TabRegexTest.Controls.Add(Me.Label28)
        Me.TabRegexTest.Controls.Add(Me.txtPageSelected)
        Me.TabRegexTest.Controls.Add(Me.btnLoadRegexTest)
        Me.TabRegexTest.Location = New System.Drawing.Point(4, 24)
        Me.TabRegexTest.Name = "TabRegexTest"
        Me.TabRegexTest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRegexTest.Size = New System.Drawing.Size(821, 472)
        Me.TabRegexTest.TabIndex = 1
        Me.TabRegexTest.Text = "Test"
        '
        'btnShowFormPages
        '
        Me.btnShowFormPages.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnShowFormPages.Location = New System.Drawing.Point(27, 132)
        Me.btnShowFormPages.Name = "btnShowFormPages"
        Me.btnShowFormPages.Size = New System.Drawing.Size(128, 30)
        Me.btnShowFormPages.TabIndex = 106
        Me.btnShowFormPages.Text = "Show Form Pages"
        Me.btnShowFormPages.UseVisualStyleBackColor = True
        '
        'SliderAccuracy
        '
        Me.BalloonTip1.SetBalloonCaption(Me.SliderAccuracy, "value")
        Me.BalloonTip1.SetBalloonText(Me.SliderAccuracy, "65")
        Me.SliderAccuracy.LabelWidth = 20
        Me.SliderAccuracy.Location = New System.Drawing.Point(6, 168)
        Me.SliderAccuracy.Name = "SliderAccuracy"
        Me.SliderAccuracy.Size = New System.Drawing.Size(146, 19)
        Me.SliderAccuracy.TabIndex = 105
        Me.SliderAccuracy.Text = "%"
        Me.SliderAccuracy.Value = 60
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitContainer1.Location = New System.Drawing.Point(230, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblBalloon)
        Me.SplitContainer1.Panel1.Controls.Add(Me.expTextPanel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GdViewerRegex)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.OverlayPanel)
        Me.SplitContainer1.Size = New System.Drawing.Size(588, 466)
        Me.SplitContainer1.SplitterDistance = 342
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 104
        '
        'lblBalloon
        '
        Me.lblBalloon.AutoSize = True
        Me.lblBalloon.Location = New System.Drawing.Point(207, 163)
        Me.lblBalloon.Name = "lblBalloon"
        Me.lblBalloon.Size = New System.Drawing.Size(62, 15)
        Me.lblBalloon.TabIndex = 108
        Me.lblBalloon.Text = "lblBalloon"
        Me.lblBalloon.Visible = False
        '
        'expTextPanel
        '
        Me.expTextPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.expTextPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.expTextPanel.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.expTextPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.expTextPanel.Controls.Add(Me.RichTextBox1)
        Me.expTextPanel.Dock = System.Windows.Forms.DockStyle.Left

    End Sub

End Class
