Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.txtFTPSubFolder.Location = New System.Drawing.Point(339, 53)
        Me.txtFTPSubFolder.Name = "txtFTPSubFolder"
        Me.txtFTPSubFolder.Size = New System.Drawing.Size(164, 22)
        Me.txtFTPSubFolder.TabIndex = 88
        '
        'chkIsSecureFTP
        '
        Me.chkIsSecureFTP.AutoSize = True
        Me.chkIsSecureFTP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsSecureFTP.ForeColor = System.Drawing.Color.White
        Me.chkIsSecureFTP.Location = New System.Drawing.Point(44, 48)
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
        Me.btnTestFTP.Location = New System.Drawing.Point(115, 99)
        Me.btnTestFTP.Name = "btnTestFTP"
        Me.btnTestFTP.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.btnTestFTP.Size = New System.Drawing.Size(51, 25)
        Me.btnTestFTP.TabIndex = 86
        Me.btnTestFTP.Text = "Test"
        '
        'lblpvPassword
        '
        Me.lblpvPassword.AutoSize = True
        Me.lblpvPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpvPassword.ForeColor = System.Drawing.Color.White
        Me.lblpvPassword.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpvPassword.Location = New System.Drawing.Point(389, 79)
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
        Me.txtUploadServerPassword.Location = New System.Drawing.Point(392, 99)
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
        Me.lblpvUserName.Location = New System.Drawing.Point(216, 79)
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
        Me.txtUploadServerUserName.Location = New System.Drawing.Point(219, 99)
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
        Me.lblPVServer.Location = New System.Drawing.Point(176, 28)
        Me.lblPVServer.Name = "lblPVServer"
        Me.lblPVServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPVServer.Size = New System.Drawing.Size(54, 16)
        Me.lblPVServer.TabIndex = 74
        Me.lblPVServer.Text = "Server:"
        Me.lblPVServer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUploadServer
        '
        Me.txtUploadServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtUploadServer.Enabled = False
        Me.txtUploadServer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUploadServer.Location = New System.Drawing.Point(245, 25)
        Me.txtUploadServer.Name = "txtUploadServer"
        Me.txtUploadServer.Size = New System.Drawing.Size(381, 22)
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
        'grpLocation
        '
        Me.grpLocation.Controls.Add(Me.Label1)
        Me.grpLocation.Controls.Add(Me.txtSubFolder)
        Me.grpLocation.Controls.Add(Me.GroupBox3)
        Me.grpLocation.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLocation.ForeColor = System.Drawing.Color.Orange
        Me.grpLocation.Location = New System.Drawing.Point(12, 57)
        Me.grpLocation.Name = "grpLocation"
        Me.grpLocation.Size = New System.Drawing.Size(467, 176)
        Me.grpLocation.TabIndex = 72
        Me.grpLocation.TabStop = False
        Me.grpLocation.Text = "Location"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Create Sub Folder:"
        '
        'txtSubFolder
        '
        Me.txtSubFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubFolder.Location = New System.Drawing.Point(156, 133)
        Me.txtSubFolder.Name = "txtSubFolder"
        Me.txtSubFolder.Size = New System.Drawing.Size(251, 22)
        Me.txtSubFolder.TabIndex = 71
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optFolder)
        Me.GroupBox3.Controls.Add(Me.optUSB)
        Me.GroupBox3.Controls.Add(Me.cmdBrowseLocation)
        Me.GroupBox3.Controls.Add(Me.txtRouteFolder)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(439, 104)
        Me.GroupBox3.TabIndex = 76
        Me.GroupBox3.TabStop = False
        '
        'optFolder
        '
        Me.optFolder.AutoSize = True
        Me.optFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFolder.ForeColor = System.Drawing.Color.White
        Me.optFolder.Location = New System.Drawing.Point(20, 16)
        Me.optFolder.Name = "optFolder"
        Me.optFolder.Size = New System.Drawing.Size(344, 20)
        Me.optFolder.TabIndex = 74
        Me.optFolder.TabStop = True
        Me.optFolder.Text = "Save to a Network Shared Location ( A UNC Path )"
        Me.optFolder.UseVisualStyleBackColor = True
        '
        'optUSB
        '
        Me.optUSB.AutoSize = True
        Me.optUSB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUSB.ForeColor = System.Drawing.Color.White
        Me.optUSB.Location = New System.Drawing.Point(20, 75)
        Me.optUSB.Name = "optUSB"
        Me.optUSB.Size = New System.Drawing.Size(161, 20)
        Me.optUSB.TabIndex = 75
        Me.optUSB.TabStop = True
        Me.optUSB.Text = "Save to a Flash Drive"
        Me.optUSB.UseVisualStyleBackColor = True
        '
        'cmdBrowseLocation
        '
        Me.cmdBrowseLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.cmdBrowseLocation.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdBrowseLocation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdBrowseLocation.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseLocation.ForeColor = System.Drawing.Color.White
        Me.cmdBrowseLocation.Location = New System.Drawing.Point(389, 38)
        Me.cmdBrowseLocation.Name = "cmdBrowseLocation"
        Me.cmdBrowseLocation.Size = New System.Drawing.Size(45, 30)
        Me.cmdBrowseLocation.TabIndex = 68
        Me.cmdBrowseLocation.Text = "..."
        Me.cmdBrowseLocation.UseVisualStyleBackColor = False
        '
        'txtRouteFolder
        '
        Me.txtRouteFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtRouteFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRouteFolder.Location = New System.Drawing.Point(51, 45)
        Me.txtRouteFolder.Name = "txtRouteFolder"
        Me.txtRouteFolder.Size = New System.Drawing.Size(319, 22)
        Me.txtRouteFolder.TabIndex = 67
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFileName.Location = New System.Drawing.Point(39, 32)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(77, 16)
        Me.lblFileName.TabIndex = 71
        Me.lblFileName.Text = "File Name:"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBaseName
        '
        Me.txtBaseName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseName.Location = New System.Drawing.Point(127, 29)
        Me.txtBaseName.Name = "txtBaseName"
        Me.txtBaseName.Size = New System.Drawing.Size(308, 22)
        Me.txtBaseName.TabIndex = 69
        '
        'TabWorkflow
        '
        Me.TabWorkflow.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.TabWorkflow.Controls.Add(Me.GroupBox15)
        Me.TabWorkflow.Location = New System.Drawing.Point(4, 32)
        Me.TabWorkflow.Name = "TabWorkflow"
        Me.TabWorkflow.Size = New System.Drawing.Size(654, 497)
        Me.TabWorkflow.TabIndex = 5
        Me.TabWorkflow.Text = "Workflow"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GroupBox15.Controls.Add(Me.GroupBox4)
        Me.GroupBox15.Controls.Add(Me.GroupBox1)
        Me.GroupBox15.Controls.Add(Me.GroupBox5)
        Me.GroupBox15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox15.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(661, 400)
        Me.GroupBox15.TabIndex = 49
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Workflow"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkFolderIndexing)
        Me.GroupBox4.Controls.Add(Me.chkDesktopSearch)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox4.Location = New System.Drawing.Point(18, 48)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(206, 140)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Document Source"
        '
        'chkFolderIndexing
        '
        Me.chkFolderIndexing.AutoSize = True
        Me.chkFolderIndexing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFolderIndexing.ForeColor = System.Drawing.Color.White
        Me.chkFolderIndexing.Location = New System.Drawing.Point(23, 92)
        Me.chkFolderIndexing.Name = "chkFolderIndexing"
        Me.chkFolderIndexing.Size = New System.Drawing.Size(128, 20)
        Me.chkFolderIndexing.TabIndex = 46
        Me.chkFolderIndexing.Text = "Folder Indexing"
        Me.chkFolderIndexing.UseVisualStyleBackColor = True
        '
        'chkDesktopSearch
        '
        Me.chkDesktopSearch.AutoSize = True
        Me.chkDesktopSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesktopSearch.ForeColor = System.Drawing.Color.White
        Me.chkDesktopSearch.Location = New System.Drawing.Point(22, 45)
        Me.chkDesktopSearch.Name = "chkDesktopSearch"
        Me.chkDesktopSearch.Size = New System.Drawing.Size(174, 20)
        Me.chkDesktopSearch.TabIndex = 43
        Me.chkDesktopSearch.Text = "Enable Desktop Search"
        Me.chkDesktopSearch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSoftKeyboard)
        Me.GroupBox1.Controls.Add(Me.chkSPPageFlow)
        Me.GroupBox1.Controls.Add(Me.chkPreviewBefore)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox1.Location = New System.Drawing.Point(18, 219)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 132)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interfaces"
        '
        'chkSoftKeyboard
        '
        Me.chkSoftKeyboard.AutoSize = True
        Me.chkSoftKeyboard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSoftKeyboard.ForeColor = System.Drawing.Color.White
        Me.chkSoftKeyboard.Location = New System.Drawing.Point(206, 34)
        Me.chkSoftKeyboard.Name = "chkSoftKeyboard"
        Me.chkSoftKeyboard.Size = New System.Drawing.Size(144, 20)
        Me.chkSoftKeyboard.TabIndex = 43
        Me.chkSoftKeyboard.Text = "Use Soft Keyboard"
        Me.chkSoftKeyboard.UseVisualStyleBackColor = True
        '
        'chkSPPageFlow
        '
        Me.chkSPPageFlow.AutoSize = True
        Me.chkSPPageFlow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSPPageFlow.ForeColor = System.Drawing.Color.White
        Me.chkSPPageFlow.Location = New System.Drawing.Point(22, 34)
        Me.chkSPPageFlow.Name = "chkSPPageFlow"
        Me.chkSPPageFlow.Size = New System.Drawing.Size(135, 20)
        Me.chkSPPageFlow.TabIndex = 40
        Me.chkSPPageFlow.Text = "Show Page Flow"
        Me.chkSPPageFlow.UseVisualStyleBackColor = True
        '
        'chkPreviewBefore
        '
        Me.chkPreviewBefore.AutoSize = True
        Me.chkPreviewBefore.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreviewBefore.ForeColor = System.Drawing.Color.White
        Me.chkPreviewBefore.Location = New System.Drawing.Point(22, 74)
        Me.chkPreviewBefore.Name = "chkPreviewBefore"
        Me.chkPreviewBefore.Size = New System.Drawing.Size(183, 20)
        Me.chkPreviewBefore.TabIndex = 42
        Me.chkPreviewBefore.Text = "Show Scanning Preview"
        Me.chkPreviewBefore.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkPreviewAfter)
        Me.GroupBox5.Controls.Add(Me.chkEnableEmail)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Orange
        Me.GroupBox5.Location = New System.Drawing.Point(295, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(242, 129)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "After Processing"
        '
        'chkPreviewAfter
        '
        Me.chkPreviewAfter.AutoSize = True
        Me.chkPreviewAfter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPreviewAfter.ForeColor = System.Drawing.Color.White
        Me.chkPreviewAfter.Location = New System.Drawing.Point(25, 95)
        Me.chkPreviewAfter.Name = "chkPreviewAfter"
        Me.chkPreviewAfter.Size = New System.Drawing.Size(192, 20)
        Me.chkPreviewAfter.TabIndex = 44
        Me.chkPreviewAfter.Text = "Show Preview Processing"
        Me.chkPreviewAfter.UseVisualStyleBackColor = True
        Me.chkPreviewAfter.Visible = False
        '
        'chkEnableEmail
        '
        Me.chkEnableEmail.AutoSize = True
        Me.chkEnableEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableEmail.ForeColor = System.Drawing.Color.White
        Me.chkEnableEmail.Location = New System.Drawing.Point(25, 34)
        Me.chkEnableEmail.Name = "chkEnableEmail"
        Me.chkEnableEmail.Size = New System.Drawing.Size(146, 20)
        Me.chkEnableEmail.TabIndex = 38
        Me.chkEnableEmail.Text = "Enable Email Flow"
        Me.chkEnableEmail.UseVisualStyleBackColor = True
        '
        'TabSettings
        '
        Me.TabSettings.Controls.Add(Me.TabWorkflow)
        Me.TabSettings.Controls.Add(Me.tabRouting)
        Me.TabSettings.Controls.Add(Me.tabBatchRenew)
        Me.TabSettings.Controls.Add(Me.tabFileSplitIndex)
        Me.TabSettings.Controls.Add(Me.tabPDF)
        Me.TabSettings.Controls.Add(Me.tabSplitRename)
        Me.TabSettings.Controls.Add(Me.tabBarcode)
        Me.TabSettings.Controls.Add(Me.TabOCR)
        Me.TabSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabSettings.Location = New System.Drawing.Point(9, 9)
        Me.TabSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.TabSettings.Multiline = True
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Padding = New System.Drawing.Point(7, 7)
        Me.TabSettings.SelectedIndex = 0
        Me.TabSettings.Size = New System.Drawing.Size(662, 533)
        Me.TabSettings.TabIndex = 1
        '
        'btnNewIndexProfile
        '
        Me.btnNewIndexProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewIndexProfile.ForeColor = System.Drawing.Color.White
        Me.btnNewIndexProfile.Location = New System.Drawing.Point(501, 63)
        Me.btnNewIndexProfile.Name = "btnNewIndexProfile"
        Me.btnNewIndexProfile.Size = New System.Drawing.Size(71, 27)
        Me.btnNewIndexProfile.TabIndex = 26
        Me.btnNewIndexProfile.Text = "Manage"
        Me.btnNewIndexProfile.UseVisualStyleBackColor = False
        '
        'picTextBox
        '
        Me.picTextBox.Image = CType(resources.GetObject("picTextBox.Image"), System.Drawing.Image)
        Me.picTextBox.Location = New System.Drawing.Point(16, 548)
        Me.picTextBox.Name = "picTextBox"
        Me.picTextBox.Size = New System.Drawing.Size(59, 33)
        Me.picTextBox.TabIndex = 82
        Me.picTextBox.TabStop = False
        '
        'btnMode2
        '
        Me.btnMode2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMode2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnMode2.Image = CType(resources.GetObject("btnMode2.Image"), System.Drawing.Image)
        Me.btnMode2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnMode2.Location = New System.Drawing.Point(29, 97)
        Me.btnMode2.Name = "btnMode2"
        Me.btnMode2.Size = New System.Drawing.Size(46, 46)
        Me.btnMode2.TabIndex = 5
        '
        'btnFileExt
        '
        Me.btnFileExt.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnFileExt.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnFileExt.Image = CType(resources.GetObject("btnFileExt.Image"), System.Drawing.Image)
        Me.btnFileExt.Location = New System.Drawing.Point(29, 24)
        Me.btnFileExt.Name = "btnFileExt"
        Me.btnFileExt.Size = New System.Drawing.Size(46, 38)
        Me.btnFileExt.TabIndex = 4
        '
        'BtnColor
        '
        Me.BtnColor.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnColor.Image = CType(resources.GetObject("BtnColor.Image"), System.Drawing.Image)
        Me.BtnColor.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnColor.Name = "BtnColor"
        Me.BtnColor.RibbonWordWrap = False
        Me.BtnColor.Text = "Color"
        Me.BtnColor.Tooltip = "Output Format"
        '
        'btnFormat
        '
        Me.btnFormat.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnFormat.Image = CType(resources.GetObject("btnFormat.Image"), System.Drawing.Image)
        Me.btnFormat.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.RibbonWordWrap = False
        Me.btnFormat.Text = "PDF"
        Me.btnFormat.Tooltip = "Output Format"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.Image = CType(resources.GetObject("ButtonItem1.Image"), System.Drawing.Image)
        Me.ButtonItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.RibbonWordWrap = False
        Me.ButtonItem1.Text = "Color"
        Me.ButtonItem1.Tooltip = "Output Format"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem2.Image = CType(resources.GetObject("ButtonItem2.Image"), System.Drawing.Image)
        Me.ButtonItem2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.RibbonWordWrap = False
        Me.ButtonItem2.Text = "PDF"
        Me.ButtonItem2.Tooltip = "Output Format"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.RibbonWordWrap = False
        Me.ButtonItem3.Text = "PDF"
        Me.ButtonItem3.Tooltip = "Output Format"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(681, 598)
        Me.Controls.Add(Me.picTextBox)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.TabSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ImageRamp Profile Editor"
        Me.TabOCR.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.tabBarcode.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.BarcodeMinLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLinear.ResumeLayout(False)
        Me.GroupLinear.PerformLayout()
        Me.tabSplitRename.ResumeLayout(False)
        Me.grpSplitting.ResumeLayout(False)
        Me.grpSplitting.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tabPDF.ResumeLayout(False)
        Me.grpBookmarks.ResumeLayout(False)
        Me.grpBookmarks.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupPDFSecurity.ResumeLayout(False)
        Me.GroupPDFSecurity.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.tabFileSplitIndex.ResumeLayout(False)
        Me.GrpIndex.ResumeLayout(False)
        Me.GrpIndex.PerformLayout()
        Me.grpIndexData.ResumeLayout(False)
        Me.grpIndexData.PerformLayout()
        Me.grpXMLCSV.ResumeLayout(False)
        Me.grpXMLCSV.PerformLayout()
        Me.grpTargetDB.ResumeLayout(False)
        Me.grpTargetDB.PerformLayout()
        Me.tabBatchRenew.ResumeLayout(False)
        Me.grpImgEnhance.ResumeLayout(False)
        Me.grpImgEnhance.PerformLayout()
        Me.grpRotate.ResumeLayout(False)
        Me.grpRotate.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpColor.ResumeLayout(False)
        Me.grpColor.PerformLayout()
        Me.grpDespeckle.ResumeLayout(False)
        Me.grpDespeckle.PerformLayout()
        Me.grpThickenThin.ResumeLayout(False)
        Me.grpThickenThin.PerformLayout()
        Me.grpCrop.ResumeLayout(False)
        Me.grpCrop.PerformLayout()
        Me.tabRouting.ResumeLayout(False)
        Me.grpSourceFolder.ResumeLayout(False)
        Me.grpSourceFolder.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.grpFileFormat.ResumeLayout(False)
        Me.grpFileFormat.PerformLayout()
        Me.grpFTP.ResumeLayout(False)
        Me.grpFTP.PerformLayout()
        Me.grpLocation.ResumeLayout(False)
        Me.grpLocation.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabWorkflow.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabSettings.ResumeLayout(False)
        CType(Me.picTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
