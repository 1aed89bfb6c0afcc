''' <summary>
''' Edits the shared string strKeyboardTemp through an on-screen keyboard. Load copies the string
''' into txtReturn, and keyboard control events refocus the text box and replay keys with SendKeys.
''' OK writes the text back and returns DialogResult.OK, while Cancel closes without writing back.
''' </summary>
Public Class frmKeyBoard
    Private Sub frmKeyBoard_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.txtReturn.Focus()
    End Sub

    Private Sub frmKeyBoard_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.txtReturn.Text = strKeyboardTemp
        Me.txtReturn.Focus()
        ' A zero-length selection at the text's length puts the caret after the existing text, so
        ' keystrokes append instead of replacing it.
        Me.txtReturn.Select(Me.txtReturn.Text.Length, 0)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
    End Sub


    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' strKeyboardTemp is updated only here, so closing through Cancel leaves it unchanged.
        strKeyboardTemp = Me.txtReturn.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub


    Private Sub ButtonX1_Click(sender As Object, e As EventArgs)
        With Me.txtReturn
            ' Appends at the end whatever the caret position, then moves the caret to the end.
            .Text = .Text & "@"
            .Focus()
            .DeselectAll()
            .SelectionStart = Len(.Text)
        End With
    End Sub

    Private Sub btndotcom_Click(sender As Object, e As EventArgs)
        With Me.txtReturn
            .Text = .Text & ".com"
            .Focus()
            .DeselectAll()
            .SelectionStart = Len(.Text)
        End With
    End Sub

    Private Sub AlphaKbdCtrll11_AlphaKeyPressed(OutString As String) Handles AlphaKbdCtrll11.AlphaKeyPressed
        ' SendKeys delivers to whichever control has focus, so the text box must be focused first
        ' or the keystroke lands elsewhere.
        Me.txtReturn.Focus()
        SendKeys.Send(OutString)
    End Sub

    Private Sub AlphaKbdCtrll11_BackspacePress() Handles AlphaKbdCtrll11.BackspacePress
        Me.txtReturn.Focus()
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub AlphaKbdCtrll11_LeftPress() Handles AlphaKbdCtrll11.LeftPress
        Me.txtReturn.Focus()
        SendKeys.Send("{LEFT}")
    End Sub

    Private Sub AlphaKbdCtrll11_RightPress() Handles AlphaKbdCtrll11.RightPress
        Me.txtReturn.Focus()
        SendKeys.Send("{RIGHT}")
    End Sub

End Class
