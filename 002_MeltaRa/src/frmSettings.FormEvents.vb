' Handles the settings form's lifecycle and keys: loading resets the selected text box, builds the
' interface and titles the window after the chosen profile.
Option Strict Off
Option Explicit On
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub frmSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmSettings_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape ends the whole application, not just this form.
        If e.KeyCode = Keys.Escape Then
            System.Windows.Forms.Application.Exit()
        End If
        ' Alt+F4 likewise exits the application instead of only closing the window.
        If e.KeyCode = Keys.F4 And e.Alt Then
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSelectedTextBox = Nothing
        LoadInterface()
        ' A profile path such as "C:\Profiles\Race.ini" gives the title "Editing Race".
        Me.Text = "Editing " & System.IO.Path.GetFileNameWithoutExtension(IRSession.SelectedProfile)
    End Sub
End Class
