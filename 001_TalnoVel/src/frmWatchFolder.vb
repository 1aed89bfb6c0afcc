' Manages up to twelve watch slots, each pairing a watched folder with a processing profile, a
' backup folder and an output folder, held in MyWatch and stored in the <WatchFolderSvcSettings>
' section of the INI file. Load reads the slots and the profile list, and in service mode starts
' watching at once. Each timer tick walks the slots the edition allows, and for each one
' WatchFolder opens the ready files, converts or cleans each into an image, passes it to
' ProcessFile and moves the original into the backup folder. A svcstop.txt file beside the
' application ends the process at each check, and the Start and Stop buttons toggle the timer and
' the shared blnIsWatching flag that re-arms it.
Imports O2S.Components.PDF4NET
Public Class frmWatchFolder

    Dim nStopWatch As Boolean
    ''' <summary>
    ''' Number of files WatchFolder handles in the current pass: the folder's file count, or 3 when
    ''' more than 3 are found and the session is not authorized.
    ''' </summary>
    Dim maxFiles As Integer
    Dim nTrialWatchedFiles As Integer = 0

    Dim ProcessCount As Integer
    ''' <summary>
    ''' Index of the MyWatch slot that the text boxes, browse buttons and profile list currently
    ''' edit; set by LoadFolder and, on a profile change, from the form's Tag.
    ''' </summary>
    Dim SelectedFolder As Integer

    Private Sub frmWatchFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.StatusLabel1.Text = ""

        ' Both pictures share one position, so toggling their Visible flags in Start and Stop
        ' swaps them in place.
        picWatching.Top = picStopped.Top
        loadFolders()
        LoadProfile()
        ' The form's Tag holds the slot number; optProfile_SelectedIndexChanged converts it with
        ' CInt to choose the slot it fills and saves.
        optProfile.Tag = Me.Tag
        cmdBrowseFolder1.Tag = Me.Tag
        cmdBrowseOut1.Tag = Me.Tag
        cmdBackup1.Tag = Me.Tag
        ' In service mode Save is disabled and watching starts without a button press, unless the
        ' session is authorized but lacks folder watching.
        If RunningAsService And LanmeRixSession.RunAsService Then
            cmdSaveApply.Enabled = False
            If True Then
                ' A stop file left by an earlier stop request is removed first, since
                ' checkSvcStatus would otherwise exit the application as soon as watching begins.
                If IO.File.Exists(App_Path() & "\svcstop.txt") Then
                    IO.File.Delete(App_Path() & "\svcstop.txt")
                End If
                If LanmeRixSession.Authorized And Not LanmeRixSession.isFolderWatching Then
                    Exit Sub
                End If
                blnIsWatching = True
                StartWatch()
            End If
        End If

    End Sub

    Private Sub StartWatch()

        WriteLog("******Watch Job Start: " & Now.ToString & ", Version: " & GDImaging.GetVersion.ToString)

        ' Enables only the timer and buttons; unlike cmdStart_Click it does not swap the pictures
        ' or reset the exception count.
        TimerWatch.Enabled = True
        cmdStart.Enabled = False
        cmdStopProcess.Enabled = True

        checkSvcStatus()

    End Sub

    ''' <summary>
    ''' Shows slot FolderId in the three text boxes, colouring a box red when its directory does not
    ''' exist, and makes that slot the one the browse buttons change.
    ''' </summary>
    Public Sub LoadFolder(ByVal FolderId As Integer)
        txtFolder1.Text = MyWatch(FolderId).Folder
        If IO.Directory.Exists(MyWatch(FolderId).Folder) Then
            txtFolder1.BackColor = Color.White
        Else
            txtFolder1.BackColor = Color.Red
        End If

        txtBackup1.Text = MyWatch(FolderId).Backup
        If IO.Directory.Exists(MyWatch(FolderId).Backup) Then
            txtBackup1.BackColor = Color.White
        Else
            txtBackup1.BackColor = Color.Red
        End If

        txtOut1.Text = MyWatch(FolderId).Output
        If IO.Directory.Exists(MyWatch(FolderId).Output) Then
            txtOut1.BackColor = Color.White
        Else
            txtOut1.BackColor = Color.Red
        End If
        optProfile.Text = MyWatch(FolderId).Profile
        SelectedFolder = FolderId

    End Sub

    ''' <summary>
    ''' Returns the slot's profile name, or an empty string when none is set.
    ''' </summary>
    Public Function LoadNodes(ByVal nodeID As Integer) As String
        If MyWatch(nodeID).Profile <> "" Then
            Return MyWatch(nodeID).Profile
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Each tick runs one full pass over the slots. The timer is stopped for the pass so a slow
    ''' pass cannot overlap the next tick, and it is re-enabled at the end only while blnIsWatching
    ''' is still True.
    ''' </summary>
    Private Sub TimerWatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWatch.Tick
        ' Slots scanned per pass: 3 for the Pro edition, 1 otherwise, and 12 when AdvancedServices
        ' is set, which overrides both; a non-Pro session with AdvancedServices still scans slots
        ' 1 to 12.
        Dim nTotal As Integer = 3
        TimerWatch.Stop()

        checkSvcStatus()
        TimerWatch.Enabled = False
        checkSvcStatus()

        If Not LanmeRixSession.IsProEdition Then
            nTotal = 1
        End If
        If LanmeRixSession.AdvancedServices Then nTotal = 12
        ' An exception in any slot ends the loop for the remaining slots; it is logged and the
        ' timer is still re-armed below.
        Try
            For nindex As Integer = 1 To nTotal
                If LanmeRixSession.isFolderWatching = True Then
                    ' BackupFolder and DestinationPath are shared settings that WatchFolder and
                    ' the processing read, so they are set from this slot before each call.
                    ButtonProps.BackupFolder = MyWatch(nindex).Backup
                    ButtonProps.DestinationPath = MyWatch(nindex).Output
                    WatchFolder(MyWatch(nindex).Folder, MyWatch(nindex).Profile)
                End If
            Next
        Catch ex As Exception
            WriteLog("WatchFolder TimerWatch_Tick: " & ex.ToString)
        End Try
        lblTitle.Text = "Waiting for Files "
        If blnIsWatching Then TimerWatch.Enabled = True
    End Sub

    Private Sub WatchFolder(ByVal folderName As String, ByVal ProfileName As String)
        Dim nTrialFiles As Integer
        Try

            checkSvcStatus()
            Dim objFileItems As New FileItems()
            Dim fn As String = ""
            Dim i As Integer

            Dim Res As GdPicture11.GdPictureStatus
            Dim LogFile As String
            ' The collection is indexed from 1, matching the loop below.
            objFileItems = OpenFolderToCollection(folderName)
            ' An empty folder returns before the profile is loaded, so idle slots cost only a
            ' directory scan.
            If objFileItems.Count = 0 Then
                Exit Sub
            End If

            ' The profile's own destination would replace the slot's output folder set by the timer.
            Dim slotOutput As String = ButtonProps.DestinationPath
            OALoadSettings(ProfileName)
            ButtonProps.DestinationPath = slotOutput

            lblTitle.Text = "Watching " & ProfileName & ":  " & objFileItems.Count.ToString & " files found"
            Application.DoEvents()
            WriteLog("  Watching  " & ProfileName & ":  " & objFileItems.Count.ToString & " files found")

            ' The backup folder must exist before files are moved into it; its path is the slot's,
            ' set by the timer.
            If Not IO.Directory.Exists(ButtonProps.BackupFolder) Then
                IO.Directory.CreateDirectory(ButtonProps.BackupFolder)
            End If

            ' Unauthorized sessions handle at most 3 files per pass; with 10 files found, 3 are
            ' handled and moved now, and the other 7 stay in the folder for later ticks.
            If objFileItems.Count > 3 And Not LanmeRixSession.Authorized Then
                maxFiles = 3
                WriteLog("  Trial version restricted to 3 files per cycle  ")
            Else
                maxFiles = objFileItems.Count
            End If

            For i = 1 To maxFiles
                Dim LastName As String
                Dim ext As String
                Dim backupName As String
                Dim ShortName As String

                checkSvcStatus()


                LastName = objFileItems(i).FullPath
                ext = LCase(System.IO.Path.GetExtension(LastName))

                ShortName = System.IO.Path.GetFileName(LastName)
                ' Page count and the loaded picture are reset so nothing from the previous file
                ' carries over.
                mvarPagecount = 0
                GDImaging.ClearGdPicture()


                If nTrialFiles > 0 Then
                    ShortName = System.IO.Path.GetFileName(LastName)
                End If

                ' This provides a means to wait for a file to finish copying to the watch folder
                Try
                    Dim sr As New IO.StreamReader(LastName)
                    sr.Close()
                Catch ex As Exception
                    ' A file that cannot be opened, for instance one still being written, stays in
                    ' the watch folder and is tried again on a later tick.
                    GoTo SkipFile
                End Try


                ' Silent mode keeps the viewer from raising message boxes while watching runs
                ' unattended.
                If blnIsWatching Then GdViewer1.SilentMode = True
                Res = GdViewer1.DisplayFromFile(LastName)
                ' A display failure is only logged; the file is still processed, and the
                ' m_CurrentImage test below decides whether it is rejected.
                If Res <> GdPicture11.GdPictureStatus.OK Then
                    WriteExceptionLog("WatchFolder", "Viewing problem " & LastName & " (" & Res.ToString & ")")
                End If

                lblFile.Text = "Processing: " & System.IO.Path.GetFileName(LastName)
                Application.DoEvents()

                ' The backup path is the backup folder plus the file name; getBackupFileName adds
                ' a numeric suffix when that name is already taken.
                LogFile = ButtonProps.BackupFolder & "\" & System.IO.Path.GetFileName(LastName)
                backupName = getBackupFileName(LogFile)
                ActiveFile.OriginalFile = LastName


                If ext = ".pdf" Then
                    ' The single-line If puts every statement after Else in the Else branch: with
                    ' SplitWithRegex the PDF is only marked searchable, otherwise it is converted
                    ' to an image with GDConvertPDF2TIF and marked not searchable. SourcePDF is
                    ' set in both cases by the next line.
                    If ButtonProps.SplitWithRegex Then ActiveFile.ISSearchablePDF = True Else ActiveFile.SourcePDF = LastName : ActiveFile.ActiveImage = GDConvertPDF2TIF(LastName, False, PBarPage, lblPage) : ActiveFile.ISSearchablePDF = False
                    ActiveFile.SourcePDF = LastName
                    ActiveFile.ISPDF = True
                    Application.DoEvents()
                ElseIf ext = ".tif" Or ext = ".tiff" Then
                    ' TIFF files are used directly as the working image, with no PDF source.
                    ActiveFile.ActiveImage = LastName
                    ActiveFile.ISPDF = False
                    ActiveFile.SourcePDF = ""
                    ActiveFile.ISSearchablePDF = False
                ElseIf ext = ".jpg" Or ext = ".jpeg" Or ext = ".png" Then
                    mvarPagecount = 1
                    ActiveFile.ActiveImage = LastName
                    ActiveFile.ISPDF = False
                    ActiveFile.SourcePDF = ""
                End If

                ' The page count is recomputed from whatever image is now active.
                mvarPagecount = mesGetPageCount(ActiveFile.ActiveImage)

                ' When the profile has cleanup steps, the active image is replaced by the cleaned
                ' result.
                If ButtonHasCleanup() Then
                    ActiveFile.ActiveImage = GDProcessTIFFile(ActiveFile.ActiveImage, False, PBarPage, lblPage, GdViewer1)
                End If


                ' An m_CurrentImage of 0 means no image was loaded; the file is renamed in place
                ' with a .reject suffix and counted as an exception.
                If m_CurrentImage = 0 Then
                    mvarExceptionCount += 1
                    ActiveFile.OriginalFile = LastName & ".reject"
                    WriteLog("  File Rejected, Unable to open the TIf image")
                    MoveFile(LastName, ActiveFile.OriginalFile)

                Else

                    GdViewer1.CloseDocument()
                    Res = GdViewer1.DisplayFromGdPictureImage(m_CurrentImage)

                    ' ProcessFile applies the profile to the active image; only afterwards is the
                    ' original moved to the backup name, which takes it out of the watch folder.
                    ProcessFile(ActiveFile.ActiveImage, PBarPage, lblPage, GdViewer1)
                    GdViewer1.CloseDocument()
                    GDImaging.ClearGdPicture()
                    MoveFile(LastName, backupName)

                    GdViewer1.CloseDocument()

                    lblPage.Text = ""
                End If
