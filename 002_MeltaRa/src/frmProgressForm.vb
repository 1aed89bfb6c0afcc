Imports KellermanSoftware.NetSFtpLibrary

''' <summary>
''' Shows the progress of an SFTP transfer (FTP_UploadDirKellerman joins its events) and closes when
''' the transfer completes: OK on success, Abort with the error in lblFile otherwise.
''' </summary>
Public Class frmProgressForm
    Inherits Form
    Public Sftp As SFTP
    Public IsDownloading As Boolean
    Private lblFile As New Label With {.Dock = DockStyle.Top, .Height = 40}
    Private pbFile As New ProgressBar With {.Dock = DockStyle.Top, .Height = 24}

    Public Sub New()
        Text = "Uploading ..."
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ControlBox = False
        ClientSize = New Size(420, 70)
        Controls.AddRange({pbFile, lblFile})
    End Sub

    Public Sub FtpProgressEvent(sender As Object, e As TransferProgressChangedEventArgs)
        Text = If(IsDownloading, "Downloading ...", "Uploading ...")
        lblFile.Text = IO.Path.GetFileName(e.FileName)
        pbFile.Value = If(e.TotalBytes > 0, CInt(e.BytesTransferred * 100 \ e.TotalBytes), 100)
    End Sub

    Public Sub FtpTransferCompleteEvent(sender As Object, e As TransferCompletedEventArgs)
        If e.Error IsNot Nothing Then lblFile.Text = e.Error.Message
        DialogResult = If(e.Error Is Nothing, DialogResult.OK, DialogResult.Abort)
    End Sub
End Class
