Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Reduce Noise:"
        '
        'GroupLinear
        '
        Me.GroupLinear.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GroupLinear.Controls.Add(Me.chkQRCodes)
        Me.GroupLinear.Controls.Add(Me.chkNoStartStop)
        Me.GroupLinear.Controls.Add(Me.CodeDataMatrix)
        Me.GroupLinear.Controls.Add(Me.Label5)
        Me.GroupLinear.Controls.Add(Me.codePDF417)
        Me.GroupLinear.Controls.Add(Me.PatchCode)
        Me.GroupLinear.Controls.Add(Me.Code25Non)
        Me.GroupLinear.Controls.Add(Me.Code39Ext)
        Me.GroupLinear.Controls.Add(Me.EAN13)
        Me.GroupLinear.Controls.Add(Me.UPCE)
        Me.GroupLinear.Controls.Add(Me.I25)
        Me.GroupLinear.Controls.Add(Me.Code128)
        Me.GroupLinear.Controls.Add(Me.EAN8)
        Me.GroupLinear.Controls.Add(Me.UPCA)
        Me.GroupLinear.Controls.Add(Me.Code93)
        Me.GroupLinear.Controls.Add(Me.Codabar)
        Me.GroupLinear.Controls.Add(Me.Code39)
        Me.GroupLinear.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLinear.ForeColor = System.Drawing.Color.Orange
        Me.GroupLinear.Location = New System.Drawing.Point(28, 20)
        Me.GroupLinear.Name = "GroupLinear"
        Me.GroupLinear.Size = New System.Drawing.Size(275, 296)
        Me.GroupLinear.TabIndex = 9
        Me.GroupLinear.TabStop = False
        Me.GroupLinear.Text = "Barcode Types"
        '
        'chkQRCodes
        '
        Me.chkQRCodes.AutoSize = True
        Me.chkQRCodes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQRCodes.ForeColor = System.Drawing.Color.White
        Me.chkQRCodes.Location = New System.Drawing.Point(14, 260)
        Me.chkQRCodes.Name = "chkQRCodes"
        Me.chkQRCodes.Size = New System.Drawing.Size(85, 20)
        Me.chkQRCodes.TabIndex = 30
        Me.chkQRCodes.Text = "QRCodes"
        Me.chkQRCodes.UseVisualStyleBackColor = True
        '
        'chkNoStartStop
        '
        Me.chkNoStartStop.AutoSize = True
        Me.chkNoStartStop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoStartStop.ForeColor = System.Drawing.Color.White
        Me.chkNoStartStop.Location = New System.Drawing.Point(134, 34)
        Me.chkNoStartStop.Name = "chkNoStartStop"
        Me.chkNoStartStop.Size = New System.Drawing.Size(132, 20)
        Me.chkNoStartStop.TabIndex = 29
        Me.chkNoStartStop.Text = "No Start/Stop ""*"""
        Me.chkNoStartStop.UseVisualStyleBackColor = True
        '
        'CodeDataMatrix
        '
        Me.CodeDataMatrix.AutoSize = True
        Me.CodeDataMatrix.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeDataMatrix.ForeColor = System.Drawing.Color.White
        Me.CodeDataMatrix.Location = New System.Drawing.Point(164, 234)
        Me.CodeDataMatrix.Name = "CodeDataMatrix"
        Me.CodeDataMatrix.Size = New System.Drawing.Size(100, 20)
        Me.CodeDataMatrix.TabIndex = 28
        Me.CodeDataMatrix.Text = "Data Matrix"
        Me.CodeDataMatrix.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Orange
        Me.Label5.Location = New System.Drawing.Point(6, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 18)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "2D Barcodes"
        '
        'codePDF417
        '
        Me.codePDF417.AutoSize = True
        Me.codePDF417.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codePDF417.ForeColor = System.Drawing.Color.White
        Me.codePDF417.Location = New System.Drawing.Point(14, 234)
        Me.codePDF417.Name = "codePDF417"
        Me.codePDF417.Size = New System.Drawing.Size(78, 20)
        Me.codePDF417.TabIndex = 26
        Me.codePDF417.Text = "PDF-417"
        Me.codePDF417.UseVisualStyleBackColor = True
        '
        'PatchCode
        '
        Me.PatchCode.AutoSize = True
        Me.PatchCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PatchCode.ForeColor = System.Drawing.Color.White
        Me.PatchCode.Location = New System.Drawing.Point(157, 63)
        Me.PatchCode.Name = "PatchCode"
        Me.PatchCode.Size = New System.Drawing.Size(106, 20)
        Me.PatchCode.TabIndex = 25
        Me.PatchCode.Text = "Patch Codes"
        Me.PatchCode.UseVisualStyleBackColor = True
        '
        'Code25Non
        '
        Me.Code25Non.AutoSize = True
        Me.Code25Non.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code25Non.ForeColor = System.Drawing.Color.White
        Me.Code25Non.Location = New System.Drawing.Point(11, 132)
        Me.Code25Non.Name = "Code25Non"
        Me.Code25Non.Size = New System.Drawing.Size(174, 20)
        Me.Code25Non.TabIndex = 24
        Me.Code25Non.Text = "Code 25 non-Interleave"
        Me.Code25Non.UseVisualStyleBackColor = True
        '
        'Code39Ext
        '
        Me.Code39Ext.AutoSize = True
        Me.Code39Ext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code39Ext.ForeColor = System.Drawing.Color.White
        Me.Code39Ext.Location = New System.Drawing.Point(11, 62)
        Me.Code39Ext.Name = "Code39Ext"
        Me.Code39Ext.Size = New System.Drawing.Size(142, 20)
        Me.Code39Ext.TabIndex = 23
        Me.Code39Ext.Text = "Extended Code 39"
        Me.Code39Ext.UseVisualStyleBackColor = True
        '
        'EAN13
        '
        Me.EAN13.AutoSize = True
        Me.EAN13.Enabled = False
        Me.EAN13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EAN13.ForeColor = System.Drawing.Color.White
        Me.EAN13.Location = New System.Drawing.Point(171, 80)
        Me.EAN13.Name = "EAN13"
        Me.EAN13.Size = New System.Drawing.Size(85, 23)
        Me.EAN13.TabIndex = 10
        Me.EAN13.Text = "EAN-13"
        Me.EAN13.UseVisualStyleBackColor = True
        Me.EAN13.Visible = False
        '
        'UPCE
        '
        Me.UPCE.AutoSize = True
        Me.UPCE.Enabled = False
        Me.UPCE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPCE.ForeColor = System.Drawing.Color.White
        Me.UPCE.Location = New System.Drawing.Point(184, 124)
        Me.UPCE.Name = "UPCE"
        Me.UPCE.Size = New System.Drawing.Size(79, 23)
        Me.UPCE.TabIndex = 9
        Me.UPCE.Text = "UPC-E"
        Me.UPCE.UseVisualStyleBackColor = True
        Me.UPCE.Visible = False
        '
        'I25
        '
        Me.I25.AutoSize = True
        Me.I25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I25.ForeColor = System.Drawing.Color.White
        Me.I25.Location = New System.Drawing.Point(11, 98)
        Me.I25.Name = "I25"
        Me.I25.Size = New System.Drawing.Size(146, 20)
        Me.I25.TabIndex = 8
        Me.I25.Text = "Code 25 Interleave"
        Me.I25.UseVisualStyleBackColor = True
        '
        'Code128
        '
        Me.Code128.AutoSize = True
        Me.Code128.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code128.ForeColor = System.Drawing.Color.White
        Me.Code128.Location = New System.Drawing.Point(157, 99)
        Me.Code128.Name = "Code128"
        Me.Code128.Size = New System.Drawing.Size(85, 20)
        Me.Code128.TabIndex = 6
        Me.Code128.Text = "Code 128"
        Me.Code128.UseVisualStyleBackColor = True
        '
        'EAN8
        '
        Me.EAN8.AutoSize = True
        Me.EAN8.Enabled = False
        Me.EAN8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EAN8.ForeColor = System.Drawing.Color.White
        Me.EAN8.Location = New System.Drawing.Point(180, 65)
        Me.EAN8.Name = "EAN8"
        Me.EAN8.Size = New System.Drawing.Size(76, 23)
        Me.EAN8.TabIndex = 5
        Me.EAN8.Text = "EAN-8"
        Me.EAN8.UseVisualStyleBackColor = True
        Me.EAN8.Visible = False
        '
        'UPCA
        '
        Me.UPCA.AutoSize = True
        Me.UPCA.Enabled = False
        Me.UPCA.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPCA.ForeColor = System.Drawing.Color.White
        Me.UPCA.Location = New System.Drawing.Point(184, 109)
        Me.UPCA.Name = "UPCA"
        Me.UPCA.Size = New System.Drawing.Size(79, 23)
        Me.UPCA.TabIndex = 4
        Me.UPCA.Text = "UPC-A"
        Me.UPCA.UseVisualStyleBackColor = True
        Me.UPCA.Visible = False
        '
        'Code93
        '
        Me.Code93.AutoSize = True
        Me.Code93.Enabled = False
        Me.Code93.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code93.ForeColor = System.Drawing.Color.White
        Me.Code93.Location = New System.Drawing.Point(157, 163)
        Me.Code93.Name = "Code93"
        Me.Code93.Size = New System.Drawing.Size(91, 23)
        Me.Code93.TabIndex = 3
        Me.Code93.Text = "Code 93"
        Me.Code93.UseVisualStyleBackColor = True
        Me.Code93.Visible = False
        '
        'Codabar
        '
        Me.Codabar.AutoSize = True
        Me.Codabar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Codabar.ForeColor = System.Drawing.Color.White
        Me.Codabar.Location = New System.Drawing.Point(11, 166)
        Me.Codabar.Name = "Codabar"
        Me.Codabar.Size = New System.Drawing.Size(81, 20)
        Me.Codabar.TabIndex = 2
        Me.Codabar.Text = "Codabar"
        Me.Codabar.UseVisualStyleBackColor = True
        '
        'Code39
        '
        Me.Code39.AutoSize = True
        Me.Code39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code39.ForeColor = System.Drawing.Color.White
        Me.Code39.Location = New System.Drawing.Point(11, 33)
        Me.Code39.Name = "Code39"
        Me.Code39.Size = New System.Drawing.Size(78, 20)
        Me.Code39.TabIndex = 1
        Me.Code39.Text = "Code 39"
        Me.Code39.UseVisualStyleBackColor = True
        '
        'tabSplitRename
        '
        Me.tabSplitRename.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabSplitRename.Controls.Add(Me.grpSplitting)
        Me.tabSplitRename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSplitRename.Location = New System.Drawing.Point(4, 32)
        Me.tabSplitRename.Margin = New System.Windows.Forms.Padding(0)
        Me.tabSplitRename.Name = "tabSplitRename"
        Me.tabSplitRename.Size = New System.Drawing.Size(654, 497)
        Me.tabSplitRename.TabIndex = 0
        Me.tabSplitRename.Text = "Splitting"
        Me.tabSplitRename.UseVisualStyleBackColor = True
        '
        'grpSplitting
        '
        Me.grpSplitting.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.grpSplitting.Controls.Add(Me.btnManualSplit)
        Me.grpSplitting.Controls.Add(Me.Label23)
        Me.grpSplitting.Controls.Add(Me.txtRegexBarcodePattern)
        Me.grpSplitting.Controls.Add(Me.chkRemoveIfContains)
        Me.grpSplitting.Controls.Add(Me.GroupBox8)
        Me.grpSplitting.Controls.Add(Me.txtBCContains)
        Me.grpSplitting.Controls.Add(Me.chkSplitIfContains)
        Me.grpSplitting.Controls.Add(Me.chkRemoveSeparationSheet)
        Me.grpSplitting.Controls.Add(Me.txtBlankSplit)
        Me.grpSplitting.Controls.Add(Me.lblBlankSplit)
        Me.grpSplitting.Controls.Add(Me.lblPages)
        Me.grpSplitting.Controls.Add(Me.txtPagesPer)
        Me.grpSplitting.Controls.Add(Me.btnNoSplit)
        Me.grpSplitting.Controls.Add(Me.btnSplitatBarcodes)
        Me.grpSplitting.Controls.Add(Me.btnSplitnPages)
        Me.grpSplitting.Controls.Add(Me.btnSplitatBlanks)
        Me.grpSplitting.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSplitting.ForeColor = System.Drawing.Color.Orange
        Me.grpSplitting.Location = New System.Drawing.Point(-4, 9)
        Me.grpSplitting.Name = "grpSplitting"
        Me.grpSplitting.Size = New System.Drawing.Size(658, 416)
        Me.grpSplitting.TabIndex = 3
        Me.grpSplitting.TabStop = False
        Me.grpSplitting.Text = "Splitting Files"
        '
        'btnManualSplit
        '
        Me.btnManualSplit.AutoSize = True
        Me.btnManualSplit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnManualSplit.ForeColor = System.Drawing.Color.White
        Me.btnManualSplit.Location = New System.Drawing.Point(35, 337)
        Me.btnManualSplit.Name = "btnManualSplit"
        Me.btnManualSplit.Size = New System.Drawing.Size(140, 22)
        Me.btnManualSplit.TabIndex = 18
        Me.btnManualSplit.Text = "Manual Splitting"
        Me.btnManualSplit.UseVisualStyleBackColor = True
        Me.btnManualSplit.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(62, 277)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(156, 16)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Barcode Regex Pattern"
        '
        'txtRegexBarcodePattern
        '
        Me.txtRegexBarcodePattern.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegexBarcodePattern.Location = New System.Drawing.Point(159, 296)
        Me.txtRegexBarcodePattern.Name = "txtRegexBarcodePattern"
        Me.txtRegexBarcodePattern.Size = New System.Drawing.Size(117, 21)
        Me.txtRegexBarcodePattern.TabIndex = 16
        '
        'chkRemoveIfContains
        '
        Me.chkRemoveIfContains.AutoSize = True
        Me.chkRemoveIfContains.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveIfContains.ForeColor = System.Drawing.Color.White
        Me.chkRemoveIfContains.Location = New System.Drawing.Point(57, 223)
        Me.chkRemoveIfContains.Name = "chkRemoveIfContains"
        Me.chkRemoveIfContains.Size = New System.Drawing.Size(237, 20)
        Me.chkRemoveIfContains.TabIndex = 15
        Me.chkRemoveIfContains.Text = "Only remove if barcode contains:"
        Me.chkRemoveIfContains.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.optBCSearchRL)
        Me.GroupBox8.Controls.Add(Me.optBCSearchLR)
        Me.GroupBox8.Controls.Add(Me.optBCSearchTB)
        Me.GroupBox8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox8.Location = New System.Drawing.Point(331, 163)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(196, 107)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Barcode Search Order"
        '
        'optBCSearchRL
        '
        Me.optBCSearchRL.AutoSize = True
        Me.optBCSearchRL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBCSearchRL.ForeColor = System.Drawing.Color.White
        Me.optBCSearchRL.Location = New System.Drawing.Point(33, 76)
        Me.optBCSearchRL.Name = "optBCSearchRL"
        Me.optBCSearchRL.Size = New System.Drawing.Size(103, 20)
        Me.optBCSearchRL.TabIndex = 2
        Me.optBCSearchRL.TabStop = True
        Me.optBCSearchRL.Text = "Right to Left"
        Me.optBCSearchRL.UseVisualStyleBackColor = True
        '
        'optBCSearchLR
        '
        Me.optBCSearchLR.AutoSize = True
        Me.optBCSearchLR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBCSearchLR.ForeColor = System.Drawing.Color.White
        Me.optBCSearchLR.Location = New System.Drawing.Point(33, 50)
        Me.optBCSearchLR.Name = "optBCSearchLR"
        Me.optBCSearchLR.Size = New System.Drawing.Size(103, 20)
        Me.optBCSearchLR.TabIndex = 1
        Me.optBCSearchLR.TabStop = True
        Me.optBCSearchLR.Text = "Left to Right"
        Me.optBCSearchLR.UseVisualStyleBackColor = True
        '
        'optBCSearchTB
        '
        Me.optBCSearchTB.AutoSize = True
        Me.optBCSearchTB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBCSearchTB.ForeColor = System.Drawing.Color.White
        Me.optBCSearchTB.Location = New System.Drawing.Point(33, 24)
        Me.optBCSearchTB.Name = "optBCSearchTB"
        Me.optBCSearchTB.Size = New System.Drawing.Size(114, 20)
        Me.optBCSearchTB.TabIndex = 0
        Me.optBCSearchTB.TabStop = True
        Me.optBCSearchTB.Text = "Top to Bottom"
        Me.optBCSearchTB.UseVisualStyleBackColor = True
        '
        'txtBCContains
        '
        Me.txtBCContains.Enabled = False
        Me.txtBCContains.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBCContains.Location = New System.Drawing.Point(159, 249)
        Me.txtBCContains.Name = "txtBCContains"
        Me.txtBCContains.Size = New System.Drawing.Size(117, 21)
        Me.txtBCContains.TabIndex = 13
        Me.txtBCContains.Visible = False
        '
        'chkSplitIfContains
        '
        Me.chkSplitIfContains.AutoSize = True
        Me.chkSplitIfContains.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplitIfContains.ForeColor = System.Drawing.Color.White
        Me.chkSplitIfContains.Location = New System.Drawing.Point(57, 197)
        Me.chkSplitIfContains.Name = "chkSplitIfContains"
        Me.chkSplitIfContains.Size = New System.Drawing.Size(215, 20)
        Me.chkSplitIfContains.TabIndex = 12
        Me.chkSplitIfContains.Text = "Only split if barcode contains:"
        Me.chkSplitIfContains.UseVisualStyleBackColor = True
        '
        'chkRemoveSeparationSheet
        '
        Me.chkRemoveSeparationSheet.AutoSize = True
        Me.chkRemoveSeparationSheet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveSeparationSheet.ForeColor = System.Drawing.Color.White
        Me.chkRemoveSeparationSheet.Location = New System.Drawing.Point(57, 173)
        Me.chkRemoveSeparationSheet.Name = "chkRemoveSeparationSheet"
        Me.chkRemoveSeparationSheet.Size = New System.Drawing.Size(241, 20)
        Me.chkRemoveSeparationSheet.TabIndex = 3
        Me.chkRemoveSeparationSheet.Text = "Remove barcode separator pages"
        Me.chkRemoveSeparationSheet.UseVisualStyleBackColor = True
        '
        'txtBlankSplit
        '
        Me.txtBlankSplit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlankSplit.Location = New System.Drawing.Point(442, 62)
        Me.txtBlankSplit.Name = "txtBlankSplit"
        Me.txtBlankSplit.Size = New System.Drawing.Size(54, 21)
        Me.txtBlankSplit.TabIndex = 9
        Me.txtBlankSplit.Visible = False
        '
        'lblBlankSplit
        '
        Me.lblBlankSplit.AutoSize = True
        Me.lblBlankSplit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlankSplit.ForeColor = System.Drawing.Color.White
        Me.lblBlankSplit.Location = New System.Drawing.Point(328, 62)
        Me.lblBlankSplit.Name = "lblBlankSplit"
        Me.lblBlankSplit.Size = New System.Drawing.Size(106, 16)
        Me.lblBlankSplit.TabIndex = 8
        Me.lblBlankSplit.Text = "Blank page  (%)"
        Me.lblBlankSplit.Visible = False
        '
        'lblPages
        '
        Me.lblPages.AutoSize = True
        Me.lblPages.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPages.ForeColor = System.Drawing.Color.White
        Me.lblPages.Location = New System.Drawing.Point(180, 99)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Size = New System.Drawing.Size(52, 18)
        Me.lblPages.TabIndex = 6
        Me.lblPages.Text = "Pages"
        '
        'txtPagesPer
        '
        Me.txtPagesPer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPagesPer.Location = New System.Drawing.Point(139, 94)
        Me.txtPagesPer.Name = "txtPagesPer"
        Me.txtPagesPer.Size = New System.Drawing.Size(29, 21)
        Me.txtPagesPer.TabIndex = 5
        '
        'btnNoSplit
        '
        Me.btnNoSplit.AutoSize = True
        Me.btnNoSplit.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoSplit.ForeColor = System.Drawing.Color.White
        Me.btnNoSplit.Location = New System.Drawing.Point(35, 38)
        Me.btnNoSplit.Name = "btnNoSplit"
        Me.btnNoSplit.Size = New System.Drawing.Size(109, 22)
        Me.btnNoSplit.TabIndex = 4
        Me.btnNoSplit.Text = "No Splitting"
        Me.btnNoSplit.UseVisualStyleBackColor = True
        '
        'btnSplitatBarcodes
        '
        Me.btnSplitatBarcodes.AutoSize = True
        Me.btnSplitatBarcodes.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSplitatBarcodes.ForeColor = System.Drawing.Color.White
        Me.btnSplitatBarcodes.Location = New System.Drawing.Point(35, 146)
        Me.btnSplitatBarcodes.Name = "btnSplitatBarcodes"
        Me.btnSplitatBarcodes.Size = New System.Drawing.Size(147, 22)
        Me.btnSplitatBarcodes.TabIndex = 2
        Me.btnSplitatBarcodes.Text = "Split at Barcodes"
        Me.btnSplitatBarcodes.UseVisualStyleBackColor = True
        '
        'btnSplitnPages
        '
        Me.btnSplitnPages.AutoSize = True
        Me.btnSplitnPages.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSplitnPages.ForeColor = System.Drawing.Color.White
        Me.btnSplitnPages.Location = New System.Drawing.Point(35, 95)
        Me.btnSplitnPages.Name = "btnSplitnPages"
        Me.btnSplitnPages.Size = New System.Drawing.Size(107, 22)
        Me.btnSplitnPages.TabIndex = 1
        Me.btnSplitnPages.Text = "Split Every "
        Me.btnSplitnPages.UseVisualStyleBackColor = True
        '
        'btnSplitatBlanks
        '
        Me.btnSplitatBlanks.AutoSize = True
        Me.btnSplitatBlanks.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSplitatBlanks.ForeColor = System.Drawing.Color.White
        Me.btnSplitatBlanks.Location = New System.Drawing.Point(299, 38)
        Me.btnSplitatBlanks.Name = "btnSplitatBlanks"
        Me.btnSplitatBlanks.Size = New System.Drawing.Size(221, 22)
        Me.btnSplitatBlanks.TabIndex = 0
        Me.btnSplitatBlanks.Text = "Split Based on Blank Pages"
        Me.btnSplitatBlanks.UseVisualStyleBackColor = True
        Me.btnSplitatBlanks.Visible = False
        '
        'tabPDF
        '
        Me.tabPDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabPDF.Controls.Add(Me.grpBookmarks)
        Me.tabPDF.Controls.Add(Me.GroupBox25)
        Me.tabPDF.Controls.Add(Me.GroupPDFSecurity)
        Me.tabPDF.Controls.Add(Me.GroupBox26)
        Me.tabPDF.Location = New System.Drawing.Point(4, 32)
        Me.tabPDF.Name = "tabPDF"
        Me.tabPDF.Size = New System.Drawing.Size(654, 497)
        Me.tabPDF.TabIndex = 11
        Me.tabPDF.Text = "PDF Options"
        '
        'grpBookmarks
        '
        Me.grpBookmarks.BackColor = System.Drawing.Color.Transparent
        Me.grpBookmarks.Controls.Add(Me.chkBookMarkSplits)
        Me.grpBookmarks.Controls.Add(Me.chkBookMarkPages)
        Me.grpBookmarks.Controls.Add(Me.Label27)
        Me.grpBookmarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBookmarks.ForeColor = System.Drawing.Color.Orange
        Me.grpBookmarks.Location = New System.Drawing.Point(348, 146)
        Me.grpBookmarks.Name = "grpBookmarks"
        Me.grpBookmarks.Size = New System.Drawing.Size(288, 63)
        Me.grpBookmarks.TabIndex = 11
        Me.grpBookmarks.TabStop = False
        Me.grpBookmarks.Text = "PDF BookMarks"
        '
        'chkBookMarkSplits
        '
        Me.chkBookMarkSplits.AutoSize = True
        Me.chkBookMarkSplits.ForeColor = System.Drawing.Color.White
        Me.chkBookMarkSplits.Location = New System.Drawing.Point(156, 24)
        Me.chkBookMarkSplits.Name = "chkBookMarkSplits"
        Me.chkBookMarkSplits.Size = New System.Drawing.Size(70, 20)
        Me.chkBookMarkSplits.TabIndex = 47
        Me.chkBookMarkSplits.Text = " Splits"
        Me.chkBookMarkSplits.UseVisualStyleBackColor = True
        '
        'chkBookMarkPages
        '
        Me.chkBookMarkPages.AutoSize = True
        Me.chkBookMarkPages.ForeColor = System.Drawing.Color.White
        Me.chkBookMarkPages.Location = New System.Drawing.Point(9, 24)
        Me.chkBookMarkPages.Name = "chkBookMarkPages"
        Me.chkBookMarkPages.Size = New System.Drawing.Size(72, 20)
        Me.chkBookMarkPages.TabIndex = 46
        Me.chkBookMarkPages.Text = "Pages"
        Me.chkBookMarkPages.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label27.Location = New System.Drawing.Point(357, 73)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 16)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "dpi"
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox25.Controls.Add(Me.btnAppendPDF)
        Me.GroupBox25.Controls.Add(Me.chkPDFA)
        Me.GroupBox25.Controls.Add(Me.chkAutoInvert)
        Me.GroupBox25.Controls.Add(Me.chkPDFISMono)
        Me.GroupBox25.Controls.Add(Me.Label21)
        Me.GroupBox25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox25.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox25.Location = New System.Drawing.Point(348, 15)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(288, 125)
        Me.GroupBox25.TabIndex = 10
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "PDF Output"
        '
        'btnAppendPDF
        '
        Me.btnAppendPDF.AutoSize = True
        Me.btnAppendPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAppendPDF.ForeColor = System.Drawing.Color.White
        Me.btnAppendPDF.Location = New System.Drawing.Point(33, 84)
        Me.btnAppendPDF.Name = "btnAppendPDF"
        Me.btnAppendPDF.Size = New System.Drawing.Size(190, 20)
        Me.btnAppendPDF.TabIndex = 48
        Me.btnAppendPDF.Text = "Append to Existing PDF"
        Me.btnAppendPDF.UseVisualStyleBackColor = True
        '
        'chkPDFA
        '
        Me.chkPDFA.AutoSize = True
        Me.chkPDFA.ForeColor = System.Drawing.Color.White
        Me.chkPDFA.Location = New System.Drawing.Point(33, 54)
        Me.chkPDFA.Name = "chkPDFA"
        Me.chkPDFA.Size = New System.Drawing.Size(133, 20)
        Me.chkPDFA.TabIndex = 48
        Me.chkPDFA.Text = "Save as PDF/A"
        Me.chkPDFA.UseVisualStyleBackColor = True
        '
        'chkAutoInvert
        '
        Me.chkAutoInvert.AutoSize = True
        Me.chkAutoInvert.ForeColor = System.Drawing.Color.White
        Me.chkAutoInvert.Location = New System.Drawing.Point(128, 6)
        Me.chkAutoInvert.Name = "chkAutoInvert"
        Me.chkAutoInvert.Size = New System.Drawing.Size(147, 20)
        Me.chkAutoInvert.TabIndex = 47
        Me.chkAutoInvert.Text = "Invert PDF Output"
        Me.chkAutoInvert.UseVisualStyleBackColor = True
        Me.chkAutoInvert.Visible = False
        '
        'chkPDFISMono
        '
        Me.chkPDFISMono.AutoSize = True
        Me.chkPDFISMono.ForeColor = System.Drawing.Color.White
        Me.chkPDFISMono.Location = New System.Drawing.Point(33, 24)
        Me.chkPDFISMono.Name = "chkPDFISMono"
        Me.chkPDFISMono.Size = New System.Drawing.Size(200, 20)
        Me.chkPDFISMono.TabIndex = 46
        Me.chkPDFISMono.Text = "Save as Black and White"
        Me.chkPDFISMono.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label21.Location = New System.Drawing.Point(357, 73)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 16)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "dpi"
        '
        'GroupPDFSecurity
        '
        Me.GroupPDFSecurity.BackColor = System.Drawing.Color.Transparent
        Me.GroupPDFSecurity.Controls.Add(Me.chkDisallowModify)
        Me.GroupPDFSecurity.Controls.Add(Me.Label15)
        Me.GroupPDFSecurity.Controls.Add(Me.txtConfirmUserPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.txtUserPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.Label17)
        Me.GroupPDFSecurity.Controls.Add(Me.Label19)
        Me.GroupPDFSecurity.Controls.Add(Me.TextBoxPDFConfirm)
        Me.GroupPDFSecurity.Controls.Add(Me.ChkEncrypt)
        Me.GroupPDFSecurity.Controls.Add(Me.TextBoxPDFPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.lblPDFPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.lblPDFEncryption)
        Me.GroupPDFSecurity.Controls.Add(Me.ComboPDFEncryption)
        Me.GroupPDFSecurity.Controls.Add(Me.ChkLinearize)
        Me.GroupPDFSecurity.Controls.Add(Me.ChkDisAllowCutCopy)
        Me.GroupPDFSecurity.Controls.Add(Me.chkDisAllowPrint)
        Me.GroupPDFSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupPDFSecurity.ForeColor = System.Drawing.Color.Orange
        Me.GroupPDFSecurity.Location = New System.Drawing.Point(16, 219)
        Me.GroupPDFSecurity.Name = "GroupPDFSecurity"
        Me.GroupPDFSecurity.Size = New System.Drawing.Size(620, 184)
        Me.GroupPDFSecurity.TabIndex = 9
        Me.GroupPDFSecurity.TabStop = False
        Me.GroupPDFSecurity.Text = "PDF Digital Rights"
        '
        'chkDisallowModify
        '
        Me.chkDisallowModify.AutoSize = True
        Me.chkDisallowModify.ForeColor = System.Drawing.Color.White
        Me.chkDisallowModify.Location = New System.Drawing.Point(34, 112)
        Me.chkDisallowModify.Name = "chkDisallowModify"
        Me.chkDisallowModify.Size = New System.Drawing.Size(166, 20)
        Me.chkDisallowModify.TabIndex = 52
        Me.chkDisallowModify.Text = "Do Not Allow Modify"
        Me.chkDisallowModify.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(464, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 16)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "Confirm"
        '
        'txtConfirmUserPassword
        '
        Me.txtConfirmUserPassword.Enabled = False
        Me.txtConfirmUserPassword.Location = New System.Drawing.Point(467, 102)
        Me.txtConfirmUserPassword.Name = "txtConfirmUserPassword"
        Me.txtConfirmUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmUserPassword.Size = New System.Drawing.Size(131, 22)
        Me.txtConfirmUserPassword.TabIndex = 49
        Me.txtConfirmUserPassword.UseSystemPasswordChar = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Enabled = False
        Me.txtUserPassword.Location = New System.Drawing.Point(332, 102)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(126, 22)
        Me.txtUserPassword.TabIndex = 48
        Me.txtUserPassword.UseSystemPasswordChar = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(329, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 16)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "User Password"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(464, 129)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 16)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Confirm"
        '
        'TextBoxPDFConfirm
        '
        Me.TextBoxPDFConfirm.Enabled = False
        Me.TextBoxPDFConfirm.Location = New System.Drawing.Point(467, 154)
        Me.TextBoxPDFConfirm.Name = "TextBoxPDFConfirm"
        Me.TextBoxPDFConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPDFConfirm.Size = New System.Drawing.Size(131, 22)
        Me.TextBoxPDFConfirm.TabIndex = 51
        Me.TextBoxPDFConfirm.UseSystemPasswordChar = True
        '
        'ChkEncrypt
        '
        Me.ChkEncrypt.AutoSize = True
        Me.ChkEncrypt.ForeColor = System.Drawing.Color.White
        Me.ChkEncrypt.Location = New System.Drawing.Point(301, 27)
        Me.ChkEncrypt.Name = "ChkEncrypt"
        Me.ChkEncrypt.Size = New System.Drawing.Size(117, 20)
        Me.ChkEncrypt.TabIndex = 45
        Me.ChkEncrypt.Text = "Encrypt Files"
        Me.ChkEncrypt.UseVisualStyleBackColor = True
        '
        'TextBoxPDFPassword
        '
        Me.TextBoxPDFPassword.Enabled = False
        Me.TextBoxPDFPassword.Location = New System.Drawing.Point(332, 154)
        Me.TextBoxPDFPassword.Name = "TextBoxPDFPassword"
        Me.TextBoxPDFPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPDFPassword.Size = New System.Drawing.Size(126, 22)
        Me.TextBoxPDFPassword.TabIndex = 50
        Me.TextBoxPDFPassword.UseSystemPasswordChar = True
        '
        'lblPDFPassword
        '
        Me.lblPDFPassword.AutoSize = True
        Me.lblPDFPassword.ForeColor = System.Drawing.Color.White
        Me.lblPDFPassword.Location = New System.Drawing.Point(329, 129)
        Me.lblPDFPassword.Name = "lblPDFPassword"
        Me.lblPDFPassword.Size = New System.Drawing.Size(123, 16)
        Me.lblPDFPassword.TabIndex = 44
        Me.lblPDFPassword.Text = "Owner Password"
        '
        'lblPDFEncryption
        '
        Me.lblPDFEncryption.AutoSize = True
        Me.lblPDFEncryption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFEncryption.ForeColor = System.Drawing.Color.White
        Me.lblPDFEncryption.Location = New System.Drawing.Point(329, 55)
        Me.lblPDFEncryption.Name = "lblPDFEncryption"
        Me.lblPDFEncryption.Size = New System.Drawing.Size(144, 16)
        Me.lblPDFEncryption.TabIndex = 42
        Me.lblPDFEncryption.Text = "Encryption Method: "
        '
        'ComboPDFEncryption
        '
        Me.ComboPDFEncryption.Enabled = False
        Me.ComboPDFEncryption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPDFEncryption.FormattingEnabled = True
        Me.ComboPDFEncryption.Items.AddRange(New Object() {"40 Bit RC4", "128 Bit RC4", "128 Bit AES", "256 Bit AES"})
        Me.ComboPDFEncryption.Location = New System.Drawing.Point(479, 52)
        Me.ComboPDFEncryption.Name = "ComboPDFEncryption"
        Me.ComboPDFEncryption.Size = New System.Drawing.Size(119, 24)
        Me.ComboPDFEncryption.TabIndex = 41
        '
        'ChkLinearize
        '
        Me.ChkLinearize.AutoSize = True
        Me.ChkLinearize.ForeColor = System.Drawing.Color.White
        Me.ChkLinearize.Location = New System.Drawing.Point(34, 149)
        Me.ChkLinearize.Name = "ChkLinearize"
        Me.ChkLinearize.Size = New System.Drawing.Size(220, 20)
        Me.ChkLinearize.TabIndex = 2
        Me.ChkLinearize.Text = "Create Fast Web (Linearize)"
        Me.ChkLinearize.UseVisualStyleBackColor = True
        '
        'ChkDisAllowCutCopy
        '
        Me.ChkDisAllowCutCopy.AutoSize = True
        Me.ChkDisAllowCutCopy.ForeColor = System.Drawing.Color.White
        Me.ChkDisAllowCutCopy.Location = New System.Drawing.Point(34, 75)
        Me.ChkDisAllowCutCopy.Name = "ChkDisAllowCutCopy"
        Me.ChkDisAllowCutCopy.Size = New System.Drawing.Size(183, 20)
        Me.ChkDisAllowCutCopy.TabIndex = 1
        Me.ChkDisAllowCutCopy.Text = "Do Not Allow Cut/Copy"
        Me.ChkDisAllowCutCopy.UseVisualStyleBackColor = True
        '
        'chkDisAllowPrint
        '
        Me.chkDisAllowPrint.AutoSize = True
        Me.chkDisAllowPrint.ForeColor = System.Drawing.Color.White
        Me.chkDisAllowPrint.Location = New System.Drawing.Point(34, 38)
        Me.chkDisAllowPrint.Name = "chkDisAllowPrint"
        Me.chkDisAllowPrint.Size = New System.Drawing.Size(172, 20)
        Me.chkDisAllowPrint.TabIndex = 0
        Me.chkDisAllowPrint.Text = "Do Not Allow Printing"
        Me.chkDisAllowPrint.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox26.Controls.Add(Me.RadioPDFExtract)
        Me.GroupBox26.Controls.Add(Me.Label20)
        Me.GroupBox26.Controls.Add(Me.Label22)
        Me.GroupBox26.Controls.Add(Me.cmbResolution)
        Me.GroupBox26.Controls.Add(Me.radioPDFColor)
        Me.GroupBox26.Controls.Add(Me.radioPDFGrey)
        Me.GroupBox26.Controls.Add(Me.radioPDFBW)
        Me.GroupBox26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox26.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox26.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(310, 162)
        Me.GroupBox26.TabIndex = 8
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "PDF input"
        '
        'RadioPDFExtract
        '
        Me.RadioPDFExtract.AutoSize = True
        Me.RadioPDFExtract.ForeColor = System.Drawing.Color.White
        Me.RadioPDFExtract.Location = New System.Drawing.Point(19, 131)
        Me.RadioPDFExtract.Name = "RadioPDFExtract"
        Me.RadioPDFExtract.Size = New System.Drawing.Size(73, 20)
        Me.RadioPDFExtract.TabIndex = 45
        Me.RadioPDFExtract.Text = "Extract"
        Me.RadioPDFExtract.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(161, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(137, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Render Resolution"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(273, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 16)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "dpi"
        '
        'cmbResolution
        '
        Me.cmbResolution.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResolution.FormattingEnabled = True
        Me.cmbResolution.Items.AddRange(New Object() {"200", "300", "400", "600", "800", "1200"})
        Me.cmbResolution.Location = New System.Drawing.Point(185, 61)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(82, 24)
        Me.cmbResolution.TabIndex = 42
        '
        'radioPDFColor
        '
        Me.radioPDFColor.AutoSize = True
        Me.radioPDFColor.ForeColor = System.Drawing.Color.White
        Me.radioPDFColor.Location = New System.Drawing.Point(19, 99)
        Me.radioPDFColor.Name = "radioPDFColor"
        Me.radioPDFColor.Size = New System.Drawing.Size(63, 20)
        Me.radioPDFColor.TabIndex = 2
        Me.radioPDFColor.Text = "Color"
        Me.radioPDFColor.UseVisualStyleBackColor = True
        '
        'radioPDFGrey
        '
        Me.radioPDFGrey.AutoSize = True
        Me.radioPDFGrey.ForeColor = System.Drawing.Color.White
        Me.radioPDFGrey.Location = New System.Drawing.Point(19, 64)
        Me.radioPDFGrey.Name = "radioPDFGrey"
        Me.radioPDFGrey.Size = New System.Drawing.Size(97, 20)
        Me.radioPDFGrey.TabIndex = 1
        Me.radioPDFGrey.Text = "Greyscale"
        Me.radioPDFGrey.UseVisualStyleBackColor = True
        '
        'radioPDFBW
        '
        Me.radioPDFBW.AutoSize = True
        Me.radioPDFBW.ForeColor = System.Drawing.Color.White
        Me.radioPDFBW.Location = New System.Drawing.Point(19, 30)
        Me.radioPDFBW.Name = "radioPDFBW"
        Me.radioPDFBW.Size = New System.Drawing.Size(138, 20)
        Me.radioPDFBW.TabIndex = 0
        Me.radioPDFBW.Text = "Black and White"
        Me.radioPDFBW.UseVisualStyleBackColor = True
        '
        'tabFileSplitIndex
        '
        Me.tabFileSplitIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabFileSplitIndex.Controls.Add(Me.GrpIndex)
        Me.tabFileSplitIndex.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabFileSplitIndex.ForeColor = System.Drawing.Color.Orange
        Me.tabFileSplitIndex.Location = New System.Drawing.Point(4, 32)
        Me.tabFileSplitIndex.Name = "tabFileSplitIndex"
        Me.tabFileSplitIndex.Size = New System.Drawing.Size(654, 497)
        Me.tabFileSplitIndex.TabIndex = 6
        Me.tabFileSplitIndex.Text = "Indexing"
        '
        'GrpIndex
        '
        Me.GrpIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GrpIndex.Controls.Add(Me.btnNewIndexProfile)
        Me.GrpIndex.Controls.Add(Me.cmdEditProfile)
        Me.GrpIndex.Controls.Add(Me.combIndexProfile)
        Me.GrpIndex.Controls.Add(Me.grpIndexData)
        Me.GrpIndex.Controls.Add(Me.Label4)
        Me.GrpIndex.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpIndex.ForeColor = System.Drawing.Color.Orange
        Me.GrpIndex.Location = New System.Drawing.Point(2, 3)
        Me.GrpIndex.Name = "GrpIndex"
        Me.GrpIndex.Size = New System.Drawing.Size(649, 455)
        Me.GrpIndex.TabIndex = 79
        Me.GrpIndex.TabStop = False
        Me.GrpIndex.Text = "Index Data"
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
        Me.grpIndexData.Controls.Add(Me.grpXMLCSV)
        Me.grpIndexData.Controls.Add(Me.chkAutoIndex)
        Me.grpIndexData.Controls.Add(Me.chkUseInternalProfiles)
        Me.grpIndexData.Controls.Add(Me.chkSavetoDB)
        Me.grpIndexData.Controls.Add(Me.grpTargetDB)
        Me.grpIndexData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIndexData.ForeColor = System.Drawing.Color.Orange
        Me.grpIndexData.Location = New System.Drawing.Point(24, 89)
        Me.grpIndexData.Name = "grpIndexData"
        Me.grpIndexData.Size = New System.Drawing.Size(619, 347)
        Me.grpIndexData.TabIndex = 22
        Me.grpIndexData.TabStop = False
        Me.grpIndexData.Text = "Index"
        '
        'grpXMLCSV
        '
        Me.grpXMLCSV.Controls.Add(Me.chkSavetoCSV)
        Me.grpXMLCSV.Controls.Add(Me.chkSavetoXML)
        Me.grpXMLCSV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpXMLCSV.ForeColor = System.Drawing.Color.Orange
        Me.grpXMLCSV.Location = New System.Drawing.Point(21, 266)
        Me.grpXMLCSV.Name = "grpXMLCSV"
        Me.grpXMLCSV.Size = New System.Drawing.Size(592, 60)
        Me.grpXMLCSV.TabIndex = 77
        Me.grpXMLCSV.TabStop = False
        Me.grpXMLCSV.Text = "XML-CSV"
        '
        'chkSavetoCSV
        '
        Me.chkSavetoCSV.AutoSize = True
        Me.chkSavetoCSV.BackColor = System.Drawing.Color.Transparent
        Me.chkSavetoCSV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoCSV.ForeColor = System.Drawing.Color.White
        Me.chkSavetoCSV.Location = New System.Drawing.Point(266, 20)
        Me.chkSavetoCSV.Name = "chkSavetoCSV"
        Me.chkSavetoCSV.Size = New System.Drawing.Size(130, 20)
        Me.chkSavetoCSV.TabIndex = 53
        Me.chkSavetoCSV.Text = "Save CSV Index"
        Me.chkSavetoCSV.UseVisualStyleBackColor = False
        '
        'chkSavetoXML
        '
        Me.chkSavetoXML.AutoSize = True
        Me.chkSavetoXML.BackColor = System.Drawing.Color.Transparent
        Me.chkSavetoXML.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoXML.ForeColor = System.Drawing.Color.White
        Me.chkSavetoXML.Location = New System.Drawing.Point(104, 20)
        Me.chkSavetoXML.Name = "chkSavetoXML"
        Me.chkSavetoXML.Size = New System.Drawing.Size(131, 20)
        Me.chkSavetoXML.TabIndex = 49
        Me.chkSavetoXML.Text = "Save XML Index"
        Me.chkSavetoXML.UseVisualStyleBackColor = False
        '
        'chkAutoIndex
        '
        Me.chkAutoIndex.AutoSize = True
        Me.chkAutoIndex.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoIndex.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoIndex.ForeColor = System.Drawing.Color.White
        Me.chkAutoIndex.Location = New System.Drawing.Point(421, 21)
        Me.chkAutoIndex.Name = "chkAutoIndex"
        Me.chkAutoIndex.Size = New System.Drawing.Size(96, 20)
        Me.chkAutoIndex.TabIndex = 76
        Me.chkAutoIndex.Text = "Auto Index"
        Me.chkAutoIndex.UseVisualStyleBackColor = False
        Me.chkAutoIndex.Visible = False
    End Sub

End Class
