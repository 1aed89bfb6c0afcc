' Runs a batch job over the files in a chosen source folder. The user picks a named profile,
' stored as an INI section, plus a source and a destination folder. cmdStart_Click_1 then loads
' each file into the GdPicture viewer, converts PDFs to TIFF or uses TIFF, JPEG and PNG images as
' they are, optionally cleans them up and passes them to ProcessFile; files it cannot read are
' moved aside with a .reject suffix. The shared bForceStop flag is polled between steps, and
' Application.DoEvents lets the Stop button run meanwhile. A second group of methods drives the
' NsOCR engine: InitializeNicomSoft and LoadNicomOptions set up the shared CfgObj, OcrObj and
' ImgObj handles that OCRNicomZone and ProcessEntireDocument use, and CloseNicom releases them;
' engine results above &H70000000 are treated as errors throughout.
Imports System.IO
Imports GdPicture11

Public Class frmProcessFolder
    Const markupToolbarID As Integer = 198
    Private mvarHandshake As Integer
    Dim locStatus As String
    Dim locRejected As Boolean
    Dim strSep As String = "====================="
    ''' <summary>
    ''' One Form3 instance is created with the form and reused for every OCR wait dialog. Callers
    ''' set OCRmode and fmMain before ShowDialog and read the engine result from its res field
    ''' afterwards.
    ''' </summary>
    Dim fmWait As Form3 = New Form3

    ''' <summary>
    ''' Win32 call that fills the SYSTEMTIME structure declared near the end of this class, passed
    ''' by reference.
    ''' </summary>
    Private Declare Sub GetSystemTime Lib "kernel32" (ByRef ust As SYSTEMTIME)
    Dim m_CurrentThumbnail As Integer
    ''' <summary>
    ''' Set only by the Stop button. cmdStart_Click_1 clears it when a run starts and checks it
    ''' after a file is displayed, after PDF conversion and after ProcessFile, so a stop takes
    ''' effect between those steps and never in the middle of one.
    ''' </summary>
    Private bForceStop As Boolean = False
    Dim strPrinter As String = "Generic PostScript Printer"
    ''' <summary>
    ''' VB array bounds are inclusive, so Ix and Iy each hold 33 elements, indices 0 to 32.
    ''' </summary>
    Dim Ix(32) As Long
    Dim Iy(32) As Long

    ''' <summary>
    ''' Component setup is wrapped so that a viewer control that cannot be created produces a
    ''' message box instead of an unhandled exception during construction.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
        Catch ex As Exception
            MsgBox("Error initializing viewing component, Please ensure it is installed")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form from the current ButtonProps values and the saved profile selection. Each
    ''' folder box turns light salmon when its path does not exist and white when it does; the
    ''' profile change and settings edit handlers use the same colouring.
    ''' </summary>
    Private Sub frmProcessFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmMain.StatusLabel1.Text = ""
        lblProcessFileTitle.Text = ""
        lblProcessFile.Text = ""
        Init_Profiles()
        txtDest.Text = ButtonProps.DestinationPath
        If Directory.Exists(txtDest.Text) = False Then
            txtDest.BackColor = Color.LightSalmon
        Else
            txtDest.BackColor = Color.White
        End If

        txtSourceFolder.Text = ButtonProps.SourceFolder
        If Directory.Exists(txtSourceFolder.Text) = False Then
            txtSourceFolder.BackColor = Color.LightSalmon
        Else
            txtSourceFolder.BackColor = Color.White
        End If
        ' The saved profile name is shown only after the list has been rebuilt, and
        ' nProcessInProgress is cleared so the form opens in the idle state.
        combProfile.Text = pubSelectedProfile
        nProcessInProgress = False
    End Sub

    ''' <summary>
    ''' Rebuilds the profile drop-down from the INI section names, skipping the reserved sections
    ''' General, &lt;WatchFolderSvcSettings&gt;, &lt;ProcessFolderSettings&gt; and &lt;Template&gt;.
    ''' For example, sections General, Invoices and &lt;Template&gt; leave only Invoices in the
    ''' list. The comparisons are exact and case-sensitive.
    ''' </summary>
    Sub Init_Profiles()
        Dim strProfile As String

        combProfile.Items.Clear()
        Dim strARR As New Specialized.StringCollection  'store profile names in a collection

        strARR = GetINISectionNames(iniFile)
        For Each strProfile In strARR
            If (strProfile <> "General") And (strProfile <> "<WatchFolderSvcSettings>") And (strProfile <> "<ProcessFolderSettings>") And (strProfile <> "<Template>") Then
                combProfile.Items.Add(strProfile)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reports whether a process with the given name is running. The loop returns True on the first
    ''' match and falls through to False when GetProcessesByName returns an empty array.
    ''' </summary>
    Private Function ISSvcRunning() As Boolean
        For Each svcProcess As Process In Process.GetProcessesByName("ButtonProps.olderWatcher")
            Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Guards a batch run against folders the watch-folder service also uses. When that process is
    ''' not running, the INI is not read at all and the answer is False. Otherwise the source and
    ''' destination boxes are compared case-insensitively, via LCase, against the service's watch,
    ''' output and backup folder settings. The first match shows a warning naming the folder and
    ''' returns True.
    ''' </summary>
    Private Function FolderUsedBySvc() As Boolean
        If ISSvcRunning() = False Then
            Return False
        End If
        Dim INoutput(3) As String
        Dim INalert(3) As String
        Dim INfolder(3) As String

        'Watch Folder
        INfolder(0) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder1")
        INfolder(1) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder2")
        INfolder(2) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Folder3")

        'Output Specified
        INoutput(0) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Output1")
        INoutput(1) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Output2")
        INoutput(2) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Output3")

        INalert(0) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup1")
        INalert(1) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup2")
        INalert(2) = GetINISetting(iniFile, "<WatchFolderSvcSettings>", "Backup3")

        ' Watch folders are checked first, then output folders, then backups. At each index the
        ' source box is compared before the destination box, which decides which of the two
        ' warnings appears when both match.
        For i = 0 To UBound(INfolder)
            If LCase(txtSourceFolder.Text) = LCase(INfolder(i)) Then
                MsgBox("The Folder '" & txtSourceFolder.Text & "' is used by the Watch Folder Service, Please choose a different folder to process or Stop the Folder Watch Service first, then process this folder", MsgBoxStyle.Exclamation)
                Return True
            End If
            If LCase(txtDest.Text) = LCase(INfolder(i)) Then
                MsgBox("The Folder '" & txtDest.Text & "' is used by the Watch Folder Service, Please choose a different Destination Folder or Stop the Folder Watch Service first, then start the process.", MsgBoxStyle.Exclamation)
                Return True
            End If
        Next

        For i = 0 To UBound(INoutput)
            If LCase(txtSourceFolder.Text) = LCase(INoutput(i)) Then
                MsgBox("The Folder '" & txtSourceFolder.Text & "' is used by the Watch Folder Service, Please choose a different folder to process or Stop the Folder Watch Service first, then process this folder", MsgBoxStyle.Exclamation)
                Return True
            End If
            If LCase(txtDest.Text) = LCase(INoutput(i)) Then
                MsgBox("The Folder '" & txtDest.Text & "' is used by the Watch Folder Service, Please choose a different Destination Folder or Stop the Folder Watch Service first, then start the process.", MsgBoxStyle.Exclamation)
                Return True
            End If
        Next

        For i = 0 To UBound(INalert)

            If LCase(txtSourceFolder.Text) = LCase(INalert(i)) Then
                MsgBox("The Folder '" & txtSourceFolder.Text & "' is used by the Watch Folder Service, Please choose a different folder to process or Stop the Folder Watch Service first, then process this folder", MsgBoxStyle.Exclamation)
                Return True
            End If
            If LCase(txtDest.Text) = LCase(INalert(i)) Then
                MsgBox("The Folder '" & txtDest.Text & "' is used by the Watch Folder Service, Please choose a different Destination Folder or Stop the Folder Watch Service first, then start the process.", MsgBoxStyle.Exclamation)
                Return True
            End If

        Next
        Return False

    End Function
    ''' <summary>
    ''' Locks the input and action buttons for the length of a run, and EnableUI reverses it. The
    ''' Stop button is not touched here, so it stays clickable while the loop runs.
    ''' </summary>
    Private Sub DisableUI()
        cmdStart.Enabled = False
        combProfile.Enabled = False
        txtSourceFolder.Enabled = False
        txtDest.Enabled = False
        comdSource.Enabled = False
        cmdDest.Enabled = False
        cmdViewEdit.Enabled = False
        btnViewLog.Enabled = False
        btnOpenDest.Enabled = False
    End Sub
    ''' <summary>
    ''' Restores the idle state after a run, a stop or an exception. Besides re-enabling the
    ''' controls, it resets the cursor, the button colours (Start green, Stop grey), the page label
    ''' and both progress bars.
    ''' </summary>
    Private Sub EnableUI()
        Me.Cursor = Cursors.Default
        cmdStart.Enabled = True
        combProfile.Enabled = True
        txtSourceFolder.Enabled = True
        txtDest.Enabled = True
        comdSource.Enabled = True
        cmdDest.Enabled = True
        cmdViewEdit.Enabled = True
        btnViewLog.Enabled = True
        btnOpenDest.Enabled = True
        cmdStart.BackColor = Color.Green
        cmdStopProcess.BackColor = Color.LightGray
        lblPage.Text = ""
        PBarPage.Value = 0
        pbarFolder.Value = 0
    End Sub


    ''' <summary>
    ''' Opens the folder browser at the current source path when that path exists. A non-empty
    ''' selection replaces the box text and is written straight into the current profile's INI
    ''' section under SourceFolder, so the change persists without pressing Save.
    ''' </summary>
    Private Sub comdSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Directory.Exists(txtSourceFolder.Text) Then
            FolderBrowserDialog1.SelectedPath = txtSourceFolder.Text
        End If

        FolderBrowserDialog1.ShowDialog()
        If FolderBrowserDialog1.SelectedPath <> "" Then
            txtSourceFolder.Text = FolderBrowserDialog1.SelectedPath
            txtSourceFolder.BackColor = Color.White

            SaveINISetting(iniFile, combProfile.Text, "SourceFolder", txtSourceFolder.Text)
        End If
    End Sub
    ''' <summary>
    ''' Stores a page count in the shared mvarPagecount; cmdStart_Click_1 overwrites the same
    ''' variable for each file.
    ''' </summary>
    Public Sub SetPageCount(ByVal inCount As Integer)
        mvarPagecount = inCount
    End Sub

    ''' <summary>
    ''' Same pattern as comdSource_Click, applied to the destination and saved under the profile key
    ''' DestFolder.
    ''' </summary>
    Private Sub cmdDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Directory.Exists(txtDest.Text) Then
            FolderBrowserDialog2.SelectedPath = txtDest.Text
        End If
        FolderBrowserDialog2.ShowDialog()

        If FolderBrowserDialog2.SelectedPath <> "" Then
            txtDest.Text = FolderBrowserDialog2.SelectedPath
            txtDest.BackColor = Color.White
            SaveINISetting(iniFile, combProfile.Text, "DestFolder", txtDest.Text)
        End If
    End Sub

    ''' <summary>
    ''' Tests whether the output for a file already exists. With SavetoPDF off, the path is tested
    ''' as given. With it on, the extension is swapped for .pdf in the same folder, so scan.tif is
    ''' tested as scan.pdf.
    ''' </summary>
    Private Function FileExists(ByVal strFile) As Boolean
        If ButtonProps.SavetoPDF = False Then
            If System.IO.File.Exists(strFile) Then
                Return True
            End If
        Else
            Dim fpath As String
            Dim sf As String
            fpath = System.IO.Path.GetDirectoryName(strFile)
            sf = fpath & "\" & System.IO.Path.GetFileNameWithoutExtension(strFile) & ".pdf"
            If System.IO.File.Exists(sf) Then
                Return True
            End If

        End If
        Return False
    End Function
    Public Shared Sub SignFile(ByVal inFile As String, ByVal outfile As String, ByVal Reason As String, ByVal Location As String, ByVal eMail As String)

    End Sub


    ''' <summary>
    ''' Routes status text to the main form's status bar rather than to a label on this form.
    ''' </summary>
    Private Sub DisplayMessage(ByRef inText As String)
        frmMain.StatusLabel1.Text = inText
    End Sub
    ''' <summary>
    ''' Converts a PDF to TIFF through GDConvertPDF2TIF, showing progress on this form's page bar
    ''' and label. A PDFResolution of 0 is first replaced by 300 in the shared settings, so later
    ''' code also sees 300. The batch temp folder is deleted with all its contents and recreated
    ''' before conversion. Returns the converted file name, or an empty string on any exception.
    ''' </summary>
    Function LanmeRixConvertPDF2TIF(ByVal inName As String, ByVal showErr As Boolean) As String
        Dim outName As String

        If ButtonProps.PDFResolution = 0 Then
            ButtonProps.PDFResolution = 300
        End If
        LanmeRixConvertPDF2TIF = ""
        Try
            Dim d As String
            Dim e As String
            d = Batch_Path()
            If Directory.Exists(d) Then
                Directory.Delete(d, True)
            End If
            Directory.CreateDirectory(d)
            e = d & "\" & GetFileNameWithoutExt(inName)
            e = GDConvertPDF2TIF(inName, False, PBarPage, lblPage)
            lblPage.Text = ""

            outName = e
            Return outName
        Catch Exc As Exception
            ' The exception text is shown only when the caller asked for it and the program is not
            ' running as a service, so unattended runs never block on a message box.
            If showErr = True And RunningAsService = False Then
                MsgBox(Exc.ToString)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Saves the current settings under the profile named in the box. When the box is empty and no
    ''' profiles exist yet, the user is asked for a name; an empty answer or Cancel aborts, and
    ''' otherwise the new profile is added and selected. When profiles exist but none is chosen,
    ''' only a message is shown.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strname As String
        If combProfile.Text <> "" Then
            OASaveProfile(combProfile.Text)
            MsgBox("The Profile is successfully saved.", MsgBoxStyle.Information, "Save Profile")
        Else
            If combProfile.Items.Count = 0 Then
                strname = InputBox("Enter a new profile name", "Save Profile as")
                If strname = "" Then
                    Exit Sub
                End If
                OASaveProfile(strname)
                combProfile.Items.Add(strname)
                combProfile.SelectedIndex = combProfile.Items.Count - 1
            Else
                MsgBox("There is no selected Profile", MsgBoxStyle.Information, "LanmeRix Batch")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a name and compares it case-insensitively with every INI section, including
    ''' reserved ones such as General. An existing name is overwritten only after a Yes answer and
    ''' is not added to the list again. A new name is saved, appended and selected, which raises the
    ''' selection handler that reloads the folder boxes from that profile.
    ''' </summary>
    Private Sub cmdSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAs.Click
        Dim exist As Boolean = False
        Dim sNames As New Specialized.StringCollection  'store profile names in a collection
        Dim strProfile As String
        Dim inputText As String
        inputText = InputBox("Enter a new profile name", "Save Profile as")
        If inputText = "" Then
            Exit Sub
        End If
        sNames = GetINISectionNames(iniFile)
        For Each strProfile In sNames
            If LCase(strProfile) = LCase(inputText) Then
                exist = True
                Exit For
            End If
        Next
        If exist = True Then
            If MsgBox("Profile with this name already exist. Do you want to overwrite it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Profile") = MsgBoxResult.Yes Then
                OASaveProfile(inputText)
            End If
        Else
            OASaveProfile(inputText)
            combProfile.Items.Add(inputText)
            combProfile.SelectedIndex = combProfile.Items.Count - 1
        End If


    End Sub

    ''' <summary>
    ''' Deletes the selected profile's INI section after confirmation and rebuilds the list. If
    ''' profiles remain, the first one is selected, and its folders load through the selection
    ''' handler. If none remain, the stored selection under General is cleared, settings are loaded
    ''' for an empty profile name and both folder boxes are emptied.
    ''' </summary>
    Private Sub cmdDeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteProfile.Click
        If combProfile.Text <> "" Then
            If MsgBox("Are you sure you want to delete Profile '" & combProfile.Text & "'", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Profile Confirmation") = MsgBoxResult.Yes Then
                DeleteINISection(iniFile, combProfile.Text)
                Init_Profiles()
                If combProfile.Items.Count > 0 Then
                    combProfile.SelectedIndex = 0
                Else
                    combProfile.SelectedIndex = -1
                    strpubSelectedProfile = ""
                    SaveINISetting(iniFile, "General", "Selected Profile", strpubSelectedProfile)
                    OALoadSettings("")
                    txtSourceFolder.Text = ""
                    txtDest.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records the folders and profile of the run being started in the reserved
    ''' &lt;ProcessFolderSettings&gt; section. These keys are separate from the per-profile keys
    ''' written by the folder buttons.
    ''' </summary>
    Private Sub SaveProcessFolders()
        SaveINISetting(iniFile, "<ProcessFolderSettings>", "SourceFolder", txtSourceFolder.Text)
        SaveINISetting(iniFile, "<ProcessFolderSettings>", "OutFolder", txtDest.Text)
        SaveINISetting(iniFile, "<ProcessFolderSettings>", "Profile", combProfile.Text)
    End Sub
    ''' <summary>
    ''' Checks, in order: source empty, source missing, destination empty, destination missing,
    ''' profile empty. The first failure shows a message, moves focus to the offending box where
    ''' there is one, and returns False.
    ''' </summary>
    Private Function VerifyData() As Boolean

        If txtSourceFolder.Text = "" Then
            MsgBox("Please Select the Source Folder.")
            txtSourceFolder.Focus()
            Return False
        End If
        If Not Directory.Exists(txtSourceFolder.Text) Then
            MsgBox("The Source Folder you selected is not a valid folder.")
            txtSourceFolder.Focus()
            Return False
        End If
        If txtDest.Text = "" Then
            MsgBox("Please Select the Destination Folder.")
            txtDest.Focus()
            Return False
        End If
        If Not Directory.Exists(txtDest.Text) Then
            MsgBox("The Destination Folder you selected is not a valid folder.")
            txtDest.Focus()
            Return False
        End If

        If combProfile.Text = "" Then
            MsgBox("Please Select a Profile")
            Return False
        End If
        Return True

    End Function

    Private Sub txtSourceFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyProcessFolder.SourceFolder = txtSourceFolder.Text
    End Sub

    Private Sub txtDest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyProcessFolder.DestFolder = txtDest.Text
    End Sub

    Private Sub combProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyProcessFolder.Profile = combProfile.Text
    End Sub

    ''' <summary>
    ''' The Handles clause sits on this wrapper, which forwards to comdSource_Click; cmdDest_Click_1
    ''' below follows the same pattern for the destination.
    ''' </summary>
    Private Sub comdSource_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdSource.Click
        comdSource_Click(sender, e)
    End Sub

    Private Sub cmdDest_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDest.Click
        cmdDest_Click(sender, e)
    End Sub

    Sub SaveJPGPage(ByVal TargetFile As String)
        On Error GoTo Err_Handler

        Dim paths As String
        Dim COnfigPath As String
        Dim strException As String
        Exit Sub
' The error block builds a log entry framed by separator lines. It holds the file name, the
' 1-based page number (mvarCurrentPage + 1) and the error text, and the run's exception count goes
' up by one for the final summary.
Err_Handler:
        strException = "SaveImageJPGPage Error."
        COnfigPath = "====================="
        paths = COnfigPath & vbCrLf & strException & vbCrLf & "file name:" & ActiveFile.OriginalFile & " Page: " & mvarCurrentPage + 1 & vbCrLf & Err.Description & vbCrLf & COnfigPath
        ' MODULE 1 Write details of the exception to a log file
        WriteLog(paths)
        mvarExceptionCount = mvarExceptionCount + 1
    End Sub

    Sub AppendPage(ByVal TargetFile As String)
        ' MODULE 1 Added this function for appending the current active page to a document (i.e tiff or pdf document)
        On Error GoTo Err_Handler
        Dim paths As String
        Dim COnfigPath As String
        Dim strException As String
        Exit Sub
Err_Handler:
        strException = "AppendImagePage Error."
        COnfigPath = "====================="
        paths = COnfigPath & vbCrLf & strException & vbCrLf & "file name:" & ActiveFile.OriginalFile & " Page: " & mvarCurrentPage + 1 & vbCrLf & Err.Description & vbCrLf & COnfigPath

        ' MODULE 1 Write details of the exception to a log file
        mvarExceptionCount = mvarExceptionCount + 1
        WriteLog(paths)
    End Sub
    ''' <summary>
    ''' Loads the chosen profile's SourceFolder and DestFolder keys into ButtonProps and the boxes,
    ''' colouring missing folders salmon. The profile name is read late-bound from sender.Text. Any
    ''' exception is swallowed silently.
    ''' </summary>
    Private Sub combProfile_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combProfile.SelectedIndexChanged
        Dim ERRS As Exception

        Try
            Me.Cursor = Cursors.WaitCursor
            pubSelectedProfile = sender.text
            ButtonProps.SourceFolder = GetINISetting(iniFile, pubSelectedProfile, "SourceFolder")
            ButtonProps.DestinationPath = GetINISetting(iniFile, pubSelectedProfile, "DestFolder")
            ' Setting the box text raises the TextChanged_1 handlers, which write the same paths
            ' back into ButtonProps only when the folders exist.
            txtDest.Text = ButtonProps.DestinationPath
            txtSourceFolder.Text = ButtonProps.SourceFolder


            If Directory.Exists(txtDest.Text) = False Then
                txtDest.BackColor = Color.LightSalmon
            Else
                txtDest.BackColor = Color.White
            End If

            If Directory.Exists(txtSourceFolder.Text) = False Then
                txtSourceFolder.BackColor = Color.LightSalmon
            Else
                txtSourceFolder.BackColor = Color.White
            End If

            Me.Cursor = Cursors.Default


        Catch ERRS
        End Try

    End Sub

    ''' <summary>
    ''' Runs the whole batch. Input is validated first, then the watch-folder service check runs.
    ''' Only after both pass are the files collected, the run logged, the folders and profile saved
    ''' and the profile's settings loaded into ButtonProps. Files are then processed one at a time
    ''' on the UI thread, with Application.DoEvents keeping the form responsive. Completion, a stop
    ''' and an exception each end in EnableUI and clear nProcessInProgress, and the Finally block
    ''' re-enables the main tree view in every case.
    ''' </summary>
    Private Sub cmdStart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim locFileName As String
        Dim filextn As String
        Try
            ' The log folder size is checked before validation, so it runs even when validation
            ' later aborts the start.
            CheckLogFolderSize()
            frmMain.TreeView1.Enabled = False

            ' The exception count is reset here and again before the loop. Rejected files and
            ' logged errors add to it during the run, and the total decides the final messages.
            mvarExceptionCount = 0
            If combProfile.Text = "" Then
                MsgBox("There is no selected Profile.", MsgBoxStyle.Information, "LanmeRix Batch")
                Exit Sub
            End If
            If Trim(txtSourceFolder.Text) = "" Then
                MsgBox("Please select a Source Folder.", MsgBoxStyle.Information, "LanmeRix Batch")
                Exit Sub
            End If
            If Not Directory.Exists(txtSourceFolder.Text) Then
                MsgBox("Please select a valid Source Folder", MsgBoxStyle.Information, "LanmeRix Batch")
                Exit Sub
            End If
            If Trim(txtDest.Text) = "" Then
                MsgBox("Please select the Destination Folder.", MsgBoxStyle.Information, "LanmeRix Batch")
                Exit Sub
            End If
            If Not Directory.Exists(txtDest.Text) Then
                MsgBox("Please select a valid Destination Folder", MsgBoxStyle.Information, "LanmeRix Batch")
                Exit Sub
            End If
            cmdStart.BackColor = Color.LightGray
            cmdStopProcess.BackColor = Color.Green

            If FolderUsedBySvc() = True Then
                Exit Sub
            End If

            ' The OCR engine is created only when OCR to PDF is on and the OCR mode is lanmerix,
            ' compared case-insensitively.
            If ButtonProps.OCRtoPDF = True Then
                If ButtonProps.OCRMode.ToLower = "lanmerix" Then
                    InitializeNicomSoft()
                End If

            End If

            ' OpenFolderToCollection replaces the fresh FileItems. Nothing and an empty collection
            ' both end the start with a message and the idle button colours restored.
            eFiles = New FileItems
            eFiles = OpenFolderToCollection(txtSourceFolder.Text)
            If eFiles Is Nothing Then
                MsgBox("Please select a Source Folder.", MsgBoxStyle.Information, "LanmeRix Batch")
                cmdStart.BackColor = Color.Green
                cmdStopProcess.BackColor = Color.LightGray
                Exit Sub
            End If
            If eFiles.Count = 0 Then
                MsgBox("There is no File in the Source Folder.", MsgBoxStyle.Information, "LanmeRix Batch")
                cmdStart.BackColor = Color.Green
                cmdStopProcess.BackColor = Color.LightGray
                Exit Sub
            End If
            cmdStart.Enabled = False
            ' log Batch Process
            WriteLog("******Batch Job Start: " + Now().ToString + "," + eFiles.Count.ToString + " Files,  Version: " + GDImaging.GetVersion().ToString())

            SaveProcessFolders()
            ' Load in the settings for that profile
            OALoadSettings(combProfile.Text)
            pubSelectedProfile = combProfile.Text
            ButtonProps.SourceFolder = txtSourceFolder.Text
            ButtonProps.DestinationPath = txtDest.Text
            txtSourceFolder.Enabled = False
            txtDest.Enabled = False
            bForceStop = False
            DisableUI()
            ' nProcessInProgress stays True only while the loop is active; every exit path below
            ' sets it back to False.
            nProcessInProgress = True
            DisplayMessage("Processing Folder:  " & txtSourceFolder.Text & "  ")
            ' The folder bar's maximum equals the file count and its value is the 1-based file
            ' index, so it reaches the maximum on the last file.
            pbarFolder.Maximum = eFiles.Count
            mvarExceptionCount = 0

            Dim tcount As Integer
            tcount = eFiles.Count

            Me.Cursor = Cursors.WaitCursor
            'Delete any left over files in Batch Temp Folder
            If Directory.Exists(Batch_Path()) Then
                Dim tfiles As String()
                tfiles = Directory.GetFiles(Batch_Path())
                Dim dfile As String
                For Each dfile In tfiles
                    Try
                        File.Delete(dfile)
                    Catch exc As Exception
                    End Try
                Next dfile
            End If

            If Directory.Exists(Batch_Path()) = False Then
                Directory.CreateDirectory(Batch_Path())
            End If
            ' eFiles is indexed from 1 to Count. For each file the loop shows it in the viewer,
            ' rejects it if that fails, prepares ActiveFile by extension, optionally cleans it up,
            ' rejects it if no image is in memory, and otherwise hands it to ProcessFile.
            For i = 1 To tcount

                lblPage.Text = "Processing Doc & " + i.ToString()
                ' DoEvents lets queued clicks, including Stop, run between steps; the stop checks
                ' below can only see bForceStop once such a call has let the click through.
                Application.DoEvents()
                pbarFolder.Value = i
                locFileName = eFiles.Item(i).FullPath
                filextn = LCase(System.IO.Path.GetExtension(locFileName))
                ' ActiveFile.OriginalFile is the name used in the log lines of this loop and in
                ' the error entries of SaveJPGPage and AppendPage; a rejection rewrites it with
                ' .reject appended.
                ActiveFile.OriginalFile = locFileName

                mvarPagecount = 0
                WriteLog("  Processing: " & ActiveFile.OriginalFile)
                lblProcessFileTitle.Text = "Processing File:"
                lblFolder.Text = "Document (" + i.ToString + " of " + tcount.ToString + ")"

                lblProcessFile.Text = System.IO.Path.GetFileName(locFileName)
                Application.DoEvents()
                GdViewer1.Visible = True

                Dim gdStat As GdPicture11.GdPictureStatus
                ' If PDF mode then convert the file to TIF or if TIF
                ' directly load the File.
                GdViewer1.DisplayFromFile(locFileName)
                ' Displaying the file doubles as the readability test. Any status other than OK
                ' counts an exception, moves the file to its own path with .reject appended
                ' (scan.pdf becomes scan.pdf.reject) and skips to next_File. mvarPagecount takes
                ' the viewer's page count for now.
                gdStat = GdViewer1.GetStat
                mvarPagecount = GdViewer1.PageCount
                If gdStat <> GdPicture11.GdPictureStatus.OK Then
                    mvarExceptionCount = mvarExceptionCount + 1
                    ActiveFile.OriginalFile = locFileName & ".reject"
                    WriteLog("  File Rejected, Unable to display the file " & gdStat.ToString())
                    MoveFile(locFileName, ActiveFile.OriginalFile)
                    GoTo next_File
                End If

                'Check if user clicks on Stop Process Within the ProcessFoler function
                If bForceStop = True Then
                    DisplayMessage("Process Stopped")
                    Me.Text = "Process Stopped"
                    nProcessInProgress = False
                    cmdStart.Enabled = True
                    EnableUI()
                    Exit Sub
                End If

                ' For a PDF, SplitWithRegex keeps the PDF itself and marks it searchable.
                ' Otherwise each page is converted to TIFF and ActiveImage becomes the converted
                ' file. SourcePDF and ISPDF are set in both cases.
                If filextn = ".pdf" Then
                    If ButtonProps.SplitWithRegex = True Then
                        ActiveFile.ISSearchablePDF = True
                    Else
                        '   MODULE 1++ Added more support for PDF files I have change the logic to extract each page of a PDF file and show it on screen, to be processed.
                        ActiveFile.SourcePDF = locFileName
                        ' Extract Each Page of the PDF file scan and load it into GDPicture display engine.
                        ActiveFile.ActiveImage = GDConvertPDF2TIF(locFileName, False, PBarPage, lblPage)
                        ActiveFile.ISSearchablePDF = False
                        '        MODULE 1--
                    End If
                    ActiveFile.SourcePDF = locFileName
                    ActiveFile.ISPDF = True
                    Application.DoEvents()

                    If bForceStop = True Then
                        DisplayMessage("Process Stopped")
                        Me.Text = "Process Stopped"
                        EnableUI()
                        nProcessInProgress = False
                        Exit Sub
                    End If
                ElseIf filextn = ".tif" Or filextn = ".tiff" Then
                    ' TIFF files are used directly and clear the PDF fields; JPEG and PNG are also
                    ' used directly, with one page assumed.
                    ActiveFile.ActiveImage = locFileName
                    ActiveFile.ISPDF = False
                    ActiveFile.SourcePDF = ""
                    ActiveFile.ISSearchablePDF = False
                ElseIf filextn = ".jpg" Or filextn = ".jpeg" Or filextn = ".png" Then
                    ' Added Support for Other Image Types
                    mvarPagecount = 1
                    ActiveFile.ActiveImage = locFileName
                    ActiveFile.ISPDF = False
                    ActiveFile.SourcePDF = ""
                End If
                Application.DoEvents()
                ' Whatever count was set above, the page count is finally taken from the active
                ' image by mesGetPageCount.
                mvarPagecount = mesGetPageCount(ActiveFile.ActiveImage)
                ' When the button's settings call for cleanup, GDProcessTIFFile returns the name
                ' of the processed image, which replaces ActiveImage for the rest of this file.
                If ButtonHasCleanup() Then
                    ActiveFile.ActiveImage = GDProcessTIFFile(ActiveFile.ActiveImage, False, PBarPage, lblPage, GdViewer1)
                End If
                ' An m_CurrentImage of 0 means no image is loaded in memory, and the file is
                ' rejected the same way as after a display failure.
                If m_CurrentImage = 0 Then
                    mvarExceptionCount = mvarExceptionCount + 1
                    ActiveFile.OriginalFile = locFileName & ".reject"
                    WriteLog("  File Rejected, Unable to open the TIf image")
                    MoveFile(locFileName, ActiveFile.OriginalFile)
                    GoTo next_File
                End If
                'Module4

                'load the image from memory into the viewer
                GdViewer1.DisplayFromGdPictureImage(m_CurrentImage)

                ' Process the pages of the file sequencially
                ProcessFile(ActiveFile.ActiveImage, PBarPage, lblPage, GdViewer1)

                ' This last stop check ends the run only after the current file has been fully
                ' processed; files after it are not processed.
                If bForceStop = True Then
                    DisplayMessage("Process Stopped")
                    Me.Text = "Process Stopped"
                    EnableUI()
                    Me.Cursor = Cursors.Default
                    PBarPage.Value = 0
                    pbarFolder.Value = 0
                    nProcessInProgress = False
                    Exit Sub
                End If
                'Module4
                GdViewer1.CloseDocument()
