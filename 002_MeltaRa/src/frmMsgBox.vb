''' <summary>
''' ShowMessage's dialog: shows strMsgboxTemp under the Label1 caption; Yes, No and OK close it
''' with their DialogResult, which ShowMessage returns.
''' </summary>
Public Class frmMsgBox
    Inherits Form
    ''' <summary>
    ''' The caption label over the message; its text stays "Message" unless code elsewhere changes
    ''' it.
    ''' </summary>
    Friend Label1 As New Label With {.Text = "Message", .Dock = DockStyle.Top, .Height = 26, .Font = New Font("Arial", 11, FontStyle.Bold)}
    Friend txtMessage As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical, .Font = New Font("Arial", 11)}
    Friend cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Size = New Size(90, 32)}
    Friend cmdNO As New Button With {.Text = "No", .DialogResult = DialogResult.No, .Size = New Size(90, 32)}
    Friend cmdYes As New Button With {.Text = "Yes", .DialogResult = DialogResult.Yes, .Size = New Size(90, 32)}

    Public Sub New()
        Text = "MeltaRa"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MinimizeBox = False : MaximizeBox = False
        ClientSize = New Size(460, 220)
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 42, .FlowDirection = FlowDirection.RightToLeft}
        ' With RightToLeft flow the first button added sits at the right edge, so the order from
        ' the right is OK, No, Yes.
        bar.Controls.AddRange({cmdOK, cmdNO, cmdYes})
        ' Docking runs in reverse order of this list, so txtMessage, added first, fills whatever
        ' Label1 (top) and the bar (bottom) leave.
        Controls.AddRange({txtMessage, Label1, bar})
    End Sub

    Private Sub frmMsgBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtMessage.Text = strMsgboxTemp
        ' Enter goes to OK when OK is visible and otherwise to Yes; Escape goes to No when No is
        ' visible and otherwise to OK.
        AcceptButton = If(cmdOK.Visible, cmdOK, cmdYes)
        CancelButton = If(cmdNO.Visible, cmdNO, cmdOK)
    End Sub
End Class
