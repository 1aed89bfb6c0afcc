<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndexList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIndexList))
        Me.listIndex = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdEdit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdNew = New DevComponents.DotNetBar.ButtonX()
        Me.cmdRename = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'listIndex
        '
        Me.listIndex.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listIndex.FormattingEnabled = True
        Me.listIndex.HorizontalScrollbar = True
        Me.listIndex.ItemHeight = 19
        Me.listIndex.Location = New System.Drawing.Point(45, 83)
        Me.listIndex.Name = "listIndex"
        Me.listIndex.Size = New System.Drawing.Size(400, 289)
        Me.listIndex.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(163, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 29)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Manage Index Field Profiles"
        '
        'cmdEdit
        '
        Me.cmdEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdEdit.BackColor = System.Drawing.Color.Transparent
        Me.cmdEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Location = New System.Drawing.Point(478, 84)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdEdit.Size = New System.Drawing.Size(116, 44)
        Me.cmdEdit.TabIndex = 22
        Me.cmdEdit.Text = "Edit"
        '
        'cmdNew
        '
        Me.cmdNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.Location = New System.Drawing.Point(478, 165)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdNew.Size = New System.Drawing.Size(116, 44)
        Me.cmdNew.TabIndex = 23
        Me.cmdNew.Text = "New"
        '
        'cmdRename
        '
        Me.cmdRename.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdRename.BackColor = System.Drawing.Color.Transparent
        Me.cmdRename.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdRename.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRename.Location = New System.Drawing.Point(478, 246)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdRename.Size = New System.Drawing.Size(116, 44)
        Me.cmdRename.TabIndex = 24
        Me.cmdRename.Text = "Rename"
        '
        'cmdDelete
        '
        Me.cmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdDelete.BackColor = System.Drawing.Color.Transparent
        Me.cmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(478, 327)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdDelete.Size = New System.Drawing.Size(116, 44)
        Me.cmdDelete.TabIndex = 25
        Me.cmdDelete.Text = "Delete"
        '
        'frmIndexList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(617, 416)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdRename)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.listIndex)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIndexList"
        Me.Text = "Manage Index Profiles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listIndex As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdEdit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdNew As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdRename As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdDelete As DevComponents.DotNetBar.ButtonX
End Class