' Both finished and rejected files arrive here. With SavetoDB on, a modal indexing dialog opens
' for each of them before the next file starts.
next_File:
                If ButtonProps.SavetoDB = True Then
                    Dim myIndexDesktop As New frmIndexDesktop()
                    myIndexDesktop.ShowDialog()

                End If
            Next i
            ' The engine objects of this run (InitializeNicomSoft above, or the engine's own) are released.
            If Not NsOCR Is Nothing Then CloseNicom()

            ' A summary message appears only when at least one exception was counted; the same
            ' number is shown on the page label as the count of rejections.
            If mvarExceptionCount > 0 Then
                ShowMessage(" (" & mvarExceptionCount & ") Exceptions were encountered", False, False, True)
            End If

            DisplayMessage("")
            ' On normal completion the main form's tree view, disabled at the start of the run, is
            ' enabled again together with this form's controls.
            frmMain.TreeView1.Enabled = True
            Me.Cursor = Cursors.Default
            PBarPage.Value = 0
            pbarFolder.Value = 0
            lblPage.Text = "Completed"
            lblFolder.Text = "Finished"
            If mvarExceptionCount > 0 Then
                lblPage.Text = "Completed with " & mvarExceptionCount.ToString & " Rejections"
            End If

            cmdStart.Enabled = True
            txtSourceFolder.Enabled = True
            txtDest.Enabled = True
            EnableUI()
            nProcessInProgress = False
            DisplayMessage("Processing of Folder Completed")
            frmMain.pbarPage.Value = 0
            cmdStart.BackColor = Color.Green
            cmdStopProcess.BackColor = Color.LightGray

        Catch Exc As Exception
            ' Any exception ends the rest of the folder. The UI is reset to idle much as on normal
            ' completion, and the error description is logged; files already handled stay where
            ' they are.
            frmMain.TreeView1.Enabled = True
            txtSourceFolder.Enabled = True
            txtDest.Enabled = True
            cmdStart.BackColor = Color.Green
            cmdStopProcess.BackColor = Color.LightGray
            DisplayMessage("")
            frmMain.TreeView1.Enabled = True
            Me.Cursor = Cursors.Default
            PBarPage.Value = 0
            pbarFolder.Value = 0
            lblPage.Text = "Completed"
            lblFolder.Text = "Finished"
            If mvarExceptionCount > 0 Then
                lblPage.Text = "Completed with " & mvarExceptionCount.ToString & " Rejections"
            End If

            cmdStart.Enabled = True
            txtSourceFolder.Enabled = True
            txtDest.Enabled = True
            EnableUI()
            nProcessInProgress = False
            DisplayMessage("Processing of Folder Exception")
            WriteLog("cmdStart Click Exception" + Err.Description)
        Finally
            frmMain.TreeView1.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Only raises the flag. The running loop acts on it at its next check, once DoEvents has let
    ''' this click through.
    ''' </summary>
    Private Sub cmdStopProcess_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopProcess.Click
        bForceStop = True
    End Sub

    ''' <summary>
    ''' Loads the selected profile into the shared settings and opens the settings dialog modally.
    ''' Afterwards the folder boxes are refreshed from ButtonProps, so paths changed in the dialog
    ''' show up here. An exception only restores the cursor.
    ''' </summary>
    Private Sub cmdViewEdit_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewEdit.Click
        If combProfile.Text = "" Then
            MsgBox("Please Select a Profile from the drop down list first, then click the Edit Button.")
        Else
            Dim myoptions As frmSettings
            Try
                Me.Cursor = Cursors.WaitCursor

                pubSelectedProfile = combProfile.Text
                OALoadSettings(combProfile.Text)
                myoptions = New frmSettings

                myoptions.ShowDialog()

                txtDest.Text = ButtonProps.DestinationPath
                txtSourceFolder.Text = ButtonProps.SourceFolder
                If Directory.Exists(txtDest.Text) = False Then
                    txtDest.BackColor = Color.LightSalmon
                Else
                    txtDest.BackColor = Color.White
                End If

                If Directory.Exists(txtSourceFolder.Text) = False Then
                    txtSourceFolder.BackColor = Color.LightSalmon
                Else
                    txtSourceFolder.BackColor = Color.White
                End If

                Me.Cursor = Cursors.Default

            Catch ex As Exception
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends one comma-separated line per output file to a monthly log named in MMM-yyyy format
    ''' inside the log folder under the application path; the folder is created on first use. The
    ''' fields are the profile, the fixed words scanner and user, a MM-dd-yy:HHmm timestamp, the
    ''' output file, the page count, the OCRtoPDF flag and curTimerX.
    ''' </summary>
    Private Sub StoreLogData(ByVal OutFile As String, ByVal numPages As Integer)
        Dim monthName As String
        Dim timeStamp As String
        Dim curTimerX As String
        timeStamp = Format(Now, "MM-dd-yy:HHmm")
        Dim datastring As String
        If Directory.Exists(App_Path() & "log\") = False Then
            Directory.CreateDirectory(App_Path() & "log\")
        End If
        monthName = App_Path() & "log\" & Format(Now, "MMM-yyyy") & ".log"
        datastring = pubSelectedProfile & ",scanner,user," & timeStamp & "," & OutFile & "," & numPages
        Dim LogWriter As System.IO.TextWriter
        datastring = datastring & "," & ButtonProps.OCRtoPDF & "," & curTimerX


        ' The writer opens in append mode, so earlier lines of the month are kept.
        LogWriter = New StreamWriter(monthName, True)
        LogWriter.WriteLine(datastring)
        LogWriter.Close()

    End Sub
    ' Module2+

    Private Sub O2tifToPDF(ByVal startpage As Integer, ByVal pagecount As Integer, ByVal outFile As String)

        Try

        Catch ex As Exception
            WriteLog("Error converting to PDF " & Err.Description)
            MsgBox("Error converting to PDF " & Err.Description)
        End Try
    End Sub
    ' Module2-


    Private Sub btnOpenDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDest.Click
        ' Opens the destination folder through the shell, and does nothing if the path does not
        ' exist.
        If Directory.Exists(txtDest.Text) Then
            System.Diagnostics.Process.Start(txtDest.Text)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewLog.Click
        ViewLog()
    End Sub

    ''' <summary>
    ''' Copies the path into ButtonProps only when it names an existing folder, so a half-typed path
    ''' never reaches the settings; the box keeps the text as typed. The destination handler below
    ''' works the same way.
    ''' </summary>
    Private Sub txtSourceFolder_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSourceFolder.TextChanged
        If Directory.Exists(txtSourceFolder.Text) Then
            ButtonProps.SourceFolder = txtSourceFolder.Text
        End If
    End Sub

    Private Sub txtDest_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDest.TextChanged
        If Directory.Exists(txtDest.Text) Then
            ButtonProps.DestinationPath = txtDest.Text
        End If
    End Sub

    ''' <summary>
    ''' Creates the OCR engine objects in dependency order: the engine is initialized, then a
    ''' configuration handle is created, an OCR handle from the configuration and an image handle
    ''' from the OCR handle. The current profile's options are then applied. A failure at any step
    ''' shows a message listing likely causes.
    ''' </summary>
    Private Sub InitializeNicomSoft()
        Try
            CfgObj = 0
            ImgObj = 0
            If (CfgObj = 0) Then
                NsOCR = New NSOCRLib.NSOCRClass
                NsOCR.Engine_Initialize()
                NsOCR.Cfg_Create(CfgObj)
                NsOCR.Ocr_Create(CfgObj, OcrObj)
                NsOCR.Img_Create(OcrObj, ImgObj)
            End If
            LoadNicomOptions()
        Catch ex As Exception
            Dim s As Object = vbCrLf
            Dim msg As String = "Cannot create NSOCR COM object instance. Possible reasons:" + s + " -NsOCR.dll is missing." + s + " -NsOCR.dll was not registered with Regsvr32." + s + " -NsOCR.dll is x32 but this application is x64." + s
            msg = msg + " Exception message:" + s + s + ex.Message
            MessageBox.Show(msg)
        End Try

    End Sub

    ''' <summary>
    ''' Filled by the GetSystemTime call declared at the top of the class.
    ''' </summary>
    Private Structure SYSTEMTIME
        Public wYear As Integer
        Public wMonth As Integer
        Public wDayOfWeek As Integer
        Public wDay As Integer
        Public wHour As Integer
        Public wMinute As Integer
        Public wSecond As Integer
        Public wMilliseconds As Integer
    End Structure

    ''' <summary>
    ''' Applies the profile's OCR choices to the configuration handle. Config.dat is loaded first as
    ''' the base. Only the result &amp;H70000001 stops here, logging the missing file and skipping
    ''' every option below; other results carry on. Each ButtonProps flag then switches one or more
    ''' engine options on with "1" or off with "0", and later OCR calls run with these values.
    ''' </summary>
    Private Sub LoadNicomOptions()
        Dim Alphaset As String
        ' Set OCR Options based on the Settings
        Dim bOK As Boolean = True
        Dim errCode As Integer = 0
        Dim res As Integer
        Dim tempstr1 As Integer
        res = NsOCR.Cfg_LoadOptions(CfgObj, "Config.dat")

        ' Check if selection of options was successful
        If (res > &H70000000) Then
            If (res = &H70000001) Then

                WriteLog("LanmeRixOCR COnfig file not found")
                bOK = False
                Exit Sub
            End If
        End If

        'HS:++7.0.3.700
        res = NsOCR.Cfg_SetOption(CfgObj, 0, "Saver/PDF/ImageLayer", "1")
        'HS:-7.0.3.700

        ' Make sure barcode zoning is not invoked
        NsOCR.Cfg_setOption(CfgObj, 0, "Zoning/FindBarcodes", "0")

        ' Set OCR Options based on the Settings
        If (ButtonProps.OCRFast) Then
            NsOCR.Cfg_setOption(CfgObj, 0, "Main/FastMode", "1")

        Else
            res = NsOCR.Cfg_setOption(CfgObj, 0, "Main/FastMode", "0")

        End If


        If (ButtonProps.AutoRotate = True) Then
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", "1")
        Else
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", "0")
        End If

        'Set Enabled character properties
        Alphaset = ""
        ' The allowed-character set is built by concatenation. For example, numeric and upper case
        ' on give 0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ, and any OCRSpecialChars are appended last.
        ' When every flag is off and no special characters are set, the option is not sent and the
        ' configuration's own set stays in effect.
        If (ButtonProps.OCRisNumeric = True) Then
            Alphaset = Alphaset & "0123456789"
        End If
        If (ButtonProps.OCRisLower = True) Then
            Alphaset = Alphaset & "abcdefghijklmnopqrstuvwxyz"
        End If
        If (ButtonProps.OCRisUpper = True) Then
            Alphaset = Alphaset & "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        End If
        If (ButtonProps.OCRisOthers = True) Then
            ' Chr(34) appends a double quote, which cannot be written directly inside the string
            ' literal.
            Alphaset = Alphaset & "!@#$%^&*()-_=+;:,.<>/?`~'" & Chr(34)
        End If
        If (ButtonProps.OCRSpecialChars <> "") Then
            Alphaset = Alphaset & ButtonProps.OCRSpecialChars
        End If

        If (Alphaset <> "") Then
            NsOCR.Cfg_SetOption(CfgObj, 0, "Main/EnabledChars", Alphaset)

        End If

        'Despeckle
        If (ButtonProps.OCRDespeckle) Then
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/NoiseFilter", "1")
        Else
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/NoiseFilter", "0")
        End If

        'OCR Thicken characters
        If (ButtonProps.OCRThickenCharacters = True) Then
            ' The thicken-characters setting is mapped onto the Zoning/DetectInversion option.
            NsOCR.Cfg_SetOption(CfgObj, 0, "Zoning/DetectInversion", "1")
        Else
            NsOCR.Cfg_SetOption(CfgObj, 0, "Zoning/DetectInversion", "0")

        End If
        'OCR Clean Lines & Noise
        'Clean RemoveGridLines
        If (ButtonProps.OCRRemoveGridLines) Then
            ' tempstr1 is reused for three settings in turn. The grid-line choice drives three
            ' PixLines options at once, the underline choice one Linezer option, and the garbage
            ' choice is applied further down, after the mono threshold.
            tempstr1 = "1"
        Else
            tempstr1 = "0"
        End If
        NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/RemoveLines", tempstr1)
        NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/FindHorLines", tempstr1)
        NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/FindVerLines", tempstr1)

        'HS:++6.1
        'Remove underlines
        If (ButtonProps.OCRRemUnderlines) Then
            tempstr1 = "1"
        Else
            tempstr1 = "0"
        End If
        NsOCR.Cfg_SetOption(CfgObj, 0, "Linezer/FindUnderlines", tempstr1)
        'HS:--6.1

        'Remove Garbage
        If (ButtonProps.OCRRemGarbage) Then
            tempstr1 = "1"
        Else
            tempstr1 = "0"
        End If

        'HS:++6.1
        'Set image to 100% mono save if resultant PDF will be mono
        If (ButtonProps.PDFSaveIsMono) Then
            ' When the PDF will be saved as mono, the simple binarization threshold is set to 255.
            NsOCR.Cfg_SetOption(CfgObj, 0, "Binarizer/SimpleThr", "255")
        End If
        'HS:--6.1

        NsOCR.Cfg_SetOption(CfgObj, 0, "Linezer/RemoveGarbage", tempstr1)

        ' TextQual and NumKernels are set whatever the profile says; ProcessEntireDocument sets
        ' NumKernels to 0 again around its own run.
        NsOCR.Cfg_SetOption(CfgObj, 0, "WordAlizer/TextQual", "-1")

        ' Default option: 0 variable Number of Kernels (Multi-core)
        NsOCR.Cfg_SetOption(CfgObj, 0, "Main/NumKernels", "0")

    End Sub

    ''' <summary>
    ''' OCRs one image file and writes a PDF to OutputFilePath. The file is loaded into the shared
    ''' image handle and its existing blocks are cleared. With Location fullpage, every page is
    ''' processed in one call and the wait dialog supplies the result. Otherwise each page is
    ''' selected in turn, optionally limited to one zone block, recognised and added to a server
    ''' document created on the first page. The document is then tagged and saved, or merged into an
    ''' existing PDF. Returns True only when the save succeeds; an exception is logged and the
    ''' Boolean default False is returned.
    ''' </summary>
    Public Function OCRNicomZone(ByVal Location As String, _
                                 ByVal inFile As String, _
                                 ByVal StartPage As Integer, _
                                 ByVal PageCount As Integer, _
                                 ByVal OutputFilePath As String) As Boolean


        Dim res As Integer
        Dim res2 As Boolean = True
        res = NsOCR.Img_LoadFile(ImgObj, inFile)
        Dim j As Integer = 0
        Dim imagePageCount As Integer = 0
        Dim halfHeight As Integer = 0
        Dim height As Integer = 0
        Dim width As Integer = 0

        ' A load failure unloads the image and returns False at once, before any zone or server
        ' work.
        If (res <> 0) Then
            WriteLog("Error loading image file into OCR engine")
            NsOCR.Img_Unload(ImgObj)
            Return False
        End If
        ' Clean any existing zones that are on the page.
        NsOCR.Img_DeleteAllBlocks(ImgObj)
        ' This does OCR of either one page or all pages of a multi-page TIFF image.
        ' Parameters:
        ' OcrObj - OCR object handle
        ' ImgObj - Image object handle
        Try


            imagePageCount = NsOCR.Img_GetPageCount(ImgObj)

            'HS:++6.1

            If (Location.ToLower = "fullpage") Then

                ' A server handle left over from an earlier call is destroyed before a new one is
                ' created.
                If (SvrObj <> 0) Then
                    NsOCR.Svr_Destroy(SvrObj)
                End If
                res = NsOCR.Svr_Create(CfgObj, 1, SvrObj)
                res = NsOCR.Ocr_ProcessPages(ImgObj, SvrObj, 0, -1, 0, 1)
                If (res > &H70000000) Then
                    WriteLog("Img_OCR" + res.ToString())
                End If
                ' The wait dialog with OCRmode 1 is shown modally after processing starts, and its
                ' res, not the start result, decides whether the save step is reached.
                fmWait.OCRmode = 1
                fmWait.fmMain = Me
                fmWait.ShowDialog()
                res = fmWait.res
                If (res > &H70000000) Then
                    WriteLog("Svr_SaveToFile" + res.ToString())
                    NsOCR.Img_Unload(ImgObj)
                    Return False
                End If

            Else

                ' Pages run from 1 to imagePageCount while the engine counts from 0, hence i - 1
                ' in Img_SetPage. The label shows PageCount as passed by the caller, which can
                ' differ from imagePageCount.
                For i = 1 To imagePageCount

                    mvarCurrentPage = i
                    PBarPage.Value = i
                    lblPage.Text = "OCRing Page " + i.ToString() + " of " + PageCount.ToString()
                    res = NsOCR.Img_SetPage(ImgObj, i - 1)
                    If (res <> 0) Then
                        WriteExceptionLog("OCRNicomZone", "Got setpage error " + res.ToString())
                    End If
                    NsOCR.Img_GetSize(ImgObj, height, width)
                    ' Block arguments come from the page size, with VB rounding each quotient to
                    ' Integer. With height 3300 and width 2550, halfHeight is 3300 / 2 - 2 = 1648
                    ' and width / 3 is 850. So topleft passes 0, 0, 1648, 850, topright passes
                    ' 1650, 0, 1648, 850, and topcenter passes 1100, 0, 1100, 850. These three
                    ' named zones clear earlier blocks first, leaving one block on the page.
                    halfHeight = (height / 2) - 2
                    If (Location.ToLower = "topright") Then
                        NsOCR.Img_DeleteAllBlocks(ImgObj)
                        res = NsOCR.Img_AddBlock(ImgObj, height / 2, 0, halfHeight, width / 3, j)
                    ElseIf (Location.ToLower = "topleft") Then
                        NsOCR.Img_DeleteAllBlocks(ImgObj)
                        res = NsOCR.Img_AddBlock(ImgObj, 0, 0, halfHeight, width / 3, j)
                    ElseIf (Location.ToLower = "topcenter") Then
                        NsOCR.Img_DeleteAllBlocks(ImgObj)
                        res = NsOCR.Img_AddBlock(ImgObj, height / 3, 0, height / 3, width / 3, j)
                    ElseIf (ButtonProps.OCRLocation.ToLower = "topthird") Then
                        res = NsOCR.Img_AddBlock(ImgObj, 0, 0, height, width / 2, j)

                    End If
                    ' Recognition is split into two calls, first with arguments 0 and 111, then
                    ' with 112 and 255; a failure of the first is only logged. With OCRThreaded,
                    ' the second call is started with flag 1 and the wait dialog in mode 0
                    ' supplies its result. Otherwise it runs with flag 0 and its result is checked
                    ' directly.
                    res = NsOCR.Img_OCR(ImgObj, 0, 111, 0)
                    If (res <> 0) Then
                        WriteExceptionLog("OCRNicomZone", "Processing First to Zoning-1 " + res.ToString())
                    End If
                    If (ButtonProps.OCRThreaded) Then
                        res = NsOCR.Img_OCR(ImgObj, 112, 255, 1)
                        fmWait.OCRmode = 0
                        fmWait.fmMain = Me
                        fmWait.ShowDialog()
                        res = fmWait.res
                        If (res > &H70000000) Then
                            WriteExceptionLog("OCRNicomZone", "FormWait " + res.ToString())
                        End If

                    Else
                        res = NsOCR.Img_OCR(ImgObj, 112, 255, 0)
                        If (res > &H70000000) Then
                            WriteExceptionLog("OCRNicomZone", "Img_OCR " + res.ToString())
                        End If

                    End If
                    Dim cnt As Integer = -1
                    pbarOCR.Visible = False
                    ' The server document is created only on the first page, so every later page
                    ' is appended to the same document. A failure creating it or adding a page
                    ' unloads the image and returns False.
                    If i = 1 Then
                        If (SvrObj <> 0) Then
                            NsOCR.Svr_Destroy(SvrObj)
                        End If
                        res = NsOCR.Svr_Create(CfgObj, 1, SvrObj)
                        If (res > &H70000000) Then
                            WriteLog("LanmeRixOCR Create Server error " + res.ToString())
                            NsOCR.Img_Unload(ImgObj)

                            res2 = False
                            Return False
                        End If
                        ' A fresh document is started on the new server before any page is added.
                        NsOCR.Svr_NewDocument(SvrObj)
                    End If
                    res = NsOCR.Svr_AddPage(SvrObj, ImgObj, 0)
                    If (res > &H70000000) Then
                        WriteLog("LanmeRixOCR addpage error " + res.ToString())

                        NsOCR.Img_Unload(ImgObj)

                        res2 = False
                        Return False
                    End If
                Next

            End If

            ' Document info entries 4, 3 and 2 are set to the output file name without extension
            ' and to two fixed strings before saving.
            NsOCR.Svr_SetDocumentInfo(SvrObj, 4, System.IO.Path.GetFileNameWithoutExtension(OutputFilePath))
            NsOCR.Svr_SetDocumentInfo(SvrObj, 3, "LanmeRix")
            NsOCR.Svr_SetDocumentInfo(SvrObj, 2, "EldaDor")

            ' The output folder is created if needed, so a missing directory does not stop the
            ' save.
            If System.IO.Directory.Exists(Path.GetDirectoryName(OutputFilePath)) = False Then
                Directory.CreateDirectory(Path.GetDirectoryName(OutputFilePath))
            End If

            ' With AppendToExisting on and the output already present, the new pages are saved to
            ' tempPDF.pdf under the application path, after any earlier copy is deleted, and
            ' gdMergePDF merges them into the existing file. In that case res reflects only the
            ' temp save.
            If ButtonProps.AppendToExisting Then
                If File.Exists(OutputFilePath) Then
                    File.Delete(App_Path() & "\tempPDF.pdf")
                    res = NsOCR.Svr_SaveToFile(SvrObj, App_Path() & "\tempPDF.pdf")
                    gdMergePDF(OutputFilePath, App_Path() & "\tempPDF.pdf")

                Else
                    res = NsOCR.Svr_SaveToFile(SvrObj, OutputFilePath)
                End If
            Else
                res = NsOCR.Svr_SaveToFile(SvrObj, OutputFilePath)
            End If
            NsOCR.Img_Unload(ImgObj)

            If (res > &H70000000) Then
                WriteLog("LanmeRixOCR Save Pages Error " + res.ToString())
                res2 = False
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            'Handles other Runtime error
            WriteExceptionLog("OCRNICOMZONE", "Error in ORNicom " & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Destroys the image, OCR and configuration handles in reverse order of creation, skipping any
    ''' that are 0, then zeroes them and uninitializes the engine. The server handle is left to the
    ''' methods that create it. Errors are logged rather than raised, so the end of a batch run is
    ''' not interrupted.
    ''' </summary>
    Private Sub CloseNicom()
        Try
            If (ImgObj <> 0) Then

                NsOCR.Img_Destroy(ImgObj)

            End If
            If (OcrObj <> 0) Then
                NsOCR.Ocr_Destroy(OcrObj)
            End If
            If (CfgObj <> 0) Then
                NsOCR.Cfg_Destroy(CfgObj)
            End If

            ImgObj = 0
            OcrObj = 0
            CfgObj = 0
            NsOCR.Engine_Uninitialize()
        Catch ex As Exception
            'Handles other Runtime error
            WriteExceptionLog("CloseNicom", "Error in ORNicom " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Polls the engine for work that is already running by passing 2 as the last argument instead
    ''' of starting new work. When AllPages is set it asks through Ocr_ProcessPages, otherwise
    ''' through Img_OCR for the current image. Returns True unless the result equals &amp;H7000001B.
    ''' </summary>
    Private Function CheckDone(ByVal AllPages As Boolean) As Boolean
        Dim res As Integer
        Try

            If (AllPages) Then
                res = NsOCR.Ocr_ProcessPages(ImgObj, 0, 0, 0, 0, 2)
            Else
                res = NsOCR.Img_OCR(ImgObj, 0, 0, 2)
            End If
            CheckDone = (res <> &H7000001B)
        Catch ex As Exception
            'Handles other Runtime error
            WriteExceptionLog("CheckDone", "Error in ORNicom " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' OCRs every page of inFile and saves a PDF beside it under the same name, so scan.tif yields
    ''' scan.pdf. A server handle is created with one core only when none exists; otherwise the
    ''' current one is reused. The handle is destroyed and zeroed after saving, so the next call
    ''' starts fresh. Returns the PDF path, or an empty string on an exception.
    ''' </summary>
    Private Function ProcessEntireDocument(ByVal inFile As String) As String
        Dim cAllZones As Boolean
        Dim res As Integer
        Dim bufLen As Integer
        Dim outputname As String
        Dim numCores As Integer
        Dim currentpage As Integer
        Try
            If (SvrObj = 0) Then
                numCores = 1
                res = NsOCR.Svr_Create(CfgObj, numCores, SvrObj)

                If (res > &H70000000) Then
                    WriteExceptionLog("ProcessEntireDocument", res.ToString())
                    Exit Function
                End If
                NsOCR.Svr_NewDocument(SvrObj)
            End If
            res = NsOCR.Img_LoadFile(ImgObj, inFile)
            currentpage = 0
            NsOCR.Cfg_SetOption(CfgObj, 0, "Main/NumKernels", "0")
            ' cAllZones is fixed to False just here, so the second branch runs. Processing starts
            ' with arguments 0 and 111, and if that start succeeds, the wait dialog in mode 1
            ' supplies the result.
            cAllZones = False

            ' bufLen stays 0, so OR-ing it into the flag argument leaves the flag as written.
            bufLen = 0
            bufLen = bufLen * 256
            If (cAllZones) Then
                fmWait.OCRmode = 0
                res = NsOCR.Ocr_ProcessPages(ImgObj, SvrObj, 0, -1, currentpage, 0 Or bufLen)
                fmWait.fmMain = Me
                fmWait.ShowDialog()
                res = fmWait.res
            Else

                'threading is enabled
                res = NsOCR.Ocr_ProcessPages(ImgObj, SvrObj, 0, 111, currentpage, 1 Or bufLen)

                If (res > &H70000000) Then
                    WriteExceptionLog("ProcessEntireDocument", res.ToString())
                    Exit Function
                Else
                    fmWait.OCRmode = 1
                    fmWait.fmMain = Me
                    fmWait.ShowDialog()
                    res = fmWait.res
                End If
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "Main/NumKernels", "0")
            ' The result &H7000001C shows a cancellation message and still goes on to save. Any
            ' other error logs, destroys the server, zeroes the handle and exits, which leaves the
            ' String result as Nothing.
            If (res > &H70000000) Then
                If (res = &H7000001C) Then
                    MessageBox.Show("Operation was cancelled.")
                Else
                    WriteExceptionLog("ProcessEntireDocument", res.ToString())
                    NsOCR.Svr_Destroy(SvrObj)
                    SvrObj = 0
                    Exit Function
                End If
            End If

            'HS--7.0.4.800
            outputname = Path.ChangeExtension(inFile, ".pdf")

            'HS--7.0.4.800
            res = NsOCR.Svr_SaveToFile(SvrObj, outputname)
            NsOCR.Svr_Destroy(SvrObj)
            SvrObj = 0
            ' A save error is only logged; the output name is returned either way.
            If res > &H70000000 Then
                WriteExceptionLog("ProcessEntireDocument", res.ToString())
            End If
            Return outputname

        Catch ex As Exception
            'Handles other Runtime error
            WriteExceptionLog("ProcessEntireDocument", ex.Message)
            Return ""
        End Try
    End Function

End Class
