' Holds the program's shared settings state and the code that moves it between INI profiles, the
' registry and the user interface. SaveSiteInfo and LoadSiteInfo exchange the General section with
' IRSession, IREmail and LanmeRixDefaults. IRSaveProfile writes ButtonProps and dfBarCode into a
' profile file split into sections. IRLoadProfile reads such a file back, and OALoadSettings reads
' the same settings from one flat section whose barcode keys carry a Barcode. prefix. All of them
' go through SaveINISetting and GetINISetting, which wrap the Windows private-profile API. Because
' the settings live in module-level structures, each load overwrites what the last one left, while
' a value that fails to convert keeps the earlier value.
Imports DevComponents.DotNetBar

Module Module1

#Region " Structs "

    ''' <summary>
    ''' Session-wide settings. LoadSiteInfo fills the mail, FTP, domain, logging, colour, scanner
    ''' and AutoScan fields from the General section and takes TwainSource from the registry.
    ''' IRLoadProfile sets SelectedProfile to the full path of the profile it loads, and
    ''' SetOCRLanguage sets OCRLanguage. SaveSiteInfo writes a subset of these fields back to the
    ''' General section.
    ''' </summary>
    Structure IRSessionDef
        Dim SelectedProfile As String
        Dim Authorized As Boolean
        Dim Enhance As Boolean
        Dim Barcode As Boolean
        Dim Admin As Boolean
        Dim Title As String
        Dim AutoScan As Boolean
        Dim ScannerID As String
        Dim Company As String
        Dim User As String
        Dim userPassword As String
        Dim Domain As String
        Dim DomainLogin As String
        Dim DomainPassword As String
        Dim UseDomainUser As Boolean
        Dim Language As String
        Dim OCRLanguage As String
        Dim TwainSource As Integer
        Dim TwainLogging As Boolean
        Dim USBUpdate As Boolean
        Dim UNCUpdate As Boolean
        Dim UNCPath As String
        Dim FTPUpdate As Boolean
        Dim FTPServer As String
        Dim FTPLogin As String
        Dim FTPPassword As String
        Dim FTPWatchInterval As String
        Dim LoggingLevel As Integer
        Dim LogDaily As Boolean
        Dim SkipScanPreview As Boolean
        Dim ShowAdmin As Boolean
        Dim SiteIdentityFileName As String
        Dim SiteIdentityColor As Color
        Dim SiteIdentityLabel As String
        Dim SiteLogo As String
        Dim isDataMining As Boolean
        Dim isScannerBundle As Boolean
        Dim IsProfessional As Boolean
        Dim isConnect As Boolean
        Dim is2D As Boolean
        Dim is1D As Boolean
        Dim is6010 As Boolean
        Dim IndexCreateTimeStampInterval As Integer
        Dim IgnoreFileInUse As Boolean
        Dim LoadThumbsFromViewer As Boolean
        Dim LoadThumbsFromGDpicture As Boolean
        Dim SplitThumbColor As Color
        Dim ShowPageFlowThumbs As Boolean
        Dim PreserveIndexValues As Boolean
        Dim ShowSPlitsOnly As Boolean
    End Structure

    ''' <summary>
    ''' One flag per OCR language. SetOCRLanguage resets the whole set on every call and always
    ''' leaves ENG True, plus at most one other flag when the registry name matches.
    ''' </summary>
    Structure DBLanguages
        Dim ENG As Boolean
        Dim BEL As Boolean
        Dim CAT As Boolean
        Dim CZH As Boolean
        Dim DUT As Boolean
        Dim GER As Boolean
        Dim FRE As Boolean
        Dim ESP As Boolean
        Dim RUS As Boolean
        Dim NOR As Boolean
    End Structure

    ''' <summary>
    ''' Barcode reading options held in dfBarCode. Both loaders preset UseOverSampling,
    ''' MedianFilter, LineJump, SkewTolerance and NoiseReduction before reading, so a missing key
    ''' leaves a usable value. A Type that is still 0 after reading is replaced by 7.
    ''' </summary>
    Structure myBarcode
        ''' <summary>
        ''' Written to profiles as a Long without narrowing, while TwoDType goes out through a Short
        ''' cast, so a TwoDType above 32767 raises inside IRSaveProfile and makes it return False.
        ''' </summary>
        Dim Type As Long
        Dim TwoDType As Integer
        Dim RejectonMultiples As Boolean
        Dim RejectonNone As Boolean

        Dim SavetoCSV As Boolean
        Dim EveryPage As Boolean
        Dim LineJump As Integer
        Dim MedianFilter As Boolean
        Dim UseOverSampling As Boolean
        Dim NoiseReduction As Integer
        Dim SkewTolerance As Integer
        Dim NoStartStop As Boolean
        Dim CSVDelimiter As String
        Dim RejectFolder As String
        Dim UseChecksum As Boolean
        Dim SearchOrder As Integer
        Dim MinLength As Integer
        Dim Location As String
    End Structure

    ''' <summary>
    ''' Per-profile processing options held in ButtonProps. IRLoadProfile reads them from a profile
    ''' split into sections, OALoadSettings from one flat section, and IRSaveProfile writes the
    ''' sectioned form. Booleans are stored either as True/False text or as 1/0, depending on the
    ''' key, and the loaders turn both back into Booleans with VB's string conversion rules.
    ''' </summary>
    Structure myButton
        Dim [Continue] As Boolean

        Dim PagesPer As Short
        Dim OutputRes As Short
        Dim PDFResolution As Integer
        Dim PDFMode As Short
        Dim NameMask As String
        Dim DestFolder As String
        Dim DestFolderWithSubFolder As String
        Dim BackupFolder As String
        Dim DeleteSourceFile As Boolean
        Dim SourceFolder As String
        ''' <summary>
        ''' Saved as an absolute value, so -2 is written as 2. On load it goes through CType to
        ''' Integer and is then narrowed to Short.
        ''' </summary>
        Dim SplitMode As Short
        Dim RemovePDFPages As Boolean

        Dim BlankPageSize As Double
        Dim BorderSize As Double
        Dim SpeckleSize As Integer

        Dim LineRemovalMode As Short
        Dim LineCurvature As Short
        Dim GapSize As Double
        Dim MinimalLine As Double
        Dim LineAngle As Double
        Dim RemoveLines As Boolean
        Dim AutoCrop As Boolean
        Dim AutoInvert As Boolean
        Dim MorphDirection As Short
        Dim RemoveNoise As Boolean
        Dim RemoveBorder As Boolean
        Dim RemovePunchHoles As Boolean
        Dim RemoveBlankPages As Boolean
        Dim RemoveSeparationSheet As Boolean
        Dim AutoRotate As Boolean
        Dim Deskew As Short
        Dim LineMode As Short
        Dim MultiPage As Short
        Dim ThickThin As Short
        Dim Rotation As Short
        Dim ObjectSize As Integer
        Dim LineCurvatureMode As Integer

        Dim CLipWellLogs As Boolean
        Dim SavetoPDF As Boolean
        Dim OCRtoPDF As Boolean
        Dim OCRMode As String
        Dim OCRThickenCharacters As Boolean
        Dim OCRRemoveGridLines As Boolean
        Dim OCRDespeckle As Boolean
        Dim OCRRemoveSpaces As Boolean
        Dim OCRisUpper As Boolean
        Dim OCRisLower As Boolean
        Dim OCRisNumeric As Boolean
        Dim OCRSpecialChars As String
        Dim OCRSpecialNumericChars As String
        Dim OCRisOthers As Boolean
        Dim ocrFast As Boolean
        Dim OCRRemUnderlines As Boolean
        Dim OCRRemGarbage As Boolean
        Dim OCRLocation As String
        Dim SaveHeaderPages As Boolean
        Dim HeaderSize As Integer

        Dim RegexSplitRule As String
        Dim RegexRemoveRule As String
        Dim RegexField1 As String
        Dim RegexField1Remove As String
        Dim RegexField2 As String
        Dim RegexField2Remove As String
        Dim RegexField3 As String
        Dim RegexField3Remove As String
        Dim RegexField4 As String
        Dim RegexField4Remove As String
        Dim RegexField5 As String
        Dim RegexField5Remove As String
        Dim RegexField1RemSp As Boolean
        Dim RegexField2RemSp As Boolean
        Dim RegexField3RemSp As Boolean
        Dim RegexField4RemSp As Boolean
        Dim RegexField5RemSp As Boolean
        Dim RegexField1Title As String
        Dim RegexField2Title As String
        Dim RegexField3Title As String
        Dim RegexField4Title As String
        Dim RegexField5Title As String

        Dim SplitWithRegex As Boolean
        Dim RegexPageSplit As String
        Dim RegexIgnoreWhiteSpace As Boolean
        Dim RegexIgnoreCase As Boolean
        Dim RegexMultiline As Boolean

        Dim SplitNativePDF As Boolean
        Dim RemoveHalfTones As Boolean

        Dim SmoothChars As Boolean
        Dim StraightenPage As Boolean
        Dim Crop As Boolean
        Dim CropSize As Integer
        Dim Despeckle As Boolean
        Dim despeckleSize As Integer
        Dim Thicken_Thin As Short
        Dim AdvClarify As Boolean
        Dim FormClarify As Boolean
        Dim InvertText As Boolean

        Dim RoutetoFTP As Boolean
        Dim Threshold As Boolean
        Dim ThresholdMode As Integer

        Dim SavetoCSV As Boolean
        Dim SavetoXML As Boolean
        Dim SavetoDB As Boolean

        Dim SavetoPDFA As Boolean
        Dim XMLPath As String
        Dim SaveThumb As Boolean

        Dim Duplex As Boolean
        Dim Format As String
        Dim Mode As String
        Dim Layout As String
        Dim AutoScan As Boolean
        Dim ScanFrequency As Integer

        Dim AutoIndex As Boolean
        Dim DisablePrompts As Boolean

        Dim PDFDisallowPrint As Boolean
        Dim PDFDisallowCutCopy As Boolean
        Dim PDFDisallowModify As Boolean
        Dim PDFLinearize As Boolean
        Dim PDFEncrypt As Boolean
        Dim PDFEncryptType As Integer
        Dim PDFPassword As String
        Dim PDFUserPassword As String
        Dim PDFBookMarkPages As Boolean
        Dim PDFBookMarkSplits As Boolean
        Dim PDFGreyscale As Boolean
        Dim PDFColor As Boolean
        Dim PDFSaveIsMono As Boolean
        Dim PDFAppendtoExisting As Boolean
        Dim PDFExtract As Boolean

        Dim CSFDisallowPrint As Boolean
        Dim CSFDisallowCutCopy As Boolean
        Dim CSFSecure As Boolean
        Dim CSFExpires As Integer
        Dim CSFExpireDays As Integer
        Dim CSFExpiresOn As DateTime

        Dim PageSelected As Integer

        Dim EmailFlow As Boolean
        Dim ScanResolution As Integer
        Dim enableDesktopSearch As Boolean
        Dim ProcessFolder As Boolean
        Dim ShowScanPreview As Boolean
        Dim SoftKeyboard As Boolean
        Dim OCREmail As Boolean
        Dim ModifyFileName As Boolean
        Dim DisplayPageFlowBeforeProcess As Boolean
        Dim DisplayPageFlowAfterProcess As Boolean
        Dim DisplayPreviewBeforeProcess As Boolean
        Dim DisplayPreviewAfterProcess As Boolean

        Dim UploadToHttp As Boolean
        Dim HttpSiteName As String
        Dim HttpURL As String
        Dim HttpServer As String
        Dim HttpServerUserName As String
        Dim HttpServerPassword As String
        Dim HttpSubFolder As String
        Dim FTPisSecure As Boolean
        Dim UseRestServices As Boolean
        Dim HttpIndexTableName As String

        Dim Domain As String
        Dim SubFolder As String
        Dim ftpUser As String
        Dim ftpPassword As String
        Dim OverrideLogin As Boolean
        Dim btnLogin As String
        Dim btnPassword As String

        Dim SaveToUSB As Boolean
        Dim AdvThreshold As Integer
        Dim AdvSensitivity As Integer
        Dim IndexProfileName As String
        Dim IndexUsingInternalProfiles As Boolean
        Dim IndexDBType As String
        Dim indexSQLServer As String
        Dim indexSQLDBName As String
        Dim indexSQLLoginName As String
        Dim indexSQLPassword As String
        Dim indexDSNName As String
        Dim indexTableName As String
        Dim indexLibrary As String
        Dim IndexDBName As String
        Dim IndexDateSource As String
        Dim IndexDateDest As String
        Dim IndexAllowUpdates As Boolean
        Dim IndexRepeatedTitles As Boolean
        Dim IndexRepeatedName As String
        Dim IndexTitlePattern As String
        Dim IndexField As String
        Dim PreserveIndexValues As Boolean

        Dim IndexCreateTimeStamp As Boolean
        Dim SplitonCommon As Boolean
        Dim SplitIfContains As Boolean
        Dim RemoveIfContains As Boolean
        Dim BCContains As String
        Dim BCRegex As String

        Dim RequireLogin As Boolean
        Dim Permissions As Integer
        Dim SelectedUsers As String
        Dim IconFile As String

    End Structure

    ''' <summary>
    ''' Route settings held in OARoute. Both loaders fill Label, Path and chkFolder from the keys
    ''' RouteLabel, RoutePath and routeCheck.
    ''' </summary>
    Structure OARouteDef
        Dim chkFolder As Boolean
        Dim Path As String
        Dim Label As String
        Dim BarcodeType As Integer
    End Structure

    Structure OAWatch
        Dim SourceFolder As String
        Dim DestFolder As String
        Dim Profile As String
        Dim BackupFolder As String
    End Structure

    Structure OASepSheetDef
        Dim Label As String
        Dim BarcodeType As Integer
        Dim BarcodeText As String
    End Structure

    ''' <summary>
    ''' One entry of the SplitFiles table.
    ''' </summary>
    Structure FileList
        Dim LocalPath As String
        Dim FileName As String
        Dim TempPath As String
        Dim Type As String
        Dim pageCount As Integer
        Dim startPage As Integer
        Dim BarcodeString As String
        Dim PageBmpFolder As String
        Dim RenameMask As String
        Dim DestinationPath As String
        Dim IndexFields As String
    End Structure

    ''' <summary>
    ''' Working state of one file, held in ActiveFile.
    ''' </summary>
    Structure FileStructure
        Dim OriginalFile As String
        Dim ActiveImage As String
        Dim ActivePDF As String
        Dim ISPDF As Boolean
        Dim IsSearchablePDF As Boolean
        Dim SplitCount As Integer
        Dim SplitNumber As Integer
        Dim DestinationPath As String
        Dim ThumbsLoaded As Boolean
        Dim BarcodesRead As Boolean
        Dim IndexLoaded As Boolean
        Dim PageCount As Integer
        Dim CurrentPage As Integer
    End Structure

    ''' <summary>
    ''' One entry of the myPages table.
    ''' </summary>
    Structure PageResults
        Dim RegexFields As String
        Dim Barcodes As String
        Dim BarcodePositions As String
        Dim RotationAngle As Integer
        Dim WhitePixels As Long
        Dim BlackPixels As Long
        Dim PageHeader As String
        Dim OCRText As String
        Dim SplitText As String
        Dim AllRegexData As String
    End Structure

    ''' <summary>
    ''' Held in LanmeRixDefaults. LoadSiteInfo fills CompanyName, ScannerSerial and Language, with
    ''' English as the fallback language, and copies AllowDuplicateBarcodes from
    ''' ButtonProps.SplitonCommon. SizeForm chooses the form size from FormFactor.
    ''' </summary>
    Structure GeneralInfo
        Dim CompanyName As String
        Dim ScannerSerial As String
        Dim Language As String
        Dim FormFactor As String
        Dim ZoomSteps As Integer
        Dim AllowDuplicateBarcodes As Boolean
        Dim ShowSimulator As Boolean
        Dim ButtonChanges As Boolean
    End Structure

    Structure PDFHeader
        Dim Author As String
        Dim Keywords As String
        Dim Title As String
        Dim Subject As String
        Dim Description As String
    End Structure

    Structure UserInfo
        Dim LoginName As String
        Dim FirstName As String
        Dim LastName As String
        Dim UserEmailID As String
        Dim LastActiveTime As DateTime
        Dim AutoLogout As Boolean
    End Structure

    ''' <summary>
    ''' Mail settings held in IREmail. SaveSiteInfo and LoadSiteInfo exchange them with the General
    ''' section under the keys SMTPMailServer, MailFrom, MailLogon, MailPassword and SupportEmail.
    ''' </summary>
    Structure emailID
        Dim SMTPServer As String
        Dim Login As String
        Dim Password As String
        Dim From As String
        Dim SupportEmail As String
    End Structure