' Both skipped and processed files reach this point, so the status line always shows the running
' exception count.
SkipFile:
                My.Forms.frmMain.StatusLabel1.Text = "Watching (" & mvarExceptionCount.ToString & " exceptions found)"
                GdViewer1.Clear()
            Next i
            lblFile.Text = ""

            lblPage.Text = "Watching Folders"
        Catch ex As Exception
            WriteExceptionLog("WatchFolder", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Ends the process when svcstop.txt exists in the application folder. It is called on start,
    ''' on each tick, for each folder and for each file, so a stop request takes effect between
    ''' files.
    ''' </summary>
    Private Sub checkSvcStatus()
        Try
            If IO.File.Exists(App_Path() & "\svcstop.txt") Then
                Application.Exit()
                End
            End If
        Catch ex As Exception
            WriteExceptionLog("checkSvcStatus", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns origfileName when no file has that name, or else the first free name with _1 to
    ''' _1000 before the extension. For example, with C:\bk\a.tif and C:\bk\a_1.tif taken it returns
    ''' C:\bk\a_2.tif; if all 1000 are taken the original name comes back.
    ''' </summary>
    Private Function getBackupFileName(ByVal origfileName As String) As String
        Dim dirName As String = System.IO.Path.GetDirectoryName(origfileName)
        Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(origfileName)
        Dim fileExt As String = System.IO.Path.GetExtension(origfileName)
        If Not IO.File.Exists(origfileName) Then Return origfileName
        Dim i As Integer = 1
        Dim newfileName As String
        While i <= 1000

            newfileName = fileName & "_" & i & fileExt
            newfileName = dirName & "\" & newfileName
            If Not IO.File.Exists(newfileName) Then
                Return newfileName
            End If
            i += 1
        End While
        Return origfileName

    End Function
    Private Sub cmdBrowseFolder1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder1.Click

        ' The folder dialog starts at C:\ when that drive exists.
        If IO.Directory.Exists("C:\") Then FolderBrowserDialog1.SelectedPath = "C:\"

        If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If Not FolderBrowserDialog1.SelectedPath = "" Then txtFolder1.Text = FolderBrowserDialog1.SelectedPath
        ' The slot is updated from the text box when the dialog is closed with OK. A slot is only
        ' changed when a path is chosen.
        MyWatch(SelectedFolder).Folder = txtFolder1.Text

        If IO.Directory.Exists(txtFolder1.Text) Then
            FolderBrowserDialog1.SelectedPath = txtFolder1.Text
            txtFolder1.BackColor = Color.White
        Else
            txtFolder1.BackColor = Color.DarkSalmon
        End If
    End Sub

    Private Sub cmdBrowseOut1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseOut1.Click
        ' The dialog starts at the current output folder when it exists, otherwise at C:\.
        If IO.Directory.Exists("C:\") Then FolderBrowserDialog1.SelectedPath = "C:\"
        If IO.Directory.Exists(txtOut1.Text) Then FolderBrowserDialog1.SelectedPath = txtOut1.Text
        If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        If Not FolderBrowserDialog1.SelectedPath = "" Then txtOut1.Text = FolderBrowserDialog1.SelectedPath
        MyWatch(SelectedFolder).Output = txtOut1.Text

        If IO.Directory.Exists(txtOut1.Text) Then
            txtOut1.BackColor = Color.White
        Else
            ' Missing folders picked here show DarkSalmon, whereas LoadFolder uses red.
            txtOut1.BackColor = Color.DarkSalmon
        End If
    End Sub


    Private Sub cmdBrowseBackup1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBackup1.Click
        If IO.Directory.Exists("C:\") Then FolderBrowserDialog1.SelectedPath = "C:\"
        ' The dialog starts at the current backup folder when it exists, otherwise at C:\.
        If IO.Directory.Exists(txtBackup1.Text) Then FolderBrowserDialog1.SelectedPath = txtBackup1.Text
        If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        If Not FolderBrowserDialog1.SelectedPath = "" Then txtBackup1.Text = FolderBrowserDialog1.SelectedPath
        MyWatch(SelectedFolder).Backup = txtBackup1.Text

        If IO.Directory.Exists(txtBackup1.Text) Then
            txtBackup1.BackColor = Color.White
        Else
            txtBackup1.BackColor = Color.DarkSalmon
        End If
    End Sub

    ''' <summary>
    ''' Every INI section is offered as a profile except General and the three bracketed service,
    ''' process and template sections.
    ''' </summary>
    Friend Sub LoadProfile()

        optProfile.Items.Clear()
        Dim SectionsCollection As New System.Collections.Specialized.StringCollection()

        SectionsCollection = GetINISectionNames(iniFile)

        For Each iSection As String In SectionsCollection
            If iSection <> "General" And iSection <> "<WatchFolderSvcSettings>" And iSection <> "<ProcessFolderSettings>" And iSection <> "<Template>" Then
                optProfile.Items.Add(iSection)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Slots 1 to 12 read the keys Folder, Profile, Backup and Output with the slot number
    ''' appended, such as Folder3.
    ''' </summary>
    Private Sub loadFolders()

        For i As Integer = 1 To 12

            MyWatch(i).Folder = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder" & i.ToString)
            MyWatch(i).Profile = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Profile" & i.ToString)
            MyWatch(i).Backup = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup" & i.ToString)
            MyWatch(i).Output = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Output" & i.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Validation checks only the text boxes of the current slot, yet all twelve slots are written
    ''' from MyWatch; the click is routed here through cmdSaveApply_Click_1.
    ''' </summary>
    Private Sub cmdSaveApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strError As String = VerifyData()
        If strError <> "" Then
            MsgBox(strError, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        For i As Integer = 1 To 12

            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder" & i.ToString, MyWatch(i).Folder)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Profile" & i.ToString, MyWatch(i).Profile)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup" & i.ToString, MyWatch(i).Backup)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Output" & i.ToString, MyWatch(i).Output)
        Next
    End Sub

    ''' <summary>
    ''' Returns an empty string when valid, or else the messages joined with line breaks; a blank
    ''' watch folder skips every check.
    ''' </summary>
    Private Function VerifyData() As String
        Dim strError As String = ""
        Dim strExcept1 As String = ""
        Dim strExcept2 As String = ""
        Dim strExcept3 As String = ""
        Dim strExcept4 As String = ""

        'Ignore blanks if the watch folder is blank
        If txtFolder1.Text <> "" Then

            If Not System.IO.Directory.Exists(txtFolder1.Text) Then
                strError = "The Folder to Watch must be a Valid Folder." & vbCrLf
            End If
            If optProfile.Text = "" Then
                strError &= "Must Select a Profile." & vbCrLf
            End If

            If Not System.IO.Directory.Exists(txtOut1.Text) Then
                strError &= "Output Folder must be a valid Folder." & vbCrLf
            End If
            ''validate the output and backup profiles

            If Not System.IO.Directory.Exists(txtBackup1.Text) Then
                strError &= "Backup Folder must be a valid Folder." & vbCrLf
            End If
        End If
        Return strError
    End Function

    ''' <summary>
    ''' Only a sender whose Tag is "1" acts: it sets pubSelectedProfile and loads that profile's
    ''' settings before showing frmSettings modally.
    ''' </summary>
    Private Sub cmdView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView1.Click

        'Profile button is always 1
        Dim ButtonIndex As String = sender.tag.ToString

        If ButtonIndex = "1" Then
            If optProfile.Text = "" Then
                MsgBox("Please Select a Profile from the drop down list first, then click the Edit Profile Button.")
                Exit Sub
            End If

            pubSelectedProfile = optProfile.Text
            OALoadSettings(optProfile.Text)

            Dim SettingsForm As frmSettings
            SettingsForm = New frmSettings
            SettingsForm.ShowDialog()
        End If
    End Sub

    Private Sub cmdSaveApply_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveApply.Click
        Call cmdSaveApply_Click(sender, e)
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        If Not LanmeRixSession.isFolderWatching Then
            MsgBox("This Version does not support folder watching", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' blnIsWatching is the flag the tick checks before re-arming the timer; the main tree and
        ' Save stay disabled while watching.
        blnIsWatching = True
        picStopped.Visible = False
        picWatching.Visible = True
        cmdStart.Enabled = False
        cmdStart.BackColor = Color.LightGray
        cmdStopProcess.BackColor = Color.Green
        cmdSaveApply.Enabled = False
        My.Forms.frmMain.TreeView1.Enabled = False
        TimerWatch.Enabled = True
        ' The exception count shown in the status line starts from zero on each Start.
        mvarExceptionCount = 0
        TimerWatch.Start()

        My.Forms.frmMain.StatusLabel1.Text = "Watching "
        lblTitle.Text = "Watching "
        lblTitle.ForeColor = Color.Green
    End Sub

    Private Sub cmdStopProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopProcess.Click

        ' Clearing the flag stops a pass already running from re-arming the timer when its tick
        ' ends; the current pass still finishes its files.
        blnIsWatching = False
        picStopped.Visible = True
        picWatching.Visible = False
        cmdStart.Enabled = True
        cmdSaveApply.Enabled = True
        My.Forms.frmMain.TreeView1.Enabled = True
        TimerWatch.Enabled = False
        TimerWatch.Stop()
        My.Forms.frmMain.StatusLabel1.Text = "Stopped "
        lblTitle.Text = "Stopped Watching"
        lblTitle.ForeColor = Color.Red
        cmdStart.Enabled = True
        cmdStart.BackColor = Color.Green
        cmdStopProcess.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Picking a profile fills the slot from the profile's SourceFolder and DestFolder, then saves
    ''' the slot's four keys at once. The backup folder is the output folder plus \Backup, so
    ''' DestFolder D:\out gives D:\out\Backup, which is created if missing. A non-numeric form Tag
    ''' makes CInt throw, and the error is caught and logged.
    ''' </summary>
    Private Sub optProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProfile.SelectedIndexChanged

        Try
            SelectedFolder = CInt(Me.Tag)
            txtFolder1.Text = GetINISetting(iniFile, optProfile.Text, "SourceFolder")
            MyWatch(SelectedFolder).Folder = txtFolder1.Text
            MyWatch(SelectedFolder).CanWatchFolder = True
            MyWatch(SelectedFolder).Profile = optProfile.Text

            If IO.Directory.Exists(txtFolder1.Text) Then
                txtFolder1.BackColor = Color.White
            Else
                txtFolder1.BackColor = Color.DarkSalmon
            End If

            txtOut1.Text = GetINISetting(iniFile, optProfile.Text, "DestFolder")
            MyWatch(SelectedFolder).Output = txtOut1.Text
            If IO.Directory.Exists(txtOut1.Text) Then
                txtOut1.BackColor = Color.White
            Else
                txtOut1.BackColor = Color.DarkSalmon
            End If
            txtBackup1.Text = txtOut1.Text & "\Backup"
            MyWatch(SelectedFolder).Backup = txtBackup1.Text

            If IO.Directory.Exists(txtBackup1.Text) Then
                txtBackup1.BackColor = Color.White
            Else
                IO.Directory.CreateDirectory(txtBackup1.Text)
                txtBackup1.BackColor = Color.White
                ShowMessage("Backup Folder created")
            End If


            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder" & SelectedFolder.ToString, MyWatch(SelectedFolder).Folder)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Profile" & SelectedFolder.ToString, MyWatch(SelectedFolder).Profile)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup" & SelectedFolder.ToString, MyWatch(SelectedFolder).Backup)
            Call SaveINISetting(iniFile, "<WatchFolderSvcSettings>", "Output" & SelectedFolder.ToString, MyWatch(SelectedFolder).Output)

            ' Listeners receive the slot number and profile name only after the slot has been
            ' saved.
            RaiseEvent ProfileChanged(SelectedFolder, MyWatch(SelectedFolder).Profile)
        Catch ex As Exception
            WriteExceptionLog("optProfile_SelectedIndexChanged", ex.Message)
        End Try
    End Sub

    Private Sub txtFolder1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFolder1.TextChanged

    End Sub

    Private Sub txtOut1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOut1.TextChanged

    End Sub

    Private Sub txtBackup1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBackup1.TextChanged

    End Sub

    Private Sub optProfile_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProfile.SelectionChangeCommitted
        ' Keeps the slot's profile in step with the committed choice in the list.
        MyWatch(SelectedFolder).Profile = optProfile.Text
    End Sub

    ''' <summary>
    ''' Raised by a profile change with the slot number and its new profile name.
    ''' </summary>
    Public Event ProfileChanged(ByVal FolderNum As Integer, ByVal ProfileName As String)
End Class
