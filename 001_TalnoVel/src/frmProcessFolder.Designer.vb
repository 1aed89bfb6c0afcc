<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessFolder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessFolder))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdStart = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblProcessFile = New System.Windows.Forms.Label
        Me.lblProcessFileTitle = New System.Windows.Forms.Label
        Me.Process1 = New System.Diagnostics.Process
        Me.cmdStopProcess = New System.Windows.Forms.Button
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog
        Me.lblFolder = New System.Windows.Forms.Label
        Me.pbarFolder = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSourceFolder = New System.Windows.Forms.TextBox
        Me.cmdViewEdit = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDest = New System.Windows.Forms.TextBox
        Me.cmdDest = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.combProfile = New System.Windows.Forms.ComboBox
        Me.lblPage = New System.Windows.Forms.Label
        Me.comdSource = New System.Windows.Forms.Button
        Me.PBarPage = New System.Windows.Forms.ProgressBar
        Me.btnOpenDest = New System.Windows.Forms.Button
        Me.GdViewer1 = New GdPicture11.GdViewer
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnViewLog = New System.Windows.Forms.Button
        Me.pbarOCR = New System.Windows.Forms.ProgressBar
        Me.TimerOCR = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Batch Process a Folder"
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.Green
        Me.cmdStart.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdStart.FlatAppearance.BorderSize = 0
        Me.cmdStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.Color.Black
        Me.cmdStart.Location = New System.Drawing.Point(305, 196)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(81, 40)
        Me.cmdStart.TabIndex = 7
        Me.cmdStart.Text = "Start "
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'lblProcessFile
        '
        Me.lblProcessFile.BackColor = System.Drawing.Color.Transparent
        Me.lblProcessFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessFile.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblProcessFile.Location = New System.Drawing.Point(28, 306)
        Me.lblProcessFile.Name = "lblProcessFile"
        Me.lblProcessFile.Size = New System.Drawing.Size(358, 18)
        Me.lblProcessFile.TabIndex = 7
        Me.lblProcessFile.Text = "Process File Path"
        '
        'lblProcessFileTitle
        '
        Me.lblProcessFileTitle.AutoSize = True
        Me.lblProcessFileTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblProcessFileTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessFileTitle.ForeColor = System.Drawing.Color.White
        Me.lblProcessFileTitle.Location = New System.Drawing.Point(55, 324)
        Me.lblProcessFileTitle.Name = "lblProcessFileTitle"
        Me.lblProcessFileTitle.Size = New System.Drawing.Size(64, 15)
        Me.lblProcessFileTitle.TabIndex = 14
        Me.lblProcessFileTitle.Text = "File Name"
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        '
        'cmdStopProcess
        '
        Me.cmdStopProcess.BackColor = System.Drawing.Color.LightGray
        Me.cmdStopProcess.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdStopProcess.FlatAppearance.BorderSize = 0
        Me.cmdStopProcess.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdStopProcess.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStopProcess.ForeColor = System.Drawing.Color.Black
        Me.cmdStopProcess.Location = New System.Drawing.Point(305, 250)
        Me.cmdStopProcess.Name = "cmdStopProcess"
        Me.cmdStopProcess.Size = New System.Drawing.Size(81, 40)
        Me.cmdStopProcess.TabIndex = 28
        Me.cmdStopProcess.Text = "Stop "
        Me.cmdStopProcess.UseVisualStyleBackColor = False
        '
        'lblFolder
        '
        Me.lblFolder.AutoSize = True
        Me.lblFolder.BackColor = System.Drawing.Color.Transparent
        Me.lblFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolder.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFolder.Location = New System.Drawing.Point(78, 251)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(109, 15)
        Me.lblFolder.TabIndex = 34
        Me.lblFolder.Text = "Folder Progress"
        '
        'pbarFolder
        '
        Me.pbarFolder.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pbarFolder.ForeColor = System.Drawing.Color.SteelBlue
        Me.pbarFolder.Location = New System.Drawing.Point(81, 270)
        Me.pbarFolder.Name = "pbarFolder"
        Me.pbarFolder.Size = New System.Drawing.Size(185, 21)
        Me.pbarFolder.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbarFolder.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(13, 339)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Source Folder:"
        '
        'txtSourceFolder
        '
        Me.txtSourceFolder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceFolder.Location = New System.Drawing.Point(28, 359)
        Me.txtSourceFolder.Name = "txtSourceFolder"
        Me.txtSourceFolder.Size = New System.Drawing.Size(358, 21)
        Me.txtSourceFolder.TabIndex = 38
        '
        'cmdViewEdit
        '
        Me.cmdViewEdit.BackColor = System.Drawing.Color.Transparent
        Me.cmdViewEdit.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdViewEdit.FlatAppearance.BorderSize = 0
        Me.cmdViewEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdViewEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewEdit.ForeColor = System.Drawing.Color.White
        Me.cmdViewEdit.Image = CType(resources.GetObject("cmdViewEdit.Image"), System.Drawing.Image)
        Me.cmdViewEdit.Location = New System.Drawing.Point(346, 139)
        Me.cmdViewEdit.Name = "cmdViewEdit"
        Me.cmdViewEdit.Size = New System.Drawing.Size(40, 35)
        Me.cmdViewEdit.TabIndex = 45
        Me.cmdViewEdit.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(13, 386)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 15)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Destination Folder:"
        '
        'txtDest
        '
        Me.txtDest.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest.Location = New System.Drawing.Point(28, 406)
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(358, 21)
        Me.txtDest.TabIndex = 41
        '
        'cmdDest
        '
        Me.cmdDest.BackColor = System.Drawing.Color.Transparent
        Me.cmdDest.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdDest.FlatAppearance.BorderSize = 0
        Me.cmdDest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdDest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDest.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDest.ForeColor = System.Drawing.Color.White
        Me.cmdDest.Image = CType(resources.GetObject("cmdDest.Image"), System.Drawing.Image)
        Me.cmdDest.Location = New System.Drawing.Point(457, 3)
        Me.cmdDest.Name = "cmdDest"
        Me.cmdDest.Size = New System.Drawing.Size(50, 37)
        Me.cmdDest.TabIndex = 42
        Me.cmdDest.UseVisualStyleBackColor = False
        Me.cmdDest.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(253, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Profile:"
        '
        'combProfile
        '
        Me.combProfile.BackColor = System.Drawing.Color.White
        Me.combProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combProfile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combProfile.ForeColor = System.Drawing.Color.Navy
        Me.combProfile.FormattingEnabled = True
        Me.combProfile.Items.AddRange(New Object() {"<Default>"})
        Me.combProfile.Location = New System.Drawing.Point(139, 146)
        Me.combProfile.Name = "combProfile"
        Me.combProfile.Size = New System.Drawing.Size(167, 23)
        Me.combProfile.TabIndex = 44
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.BackColor = System.Drawing.Color.Transparent
        Me.lblPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPage.Location = New System.Drawing.Point(102, 177)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(40, 15)
        Me.lblPage.TabIndex = 47
        Me.lblPage.Text = "Page"
        '
        'comdSource
        '
        Me.comdSource.BackColor = System.Drawing.Color.Transparent
        Me.comdSource.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.comdSource.FlatAppearance.BorderSize = 0
        Me.comdSource.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.comdSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comdSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comdSource.ForeColor = System.Drawing.Color.White
        Me.comdSource.Image = CType(resources.GetObject("comdSource.Image"), System.Drawing.Image)
        Me.comdSource.Location = New System.Drawing.Point(411, 9)
        Me.comdSource.Name = "comdSource"
        Me.comdSource.Size = New System.Drawing.Size(50, 24)
        Me.comdSource.TabIndex = 39
        Me.comdSource.UseVisualStyleBackColor = False
        Me.comdSource.Visible = False
        '
        'PBarPage
        '
        Me.PBarPage.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PBarPage.ForeColor = System.Drawing.Color.ForestGreen
        Me.PBarPage.Location = New System.Drawing.Point(92, 196)
        Me.PBarPage.Name = "PBarPage"
        Me.PBarPage.Size = New System.Drawing.Size(185, 21)
        Me.PBarPage.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBarPage.TabIndex = 85
        '
        'btnOpenDest
        '
        Me.btnOpenDest.BackColor = System.Drawing.Color.LightBlue
        Me.btnOpenDest.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.btnOpenDest.FlatAppearance.BorderSize = 0
        Me.btnOpenDest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.btnOpenDest.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenDest.ForeColor = System.Drawing.Color.Black
        Me.btnOpenDest.Location = New System.Drawing.Point(244, 436)
        Me.btnOpenDest.Name = "btnOpenDest"
        Me.btnOpenDest.Size = New System.Drawing.Size(117, 42)
        Me.btnOpenDest.TabIndex = 86
        Me.btnOpenDest.Text = "Open Destination Folder"
        Me.btnOpenDest.UseVisualStyleBackColor = False
        '
        'GdViewer1
        '
        Me.GdViewer1.AllowDrop = True
        Me.GdViewer1.AllowDropFile = False
        Me.GdViewer1.AnimateGIF = False
        Me.GdViewer1.AnnotationDropShadow = False
        Me.GdViewer1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.GdViewer1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.GdViewer1.AutoSize = True
        Me.GdViewer1.BackColor = System.Drawing.Color.Gray
        Me.GdViewer1.BackgroundImage = Nothing
        Me.GdViewer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GdViewer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GdViewer1.ContinuousViewMode = False
        Me.GdViewer1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GdViewer1.DisplayQuality = CType(4, GdPicture11.DisplayQuality)
        Me.GdViewer1.DisplayQualityAuto = False
        Me.GdViewer1.DocumentAlignment = CType(6, GdPicture11.ViewerDocumentAlignment)
        Me.GdViewer1.DocumentPosition = CType(2, GdPicture11.ViewerDocumentPosition)
        Me.GdViewer1.EnabledProgressBar = True
        Me.GdViewer1.EnableICM = False
        Me.GdViewer1.EnableMenu = False
        Me.GdViewer1.EnableMouseWheel = True
        Me.GdViewer1.ForceScrollBars = False
        Me.GdViewer1.ForceTemporaryModeForImage = False
        Me.GdViewer1.ForceTemporaryModeForPDF = False
        Me.GdViewer1.ForeColor = System.Drawing.Color.Black
        Me.GdViewer1.Gamma = 1.0!
        Me.GdViewer1.HQAnnotationRendering = True
        Me.GdViewer1.IgnoreDocumentResolution = False
        Me.GdViewer1.KeepDocumentPosition = False
        Me.GdViewer1.Location = New System.Drawing.Point(392, 108)
        Me.GdViewer1.LockViewer = False
        Me.GdViewer1.MagnifierHeight = 90
        Me.GdViewer1.MagnifierWidth = 160
        Me.GdViewer1.MagnifierZoomX = 2.0!
        Me.GdViewer1.MagnifierZoomY = 2.0!
        Me.GdViewer1.MouseButtonForMouseMode = CType(1, GdPicture11.MouseButton)
        Me.GdViewer1.MouseMode = CType(2, GdPicture11.ViewerMouseMode)
        Me.GdViewer1.MouseWheelMode = CType(0, GdPicture11.ViewerMouseWheelMode)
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
        Me.GdViewer1.ScrollBars = False
        Me.GdViewer1.ScrollLargeChange = CType(50, Short)
        Me.GdViewer1.ScrollSmallChange = CType(1, Short)
        Me.GdViewer1.SilentMode = False
        Me.GdViewer1.Size = New System.Drawing.Size(285, 361)
        Me.GdViewer1.TabIndex = 84
        Me.GdViewer1.Zoom = 0.001
        Me.GdViewer1.ZoomCenterAtMousePosition = False
        Me.GdViewer1.ZoomMode = CType(2, GdPicture11.ViewerZoomMode)
        Me.GdViewer1.ZoomStep = 25
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(502, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(164, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 87
        Me.PictureBox1.TabStop = False
        '
        'btnViewLog
        '
        Me.btnViewLog.BackColor = System.Drawing.Color.LightBlue
        Me.btnViewLog.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.btnViewLog.FlatAppearance.BorderSize = 0
        Me.btnViewLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.btnViewLog.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewLog.ForeColor = System.Drawing.Color.Black
        Me.btnViewLog.Location = New System.Drawing.Point(48, 436)
        Me.btnViewLog.Name = "btnViewLog"
        Me.btnViewLog.Size = New System.Drawing.Size(94, 42)
        Me.btnViewLog.TabIndex = 88
        Me.btnViewLog.Text = "View Daily Log File"
        Me.btnViewLog.UseVisualStyleBackColor = False
        '
        'pbarOCR
        '
        Me.pbarOCR.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.pbarOCR.ForeColor = System.Drawing.Color.ForestGreen
        Me.pbarOCR.Location = New System.Drawing.Point(139, 223)
        Me.pbarOCR.Name = "pbarOCR"
        Me.pbarOCR.Size = New System.Drawing.Size(138, 21)
        Me.pbarOCR.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbarOCR.TabIndex = 90
        Me.pbarOCR.Visible = False
        '
        'TimerOCR
        '
        '
        'frmProcessFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GrayText
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(683, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbarOCR)
        Me.Controls.Add(Me.btnViewLog)
        '
        'cmdSave
        '
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdSave.Location = New System.Drawing.Point(28, 95)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(95, 28)
        Me.cmdSave.Text = "Save Profile"
        Me.Controls.Add(Me.cmdSave)
        '
        'cmdSaveAs
        '
        Me.cmdSaveAs = New System.Windows.Forms.Button()
        Me.cmdSaveAs.Location = New System.Drawing.Point(128, 95)
        Me.cmdSaveAs.Name = "cmdSaveAs"
        Me.cmdSaveAs.Size = New System.Drawing.Size(95, 28)
        Me.cmdSaveAs.Text = "Save As"
        Me.Controls.Add(Me.cmdSaveAs)
        '
        'cmdDeleteProfile
        '
        Me.cmdDeleteProfile = New System.Windows.Forms.Button()
        Me.cmdDeleteProfile.Location = New System.Drawing.Point(228, 95)
        Me.cmdDeleteProfile.Name = "cmdDeleteProfile"
        Me.cmdDeleteProfile.Size = New System.Drawing.Size(95, 28)
        Me.cmdDeleteProfile.Text = "Delete Profile"
        Me.Controls.Add(Me.cmdDeleteProfile)
        Me.Controls.Add(Me.btnOpenDest)
        Me.Controls.Add(Me.PBarPage)
        Me.Controls.Add(Me.GdViewer1)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSourceFolder)
        Me.Controls.Add(Me.cmdViewEdit)
        Me.Controls.Add(Me.comdSource)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDest)
        Me.Controls.Add(Me.cmdDest)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.combProfile)
        Me.Controls.Add(Me.lblFolder)
        Me.Controls.Add(Me.pbarFolder)
        Me.Controls.Add(Me.cmdStopProcess)
        Me.Controls.Add(Me.lblProcessFileTitle)
        Me.Controls.Add(Me.lblProcessFile)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmProcessFolder"
        Me.Text = "Process Folder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblProcessFile As System.Windows.Forms.Label
    Friend WithEvents lblProcessFileTitle As System.Windows.Forms.Label
    Friend WithEvents Process1 As System.Diagnostics.Process
    Friend WithEvents cmdStopProcess As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSourceFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdViewEdit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents cmdDest As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents combProfile As System.Windows.Forms.ComboBox
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents pbarFolder As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents comdSource As System.Windows.Forms.Button
    Friend WithEvents PBarPage As System.Windows.Forms.ProgressBar
    Friend WithEvents btnOpenDest As System.Windows.Forms.Button
    Friend WithEvents GdViewer1 As GdPicture11.GdViewer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnViewLog As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdSaveAs As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteProfile As System.Windows.Forms.Button
    Friend WithEvents pbarOCR As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerOCR As System.Windows.Forms.Timer
End Class