#End Region

#Region "Indexing types"

    Public tempIndexMode As String = ""
    Public tempIndexName As String = ""
    Public tempIndexNameReturn As String = ""
    Public tempFieldMode As String = ""
    Public tempFieldName As String = ""
    Public tempFieldMaxOrder As Integer = 0
    Public tempFieldNameReturn As String = ""

#End Region

#Region "Win API Imports"
    ''' <summary>
    ''' ANSI entry point of the Windows profile reader. It copies the key's value, or lpDefault when
    ''' the key is absent, into the caller's buffer of lSize characters. It returns the number of
    ''' characters copied, not counting the terminating null, and GetPPString relies on that count.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" _
   (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal _
   lpReturnedString As String, ByVal lSize As Integer, ByVal lpfilename As String) As Integer

    ''' <summary>
    ''' ANSI entry point of the Windows profile writer. Key and value are marshalled as LPStr, so
    ''' Nothing reaches the API as a null pointer. A null value deletes the key, and a null key
    ''' deletes the whole section, which DeleteINISection relies on.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" _
        (ByVal lpApplicationName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, _
        ByVal lplFileName As String) As Integer

    'Copy INI Section
    Private Declare Function GetPrivateProfileSectionNames Lib "KERNEL32.DLL" Alias "GetPrivateProfileSectionNamesA" _
     (ByVal lpReturnedString As Byte(), ByVal nSize As Integer, _
      ByVal lpFileName As String) As Integer

#End Region

#Region " Public data Member Definitions "

    Public ActiveFile As FileStructure

    Public myPDFHeader As PDFHeader

    ''' <summary>
    ''' Declared with an upper bound of 500, so the array has 501 entries, indexes 0 to 500.
    ''' </summary>
    Public SplitFiles(500) As FileList
    Public eFiles As FileItems

    Public PVProjectCache As New Hashtable


    Public nWatchStarted As Boolean = False
    Public nProcessInProgress As Boolean = False
    Public nIndexLoop As Integer = 0
    Public blnScanWassuccess As Boolean = False


    Public IniSection As String
    Public IRSession As IRSessionDef
    Public dfBarCode As myBarcode
    Public ButtonProps As myButton
    Public OARoute As OARouteDef
    Public OASepSheet As OASepSheetDef

    Public ProfileList As New Collection
    ''' <summary>
    ''' An upper bound of 1000 gives 1001 entries, indexes 0 to 1000.
    ''' </summary>
    Public myPages(1000) As PageResults

    Public oaWatch1 As OAWatch
    Public oaWatch2 As OAWatch
    Public oaWatch3 As OAWatch
    Public oaWatch4 As OAWatch

    Public CurrentSectionName As String = ""

    Public ShowToolTips As Boolean = True

    ''' <summary>
    ''' Win32 flag that tells RemoveMenu to treat its position argument as a zero-based item index
    ''' rather than a command ID.
    ''' </summary>
    Private Const MF_BYPOSITION As Long = &H400&
    ''' <summary>
    ''' Window-style bit for the minimize button, which DisableMinizeButton clears.
    ''' </summary>
    Private Const WS_MINIMIZEBOX As Integer = &H20000
    ''' <summary>
    ''' Index passed to GetWindowLong and SetWindowLong to select the window's style word.
    ''' </summary>
    Private Const GWL_STYLE As Integer = -16
    Public strError As String
    Public BalloonTitle As String
    Public BalloonTExt As String

    Public g_LaunchAppPath As String
    Public ZoomMode As Boolean

    Public SelectedProfile As String
    Public SelectedImage As Image
    Public ImageProcessed As Boolean
    Public strEmailName As String
    Public strHttpUploadServerReply As String

    Public Const TemplateProfile As String = "<Template>"
    ''' <summary>
    ''' Name of the section that SaveSiteInfo and LoadSiteInfo use for site-wide settings.
    ''' </summary>
    Public Const GeneralProfile As String = "General"

    Public objUserDS As DataSet
    Public objIndexAdminDS As DataSet

    Public langMainDic As Hashtable   'Main Form

    Public RegexArray As String()
    Public RegexFieldsArray As String()

    Public IREmail As emailID
    Public LanmeRixDefaults As GeneralInfo
    Public LanmeRixUserInfo As UserInfo
    Public Language As DBLanguages

    Public strSelectedProfile As String
    ''' <summary>
    ''' Page number that GetFileName puts in place of the [Page] and %Page tokens.
    ''' </summary>
    Public mvarCurrentPage As Integer

#End Region

#Region "Public Function to Save and Get Private profile string"
    ''' <summary>
    ''' Writes one key through PutPPString, which takes its arguments in the order section, key,
    ''' value, file. The Boolean result is widened to Integer, so success gives -1 and failure gives
    ''' 0. Callers pass Booleans and numbers freely: VB first converts them to strings, so True is
    ''' stored as "True" and 5 as "5". The stored text therefore depends on the type of the caller's
    ''' value.
    ''' </summary>
    Public Function SaveINISetting(ByRef sIniFile As String, ByRef sSection As String, ByRef sKey As String, ByRef sValue As String) As Integer
        SaveINISetting = PutPPString(sSection, sKey, sValue, sIniFile)
    End Function
#End Region

#Region "Private Function to  Get Private profile string"


    Private Function PutPPString(ByRef AppName As String, ByRef KeyName As String, ByRef KeyVal As String, ByRef PPFILE As String) As Boolean
        ' A nonzero return from the API means the write succeeded. The $ suffixes only mark String
        ' variables and change nothing.
        PutPPString = WritePrivateProfileString(AppName$, KeyName$, KeyVal$, PPFILE$) <> 0
    End Function
#End Region

#Region "Public function to Get INI"
    ''' <summary>
    ''' Any exception is swallowed, and the function then returns Nothing. VB string comparison
    ''' treats Nothing as equal to "", so a caller's empty check covers both a missing key and a
    ''' failed read.
    ''' </summary>
    Public Function GetINISetting(ByRef sIniFile As String, ByRef sSection As String, ByRef sKey As String) As String
        Try
            GetINISetting = GetPPString(sSection, sKey, sIniFile)
        Catch ex As Exception

        End Try
    End Function
#End Region

#Region "Private Function to Get Private Profile String"

    ''' <summary>
    ''' Reads at most 254 characters, because the 255-character buffer must also hold the null
    ''' terminator. A longer stored value comes back cut off, and a missing key gives the empty
    ''' default.
    ''' </summary>
    Private Function GetPPString(ByRef AppName As String, ByRef KeyName As String, ByRef PPFILE As String) As String
        Dim ValidLen As Integer

        Dim WorkStr As String
        WorkStr = New String(Chr(0), 255)
        ValidLen = GetPrivateProfileString(AppName$, KeyName$, "", WorkStr, 255, PPFILE$)
        ' Left with the returned count drops the padding nulls after the value. A count of 0 gives
        ' the empty string.
        GetPPString = Left(WorkStr, ValidLen)
    End Function

#End Region

#Region "Copy INI Section "
    ''' <summary>
    ''' Lists the section names of an INI file in file order. The API fills the byte buffer with the
    ''' names, each ended by a zero byte. The loop rebuilds each name and adds it to the list when
    ''' its zero byte arrives.
    ''' </summary>
    Public Function GetINISectionNames(ByVal filename As String) As System.Collections.Specialized.StringCollection
        Dim strList As New System.Collections.Specialized.StringCollection
        ' Indexes 0 to 32768 give 32769 bytes. Only the upper bound, 32768, is passed as the size,
        ' so one byte is never used.
        Dim bytRet(32768) As Byte ' 32K buffer.
        Dim intRead As Integer = 0
        ' intRead is the number of bytes the API wrote. A value of 0, for no sections or an
        ' unreadable file, returns an empty collection.
        intRead = GetPrivateProfileSectionNames(bytRet, bytRet.GetUpperBound(0), filename)
        If intRead > 0 Then
            Dim sb As System.Text.StringBuilder
            sb = New System.Text.StringBuilder()
            Dim i As Integer
            For i = 0 To intRead - 1
                If bytRet(i) <> 0 Then
                    ' Each byte becomes the character with the same code, so a name is read one
                    ' byte per character.
                    sb.Append(ChrW(bytRet(i)))
                Else
                    ' Two zero bytes in a row, as at the end of the list, add nothing because the
                    ' builder is still empty.
                    If sb.Length > 0 Then
                        strList.Add(sb.ToString())
                        sb = New System.Text.StringBuilder()
                    End If
                End If
            Next
        End If
        ' Text still in the builder when the loop ends is not added. A name is counted only once a
        ' zero byte inside intRead closes it.
        Return strList
    End Function
#End Region

#Region "Function to delete section from profile"

    ''' <summary>
    ''' Passing Nothing as the key makes the API remove the section together with all its keys.
    ''' Returns True when the API reports success.
    ''' </summary>
    Public Function DeleteINISection(ByVal sIniFile As String, ByVal sSection As String) As Boolean
        Return PutPPString(sSection, Nothing, Nothing, sIniFile)
    End Function
#End Region

