Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        '
        'GroupBox15
        '
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(253, 123)
        Me.GroupBox15.TabIndex = 46
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Expires"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(20, 98)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(34, 17)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "In"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(20, 61)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton5.TabIndex = 1
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "On"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(20, 23)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Never"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ForeColor = System.Drawing.Color.White
        Me.CheckBox1.Location = New System.Drawing.Point(246, 38)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Password Protected"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(309, 94)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(194, 20)
        Me.TextBox1.TabIndex = 43
        Me.TextBox1.UseSystemPasswordChar = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label12.Location = New System.Drawing.Point(279, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Password"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.ForeColor = System.Drawing.Color.White
        Me.CheckBox3.Location = New System.Drawing.Point(34, 113)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Create Fast Web (Linearize)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.ForeColor = System.Drawing.Color.White
        Me.CheckBox4.Location = New System.Drawing.Point(34, 76)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(136, 17)
        Me.CheckBox4.TabIndex = 1
        Me.CheckBox4.Text = "Do Not Allow Cut/Copy"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.ForeColor = System.Drawing.Color.White
        Me.CheckBox5.Location = New System.Drawing.Point(34, 38)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox5.TabIndex = 0
        Me.CheckBox5.Text = "Do Not Allow Printing"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnPanning
        '
        Me.btnPanning.Image = CType(resources.GetObject("btnPanning.Image"), System.Drawing.Image)
        Me.btnPanning.ImagePaddingVertical = 9
        Me.btnPanning.Name = "btnPanning"
        Me.btnPanning.OptionGroup = "statusView"
        Me.btnPanning.Tooltip = "Panning"
        '
        'btnOut
        '
        Me.btnOut.Image = CType(resources.GetObject("btnOut.Image"), System.Drawing.Image)
        Me.btnOut.ImagePaddingVertical = 9
        Me.btnOut.Name = "btnOut"
        Me.btnOut.OptionGroup = "statusView"
        Me.btnOut.Tooltip = "Zoom Out"
        '
        'btnIn
        '
        Me.btnIn.Image = CType(resources.GetObject("btnIn.Image"), System.Drawing.Image)
        Me.btnIn.ImagePaddingVertical = 9
        Me.btnIn.Name = "btnIn"
        Me.btnIn.OptionGroup = "statusView"
        Me.btnIn.Text = "Web Layout"
        Me.btnIn.Tooltip = "Web Layout"
        '
        'btnZoomWin2
        '
        Me.btnZoomWin2.Image = CType(resources.GetObject("btnZoomWin2.Image"), System.Drawing.Image)
        Me.btnZoomWin2.ImagePaddingVertical = 9
        Me.btnZoomWin2.Name = "btnZoomWin2"
        Me.btnZoomWin2.OptionGroup = "statusView"
        Me.btnZoomWin2.Tooltip = "Zoom Window"
        '
        'btnZExt
        '
        Me.btnZExt.Checked = True
        Me.btnZExt.Image = CType(resources.GetObject("btnZExt.Image"), System.Drawing.Image)
        Me.btnZExt.ImagePaddingVertical = 9
        Me.btnZExt.Name = "btnZExt"
        Me.btnZExt.OptionGroup = "statusView"
        Me.btnZExt.Tooltip = "Zoom Width"
        '
        'btnZAll
        '
        Me.btnZAll.Checked = True
        Me.btnZAll.Image = CType(resources.GetObject("btnZAll.Image"), System.Drawing.Image)
        Me.btnZAll.ImagePaddingVertical = 9
        Me.btnZAll.Name = "btnZAll"
        Me.btnZAll.OptionGroup = "statusView"
        Me.btnZAll.Tooltip = "Zoom All"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Image = CType(resources.GetObject("ButtonItem1.Image"), System.Drawing.Image)
        Me.ButtonItem1.ImagePaddingVertical = 9
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.OptionGroup = "statusView"
        Me.ButtonItem1.Tooltip = "Panning"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Image = CType(resources.GetObject("ButtonItem2.Image"), System.Drawing.Image)
        Me.ButtonItem2.ImagePaddingVertical = 9
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.OptionGroup = "statusView"
        Me.ButtonItem2.Tooltip = "Zoom Out"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Image = CType(resources.GetObject("ButtonItem3.Image"), System.Drawing.Image)
        Me.ButtonItem3.ImagePaddingVertical = 9
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.OptionGroup = "statusView"
        Me.ButtonItem3.Text = "Web Layout"
        Me.ButtonItem3.Tooltip = "Web Layout"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Image = CType(resources.GetObject("ButtonItem4.Image"), System.Drawing.Image)
        Me.ButtonItem4.ImagePaddingVertical = 9
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.OptionGroup = "statusView"
        Me.ButtonItem4.Tooltip = "Zoom Window"
        '
        'ButtonItem5
        '
        Me.ButtonItem5.Checked = True
        Me.ButtonItem5.Image = CType(resources.GetObject("ButtonItem5.Image"), System.Drawing.Image)
        Me.ButtonItem5.ImagePaddingVertical = 9
        Me.ButtonItem5.Name = "ButtonItem5"
        Me.ButtonItem5.OptionGroup = "statusView"
        Me.ButtonItem5.Tooltip = "Zoom Width"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Checked = True
        Me.ButtonItem6.Image = CType(resources.GetObject("ButtonItem6.Image"), System.Drawing.Image)
        Me.ButtonItem6.ImagePaddingVertical = 9
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.OptionGroup = "statusView"
        Me.ButtonItem6.Tooltip = "Zoom All"
        '
        'ButtonItem7
        '
        Me.ButtonItem7.Image = CType(resources.GetObject("ButtonItem7.Image"), System.Drawing.Image)
        Me.ButtonItem7.ImagePaddingVertical = 9
        Me.ButtonItem7.Name = "ButtonItem7"
        Me.ButtonItem7.OptionGroup = "statusView"
        Me.ButtonItem7.Tooltip = "Panning"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.Image = CType(resources.GetObject("ButtonItem8.Image"), System.Drawing.Image)
        Me.ButtonItem8.ImagePaddingVertical = 9
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.OptionGroup = "statusView"
        Me.ButtonItem8.Tooltip = "Zoom Out"
        '
        'ButtonItem9
        '
        Me.ButtonItem9.Image = CType(resources.GetObject("ButtonItem9.Image"), System.Drawing.Image)
        Me.ButtonItem9.ImagePaddingVertical = 9
        Me.ButtonItem9.Name = "ButtonItem9"
        Me.ButtonItem9.OptionGroup = "statusView"
        Me.ButtonItem9.Text = "Web Layout"
        Me.ButtonItem9.Tooltip = "Web Layout"
        '
        'ButtonItem10
        '
        Me.ButtonItem10.Image = CType(resources.GetObject("ButtonItem10.Image"), System.Drawing.Image)
        Me.ButtonItem10.ImagePaddingVertical = 9
        Me.ButtonItem10.Name = "ButtonItem10"
        Me.ButtonItem10.OptionGroup = "statusView"
        Me.ButtonItem10.Tooltip = "Zoom Window"
        '
        'ButtonItem11
        '
        Me.ButtonItem11.Checked = True
        Me.ButtonItem11.Image = CType(resources.GetObject("ButtonItem11.Image"), System.Drawing.Image)
        Me.ButtonItem11.ImagePaddingVertical = 9
        Me.ButtonItem11.Name = "ButtonItem11"
        Me.ButtonItem11.OptionGroup = "statusView"
        Me.ButtonItem11.Tooltip = "Zoom Width"
        '
        'ButtonItem12
        '
        Me.ButtonItem12.Checked = True
        Me.ButtonItem12.Image = CType(resources.GetObject("ButtonItem12.Image"), System.Drawing.Image)
        Me.ButtonItem12.ImagePaddingVertical = 9
        Me.ButtonItem12.Name = "ButtonItem12"
        Me.ButtonItem12.OptionGroup = "statusView"
        Me.ButtonItem12.Tooltip = "Zoom All"
        '
        'ButtonItem13
        '
        Me.ButtonItem13.Checked = True
        Me.ButtonItem13.Image = CType(resources.GetObject("ButtonItem13.Image"), System.Drawing.Image)
        Me.ButtonItem13.ImagePaddingVertical = 9
        Me.ButtonItem13.Name = "ButtonItem13"
        Me.ButtonItem13.OptionGroup = "statusView"
        Me.ButtonItem13.Tooltip = "Zoom All"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.cmdSave)
        Me.GroupBox21.Controls.Add(Me.cmdCancel)
        Me.GroupBox21.Controls.Add(Me.PBarPage)
        Me.GroupBox21.Controls.Add(Me.lblPage)
        Me.GroupBox21.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox21.Location = New System.Drawing.Point(0, 535)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(843, 56)
        Me.GroupBox21.TabIndex = 10
        Me.GroupBox21.TabStop = False
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(49, 22)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(584, 44)
        Me.TextBox4.TabIndex = 38
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'BalloonTip1
        '
        Me.BalloonTip1.DefaultBalloonWidth = 356
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(843, 591)
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ImageRamp Profile Settings"
        Me.TabIndexing.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.grpIndexData.ResumeLayout(False)
        Me.grpIndexData.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.tabImageCleanup.ResumeLayout(False)
        Me.tabImageCleanup.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.groupThreshold.ResumeLayout(False)
        Me.groupThreshold.PerformLayout()
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.intBPRatio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSpeckle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.tabIO.ResumeLayout(False)
        Me.grpLocation.ResumeLayout(False)
        Me.grpLocation.PerformLayout()
        CType(Me.numFTPPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupCSV.ResumeLayout(False)
        Me.GroupCSV.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PanelOCR.ResumeLayout(False)
        Me.PanelOCR.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabPDF.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupPDFSecurity.ResumeLayout(False)
        Me.GroupPDFSecurity.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabOCR.ResumeLayout(False)
        Me.grpZoneOCR.ResumeLayout(False)
        Me.grpZoneOCR.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabRegex.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabBar1.ResumeLayout(False)
        Me.TabBar1.PerformLayout()
        Me.grp2DBarcodes.ResumeLayout(False)
        Me.grp2DBarcodes.PerformLayout()
        CType(Me.numExpectCoverPageBarcodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.BarcodeOrder.ResumeLayout(False)
        Me.BarcodeOrder.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.numLineJump, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numReduceNoise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupLinear.ResumeLayout(False)
        Me.GroupLinear.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.BarcodeMaxLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarcodeMinLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRegexTest.ResumeLayout(False)
        Me.TabRegexTest.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.expTextPanel.ResumeLayout(False)
        Me.OverlayPanel.ResumeLayout(False)
        Me.TabRegexBuild.ResumeLayout(False)
        Me.TabRegexBuild.PerformLayout()
        Me.grpHeader.ResumeLayout(False)
        Me.grpHeader.PerformLayout()
        CType(Me.intInputHeaderPages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.grpFields.ResumeLayout(False)
        Me.TabFields.ResumeLayout(False)
        Me.TabField1.ResumeLayout(False)
        Me.TabField1.PerformLayout()
        Me.TabField2.ResumeLayout(False)
        Me.TabField2.PerformLayout()
        Me.TabField3.ResumeLayout(False)
        Me.TabField3.PerformLayout()
        Me.TabField4.ResumeLayout(False)
        Me.TabField4.PerformLayout()
        Me.TabField5.ResumeLayout(False)
        Me.TabField5.PerformLayout()
        Me.grpRegexOptions.ResumeLayout(False)
        Me.grpRegexOptions.PerformLayout()
        Me.TabLibrary.ResumeLayout(False)
        Me.TabLibrary.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
