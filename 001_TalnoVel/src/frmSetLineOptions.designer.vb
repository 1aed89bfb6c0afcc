<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetLineOptions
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
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtLPLineThickness = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.HVLineMode = New System.Windows.Forms.RadioButton
        Me.VerLineMode = New System.Windows.Forms.RadioButton
        Me.HorLineMode = New System.Windows.Forms.RadioButton
        Me.txtLpInterception = New System.Windows.Forms.TextBox
        Me.txtLpMaxGap = New System.Windows.Forms.TextBox
        Me.txtLpMinLength = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.txtLPLineThickness)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.GroupBox6)
        Me.GroupBox8.Controls.Add(Me.txtLpInterception)
        Me.GroupBox8.Controls.Add(Me.txtLpMaxGap)
        Me.GroupBox8.Controls.Add(Me.txtLpMinLength)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox8.Location = New System.Drawing.Point(36, 14)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(248, 254)
        Me.GroupBox8.TabIndex = 21
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Grid Line Remove Settings"
        '
        'txtLPLineThickness
        '
        Me.txtLPLineThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPLineThickness.Location = New System.Drawing.Point(134, 109)
        Me.txtLPLineThickness.Name = "txtLPLineThickness"
        Me.txtLPLineThickness.Size = New System.Drawing.Size(42, 20)
        Me.txtLPLineThickness.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(14, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 15)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Max Line Thickness"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.HVLineMode)
        Me.GroupBox6.Controls.Add(Me.VerLineMode)
        Me.GroupBox6.Controls.Add(Me.HorLineMode)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(17, 142)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(186, 103)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Line Removal Directions"
        '
        'HVLineMode
        '
        Me.HVLineMode.AutoSize = True
        Me.HVLineMode.Checked = True
        Me.HVLineMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HVLineMode.ForeColor = System.Drawing.Color.Black
        Me.HVLineMode.Location = New System.Drawing.Point(13, 70)
        Me.HVLineMode.Name = "HVLineMode"
        Me.HVLineMode.Size = New System.Drawing.Size(148, 19)
        Me.HVLineMode.TabIndex = 2
        Me.HVLineMode.TabStop = True
        Me.HVLineMode.Text = "Horizontal and Vertical"
        Me.HVLineMode.UseVisualStyleBackColor = True
        '
        'VerLineMode
        '
        Me.VerLineMode.AutoSize = True
        Me.VerLineMode.Enabled = False
        Me.VerLineMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerLineMode.ForeColor = System.Drawing.Color.Black
        Me.VerLineMode.Location = New System.Drawing.Point(13, 48)
        Me.VerLineMode.Name = "VerLineMode"
        Me.VerLineMode.Size = New System.Drawing.Size(65, 19)
        Me.VerLineMode.TabIndex = 1
        Me.VerLineMode.Text = "Vertical"
        Me.VerLineMode.UseVisualStyleBackColor = True
        '
        'HorLineMode
        '
        Me.HorLineMode.AutoSize = True
        Me.HorLineMode.Enabled = False
        Me.HorLineMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HorLineMode.ForeColor = System.Drawing.Color.Black
        Me.HorLineMode.Location = New System.Drawing.Point(13, 23)
        Me.HorLineMode.Name = "HorLineMode"
        Me.HorLineMode.Size = New System.Drawing.Size(81, 19)
        Me.HorLineMode.TabIndex = 0
        Me.HorLineMode.Text = "Horizontal"
        Me.HorLineMode.UseVisualStyleBackColor = True
        '
        'txtLpInterception
        '
        Me.txtLpInterception.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLpInterception.Location = New System.Drawing.Point(134, 83)
        Me.txtLpInterception.Name = "txtLpInterception"
        Me.txtLpInterception.Size = New System.Drawing.Size(42, 20)
        Me.txtLpInterception.TabIndex = 7
        '
        'txtLpMaxGap
        '
        Me.txtLpMaxGap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLpMaxGap.Location = New System.Drawing.Point(134, 54)
        Me.txtLpMaxGap.Name = "txtLpMaxGap"
        Me.txtLpMaxGap.Size = New System.Drawing.Size(42, 20)
        Me.txtLpMaxGap.TabIndex = 6
        '
        'txtLpMinLength
        '
        Me.txtLpMinLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLpMinLength.Location = New System.Drawing.Point(134, 26)
        Me.txtLpMinLength.Name = "txtLpMinLength"
        Me.txtLpMinLength.Size = New System.Drawing.Size(42, 20)
        Me.txtLpMinLength.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(180, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Pixels"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(180, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Pixels"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(14, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Max Interception"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(14, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Max Line Gap"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Min Line Length"
        '
        'cmdOK
        '
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOK.Location = New System.Drawing.Point(226, 274)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(58, 23)
        Me.cmdOK.TabIndex = 22
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(187, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Pixels"
        '
        'frmSetLineOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 321)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetLineOptions"
        Me.Text = "Grid Line Remove Settings"
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents HVLineMode As System.Windows.Forms.RadioButton
    Friend WithEvents VerLineMode As System.Windows.Forms.RadioButton
    Friend WithEvents HorLineMode As System.Windows.Forms.RadioButton
    Friend WithEvents txtLpInterception As System.Windows.Forms.TextBox
    Friend WithEvents txtLpMaxGap As System.Windows.Forms.TextBox
    Friend WithEvents txtLpMinLength As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtLPLineThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
