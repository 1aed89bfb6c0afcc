Imports System.IO

''' <summary>
''' The station's start: site info and the selected profile from the site INI, the session values
''' 002 declares and nothing else sets, and the join of processFile to TalnoVel's engine.
''' </summary>
Module Station
    Public SiteIniFile As String
    Public NsOCR As New NSOCRLib.NSOCRClass
    Public CfgObj As Integer
    Public m_AlertOnLoad As AlertCustom

    Public Enum LogLevel
        [ERROR] = 2
    End Enum

    Public Enum gdBarcodeType
        QRBarCode = 512
    End Enum

    ''' <summary>
    ''' Reads General (site info) and the profile named by its SelectedProfile key (App_Path()
    ''' &amp; "Profile.ini" when empty). No licence check runs here, so IRSession.Authorized stays False.
    ''' </summary>
    Public Sub StartStation(ByVal iniPath As String)
        SiteIniFile = iniPath
        If Not File.Exists(iniPath) Then File.WriteAllText(iniPath, "[" & GeneralProfile & "]" & vbCrLf)
        langMainDic = New Hashtable
        LoadSiteInfo(iniPath)
        LanmeRixDefaults.FormFactor = GetINISetting(iniPath, GeneralProfile, "FormFactor")
        IRSession.Company = LanmeRixDefaults.CompanyName
        IRSession.Title = GetINISetting(iniPath, GeneralProfile, "Title")
        IRSession.User = Environment.UserName
        IRSession.isConnect = LCase(GetINISetting(iniPath, GeneralProfile, "Connect")) <> "false"
        IRSession.isScannerBundle = LCase(GetINISetting(iniPath, GeneralProfile, "ScannerBundle")) = "true"
        IRSession.Authorized = False
        NsOCR.Engine_Initialize()
        NsOCR.Cfg_Create(CfgObj)
        NsOCR.Cfg_LoadOptions(CfgObj, App_Path() & "Config.dat")
        Dim profile As String = GetINISetting(iniPath, GeneralProfile, "SelectedProfile")
        If profile = "" Then
            profile = App_Path() & "Profile.ini"
            SaveINISetting(iniPath, GeneralProfile, "SelectedProfile", profile)
        End If
        IRLoadProfile(profile)
        SelectedProfile = profile
        LanmeRixDefaults.AllowDuplicateBarcodes = ButtonProps.SplitonCommon
        eFiles = If(Directory.Exists(ButtonProps.SourceFolder), oaOpenFolderToCollection(ButtonProps.SourceFolder), New FileItems)
    End Sub

    ''' <summary>
    ''' Copies each field of src that the boxed dst has under the same name (any case) and type; returns
    ''' dst. (ValueType, not Object: Visual Basic copies a boxed structure held in an Object at each use.)
    ''' </summary>
    Public Function HandOver(ByVal src As ValueType, ByVal dst As ValueType) As ValueType
        For Each f In src.GetType.GetFields
            Dim d = dst.GetType.GetField(f.Name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
            If d IsNot Nothing AndAlso d.FieldType Is f.FieldType Then d.SetValue(dst, f.GetValue(src))
        Next
        Return dst
    End Function

    ''' <summary>
    ''' 002's processing call, joined to TalnoVel's engine: hands the profile over to TalnoVel's Module1
    ''' (fields of the same name, and those the engine reads under other names), prepares ActiveFile as
    ''' TalnoVel's Process Folder job does, runs ProcessFile and takes SplitFiles (from 1) and ActiveFile
    ''' back. ImageProcessed tells whether a split file was written.
    ''' </summary>
    Public Sub processFile(ByVal File As String, ByVal n As Integer)
        Dim pb As New ProgressBar, lbl As New Label, viewer As New GdPicture11.GdViewer
        ImageProcessed = False
        Try
            TalnoVel.Module1.ButtonProps = HandOver(ButtonProps, TalnoVel.Module1.ButtonProps)
            TalnoVel.Module1.dfBarcode = HandOver(dfBarCode, TalnoVel.Module1.dfBarcode)
            With TalnoVel.Module1.ButtonProps
                .DestinationPath = ButtonProps.DestFolder
                .SaveToJPG = LCase(ButtonProps.Format) = "jpg"
                .AppendToExisting = ButtonProps.PDFAppendtoExisting
                .OnlySplitBCContains = ButtonProps.SplitIfContains
                .BCContainsText = ButtonProps.BCContains
                .ExportCSVofBarcodes = ButtonProps.SavetoCSV
                .SmoothCharacters = ButtonProps.SmoothChars
            End With
            With TalnoVel.Module1.dfBarcode
                .FileRename = ButtonProps.NameMask <> ""
                .FileRenameString = ButtonProps.NameMask
                .AddFolder = ButtonProps.SubFolder <> ""
                .FolderString = ButtonProps.SubFolder
            End With
            With TalnoVel.Module1.ActiveFile
                .OriginalFile = File
                .ISPDF = LCase(Path.GetExtension(File)) = ".pdf"
                .SourcePDF = If(.ISPDF, File, "")
                .ISSearchablePDF = False
                .ActiveImage = If(.ISPDF, GDConvertPDF2TIF(File, False, pb, lbl), File)
                mvarPagecount = mesGetPageCount(.ActiveImage)
                If ButtonHasCleanup() Then .ActiveImage = GDProcessTIFFile(.ActiveImage, False, pb, lbl, viewer)
                TalnoVel.ModuleExtractnSplit.ProcessFile(.ActiveImage, pb, lbl, viewer)
            End With
            For i As Integer = 0 To UBound(SplitFiles)
                SplitFiles(i) = HandOver(TalnoVel.Module1.SplitFiles(i), SplitFiles(i))
            Next
            ActiveFile = HandOver(TalnoVel.Module1.ActiveFile, ActiveFile)
            ImageProcessed = SplitFiles(1).LocalPath <> ""
        Catch ex As Exception
            WriteLog(LogLevel.ERROR, "processFile " & File & ": " & ex.Message)
        Finally
            viewer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The station's job: processes doc, then uploads its split files one by one from nIndexLoop and
    ''' shows each outcome in frmUploadConfirm; its Next moves nIndexLoop on, Back (or closing) ends the run.
    ''' </summary>
    Public Sub ProcessAndUpload(ByVal doc As String, Optional ByVal owner As IWin32Window = Nothing)
        If Not ProcessImage(doc) Then
            Cursor.Current = Cursors.Default
            ShowMessage("The document could not be processed:" & vbCrLf & doc, False, False, True)
            Exit Sub
        End If
        Cursor.Current = Cursors.Default
        If SplitFiles(nIndexLoop).LocalPath = "" Then nIndexLoop += 1
        Do While nIndexLoop <= UBound(SplitFiles) AndAlso SplitFiles(nIndexLoop).LocalPath <> ""
            Dim current As Integer = nIndexLoop
            strHttpUploadServerReply = UploadSplit(SplitFiles(current).LocalPath)
            Using f As New frmUploadConfirm
                f.ShowDialog(owner)
            End Using
            If nIndexLoop = current Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Uploads one file per the profile and returns the outcome ("success" or what went wrong): a POST to
    ''' the REST URL when UseRestServices (the server's reply on failure), FtpWebRequest when HttpServer is an
    ''' ftp:// URL, else FTP or SFTP (FTPisSecure) through the Kellerman client, waiting with frmProgressForm.
    ''' </summary>
    Public Function UploadSplit(ByVal file As String) As String
        Dim name As String = Path.GetFileName(file)
        If ButtonProps.UseRestServices Then
            strHttpUploadServerReply = ""
            If SaveToRestURL(file, If(ButtonProps.SavetoXML, Path.ChangeExtension(file, ".xml"), "")) Then Return "success"
            Return If(strHttpUploadServerReply <> "", strHttpUploadServerReply, "The upload of " & name & " to " & ButtonProps.HttpServer & " failed")
        End If
        If LCase(ButtonProps.HttpServer).StartsWith("ftp://") Then Return FTP_UploadFile2(file)
        If Not KellermanConnect(ButtonProps.FTPisSecure) Then Return "Could not connect to " & ButtonProps.HttpServer
        Using progress As New frmProgressForm
            If ButtonProps.FTPisSecure Then
                AddHandler _sftp.FileProgressEvent, AddressOf progress.FtpProgressEvent
                AddHandler _sftp.TransferCompleteEvent, AddressOf progress.FtpTransferCompleteEvent
            Else
                AddHandler _ftp.FileProgressEvent, AddressOf progress.FtpProgressEvent
                AddHandler _ftp.TransferCompleteEvent, AddressOf progress.FtpTransferCompleteEvent
            End If
            Dim queued As Boolean = FTP_UploadFileKellerman(file, name)
            If queued Then progress.ShowDialog()
            KellermanDisconnect()
            If Not queued Then Return "The upload of " & name & " failed"
            If progress.TransferError IsNot Nothing Then Return "The upload of " & name & " failed: " & progress.TransferError.Message
        End Using
        Return "success"
    End Function
End Module

''' <summary>
''' The station's main window: the selected profile, the documents of its source folder, and the
''' station's jobs (settings, index settings, index profiles, processing and upload of a document).
''' </summary>
Public Class frmStation
    Inherits Form
    Friend lblProfile As New Label With {.Dock = DockStyle.Top, .Height = 28, .Font = New Font("Arial", 11, FontStyle.Bold)}
    Friend lstFiles As New ListBox With {.Dock = DockStyle.Fill, .Font = New Font("Arial", 10)}
    Friend WithEvents cmdSettings As New Button With {.Text = "Settings", .Size = New Size(140, 40)}
    Friend WithEvents cmdIndexSettings As New Button With {.Text = "Index settings", .Size = New Size(140, 40)}
    Friend WithEvents cmdIndexProfiles As New Button With {.Text = "Index profiles", .Size = New Size(140, 40)}
    Friend WithEvents cmdProcess As New Button With {.Text = "Process and upload", .Size = New Size(160, 40)}

    Public Sub New()
        Text = "MeltaRa"
        ClientSize = New Size(800, 480)
        StartPosition = FormStartPosition.CenterScreen
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 48}
        bar.Controls.AddRange({cmdSettings, cmdIndexSettings, cmdIndexProfiles, cmdProcess})
        Controls.AddRange({lstFiles, lblProfile, bar})
    End Sub

    Private Sub frmStation_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim args = Environment.GetCommandLineArgs
        StartStation(If(args.Length > 1, args(1), App_Path() & "ImageRamp.ini"))
        SizeForm(Me, False)
        ShowProfile()
    End Sub

    Friend Sub ShowProfile()
        lblProfile.Text = "Profile: " & IO.Path.GetFileNameWithoutExtension(IRSession.SelectedProfile) & "   Source: " & ButtonProps.SourceFolder
        lstFiles.Items.Clear()
        For i As Integer = 1 To eFiles.Count
            lstFiles.Items.Add(eFiles(i).Name)
        Next
    End Sub

    Private Sub OpenSettings(ByVal tab As String)
        Using f As New frmSettings With {.StartupTab = tab}
            f.ShowDialog(Me)
        End Using
        eFiles = If(IO.Directory.Exists(ButtonProps.SourceFolder), oaOpenFolderToCollection(ButtonProps.SourceFolder), New FileItems)
        ShowProfile()
    End Sub

    Private Sub cmdSettings_Click(sender As Object, e As EventArgs) Handles cmdSettings.Click
        OpenSettings("splitting")
    End Sub

    Private Sub cmdIndexSettings_Click(sender As Object, e As EventArgs) Handles cmdIndexSettings.Click
        OpenSettings("indexing")
    End Sub

    Private Sub cmdIndexProfiles_Click(sender As Object, e As EventArgs) Handles cmdIndexProfiles.Click
        Using f As New frmIndexList
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdProcess_Click(sender As Object, e As EventArgs) Handles cmdProcess.Click
        Dim doc As String = ""
        If lstFiles.SelectedIndex >= 0 Then
            doc = eFiles(lstFiles.SelectedIndex + 1).FullPath
        Else
            Using dlg As New OpenFileDialog With {.Filter = "Documents (pdf,tif,jpg)|*.pdf;*.tif;*.tiff;*.jpg;*.jpeg"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then doc = dlg.FileName
            End Using
        End If
        If doc <> "" Then ProcessAndUpload(doc, Me)
    End Sub
End Class
