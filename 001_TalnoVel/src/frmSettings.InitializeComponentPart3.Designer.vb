Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.lblpvUserName.Name = "lblpvUserName"
        Me.lblpvUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpvUserName.Size = New System.Drawing.Size(81, 16)
        Me.lblpvUserName.TabIndex = 76
        Me.lblpvUserName.Text = "User Name:"
        Me.lblpvUserName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUploadServerUserName
        '
        Me.txtUploadServerUserName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUploadServerUserName.Enabled = False
        Me.txtUploadServerUserName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUploadServerUserName.Location = New System.Drawing.Point(203, 97)
        Me.txtUploadServerUserName.Name = "txtUploadServerUserName"
        Me.txtUploadServerUserName.Size = New System.Drawing.Size(113, 22)
        Me.txtUploadServerUserName.TabIndex = 75
        '
        'lblPVServer
        '
        Me.lblPVServer.AutoSize = True
        Me.lblPVServer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPVServer.ForeColor = System.Drawing.Color.White
        Me.lblPVServer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPVServer.Location = New System.Drawing.Point(153, 28)
        Me.lblPVServer.Name = "lblPVServer"
        Me.lblPVServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPVServer.Size = New System.Drawing.Size(83, 16)
        Me.lblPVServer.TabIndex = 74
        Me.lblPVServer.Text = "FTP Server:"
        Me.lblPVServer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUploadServer
        '
        Me.txtUploadServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtUploadServer.Enabled = False
        Me.txtUploadServer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUploadServer.Location = New System.Drawing.Point(242, 25)
        Me.txtUploadServer.Name = "txtUploadServer"
        Me.txtUploadServer.Size = New System.Drawing.Size(214, 22)
        Me.txtUploadServer.TabIndex = 73
        '
        'chkPosttoHTTP
        '
        Me.chkPosttoHTTP.AutoSize = True
        Me.chkPosttoHTTP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPosttoHTTP.ForeColor = System.Drawing.Color.White
        Me.chkPosttoHTTP.Location = New System.Drawing.Point(28, 24)
        Me.chkPosttoHTTP.Name = "chkPosttoHTTP"
        Me.chkPosttoHTTP.Size = New System.Drawing.Size(117, 20)
        Me.chkPosttoHTTP.TabIndex = 69
        Me.chkPosttoHTTP.Text = "Upload to FTP"
        Me.chkPosttoHTTP.UseVisualStyleBackColor = True
        '
        'GroupCSV
        '
        Me.GroupCSV.BackColor = System.Drawing.Color.Transparent
        Me.GroupCSV.Controls.Add(Me.chkSavetoCSV)
        Me.GroupCSV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCSV.ForeColor = System.Drawing.Color.Gold
        Me.GroupCSV.Location = New System.Drawing.Point(575, 29)
        Me.GroupCSV.Name = "GroupCSV"
        Me.GroupCSV.Size = New System.Drawing.Size(169, 59)
        Me.GroupCSV.TabIndex = 48
        Me.GroupCSV.TabStop = False
        Me.GroupCSV.Text = "CSV File "
        Me.GroupCSV.Visible = False
        '
        'chkSavetoCSV
        '
        Me.chkSavetoCSV.AutoSize = True
        Me.chkSavetoCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoCSV.ForeColor = System.Drawing.Color.White
        Me.chkSavetoCSV.Location = New System.Drawing.Point(20, 25)
        Me.chkSavetoCSV.Name = "chkSavetoCSV"
        Me.chkSavetoCSV.Size = New System.Drawing.Size(128, 17)
        Me.chkSavetoCSV.TabIndex = 0
        Me.chkSavetoCSV.Text = "Save to CSV Files"
        Me.chkSavetoCSV.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox17.Controls.Add(Me.Label14)
        Me.GroupBox17.Controls.Add(Me.btnBrowseDest)
        Me.GroupBox17.Controls.Add(Me.chkProcessSubFolders)
        Me.GroupBox17.Controls.Add(Me.txtDestFolder)
        Me.GroupBox17.Controls.Add(Me.Button1)
        Me.GroupBox17.Controls.Add(Me.txtSourceFolder)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox17.Location = New System.Drawing.Point(32, 172)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(712, 108)
        Me.GroupBox17.TabIndex = 46
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Source Folder"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gold
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(15, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(124, 16)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "Destination Folder"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnBrowseDest
        '
        Me.btnBrowseDest.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnBrowseDest.Location = New System.Drawing.Point(620, 78)
        Me.btnBrowseDest.Name = "btnBrowseDest"
        Me.btnBrowseDest.Size = New System.Drawing.Size(71, 24)
        Me.btnBrowseDest.TabIndex = 6
        Me.btnBrowseDest.Text = "Browse"
        Me.btnBrowseDest.UseVisualStyleBackColor = True
        '
        'chkProcessSubFolders
        '
        Me.chkProcessSubFolders.AutoSize = True
        Me.chkProcessSubFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkProcessSubFolders.ForeColor = System.Drawing.Color.White
        Me.chkProcessSubFolders.Location = New System.Drawing.Point(513, 51)
        Me.chkProcessSubFolders.Name = "chkProcessSubFolders"
        Me.chkProcessSubFolders.Size = New System.Drawing.Size(142, 17)
        Me.chkProcessSubFolders.TabIndex = 76
        Me.chkProcessSubFolders.Text = "Process Sub Folders"
        Me.chkProcessSubFolders.UseVisualStyleBackColor = True
        '
        'txtDestFolder
        '
        Me.txtDestFolder.Enabled = False
        Me.txtDestFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestFolder.Location = New System.Drawing.Point(18, 81)
        Me.txtDestFolder.Name = "txtDestFolder"
        Me.txtDestFolder.Size = New System.Drawing.Size(596, 21)
        Me.txtDestFolder.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Button1.Location = New System.Drawing.Point(635, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Browse"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtSourceFolder
        '
        Me.txtSourceFolder.Enabled = False
        Me.txtSourceFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceFolder.Location = New System.Drawing.Point(19, 24)
        Me.txtSourceFolder.Name = "txtSourceFolder"
        Me.txtSourceFolder.Size = New System.Drawing.Size(596, 21)
        Me.txtSourceFolder.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.optSequence)
        Me.GroupBox5.Controls.Add(Me.optAppend)
        Me.GroupBox5.Controls.Add(Me.optOverwrite)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox5.Location = New System.Drawing.Point(337, 17)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(205, 142)
        Me.GroupBox5.TabIndex = 44
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Existing File"
        '
        'optSequence
        '
        Me.optSequence.AutoSize = True
        Me.optSequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSequence.ForeColor = System.Drawing.Color.White
        Me.optSequence.Location = New System.Drawing.Point(16, 97)
        Me.optSequence.Name = "optSequence"
        Me.optSequence.Size = New System.Drawing.Size(153, 19)
        Me.optSequence.TabIndex = 2
        Me.optSequence.TabStop = True
        Me.optSequence.Text = "Sequence file name"
        Me.optSequence.UseVisualStyleBackColor = True
        '
        'optAppend
        '
        Me.optAppend.AutoSize = True
        Me.optAppend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAppend.ForeColor = System.Drawing.Color.White
        Me.optAppend.Location = New System.Drawing.Point(13, 65)
        Me.optAppend.Name = "optAppend"
        Me.optAppend.Size = New System.Drawing.Size(167, 19)
        Me.optAppend.TabIndex = 1
        Me.optAppend.TabStop = True
        Me.optAppend.Text = "Append to existing file"
        Me.optAppend.UseVisualStyleBackColor = True
        '
        'optOverwrite
        '
        Me.optOverwrite.AutoSize = True
        Me.optOverwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOverwrite.ForeColor = System.Drawing.Color.White
        Me.optOverwrite.Location = New System.Drawing.Point(13, 35)
        Me.optOverwrite.Name = "optOverwrite"
        Me.optOverwrite.Size = New System.Drawing.Size(163, 19)
        Me.optOverwrite.TabIndex = 0
        Me.optOverwrite.Text = "Overwrite existing file"
        Me.optOverwrite.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.radioSaveJPG)
        Me.GroupBox6.Controls.Add(Me.chkOCRtoTXT)
        Me.GroupBox6.Controls.Add(Me.PanelOCR)
        Me.GroupBox6.Controls.Add(Me.RadioSaveOCR)
        Me.GroupBox6.Controls.Add(Me.radioSavePDF)
        Me.GroupBox6.Controls.Add(Me.radioSaveTif)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox6.Location = New System.Drawing.Point(32, 17)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(277, 142)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Save File as "
        '
        'radioSaveJPG
        '
        Me.radioSaveJPG.AutoSize = True
        Me.radioSaveJPG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioSaveJPG.ForeColor = System.Drawing.Color.White
        Me.radioSaveJPG.Location = New System.Drawing.Point(20, 55)
        Me.radioSaveJPG.Name = "radioSaveJPG"
        Me.radioSaveJPG.Size = New System.Drawing.Size(51, 19)
        Me.radioSaveJPG.TabIndex = 19
        Me.radioSaveJPG.Text = "JPG"
        Me.radioSaveJPG.UseVisualStyleBackColor = True
        '
        'chkOCRtoTXT
        '
        Me.chkOCRtoTXT.AutoSize = True
        Me.chkOCRtoTXT.Enabled = False
        Me.chkOCRtoTXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOCRtoTXT.ForeColor = System.Drawing.Color.White
        Me.chkOCRtoTXT.Location = New System.Drawing.Point(130, 31)
        Me.chkOCRtoTXT.Name = "chkOCRtoTXT"
        Me.chkOCRtoTXT.Size = New System.Drawing.Size(128, 19)
        Me.chkOCRtoTXT.TabIndex = 18
        Me.chkOCRtoTXT.Text = "OCR to TXT File"
        Me.chkOCRtoTXT.UseVisualStyleBackColor = True
        Me.chkOCRtoTXT.Visible = False
        '
        'PanelOCR
        '
        Me.PanelOCR.Controls.Add(Me.cmbOcrLanguage)
        Me.PanelOCR.Controls.Add(Me.Label10)
        Me.PanelOCR.Controls.Add(Me.radioOCRModeAccu)
        Me.PanelOCR.Controls.Add(Me.lblOCRMode)
        Me.PanelOCR.Controls.Add(Me.radioOCRModeFast)
        Me.PanelOCR.Location = New System.Drawing.Point(24, 145)
        Me.PanelOCR.Name = "PanelOCR"
        Me.PanelOCR.Size = New System.Drawing.Size(257, 64)
        Me.PanelOCR.TabIndex = 17
        Me.PanelOCR.Visible = False
        '
        'cmbOcrLanguage
        '
        Me.cmbOcrLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOcrLanguage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOcrLanguage.FormattingEnabled = True
        Me.cmbOcrLanguage.Items.AddRange(New Object() {"English", "Belgium", "Czech", "Dutch", "French", "German", "Norde", "Spanish", "Russian"})
        Me.cmbOcrLanguage.Location = New System.Drawing.Point(105, 37)
        Me.cmbOcrLanguage.Name = "cmbOcrLanguage"
        Me.cmbOcrLanguage.Size = New System.Drawing.Size(143, 23)
        Me.cmbOcrLanguage.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(3, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "OCR Language:"
        '
        'radioOCRModeAccu
        '
        Me.radioOCRModeAccu.AutoSize = True
        Me.radioOCRModeAccu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioOCRModeAccu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radioOCRModeAccu.Location = New System.Drawing.Point(176, 3)
        Me.radioOCRModeAccu.Name = "radioOCRModeAccu"
        Me.radioOCRModeAccu.Size = New System.Drawing.Size(72, 19)
        Me.radioOCRModeAccu.TabIndex = 16
        Me.radioOCRModeAccu.TabStop = True
        Me.radioOCRModeAccu.Text = "Accurate"
        Me.radioOCRModeAccu.UseVisualStyleBackColor = True
        '
        'lblOCRMode
        '
        Me.lblOCRMode.AutoSize = True
        Me.lblOCRMode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOCRMode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOCRMode.Location = New System.Drawing.Point(3, 7)
        Me.lblOCRMode.Name = "lblOCRMode"
        Me.lblOCRMode.Size = New System.Drawing.Size(70, 15)
        Me.lblOCRMode.TabIndex = 14
        Me.lblOCRMode.Text = "OCR Mode:"
        '
        'radioOCRModeFast
        '
        Me.radioOCRModeFast.AutoSize = True
        Me.radioOCRModeFast.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioOCRModeFast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.radioOCRModeFast.Location = New System.Drawing.Point(105, 5)
        Me.radioOCRModeFast.Name = "radioOCRModeFast"
        Me.radioOCRModeFast.Size = New System.Drawing.Size(49, 19)
        Me.radioOCRModeFast.TabIndex = 15
        Me.radioOCRModeFast.TabStop = True
        Me.radioOCRModeFast.Text = "Fast"
        Me.radioOCRModeFast.UseVisualStyleBackColor = True
        '
        'RadioSaveOCR
        '
        Me.RadioSaveOCR.AutoSize = True
        Me.RadioSaveOCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioSaveOCR.ForeColor = System.Drawing.Color.White
        Me.RadioSaveOCR.Location = New System.Drawing.Point(20, 111)
        Me.RadioSaveOCR.Name = "RadioSaveOCR"
        Me.RadioSaveOCR.Size = New System.Drawing.Size(204, 19)
        Me.RadioSaveOCR.TabIndex = 13
        Me.RadioSaveOCR.Text = "PDF-OCR (Searchable PDF)"
        Me.RadioSaveOCR.UseVisualStyleBackColor = True
        '
        'radioSavePDF
        '
        Me.radioSavePDF.AutoSize = True
        Me.radioSavePDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioSavePDF.ForeColor = System.Drawing.Color.White
        Me.radioSavePDF.Location = New System.Drawing.Point(20, 83)
        Me.radioSavePDF.Name = "radioSavePDF"
        Me.radioSavePDF.Size = New System.Drawing.Size(238, 19)
        Me.radioSavePDF.TabIndex = 12
        Me.radioSavePDF.Text = "PDF (Portable Document Format)"
        Me.radioSavePDF.UseVisualStyleBackColor = True
        '
        'radioSaveTif
        '
        Me.radioSaveTif.AutoSize = True
        Me.radioSaveTif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioSaveTif.ForeColor = System.Drawing.Color.White
        Me.radioSaveTif.Location = New System.Drawing.Point(20, 27)
        Me.radioSaveTif.Name = "radioSaveTif"
        Me.radioSaveTif.Size = New System.Drawing.Size(45, 19)
        Me.radioSaveTif.TabIndex = 11
        Me.radioSaveTif.Text = "TIF"
        Me.radioSaveTif.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblDateFormat)
        Me.GroupBox2.Controls.Add(Me.txtDateFormat)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.txtAddFolder)
        Me.GroupBox2.Controls.Add(Me.chkAddFolder)
        Me.GroupBox2.Controls.Add(Me.txtBaseName)
        Me.GroupBox2.Controls.Add(Me.chkBaseName)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox2.Location = New System.Drawing.Point(32, 301)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 188)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output"
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = True
        Me.lblDateFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFormat.ForeColor = System.Drawing.Color.White
        Me.lblDateFormat.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateFormat.Location = New System.Drawing.Point(16, 145)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateFormat.Size = New System.Drawing.Size(90, 16)
        Me.lblDateFormat.TabIndex = 90
        Me.lblDateFormat.Text = "Date Format:"
        Me.lblDateFormat.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDateFormat
        '
        Me.txtDateFormat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFormat.Location = New System.Drawing.Point(112, 143)
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.Size = New System.Drawing.Size(135, 21)
        Me.txtDateFormat.TabIndex = 9
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.LightYellow
        Me.LinkLabel1.Location = New System.Drawing.Point(207, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(85, 16)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click for Help"
        '
        'txtAddFolder
        '
        Me.txtAddFolder.Enabled = False
        Me.txtAddFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddFolder.Location = New System.Drawing.Point(56, 105)
        Me.txtAddFolder.Name = "txtAddFolder"
        Me.txtAddFolder.Size = New System.Drawing.Size(236, 21)
        Me.txtAddFolder.TabIndex = 7
        '
        'chkAddFolder
        '
        Me.chkAddFolder.AutoSize = True
        Me.chkAddFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddFolder.ForeColor = System.Drawing.Color.White
        Me.chkAddFolder.Location = New System.Drawing.Point(20, 79)
        Me.chkAddFolder.Name = "chkAddFolder"
        Me.chkAddFolder.Size = New System.Drawing.Size(142, 19)
        Me.chkAddFolder.TabIndex = 6
        Me.chkAddFolder.Text = "Create Sub Folder"
        Me.chkAddFolder.UseVisualStyleBackColor = True
        '
        'txtBaseName
        '
        Me.txtBaseName.Enabled = False
        Me.txtBaseName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseName.Location = New System.Drawing.Point(56, 47)
        Me.txtBaseName.Name = "txtBaseName"
        Me.txtBaseName.Size = New System.Drawing.Size(236, 21)
        Me.txtBaseName.TabIndex = 4
        '
        'chkBaseName
        '
        Me.chkBaseName.AutoSize = True
        Me.chkBaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBaseName.ForeColor = System.Drawing.Color.White
        Me.chkBaseName.Location = New System.Drawing.Point(20, 21)
        Me.chkBaseName.Name = "chkBaseName"
        Me.chkBaseName.Size = New System.Drawing.Size(127, 19)
        Me.chkBaseName.TabIndex = 2
        Me.chkBaseName.Text = "Rename File as"
        Me.chkBaseName.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabIO)
        Me.TabControl1.Controls.Add(Me.tabImageCleanup)
        Me.TabControl1.Controls.Add(Me.tabPDF)
        Me.TabControl1.Controls.Add(Me.TabIndexing)
        Me.TabControl1.Controls.Add(Me.TabOCR)
        Me.TabControl1.Controls.Add(Me.TabRegex)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(7, 7)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(843, 542)
        Me.TabControl1.TabIndex = 7
        '
        'tabPDF
        '
        Me.tabPDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabPDF.Controls.Add(Me.GroupBox24)
        Me.tabPDF.Controls.Add(Me.GroupBox3)
        Me.tabPDF.Controls.Add(Me.GroupPDFSecurity)
        Me.tabPDF.Controls.Add(Me.GroupBox8)
        Me.tabPDF.Location = New System.Drawing.Point(4, 32)
        Me.tabPDF.Name = "tabPDF"
        Me.tabPDF.Size = New System.Drawing.Size(835, 506)
        Me.tabPDF.TabIndex = 6
        Me.tabPDF.Text = "PDF Options"
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox24.Controls.Add(Me.chkBookMarkSplits)
        Me.GroupBox24.Controls.Add(Me.chkBookMarkPages)
        Me.GroupBox24.Controls.Add(Me.Label27)
        Me.GroupBox24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox24.Location = New System.Drawing.Point(447, 120)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(284, 93)
        Me.GroupBox24.TabIndex = 11
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "PDF BookMarks"
        '
        'chkBookMarkSplits
        '
        Me.chkBookMarkSplits.AutoSize = True
        Me.chkBookMarkSplits.ForeColor = System.Drawing.Color.White
        Me.chkBookMarkSplits.Location = New System.Drawing.Point(33, 61)
        Me.chkBookMarkSplits.Name = "chkBookMarkSplits"
        Me.chkBookMarkSplits.Size = New System.Drawing.Size(140, 20)
        Me.chkBookMarkSplits.TabIndex = 47
        Me.chkBookMarkSplits.Text = "BookMark Splits"
        Me.chkBookMarkSplits.UseVisualStyleBackColor = True
        '
        'chkBookMarkPages
        '
        Me.chkBookMarkPages.AutoSize = True
        Me.chkBookMarkPages.ForeColor = System.Drawing.Color.White
        Me.chkBookMarkPages.Location = New System.Drawing.Point(33, 24)
        Me.chkBookMarkPages.Name = "chkBookMarkPages"
        Me.chkBookMarkPages.Size = New System.Drawing.Size(146, 20)
        Me.chkBookMarkPages.TabIndex = 46
        Me.chkBookMarkPages.Text = "Bookmark Pages"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkAutoInvert)
        Me.GroupBox3.Controls.Add(Me.chkPDFISMono)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox3.Location = New System.Drawing.Point(447, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 93)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PDF Output"
        '
        'chkAutoInvert
        '
        Me.chkAutoInvert.AutoSize = True
        Me.chkAutoInvert.ForeColor = System.Drawing.Color.White
        Me.chkAutoInvert.Location = New System.Drawing.Point(33, 61)
        Me.chkAutoInvert.Name = "chkAutoInvert"
        Me.chkAutoInvert.Size = New System.Drawing.Size(147, 20)
        Me.chkAutoInvert.TabIndex = 47
        Me.chkAutoInvert.Text = "Invert PDF Output"
        Me.chkAutoInvert.UseVisualStyleBackColor = True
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
        Me.GroupPDFSecurity.Controls.Add(Me.Label6)
        Me.GroupPDFSecurity.Controls.Add(Me.txtConfirmUserPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.txtUserPassword)
        Me.GroupPDFSecurity.Controls.Add(Me.Label7)
        Me.GroupPDFSecurity.Controls.Add(Me.Label13)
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
        Me.GroupPDFSecurity.ForeColor = System.Drawing.Color.Gold
        Me.GroupPDFSecurity.Location = New System.Drawing.Point(35, 219)
        Me.GroupPDFSecurity.Name = "GroupPDFSecurity"
        Me.GroupPDFSecurity.Size = New System.Drawing.Size(728, 200)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(464, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Confirm"
        '
        'txtConfirmUserPassword
        '
        Me.txtConfirmUserPassword.Enabled = False
        Me.txtConfirmUserPassword.Location = New System.Drawing.Point(467, 112)
        Me.txtConfirmUserPassword.Name = "txtConfirmUserPassword"
        Me.txtConfirmUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmUserPassword.Size = New System.Drawing.Size(131, 22)
        Me.txtConfirmUserPassword.TabIndex = 49
        Me.txtConfirmUserPassword.UseSystemPasswordChar = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Enabled = False
        Me.txtUserPassword.Location = New System.Drawing.Point(332, 112)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(126, 22)
        Me.txtUserPassword.TabIndex = 48
        Me.txtUserPassword.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(329, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "User Password"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(464, 138)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 16)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Confirm"
        '
        'TextBoxPDFConfirm
        '
        Me.TextBoxPDFConfirm.Enabled = False
        Me.TextBoxPDFConfirm.Location = New System.Drawing.Point(467, 159)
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
        Me.ChkEncrypt.Location = New System.Drawing.Point(301, 38)
        Me.ChkEncrypt.Name = "ChkEncrypt"
        Me.ChkEncrypt.Size = New System.Drawing.Size(117, 20)
        Me.ChkEncrypt.TabIndex = 45
        Me.ChkEncrypt.Text = "Encrypt Files"
        Me.ChkEncrypt.UseVisualStyleBackColor = True
        '
        'TextBoxPDFPassword
        '
        Me.TextBoxPDFPassword.Enabled = False
        Me.TextBoxPDFPassword.Location = New System.Drawing.Point(332, 159)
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
        Me.lblPDFPassword.Location = New System.Drawing.Point(329, 138)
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
        Me.lblPDFEncryption.Location = New System.Drawing.Point(329, 61)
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
        Me.ComboPDFEncryption.Location = New System.Drawing.Point(479, 58)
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
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.rbExtractPDFImages)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.cmbResolution)
        Me.GroupBox8.Controls.Add(Me.radioPDFColor)
        Me.GroupBox8.Controls.Add(Me.radioPDFGrey)
        Me.GroupBox8.Controls.Add(Me.radioPDFBW)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox8.Location = New System.Drawing.Point(32, 14)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(387, 199)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "PDF input"
        '
        'rbExtractPDFImages
        '
        Me.rbExtractPDFImages.AutoSize = True
        Me.rbExtractPDFImages.ForeColor = System.Drawing.Color.White
        Me.rbExtractPDFImages.Location = New System.Drawing.Point(34, 146)
        Me.rbExtractPDFImages.Name = "rbExtractPDFImages"
        Me.rbExtractPDFImages.Size = New System.Drawing.Size(128, 20)
        Me.rbExtractPDFImages.TabIndex = 45
        Me.rbExtractPDFImages.TabStop = True
        Me.rbExtractPDFImages.Text = "Extract Images"
        Me.rbExtractPDFImages.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(220, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(137, 16)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "Render Resolution"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(332, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "dpi"
        '
        'cmbResolution
        '
        Me.cmbResolution.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResolution.FormattingEnabled = True
        Me.cmbResolution.Items.AddRange(New Object() {"200", "300", "400", "600", "800", "1200"})
        Me.cmbResolution.Location = New System.Drawing.Point(223, 68)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(96, 24)
        Me.cmbResolution.TabIndex = 42
        '
        'radioPDFColor
        '
        Me.radioPDFColor.AutoSize = True
        Me.radioPDFColor.ForeColor = System.Drawing.Color.White
        Me.radioPDFColor.Location = New System.Drawing.Point(34, 108)
        Me.radioPDFColor.Name = "radioPDFColor"
        Me.radioPDFColor.Size = New System.Drawing.Size(63, 20)
        Me.radioPDFColor.TabIndex = 2
        Me.radioPDFColor.TabStop = True
        Me.radioPDFColor.Text = "Color"
        Me.radioPDFColor.UseVisualStyleBackColor = True
        '
        'radioPDFGrey
        '
        Me.radioPDFGrey.AutoSize = True
        Me.radioPDFGrey.ForeColor = System.Drawing.Color.White
        Me.radioPDFGrey.Location = New System.Drawing.Point(34, 73)
        Me.radioPDFGrey.Name = "radioPDFGrey"
        Me.radioPDFGrey.Size = New System.Drawing.Size(97, 20)
        Me.radioPDFGrey.TabIndex = 1
        Me.radioPDFGrey.TabStop = True
        Me.radioPDFGrey.Text = "Greyscale"
        Me.radioPDFGrey.UseVisualStyleBackColor = True
        '
        'radioPDFBW
        '
        Me.radioPDFBW.AutoSize = True
        Me.radioPDFBW.ForeColor = System.Drawing.Color.White
        Me.radioPDFBW.Location = New System.Drawing.Point(34, 39)
        Me.radioPDFBW.Name = "radioPDFBW"
        Me.radioPDFBW.Size = New System.Drawing.Size(138, 20)
        Me.radioPDFBW.TabIndex = 0
        Me.radioPDFBW.TabStop = True
        Me.radioPDFBW.Text = "Black and White"
        Me.radioPDFBW.UseVisualStyleBackColor = True
        '
        'TabOCR
        '
        Me.TabOCR.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabOCR.Controls.Add(Me.grpZoneOCR)
        Me.TabOCR.Controls.Add(Me.GroupBox22)
        Me.TabOCR.Controls.Add(Me.GroupBox19)
        Me.TabOCR.Controls.Add(Me.GroupBox20)
        Me.TabOCR.Location = New System.Drawing.Point(4, 32)
        Me.TabOCR.Name = "TabOCR"
        Me.TabOCR.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOCR.Size = New System.Drawing.Size(835, 506)
        Me.TabOCR.TabIndex = 7
        Me.TabOCR.Text = "OCR"
        '
        'grpZoneOCR
        '
        Me.grpZoneOCR.Controls.Add(Me.rbOCRTopThird)
        Me.grpZoneOCR.Controls.Add(Me.rbOCRTopCenter)
        Me.grpZoneOCR.Controls.Add(Me.rbOCRAllZones)
        Me.grpZoneOCR.Controls.Add(Me.rbOCRTopRight)
        Me.grpZoneOCR.Controls.Add(Me.rbOCRTopLeft)
        Me.grpZoneOCR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpZoneOCR.ForeColor = System.Drawing.Color.Gold
        Me.grpZoneOCR.Location = New System.Drawing.Point(511, 31)
        Me.grpZoneOCR.Name = "grpZoneOCR"
        Me.grpZoneOCR.Size = New System.Drawing.Size(287, 103)
        Me.grpZoneOCR.TabIndex = 52
        Me.grpZoneOCR.TabStop = False
        Me.grpZoneOCR.Text = "Zone Location (Pro Only)"
        '
        'rbOCRTopThird
        '
        Me.rbOCRTopThird.AutoSize = True
        Me.rbOCRTopThird.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopThird.Location = New System.Drawing.Point(53, 70)
        Me.rbOCRTopThird.Name = "rbOCRTopThird"
        Me.rbOCRTopThird.Size = New System.Drawing.Size(82, 20)
        Me.rbOCRTopThird.TabIndex = 50
        Me.rbOCRTopThird.Text = "Top third"
        Me.rbOCRTopThird.UseVisualStyleBackColor = True
        '
        'rbOCRTopCenter
        '
        Me.rbOCRTopCenter.AutoSize = True
        Me.rbOCRTopCenter.ForeColor = System.Drawing.Color.White
        Me.rbOCRTopCenter.Location = New System.Drawing.Point(99, 29)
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
        Me.rbOCRAllZones.Location = New System.Drawing.Point(180, 70)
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
        Me.rbOCRTopRight.Location = New System.Drawing.Point(193, 29)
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
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.rbOCRFast)
        Me.GroupBox22.Controls.Add(Me.rbOCRAccurate)
        Me.GroupBox22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox22.Location = New System.Drawing.Point(339, 31)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(143, 103)
        Me.GroupBox22.TabIndex = 51
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "OCR Speed"
        '
        'rbOCRFast
        '
        Me.rbOCRFast.AutoSize = True
        Me.rbOCRFast.ForeColor = System.Drawing.Color.White
        Me.rbOCRFast.Location = New System.Drawing.Point(28, 26)
        Me.rbOCRFast.Name = "rbOCRFast"
        Me.rbOCRFast.Size = New System.Drawing.Size(52, 20)
        Me.rbOCRFast.TabIndex = 46
        Me.rbOCRFast.Text = "Fast"
        Me.rbOCRFast.UseVisualStyleBackColor = True
        '
        'rbOCRAccurate
        '
        Me.rbOCRAccurate.AutoSize = True
        Me.rbOCRAccurate.ForeColor = System.Drawing.Color.White
        Me.rbOCRAccurate.Location = New System.Drawing.Point(28, 53)
        Me.rbOCRAccurate.Name = "rbOCRAccurate"
        Me.rbOCRAccurate.Size = New System.Drawing.Size(82, 20)
        Me.rbOCRAccurate.TabIndex = 45
        Me.rbOCRAccurate.Text = "Accurate"
        Me.rbOCRAccurate.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.chkThreaded)
        Me.GroupBox19.Controls.Add(Me.rbOCRUseGoogle)
        Me.GroupBox19.Controls.Add(Me.rbOCRUseLanmeRix)
        Me.GroupBox19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.ForeColor = System.Drawing.Color.Gold
        Me.GroupBox19.Location = New System.Drawing.Point(32, 31)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(285, 103)
        Me.GroupBox19.TabIndex = 50
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "OCR Engine"
        '
        'chkThreaded
        '
        Me.chkThreaded.AutoSize = True
        Me.chkThreaded.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkThreaded.ForeColor = System.Drawing.Color.White
        Me.chkThreaded.Location = New System.Drawing.Point(108, 59)
        Me.chkThreaded.Name = "chkThreaded"
        Me.chkThreaded.Size = New System.Drawing.Size(88, 20)
        Me.chkThreaded.TabIndex = 54
        Me.chkThreaded.Text = "Threaded"
        Me.chkThreaded.UseVisualStyleBackColor = True
        '
        'rbOCRUseGoogle
        '
        Me.rbOCRUseGoogle.AutoSize = True
        Me.rbOCRUseGoogle.ForeColor = System.Drawing.Color.White
        Me.rbOCRUseGoogle.Location = New System.Drawing.Point(61, 76)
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
        Me.rbOCRUseLanmeRix.Location = New System.Drawing.Point(61, 35)
        Me.rbOCRUseLanmeRix.Name = "rbOCRUseLanmeRix"
        Me.rbOCRUseLanmeRix.Size = New System.Drawing.Size(129, 20)
        Me.rbOCRUseLanmeRix.TabIndex = 45
        Me.rbOCRUseLanmeRix.TabStop = True
        Me.rbOCRUseLanmeRix.Text = "Use LanmeRix OCR"
        Me.rbOCRUseLanmeRix.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label15)
    End Sub

End Class
