Imports KellermanSoftware.NetSFtpLibrary

''' <summary>
''' Shows the progress of an SFTP or FTP transfer (joined to the client's events) and closes when the
''' transfer completes: OK on success, Abort with the error in TransferError and lblFile otherwise.
''' A completion that arrives before the form is shown closes it as soon as it is shown.
''' </summary>
Public Class frmProgressForm
    Inherits Form
    Public Sftp As SFTP
    Public IsDownloading As Boolean
    Public Completed As Boolean
    Public TransferError As Exception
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
        Progress(e.FileName, e.BytesTransferred, e.TotalBytes)
    End Sub

    Public Sub FtpProgressEvent(sender As Object, e As KellermanSoftware.NetFtpLibrary.TransferProgressChangedEventArgs)
        Progress(e.FileName, e.BytesTransferred, e.TotalBytes)
    End Sub

    Public Sub FtpTransferCompleteEvent(sender As Object, e As TransferCompletedEventArgs)
        Complete(e.Error)
    End Sub

    Public Sub FtpTransferCompleteEvent(sender As Object, e As KellermanSoftware.NetFtpLibrary.TransferCompletedEventArgs)
        Complete(e.Error)
    End Sub

    Private Sub Progress(ByVal file As String, ByVal sent As Long, ByVal total As Long)
        Text = If(IsDownloading, "Downloading ...", "Uploading ...")
        lblFile.Text = IO.Path.GetFileName(file)
        pbFile.Value = If(total > 0, CInt(sent * 100 \ total), 100)
    End Sub

    Private Sub Complete(ByVal err As Exception)
        Completed = True
        TransferError = err
        If err IsNot Nothing Then lblFile.Text = err.Message
        If Visible Then DialogResult = If(err Is Nothing, DialogResult.OK, DialogResult.Abort)
    End Sub

    Private Sub frmProgressForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Completed Then Complete(TransferError)
    End Sub
End Class
