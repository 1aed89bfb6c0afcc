''' <summary>
''' A dialog for the line settings shared through ButtonProps. Load copies the current values into
''' three radio buttons and four text boxes. Each text box handler writes its value back to
''' ButtonProps as soon as the text is numeric, and each radio button writes its mode number when
''' checked, so edits reach ButtonProps while the form is open rather than only on OK. OK checks the
''' minimum length, gap and interception boxes before closing with DialogResult.OK.
''' </summary>
Public Class frmSetLineOptions
    ' The designer's checked option sets LineMode while the form is built; the profile's is put back on Load.
    Private OpenedLineMode As Short = ButtonProps.LineMode

    Private Sub frmLineOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must run before the radio buttons are set, because checking one fires its
        ' CheckedChanged handler, which overwrites LineMode.
        ButtonProps.LineMode = OpenedLineMode
        txtLpMaxGap.Text = ButtonProps.LineMaxGap
        txtLpMinLength.Text = ButtonProps.LineMinLength
        txtLpInterception.Text = ButtonProps.LineMaxInterception
        txtLPLineThickness.Text = ButtonProps.LineMaxThickness


        If ButtonProps.LineMode = 1 Then
            VerLineMode.Checked = True
        End If

        If ButtonProps.LineMode = 2 Then
            HorLineMode.Checked = True
        End If


        ' Mode 0 is shown as both directions; checking HVLineMode then runs its handler, so an
        ' opened value of 0 is stored back as 3.
        If ButtonProps.LineMode = 3 Or ButtonProps.LineMode = 0 Then
            HVLineMode.Checked = True
        End If
    End Sub

    Private Sub txtLpMinLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLpMinLength.TextChanged
        ' Text such as "" or "12a" is skipped, so ButtonProps keeps the last numeric value typed.
        If IsNumeric(txtLpMinLength.Text) Then
            ButtonProps.LineMinLength = txtLpMinLength.Text
        End If

    End Sub

    Private Sub txtLpMaxGap_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLpMaxGap.TextChanged
        If IsNumeric(txtLpMaxGap.Text) Then
            ButtonProps.LineMaxGap = txtLpMaxGap.Text
        End If
    End Sub


    Private Sub txtLpMaxAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLpInterception.TextChanged
        If IsNumeric(txtLpInterception.Text) Then
            ButtonProps.LineMaxInterception = txtLpInterception.Text
        End If

    End Sub


    Private Sub HorLineMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorLineMode.CheckedChanged
        ' Switching buttons also raises this event on the button being unchecked, which must not
        ' write its mode.
        If HorLineMode.Checked Then
            ButtonProps.LineMode = 2
        End If
    End Sub

    Private Sub VerLineMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerLineMode.CheckedChanged
        If VerLineMode.Checked Then
            ButtonProps.LineMode = 1
        End If

    End Sub

    Private Sub HVLineMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HVLineMode.CheckedChanged
        If HVLineMode.Checked Then
            ButtonProps.LineMode = 3
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The boxes are checked in order; the first non-numeric one gets focus and the dialog
        ' stays open.
        If Not IsNumeric(txtLpMinLength.Text) Then
            MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
            txtLpMinLength.Focus()
            Return
        End If

        If Not IsNumeric(txtLpMaxGap.Text) Then
            MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
            txtLpMaxGap.Focus()
            Return
        End If

        If Not IsNumeric(txtLpInterception.Text) Then
            MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
            txtLpInterception.Focus()
            Return
        End If
        ' Setting DialogResult closes a form shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub txtLPLineThickness_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLPLineThickness.TextChanged
        If IsNumeric(txtLPLineThickness.Text) Then
            ButtonProps.LineMaxThickness = txtLPLineThickness.Text
        End If
    End Sub
End Class
