''' <summary>
''' Shows the outcome of a document upload by checking the global server reply text, which counts as
''' success only when it equals "success" ignoring case. When the language setting is not English,
''' messages come from langMainDic, and the English text stays for any key that is missing. On
''' success only Next is shown; on error Back is also shown. Next advances the shared nIndexLoop
''' counter and closes. Back opens a new desktop index form. Escape or Alt+F4 ends the whole
''' application, not just this form.
''' </summary>
Public Class frmUploadConfirm

    Private Sub frmUploadConfirm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Application.Exit()
        If e.KeyCode = Keys.F4 And e.Alt = True Then Application.Exit()
    End Sub

    Private Sub frmUploadConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LCase(strHttpUploadServerReply) = "success" Then
            lblMessage.Text = "Success!" & vbCrLf & vbCrLf & "The Document is successfully uploaded to LanmeRix Online."
            ' The success message is built from two keys; if only frmIndex_SuccessUpload exists,
            ' its text is appended to the English message instead of replacing it.
            If LCase(LanmeRixDefaults.Language) <> "english" Then
                If langMainDic.ContainsKey("frmIndex_Success") = True Then
                    lblMessage.Text = langMainDic("frmIndex_Success").ToString()
                End If
                If langMainDic.ContainsKey("frmIndex_SuccessUpload") = True Then
                    lblMessage.Text = lblMessage.Text & vbCrLf & vbCrLf & langMainDic("frmIndex_SuccessUpload").ToString()
                End If
            End If
            cmdBack.Visible = False
        Else
            lblMessage.Text = "Error!!" & vbCrLf & strHttpUploadServerReply
            If LCase(LanmeRixDefaults.Language) <> "english" Then
                If langMainDic.ContainsKey("frmIndex_ErrorUpload") = True Then
                    ' The raw server reply is kept after the translated heading so the actual
                    ' error stays visible in every language.
                    lblMessage.Text = langMainDic("frmIndex_ErrorUpload").ToString() & vbCrLf & strHttpUploadServerReply
                End If
            End If
            cmdBack.Visible = True
        End If
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Moves on to the next split file and closes: the station uploads that file, when it has a
        ' local path, and shows this form again.
        nIndexLoop += 1
        Close()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim frmIndexFile As New TalnoVel.frmIndexDesktop
        frmIndexFile.Show()
        Close()
    End Sub

End Class