#Region "Function to Save Site Info Data"

    ''' <summary>
    ''' Writes site settings from IRSession and IREmail into the General section of IniFile, one key
    ''' per call, and ignores each call's result. FTPLogin is stored under the key FTPUser, which is
    ''' the name LoadSiteInfo reads it back from. LoadSiteInfo takes TwainSource from the registry
    ''' through GetSetting, not from this key.
    ''' </summary>
    Public Sub SaveSiteInfo(ByVal IniFile As String)
        Dim isection As String = GeneralProfile

        Dim Ikey As String = "TwainSource"
        ' Assigning ivalue back converts the string to the field's type again, for example 3 to
        ' "3" to 3, so the field keeps its value.
        Dim ivalue As String = CStr(IRSession.TwainSource)
        SaveINISetting(IniFile, isection, Ikey, ivalue)
        IRSession.TwainSource = ivalue

        isection = GeneralProfile
        Ikey = "TwainLogging"
        ' A Boolean is written as "True" or "False", and CBool turns that text back into the same
        ' value when it is assigned on the next lines.
        ivalue = CStr(IRSession.TwainLogging)
        SaveINISetting(IniFile, isection, Ikey, ivalue)
        IRSession.TwainLogging = ivalue

        isection = GeneralProfile
        Ikey = "SelectedProfile"
        ' String fields are passed as they are. An empty string stores an empty value, but a field
        ' that is still Nothing reaches the API as a null value and removes the key.
        SaveINISetting(IniFile, isection, Ikey, IRSession.SelectedProfile)

        isection = GeneralProfile
        Ikey = "UNCPath"
        SaveINISetting(IniFile, isection, Ikey, IRSession.UNCPath)

        isection = GeneralProfile
        Ikey = "FTPServer"
        SaveINISetting(IniFile, isection, Ikey, IRSession.FTPServer)

        isection = GeneralProfile
        Ikey = "FTPUser"
        SaveINISetting(IniFile, isection, Ikey, IRSession.FTPLogin)

        isection = GeneralProfile
        Ikey = "FTPPassword"
        SaveINISetting(IniFile, isection, Ikey, IRSession.FTPPassword)

        isection = GeneralProfile
        Ikey = "FTPWatchInterval"
        SaveINISetting(IniFile, isection, Ikey, IRSession.FTPWatchInterval)

        isection = GeneralProfile
        Ikey = "SMTPMailServer"
        ' The mail settings use the same key names that LoadSiteInfo reads, so a save followed by
        ' a load returns the same strings.
        ivalue = IREmail.SMTPServer
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "MailFrom"
        ivalue = IREmail.From
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "SupportEmail"
        ivalue = IREmail.SupportEmail
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "MailLogon"
        ivalue = IREmail.Login
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "MailPassword"
        ivalue = IREmail.Password
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "Domain"
        ivalue = IRSession.Domain
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "DomainLogin"
        ivalue = IRSession.DomainLogin
        SaveINISetting(IniFile, isection, Ikey, ivalue)

        isection = GeneralProfile
        Ikey = "DomainPassword"
        ivalue = IRSession.DomainPassword
        SaveINISetting(IniFile, isection, Ikey, ivalue)


    End Sub
#End Region

