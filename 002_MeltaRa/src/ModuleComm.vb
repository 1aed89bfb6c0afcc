Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Net
Imports System.ComponentModel
Imports System.Threading
Imports System.Text
Imports System.Security.Cryptography
Imports KellermanSoftware.NetSFtpLibrary
Imports KellermanSoftware.NetFtpLibrary
Imports System.Net.Http
Imports System.Net.Http.Headers

''' <summary>
''' Holds shared helpers for a document capture program. These cover path lookups, a folder scan
''' that picks PDF, TIFF and JPEG files that no other process holds open, a modal message box with
''' optional translated captions, loading user rows and index names from Jet or SQL Server into
''' shared datasets, and a reversible digit encoding for passwords. Output files leave the machine
''' by one of four routes: the KellermanSoftware SFTP or FTP clients, FtpWebRequest over SSL, a net
''' use share connection, or a multipart HTTP POST. KellermanConnect creates the shared _sftp or
''' _ftp client that the directory upload, exists check and disconnect then reuse.
''' ButtonProps.FTPisSecure decides which of the two clients each of those calls touches.
''' </summary>
Module ModuleComm
    Friend _sftp As KellermanSoftware.NetSFtpLibrary.SFTP
    Friend _ftp As KellermanSoftware.NetFtpLibrary.FTP
    ''' <summary>
    ''' Returns the text after the last backslash with its last extension removed. Forward slashes
    ''' are not treated as separators. A name with no dot comes back whole, and a name that starts
    ''' with its only dot, such as ".hidden", gives "".
    ''' </summary>
    Public Function GetFileNameWithoutExt(ByVal flname As String) As String
        ' --------------------------------------------------------------------------------------------------
        ' Module Name: GetFileNameWithoutExt
        ' Type:        Function
        ' References:  none
        ' ==================================================================================================
        ' Date          Reason
        ' 01/10/01      Original
        ' --------------------------------------------------------------------------------------------------

        Dim i, j, k, n As Integer
        Dim strtmp As String
        Dim res As String

        ' j ends as the position of the last backslash, or 0 when there is none, so Right keeps
        ' the whole string. For "C:\scan\doc.v1.pdf" j is 8 and Right gives "doc.v1.pdf". InStrRev
        ' then finds the dot at 7, and Left keeps "doc.v1".
        j = 0 : k = 1 : n = Len(flname) : i = k
        Do While i <= n
            strtmp = Mid(flname, i, 1)
            If strtmp = "\" Then j = i
            i = i + 1
        Loop
        strtmp = Right(flname, Len(flname) - j)
        i = InStrRev(strtmp, ".")
        If i <> 0 Then
            strtmp = Microsoft.VisualBasic.Left(strtmp, i - 1)
        End If
        res = strtmp
        Return res
    End Function
    ' Purpose:           Returns the appropriate path for the distributed database depending on
    ' Inputs:            none
    ' Returns:           A string containing the path for the application
    ' Changes:
    '               Do not use this path for data IO
    ' ==================================================================================================
    Public Function App_Path() As String

        Return System.AppDomain.CurrentDomain.BaseDirectory

    End Function

    Public Function User_Path() As String

        ' This is the per-user local (non-roaming) application data folder.
        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    End Function
    Public Function Batch_Path() As String
        Dim bp As String
        ' The folder is combined onto the user's temp path but is not created here, so callers
        ' must create it before writing.
        bp = System.IO.Path.Combine(System.IO.Path.GetTempPath, "ImageRamp")
        Return bp
    End Function

    ''' <summary>
    ''' Returns True only when the file exists and an exclusive read/write open of it fails. A
    ''' missing file, a successful open, or the session's IgnoreFileInUse flag all end without a
    ''' Return and so give the default False.
    ''' </summary>
    Public Function FileInUse(ByVal sFile As String) As Boolean

        If File.Exists(sFile) Then
            Try
                If Module1.IRSession.IgnoreFileInUse Then
                    Return False
                End If
                'This works when big files are being uploaded as well as small TIFFS
                Dim FNum As Short = FreeFile()
                ' LockReadWrite denies every other opener, so the open succeeds only if nobody
                ' else has the file open. The handle is closed at once so the probe does not
                ' itself leave the file locked.
                FileOpen(FNum, sFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(FNum)
            Catch
                ' the file is unavailable because it is:
                ' still being written to
                ' or being processed by another thread
                ' or does not exist (has already been processed)
                Return True
            End Try
        End If

    End Function

    ''' <summary>
    ''' Builds a FileItems list of the .pdf, .tif, .tiff, .jpg and .jpeg files directly inside
    ''' InFolder, matching extensions case-insensitively. Other files are skipped silently, and
    ''' files still held open elsewhere are logged as a warning and skipped. The isPDF flag passed
    ''' to Add is True only for .pdf entries. Subfolders are not searched.
    ''' </summary>
    Public Function oaOpenFolderToCollection(ByVal InFolder As String) As FileItems
        Dim pgCnt As Integer
        Dim filecnt As Integer
        Dim FileName As String
        Dim isPDF As Boolean
        Dim MyCollection As New FileItems

        ' Dir with a pattern starts a process-wide enumeration, and each later Dir() without
        ' arguments returns the next match, or "" at the end. Any other call to Dir with a pattern
        ' inside this loop would restart that shared enumeration.
        FileName = Dir(InFolder + "\*.*")
        Do While FileName <> ""
            If FileInUse(InFolder + "\" + FileName) Then
                writelog(2, "Warning, File is in use by another application " & FileName)
            Else
                If LCase(System.IO.Path.GetExtension(FileName)) = ".pdf" Then
                    FileName = Path.GetFileName(FileName)
                    isPDF = True
                    MyCollection.Add(FileName, InFolder & "\" & FileName, filecnt, pgCnt, isPDF)
                ElseIf (LCase(System.IO.Path.GetExtension(FileName)) = ".tif") Or (LCase(System.IO.Path.GetExtension(FileName)) = ".tiff") Then
                    FileName = Path.GetFileName(FileName)
                    isPDF = False
                    MyCollection.Add(FileName, InFolder & "\" & FileName, filecnt, pgCnt, isPDF)
                ElseIf (LCase(System.IO.Path.GetExtension(FileName)) = ".jpg") Or (LCase(System.IO.Path.GetExtension(FileName)) = ".jpeg") Then
                    FileName = Path.GetFileName(FileName)
                    isPDF = False
                    MyCollection.Add(FileName, InFolder & "\" & FileName, filecnt, pgCnt, isPDF)
                End If
            End If
            FileName = Dir()
        Loop
        Return MyCollection

    End Function
    ''' <summary>
    ''' Resets every entry of the shared SplitFiles array and the split counters on ActiveFile so
    ''' nothing from the previous document carries into the next split. SplitFiles must already be
    ''' allocated, since UBound throws on an array that is Nothing.
    ''' </summary>
    Sub clearSplitFileArray()
        For n = 0 To UBound(SplitFiles)
            SplitFiles(n).LocalPath = ""
            SplitFiles(n).DestinationPath = ""
            SplitFiles(n).FileName = ""
            SplitFiles(n).Type = ""
            SplitFiles(n).pageCount = 0
            SplitFiles(n).BarcodeString = ""
            SplitFiles(n).PageBmpFolder = ""
        Next
        ActiveFile.SplitCount = 0
        ActiveFile.SplitNumber = 0
    End Sub
    ''' <summary>
    ''' Switches to the wait cursor and pumps pending messages so the cursor change is drawn before
    ''' the long work starts. It clears the split state and the shared nIndexLoop counter, runs
    ''' processFile, and returns the shared ImageProcessed flag as it stands after that call.
    ''' </summary>
    Public Function ProcessImage(ByVal File As String) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()
        'use the zone information to split pdf file
        clearSplitFileArray()
        nIndexLoop = 0
        processFile(File, 1)
        Return ImageProcessed
    End Function

    ''' <summary>
    ''' Shows a new modal frmMsgBox with only the requested buttons visible. The message text
    ''' reaches the form through the shared strMsgboxTemp, not through a parameter. DialogResult and
    ''' MsgBoxResult share numeric values for OK (1), Yes (6) and No (7), so the dialog result
    ''' converts directly.
    ''' </summary>
    Public Function ShowMessage(ByVal inString As String, ByVal Yesbtn As Boolean, ByVal Nobtn As Boolean, ByVal okBtn As Boolean) As MsgBoxResult
        Dim msg As New frmMsgBox
        msg.TopMost = True
        msg.cmdNO.Visible = Nobtn
        msg.cmdYes.Visible = Yesbtn
        msg.cmdOK.Visible = okBtn
        strMsgboxTemp = inString


        ' Translation applies to any language other than English, compared case-insensitively.
        ' Each caption is replaced only when langMainDic has its key, so a partial dictionary
        ' leaves the remaining designer texts in English.
        If LCase(LanmeRixDefaults.Language) <> "english" Then
            'translate menu responses here
            If langMainDic.ContainsKey("frmMsgbox_Yes") Then
                msg.cmdYes.Text = langMainDic("frmMsgbox_Yes").ToString
            End If

            If langMainDic.ContainsKey("frmMsgbox_No") Then
                msg.cmdNO.Text = langMainDic("frmMsgbox_No").ToString
            End If

            If langMainDic.ContainsKey("frmMsgbox_OK") Then
                msg.cmdOK.Text = langMainDic("frmMsgbox_OK").ToString
            End If

            If langMainDic.ContainsKey("frmMsgbox_msgboard") Then
                msg.Label1.Text = langMainDic("frmMsgbox_msgboard").ToString
            End If
        End If
        ShowMessage = msg.ShowDialog()
        msg.cmdNO.Visible = True
        msg.cmdYes.Visible = True
        Return ShowMessage
    End Function
    ''' <summary>
    ''' Passes its arguments straight to ShowMessage and returns its result unchanged.
    ''' </summary>
    Public Function fujShowMessage(ByVal inString As String, ByVal Yesbtn As Boolean, ByVal Nobtn As Boolean, ByVal okBtn As Boolean) As MsgBoxResult
        Return ShowMessage(inString, Yesbtn, Nobtn, okBtn)

    End Function
    Public Sub LoadUserDataSet()
        ' --------------------------------------------------------------------------------------------------
        ' Module Name: LoadDataSet
        ' Type:        Sub
        ' References:  none
        ' ==================================================================================================
        ' Date          Reason
        ' 01/18/00      Original
        ' --------------------------------------------------------------------------------------------------
        On Error GoTo errHnd
        Dim strConn As String
        Dim strSQL As String
        Dim objAdapter As OleDb.OleDbDataAdapter
        Dim MyDBName As String = SettingDatabaseFile
        strConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & MyDBName & "; User Id=; Password="
        'Show all the users in the database
        strSQL = "Select * from spusers order by LoginName"
        '
        ' initialize the objIniClassDS dataset 
        ' 
        objUserDS = New DataSet()
        ' initialize the user adapter
        ' 
        objAdapter = New System.Data.OleDb.OleDbDataAdapter(strSQL, strConn)
        objAdapter.Fill(objUserDS)

        Exit Sub
errHnd:
        Dim ex As Exception
        WriteLog(2, "LoadUserDataSet: " & Err.Description)
        Exit Sub

    End Sub


    ''' <summary>
    ''' Fills the shared objIndexAdminDS with the distinct IndexName values from a dbindex table.
    ''' With internal profiles, IndexDBType ("sql" or "access", any case) picks SQL Server or an
    ''' Access file, and any other type loads nothing. Without internal profiles it reads the Jet
    ''' settings database. Every exception is caught and only logged.
    ''' </summary>
    Public Sub LoadIndexAdminDataSet()

        Try
            If ButtonProps.IndexUsingInternalProfiles Then
                If ButtonProps.IndexDBType.ToLower = "sql" Then
                    ManageDBFields.mManageDBFields.IndexDBType = "SQL"
                    ManageDBFields.mManageDBFields.IndexSQLServer = ButtonProps.indexSQLServer
                    ManageDBFields.mManageDBFields.IndexSQLLoginName = ButtonProps.indexSQLLoginName
                    ManageDBFields.mManageDBFields.IndexSQLPassword = ButtonProps.indexSQLPassword

                    ManageDBFields.mManageDBFields.IndexSQLDBName = ButtonProps.indexSQLDBName
                    Dim strSQL2 = "Select DISTINCT IndexName from dbindex order by IndexName"
                    Dim objAdapter2 As New System.Data.SqlClient.SqlDataAdapter(strSQL2, ManageDBFields.mManageDBFields.BuildConnectionString)
                    objIndexAdminDS = New DataSet()
                    objAdapter2.Fill(objIndexAdminDS)

                ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                    Dim indxdbpath As String = ButtonProps.IndexDBName
                    ' A missing Access file is reported to the user in an OK-only dialog, and the
                    ' load stops with objIndexAdminDS unchanged.
                    If Not File.Exists(indxdbpath) Then
                        ShowMessage("Index db is missing at " & indxdbpath, False, False, True)
                        Exit Sub
                    Else
                        Dim MyConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & indxdbpath & "; User Id=; Password="
                        Dim strSQL2 = "Select DISTINCT IndexName from dbindex order by IndexName"
                        objIndexAdminDS = New DataSet()
                        Dim objAdapter2 As New OleDb.OleDbDataAdapter(strSQL2, MyConnection)
                        objAdapter2.Fill(objIndexAdminDS)
                    End If

                End If

            Else
                Dim indxdbpath As String
                indxdbpath = SettingDatabaseFile
                ' In this branch a missing settings database is only logged, not shown to the
                ' user, and objIndexAdminDS is left unchanged.
                If Not File.Exists(indxdbpath) Then
                    WriteLog(2, "Index db is missing at " & indxdbpath)
                    Exit Sub
                End If

                Dim MyConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & indxdbpath & "; User Id=; Password="
                If ButtonProps.IndexUsingInternalProfiles Then
                    If ButtonProps.IndexDBType.ToLower = "sql" Then
                        Dim MyConnectionstr(8) As String 'Server={0};Database={1};User ID={2};Password={3};
                        MyConnectionstr(0) = "Server="
                        MyConnectionstr(1) = ButtonProps.indexSQLServer
                        MyConnectionstr(2) = ";Database="
                        MyConnectionstr(3) = ButtonProps.indexSQLDBName
                        MyConnectionstr(4) = ";User ID="
                        MyConnectionstr(5) = ButtonProps.indexSQLLoginName
                        MyConnectionstr(6) = ";Password="
                        MyConnectionstr(7) = ButtonProps.indexSQLPassword
                        MyConnectionstr(8) = ";"
                        MyConnection = String.Concat(MyConnectionstr)

                    ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                        MyConnection = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ButtonProps.IndexDBName & "; User Id=; Password="
                    End If
                End If
                Dim strSQL = "Select DISTINCT IndexName from dbindex order by IndexName"


                objIndexAdminDS = New DataSet()
                Dim objAdapter As New OleDb.OleDbDataAdapter(strSQL, MyConnection)
                objAdapter.Fill(objIndexAdminDS)
            End If

        Catch ex As Exception
            WriteLog(2, "LoadIndexAdminDataSet: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the Name of the first ready removable drive in the order DriveInfo.GetDrives lists
    ''' them, for example "E:\". If there is no such drive or anything throws, it returns "". The
    ''' function declares no return type, so callers receive the string as Object.
    ''' </summary>
    Public Function GetUSBDrive()
        ' --------------------------------------------------------------------------------------------------
        ' Function Name: GetUSBDrive
        ' Type:          Function
        ' Purpose:       mo-floppy
        ' Inputs:        None
        ' Returns:       Drive letter for USB drive
        ' References:    None
        ' ==================================================================================================
        ' Date          Reason
        ' 03/29/10      Original
        ' --------------------------------------------------------------------------------------------------
        Try
            Dim drives() = System.IO.DriveInfo.GetDrives()
            For Each drive As System.IO.DriveInfo In drives
                If (drive.DriveType = System.IO.DriveType.Removable) And (drive.IsReady) Then
                    Dim zdrivename As String = drive.Name
                    Return zdrivename
                End If
            Next
            Return ""

        Catch ex As Exception
            Return ""

        End Try
    End Function

    ' --------------------------------------------------------------------------------------------------
    ' Function Name: EncryptPassword
    ' Type:          Function
    ' Purpose:       To support enhanced security, this function has been written to 
    '                encrypt locally stored passwords such as the password embedded 
    '                within the Valint.ini file or the database.
    '
    ' Inputs:        strPassword (String) String containing the password to encrypt
    ' Returns:       The encrypted password as a string
    ' References:    GetPasswordCode
    ' ==================================================================================================
    ' Date          Reason
    ' 03/24/04      Original
    ' --------------------------------------------------------------------------------------------------
    Public Function EncryptPassword(ByVal strPassword As String) As String

        ' This SUB/FUNCTION was added for subtask 3810.1
        ' It supports encrypted passwords stored within the program.

        ' Local variable(s) to hold property value(s)
        Dim sEncrypt As String
        Dim iRandomNumber As Integer

        ' Whitespace-only input counts as blank, and blank input returns "" without a random
        ' prefix.
        If Trim(strPassword) = "" Then
            EncryptPassword = ""
            Exit Function
        End If

        sEncrypt = ""

        ' Get the authorization code
        Try
            ' For a non-blank password GetPasswordCode returns only digits, so the numeric prefix
            ' added below cannot be told apart from the code by character type alone.
            sEncrypt = GetPasswordCode(strPassword)

            ' Randomize using the current date/time
            Randomize()

            ' Store a random number between 1 and 999 at the front of the string
            iRandomNumber = Int(999 * Rnd() + 1)
            sEncrypt = CStr(iRandomNumber) & sEncrypt

            EncryptPassword = sEncrypt

        Catch e As Exception
            EncryptPassword = ""

        End Try

    End Function

    ''' <summary>
    ''' Turns each character into its character code followed by "000", prepending each piece so the
    ''' string builds in reverse character order, then reverses the whole string. For "ab", sCode is
    ''' "97000" after 'a' and "9800097000" after 'b', and StrReverse gives "0007900089". The result
    ''' keeps the original character order, with the digits of each code reversed and preceded by
    ''' "000".
    ''' </summary>
    Public Function GetPasswordCode(ByVal sPassword As String) As String
        ' --------------------------------------------------------------------------------------------------
        ' Function Name: GetAuthorizationCode
        ' Type:          Function
        ' Purpose:       For the 3.5 release, license buttons will incorporate both the
        '                username and password into the authorization code created through
        '                StarLicense.  This will ensure that someone cannot simply delete
        '                the password strings in the ini file/registry and allow access.
        '                Previously, deleting these would allow the user access regardless
        '                of the username.
        '
        '                Additionally, to enhance security in this area, the one-way hash
        '                created on this side will be converted from a string containing
        '                just letters to a string containing letters and numbers.  Previously
        '                someone would know what letters were possible to create valid
        '                authorization codes using their usernames.
        '
        ' Inputs:        sPassword (String) String containing the password to encrypt
        ' Returns:       String containing code associated with password.
        ' References:    License Buttons
        ' ==================================================================================================
        ' Date          Reason
        ' 03/23/04      Original
        ' --------------------------------------------------------------------------------------------------

        ' local variables
        Dim sCode As String       ' String for building code
        Dim sTempChar As String   ' Temporary character
        Dim iAscCode As Integer   ' ASCII code for temporary character
        Dim i As Integer          ' loop pointer

        ' error trap
        If Trim(sPassword) = "" Then
            GetPasswordCode = ""
            Exit Function
        End If

        ' Preliminary error handling
        Try
            ' initialize the code
            sCode = ""

            '---------------------------------------------------------------
            ' Loop through each character in the password
            '---------------------------------------------------------------
            For i = 1 To Len(sPassword)

                ' Get the next character in the password
                sTempChar = Mid(sPassword, i, 1)

                ' Get the ASCII code for this character
                iAscCode = Asc(sTempChar)

                ' Add this ascii code and "000" to the front of the string sCode
                sCode = iAscCode & "000" & sCode

            Next i

            ' Reverse the string
            sCode = StrReverse(sCode)

            ' Put this as the result
            GetPasswordCode = sCode

        Catch er As Exception
            ' set function return value to an empty string
            GetPasswordCode = ""

        End Try

    End Function

    ''' <summary>
    ''' Disconnects whichever client the current FTPisSecure setting selects and returns True. Any
    ''' exception, including one from a client that was never created, is swallowed, and the
    ''' function then ends on its default False.
    ''' </summary>
    Public Function KellermanDisconnect() As Boolean
        Try
            If ButtonProps.FTPisSecure Then
                _sftp.Disconnect()
                ' Format(Now, "HHmmss") stamps the log line with a 24-hour time without
                ' separators; 2:30:05 PM gives 143005.
                writelog(2, "SFTP:" & Format(Now, "HHmmss") & "Disconnected")
            Else
                _ftp.Disconnect()
                writelog(2, "FTP:" & Format(Now, "HHmmss") & "Disconnected")
            End If
            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Creates a new client on every call, replacing the shared _sftp or _ftp, fills in the host,
    ''' credentials, overwrite flag, timeout and port from ButtonProps, and then connects.
    ''' ButtonProps.FTPisSecure decides which client is built. The setup runs outside the Try, so
    ''' errors there reach the caller. A failed Connect is shown, logged and returned as False, and
    ''' the unconnected client stays assigned.
    ''' </summary>
    Public Function KellermanConnect(ByVal isSecureFTP As Boolean) As Boolean
        '' Connects to the FTP Server as configured by the Configuration module.
        ''  FTP connectivity
        writelog(2, "KellermanConnect:" & ButtonProps.HttpServer & " as " & ButtonProps.HttpServerUserName)
        If ButtonProps.FTPisSecure Then
            _sftp = New KellermanSoftware.NetSFtpLibrary.SFTP("SFTP_LICENSE_USER", "SFTP_LICENSE_KEY")
            writelog(2, "KellermanConnect:SFTP object created")
            _sftp.HostAddress = ButtonProps.HttpServer
            _sftp.OverwriteFiles = True
            _sftp.ReadWriteTimeout = Int32.Parse("30000")
            _sftp.Proxy.Type = KellermanSoftware.NetSFtpLibrary.ProxyType.NONE
            _sftp.Proxy.Host = ButtonProps.HttpServer
            _sftp.Password = ButtonProps.HttpServerPassword
            _sftp.UserName = ButtonProps.HttpServerUserName
            ' SFTP uses the standard SSH port 22, while the plain FTP branch uses the standard FTP
            ' port 21.
            _sftp.Port = Int32.Parse("22")
        Else

            _ftp = New KellermanSoftware.NetFtpLibrary.FTP("FTP_LICENSE_USER", "FTP_LICENSE_KEY")
            writelog(2, "KellermanConnect:FTP object created")
            _ftp.HostAddress = ButtonProps.HttpServer
            _ftp.OverwriteFiles = True
            _ftp.ReadWriteTimeout = Int32.Parse("30000")
            _ftp.Proxy.Type = KellermanSoftware.NetFtpLibrary.ProxyType.NONE
            _ftp.Proxy.Host = ButtonProps.HttpServer
            _ftp.Password = ButtonProps.HttpServerPassword
            _ftp.UserName = ButtonProps.HttpServerUserName
            _ftp.Port = Int32.Parse("21")
        End If
        Try
            If ButtonProps.FTPisSecure Then
                _sftp.Connect()
                writelog(2, "SFTP: Connected to " & ButtonProps.HttpServer)
            Else
                _ftp.Connect()
                writelog(2, "FTP: Connected to " & ButtonProps.HttpServer)
            End If
            Return True
        Catch ex As Exception
            fujShowMessage("SFTP Failed" & vbCrLf & Err.Description, False, False, True)
            WriteLog(2, "SFTP connection Failed:" & Err.Description)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Uploads the whole local directory into HttpSubFolder through the shared _sftp client, which
    ''' must already be connected. The transfer runs asynchronously while the modal progress form
    ''' receives progress and completion events, and ShowDialog blocks until that form closes. The
    ''' function returns "success", or an error text when the local folder is missing or the setup
    ''' throws.
    ''' </summary>
    Public Function FTP_UploadDirKellerman(ByVal PathName As String) As String
        Dim errorstring As String = ""
        Dim InFileName As String = ""
        Dim outFileName As String = ""

        Try
            Dim localPath As String = ""
            Dim RemoteName As String = ""

            If Directory.Exists(PathName) Then


            Else
                errorstring = "Local Path not found"
                Return errorstring
            End If
            localPath = PathName
            RemoteName = ButtonProps.HttpServer
            Dim FTPSubfolder As String = ""
            FTPSubfolder = ButtonProps.HttpSubFolder
            Dim ShortFname As String = System.IO.Path.GetFileName(PathName)

            Dim formProgress As New frmProgressForm()
            formProgress.Sftp = _sftp
            formProgress.IsDownloading = False


            ' The handlers are attached before the upload starts so the progress form cannot miss
            ' early events.
            AddHandler _sftp.FileProgressEvent, AddressOf formProgress.FtpProgressEvent
            AddHandler _sftp.TransferCompleteEvent, AddressOf formProgress.FtpTransferCompleteEvent
            _sftp.UploadDirectoryAsync(localPath, FTPSubfolder)

            formProgress.ShowDialog()
            ' The handlers are detached once the dialog closes, so repeated calls do not stack
            ' subscriptions on the long-lived client or keep old progress forms reachable through
            ' it.
            RemoveHandler _sftp.FileProgressEvent, AddressOf formProgress.FtpProgressEvent
            RemoveHandler _sftp.TransferCompleteEvent, AddressOf formProgress.FtpTransferCompleteEvent


            Try

            Catch ex As Exception
                errorstring = "Error in uploading file to FTP"
                fujShowMessage(errorstring & " " & Err.Description & " " & localPath, False, False, True)
            End Try
            errorstring = "success"
        Catch ex As Exception
            errorstring = "Error in uploading file to FTP"
            MsgBox(errorstring & " " & Err.Description)
        End Try

        Return errorstring

    End Function
    ''' <summary>
    ''' Starts uploading one local file as FTPName under HttpSubFolder, creating and connecting the
    ''' selected client first if it does not exist yet. The upload is asynchronous, so True means
    ''' the transfer was started, not that it finished. A missing local file, a missing remote
    ''' folder or any exception returns False, the last two with a dialog.
    ''' </summary>
    Public Function FTP_UploadFileKellerman(ByVal fileName As String, ByVal FTPName As String) As Boolean
        Dim errorstring As String = ""
        Dim InFileName As String = ""
        Dim outFileName As String = ""

        Try
            Dim localFileName As String = ""
            Dim RemoteFilename As String = ""

            If File.Exists(fileName) Then


            Else
                errorstring = "FTP: Local file not found:"
                WriteLog(2, errorstring & fileName)
                Return False
            End If
            localFileName = fileName
            ' With HttpSubFolder "in" and FTPName "a.pdf" the remote name is "in/a.pdf". With an
            ' empty subfolder, FTPName is used exactly as given.
            RemoteFilename = If(ButtonProps.HttpSubFolder = "", FTPName, ButtonProps.HttpSubFolder & "/" & FTPName)
            Dim FTPSubfolder As String = ""
            FTPSubfolder = ButtonProps.HttpSubFolder
            writelog(2, "FTP_UploadFileKellerman: Source(" & fileName & ")Dest(" & FTPName & ")")

            If ButtonProps.FTPisSecure Then
                ' Only a client that was never created gets connected here. An existing client is
                ' reused as it is, connected or not.
                If _sftp Is Nothing Then
                    KellermanConnect(ButtonProps.FTPisSecure)
                End If
            Else
                If _ftp Is Nothing Then
                    KellermanConnect(ButtonProps.FTPisSecure)
                End If
            End If

            If ButtonProps.FTPisSecure Then
                If Not _sftp.DirectoryExists(ButtonProps.HttpSubFolder) Then
                    fujShowMessage("The Target SFTP folder does not exist :" & ButtonProps.HttpSubFolder, False, False, True)
                    Return False
                End If
                If Not _sftp.FileExists(RemoteFilename) Then
                    Dim formProgress As New frmProgressForm()
                    _sftp.UploadFileAsync(fileName, RemoteFilename)
                    writelog(2, "FTP_UploadFileKellerman: Successfull Upload")
                Else
                    _sftp.UploadFileAsync(fileName, RemoteFilename)
                    fujShowMessage("File already exists but was uploaded!", False, False, True)
                    writelog(2, "FTP_UploadFileKellerman: File exists but was Uploaded")
                End If
            Else
                If Not _ftp.DirectoryExists(ButtonProps.HttpSubFolder) Then
                    fujShowMessage("The Target FTP folder does not exist :" & ButtonProps.HttpSubFolder, False, False, True)
                    Return False
                End If
                If Not _ftp.FileExists(RemoteFilename) Then
                    _ftp.UploadFileAsync(fileName, RemoteFilename)
                    writelog(2, "FTP_UploadFileKellerman: Successfull Upload")
                Else
                    _ftp.UploadFileAsync(fileName, RemoteFilename)
                    fujShowMessage("File already exists but was uploaded!", False, False, True)
                    writelog(2, "FTP_UploadFileKellerman: File exists but was Uploaded")
                End If
            End If

            Return True
        Catch ex As Exception
            errorstring = "Error in uploading file to FTP"
            fujShowMessage(errorstring & " " & Err.Description, False, False, True)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Checks whether a file with the same bare name exists in HttpSubFolder on the server, using
    ''' the client that FTPisSecure selects. For "C:\out\a.pdf" with subfolder "in" it checks
    ''' "in/a.pdf". Any exception, such as a client not yet created, gives False, so False does not
    ''' separate absence from failure.
    ''' </summary>
    Public Function FTP_KellermanExists(ByVal FileName As String) As Boolean
        Dim errorstring As String = ""
        Dim InFileName As String = ""
        Dim outFileName As String = ""

        Try
            Dim localFileName As String = ""
            Dim RemoteFilename As String = ""


            localFileName = FileName
            RemoteFilename = ButtonProps.HttpServer
            Dim FTPSubfolder As String = ""
            FTPSubfolder = ButtonProps.HttpSubFolder
            Dim fname As String = System.IO.Path.GetFileName(FileName)

            If ButtonProps.FTPisSecure Then
                Return _sftp.FileExists(FTPSubfolder & "/" & fname)
            End If
            Return _ftp.FileExists(FTPSubfolder & "/" & fname)


        Catch ex As Exception

            Return False
        End Try


    End Function

    ''' <summary>
    ''' Uploads one file over FTP with SSL through FtpWebRequest, independent of the shared library
    ''' clients, to HttpServer/subfolder/name. When SavetoXML is on, it also uploads a companion XML
    ''' file. It returns "success" or an error text, and errors are also shown to the user.
    ''' </summary>
    Public Function FTP_UploadFile2(ByVal fileName As String) As String
        Dim errorstring As String = ""
        Dim InFileName As String = ""
        Dim outFileName As String = ""

        Try
            Dim localFileName As String = ""
            Dim RemoteName As String = ""

            If File.Exists(fileName) Then


            Else
                errorstring = "Local file not found"
                Return errorstring
            End If
            localFileName = fileName
            RemoteName = ButtonProps.HttpServer
            Dim FTPSubfolder As String
            FTPSubfolder = ""

            ' The remote subfolder is the SQL database name with a trailing "sql" in any case cut
            ' off, so "ClaimsSQL" gives "Claims". Any other name sends the file to one fixed
            ' folder.
            If ButtonProps.indexSQLDBName.ToLower.EndsWith("sql") Then
                FTPSubfolder = ButtonProps.indexSQLDBName.Remove(ButtonProps.indexSQLDBName.Length - 3, 3)
            Else
                FTPSubfolder = "ImageRamp"
            End If
            Dim Loop_Insufficient_Destination_Storage_Count As Integer = 0
            Dim ShortFname As String = Path.GetFileName(fileName)
            RemoteName = RemoteName & "/" & FTPSubfolder & "/" & ShortFname
            Dim ftpRequest As FtpWebRequest = WebRequest.Create(RemoteName)
            With ftpRequest
                .Credentials = New NetworkCredential(ButtonProps.HttpServerUserName, ButtonProps.HttpServerPassword)
                .KeepAlive = True
                .UseBinary = True
                .UsePassive = True
                .EnableSsl = True
                .Method = WebRequestMethods.Ftp.UploadFile
                ' FtpWebRequest timeouts are in milliseconds, so 180000 allows three minutes.
                .Timeout = 180000
            End With
            Dim strZoneFile As FileStream
            Dim ftpBuffer() As Byte
            Dim ftpResponseStream As Stream

            Try

                strZoneFile = File.OpenRead(localFileName)
                ' The whole file is read into one buffer, so its length must fit in an Integer. An
                ' empty file gives ReDim(-1), a zero-length array, and an empty upload.
                ReDim ftpBuffer(CInt(strZoneFile.Length) - 1)
                strZoneFile.Read(ftpBuffer, 0, ftpBuffer.Length)
                strZoneFile.Close()
                ftpResponseStream = ftpRequest.GetRequestStream

                ftpResponseStream.Write(ftpBuffer, 0, ftpBuffer.Length)
                ftpResponseStream.Close()
                ftpResponseStream.Dispose()
                ' A companion file with the same base name and a .xml extension, from the same
                ' local folder, is uploaded beside the main file in ASCII mode (UseBinary False)
                ' on a connection that is not kept alive. If that file is missing, OpenRead throws
                ' and the error text is returned even though the main file was already sent.
                If ButtonProps.SavetoXML Then
                    localFileName = System.IO.Path.GetDirectoryName(fileName) & "\" & System.IO.Path.GetFileNameWithoutExtension(fileName) & ".xml"
                    Dim ftp2Request As System.Net.FtpWebRequest = WebRequest.Create(ButtonProps.HttpServer & "/" & FTPSubfolder & "/" & Path.GetFileName(localFileName))
                    With ftp2Request
                        .Credentials = New NetworkCredential(ButtonProps.HttpServerUserName, ButtonProps.HttpServerPassword)
                        .KeepAlive = False
                        .UseBinary = False
                        .UsePassive = True
                        .EnableSsl = True
                        .Method = WebRequestMethods.Ftp.UploadFile
                        .Timeout = 180000
                    End With

                    Dim strXMlFile As FileStream = File.OpenRead(localFileName)
                    Dim ftp2Buffer(CInt(strXMlFile.Length) - 1) As Byte
                    strXMlFile.Read(ftp2Buffer, 0, ftp2Buffer.Length)
                    strXMlFile.Close()
                    Dim ftp2ResponseStream As Stream = ftp2Request.GetRequestStream

                    ftp2ResponseStream.Write(ftp2Buffer, 0, ftp2Buffer.Length)
                    ftp2ResponseStream.Close()
                    ftp2ResponseStream.Dispose()
                End If
                writelog(2, "   FTP_UploadFile2: Saved to FTPserver")

            Catch ex As Exception
                errorstring = "Error in uploading file to FTP"
                fujShowMessage(errorstring & " " & Err.Description & " " & localFileName, False, False, True)
                Return errorstring
            End Try
            errorstring = "success"
        Catch ex As Exception
            errorstring = "Error in uploading file to FTP"
            MsgBox(errorstring & " " & Err.Description)
        End Try
        Return errorstring

    End Function

    ''' <summary>
    ''' Wraps a value in double quotes for a process command line. Embedded quotes get a backslash,
    ''' and trailing backslashes are doubled so the closing quote is not read as escaped. Nothing is
    ''' treated as "". For example, C:\dir\ becomes "C:\dir\\" and say "hi" becomes "say \"hi\"".
    ''' </summary>
    Private Function QuoteArgument(ByVal value As String) As String
        If value Is Nothing Then value = ""
        Dim escaped As String = value.Replace("""", "\""")
        Dim trailing As Integer = 0
        ' Counts only the run of backslashes at the very end of the escaped text, which is the run
        ' that would sit directly before the closing quote.
        Do While trailing < escaped.Length AndAlso escaped(escaped.Length - 1 - trailing) = "\"c
            trailing += 1
        Loop
        Return """" & escaped & New String("\"c, trailing) & """"
    End Function

    ''' <summary>
    ''' Runs the Windows net use command with no window and waits for it to exit, opening a
    ''' connection to the share at IPAddr with the given credentials. A host without a leading \\
    ''' gets one, so "server1" becomes \\server1. Each value goes through QuoteArgument, so spaces
    ''' inside a value stay within one argument.
    ''' </summary>
    Public Sub OpenConnection(ByVal IPAddr As String, ByVal UserName As String, ByVal Password As String)

        Try
            Dim NEturl As New System.Diagnostics.Process
            NEturl.StartInfo.FileName = "net"
            writelog(2, "ModuleComm: Connecting to " & IPAddr & " using login " & UserName)
            If Microsoft.VisualBasic.Left(IPAddr, 2) <> "\\" Then
                NEturl.StartInfo.Arguments = "use " & QuoteArgument("\\" & IPAddr) & " /user:" & QuoteArgument(UserName) & " " & QuoteArgument(Password) & " "
            Else
                NEturl.StartInfo.Arguments = "use " & QuoteArgument(IPAddr) & " /user:" & QuoteArgument(UserName) & " " & QuoteArgument(Password) & " "
            End If
            NEturl.StartInfo.CreateNoWindow = True
            ' Output redirection and CreateNoWindow take effect only when UseShellExecute is
            ' False.
            NEturl.StartInfo.UseShellExecute = False
            NEturl.StartInfo.RedirectStandardOutput = True
            NEturl.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            NEturl.Start()
            NEturl.WaitForExit()

        Catch ex As Exception
            Dim msg As String
            msg = "Error opening connection  " & "\\" & IPAddr & " /user:" & UserName & " " & Password & " "
            fujShowMessage(msg & " " & Err.Description, False, False, True)
        End Try
    End Sub

    Public Sub CloseConnection(ByVal IPAddr As String)

        Try

        Catch ex As Exception
            Dim msg As String
            msg = "problem closing ip connection"
            MsgBox(msg & " " & Err.Description)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Posts the PDF as one multipart/form-data part, plus the XML file when inFileXML is not "",
    ''' to HttpServer. Each part carries an attachment disposition with its file name. The
    ''' Object-typed variables are bound late, at run time. The call blocks on Result until the
    ''' reply arrives. The reply body goes into the shared strHttpUploadServerReply whatever the
    ''' status, and True means a success status. Missing files or any exception return False, and
    ''' only the missing files are logged.
    ''' </summary>
    Public Function SaveToRestURL(ByVal inFilePDF As String, ByVal inFileXML As String) As Boolean
        Try
            Dim Url As String = ButtonProps.HttpServer
            Dim formData As Object = New MultipartFormDataContent()
            If Not IO.File.Exists(inFilePDF) Then
                WriteLog(2, "SavetoRestURL: Input file does not exist")
                Return False
            End If
            Dim fileContent As ByteArrayContent = New ByteArrayContent(IO.File.ReadAllBytes(inFilePDF))
            fileContent.Headers.ContentType = New MediaTypeHeaderValue("application/pdf")
            fileContent.Headers.ContentDisposition = New System.Net.Http.Headers.ContentDispositionHeaderValue("attachment") _
                                                   With {
                                                        .FileName = System.IO.Path.GetFileName(inFilePDF)
                                                        }
            formData.Add(fileContent)
            ' An empty inFileXML sends the PDF alone. A named XML file that is missing stops the
            ' upload before anything is sent.
            If inFileXML <> "" Then
                If Not IO.File.Exists(inFileXML) Then
                    WriteLog(2, "SavetoRestURL: XML file does not exist")
                    Return False
                End If
                Dim xmlContent As ByteArrayContent = New ByteArrayContent(IO.File.ReadAllBytes(inFileXML))
                xmlContent.Headers.ContentType = New MediaTypeHeaderValue("text/xml")
                xmlContent.Headers.ContentDisposition = New System.Net.Http.Headers.ContentDispositionHeaderValue("attachment") _
                                                       With {
                                                            .FileName = System.IO.Path.GetFileName(inFileXML)
                                                            }

                formData.Add(xmlContent)
            End If

            ' The HttpClient is disposed when the Using block ends, after the reply body has been
            ' read and the status checked.
            Using client As Object = New HttpClient()
                Dim response As Object = client.PostAsync(Url, formData)
                strHttpUploadServerReply = response.Result.Content.ReadAsStringAsync().Result
                If response.Result.IsSuccessStatusCode Then
                    Return True
                Else
                    WriteLog(2, "SavetoRestURL: Rest upload response " & strHttpUploadServerReply)
                    Return False
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
