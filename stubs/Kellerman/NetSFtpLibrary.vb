' Stand-in for Kellerman's NetSFtpLibrary (SFTP client): the members TalnoVel/MeltaRa use, handing the work on to SSH.NET (password login).
Imports System.IO
Imports System.Threading
Imports System.Threading.Tasks
Imports Renci.SshNet

Namespace Global.KellermanSoftware.NetSFtpLibrary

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

    Public Class SFTP
        Public Property HostAddress As String = ""
        Public Property UserName As String = ""
        Public Property Password As String = ""
        Public Property Port As Integer = 22
        Public Property OverwriteFiles As Boolean
        ''' <summary>Milliseconds.</summary>
        Public Property ReadWriteTimeout As Integer = 30000
        Public ReadOnly Property Proxy As New ProxySettings
        Public Event FileProgressEvent(sender As Object, e As TransferProgressChangedEventArgs)
        Public Event TransferCompleteEvent(sender As Object, e As TransferCompletedEventArgs)

        ' SSH.NET serves concurrent requests on one session, so calls need no lock against a running upload.
        Private _client As SftpClient
        Private _pending As Task = Task.FromResult(0)

        ''' <summary>The licence user and key are not needed by the stand-in.</summary>
        Public Sub New(licenseUser As String, licenseKey As String)
        End Sub

        Public Sub Connect()
            _client = New SftpClient(HostAddress, Port, UserName, Password)
            _client.ConnectionInfo.Timeout = TimeSpan.FromMilliseconds(ReadWriteTimeout)
            _client.OperationTimeout = TimeSpan.FromMilliseconds(ReadWriteTimeout)
            _client.Connect()
        End Sub

        ''' <summary>Waits for queued uploads, then closes the connection.</summary>
        Public Sub Disconnect()
            If Not (Task.CurrentId.HasValue AndAlso Task.CurrentId.Value = _pending.Id) Then _pending.Wait()
            If _client Is Nothing Then Return
            _client.Disconnect() : _client.Dispose() : _client = Nothing
        End Sub

        Public Function DirectoryExists(path As String) As Boolean
            If String.IsNullOrEmpty(path) Then Return True
            Return _client.Exists(path) AndAlso _client.GetAttributes(path).IsDirectory
        End Function

        Public Function FileExists(path As String) As Boolean
            Return _client.Exists(path) AndAlso Not _client.GetAttributes(path).IsDirectory
        End Function

        ''' <summary>Uploads on a background task (queued after earlier ones); raises FileProgressEvent and TransferCompleteEvent.</summary>
        Public Sub UploadFileAsync(localFile As String, remoteFile As String)
            Dim target = Absolute(remoteFile)
            Queue(Sub(ctx) Put(ctx, localFile, target))
        End Sub

        ''' <summary>Uploads the files of localDir and its subfolders into remoteDir, creating folders as needed.</summary>
        Public Sub UploadDirectoryAsync(localDir As String, remoteDir As String)
            Dim target = Absolute(remoteDir)
            Queue(Sub(ctx) PutDir(ctx, localDir, target))
        End Sub

        ''' <summary>A relative remote path is taken from the working directory at the call, not at the upload.</summary>
        Private Function Absolute(remote As String) As String
            If remote.StartsWith("/") Then Return remote
            Return _client.WorkingDirectory.TrimEnd("/"c) & "/" & remote
        End Function

        Private Sub PutDir(ctx As SynchronizationContext, localDir As String, remoteDir As String)
            If Not DirectoryExists(remoteDir) Then _client.CreateDirectory(remoteDir)
            Dim prefix = If(remoteDir.EndsWith("/"), remoteDir, remoteDir & "/")
            For Each f In Directory.GetFiles(localDir)
                Put(ctx, f, prefix & Path.GetFileName(f))
            Next
            For Each d In Directory.GetDirectories(localDir)
                PutDir(ctx, d, prefix & Path.GetFileName(d))
            Next
        End Sub

        Private Sub Put(ctx As SynchronizationContext, localFile As String, remoteFile As String)
            If Not OverwriteFiles AndAlso _client.Exists(remoteFile) Then Return
            ' SSH.NET reports progress from pool threads, possibly late and out of order: pass on only rising counts, none after the end.
            Dim lk As New Object, sent As Long = -1, finished = False
            Dim report = Sub(n As Long, total As Long)
                             SyncLock lk
                                 If finished OrElse n <= sent Then Return
                                 sent = n
                                 Raise(ctx, Sub() RaiseEvent FileProgressEvent(Me, New TransferProgressChangedEventArgs(localFile, n, total)))
                             End SyncLock
                         End Sub
            Using s = File.OpenRead(localFile)
                Dim total = s.Length
                _client.UploadFile(s, remoteFile, True, Sub(n) report(CLng(n), total))
                report(total, total)
                SyncLock lk : finished = True : End SyncLock
            End Using
        End Sub

        Private Sub Queue(work As Action(Of SynchronizationContext))
            Dim ctx = SynchronizationContext.Current
            _pending = _pending.ContinueWith(
                Sub(t)
                    Dim err As Exception = Nothing
                    Try
                        work(ctx)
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
