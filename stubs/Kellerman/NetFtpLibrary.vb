' Stand-in for Kellerman's NetFtpLibrary (FTP client): the members TalnoVel/MeltaRa use, handing the work on to FluentFTP.
Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks
Imports FluentFTP

Namespace Global.KellermanSoftware.NetFtpLibrary

    Public Enum ProxyType
        NONE
    End Enum

    Public Class ProxySettings
        Public Property Type As ProxyType = ProxyType.NONE
        Public Property Host As String = ""
    End Class

    Public Class TransferProgressChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FileName As String
        Public ReadOnly Property BytesTransferred As Long
        Public ReadOnly Property TotalBytes As Long
        Public Sub New(fileName As String, bytesTransferred As Long, totalBytes As Long)
            Me.FileName = fileName : Me.BytesTransferred = bytesTransferred : Me.TotalBytes = totalBytes
        End Sub
    End Class

    Public Class TransferCompletedEventArgs
        Inherits EventArgs
        ''' <summary>Nothing when the transfer succeeded.</summary>
        Public ReadOnly Property [Error] As Exception
        Public Sub New(err As Exception)
            [Error] = err
        End Sub
    End Class

    Public Class FTP
        Public Property HostAddress As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property Port As Integer = 21
        Public Property OverwriteFiles As Boolean
        ''' <summary>Milliseconds.</summary>
        Public Property ReadWriteTimeout As Integer = 30000
        ''' <summary>
        ''' Connect never reads Proxy, so in this stub every connection goes straight to HostAddress
        ''' whatever is set here, unlike the library, where these settings send the connection
        ''' through a proxy.
        ''' </summary>
        Public ReadOnly Property Proxy As New ProxySettings
        Public Event FileProgressEvent(sender As Object, e As TransferProgressChangedEventArgs)
        Public Event TransferCompleteEvent(sender As Object, e As TransferCompletedEventArgs)

        Private _client As FtpClient
        Private ReadOnly _gate As New Object
        Private _pending As Task = Task.FromResult(0)

        ''' <summary>The licence user and key are not needed by the stand-in.</summary>
        Public Sub New(licenseUser As String, licenseKey As String)
        End Sub

        Public Sub Connect()
            Dim cfg As New FtpConfig With {.ConnectTimeout = ReadWriteTimeout, .ReadTimeout = ReadWriteTimeout,
                                           .DataConnectionReadTimeout = ReadWriteTimeout, .DataConnectionConnectTimeout = ReadWriteTimeout}
            _client = New FtpClient(HostAddress, UserName, Password, Port, cfg)
            _client.Connect()
        End Sub

        ''' <summary>Waits for queued uploads, then closes the connection.</summary>
        Public Sub Disconnect()
            If Not (Task.CurrentId.HasValue AndAlso Task.CurrentId.Value = _pending.Id) Then _pending.Wait()
            SyncLock _gate
                If _client Is Nothing Then Return
                _client.Disconnect() : _client.Dispose() : _client = Nothing
            End SyncLock
        End Sub

        Public Function DirectoryExists(path As String) As Boolean
            If String.IsNullOrEmpty(path) Then Return True
            SyncLock _gate
                Return _client.DirectoryExists(path)
            End SyncLock
        End Function

        Public Function FileExists(path As String) As Boolean
            SyncLock _gate
                Return _client.FileExists(path)
            End SyncLock
        End Function

        ''' <summary>Uploads on a background task (queued after earlier ones); raises FileProgressEvent and TransferCompleteEvent.</summary>
        Public Sub UploadFileAsync(localFile As String, remoteFile As String)
            Dim ctx = SynchronizationContext.Current
            _pending = _pending.ContinueWith(
                Sub(t)
                    Dim err As Exception = Nothing
                    Try
                        Dim total = New FileInfo(localFile).Length
                        SyncLock _gate
                            Dim st = _client.UploadFile(localFile, remoteFile, If(OverwriteFiles, FtpRemoteExists.Overwrite, FtpRemoteExists.Skip), False, FtpVerify.None,
                                Sub(p) Raise(ctx, Sub() RaiseEvent FileProgressEvent(Me, New TransferProgressChangedEventArgs(localFile, p.TransferredBytes, total))))
                            If st = FtpStatus.Failed Then Throw New IOException("Upload failed: " & remoteFile)
                        End SyncLock
                    Catch ex As Exception
                        err = ex
                    End Try
                    Raise(ctx, Sub() RaiseEvent TransferCompleteEvent(Me, New TransferCompletedEventArgs(err)))
                End Sub, TaskScheduler.Default)
        End Sub

        ''' <summary>On the caller's UI thread when it had one, else on the worker.</summary>
        Private Shared Sub Raise(ctx As SynchronizationContext, a As Action)
            If ctx Is Nothing Then a() Else ctx.Post(Sub(o) a(), Nothing)
        End Sub
    End Class

End Namespace