#Region "Function to load Site Info Data into Session Structures"

    ''' <summary>
    ''' Loads the "General" section into IRSession, IREmail and LanmeRixDefaults. The whole body
    ''' sits in one Try, so the first conversion that fails ends the load, for example CBool on text
    ''' that is neither True/False nor a number. Every later field then keeps its previous value.
    ''' </summary>
    Public Sub LoadSiteInfo(ByVal iniFile As String)
        Dim value As String

        Try
            ' Set before any read, so the flag is True even when the load stops early. The
            ' IgnoreFileInUse key below can then turn it off.
            IRSession.IgnoreFileInUse = True

            ' TwainSource comes from the registry under the Scanning key, not from the INI file. A
            ' missing or non-numeric value keeps the current source.
            value = GetSetting("ImageRamp", "Scanning", "TwainSource")
            If IsNumeric(value) Then
                IRSession.TwainSource = CInt(value)
            End If

            ' Plain string keys. A missing key gives an empty string and raises nothing, so these
            ' lines cannot end the load.
            IREmail.SMTPServer = GetINISetting(iniFile, GeneralProfile, "SMTPMailServer")
            IREmail.From = GetINISetting(iniFile, GeneralProfile, "MailFrom")
            IREmail.Login = GetINISetting(iniFile, GeneralProfile, "MailLogon")
            IREmail.Password = GetINISetting(iniFile, GeneralProfile, "MailPassword")
            IREmail.SupportEmail = GetINISetting(iniFile, GeneralProfile, "SupportEmail")

            ' Each Boolean key follows the same pattern. An empty value takes the default in the
            ' Else branch, and any other value goes through CBool. CBool accepts True/False in any
            ' case and numbers, for example "1" gives True and "0" gives False.
            value = GetINISetting(iniFile, GeneralProfile, "IgnoreFileInUse")
            If (value <> "") Then
                IRSession.IgnoreFileInUse = CBool(value)
            Else
                IRSession.IgnoreFileInUse = True
            End If

            value = GetINISetting(iniFile, GeneralProfile, "FTPUpdate")
            If (value <> "") Then
                IRSession.FTPUpdate = CBool(value)
            Else
                IRSession.FTPUpdate = False
            End If

            IRSession.UNCPath = GetINISetting(iniFile, GeneralProfile, "UNCPath")
            IRSession.FTPServer = GetINISetting(iniFile, GeneralProfile, "FTPServer")
            IRSession.FTPLogin = GetINISetting(iniFile, GeneralProfile, "FTPUser")
            IRSession.FTPPassword = GetINISetting(iniFile, GeneralProfile, "FTPPassword")

            value = GetINISetting(iniFile, GeneralProfile, "LoggingDaily")
            If (value <> "") Then
                IRSession.LogDaily = CBool(value)
            Else
                IRSession.LogDaily = False
            End If

            value = GetINISetting(iniFile, GeneralProfile, "LoggingLevel")
            If (value <> "") Then
                ' A numeric LoggingLevel is used as stored, so "0" gives 0. Any other non-empty
                ' value gives level 1. Only a missing key gives 0.
                If IsNumeric(value) Then
                    IRSession.LoggingLevel = CInt(value)
                Else
                    IRSession.LoggingLevel = 1
                End If
            Else
                IRSession.LoggingLevel = 0
            End If

            IRSession.Domain = GetINISetting(iniFile, GeneralProfile, "Domain")
            IRSession.DomainLogin = GetINISetting(iniFile, GeneralProfile, "DomainLogin")
            IRSession.DomainPassword = GetINISetting(iniFile, GeneralProfile, "DomainPassword")

            value = GetINISetting(iniFile, GeneralProfile, "SiteIdentityColor")
            If (value <> "") Then
                ' The stored value is a packed 32-bit ARGB integer, for example -16777216 (hex
                ' FF000000) gives opaque black. An empty key leaves the colour unchanged, while
                ' text that is not an integer raises and ends the load.
                IRSession.SiteIdentityColor = Color.FromArgb(CType(value, Integer))
            End If

            value = GetINISetting(iniFile, GeneralProfile, "AutoScan")
            If (value <> "") Then
                IRSession.AutoScan = CBool(value)
            Else
                IRSession.AutoScan = False
            End If

            LanmeRixDefaults.CompanyName = GetINISetting(iniFile, GeneralProfile, "CompanyName")
            LanmeRixDefaults.ScannerSerial = GetINISetting(iniFile, GeneralProfile, "ScannerSerial")
            ' ScannerID mirrors the serial number just read from the file.
            IRSession.ScannerID = LanmeRixDefaults.ScannerSerial
            ' Copied from whatever ButtonProps currently holds, so the result depends on which
            ' profile was loaded before this call.
            LanmeRixDefaults.AllowDuplicateBarcodes = ButtonProps.SplitonCommon
            LanmeRixDefaults.Language = GetINISetting(iniFile, GeneralProfile, "Language")

            ' A blank or whitespace-only language falls back to English.
            If Trim(LanmeRixDefaults.Language) = "" Then
                LanmeRixDefaults.Language = "English"
            End If

            value = GetINISetting(iniFile, GeneralProfile, "Index.CreateDBStampInterval")
            If (value <> "") Then
                ' An empty value keeps the previous interval, while non-numeric text raises in
                ' CInt and ends the load.
                IRSession.IndexCreateTimeStampInterval = CInt(value)
            End If

            value = GetINISetting(iniFile, GeneralProfile, "ShowAdmin")

            ' When the key reads true in any case, the three FTP fields are read again from the
            ' same keys used above.
            If LCase(GetINISetting(iniFile, GeneralProfile, "FTPUpdate")) = "true" Then
                IRSession.FTPUpdate = True
                IRSession.FTPServer = GetINISetting(iniFile, GeneralProfile, "FTPServer")
                IRSession.FTPLogin = GetINISetting(iniFile, GeneralProfile, "FTPUser")
                IRSession.FTPPassword = GetINISetting(iniFile, GeneralProfile, "FTPPassword")
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "Que Profile - Save and Find Structures"
    ''' <summary>
    ''' Writes the current ButtonProps and dfBarCode into the profile file outProfile, grouped into
    ''' the sections io, workflow, indexing, splitting, scanning, pdf, ocr, barcodes and cleanup.
    ''' Any runtime error jumps to the handler, which returns False and leaves the keys already
    ''' written in place. The results of the individual writes are not checked. Booleans are written
    ''' as True/False text, except those wrapped in Math.Abs(CType(..., Short)), which become 1 or
    ''' 0.
    ''' </summary>
    Public Function IRSaveProfile(ByRef outProfile As String) As Boolean
        On Error GoTo IRSaveProfileErr

        Dim retval As Integer

        Dim viewRelSection As String

        ' A new file is created with a single header line before any key is written. An existing
        ' file is kept and updated key by key.
        If Not (IO.File.Exists(outProfile)) Then
            Dim sw As IO.StreamWriter = IO.File.CreateText(outProfile)
            sw.WriteLine("ImageRamp Profile")
            sw.Close()
        End If

        'Index Section
        viewRelSection = "io"

        ' Index.CreateDBStamp is stored in io. IRLoadProfile reads it from io explicitly, although
        ' it loads the other index keys from indexing.
        retval = SaveINISetting(outProfile, viewRelSection, "Index.CreateDBStamp", ButtonProps.IndexCreateTimeStamp)

        retval = SaveINISetting(outProfile, viewRelSection, "NameMask", ButtonProps.NameMask)
        retval = SaveINISetting(outProfile, viewRelSection, "DestFolder", ButtonProps.DestFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "SubFolder", ButtonProps.SubFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "SourceFolder", ButtonProps.SourceFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "BackupFolder", ButtonProps.BackupFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "UploadToHttp", ButtonProps.UploadToHttp)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpSiteName", ButtonProps.HttpSiteName)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpServer", ButtonProps.HttpServer)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpServerUserName", ButtonProps.HttpServerUserName)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpServerPassword", ButtonProps.HttpServerPassword)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpSubFolder", ButtonProps.HttpSubFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "HttpIndexTableName", ButtonProps.HttpIndexTableName)
        retval = SaveINISetting(outProfile, viewRelSection, "FTPisSecure", ButtonProps.FTPisSecure)
        retval = SaveINISetting(outProfile, viewRelSection, "UseRestServices", ButtonProps.UseRestServices)
        retval = SaveINISetting(outProfile, viewRelSection, "FTPPassword", ButtonProps.ftpPassword)
        retval = SaveINISetting(outProfile, viewRelSection, "FTPUser", ButtonProps.ftpUser)
        retval = SaveINISetting(outProfile, viewRelSection, "Domain", ButtonProps.Domain)
        ' ToFTP stores RoutetoFTP as True/False text, which both loaders compare in lower case.
        retval = SaveINISetting(outProfile, viewRelSection, "ToFTP", ButtonProps.RoutetoFTP)

        viewRelSection = "workflow"

        retval = SaveINISetting(outProfile, viewRelSection, "ShowScanPreview", ButtonProps.ShowScanPreview)
        retval = SaveINISetting(outProfile, viewRelSection, "DesktopSearch", ButtonProps.enableDesktopSearch)
        ' ProcessFolder is stored as FolderInput and enableDesktopSearch as DesktopSearch, and
        ' those key names are what the loaders read.
        retval = SaveINISetting(outProfile, viewRelSection, "FolderInput", ButtonProps.ProcessFolder)
        retval = SaveINISetting(outProfile, viewRelSection, "SoftKeyboard", ButtonProps.SoftKeyboard)

        viewRelSection = "indexing"
        retval = SaveINISetting(outProfile, viewRelSection, "SavetoDB", ButtonProps.SavetoDB)
        retval = SaveINISetting(outProfile, viewRelSection, "SavetoCSV", ButtonProps.SavetoCSV)
        retval = SaveINISetting(outProfile, viewRelSection, "SavetoXML", ButtonProps.SavetoXML)
        retval = SaveINISetting(outProfile, viewRelSection, "IndexProfileName", ButtonProps.IndexProfileName)
        retval = SaveINISetting(outProfile, viewRelSection, "IndexDBType", ButtonProps.IndexDBType)
        retval = SaveINISetting(outProfile, viewRelSection, "IndexUsingInternalProfiles", ButtonProps.IndexUsingInternalProfiles)
        retval = SaveINISetting(outProfile, viewRelSection, "indexSQLServer", ButtonProps.indexSQLServer)
        retval = SaveINISetting(outProfile, viewRelSection, "indexSQLDBName", ButtonProps.indexSQLDBName)
        retval = SaveINISetting(outProfile, viewRelSection, "indexTableName", ButtonProps.indexTableName)
        retval = SaveINISetting(outProfile, viewRelSection, "indexLibrary", ButtonProps.indexLibrary)
        retval = SaveINISetting(outProfile, viewRelSection, "indexSQLLoginName", ButtonProps.indexSQLLoginName)
        retval = SaveINISetting(outProfile, viewRelSection, "indexSQLPassword", ButtonProps.indexSQLPassword)
        retval = SaveINISetting(outProfile, viewRelSection, "indexDSNName", ButtonProps.indexDSNName)
        retval = SaveINISetting(outProfile, viewRelSection, "IndexDBName", ButtonProps.IndexDBName)
        retval = SaveINISetting(outProfile, viewRelSection, "indexField", ButtonProps.IndexField)
        retval = SaveINISetting(outProfile, viewRelSection, "IndexPreserveValues", ButtonProps.PreserveIndexValues)


        'Splitting Section
        viewRelSection = "splitting"
        ' Math.Abs stores a negative mode as positive, for example -2 is written as 2. A Short
        ' equal to -32768 overflows in Abs and sends the method to its error handler.
        retval = SaveINISetting(outProfile, viewRelSection, "SplitMode", Math.Abs(ButtonProps.SplitMode))

        retval = SaveINISetting(outProfile, viewRelSection, "PagesPerDoc", ButtonProps.PagesPer)
        retval = SaveINISetting(outProfile, viewRelSection, "BlankPageSize", ButtonProps.BlankPageSize)

        'scanning
        viewRelSection = "scanning"
        retval = SaveINISetting(outProfile, viewRelSection, "ScanMode", ButtonProps.Mode)
        retval = SaveINISetting(outProfile, viewRelSection, "ScanFormat", ButtonProps.Format)
        retval = SaveINISetting(outProfile, viewRelSection, "ScanResolution", ButtonProps.ScanResolution)
        retval = SaveINISetting(outProfile, viewRelSection, "ScanLayout", ButtonProps.Layout)
        retval = SaveINISetting(outProfile, viewRelSection, "ScanDuplex", ButtonProps.Duplex)
        retval = SaveINISetting(outProfile, viewRelSection, "AutoScan", ButtonProps.AutoScan)
        retval = SaveINISetting(outProfile, viewRelSection, "ScanFrequency", ButtonProps.ScanFrequency)

        ' This line names its section directly, so viewRelSection stays at scanning, and
        ' RemoveBlankPages on the next line is written there as True/False. The cleanup section
        ' stores it again as 1/0, and IRLoadProfile reads the cleanup copy.
        retval = SaveINISetting(outProfile, "workflow", "AutoIndex", ButtonProps.AutoIndex)
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveBlankPages", ButtonProps.RemoveBlankPages)

        'PDF
        viewRelSection = "pdf"
        retval = SaveINISetting(outProfile, viewRelSection, "SavetoPDF", ButtonProps.SavetoPDF)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRtoPDF", ButtonProps.OCRtoPDF)
        retval = SaveINISetting(outProfile, viewRelSection, "PDFResolution", ButtonProps.PDFResolution)
        ' CType(True, Short) is -1, so Math.Abs turns True into 1 and False into 0. The loaders
        ' convert "1" and "0" back to Booleans with VB's string conversion rules.
        retval = SaveINISetting(outProfile, viewRelSection, "PDFGreyscale", Math.Abs(CType(ButtonProps.PDFGreyscale, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFColor", Math.Abs(CType(ButtonProps.PDFColor, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFSaveIsMono", Math.Abs(CType(ButtonProps.PDFSaveIsMono, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "SavetoPDFA", Math.Abs(CType(ButtonProps.SavetoPDFA, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFAppendIfExists", Math.Abs(CType(ButtonProps.PDFAppendtoExisting, Short)))

        ' The reject folder belongs to dfBarCode but is stored in the pdf section.
        retval = SaveINISetting(outProfile, viewRelSection, "RejectFolder", dfBarCode.RejectFolder)


        'ocr
        viewRelSection = "ocr"

        retval = SaveINISetting(outProfile, viewRelSection, "OCRMode", ButtonProps.OCRMode)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRThicken", ButtonProps.OCRThickenCharacters)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRGridLines", ButtonProps.OCRRemoveGridLines)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRRemoveSpaces", ButtonProps.OCRRemoveSpaces)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRRemoveSpeckles", ButtonProps.OCRDespeckle)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRisUpper", ButtonProps.OCRisUpper)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRislower", ButtonProps.OCRisLower)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRisnumeric", ButtonProps.OCRisNumeric)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRisOthers", ButtonProps.OCRisOthers)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRSpecialChars", ButtonProps.OCRSpecialChars)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRSpecialNumericChars", ButtonProps.OCRSpecialNumericChars)
        retval = SaveINISetting(outProfile, viewRelSection, "OCRLocation", ButtonProps.OCRLocation)

        'BarCode
        viewRelSection = "barcodes"
        ' IRLoadProfile reads this section under the name Barcodes. The profile API matches
        ' section and key names without regard to case.
        retval = SaveINISetting(outProfile, viewRelSection, "Type", dfBarCode.Type)
        ' TwoDType is narrowed to Short, so a value above 32767 raises and the method returns
        ' False. NoStartStop is written as -1 or 0, and both convert back to True or False on
        ' load.
        retval = SaveINISetting(outProfile, viewRelSection, "2DType", CType(dfBarCode.TwoDType, Short))
        retval = SaveINISetting(outProfile, viewRelSection, "nostartstop", CType(dfBarCode.NoStartStop, Short))
        retval = SaveINISetting(outProfile, viewRelSection, "SearchOrder", dfBarCode.SearchOrder)
        retval = SaveINISetting(outProfile, viewRelSection, "LineJump", dfBarCode.LineJump)
        retval = SaveINISetting(outProfile, viewRelSection, "MedianFilter", dfBarCode.MedianFilter)
        retval = SaveINISetting(outProfile, viewRelSection, "UseOversampling", dfBarCode.UseOverSampling)
        retval = SaveINISetting(outProfile, viewRelSection, "NoiseReduction", dfBarCode.NoiseReduction)
        retval = SaveINISetting(outProfile, viewRelSection, "SkewTolerance", dfBarCode.SkewTolerance)
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveSeparationSheets", ButtonProps.RemoveSeparationSheet)
        retval = SaveINISetting(outProfile, viewRelSection, "SplitIfContains", ButtonProps.SplitIfContains)
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveIfContains", ButtonProps.RemoveIfContains)
        retval = SaveINISetting(outProfile, viewRelSection, "Contains", ButtonProps.BCContains)
        retval = SaveINISetting(outProfile, viewRelSection, "Delimiter", dfBarCode.CSVDelimiter)
        retval = SaveINISetting(outProfile, viewRelSection, "SplitOnCommon", ButtonProps.SplitonCommon)
        retval = SaveINISetting(outProfile, viewRelSection, "MinimalLength", dfBarCode.MinLength)
        retval = SaveINISetting(outProfile, viewRelSection, "Location", dfBarCode.Location)
        retval = SaveINISetting(outProfile, viewRelSection, "Regex", ButtonProps.BCRegex)


        'clean up
        viewRelSection = "cleanup"
        ' SpeckleSize and Deskew are stored as absolute values, for example -3 becomes 3.
        retval = SaveINISetting(outProfile, viewRelSection, "SpeckleSize", Math.Abs(ButtonProps.SpeckleSize))
        retval = SaveINISetting(outProfile, viewRelSection, "GapSize", ButtonProps.GapSize)
        retval = SaveINISetting(outProfile, viewRelSection, "AutoDeskew", Math.Abs(ButtonProps.Deskew))
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveNoise", Math.Abs(CType(ButtonProps.RemoveNoise, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveBorder", Math.Abs(CType(ButtonProps.RemoveBorder, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "AutoCrop", Math.Abs(CType(ButtonProps.AutoCrop, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "AutoRotate", Math.Abs(CType(ButtonProps.AutoRotate, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "RemoveBlankPages", Math.Abs(CType(ButtonProps.RemoveBlankPages, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "SmoothChars", Math.Abs(CType(ButtonProps.SmoothChars, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "StraightenPage", Math.Abs(CType(ButtonProps.StraightenPage, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "Rotation", ButtonProps.Rotation)
        retval = SaveINISetting(outProfile, viewRelSection, "Thicken_Thin", ButtonProps.Thicken_Thin)

        ' The second pdf block adds the security keys to the same section. PDFUserPassword is
        ' stored under the key UserPassword, and PDFEncryptType, an Integer, needs no cast before
        ' Abs.
        viewRelSection = "pdf"
        retval = SaveINISetting(outProfile, viewRelSection, "PDFDisallowPrint", Math.Abs(CType(ButtonProps.PDFDisallowPrint, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFDisallowCutCopy", Math.Abs(CType(ButtonProps.PDFDisallowCutCopy, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFEncrypt", Math.Abs(CType(ButtonProps.PDFEncrypt, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFEncryptType", Math.Abs((ButtonProps.PDFEncryptType)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFPassword", ButtonProps.PDFPassword)
        retval = SaveINISetting(outProfile, viewRelSection, "UserPassword", ButtonProps.PDFUserPassword)
        retval = SaveINISetting(outProfile, viewRelSection, "PDFLinearize", Math.Abs(CType(ButtonProps.PDFLinearize, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFBookMarkPages", Math.Abs(CType(ButtonProps.PDFBookMarkPages, Short)))
        retval = SaveINISetting(outProfile, viewRelSection, "PDFBookMarkSplits", Math.Abs(CType(ButtonProps.PDFBookMarkSplits, Short)))


        ' Reached only when every write ran without a runtime error.
        IRSaveProfile = True

        Exit Function
IRSaveProfileErr:
        IRSaveProfile = False

    End Function

    ''' <summary>
    ''' Fills ButtonProps, dfBarCode and OARoute from a profile split into sections, logs the load
    ''' and records the path in IRSession.SelectedProfile. On Error Resume Next skips any statement
    ''' that raises, so a key whose text does not convert keeps the field's previous value. For
    ''' example, an empty PagesPerDoc fails the Short conversion and PagesPer stays as the last
    ''' profile left it. Returns False only when DestFolder does not exist, even if other keys
    ''' failed.
    ''' </summary>
    Public Function IRLoadProfile(ByVal inifile As String) As Boolean
        On Error Resume Next

        Dim retval As String
        Dim RetBool As Boolean = False

        Dim viewRelSection As String

        WriteLog(1, "    Loading Profile " & IO.Path.GetFileName(inifile))

        IRSession.SelectedProfile = inifile

        'Index Section
        viewRelSection = "io"

        ButtonProps.NameMask = GetINISetting(inifile, viewRelSection, "NameMask")

        ButtonProps.DestFolder = GetINISetting(inifile, viewRelSection, "DestFolder")

        ' An empty DestFolder also fails Directory.Exists. A profile without this key therefore
        ' shows the warning and makes the function return False, while the rest of the load still
        ' runs.
        If Not IO.Directory.Exists(ButtonProps.DestFolder) Then
            ShowMessage("The outputfolder " & ButtonProps.DestFolder & " does not exist," & ControlChars.NewLine & "Please edit your profile.", False, False, True)
            RetBool = True
        End If


        ButtonProps.SourceFolder = GetINISetting(inifile, viewRelSection, "SourceFolder")
        ButtonProps.SubFolder = GetINISetting(inifile, viewRelSection, "SubFolder")

        ' The lower-case comparison accepts true in any case, and anything else, including a
        ' missing key, gives False. UploadToHttp is assigned again in the io block further down.
        If LCase(GetINISetting(inifile, viewRelSection, "UploadToHttp")) = "true" Then
            ButtonProps.UploadToHttp = True
        Else
            ButtonProps.UploadToHttp = False
        End If


        'Splitting Section
        viewRelSection = "splitting"
        ' Direct assignment converts the text to the field's type. Empty or non-numeric text
        ' raises and is skipped, so the field keeps its old value.
        ButtonProps.PagesPer = GetINISetting(inifile, viewRelSection, "PagesPerDoc")

        ButtonProps.BlankPageSize = GetINISetting(inifile, viewRelSection, "BlankPageSize")

        ' RemovePDFPages is True only for the exact text 1.
        If GetINISetting(inifile, viewRelSection, "RemovePDFPages") = "1" Then
            ButtonProps.RemovePDFPages = True
        Else
            ButtonProps.RemovePDFPages = False
        End If


        ' CType raises on empty text, so a missing SplitMode keeps the previous mode. The Integer
        ' result is then narrowed to Short.
        ButtonProps.SplitMode = CType(GetINISetting(inifile, viewRelSection, "SplitMode"), Integer)

        'scanning
        viewRelSection = "scanning"
        ButtonProps.ScanResolution = GetINISetting(inifile, viewRelSection, "ScanResolution")
        ButtonProps.Mode = GetINISetting(inifile, viewRelSection, "ScanMode")
        ButtonProps.Format = GetINISetting(inifile, viewRelSection, "ScanFormat")
        ButtonProps.Layout = GetINISetting(inifile, viewRelSection, "ScanLayout")
        If LCase(GetINISetting(inifile, viewRelSection, "ScanDuplex")) = "true" Then
            ButtonProps.Duplex = True
        Else
            ButtonProps.Duplex = False
        End If
        ButtonProps.ScanFrequency = GetINISetting(inifile, viewRelSection, "ScanFrequency")

        If LCase(GetINISetting(inifile, viewRelSection, "AutoScan")) = "true" Then
            ButtonProps.AutoScan = True
        Else
            ButtonProps.AutoScan = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "ModifyFileName")) = "true" Then
            ButtonProps.ModifyFileName = True
        Else
            ButtonProps.ModifyFileName = False
        End If


        'PDF
        viewRelSection = "pdf"
        ' These Boolean fields take text through VB conversion, so True/False in any case and
        ' numbers both work: "1" gives True and "0" gives False. An empty key raises and leaves
        ' the field unchanged.
        ButtonProps.SavetoPDF = GetINISetting(inifile, viewRelSection, "SavetoPDF")
        ButtonProps.SavetoPDFA = GetINISetting(inifile, viewRelSection, "SavetoPDFA")
        ButtonProps.OCRtoPDF = GetINISetting(inifile, viewRelSection, "OCRtoPDF")
        ' OCRMode is always set to this fixed text rather than read from the file.
        ButtonProps.OCRMode = "LanmeRix"
        ButtonProps.PDFResolution = GetINISetting(inifile, viewRelSection, "PDFResolution")
        ButtonProps.PDFGreyscale = GetINISetting(inifile, viewRelSection, "PDFGreyscale")
        ButtonProps.PDFSaveIsMono = GetINISetting(inifile, viewRelSection, "PDFSaveIsMono")
        ButtonProps.PDFColor = GetINISetting(inifile, viewRelSection, "PDFColor")

        ''OCR
        viewRelSection = "ocr"

        ButtonProps.OCRThickenCharacters = GetINISetting(inifile, viewRelSection, "OCRThicken")
        ButtonProps.OCRRemoveGridLines = GetINISetting(inifile, viewRelSection, "OCRGridLines")
        ButtonProps.OCRRemoveSpaces = GetINISetting(inifile, viewRelSection, "OCRRemoveSpaces")
        ButtonProps.OCRDespeckle = GetINISetting(inifile, viewRelSection, "OCRRemoveSpeckles")
        ButtonProps.OCRisUpper = GetINISetting(inifile, viewRelSection, "OCRisUpper")
        ButtonProps.OCRisLower = GetINISetting(inifile, viewRelSection, "OCRislower")
        ButtonProps.OCRisNumeric = GetINISetting(inifile, viewRelSection, "OCRisnumeric")
        ButtonProps.OCRSpecialChars = GetINISetting(inifile, viewRelSection, "OCRSpecialChars")
        ButtonProps.OCRSpecialNumericChars = GetINISetting(inifile, viewRelSection, "OCRSpecialNumericChars")

        ' A PDFResolution key in the ocr section, when present, overrides the value read from the
        ' pdf section above.
        retval = GetINISetting(inifile, viewRelSection, "PDFResolution")
        If retval <> "" Then
            ButtonProps.PDFResolution = CType(retval, Integer)
        End If

        ButtonProps.OCRisOthers = GetINISetting(inifile, viewRelSection, "OCRisOthers")
        ButtonProps.OCRLocation = GetINISetting(inifile, viewRelSection, "OCRLocation")

        retval = GetINISetting(inifile, viewRelSection, "ImportMode")
        ' ImportMode sets PDFMode only when it is numeric. Otherwise PDFMode keeps its previous
        ' value.
        If IsNumeric(retval) Then
            ButtonProps.PDFMode = CType(retval, Integer)
        End If


        viewRelSection = "io"
        ButtonProps.XMLPath = GetINISetting(inifile, viewRelSection, "XMLPath")

        ButtonProps.ftpPassword = GetINISetting(inifile, viewRelSection, "FTPPassword")

        If LCase(GetINISetting(inifile, viewRelSection, "ToFTP")) = "true" Then
            ButtonProps.RoutetoFTP = True
        Else
            ButtonProps.RoutetoFTP = False
        End If

        ButtonProps.Domain = GetINISetting(inifile, viewRelSection, "Domain")

        ButtonProps.ftpUser = GetINISetting(inifile, viewRelSection, "FTPUser")

        ' Second assignment of UploadToHttp, from the same key. True/False text replaces the
        ' earlier value, while an empty key raises here and the False set above remains.
        ButtonProps.UploadToHttp = GetINISetting(inifile, viewRelSection, "UploadToHttp")
        ButtonProps.HttpSiteName = GetINISetting(inifile, viewRelSection, "HttpSiteName")
        ButtonProps.HttpServer = GetINISetting(inifile, viewRelSection, "HttpServer")
        ButtonProps.HttpServerUserName = GetINISetting(inifile, viewRelSection, "HttpServerUserName")
        ButtonProps.HttpServerPassword = GetINISetting(inifile, viewRelSection, "HttpServerPassword")
        ButtonProps.HttpSubFolder = GetINISetting(inifile, viewRelSection, "HttpSubFolder")
        ButtonProps.HttpIndexTableName = GetINISetting(inifile, viewRelSection, "HttpIndexTableName")

        ButtonProps.FTPisSecure = GetINISetting(inifile, viewRelSection, "FTPisSecure")
        ButtonProps.UseRestServices = GetINISetting(inifile, viewRelSection, "UseRestServices")


        ' Set before the Barcodes section is read, so each of these keeps a workable value when
        ' its key is missing and the conversion below fails.
        dfBarCode.UseOverSampling = False
        dfBarCode.MedianFilter = False
        dfBarCode.LineJump = 1
        dfBarCode.SkewTolerance = 0
        dfBarCode.NoiseReduction = 1


        viewRelSection = "Barcodes"

        If LCase(GetINISetting(inifile, viewRelSection, "UseChecksum")) = "true" Then
            dfBarCode.UseChecksum = True
        Else
            dfBarCode.UseChecksum = False
        End If


        ' A missing Type raises, and the field keeps its old value. If that value is 0, as on a
        ' first load, the check below turns it into 7.
        dfBarCode.Type = GetINISetting(inifile, viewRelSection, "Type")


        If dfBarCode.Type = 0 Then
            dfBarCode.Type = 7
        End If

        dfBarCode.TwoDType = GetINISetting(inifile, viewRelSection, "2DType")
        dfBarCode.SearchOrder = GetINISetting(inifile, viewRelSection, "SearchOrder")
        dfBarCode.LineJump = GetINISetting(inifile, viewRelSection, "LineJump")
        dfBarCode.SkewTolerance = GetINISetting(inifile, viewRelSection, "SkewTolerance")
        dfBarCode.NoiseReduction = GetINISetting(inifile, viewRelSection, "NoiseReduction")
        dfBarCode.UseOverSampling = GetINISetting(inifile, viewRelSection, "UseOversampling")
        dfBarCode.MedianFilter = GetINISetting(inifile, viewRelSection, "MedianFilter")
        ' IRSaveProfile writes this key as -1 or 0, which converts back to True or False.
        dfBarCode.NoStartStop = GetINISetting(inifile, viewRelSection, "NoStartStop") 'HIP Required.

        ButtonProps.BCContains = GetINISetting(inifile, viewRelSection, "Contains")

        dfBarCode.CSVDelimiter = GetINISetting(inifile, viewRelSection, "Delimiter")

        dfBarCode.MinLength = GetINISetting(inifile, viewRelSection, "MinimalLength")
        dfBarCode.Location = GetINISetting(inifile, viewRelSection, "Location")
        ButtonProps.BCRegex = GetINISetting(inifile, viewRelSection, "Regex")

        If LCase(GetINISetting(inifile, viewRelSection, "EveryPage")) = "true" Then
            dfBarCode.EveryPage = True
        Else
            dfBarCode.EveryPage = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "SplitOnCommon")) = "true" Then
            ButtonProps.SplitonCommon = True
        Else
            ButtonProps.SplitonCommon = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "RemoveSeparationSheets")) = "true" Then
            ButtonProps.RemoveSeparationSheet = True
        Else
            ButtonProps.RemoveSeparationSheet = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "SplitIfContains")) = "true" Then
            ButtonProps.SplitIfContains = True
        Else
            ButtonProps.SplitIfContains = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "RemoveIfContains")) = "true" Then
            ButtonProps.RemoveIfContains = True
        Else
            ButtonProps.RemoveIfContains = False
        End If

        'Workflow
        viewRelSection = "workflow"
        ' AutoIndex is read from workflow, the section IRSaveProfile names explicitly for it.
        ButtonProps.AutoIndex = GetINISetting(inifile, viewRelSection, "AutoIndex")

        If LCase(GetINISetting(inifile, viewRelSection, "ShowScanPreview")) = "true" Then
            ButtonProps.ShowScanPreview = True
        Else
            ButtonProps.ShowScanPreview = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "SoftKeyboard")) = "true" Then
            ButtonProps.SoftKeyboard = True
        Else
            ButtonProps.SoftKeyboard = False
        End If

        ' Must come after the ShowScanPreview read, because folder input forces the preview off.
        ' Reversing the order would let the ShowScanPreview key win.
        If LCase(GetINISetting(inifile, viewRelSection, "FolderInput")) = "true" Then
            ButtonProps.ProcessFolder = True
            ButtonProps.ShowScanPreview = False
        Else
            ButtonProps.ProcessFolder = False
        End If

        'Indexing

        viewRelSection = "indexing"

        ' IRSaveProfile writes these three keys as True/False text, which converts back directly.
        ButtonProps.SavetoCSV = GetINISetting(inifile, viewRelSection, "SavetoCSV")
        ButtonProps.SavetoXML = GetINISetting(inifile, viewRelSection, "SavetoXML")
        ButtonProps.SavetoDB = GetINISetting(inifile, viewRelSection, "SavetoDB")

        If LCase(GetINISetting(inifile, viewRelSection, "IndexUsingInternalProfiles")) = "true" Then
            ButtonProps.IndexUsingInternalProfiles = True
        Else
            ButtonProps.IndexUsingInternalProfiles = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "IndexAllowUpdates")) = "true" Then
            ButtonProps.IndexAllowUpdates = True
        Else
            ButtonProps.IndexAllowUpdates = False
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "IndexRepeatedTitles")) = "true" Then
            ButtonProps.IndexRepeatedTitles = True
        Else
            ButtonProps.IndexRepeatedTitles = False
        End If

        ButtonProps.IndexTitlePattern = GetINISetting(inifile, viewRelSection, "IndexTitlePattern")
        ButtonProps.IndexRepeatedName = GetINISetting(inifile, viewRelSection, "IndexRepeatedName")
        ButtonProps.IndexProfileName = GetINISetting(inifile, viewRelSection, "IndexProfileName")
        ButtonProps.IndexDBType = GetINISetting(inifile, viewRelSection, "IndexDBType")
        ButtonProps.indexSQLServer = GetINISetting(inifile, viewRelSection, "indexSQLServer")
        ButtonProps.indexSQLDBName = GetINISetting(inifile, viewRelSection, "indexSQLDBName")
        ButtonProps.indexDSNName = GetINISetting(inifile, viewRelSection, "indexDSNName")
        ButtonProps.indexTableName = GetINISetting(inifile, viewRelSection, "indexTableName")
        ButtonProps.indexLibrary = GetINISetting(inifile, viewRelSection, "indexLibrary")
        ButtonProps.IndexField = GetINISetting(inifile, viewRelSection, "indexField")

        ButtonProps.indexSQLLoginName = GetINISetting(inifile, viewRelSection, "indexSQLLoginName")
        ButtonProps.indexSQLPassword = GetINISetting(inifile, viewRelSection, "indexSQLPassword")
        ButtonProps.IndexDBName = GetINISetting(inifile, viewRelSection, "IndexDBName")
        ' The destination date format is fixed. The source format comes from the file and falls
        ' back to yyyy/M/d when the key is empty.
        ButtonProps.IndexDateDest = "yyyy/MM/dd"
        ButtonProps.IndexDateSource = GetINISetting(inifile, viewRelSection, "IndexDateSource")

        If ButtonProps.IndexDateSource = "" Then
            ButtonProps.IndexDateSource = "yyyy/M/d"
        End If

        If LCase(GetINISetting(inifile, viewRelSection, "IndexPreserveValues")) = "true" Then
            ButtonProps.PreserveIndexValues = True
        Else
            ButtonProps.PreserveIndexValues = False
        End If

        ' Read from io, where IRSaveProfile writes it, rather than from indexing.
        If LCase(GetINISetting(inifile, "io", "Index.CreateDBStamp")) = "true" Then
            ButtonProps.IndexCreateTimeStamp = True
        Else
            ButtonProps.IndexCreateTimeStamp = False
        End If

        ' The route settings are read from the indexing section.
        OARoute.Label = GetINISetting(inifile, viewRelSection, "RouteLabel")
        OARoute.Path = GetINISetting(inifile, viewRelSection, "RoutePath")
        If LCase(GetINISetting(inifile, viewRelSection, "routeCheck")) = "true" Then
            OARoute.chkFolder = True
        Else
            OARoute.chkFolder = False
        End If


        ' The section is named PDF here and pdf when saved, and the names match regardless of
        ' case.
        viewRelSection = "PDF"
        ' CBool on a missing key raises and is skipped, so PDFDisallowPrint keeps its old value.
        ' The "1" or "0" written by IRSaveProfile converts to True or False.
        ButtonProps.PDFDisallowPrint = CBool(GetINISetting(inifile, viewRelSection, "PDFDisallowPrint"))
        ButtonProps.PDFDisallowCutCopy = GetINISetting(inifile, viewRelSection, "PDFDisallowCutCopy")
        ButtonProps.PDFEncrypt = GetINISetting(inifile, viewRelSection, "PDFEncrypt")
        ButtonProps.PDFEncryptType = GetINISetting(inifile, viewRelSection, "PDFEncryptType")
        ButtonProps.PDFLinearize = GetINISetting(inifile, viewRelSection, "PDFLinearize")
        ButtonProps.PDFPassword = GetINISetting(inifile, viewRelSection, "PDFPassword")
        ButtonProps.PDFUserPassword = GetINISetting(inifile, viewRelSection, "UserPassword")

        ' Compared with the exact text 1, which is what IRSaveProfile writes for True.
        If (LCase(GetINISetting(inifile, viewRelSection, "PDFAppendIfExists"))) = "1" Then
            ButtonProps.PDFAppendtoExisting = True
        Else
            ButtonProps.PDFAppendtoExisting = False
        End If


        ' Refreshes the Language flags from the registry OCR setting on every profile load.
        SetOCRLanguage()


        viewRelSection = "cleanup"

        ' SpeckleSize is set here only when numeric, then assigned again below from the same key
        ' without the check. For non-numeric text the second assignment raises and is skipped, so
        ' both paths give the same result.
        retval = GetINISetting(inifile, viewRelSection, "SpeckleSize")
        If IsNumeric(retval) Then
            ButtonProps.SpeckleSize = CType(retval, Integer)
        End If

        retval = GetINISetting(inifile, viewRelSection, "AdvThreshold")
        If IsNumeric(retval) Then
            ButtonProps.AdvThreshold = CType(retval, Integer)
        Else
            ' A missing or non-numeric AdvThreshold defaults to 50, while a non-numeric
            ' AdvSensitivity keeps its previous value.
            ButtonProps.AdvThreshold = 50
        End If

        retval = GetINISetting(inifile, viewRelSection, "AdvSensitivity")
        If IsNumeric(retval) Then
            ButtonProps.AdvSensitivity = CType(retval, Integer)
        End If

        ButtonProps.RemoveNoise = GetINISetting(inifile, viewRelSection, "RemoveNoise")
        ButtonProps.RemoveBorder = GetINISetting(inifile, viewRelSection, "RemoveBorder")
        ButtonProps.AutoCrop = GetINISetting(inifile, viewRelSection, "AutoCrop")
        ButtonProps.AutoRotate = GetINISetting(inifile, viewRelSection, "AutoRotate")
        ButtonProps.RemoveBlankPages = GetINISetting(inifile, viewRelSection, "RemoveBlankPages")
        ButtonProps.RemoveLines = GetINISetting(inifile, viewRelSection, "RemoveLines")
        ButtonProps.SmoothChars = GetINISetting(inifile, viewRelSection, "SmoothChars")
        ButtonProps.StraightenPage = GetINISetting(inifile, viewRelSection, "StraightenPage")


        ButtonProps.BorderSize = GetINISetting(inifile, viewRelSection, "BorderSize")
        ButtonProps.SpeckleSize = GetINISetting(inifile, viewRelSection, "SpeckleSize")
        ButtonProps.Rotation = GetINISetting(inifile, viewRelSection, "Rotation")
        ButtonProps.Deskew = GetINISetting(inifile, viewRelSection, "AutoDeskew")
        ButtonProps.Thicken_Thin = GetINISetting(inifile, viewRelSection, "Thicken_Thin")
        ButtonProps.MultiPage = GetINISetting(inifile, viewRelSection, "MultiPage")
        ButtonProps.ThickThin = GetINISetting(inifile, viewRelSection, "ThickThin")


        ' Only the DestFolder check decides the result.
        If RetBool = True Then
            IRLoadProfile = False
        Else
            IRLoadProfile = True
        End If

    End Function

    ''' <summary>
    ''' Reads the OCR language name from the registry into IRSession.OCRLanguage and maps it onto
    ''' the Language flags. Every flag is cleared except ENG, which always stays True, so a match
    ''' adds one flag beside it: german gives both ENG and GER. Matching ignores case but needs the
    ''' exact spellings in the cases, such as norde or catalon. Any other name, including an empty
    ''' one, leaves only ENG set.
    ''' </summary>
    Public Sub SetOCRLanguage()
        IRSession.OCRLanguage = GetSetting("ImageRamp", "OCR", "Language")

        Dim OCRLanguage As String = IRSession.OCRLanguage

        Language.GER = False
        Language.ESP = False
        Language.NOR = False
        Language.RUS = False
        Language.CZH = False
        Language.DUT = False
        Language.FRE = False
        Language.CAT = False
        Language.BEL = False
        Language.ENG = True

        Select Case LCase(OCRLanguage)
            Case "english"
                Language.ENG = True
            Case "german"
                Language.GER = True
            Case "spanish"
                Language.ESP = True
            Case "norde"
                Language.NOR = True
            Case "russian"
                Language.RUS = True
            Case "czech"
                Language.CZH = True
            Case "dutch"
                Language.DUT = True
            Case "french"
                Language.FRE = True
            Case "catalon"
                Language.CAT = True
            Case "belgium"
                Language.BEL = True
            Case Else
                Language.ENG = True
        End Select
    End Sub

    Public Sub ConvertToBitonal(ByVal inImage As String, ByVal inPage As Integer, ByVal inThreshold As Integer, ByVal inSensitivity As Integer)
        Try

        Catch excep As Exception
            If (Err.Number <> 0) Then
                Dim errText As String = "Error # " & Str(Err.Number) & " was generated by " & _
            Err.Source & vbCr & Err.Description
            Else
                MsgBox("Error Processing Image. Operation aborted." & Err.Description)
            End If
        End Try
    End Sub

    Public Sub PlayClick()
        Try

        Catch excep As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Plays Page.wav from the application folder. Play returns at once and the sound continues in
    ''' the background. A missing file or a playback failure is ignored.
    ''' </summary>
    Public Sub PlayPage()
        Try
            My.Computer.Audio.Play(Application.StartupPath & "\Page.wav")
        Catch excep As Exception

        End Try
    End Sub

