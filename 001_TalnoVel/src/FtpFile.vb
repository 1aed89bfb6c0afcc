' Declares callback delegate types for file-transfer completion and progress, one pair for the FTP
' library's event arguments and one pair for the SFTP library's.
Imports KellermanSoftware.NetFtpLibrary
Imports KellermanSoftware.NetSFtpLibrary

''' <summary>
''' Argument types stay fully qualified because both imported namespaces define same-named event
''' argument classes.
''' </summary>
Friend Delegate Sub CompleteEvent(ByVal sender As Object, ByVal e As KellermanSoftware.NetFtpLibrary.TransferCompletedEventArgs)
Friend Delegate Sub ProgressEvent(ByVal sender As Object, ByVal e As KellermanSoftware.NetFtpLibrary.TransferProgressChangedEventArgs)
Friend Delegate Sub sftpCompleteEvent(ByVal sender As Object, ByVal e As KellermanSoftware.NetSFtpLibrary.TransferCompletedEventArgs)
Friend Delegate Sub sftpProgressEvent(ByVal sender As Object, ByVal e As KellermanSoftware.NetSFtpLibrary.TransferProgressChangedEventArgs)
