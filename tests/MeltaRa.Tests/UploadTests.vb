Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>Uploads against the test hosts that .ci/hosts.sh starts on 127.0.0.1 (FTP 21, SFTP 22 as KellermanConnect uses, REST).</summary>
Public Class UploadTests
    ''' <summary>
    ''' Each host setting can be overridden by an environment variable; the defaults match the local
    ''' test hosts.
    ''' </summary>
    Private Shared ReadOnly Hosts As String = If(Environment.GetEnvironmentVariable("HOSTS_DIR"), "/tmp/ci-hosts")
    Private Shared ReadOnly User As String = If(Environment.GetEnvironmentVariable("HOSTS_USER"), "ftptest")
    Private Shared ReadOnly Pass As String = If(Environment.GetEnvironmentVariable("HOSTS_PASS"), "ftptest-pw")
    ''' <summary>
    ''' Need later takes the port back out of this URL as the third colon-separated part.
    ''' </summary>
    Private Shared ReadOnly RestUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("REST_PORT"), "8765")
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "MeltaRaUpload_" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Texts of the dialogs that Answering handled, in the order they appeared; tests compare the
    ''' whole list, so an unexpected dialog fails them.
    ''' </summary>
    Private ReadOnly Shown As New List(Of String)

    ''' <summary>Starts the station on a 2-pages-per-document profile.</summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Dir, "out"))
        Dim profile = Path.Combine(Dir, "profile.ini")
        ' Only the output folder and the two-pages-per-document rule are in the file; the upload
        ' settings are put straight onto ButtonProps after start.
        File.WriteAllLines(profile, {"ImageRamp Profile", "[io]", "DestFolder=" & Path.Combine(Dir, "out"), "[splitting]", "PagesPerDoc=2", "SplitMode=2"})
        Dim site = Path.Combine(Dir, "site.ini")
        File.WriteAllLines(site, {"[General]", "ScannerSerial=UP-1", "Language=English", "SelectedProfile=" & profile})
        ' As the program starts: no settings of another test's profile (clean-up) are left over.
        ButtonProps = Nothing : dfBarCode = Nothing
        StartStation(site)
        ' Set after start, since the site file carries no LoggingLevel.
        IRSession.LoggingLevel = 1
        ButtonProps.HttpServer = "127.0.0.1" : ButtonProps.HttpServerUserName = User : ButtonProps.HttpServerPassword = Pass
        ButtonProps.HttpSubFolder = "upload" : ButtonProps.NameMask = "" : ButtonProps.indexSQLDBName = ""
        ' Each test starts from plain FTP into the upload sub folder with no name mask, index
        ' database, REST or XML; tests switch on only what they exercise.
        ButtonProps.FTPisSecure = False : ButtonProps.UseRestServices = False : ButtonProps.SavetoXML = False
    End Sub

    Private Shared Sub Need(ByVal port As Integer, ByVal what As String)
        Try
            Using c As New TcpClient
                ' Wait returns False on timeout, and a refused connection faults the task with an
                ' AggregateException, caught below; both cases reach the same failure message.
                If c.ConnectAsync("127.0.0.1", port).Wait(2000) AndAlso c.Connected Then Return
            End Using
        Catch ex As AggregateException
        End Try
        Assert.Fail(what & " test host is not running on 127.0.0.1:" & port & " (start it with .ci/hosts.sh start)")
    End Sub

    Private Function NewFile(ByVal ext As String) As String
        ' An 8-character GUID prefix keeps names unique, and writing the file's own path as its
        ' content lets AssertSame tell uploads apart.
        Dim f = Path.Combine(Dir, "up_" & Guid.NewGuid.ToString("N").Substring(0, 8) & ext)
        File.WriteAllText(f, "payload " & f)
        Return f
    End Function

    Private Shared Sub Click(ByVal c As Control)
        ' Invokes the protected OnClick through reflection, which raises Click whether or not the
        ' button is visible or enabled, unlike PerformClick.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs job on the UI context the station runs on, while a timer answers each dialog it opens: frmMsgBox (OK) and frmUploadConfirm (Next, or Back), noting what they show in Shown.</summary>
    Private Sub Answering(ByVal job As Action, Optional ByVal back As Boolean = False)
        ' Remembers dialogs already answered, so a dialog still closing on a later tick is not
        ' pressed or recorded twice.
        Dim seen As New HashSet(Of Form)
        Using t As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList
                                       ' seen.Add returns False for a form already handled, which
                                       ' skips it.
                                       If Not f.Visible OrElse Not seen.Add(f) Then Continue For
                                       If TypeOf f Is frmMsgBox Then
                                           Shown.Add(DirectCast(f, frmMsgBox).txtMessage.Text) : DirectCast(f, frmMsgBox).cmdOK.PerformClick()
                                       ElseIf TypeOf f Is frmUploadConfirm Then
                                           Dim u = DirectCast(f, frmUploadConfirm)
                                           Shown.Add(u.lblMessage.Text & "|" & u.cmdBack.Visible)
                                           Click(If(back, u.cmdBack, u.cmdNext))
                                       Else
                                           ' Other forms are not counted as handled, so they are
                                           ' looked at again on later ticks.
                                           seen.Remove(f)
                                       End If
                                   Next
                               End Sub
            ' Gives the test thread a WindowsFormsSynchronizationContext, the same kind of UI
            ' context the station runs on, so work the job posts back returns to this thread.
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            t.Start()
            ' The job runs synchronously; the timer only fires while the job pumps messages, such
            ' as inside a modal dialog.
            job()
        End Using
    End Sub

    Private Shared Sub AssertSame(ByVal local As String, ByVal remote As String)
        Assert.True(File.Exists(remote), "not on the server: " & remote)
        ' Compares contents as well as presence, so a truncated or wrong file fails.
        Assert.Equal(File.ReadAllText(local), File.ReadAllText(remote))
    End Sub

    <Fact>
    Public Sub FtpUploadLandsInTheSubFolder()
        Need(21, "FTP")
        Dim f = NewFile(".pdf")
        Answering(Sub() Assert.Equal("success", UploadSplit(f)))
        AssertSame(f, Path.Combine(Hosts, "ftproot", "upload", Path.GetFileName(f)))
        ' Uploading the same file again still returns success but must raise exactly one
        ' already-exists notice.
        Answering(Sub() Assert.Equal("success", UploadSplit(f)))
        Assert.Equal({"File already exists but was uploaded!"}, Shown)
    End Sub

    <Fact>
    Public Sub SftpUploadsFileAndFolderOnOneConnection()
        Need(22, "SFTP")
        ButtonProps.FTPisSecure = True
        Dim a = NewFile(".pdf"), b = NewFile(".pdf")
        Dim folder = Path.Combine(Dir, "batch_" & Guid.NewGuid.ToString("N").Substring(0, 6))
        Directory.CreateDirectory(folder)
        Dim c = Path.Combine(folder, "c.txt")
        File.WriteAllText(c, "in a folder")
        Answering(Sub()
                      ' One connection is opened and reused for both files and the folder, then
                      ' closed; Shown must stay empty throughout.
                      Assert.True(KellermanConnect(True))
                      Assert.True(FTP_UploadFileKellerman(a, Path.GetFileName(a)))
                      Assert.True(FTP_UploadFileKellerman(b, Path.GetFileName(b)))
                      ' The sub folder is switched between calls so the directory upload lands
                      ' under a remote folder named after the local one.
                      ButtonProps.HttpSubFolder = "upload/" & Path.GetFileName(folder)
                      Assert.Equal("success", FTP_UploadDirKellerman(folder))
                      KellermanDisconnect()
                  End Sub)
        Assert.Empty(Shown)
        AssertSame(a, Path.Combine(Hosts, "sftphome", "upload", Path.GetFileName(a)))
        AssertSame(b, Path.Combine(Hosts, "sftphome", "upload", Path.GetFileName(b)))
        AssertSame(c, Path.Combine(Hosts, "sftphome", "upload", Path.GetFileName(folder), "c.txt"))
    End Sub

    <Fact>
    Public Sub RestPostStoresTheFileAndErrorsCarryTheServersReply()
        ' Splitting scheme, host and port at the colons leaves the port at index 2.
        Need(CInt(RestUrl.Split(":"c)(2)), "REST")
        ButtonProps.UseRestServices = True
        Dim f = NewFile(".pdf")
        ButtonProps.HttpServer = RestUrl & "/upload"
        ' With UseRestServices on, UploadSplit posts to HttpServer and returns the server's reply
        ' text.
        Assert.Equal("success", UploadSplit(f))
        AssertSame(f, Path.Combine(Hosts, "rest", Path.GetFileName(f)))
        ButtonProps.HttpServer = RestUrl & "/elsewhere"
        ' An unknown path gives back the server's error text as the result instead of success.
        Assert.Equal("No upload service at /elsewhere", UploadSplit(f))
    End Sub

    <Fact>
    Public Sub FtpUrlUploadsThroughFtpWebRequestWithTls()
        Need(21, "FTP")
        ButtonProps.HttpServer = "ftp://127.0.0.1"
        Dim f = NewFile(".pdf")
        ServicePointManager.ServerCertificateValidationCallback = Function(s, cert, chain, errs) True ' the test host's certificate is self-signed
        Try
            Assert.Equal("success", UploadSplit(f))
        Finally
            ' The callback is process-wide, so it is cleared in Finally and cannot outlive this
            ' test.
            ServicePointManager.ServerCertificateValidationCallback = Nothing
        End Try
        AssertSame(f, Path.Combine(Hosts, "ftproot", "ImageRamp", Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub RefusedLoginAndMissingFilesGiveTheCodesMessagesAndResults()
        Need(21, "FTP") : Need(22, "SFTP")
        ButtonProps.HttpServerPassword = "wrong"
        Answering(Sub()
                      ' Each refused login returns the connect message. The checks below expect
                      ' exactly two dialogs, both starting with SFTP Failed and a line break, and
                      ' neither ending in vbExclamation's numeric text.
                      Assert.Equal("Could not connect to 127.0.0.1", UploadSplit(NewFile(".pdf")))
                      ButtonProps.FTPisSecure = True
                      Assert.Equal("Could not connect to 127.0.0.1", UploadSplit(NewFile(".pdf")))
                  End Sub)
        Assert.Equal(2, Shown.Count)
        Assert.All(Shown, Sub(m) Assert.StartsWith("SFTP Failed" & vbCrLf, m))
        Assert.All(Shown, Sub(m) Assert.False(m.EndsWith(CStr(vbExclamation))))
        ButtonProps.HttpServerPassword = Pass
        Dim missing = Path.Combine(Dir, "gone.pdf")
        ' A missing local file gives a failure result naming the file and opens no dialog, as the
        ' unchanged count of two at the end shows.
        Answering(Sub() Assert.Equal("The upload of gone.pdf failed", UploadSplit(missing)))
        ' Each transfer routine called directly reports the missing file in its own way: False
        ' from SFTP and REST, a message string from FTP_UploadFile2.
        Assert.False(FTP_UploadFileKellerman(missing, "gone.pdf"))
        Assert.False(SaveToRestURL(missing, ""))
        Assert.Equal("Local file not found", FTP_UploadFile2(missing))
        ' WriteLog is expected to return the log file's path; the log must hold a line from each
        ' failing routine.
        Dim log = File.ReadAllText(WriteLog(2, "end"))
        Assert.Contains("SFTP connection Failed:", log)
        Assert.Contains("FTP: Local file not found:" & missing, log)
        Assert.Contains("SavetoRestURL: Input file does not exist", log)
        Assert.Equal(2, Shown.Count)
    End Sub

    <Fact>
    Public Sub ConfirmFormShowsSuccessOrTheErrorAndSteps()
        ' The confirm form reads the shared split list, server reply and loop index rather than
        ' arguments, so these globals are set before it is created.
        SplitFiles(1).LocalPath = "a.pdf" : SplitFiles(2).LocalPath = "b.pdf" : SplitFiles(3).LocalPath = ""
        strHttpUploadServerReply = "success"
        nIndexLoop = 1
        Using f As New frmUploadConfirm
            f.Show() : Application.DoEvents()
            Assert.StartsWith("Success!", f.lblMessage.Text)
            Assert.False(f.cmdBack.Visible)
            ' Next after a success moves nIndexLoop from 1 to 2 and hides the form.
            Click(f.cmdNext)
            Assert.Equal(2, nIndexLoop)
            Assert.False(f.Visible)
        End Using
        strHttpUploadServerReply = "Disk full"
        Using f As New frmUploadConfirm
            f.Show() : Application.DoEvents()
            Assert.Equal("Error!!" & vbCrLf & "Disk full", f.lblMessage.Text)
            ' On an error the reply appears under Error!! and Back is offered.
            Assert.True(f.cmdBack.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StationUploadsEachSplitOfAProcessedDocumentAndShowsTheReply()
        Need(22, "SFTP")
        ButtonProps.FTPisSecure = True
        ButtonProps.SourceFolder = Dir
        Dim doc = NewDocument()
        ' The three pages split into two files and each is uploaded, giving one Success
        ' confirmation per split.
        Answering(Sub() ProcessAndUpload(doc))
        Assert.Equal(2, Shown.Count)
        Assert.All(Shown, Sub(m) Assert.StartsWith("Success!", m))
        For i As Integer = 1 To 2
            AssertSame(SplitFiles(i).LocalPath, Path.Combine(Hosts, "sftphome", "upload", Path.GetFileName(SplitFiles(i).LocalPath)))
        Next
        ' Ends one past the two splits.
        Assert.Equal(3, nIndexLoop)
        Shown.Clear()
        ' A remote folder that does not exist makes the first upload fail; answering Back on the
        ' error returns the loop index to 1.
        ButtonProps.HttpSubFolder = "missing"
        doc = NewDocument()
        Answering(Sub() ProcessAndUpload(doc), back:=True)
        Dim first = Path.GetFileName(SplitFiles(1).LocalPath)
        Assert.Equal({"The Target SFTP folder does not exist :missing", "Error!!" & vbCrLf & "The upload of " & first & " failed|True"}, Shown)
        Assert.Equal(1, nIndexLoop)
        ' Exactly one index desktop form is expected to be open after going back; closing it keeps
        ' it away from later tests.
        Application.OpenForms.OfType(Of TalnoVel.frmIndexDesktop).Single.Close()
    End Sub

    ''' <summary>A three-page TIFF: two split files at two pages per document.</summary>
    Private Function NewDocument() As String
        ' Reuses the station's three-page builder, so two pages per document gives two splits here
        ' as well.
        Return StationTests.ThreePageTiff(Path.Combine(Dir, "st" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".tif"))
    End Function

    <Fact>
    Public Sub TestFtpReportsTheConnectionAndTheSubFolder()
        Need(21, "FTP") : Need(22, "SFTP")
        Using f As New frmSettings With {.StartupTab = "splitting"}
            f.Show() : Application.DoEvents()
            Answering(Sub()
                          ' Three checks in turn: plain FTP, then secure, then secure with a sub
                          ' folder that does not exist; each result is read from the message box
                          ' text.
                          Click(f.btnTestFTP)
                          f.chkIsSecureFTP.Checked = True
                          Click(f.btnTestFTP)
                          f.txtFTPSubFolder.Text = "nowhere"
                          Click(f.btnTestFTP)
                      End Sub)
        End Using
        Assert.Equal({"Connected to 127.0.0.1" & vbCrLf & "The folder upload exists.", "Connected to 127.0.0.1" & vbCrLf & "The folder upload exists.",
                      "Connected to 127.0.0.1, but the folder nowhere does not exist."}, Shown)
    End Sub
End Class