#End Region

#Region "Sizes the form based on the IRSession setting"

    ''' <summary>
    ''' Sizes a form by LanmeRixDefaults.FormFactor. The form is hidden during the change and always
    ''' shown at the end, even if it was hidden on entry. An unknown FormFactor leaves the size
    ''' unchanged.
    ''' </summary>
    Public Sub SizeForm(ByVal Inform As Form, ByVal isbuttonform As Boolean)


        ' Reset to None so that only the larger form factors below turn background stretching back
        ' on.
        Inform.BackgroundImageLayout = ImageLayout.None
        Inform.Visible = False
        ' 520 gives a borderless 800x480 form with no maximize or minimize buttons.
        If LanmeRixDefaults.FormFactor = "520" Then
            Inform.Width = 800
            Inform.Height = 480
            Inform.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Inform.MaximizeBox = False
            Inform.MinimizeBox = False
        ElseIf LanmeRixDefaults.FormFactor = "120" Then
            Inform.Width = 640
            Inform.Height = 480
        ElseIf LanmeRixDefaults.FormFactor = "800" Or isbuttonform = True Then
            Inform.Width = 800
            Inform.Height = 600
            ' MaximizeBox is set here and then decided by isbuttonform: off for button forms, on
            ' for all others.
            Inform.MaximizeBox = True
            If isbuttonform Then
                Inform.MaximizeBox = False
            Else
                Inform.MaximizeBox = True
            End If
            Inform.MinimizeBox = True
        ElseIf LanmeRixDefaults.FormFactor = "1024" Then
            Inform.Width = 1024
            Inform.Height = 768
            Inform.MaximizeBox = True
            Inform.MinimizeBox = True
            Inform.BackgroundImageLayout = ImageLayout.Stretch
        ElseIf LanmeRixDefaults.FormFactor = "1280" Then
            Inform.Width = 1280
            Inform.Height = 1024
            Inform.MaximizeBox = True
            Inform.MinimizeBox = True
            Inform.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Inform.BackgroundImageLayout = ImageLayout.Stretch
        ElseIf LanmeRixDefaults.FormFactor = "1920" Then
            Inform.Width = 1920
            Inform.Height = 1080
            Inform.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Inform.BackgroundImageLayout = ImageLayout.Stretch
            Inform.MaximizeBox = True
            Inform.MinimizeBox = True
        ElseIf LanmeRixDefaults.FormFactor = "resize" Then
            Inform.Width = 800
            Inform.Height = 600
            Inform.MaximizeBox = True
            Inform.MinimizeBox = True
            Inform.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        End If
        Inform.Visible = True
    End Sub
#End Region

#Region "Disables the minise button"

    ''' <summary>
    ''' Clears the minimize-box bit in the window's style word. The style is read with
    ''' GetWindowLong, bit 0x20000 is masked out, and the result is written back. hWnd is the raw
    ''' window handle given as a 64-bit number.
    ''' </summary>
    Public Sub DisableMinizeButton(ByVal hWnd As Int64)

        Dim lngStyle As Long

        lngStyle = GetWindowLong(New IntPtr(hWnd), GWL_STYLE)
        lngStyle = lngStyle And Not WS_MINIMIZEBOX
        ' The masked value came from an Integer and only lost a bit, so CInt cannot overflow.
        SetWindowLong(New IntPtr(hWnd), GWL_STYLE, CInt(lngStyle))
    End Sub
