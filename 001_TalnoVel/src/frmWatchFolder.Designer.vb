<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWatchFolder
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWatchFolder))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.TimerWatch = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog3 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdBrowseOut1 = New System.Windows.Forms.Button()
        Me.cmdBrowseFolder1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFolder1 = New System.Windows.Forms.TextBox()
        Me.txtBackup1 = New System.Windows.Forms.TextBox()
        Me.optProfile = New System.Windows.Forms.ComboBox()
        Me.txtOut1 = New System.Windows.Forms.TextBox()
        Me.cmdSaveApply = New System.Windows.Forms.Button()
        Me.cmdView1 = New System.Windows.Forms.Button()
        Me.cmdBackup1 = New System.Windows.Forms.Button()
        Me.cmdStopProcess = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.picWatching = New System.Windows.Forms.PictureBox()
        Me.picStopped = New System.Windows.Forms.PictureBox()
        Me.GdViewer1 = New GdPicture11.GdViewer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PBarPage = New System.Windows.Forms.ProgressBar()
        Me.lblPage = New System.Windows.Forms.Label()
        CType(Me.picWatching, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStopped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTitle.Location = New System.Drawing.Point(216, 139)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(133, 19)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "Service Settings"
        '
        'TimerWatch
        '
        Me.TimerWatch.Interval = 10000
        '
        'cmdBrowseOut1
        '
        Me.cmdBrowseOut1.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowseOut1.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdBrowseOut1.FlatAppearance.BorderSize = 0
        Me.cmdBrowseOut1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdBrowseOut1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowseOut1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseOut1.ForeColor = System.Drawing.Color.White
        Me.cmdBrowseOut1.Image = CType(resources.GetObject("cmdBrowseOut1.Image"), System.Drawing.Image)
        Me.cmdBrowseOut1.Location = New System.Drawing.Point(376, 368)
        Me.cmdBrowseOut1.Name = "cmdBrowseOut1"
        Me.cmdBrowseOut1.Size = New System.Drawing.Size(44, 24)
        Me.cmdBrowseOut1.TabIndex = 21
        Me.cmdBrowseOut1.Tag = "1"
        Me.cmdBrowseOut1.UseVisualStyleBackColor = False
        '
        'cmdBrowseFolder1
        '
        Me.cmdBrowseFolder1.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowseFolder1.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdBrowseFolder1.FlatAppearance.BorderSize = 0
        Me.cmdBrowseFolder1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdBrowseFolder1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowseFolder1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseFolder1.ForeColor = System.Drawing.Color.White
        Me.cmdBrowseFolder1.Image = CType(resources.GetObject("cmdBrowseFolder1.Image"), System.Drawing.Image)
        Me.cmdBrowseFolder1.Location = New System.Drawing.Point(376, 316)
        Me.cmdBrowseFolder1.Name = "cmdBrowseFolder1"
        Me.cmdBrowseFolder1.Size = New System.Drawing.Size(43, 28)
        Me.cmdBrowseFolder1.TabIndex = 19
        Me.cmdBrowseFolder1.Tag = "1"
        Me.cmdBrowseFolder1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label4.Location = New System.Drawing.Point(10, 395)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Backup Folder:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(10, 348)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Destination Folder:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(82, 236)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Profile:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(13, 299)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Folder To Watch:"
        '
        'txtFolder1
        '
        Me.txtFolder1.Enabled = False
        Me.txtFolder1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolder1.Location = New System.Drawing.Point(14, 320)
        Me.txtFolder1.Name = "txtFolder1"
        Me.txtFolder1.Size = New System.Drawing.Size(359, 21)
        Me.txtFolder1.TabIndex = 11
        Me.txtFolder1.Tag = "1"
        '
        'txtBackup1
        '
        Me.txtBackup1.Enabled = False
        Me.txtBackup1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackup1.Location = New System.Drawing.Point(13, 416)
        Me.txtBackup1.Name = "txtBackup1"
        Me.txtBackup1.Size = New System.Drawing.Size(360, 21)
        Me.txtBackup1.TabIndex = 14
        Me.txtBackup1.Tag = "1"
        '
        'optProfile
        '
        Me.optProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.optProfile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProfile.FormattingEnabled = True
        Me.optProfile.Location = New System.Drawing.Point(103, 257)
        Me.optProfile.Name = "optProfile"
        Me.optProfile.Size = New System.Drawing.Size(172, 23)
        Me.optProfile.TabIndex = 12
        Me.optProfile.Tag = "1"
        '
        'txtOut1
        '
        Me.txtOut1.Enabled = False
        Me.txtOut1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOut1.Location = New System.Drawing.Point(13, 368)
        Me.txtOut1.Name = "txtOut1"
        Me.txtOut1.Size = New System.Drawing.Size(360, 21)
        Me.txtOut1.TabIndex = 13
        Me.txtOut1.Tag = "1"
        '
        'cmdSaveApply
        '
        Me.cmdSaveApply.BackColor = System.Drawing.Color.LightBlue
        Me.cmdSaveApply.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdSaveApply.FlatAppearance.BorderSize = 0
        Me.cmdSaveApply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdSaveApply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveApply.ForeColor = System.Drawing.Color.Black
        Me.cmdSaveApply.Location = New System.Drawing.Point(115, 172)
        Me.cmdSaveApply.Name = "cmdSaveApply"
        Me.cmdSaveApply.Size = New System.Drawing.Size(172, 50)
        Me.cmdSaveApply.TabIndex = 22
        Me.cmdSaveApply.Text = "Save Folder Watch Settings"
        Me.cmdSaveApply.UseVisualStyleBackColor = False
        '
        'cmdBackup1
        '
        Me.cmdBackup1.BackColor = System.Drawing.Color.Transparent
        Me.cmdBackup1.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdBackup1.FlatAppearance.BorderSize = 0
        Me.cmdBackup1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.cmdBackup1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBackup1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackup1.ForeColor = System.Drawing.Color.White
        Me.cmdBackup1.Image = CType(resources.GetObject("cmdBackup1.Image"), System.Drawing.Image)
        Me.cmdBackup1.Location = New System.Drawing.Point(377, 412)
        Me.cmdBackup1.Name = "cmdBackup1"
        Me.cmdBackup1.Size = New System.Drawing.Size(44, 24)
        Me.cmdBackup1.TabIndex = 23
        Me.cmdBackup1.Tag = "1"
        Me.cmdBackup1.UseVisualStyleBackColor = False
        '
        'cmdStopProcess
        '
        Me.cmdStopProcess.BackColor = System.Drawing.Color.LightGray
        Me.cmdStopProcess.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdStopProcess.FlatAppearance.BorderSize = 0
        Me.cmdStopProcess.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdStopProcess.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStopProcess.ForeColor = System.Drawing.Color.Black
        Me.cmdStopProcess.Location = New System.Drawing.Point(308, 236)
        Me.cmdStopProcess.Name = "cmdStopProcess"
        Me.cmdStopProcess.Size = New System.Drawing.Size(100, 50)
        Me.cmdStopProcess.TabIndex = 33
        Me.cmdStopProcess.Text = "Stop "
        Me.cmdStopProcess.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.Green
        Me.cmdStart.FlatAppearance.BorderColor = System.Drawing.Color.Goldenrod
        Me.cmdStart.FlatAppearance.BorderSize = 0
        Me.cmdStart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.ForeColor = System.Drawing.Color.Black
        Me.cmdStart.Location = New System.Drawing.Point(308, 172)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(100, 50)
        Me.cmdStart.TabIndex = 32
        Me.cmdStart.Text = "Start "
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFile.Location = New System.Drawing.Point(284, 476)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(40, 18)
        Me.lblFile.TabIndex = 34
        Me.lblFile.Text = "(file)"
        '
        'picWatching
        '
        Me.picWatching.BackColor = System.Drawing.Color.Transparent
        Me.picWatching.Image = CType(resources.GetObject("picWatching.Image"), System.Drawing.Image)
        Me.picWatching.Location = New System.Drawing.Point(417, 36)
        Me.picWatching.Name = "picWatching"
        Me.picWatching.Size = New System.Drawing.Size(49, 52)
        Me.picWatching.TabIndex = 35
        Me.picWatching.TabStop = False
        Me.picWatching.Visible = False
        '
        'picStopped
        '
        Me.picStopped.BackColor = System.Drawing.Color.Transparent
        Me.picStopped.Image = CType(resources.GetObject("picStopped.Image"), System.Drawing.Image)
        Me.picStopped.Location = New System.Drawing.Point(412, 42)
        Me.picStopped.Name = "picStopped"
        Me.picStopped.Size = New System.Drawing.Size(49, 52)
        Me.picStopped.TabIndex = 36
        Me.picStopped.TabStop = False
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
        Me.GdViewer1.BackColor = System.Drawing.Color.LightGray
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
        Me.GdViewer1.Location = New System.Drawing.Point(412, 172)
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
        Me.GdViewer1.Size = New System.Drawing.Size(251, 298)
        Me.GdViewer1.TabIndex = 88
        Me.GdViewer1.Zoom = 0.001R
        Me.GdViewer1.ZoomCenterAtMousePosition = False
        Me.GdViewer1.ZoomMode = CType(2, GdPicture11.ViewerZoomMode)
        Me.GdViewer1.ZoomStep = 25
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(467, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 118)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 89
        Me.PictureBox1.TabStop = False
        '
        'PBarPage
        '
        Me.PBarPage.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PBarPage.ForeColor = System.Drawing.Color.ForestGreen
        Me.PBarPage.Location = New System.Drawing.Point(16, 449)
        Me.PBarPage.Name = "PBarPage"
        Me.PBarPage.Size = New System.Drawing.Size(185, 21)
        Me.PBarPage.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBarPage.TabIndex = 94
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.BackColor = System.Drawing.Color.Transparent
        Me.lblPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPage.Location = New System.Drawing.Point(217, 452)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(40, 15)
        Me.lblPage.TabIndex = 93
        Me.lblPage.Text = "Page"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmWatchFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(671, 498)
        Me.Controls.Add(Me.PBarPage)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.GdViewer1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picStopped)
        Me.Controls.Add(Me.picWatching)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.cmdStopProcess)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdBackup1)
        Me.Controls.Add(Me.cmdSaveApply)
        Me.Controls.Add(Me.cmdBrowseOut1)
        Me.Controls.Add(Me.cmdBrowseFolder1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFolder1)
        Me.Controls.Add(Me.txtBackup1)
        Me.Controls.Add(Me.optProfile)
        '
        'cmdView1
        '
        Me.cmdView1.Location = New System.Drawing.Point(185, 287)
        Me.cmdView1.Name = "cmdView1"
        Me.cmdView1.Size = New System.Drawing.Size(90, 27)
        Me.cmdView1.Tag = "1"
        Me.cmdView1.Text = "Edit Profile"
        Me.Controls.Add(Me.cmdView1)
        Me.Controls.Add(Me.txtOut1)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWatchFolder"
        Me.Tag = "1"
        Me.Text = "Watch Folders"
        CType(Me.picWatching, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStopped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents TimerWatch As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog3 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdBrowseOut1 As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseFolder1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFolder1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBackup1 As System.Windows.Forms.TextBox
    Friend WithEvents optProfile As System.Windows.Forms.ComboBox
    Friend WithEvents cmdView1 As System.Windows.Forms.Button
    Friend WithEvents txtOut1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveApply As System.Windows.Forms.Button
    Friend WithEvents cmdBackup1 As System.Windows.Forms.Button
    Friend WithEvents cmdStopProcess As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents picWatching As System.Windows.Forms.PictureBox
    Friend WithEvents picStopped As System.Windows.Forms.PictureBox
    Friend WithEvents GdViewer1 As GdPicture11.GdViewer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBarPage As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPage As System.Windows.Forms.Label
End Class
