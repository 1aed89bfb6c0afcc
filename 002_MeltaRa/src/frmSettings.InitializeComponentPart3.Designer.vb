Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.chkUseInternalProfiles.AutoSize = True
        Me.chkUseInternalProfiles.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseInternalProfiles.ForeColor = System.Drawing.Color.White
        Me.chkUseInternalProfiles.Location = New System.Drawing.Point(225, 21)
        Me.chkUseInternalProfiles.Name = "chkUseInternalProfiles"
        Me.chkUseInternalProfiles.Size = New System.Drawing.Size(155, 20)
        Me.chkUseInternalProfiles.TabIndex = 54
        Me.chkUseInternalProfiles.Text = "Use Internal Profiles"
        Me.chkUseInternalProfiles.UseVisualStyleBackColor = True
        Me.chkUseInternalProfiles.Visible = False
        '
        'chkSavetoDB
        '
        Me.chkSavetoDB.AutoSize = True
        Me.chkSavetoDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSavetoDB.ForeColor = System.Drawing.Color.White
        Me.chkSavetoDB.Location = New System.Drawing.Point(21, 25)
        Me.chkSavetoDB.Name = "chkSavetoDB"
        Me.chkSavetoDB.Size = New System.Drawing.Size(145, 20)
        Me.chkSavetoDB.TabIndex = 5
        Me.chkSavetoDB.Text = "Index To Database"
        Me.chkSavetoDB.UseVisualStyleBackColor = True
        '
        'grpTargetDB
        '
        Me.grpTargetDB.Controls.Add(Me.optODBC)
        Me.grpTargetDB.Controls.Add(Me.btnCabAuthenticate)
        Me.grpTargetDB.Controls.Add(Me.optDBCabinet)
        Me.grpTargetDB.Controls.Add(Me.optExcell)
        Me.grpTargetDB.Controls.Add(Me.txtspLibrary)
        Me.grpTargetDB.Controls.Add(Me.lblspLibrary)
        Me.grpTargetDB.Controls.Add(Me.optSharePoint)
        Me.grpTargetDB.Controls.Add(Me.btnAccess)
        Me.grpTargetDB.Controls.Add(Me.lblSQL4)
        Me.grpTargetDB.Controls.Add(Me.txtTableName)
        Me.grpTargetDB.Controls.Add(Me.lblTableName)
        Me.grpTargetDB.Controls.Add(Me.txtSQLPassword)
        Me.grpTargetDB.Controls.Add(Me.txtSQLLogin)
        Me.grpTargetDB.Controls.Add(Me.txtSQLServer)
        Me.grpTargetDB.Controls.Add(Me.txtSQLDBName)
        Me.grpTargetDB.Controls.Add(Me.lblSQL6)
        Me.grpTargetDB.Controls.Add(Me.lblSQL5)
        Me.grpTargetDB.Controls.Add(Me.lblSQL2)
        Me.grpTargetDB.Controls.Add(Me.lblSQL1)
        Me.grpTargetDB.Controls.Add(Me.txtIndexAccessDB)
        Me.grpTargetDB.Controls.Add(Me.lblAccess)
        Me.grpTargetDB.Controls.Add(Me.optDBSQL)
        Me.grpTargetDB.Controls.Add(Me.optDBAccess)
        Me.grpTargetDB.Controls.Add(Me.Label9)
        Me.grpTargetDB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTargetDB.ForeColor = System.Drawing.Color.Orange
        Me.grpTargetDB.Location = New System.Drawing.Point(21, 51)
        Me.grpTargetDB.Name = "grpTargetDB"
        Me.grpTargetDB.Size = New System.Drawing.Size(592, 189)
        Me.grpTargetDB.TabIndex = 4
        Me.grpTargetDB.TabStop = False
        Me.grpTargetDB.Text = "Target Database "
        '
        'optODBC
        '
        Me.optODBC.AutoSize = True
        Me.optODBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optODBC.ForeColor = System.Drawing.Color.White
        Me.optODBC.Location = New System.Drawing.Point(333, 20)
        Me.optODBC.Name = "optODBC"
        Me.optODBC.Size = New System.Drawing.Size(63, 20)
        Me.optODBC.TabIndex = 77
        Me.optODBC.TabStop = True
        Me.optODBC.Text = "ODBC"
        Me.optODBC.UseVisualStyleBackColor = True
        '
        'btnCabAuthenticate
        '
        Me.btnCabAuthenticate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCabAuthenticate.BackColor = System.Drawing.Color.Transparent
        Me.btnCabAuthenticate.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnCabAuthenticate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCabAuthenticate.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.btnCabAuthenticate.Location = New System.Drawing.Point(323, 148)
        Me.btnCabAuthenticate.Name = "btnCabAuthenticate"
        Me.btnCabAuthenticate.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.btnCabAuthenticate.Size = New System.Drawing.Size(164, 35)
        Me.btnCabAuthenticate.TabIndex = 76
        Me.btnCabAuthenticate.Text = "Cabinet Setup"
        '
        'optDBCabinet
        '
        Me.optDBCabinet.AutoSize = True
        Me.optDBCabinet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDBCabinet.ForeColor = System.Drawing.Color.White
        Me.optDBCabinet.Location = New System.Drawing.Point(484, 11)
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
        Me.optExcell.Location = New System.Drawing.Point(431, 20)
        Me.optExcell.Name = "optExcell"
        Me.optExcell.Size = New System.Drawing.Size(65, 20)
        Me.optExcell.TabIndex = 74
        Me.optExcell.TabStop = True
        Me.optExcell.Text = "Excell"
        Me.optExcell.UseVisualStyleBackColor = True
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
        Me.optSharePoint.Location = New System.Drawing.Point(462, 29)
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
        Me.btnAccess.Location = New System.Drawing.Point(525, 58)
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
        Me.txtTableName.Enabled = False
        Me.txtTableName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTableName.Location = New System.Drawing.Point(126, 123)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(170, 22)
        Me.txtTableName.TabIndex = 16
        Me.txtTableName.Text = "Documents"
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
        Me.txtIndexAccessDB.Size = New System.Drawing.Size(388, 22)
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
        Me.optDBSQL.Location = New System.Drawing.Point(122, 20)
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
        Me.optDBAccess.Location = New System.Drawing.Point(233, 20)
        Me.optDBAccess.Name = "optDBAccess"
        Me.optDBAccess.Size = New System.Drawing.Size(69, 20)
        Me.optDBAccess.TabIndex = 1
        Me.optDBAccess.TabStop = True
        Me.optDBAccess.Text = "Access"
        Me.optDBAccess.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(22, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(21, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Index Field Profile: "
        '
        'tabBatchRenew
        '
        Me.tabBatchRenew.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabBatchRenew.Controls.Add(Me.grpImgEnhance)
        Me.tabBatchRenew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabBatchRenew.Location = New System.Drawing.Point(4, 32)
        Me.tabBatchRenew.Margin = New System.Windows.Forms.Padding(0)
        Me.tabBatchRenew.Name = "tabBatchRenew"
        Me.tabBatchRenew.Size = New System.Drawing.Size(654, 497)
        Me.tabBatchRenew.TabIndex = 1
        Me.tabBatchRenew.Text = "Cleanup"
        '
        'grpImgEnhance
        '
        Me.grpImgEnhance.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.grpImgEnhance.Controls.Add(Me.grpRotate)
        Me.grpImgEnhance.Controls.Add(Me.GroupBox22)
        Me.grpImgEnhance.Controls.Add(Me.chkAutoRotate)
        Me.grpImgEnhance.Controls.Add(Me.chkInvertText)
        Me.grpImgEnhance.Controls.Add(Me.chkRemLines)
        Me.grpImgEnhance.Controls.Add(Me.grpColor)
        Me.grpImgEnhance.Controls.Add(Me.grpDespeckle)
        Me.grpImgEnhance.Controls.Add(Me.grpThickenThin)
        Me.grpImgEnhance.Controls.Add(Me.chkRemoveHalftones)
        Me.grpImgEnhance.Controls.Add(Me.grpCrop)
        Me.grpImgEnhance.Controls.Add(Me.chkSmoothChars)
        Me.grpImgEnhance.Controls.Add(Me.chkStraightenPage)
        Me.grpImgEnhance.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpImgEnhance.ForeColor = System.Drawing.Color.Orange
        Me.grpImgEnhance.Location = New System.Drawing.Point(3, 3)
        Me.grpImgEnhance.Name = "grpImgEnhance"
        Me.grpImgEnhance.Size = New System.Drawing.Size(648, 396)
        Me.grpImgEnhance.TabIndex = 48
        Me.grpImgEnhance.TabStop = False
        Me.grpImgEnhance.Text = "Image Enhancement"
        '
        'grpRotate
        '
        Me.grpRotate.Controls.Add(Me.rbrotate270)
        Me.grpRotate.Controls.Add(Me.rbrotatenone)
        Me.grpRotate.Controls.Add(Me.rbrotate180)
        Me.grpRotate.Controls.Add(Me.rbrotate90)
        Me.grpRotate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRotate.ForeColor = System.Drawing.Color.Orange
        Me.grpRotate.Location = New System.Drawing.Point(92, 339)
        Me.grpRotate.Name = "grpRotate"
        Me.grpRotate.Size = New System.Drawing.Size(275, 51)
        Me.grpRotate.TabIndex = 58
        Me.grpRotate.TabStop = False
        Me.grpRotate.Text = "Manual Rotation"
        '
        'rbrotate270
        '
        Me.rbrotate270.AutoSize = True
        Me.rbrotate270.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrotate270.ForeColor = System.Drawing.Color.White
        Me.rbrotate270.Location = New System.Drawing.Point(158, 25)
        Me.rbrotate270.Name = "rbrotate270"
        Me.rbrotate270.Size = New System.Drawing.Size(47, 20)
        Me.rbrotate270.TabIndex = 3
        Me.rbrotate270.TabStop = True
        Me.rbrotate270.Text = "270"
        Me.rbrotate270.UseVisualStyleBackColor = True
        '
        'rbrotatenone
        '
        Me.rbrotatenone.AutoSize = True
        Me.rbrotatenone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrotatenone.ForeColor = System.Drawing.Color.White
        Me.rbrotatenone.Location = New System.Drawing.Point(215, 25)
        Me.rbrotatenone.Name = "rbrotatenone"
        Me.rbrotatenone.Size = New System.Drawing.Size(59, 20)
        Me.rbrotatenone.TabIndex = 2
        Me.rbrotatenone.Text = "None"
        Me.rbrotatenone.UseVisualStyleBackColor = True
        '
        'rbrotate180
        '
        Me.rbrotate180.AutoSize = True
        Me.rbrotate180.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrotate180.ForeColor = System.Drawing.Color.White
        Me.rbrotate180.Location = New System.Drawing.Point(89, 25)
        Me.rbrotate180.Name = "rbrotate180"
        Me.rbrotate180.Size = New System.Drawing.Size(47, 20)
        Me.rbrotate180.TabIndex = 1
        Me.rbrotate180.TabStop = True
        Me.rbrotate180.Text = "180"
        Me.rbrotate180.UseVisualStyleBackColor = True
        '
        'rbrotate90
        '
        Me.rbrotate90.AutoSize = True
        Me.rbrotate90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrotate90.ForeColor = System.Drawing.Color.White
        Me.rbrotate90.Location = New System.Drawing.Point(29, 25)
        Me.rbrotate90.Name = "rbrotate90"
        Me.rbrotate90.Size = New System.Drawing.Size(40, 20)
        Me.rbrotate90.TabIndex = 0
        Me.rbrotate90.TabStop = True
        Me.rbrotate90.Text = "90"
        Me.rbrotate90.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox22.Controls.Add(Me.chkBlankPages)
        Me.GroupBox22.Controls.Add(Me.Label16)
        Me.GroupBox22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox22.Location = New System.Drawing.Point(395, 15)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(177, 111)
        Me.GroupBox22.TabIndex = 57
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Blank Page Removal"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(53, 79)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(88, 26)
        Me.NumericUpDown1.TabIndex = 25
        Me.NumericUpDown1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkBlankPages
        '
        Me.chkBlankPages.AutoSize = True
        Me.chkBlankPages.BackColor = System.Drawing.Color.Transparent
        Me.chkBlankPages.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkBlankPages.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkBlankPages.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlankPages.ForeColor = System.Drawing.Color.White
        Me.chkBlankPages.Location = New System.Drawing.Point(19, 29)
        Me.chkBlankPages.Name = "chkBlankPages"
        Me.chkBlankPages.Size = New System.Drawing.Size(45, 20)
        Me.chkBlankPages.TabIndex = 11
        Me.chkBlankPages.Text = "On"
        Me.chkBlankPages.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(36, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "White/Black Ratio"
        '
        'chkAutoRotate
        '
        Me.chkAutoRotate.AutoSize = True
        Me.chkAutoRotate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoRotate.ForeColor = System.Drawing.Color.White
        Me.chkAutoRotate.Location = New System.Drawing.Point(27, 323)
        Me.chkAutoRotate.Name = "chkAutoRotate"
        Me.chkAutoRotate.Size = New System.Drawing.Size(101, 20)
        Me.chkAutoRotate.TabIndex = 53
        Me.chkAutoRotate.Text = "Auto Rotate"
        Me.chkAutoRotate.UseVisualStyleBackColor = True
        '
        'chkInvertText
        '
        Me.chkInvertText.AutoSize = True
        Me.chkInvertText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvertText.ForeColor = System.Drawing.Color.White
        Me.chkInvertText.Location = New System.Drawing.Point(27, 275)
        Me.chkInvertText.Name = "chkInvertText"
        Me.chkInvertText.Size = New System.Drawing.Size(94, 20)
        Me.chkInvertText.TabIndex = 52
        Me.chkInvertText.Text = "Invert Text"
        Me.chkInvertText.UseVisualStyleBackColor = True
        '
        'chkRemLines
        '
        Me.chkRemLines.AutoSize = True
        Me.chkRemLines.BackColor = System.Drawing.Color.Transparent
        Me.chkRemLines.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemLines.ForeColor = System.Drawing.Color.White
        Me.chkRemLines.Location = New System.Drawing.Point(27, 35)
        Me.chkRemLines.Name = "chkRemLines"
        Me.chkRemLines.Size = New System.Drawing.Size(148, 20)
        Me.chkRemLines.TabIndex = 13
        Me.chkRemLines.Text = "Remove Grid Lines"
        Me.chkRemLines.UseVisualStyleBackColor = False
        '
        'grpColor
        '
        Me.grpColor.Controls.Add(Me.chkFormClarify)
        Me.grpColor.Controls.Add(Me.txtSensitivity)
        Me.grpColor.Controls.Add(Me.lblSensitivity)
        Me.grpColor.Controls.Add(Me.txtThreshold)
        Me.grpColor.Controls.Add(Me.lblThreshold)
        Me.grpColor.Controls.Add(Me.chkAdvClarify)
        Me.grpColor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpColor.ForeColor = System.Drawing.Color.Orange
        Me.grpColor.Location = New System.Drawing.Point(395, 143)
        Me.grpColor.Name = "grpColor"
        Me.grpColor.Size = New System.Drawing.Size(183, 173)
        Me.grpColor.TabIndex = 45
        Me.grpColor.TabStop = False
        Me.grpColor.Text = "Color and Grayscale"
        '
        'chkFormClarify
        '
        Me.chkFormClarify.AutoSize = True
        Me.chkFormClarify.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFormClarify.ForeColor = System.Drawing.Color.White
        Me.chkFormClarify.Location = New System.Drawing.Point(30, 41)
        Me.chkFormClarify.Name = "chkFormClarify"
        Me.chkFormClarify.Size = New System.Drawing.Size(127, 20)
        Me.chkFormClarify.TabIndex = 6
        Me.chkFormClarify.Text = "Convert to B&&W"
        Me.chkFormClarify.UseVisualStyleBackColor = True
        '
        'txtSensitivity
        '
        Me.txtSensitivity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSensitivity.Location = New System.Drawing.Point(134, 135)
        Me.txtSensitivity.Name = "txtSensitivity"
        Me.txtSensitivity.Size = New System.Drawing.Size(31, 21)
        Me.txtSensitivity.TabIndex = 5
        Me.txtSensitivity.Visible = False
        '
        'lblSensitivity
        '
        Me.lblSensitivity.AutoSize = True
        Me.lblSensitivity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSensitivity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSensitivity.Location = New System.Drawing.Point(50, 135)
        Me.lblSensitivity.Name = "lblSensitivity"
        Me.lblSensitivity.Size = New System.Drawing.Size(71, 15)
        Me.lblSensitivity.TabIndex = 4
        Me.lblSensitivity.Text = "Sensitivity: "
        Me.lblSensitivity.Visible = False
        '
        'txtThreshold
        '
        Me.txtThreshold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtThreshold.Location = New System.Drawing.Point(134, 110)
        Me.txtThreshold.Name = "txtThreshold"
        Me.txtThreshold.Size = New System.Drawing.Size(31, 21)
        Me.txtThreshold.TabIndex = 3
        Me.txtThreshold.Visible = False
        '
        'lblThreshold
        '
        Me.lblThreshold.AutoSize = True
        Me.lblThreshold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThreshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblThreshold.Location = New System.Drawing.Point(50, 113)
        Me.lblThreshold.Name = "lblThreshold"
        Me.lblThreshold.Size = New System.Drawing.Size(70, 15)
        Me.lblThreshold.TabIndex = 2
        Me.lblThreshold.Text = "Threshold: "
        Me.lblThreshold.Visible = False
        '
        'chkAdvClarify
        '
        Me.chkAdvClarify.AutoSize = True
        Me.chkAdvClarify.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvClarify.ForeColor = System.Drawing.Color.White
        Me.chkAdvClarify.Location = New System.Drawing.Point(30, 80)
        Me.chkAdvClarify.Name = "chkAdvClarify"
        Me.chkAdvClarify.Size = New System.Drawing.Size(135, 20)
        Me.chkAdvClarify.TabIndex = 0
        Me.chkAdvClarify.Text = "Advanced Clarify"
        Me.chkAdvClarify.UseVisualStyleBackColor = True
        Me.chkAdvClarify.Visible = False
        '
        'grpDespeckle
        '
        Me.grpDespeckle.Controls.Add(Me.chkRemoveNoise)
        Me.grpDespeckle.Controls.Add(Me.lblSpeckle1)
        Me.grpDespeckle.Controls.Add(Me.txtSpeckle)
        Me.grpDespeckle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDespeckle.ForeColor = System.Drawing.Color.Orange
        Me.grpDespeckle.Location = New System.Drawing.Point(216, 101)
        Me.grpDespeckle.Name = "grpDespeckle"
        Me.grpDespeckle.Size = New System.Drawing.Size(135, 87)
        Me.grpDespeckle.TabIndex = 47
        Me.grpDespeckle.TabStop = False
        Me.grpDespeckle.Text = "Despeckle"
        '
        'chkRemoveNoise
        '
        Me.chkRemoveNoise.AutoSize = True
        Me.chkRemoveNoise.BackColor = System.Drawing.Color.Transparent
        Me.chkRemoveNoise.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkRemoveNoise.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkRemoveNoise.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveNoise.ForeColor = System.Drawing.Color.White
        Me.chkRemoveNoise.Location = New System.Drawing.Point(19, 29)
        Me.chkRemoveNoise.Name = "chkRemoveNoise"
        Me.chkRemoveNoise.Size = New System.Drawing.Size(45, 20)
        Me.chkRemoveNoise.TabIndex = 11
        Me.chkRemoveNoise.Text = "On"
        Me.chkRemoveNoise.UseVisualStyleBackColor = False
        '
        'lblSpeckle1
        '
        Me.lblSpeckle1.AutoSize = True
        Me.lblSpeckle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeckle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpeckle1.Location = New System.Drawing.Point(36, 55)
        Me.lblSpeckle1.Name = "lblSpeckle1"
        Me.lblSpeckle1.Size = New System.Drawing.Size(36, 16)
        Me.lblSpeckle1.TabIndex = 23
        Me.lblSpeckle1.Text = "Size"
        '
        'txtSpeckle
        '
        Me.txtSpeckle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpeckle.Location = New System.Drawing.Point(76, 54)
        Me.txtSpeckle.Name = "txtSpeckle"
        Me.txtSpeckle.Size = New System.Drawing.Size(29, 21)
        Me.txtSpeckle.TabIndex = 24
        '
        'grpThickenThin
        '
        Me.grpThickenThin.Controls.Add(Me.RadioNoneThickenThin)
        Me.grpThickenThin.Controls.Add(Me.RadioThin)
        Me.grpThickenThin.Controls.Add(Me.radioThicken)
        Me.grpThickenThin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpThickenThin.ForeColor = System.Drawing.Color.Orange
        Me.grpThickenThin.Location = New System.Drawing.Point(216, 201)
        Me.grpThickenThin.Name = "grpThickenThin"
        Me.grpThickenThin.Size = New System.Drawing.Size(135, 122)
        Me.grpThickenThin.TabIndex = 44
        Me.grpThickenThin.TabStop = False
        Me.grpThickenThin.Text = "Thicken or Thin"
        '
        'RadioNoneThickenThin
        '
        Me.RadioNoneThickenThin.AutoSize = True
        Me.RadioNoneThickenThin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioNoneThickenThin.ForeColor = System.Drawing.Color.White
        Me.RadioNoneThickenThin.Location = New System.Drawing.Point(29, 90)
        Me.RadioNoneThickenThin.Name = "RadioNoneThickenThin"
        Me.RadioNoneThickenThin.Size = New System.Drawing.Size(59, 20)
        Me.RadioNoneThickenThin.TabIndex = 2
        Me.RadioNoneThickenThin.Text = "None"
        Me.RadioNoneThickenThin.UseVisualStyleBackColor = True
        '
        'RadioThin
        '
        Me.RadioThin.AutoSize = True
        Me.RadioThin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioThin.ForeColor = System.Drawing.Color.White
        Me.RadioThin.Location = New System.Drawing.Point(29, 60)
        Me.RadioThin.Name = "RadioThin"
        Me.RadioThin.Size = New System.Drawing.Size(54, 20)
        Me.RadioThin.TabIndex = 1
        Me.RadioThin.TabStop = True
        Me.RadioThin.Text = "Thin"
        Me.RadioThin.UseVisualStyleBackColor = True
        '
        'radioThicken
        '
        Me.radioThicken.AutoSize = True
        Me.radioThicken.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioThicken.ForeColor = System.Drawing.Color.White
        Me.radioThicken.Location = New System.Drawing.Point(29, 30)
        Me.radioThicken.Name = "radioThicken"
        Me.radioThicken.Size = New System.Drawing.Size(76, 20)
        Me.radioThicken.TabIndex = 0
        Me.radioThicken.TabStop = True
        Me.radioThicken.Text = "Thicken"
        Me.radioThicken.UseVisualStyleBackColor = True
        '
        'chkRemoveHalftones
        '
        Me.chkRemoveHalftones.AutoSize = True
        Me.chkRemoveHalftones.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemoveHalftones.ForeColor = System.Drawing.Color.White
        Me.chkRemoveHalftones.Location = New System.Drawing.Point(27, 95)
        Me.chkRemoveHalftones.Name = "chkRemoveHalftones"
        Me.chkRemoveHalftones.Size = New System.Drawing.Size(142, 20)
        Me.chkRemoveHalftones.TabIndex = 35
        Me.chkRemoveHalftones.Text = "Remove Halftones"
        Me.chkRemoveHalftones.UseVisualStyleBackColor = True
        '
        'grpCrop
        '
        Me.grpCrop.Controls.Add(Me.chkAutoCrop)
        Me.grpCrop.Controls.Add(Me.txtBorderSize)
        Me.grpCrop.Controls.Add(Me.lblMarginSize1)
        Me.grpCrop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCrop.ForeColor = System.Drawing.Color.Orange
        Me.grpCrop.Location = New System.Drawing.Point(214, 15)
        Me.grpCrop.Name = "grpCrop"
        Me.grpCrop.Size = New System.Drawing.Size(137, 80)
        Me.grpCrop.TabIndex = 46
        Me.grpCrop.TabStop = False
        Me.grpCrop.Text = "Crop"
        '
        'chkAutoCrop
        '
        Me.chkAutoCrop.AutoSize = True
        Me.chkAutoCrop.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoCrop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoCrop.ForeColor = System.Drawing.Color.White
        Me.chkAutoCrop.Location = New System.Drawing.Point(19, 28)
        Me.chkAutoCrop.Name = "chkAutoCrop"
        Me.chkAutoCrop.Size = New System.Drawing.Size(45, 20)
        Me.chkAutoCrop.TabIndex = 17
        Me.chkAutoCrop.Text = "On"
        Me.chkAutoCrop.UseVisualStyleBackColor = False
        '
        'txtBorderSize
        '
        Me.txtBorderSize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBorderSize.Location = New System.Drawing.Point(76, 53)
        Me.txtBorderSize.Name = "txtBorderSize"
        Me.txtBorderSize.Size = New System.Drawing.Size(31, 21)
        Me.txtBorderSize.TabIndex = 30
        '
        'lblMarginSize1
        '
        Me.lblMarginSize1.AutoSize = True
        Me.lblMarginSize1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarginSize1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMarginSize1.Location = New System.Drawing.Point(36, 55)
        Me.lblMarginSize1.Name = "lblMarginSize1"
        Me.lblMarginSize1.Size = New System.Drawing.Size(36, 16)
        Me.lblMarginSize1.TabIndex = 31
        Me.lblMarginSize1.Text = "Size"
        '
        'chkSmoothChars
        '
        Me.chkSmoothChars.AutoSize = True
        Me.chkSmoothChars.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSmoothChars.ForeColor = System.Drawing.Color.White
        Me.chkSmoothChars.Location = New System.Drawing.Point(27, 155)
        Me.chkSmoothChars.Name = "chkSmoothChars"
        Me.chkSmoothChars.Size = New System.Drawing.Size(148, 20)
        Me.chkSmoothChars.TabIndex = 36
        Me.chkSmoothChars.Text = "Smooth Characters"
        Me.chkSmoothChars.UseVisualStyleBackColor = True
        '
        'chkStraightenPage
        '
        Me.chkStraightenPage.AutoSize = True
        Me.chkStraightenPage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStraightenPage.ForeColor = System.Drawing.Color.White
        Me.chkStraightenPage.Location = New System.Drawing.Point(27, 215)
        Me.chkStraightenPage.Name = "chkStraightenPage"
        Me.chkStraightenPage.Size = New System.Drawing.Size(130, 20)
        Me.chkStraightenPage.TabIndex = 37
        Me.chkStraightenPage.Text = "Straighten Page"
        Me.chkStraightenPage.UseVisualStyleBackColor = True
        '
        'tabRouting
        '
        Me.tabRouting.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabRouting.Controls.Add(Me.grpSourceFolder)
        Me.tabRouting.Controls.Add(Me.GroupBox14)
        Me.tabRouting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.tabRouting.Location = New System.Drawing.Point(4, 32)
        Me.tabRouting.Margin = New System.Windows.Forms.Padding(0)
        Me.tabRouting.Name = "tabRouting"
        Me.tabRouting.Size = New System.Drawing.Size(654, 497)
        Me.tabRouting.TabIndex = 4
        Me.tabRouting.Text = "Output"
        '
        'grpSourceFolder
        '
        Me.grpSourceFolder.Controls.Add(Me.chkFolderIndex)
        Me.grpSourceFolder.Controls.Add(Me.btnIndexFolderBrowse)
        Me.grpSourceFolder.Controls.Add(Me.txtIndexFolder)
        Me.grpSourceFolder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSourceFolder.ForeColor = System.Drawing.Color.Orange
        Me.grpSourceFolder.Location = New System.Drawing.Point(3, 399)
        Me.grpSourceFolder.Name = "grpSourceFolder"
        Me.grpSourceFolder.Size = New System.Drawing.Size(603, 89)
        Me.grpSourceFolder.TabIndex = 78
        Me.grpSourceFolder.TabStop = False
        Me.grpSourceFolder.Text = "Process Documents from this  Folder"
        '
        'chkFolderIndex
        '
        Me.chkFolderIndex.AutoSize = True
        Me.chkFolderIndex.BackColor = System.Drawing.Color.Transparent
        Me.chkFolderIndex.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFolderIndex.ForeColor = System.Drawing.Color.White
        Me.chkFolderIndex.Location = New System.Drawing.Point(29, 24)
        Me.chkFolderIndex.Name = "chkFolderIndex"
        Me.chkFolderIndex.Size = New System.Drawing.Size(144, 20)
        Me.chkFolderIndex.TabIndex = 77
        Me.chkFolderIndex.Text = "Use Source Folder"
        Me.chkFolderIndex.UseVisualStyleBackColor = False
        '
        'btnIndexFolderBrowse
        '
        Me.btnIndexFolderBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnIndexFolderBrowse.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.btnIndexFolderBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.btnIndexFolderBrowse.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIndexFolderBrowse.ForeColor = System.Drawing.Color.White
        Me.btnIndexFolderBrowse.Location = New System.Drawing.Point(514, 45)
        Me.btnIndexFolderBrowse.Name = "btnIndexFolderBrowse"
        Me.btnIndexFolderBrowse.Size = New System.Drawing.Size(63, 30)
        Me.btnIndexFolderBrowse.TabIndex = 74
        Me.btnIndexFolderBrowse.Text = "..."
        Me.btnIndexFolderBrowse.UseVisualStyleBackColor = False
        '
        'txtIndexFolder
        '
        Me.txtIndexFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndexFolder.Location = New System.Drawing.Point(29, 51)
        Me.txtIndexFolder.Name = "txtIndexFolder"
        Me.txtIndexFolder.Size = New System.Drawing.Size(472, 22)
        Me.txtIndexFolder.TabIndex = 73
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GroupBox14.Controls.Add(Me.LinkLabel1)
        Me.GroupBox14.Controls.Add(Me.grpFileFormat)
        Me.GroupBox14.Controls.Add(Me.grpFTP)
        Me.GroupBox14.Controls.Add(Me.grpLocation)
        Me.GroupBox14.Controls.Add(Me.lblFileName)
        Me.GroupBox14.Controls.Add(Me.txtBaseName)
        Me.GroupBox14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox14.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(652, 385)
        Me.GroupBox14.TabIndex = 73
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "File Destination"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.LightYellow
        Me.LinkLabel1.Location = New System.Drawing.Point(462, 32)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(139, 16)
        Me.LinkLabel1.TabIndex = 85
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click for Keyword Help"
        '
        'grpFileFormat
        '
        Me.grpFileFormat.Controls.Add(Me.lblFileExt)
        Me.grpFileFormat.Controls.Add(Me.lblMode2)
        Me.grpFileFormat.Controls.Add(Me.btnMode2)
        Me.grpFileFormat.Controls.Add(Me.btnFileExt)
        Me.grpFileFormat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFileFormat.ForeColor = System.Drawing.Color.Orange
        Me.grpFileFormat.Location = New System.Drawing.Point(485, 57)
        Me.grpFileFormat.Name = "grpFileFormat"
        Me.grpFileFormat.Size = New System.Drawing.Size(161, 179)
        Me.grpFileFormat.TabIndex = 84
        Me.grpFileFormat.TabStop = False
        Me.grpFileFormat.Text = "File "
        '
        'lblFileExt
        '
        Me.lblFileExt.AutoSize = True
        Me.lblFileExt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileExt.ForeColor = System.Drawing.Color.White
        Me.lblFileExt.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFileExt.Location = New System.Drawing.Point(26, 67)
        Me.lblFileExt.Name = "lblFileExt"
        Me.lblFileExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileExt.Size = New System.Drawing.Size(93, 16)
        Me.lblFileExt.TabIndex = 91
        Me.lblFileExt.Text = "Save As: PDF"
        Me.lblFileExt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMode2
        '
        Me.lblMode2.AutoSize = True
        Me.lblMode2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode2.ForeColor = System.Drawing.Color.White
        Me.lblMode2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMode2.Location = New System.Drawing.Point(26, 146)
        Me.lblMode2.Name = "lblMode2"
        Me.lblMode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMode2.Size = New System.Drawing.Size(42, 16)
        Me.lblMode2.TabIndex = 90
        Me.lblMode2.Text = "Type:"
        Me.lblMode2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpFTP
        '
        Me.grpFTP.Controls.Add(Me.chkRestServices)
        Me.grpFTP.Controls.Add(Me.Label13)
        Me.grpFTP.Controls.Add(Me.txtFTPSubFolder)
        Me.grpFTP.Controls.Add(Me.chkIsSecureFTP)
        Me.grpFTP.Controls.Add(Me.btnTestFTP)
        Me.grpFTP.Controls.Add(Me.lblpvPassword)
        Me.grpFTP.Controls.Add(Me.txtUploadServerPassword)
        Me.grpFTP.Controls.Add(Me.lblpvUserName)
        Me.grpFTP.Controls.Add(Me.txtUploadServerUserName)
        Me.grpFTP.Controls.Add(Me.lblPVServer)
        Me.grpFTP.Controls.Add(Me.txtUploadServer)
        Me.grpFTP.Controls.Add(Me.chkPosttoHTTP)
        Me.grpFTP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFTP.ForeColor = System.Drawing.Color.Orange
        Me.grpFTP.Location = New System.Drawing.Point(12, 242)
        Me.grpFTP.Name = "grpFTP"
        Me.grpFTP.Size = New System.Drawing.Size(634, 133)
        Me.grpFTP.TabIndex = 74
        Me.grpFTP.TabStop = False
        Me.grpFTP.Text = "Upload to HTTP/FTP/SFTP Site"
        '
        'chkRestServices
        '
        Me.chkRestServices.AutoSize = True
        Me.chkRestServices.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRestServices.ForeColor = System.Drawing.Color.White
        Me.chkRestServices.Location = New System.Drawing.Point(44, 74)
        Me.chkRestServices.Name = "chkRestServices"
        Me.chkRestServices.Size = New System.Drawing.Size(112, 20)
        Me.chkRestServices.TabIndex = 90
        Me.chkRestServices.Text = "Rest Services"
        Me.chkRestServices.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Location = New System.Drawing.Point(250, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(78, 16)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "SubFolder:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFTPSubFolder
        '
        Me.txtFTPSubFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtFTPSubFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