#End Region

#Region "Disables the Close Button on a form"

    ''' <summary>
    ''' Removes two items from the form's system menu by position. Returns True only when both
    ''' removals succeed.
    ''' </summary>
    Public Function DisableCloseButton(ByVal frm As Form) As Boolean

        Dim hMenu As IntPtr
        Dim result1 As Long, result2 As Long

        ' A bRevert of 0 returns the window's current menu for editing rather than resetting it.
        hMenu = GetSystemMenu(frm.Handle, 0)

        ' Position 6 is removed before position 5. Removing 5 first would shift the item at 6 down
        ' to 5, and the second call would remove a different item.
        result1 = RemoveMenu(hMenu, 6, MF_BYPOSITION)
        result2 = RemoveMenu(hMenu, 5, MF_BYPOSITION)

        Return (Not (result1 = 0) And Not (result2 = 0))

    End Function

    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, _
    ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer

#End Region

#Region "Given a file name, expand the token to result in the file name"
    ''' <summary>
    ''' Expands a naming mask into an output file name. Date, time, page and base-name tokens are
    ''' replaced first, in both the [Name] and %Name forms. Then up to five regex fields from
    ''' INRegex and up to ten barcode parts from inBarcode are filled in. Every replacement ignores
    ''' case, and any % tokens still left are passed to mIndexFile.GetOutputString. A runtime error
    ''' anywhere returns an empty string.
    ''' </summary>
    Public Function GetFileName(ByVal inRenameString As String, ByVal inBarcode As String, ByVal inDelimiter As String, ByVal originalFileName As String, ByVal INRegex As String) As String
        On Error GoTo GetFileNameError
        Dim bc(10) As String
        Dim i As Integer
        Dim borigsplit As String()
        Dim bcSplit As String()
        Dim rnstring As String

        rnstring = inRenameString
        Dim sMonth, sDay, ntime, nowyear, sDate As String
        Dim nows As DateTime = Now
        ' Month and day are padded to two digits and followed by the four-digit year, so sDate has
        ' the form MMddyyyy.
        If Month(nows) < 10 Then
            sMonth = "0" & Month(nows)
        Else
            sMonth = Month(nows)
        End If
        If DateAndTime.Day(nows) < 10 Then
            sDay = "0" & DateAndTime.Day(nows)
        Else
            sDay = DateAndTime.Day(nows)
        End If
        nowyear = Year(nows)
        sDate = sMonth & sDay & nowyear


        ' Hours in 24-hour form, then minutes, seconds and milliseconds, with no separators:
        ' 14:03:07.045 gives 140307045.
        ntime = Format(Now, "HHmmssfff")


        'First resolve old tokens...

        rnstring = Replace(rnstring, "[BaseName]", originalFileName, 1, -1, CompareMethod.Text)
        rnstring = Replace(rnstring, "[Date]", sDate, 1, -1, CompareMethod.Text)
        rnstring = Replace(rnstring, "[Time]", ntime, 1, -1, CompareMethod.Text)
        ' The page number comes from the shared mvarCurrentPage, so it must be set before a name
        ' is requested.
        rnstring = Replace(rnstring, "[Page]", mvarCurrentPage, 1, -1, CompareMethod.Text)

        'Lets put this here so we can keep the old rules with []
        rnstring = Replace(rnstring, "%BaseName", originalFileName, 1, -1, CompareMethod.Text)
        rnstring = Replace(rnstring, "%Date", sDate, 1, -1, CompareMethod.Text)
        rnstring = Replace(rnstring, "%Time", ntime, 1, -1, CompareMethod.Text)
        rnstring = Replace(rnstring, "%Page", mvarCurrentPage, 1, -1, CompareMethod.Text)


        If INRegex <> "" Then
            ' INRegex holds field values separated by |, and field n replaces %regexn. Fields past
            ' the fifth are ignored. For example, "A|B" sets %regex1 to A and %regex2 to B and
            ' leaves %regex3 in the mask.
            borigsplit = INRegex.Split("|")
            If (UBound(borigsplit)) >= 0 Then
                rnstring = Replace(rnstring, "%regex1", borigsplit(0), 1, -1, CompareMethod.Text)
                If (UBound(borigsplit)) >= 1 Then
                    rnstring = Replace(rnstring, "%regex2", borigsplit(1), 1, -1, CompareMethod.Text)
                    If (UBound(borigsplit)) >= 2 Then
                        rnstring = Replace(rnstring, "%regex3", borigsplit(2), 1, -1, CompareMethod.Text)
                        If (UBound(borigsplit)) >= 3 Then
                            rnstring = Replace(rnstring, "%regex4", borigsplit(3), 1, -1, CompareMethod.Text)
                            If (UBound(borigsplit)) >= 4 Then
                                rnstring = Replace(rnstring, "%regex5", borigsplit(4), 1, -1, CompareMethod.Text)
                            End If
                        End If
                    End If
                End If
            End If

        End If

        ' With no barcode text, the barcode tokens stay in the mask for the GetOutputString step
        ' at the end.
        If inBarcode <> "" Then


            ' bc has 11 slots, 0 to 10, all cleared first so that a barcode with fewer parts turns
            ' the unused tokens into empty text.
            For i = 0 To UBound(bc)
                bc(i) = ""
            Next i

            If Trim(inBarcode) <> "" Then

                'lets convert the delimeter to a "|" char.
                If inDelimiter <> "" Then
                    ' The delimiter is trimmed and each occurrence becomes |. For example, "A,B,C"
                    ' with delimiter "," splits into A, B and C, so %Bar2 becomes B and %Bar4
                    ' becomes empty.
                    inBarcode = Replace(inBarcode, Trim(inDelimiter), "|", 1, -1, CompareMethod.Text)
                End If

                bcSplit = Split(inBarcode, "|", -1, CompareMethod.Binary)

                For i = 0 To UBound(bcSplit)
                    bc(i) = bcSplit(i)
                    ' At most ten parts are kept, indexes 0 to 9, and any further parts are
                    ' dropped.
                    If i >= 9 Then Exit For
                Next
            End If


            ' barcode10 must be replaced before barcode1, or %barcode1 would match the start of
            ' %barcode10 and leave a stray 0. The same order is kept for %bar10 and %Bar1.
            rnstring = Replace(rnstring, "%barcode10", bc(9), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%barcode1", bc(0), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode2", bc(1), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode3", bc(2), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode4", bc(3), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode5", bc(4), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode6", bc(5), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode7", bc(6), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode8", bc(7), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Barcode9", bc(8), 1, -1, CompareMethod.Text)

            rnstring = Replace(rnstring, "%bar10", bc(9), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar1", bc(0), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar2", bc(1), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar3", bc(2), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar4", bc(3), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar5", bc(4), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar6", bc(5), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar7", bc(6), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar8", bc(7), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "%Bar9", bc(8), 1, -1, CompareMethod.Text)

            '/////////////////// Keep Legacy []
            rnstring = Replace(rnstring, "[barcode1]", bc(0), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode2]", bc(1), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode3]", bc(2), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode4]", bc(3), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode5]", bc(4), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode6]", bc(5), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode7]", bc(6), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode8]", bc(7), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[Barcode9]", bc(8), 1, -1, CompareMethod.Text)
            rnstring = Replace(rnstring, "[barcode10]", bc(9), 1, -1, CompareMethod.Text)
        End If

        ' A mask that began with % and that no replacement changed is cleared. For example,
        ' "%Custom" with nothing to substitute gives an empty name.
        If rnstring = inRenameString And rnstring.StartsWith("%") Then
            'We just started the filenaming with a token.
            rnstring = ""
        End If

        ' Any remaining % token is passed to mIndexFile.GetOutputString together with the barcode
        ' and the delimiter.
        If rnstring.Contains("%") Then
            rnstring = mIndexFile.GetOutputString(rnstring, inBarcode, inDelimiter, False, "1")
        End If

        Return rnstring
GetFileNameError:
        Return ("")
    End Function

#End Region

    ''' <summary>
    ''' Closes the current alert if one exists, and ignores any error from closing it.
    ''' </summary>
    Public Sub HidePopup()
        Try
            If m_AlertOnLoad IsNot Nothing Then
                m_AlertOnLoad.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Shows a short alert centred on inform, first closing any alert still open. Nothing is shown
    ''' when ShowToolTips is False. Title and text are stored in BalloonTitle and BalloonTExt before
    ''' the alert is created, with the title wrapped in &lt;B&gt; markup. Any exception while
    ''' creating or showing the alert is ignored.
    ''' </summary>
    Public Sub ShowPopup(ByVal inform As Form, ByVal InTitle As String, ByVal inText As String)
        If ShowToolTips = False Then
            Exit Sub
        End If

        If Not (m_AlertOnLoad Is Nothing) Then
            m_AlertOnLoad.Close()
        End If
        Try
            BalloonTitle = "<B>" & InTitle & "</B>"
            BalloonTExt = inText
            m_AlertOnLoad = New AlertCustom
            Dim userScreen As Rectangle = Screen.GetWorkingArea(inform)
            ' Centres the alert over the form. A form at Left 100 and Width 800 with an alert 300
            ' wide gives x = 100 + 400 - 150 = 350, and y is worked out the same way from Top and
            ' Height.
            m_AlertOnLoad.Location = New Point(inform.Left + (inform.Width / 2) - (m_AlertOnLoad.Width / 2), inform.Top + (inform.Height / 2) - (m_AlertOnLoad.Height / 2))
            ' The alert closes itself after 3 seconds and slides in from bottom to top over 300
            ' milliseconds.
            m_AlertOnLoad.AutoClose = True
            m_AlertOnLoad.AutoCloseTimeOut = 3

            m_AlertOnLoad.AlertAnimation = DevComponents.DotNetBar.eAlertAnimation.BottomToTop
            m_AlertOnLoad.AlertAnimationDuration = 300
            Dim alines As String = inText
            Dim anum As Integer
            anum = alines.Split(ChrW(13)).Length
            ' TopMost keeps the alert above other windows while it is shown.
            m_AlertOnLoad.TopMost = True
            m_AlertOnLoad.Show(False)
            m_AlertOnLoad.Refresh()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads ButtonProps, dfBarCode and OARoute from one flat section named inProfile in IniFile.
    ''' The keys match the sectioned profile, except that barcode keys carry a Barcode. prefix. It
    ''' also reads button-only keys, such as ButtonIconFile, the button login fields, ClipWellLogs,
    ''' emailFlow, DisablePrompts, OCREmail and the page-flow and preview flags. On Error Resume
    ''' Next applies the same rule as IRLoadProfile: a key that does not convert leaves the field
    ''' unchanged. It does not check DestFolder and returns nothing.
    ''' </summary>
    Public Sub OALoadSettings(ByVal IniFile As String, ByVal inProfile As String)
        On Error Resume Next
        Dim retval As String

        ' Set before any read, so a missing barcode key leaves these defaults rather than the
        ' values of the previously loaded button.
        dfBarCode.UseOverSampling = False
        dfBarCode.MedianFilter = False
        dfBarCode.LineJump = 1
        dfBarCode.SkewTolerance = 0
        dfBarCode.NoiseReduction = 1

        'Index Section
        ButtonProps.NameMask = GetINISetting(IniFile, inProfile, "NameMask")
        ButtonProps.IconFile = GetINISetting(IniFile, inProfile, "ButtonIconFile")
        ButtonProps.DestFolder = GetINISetting(IniFile, inProfile, "DestFolder")
        ButtonProps.SourceFolder = GetINISetting(IniFile, inProfile, "SourceFolder")
        ButtonProps.SubFolder = GetINISetting(IniFile, inProfile, "SubFolder")
        ButtonProps.btnPassword = GetINISetting(IniFile, inProfile, "BTNUserPassword")
        ButtonProps.btnLogin = GetINISetting(IniFile, inProfile, "BTNUserLogin")
        ' OverrideLogin converts with VB's string rules, accepting True/False or a number. An
        ' empty value raises and keeps the previous setting.
        ButtonProps.OverrideLogin = GetINISetting(IniFile, inProfile, "OverrideLogin")


        retval = GetINISetting(IniFile, inProfile, "SpeckleSize")
        If IsNumeric(retval) Then
            ButtonProps.SpeckleSize = CType(retval, Integer)
        End If

        ' Same rules as IRLoadProfile: a non-numeric AdvThreshold becomes 50, while a non-numeric
        ' AdvSensitivity or SpeckleSize stays unchanged.
        retval = GetINISetting(IniFile, inProfile, "AdvThreshold")
        If IsNumeric(retval) Then
            ButtonProps.AdvThreshold = CType(retval, Integer)
        Else
            ButtonProps.AdvThreshold = 50
        End If

        retval = GetINISetting(IniFile, inProfile, "AdvSensitivity")
        If IsNumeric(retval) Then
            ButtonProps.AdvSensitivity = CType(retval, Integer)
        End If


        If LCase(GetINISetting(IniFile, inProfile, "UploadToHttp")) = "true" Then
            ButtonProps.UploadToHttp = True
        Else
            ButtonProps.UploadToHttp = False
        End If

        'Splitting Section
        ButtonProps.PagesPer = GetINISetting(IniFile, inProfile, "PagesPerDoc")

        ButtonProps.BlankPageSize = GetINISetting(IniFile, inProfile, "BlankPageSize")

        If GetINISetting(IniFile, inProfile, "RemovePDFPages") = "1" Then
            ButtonProps.RemovePDFPages = True
        Else
            ButtonProps.RemovePDFPages = False
        End If

        ' A missing SplitMode raises in CType and keeps the previous button's mode.
        ButtonProps.SplitMode = CType(GetINISetting(IniFile, inProfile, "SplitMode"), Integer)

        'scanning
        ButtonProps.ScanResolution = GetINISetting(IniFile, inProfile, "ScanResolution")
        ButtonProps.Mode = GetINISetting(IniFile, inProfile, "ScanMode")
        ButtonProps.Format = GetINISetting(IniFile, inProfile, "ScanFormat")
        ButtonProps.Layout = GetINISetting(IniFile, inProfile, "ScanLayout")
        If LCase(GetINISetting(IniFile, inProfile, "ScanDuplex")) = "true" Then
            ButtonProps.Duplex = True
        Else
            ButtonProps.Duplex = False
        End If
        ButtonProps.ScanFrequency = GetINISetting(IniFile, inProfile, "ScanFrequency")

        If LCase(GetINISetting(IniFile, inProfile, "AutoScan")) = "true" Then
            ButtonProps.AutoScan = True
        Else
            ButtonProps.AutoScan = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "ModifyFileName")) = "true" Then
            ButtonProps.ModifyFileName = True
        Else
            ButtonProps.ModifyFileName = False
        End If

        'PDF
        ButtonProps.SavetoPDF = GetINISetting(IniFile, inProfile, "SavetoPDF")
        ButtonProps.SavetoPDFA = GetINISetting(IniFile, inProfile, "SavetoPDFA")
        ButtonProps.OCRtoPDF = GetINISetting(IniFile, inProfile, "OCRtoPDF")
        ' OCRMode is set to fixed text here as well.
        ButtonProps.OCRMode = "LanmeRix"
        ButtonProps.PDFResolution = GetINISetting(IniFile, inProfile, "PDFResolution")
        ButtonProps.PDFGreyscale = GetINISetting(IniFile, inProfile, "PDFGreyscale")
        ButtonProps.PDFSaveIsMono = GetINISetting(IniFile, inProfile, "PDFSaveIsMono")
        ButtonProps.PDFColor = GetINISetting(IniFile, inProfile, "PDFColor")

        'OCR
        ButtonProps.OCRThickenCharacters = GetINISetting(IniFile, inProfile, "OCRThicken")
        ButtonProps.OCRRemoveGridLines = GetINISetting(IniFile, inProfile, "OCRGridLines")
        ButtonProps.OCRRemoveSpaces = GetINISetting(IniFile, inProfile, "OCRRemoveSpaces")
        ButtonProps.OCRDespeckle = GetINISetting(IniFile, inProfile, "OCRRemoveSpeckles")
        ButtonProps.OCRisUpper = GetINISetting(IniFile, inProfile, "OCRisUpper")
        ButtonProps.OCRisLower = GetINISetting(IniFile, inProfile, "OCRislower")
        ButtonProps.OCRisNumeric = GetINISetting(IniFile, inProfile, "OCRisnumeric")
        ButtonProps.OCRSpecialChars = GetINISetting(IniFile, inProfile, "OCRSpecialChars")
        ButtonProps.OCRSpecialNumericChars = GetINISetting(IniFile, inProfile, "OCRSpecialNumericChars")

        retval = GetINISetting(IniFile, inProfile, "PDFResolution")
        If retval <> "" Then
            ButtonProps.PDFResolution = CType(retval, Integer)
        End If

        ButtonProps.OCRisOthers = GetINISetting(IniFile, inProfile, "OCRisOthers")
        ButtonProps.OCRLocation = GetINISetting(IniFile, inProfile, "OCRLocation")

        retval = GetINISetting(IniFile, inProfile, "ImportMode")
        If IsNumeric(retval) Then
            ButtonProps.PDFMode = CType(retval, Integer)
        End If

        If LCase(GetINISetting(IniFile, inProfile, "ClipWellLogs")) = "true" Then
            ButtonProps.CLipWellLogs = True
        Else
            ButtonProps.CLipWellLogs = False
        End If


        'Barcodes
        ButtonProps.SavetoCSV = GetINISetting(IniFile, inProfile, "SavetoCSV")
        ButtonProps.SavetoXML = GetINISetting(IniFile, inProfile, "SavetoXML")
        ButtonProps.SavetoDB = GetINISetting(IniFile, inProfile, "SavetoDB")
        ButtonProps.XMLPath = GetINISetting(IniFile, inProfile, "XMLPath")

        If LCase(GetINISetting(IniFile, inProfile, "UseChecksum")) = "true" Then
            dfBarCode.UseChecksum = True
        Else
            dfBarCode.UseChecksum = False
        End If


        ' A missing Barcode.Type raises and keeps the old Type. That old value is replaced by 7
        ' only if it is 0.
        dfBarCode.Type = GetINISetting(IniFile, inProfile, "Barcode.Type")


        If dfBarCode.Type = 0 Then
            dfBarCode.Type = 7
        End If

        dfBarCode.TwoDType = GetINISetting(IniFile, inProfile, "Barcode.2DType")
        dfBarCode.SearchOrder = GetINISetting(IniFile, inProfile, "Barcode.SearchOrder")
        dfBarCode.LineJump = GetINISetting(IniFile, inProfile, "Barcode.LineJump")
        dfBarCode.SkewTolerance = GetINISetting(IniFile, inProfile, "Barcode.SkewTolerance")
        dfBarCode.NoiseReduction = GetINISetting(IniFile, inProfile, "Barcode.NoiseReduction")
        dfBarCode.UseOverSampling = GetINISetting(IniFile, inProfile, "Barcode.UseOversampling")
        dfBarCode.MedianFilter = GetINISetting(IniFile, inProfile, "Barcode.MedianFilter")
        dfBarCode.NoStartStop = GetINISetting(IniFile, inProfile, "Barcode.NoStartStop")  'HIP Required.

        ButtonProps.BCContains = GetINISetting(IniFile, inProfile, "Barcode.Contains")

        dfBarCode.CSVDelimiter = GetINISetting(IniFile, inProfile, "Barcode.Delimiter")

        dfBarCode.MinLength = GetINISetting(IniFile, inProfile, "Barcode.MinimalLength")
        dfBarCode.Location = GetINISetting(IniFile, inProfile, "Barcode.Location")
        ButtonProps.BCRegex = GetINISetting(IniFile, inProfile, "Barcode.Regex")

        If LCase(GetINISetting(IniFile, inProfile, "Barcode.EveryPage")) = "true" Then
            dfBarCode.EveryPage = True
        Else
            dfBarCode.EveryPage = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "Barcode.SplitOnCommon")) = "true" Then
            ButtonProps.SplitonCommon = True
        Else
            ButtonProps.SplitonCommon = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "Barcode.RemoveSeparationSheets")) = "true" Then
            ButtonProps.RemoveSeparationSheet = True
        Else
            ButtonProps.RemoveSeparationSheet = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "Barcode.SplitIfContains")) = "true" Then
            ButtonProps.SplitIfContains = True
        Else
            ButtonProps.SplitIfContains = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "Barcode.RemoveIfContains")) = "true" Then
            ButtonProps.RemoveIfContains = True
        Else
            ButtonProps.RemoveIfContains = False
        End If


        If LCase(GetINISetting(IniFile, inProfile, "emailFlow")) = "true" Then
            ButtonProps.EmailFlow = True
        Else
            ButtonProps.EmailFlow = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "DisablePrompts")) = "true" Then
            ButtonProps.DisablePrompts = True
        Else
            ButtonProps.DisablePrompts = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "DesktopSearch")) = "true" Then
            ButtonProps.enableDesktopSearch = True
        Else
            ButtonProps.enableDesktopSearch = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "ShowScanPreview")) = "true" Then
            ButtonProps.ShowScanPreview = True
        Else
            ButtonProps.ShowScanPreview = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "SoftKeyboard")) = "true" Then
            ButtonProps.SoftKeyboard = True
        Else
            ButtonProps.SoftKeyboard = False
        End If

        ' Comes after the ShowScanPreview read, so folder input always turns the preview off.
        If LCase(GetINISetting(IniFile, inProfile, "FolderInput")) = "true" Then
            ButtonProps.ProcessFolder = True
            ButtonProps.ShowScanPreview = False
        Else
            ButtonProps.ProcessFolder = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "OCREmail")) = "true" Then
            ButtonProps.OCREmail = True
        Else
            ButtonProps.OCREmail = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "DisplayPageFlowBeforeProcess")) = "true" Then
            ButtonProps.DisplayPageFlowBeforeProcess = True
        Else
            ButtonProps.DisplayPageFlowBeforeProcess = False
        End If

        ButtonProps.ftpPassword = GetINISetting(IniFile, inProfile, "FTPPassword")

        If LCase(GetINISetting(IniFile, inProfile, "ToFTP")) = "true" Then
            ButtonProps.RoutetoFTP = True
        Else
            ButtonProps.RoutetoFTP = False
        End If

        ButtonProps.Domain = GetINISetting(IniFile, inProfile, "Domain")

        ButtonProps.ftpUser = GetINISetting(IniFile, inProfile, "FTPUser")

        If LCase(GetINISetting(IniFile, inProfile, "DisplayPageFlowBeforeProcess")) = "true" Then
            ButtonProps.DisplayPageFlowBeforeProcess = True
        Else
            ButtonProps.DisplayPageFlowBeforeProcess = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "DisplayPageFlowAfterProcess")) = "true" Then
            ButtonProps.DisplayPageFlowAfterProcess = True
        Else
            ButtonProps.DisplayPageFlowAfterProcess = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "DisplayPreviewBeforeProcess")) = "true" Then
            ButtonProps.DisplayPreviewBeforeProcess = True
        Else
            ButtonProps.DisplayPreviewBeforeProcess = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "displayPreviewAfterProcess")) = "true" Then
            ButtonProps.DisplayPreviewAfterProcess = True
        Else
            ButtonProps.DisplayPreviewAfterProcess = False
        End If

        ' UploadToHttp is set again from the same key by direct conversion. An empty key raises,
        ' and the False from the lower-case check above remains.
        ButtonProps.UploadToHttp = GetINISetting(IniFile, inProfile, "UploadToHttp")
        ButtonProps.HttpSiteName = GetINISetting(IniFile, inProfile, "HttpSiteName")
        ButtonProps.HttpServer = GetINISetting(IniFile, inProfile, "HttpServer")
        ButtonProps.HttpServerUserName = GetINISetting(IniFile, inProfile, "HttpServerUserName")
        ButtonProps.HttpServerPassword = GetINISetting(IniFile, inProfile, "HttpServerPassword")
        ButtonProps.HttpSubFolder = GetINISetting(IniFile, inProfile, "HttpSubFolder")
        ButtonProps.HttpIndexTableName = GetINISetting(IniFile, inProfile, "HttpIndexTableName")
        ButtonProps.FTPisSecure = GetINISetting(IniFile, inProfile, "FTPisSecure")
        ButtonProps.UseRestServices = GetINISetting(IniFile, inProfile, "UseRestServices")
        If LCase(GetINISetting(IniFile, inProfile, "IndexUsingInternalProfiles")) = "true" Then
            ButtonProps.IndexUsingInternalProfiles = True
        Else
            ButtonProps.IndexUsingInternalProfiles = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "IndexAllowUpdates")) = "true" Then
            ButtonProps.IndexAllowUpdates = True
        Else
            ButtonProps.IndexAllowUpdates = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "IndexRepeatedTitles")) = "true" Then
            ButtonProps.IndexRepeatedTitles = True
        Else
            ButtonProps.IndexRepeatedTitles = False
        End If

        ButtonProps.IndexTitlePattern = GetINISetting(IniFile, inProfile, "IndexTitlePattern")
        ButtonProps.IndexRepeatedName = GetINISetting(IniFile, inProfile, "IndexRepeatedName")
        ButtonProps.IndexProfileName = GetINISetting(IniFile, inProfile, "IndexProfileName")
        ButtonProps.IndexDBType = GetINISetting(IniFile, inProfile, "IndexDBType")
        ButtonProps.indexSQLServer = GetINISetting(IniFile, inProfile, "indexSQLServer")
        ButtonProps.indexSQLDBName = GetINISetting(IniFile, inProfile, "indexSQLDBName")
        ButtonProps.indexDSNName = GetINISetting(IniFile, inProfile, "indexDSNName")
        ButtonProps.indexTableName = GetINISetting(IniFile, inProfile, "indexTableName")
        ButtonProps.indexLibrary = GetINISetting(IniFile, inProfile, "indexLibrary")
        ButtonProps.IndexField = GetINISetting(IniFile, inProfile, "indexField")
        ButtonProps.indexSQLLoginName = GetINISetting(IniFile, inProfile, "indexSQLLoginName")
        ButtonProps.indexSQLPassword = GetINISetting(IniFile, inProfile, "indexSQLPassword")
        ButtonProps.IndexDBName = GetINISetting(IniFile, inProfile, "IndexDBName")
        ButtonProps.IndexDateDest = "yyyy/MM/dd"
        ButtonProps.IndexDateSource = GetINISetting(IniFile, inProfile, "IndexDateSource")

        If ButtonProps.IndexDateSource = "" Then
            ButtonProps.IndexDateSource = "yyyy/M/d"
        End If

        If LCase(GetINISetting(IniFile, inProfile, "IndexPreserveValues")) = "true" Then
            ButtonProps.PreserveIndexValues = True
        Else
            ButtonProps.PreserveIndexValues = False
        End If

        If LCase(GetINISetting(IniFile, inProfile, "Index.CreateDBStamp")) = "true" Then
            ButtonProps.IndexCreateTimeStamp = True
        Else
            ButtonProps.IndexCreateTimeStamp = False
        End If

        OARoute.Label = GetINISetting(IniFile, inProfile, "RouteLabel")
        OARoute.Path = GetINISetting(IniFile, inProfile, "RoutePath")
        If LCase(GetINISetting(IniFile, inProfile, "routeCheck")) = "true" Then
            OARoute.chkFolder = True
        Else
            OARoute.chkFolder = False
        End If

        ' A missing PDFDisallowPrint makes CBool raise, so the previous button's setting carries
        ' over.
        ButtonProps.PDFDisallowPrint = CBool(GetINISetting(IniFile, inProfile, "PDFDisallowPrint"))
        ButtonProps.PDFDisallowCutCopy = GetINISetting(IniFile, inProfile, "PDFDisallowCutCopy")
        ButtonProps.PDFEncrypt = GetINISetting(IniFile, inProfile, "PDFEncrypt")
        ButtonProps.PDFEncryptType = GetINISetting(IniFile, inProfile, "PDFEncryptType")
        ButtonProps.PDFLinearize = GetINISetting(IniFile, inProfile, "PDFLinearize")
        ButtonProps.PDFPassword = GetINISetting(IniFile, inProfile, "PDFPassword")
        ButtonProps.PDFUserPassword = GetINISetting(IniFile, inProfile, "UserPassword")

        ' Appending to an existing PDF is enabled only by the exact text 1.
        If LCase(GetINISetting(IniFile, inProfile, "PDFAppendIfExists")) = "1" Then
            ButtonProps.PDFAppendtoExisting = True
        Else
            ButtonProps.PDFAppendtoExisting = False
        End If

        ' The Language flags come from the registry, not from the button section.
        SetOCRLanguage()
        ButtonProps.RemoveNoise = GetINISetting(IniFile, inProfile, "RemoveNoise")
        ButtonProps.RemoveBorder = GetINISetting(IniFile, inProfile, "RemoveBorder")
        ButtonProps.AutoCrop = GetINISetting(IniFile, inProfile, "AutoCrop")
        ButtonProps.AutoRotate = GetINISetting(IniFile, inProfile, "AutoRotate")
        ButtonProps.RemoveBlankPages = GetINISetting(IniFile, inProfile, "RemoveBlankPages")
        ButtonProps.RemoveLines = GetINISetting(IniFile, inProfile, "RemoveLines")
        ButtonProps.SmoothChars = GetINISetting(IniFile, inProfile, "SmoothChars")
        ButtonProps.StraightenPage = GetINISetting(IniFile, inProfile, "StraightenPage")

        ButtonProps.BorderSize = GetINISetting(IniFile, inProfile, "BorderSize")
        ' SpeckleSize is read again without the numeric check. Non-numeric text raises and leaves
        ' the value set earlier.
        ButtonProps.SpeckleSize = GetINISetting(IniFile, inProfile, "SpeckleSize")
        ButtonProps.Rotation = GetINISetting(IniFile, inProfile, "Rotation")
        ButtonProps.Deskew = GetINISetting(IniFile, inProfile, "AutoDeskew")
        ButtonProps.Thicken_Thin = GetINISetting(IniFile, inProfile, "Thicken_Thin")
        ButtonProps.MultiPage = GetINISetting(IniFile, inProfile, "MultiPage")
        ButtonProps.ThickThin = GetINISetting(IniFile, inProfile, "ThickThin")
        ' AutoIndex is read from the same flat section, whereas sectioned profiles keep it under
        ' workflow.
        ButtonProps.AutoIndex = GetINISetting(IniFile, inProfile, "AutoIndex")

    End Sub

End Module
