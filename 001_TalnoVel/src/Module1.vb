' Holds the shared state of a document batch processor: one settings record for splitting,
' cleanup, OCR, PDF and upload options (ButtonProps), one for barcode reading (dfBarcode), and
' arrays of per-page and per-split results. Profiles are sections of an INI file in the
' executable's folder, read and written through the Win32 private-profile calls. OASaveProfile
' writes the two records into a section, OALoadSettings and LoadIndexDefinition read them back,
' and ClearSettings resets them to defaults. A second path fills the same records from text:
' SetEmailTasks turns a free-form message into short code strings, and SetJobTasks applies codes
' of that kind. GetFileName builds output names from a template, barcodes and regex captures, and
' the remaining routines run OCR over pages, move files and check watch-folder entries.
Imports System.IO

Module Module1
    ''' <summary>
    ''' The path is fixed once, from the executable's folder. Every profile read and write in this
    ''' module that passes iniFile goes to this one file.
    ''' </summary>
    Public iniFile As String = My.Application.Info.DirectoryPath & "\DocuBatch.ini"
    ''' <summary>
    ''' There are sixteen slots (0 to 15). LoadSvcSettings only examines slots 1 to 12, so slot 0
    ''' and slots 13 to 15 keep whatever CanWatchFolder value they were given elsewhere.
    ''' </summary>
    Public MyWatch(15) As WatchFolderSvcOBJ
    ''' <summary>
    ''' This is the ANSI form of the Win32 reader. It copies the key's value, or lpDefault when the
    ''' key is missing, into the preallocated lpReturnedString and returns the number of characters
    ''' copied. GetPPString uses that count to trim the buffer.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal lSize As Integer, ByVal lpfilename As String) As Integer
    ''' <summary>
    ''' This is the ANSI writer, and a nonzero return means success, which PutPPString turns into
    ''' True. A null key name makes the API delete the whole section, which DeleteINISection relies
    ''' on.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, ByVal lplFileName As String) As Integer
    ''' <summary>
    ''' The API fills a byte buffer with section names, each ended by a zero byte, and returns how
    ''' many bytes it wrote. GetINISectionNames splits the buffer on those zeros.
    ''' </summary>
    Private Declare Function GetPrivateProfileSectionNames Lib "KERNEL32.DLL" Alias "GetPrivateProfileSectionNamesA" (ByVal lpReturnedString() As Byte, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    Public MyProcessFolder As spProcessFolder
    Public LanmeRixSession As LanmeRixSessionDef
    Public dfBarcode As myBarcode
    Public ButtonProps As myBatch
    Public ActiveFile As FileStructure
    Public ActiveServicesUser As myService
    Public OARoute As OARouteDef
    Public LanmeRixSepSheet As LanmeRixSepSheetDef
    ''' <summary>
    ''' The table has 1001 entries (0 to 1000). Each entry describes one split document: where it
    ''' starts, how many pages it has, its barcode and its paths.
    ''' </summary>
    Public SplitFiles(1000) As FileList
    ''' <summary>
    ''' OCRandRotateTIFF indexes this array by one-based page number, so slot 0 is not used there.
    ''' At most 2500 pages fit before an index goes out of range.
    ''' </summary>
    Public myPages(2500) As PageResults
    Public ProfileList As New Collection
    Public myPDFHeader As PDFHeader
    ''' <summary>
    ''' MoveFile adds one to this counter for each failed move that ends with the source renamed to
    ''' ".rejected".
    ''' </summary>
    Public mvarExceptionCount As Integer = 0
    Public TransymJOB As TOCRDeclares.TOCRJOBINFO2
    ''' <summary>
    ''' OCRandRotateTIFF sets this to 0 before each OCR call and afterwards copies it into that
    ''' page's RotationAngle.
    ''' </summary>
    Public mvarAutoROtation As Integer = 0
    Public blnRunFromService As Boolean
    Public oaWatch1 As OAWatch
    Public oaWatch2 As OAWatch
    Public oaWatch3 As OAWatch
    Public oaWatch4 As OAWatch
    ''' <summary>
    ''' The feature constants are distinct powers of two, so several can be combined in one integer
    ''' and tested with And. For example, Pro edition plus folder watching is 2 + 8 = 10, and 10 And
    ''' FeatWatch gives 8, which is nonzero.
    ''' </summary>
    Public Const FeatStandardVersion = 1
    Public Const FeatProEdition = 2
    Public Const FeatDataMining = 4
    Public Const FeatWatch = 8
    Public Const FeatRUNASService = 16
    Public Const FeatAdvancedServices = 32
    Public Const Feat2DBarcodes = 64
    Public Const FeatIndexing = 128
    Public AbbyOCRMode As Boolean = False
    Public MyLicense As String
    Public eFiles As FileItems
    Public Const WatchFolderSvcProfile As String = "<WatchFolderSvcSettings>"
    Public Const ProcessFolderProfile As String = "<ProcessFolderSettings>"
    Public Const TemplateProfile As String = "<Template>"
    Public RegexArray() As String
    Public RegexFieldsArray() As String
    Public objIndexAdminDS As DataSet
    ''' <summary>
    ''' The email* fields receive the code strings that SetEmailTasks builds, written in the same
    ''' short codes SetJobTasks reads (rn, pw=..., sb, ae and so on). All of them are overwritten
    ''' together, and only when SetEmailTasks finishes without an exception.
    ''' </summary>
    Public emailClean As String
    Public emailSplit As String
    Public emailRedact As String
    Public emailDRM As String
    Public emailFormat As String
    Public emailConvert As String
    Public emailProfile As String
    Public emailOutName As String
    Public IREmail As emailID
    Public OCRLanguage As OCRLanguages
    ''' <summary>
    ''' This is the zero-based current page. GetFileName prints it plus one for [Page] and %Page, so
    ''' 0 appears as "1".
    ''' </summary>
    Public mvarCurrentPage As Integer
    Public SelectedScanner As String
    Public Structure LanmeRixSessionDef
        Public Authorized As Boolean
        Public Enhance As Boolean
        Public Barcode As Boolean
        Public SQLServicesDB As Boolean
        Public SQLServer As String
        Public SQLPassword As String
        Public OCRLanguage As String
        Public isStandardEdition As Boolean
        Public IsProEdition As Boolean
        Public isFolderWatching As Boolean
        Public is2DBarcode As Boolean
        Public isServicesDB As Boolean
        Public isEvaluation As Boolean
        Public isDataMining As Boolean
        Public isIndexing As Boolean
        Public RunAsService As Boolean
        Public AdvancedServices As Boolean
    End Structure


    ''' <summary>
    ''' Describes one output document cut from a source file. startPage and pageCount locate its
    ''' pages within the source.
    ''' </summary>
    Public Structure FileList
        Dim pageCount As Integer                '* Number of pages in page
        Dim startPage As Integer                '*the page where this file occurs
        Dim BarcodeString As String             '* Barcode
        Dim PageBmpFolder As String
        Dim FileName As String                  '* path to file contents, title is tag of WFL label
        Dim DestinationPath As String           '*Absolute Path
        Dim LocalPath As String                 '*Path within archive
        Dim IndexFields As String
    End Structure

    Public Structure FileStructure
        Dim OriginalFile As String
        Dim ActiveImage As String
        Dim SourcePDF As String
        Dim ISPDF As Boolean
        Dim ISSearchablePDF As Boolean
        Dim SplitCount As Integer
        Dim SplitNumber As Integer
    End Structure

    ''' <summary>
    ''' Describes one watch-folder job: the folder to watch, the profile section to apply, and where
    ''' output and backups go. LoadSvcSettings decides CanWatchFolder from whether those folders
    ''' exist.
    ''' </summary>
    Public Structure WatchFolderSvcOBJ
        Public Folder As String
        Public Profile As String
        Public Output As String
        Public Backup As String
        Public CanWatchFolder As Boolean
    End Structure
    Public Structure OARouteDef
        Dim chkFolder As Boolean
        Dim Path As String
        Dim Label As String
        Dim BarcodeType As Integer
    End Structure
    Public Structure LanmeRixSepSheetDef
        Dim Label As String
        Dim BarcodeType As Integer
        Dim BarcodeText As String
    End Structure

    Public Structure PDFHeader
        Dim Author As String
        Dim Keywords As String
        Dim Title As String
        Dim Subject As String
        Dim Description As String
    End Structure

    Public Structure OAWatch
        Dim SourceFolder As String
        Dim DestFolder As String
        Dim Profile As String
        Dim BackupFolder As String
    End Structure
    Public Structure myService
        Dim IsRegistered As Boolean 'Key has been entered and is valid
        Dim IsValid As Boolean      'Key is valid for Service
        Dim PagesLeft As Boolean
        Dim emailID As String
        Dim Company As String
        Dim Name As String
        Dim PageCount As Integer
    End Structure
    ''' <summary>
    ''' Holds the barcode reading and naming options. OALoadSettings fills it from a profile and
    ''' OASaveProfile writes it back. MinLength and MaxLength fall back to 1 and 255 when their keys
    ''' are blank.
    ''' </summary>
    Public Structure myBarcode
        Dim Confidence As Short
        Dim Type As Long
        Dim TwoDType As Integer
        Dim RejectonMultiples As Boolean
        Dim RejectonNone As Boolean
        Dim RemoveLeading0 As Boolean
        Dim SavetoCSV As Boolean
        Dim LineJump As Integer
        Dim MedianFilter As Boolean
        Dim UseOverSampling As Boolean
        Dim NoiseReduction As Integer
        Dim SkewTolerance As Integer
        Dim CSVDelimiter As String
        Dim RejectFolder As String
        Dim UseChecksum As Boolean
        Dim AddFolder As Boolean
        Dim FolderString As String
        Dim FindMultiple As Boolean
        Dim FileRename As Boolean
        Dim FileRenameString As String
        Dim SearchOrder As Integer
        Dim Code39ExpectStartStop As Boolean
        Dim ExtendedCode39 As Boolean
        Dim ISNumeric As Boolean
        Dim MinLength As Integer
        Dim MaxLength As Integer
        Dim CoverPage As Boolean
        Dim CoverPageBarcodeCount As Integer
        Dim everyPage As Boolean
    End Structure
    ''' <summary>
    ''' The whole job configuration is one value type, held in ButtonProps. Because it is a
    ''' Structure, assigning ButtonProps to a local variable makes an independent copy. Changes must
    ''' be made on the module field itself if other routines are to see them.
    ''' </summary>
    Public Structure myBatch
        Dim [Continue] As Boolean
        Dim PagesPer As Short
        Dim OutputRes As Short
        Dim PDFResolution As Integer
        Dim PDFMode As Short
        Dim UseSourceFolder As Boolean
        Dim UseBaseName As Boolean
        Dim NameMask As String
        Dim DestinationPath As String
        Dim DateFormat As String
        Dim BackupFolder As String
        Dim DeleteSourceFile As Boolean
        Dim SourceFolder As String
        Dim ProcessSubFolders As Boolean
        Dim SplitMode As Short
        Dim RemovePDFPages As Boolean
        Dim BlankPageSize As Double
        Dim BorderSize As Double
        'Image Edit points
        '=================
        Dim SpeckleSize As Integer 'Min is 2....
        Dim LineMaxThickness As Short
        Dim LineMaxGap As Short
        Dim LineMinLength As Short
        Dim LineMaxInterception As Short
        Dim RemoveLines As Boolean
        Dim AutoCrop As Boolean
        Dim AutoInvert As Boolean
        Dim MorphDirection As Short
        Dim RemoveNoise As Boolean
        Dim RemoveBorder As Boolean
        Dim RemovePunchHoles As Boolean
        Dim RemoveBlankPages As Boolean
        Dim RemoveSeparationSheet As Boolean

        Dim RemoveHalfTones As Boolean
        Dim SmoothCharacters As Boolean
        Dim StraightenPage As Boolean
        Dim AutoRotate As Boolean
        Dim LineMode As Short
        Dim MultiPage As Short
        Dim ThickThin As Short
        Dim Rotation As Short

        Dim ObjectSize As Integer
        Dim LineCurvatureMode As Integer
        'Image Export
        '============
        Dim SaveToJPG As Boolean
        Dim SavetoPDF As Boolean
        Dim SavetoPDFA As Boolean
        Dim SavetoCSF As Boolean
        Dim OCRtoPDF As Boolean
        Dim OCRTIFtoTXT As Boolean


        'OCR Settings
        '============
        Dim OCRMode As String
        Dim OCRFast As Boolean

        Dim OCRMinWidth As Integer
        Dim OCRMinHeight As Integer
        Dim OCRMaxWidth As Integer
        Dim OCRMaxHeight As Integer

        Dim OCRThickenCharacters As Boolean
        Dim OCRRemoveGridLines As Boolean
        Dim OCRDespeckle As Boolean
        Dim OCRRemoveSpaces As Boolean
        Dim OCRisUpper As Boolean
        Dim OCRisLower As Boolean
        Dim OCRisNumeric As Boolean
        Dim OCRisOthers As Boolean
        Dim OCRSpecialChars As String
        Dim OCRSpecialNumericChars As String
        Dim OCRRemGarbage As Boolean
        Dim OCRRemUnderlines As Boolean
        Dim OCRLocation As String
        Dim OCRThreaded As Boolean

        'redaction
        '=========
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

        'Barcode Splitting
        '=================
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

        'PDF Options
        '===========
        Dim PDFGreyscale As Boolean
        Dim PDFColor As Boolean
        Dim PDFSaveIsMono As Boolean

        'Debug
        '=====
        Dim OnlySplitBCContains As Boolean
        Dim BCContainsText As String

        Dim DitherOutput As Boolean
        Dim InvertText As Boolean
        Dim AppendToExisting As Boolean
        Dim SequenceFileName As Boolean
        '=========================
        Dim Threshold As Boolean
        Dim ThresholdMode As Integer
        Dim FormClarify As Boolean
        Dim AdvThreshold As Integer
        Dim AdvSensitivity As Integer
        Dim Layout As String
        Dim OCRLanguage As String

        Dim PDFDisallowPrint As Boolean
        Dim PDFDisallowCutCopy As Boolean
        Dim PDFDisallowModify As Boolean
        Dim PDFLinearize As Boolean
        Dim PDFEncrypt As Boolean
        Dim PDFEncryptType As Integer
        Dim PDFPassword As String
        Dim PDFUserPassword As String
        Dim PDFOwnerPassword As String

        Dim PDFBookMarkPages As Boolean
        Dim PDFBookMarkSplits As Boolean

        Dim IndexProfileName As String
        Dim IndexUsingInternalProfiles As Boolean
        Dim IndexDBType As String
        Dim indexSQLServer As String
        Dim indexSQLDBName As String


        Dim indexSQLLoginName As String
        Dim indexSQLPassword As String
        Dim indexDSNName As String
        Dim indexTableName As String
        Dim indexLibrary As String 'Used for AS400 servers
        Dim IndexDBName As String 'Used for DBASE Files
        Dim IndexDateSource As String
        Dim IndexDateDest As String
        Dim IndexAllowUpdates As Boolean
        Dim IndexRepeatedTitles As Boolean
        Dim IndexRepeatedName As String
        Dim IndexTitlePattern As String
        Dim IndexField As String
        Dim PreserveIndexValues As Boolean
        Dim IndexCreateTimeStamp As Boolean

        Dim Redaction As Boolean
        Dim RedactRegion As Boolean
        Dim RedactionScript As String
        Dim RedactionPath As String
        Dim SaveRedactiontoTIF As Boolean

        Dim CreateThumb As Boolean
        Dim SplitOnCommon As Boolean
        Dim PreviewFile As Boolean
        Dim SoftKeyboard As Boolean

        Dim BCRegex As String

        Dim UploadToHttp As Boolean
        Dim HttpSiteName As String
        Dim HttpURL As String
        Dim HttpServer As String
        Dim HttpServerUserName As String
        Dim HttpServerPassword As String
        Dim HttpSubFolder As String
        Dim FTPisSecure As Boolean
        Dim FTPPort As Integer
        Dim HttpPrivateKey As String
        Dim HttpPassPhrase As String
        Dim ExportCSVofBarcodes As Boolean
        Dim DisablePrompts As Boolean
        Dim XMLPath As String
        Dim SavetoDB As Boolean
        Dim SaveTOXML As Boolean
        Dim SaveToCSV As Boolean

        Dim DestinationPathWithSubFolder As String
        Dim SubFolder As String
        Dim PDFAppendToExisting As Boolean

        Dim UseRestServices As Boolean
        Dim PDFExtract As Boolean

    End Structure

    ''' <summary>
    ''' Holds one page's results. OCRandRotateTIFF fills RotationAngle and OCRText, indexed by
    ''' one-based page number.
    ''' </summary>
    Public Structure PageResults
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
        Dim isBlank As Boolean
    End Structure
    Public Structure spProcessFolder
        Dim SourceFolder As String
        Dim DestFolder As String
        Dim Profile As String
    End Structure
    ''' <summary>
    ''' Holds the mail settings shared by all profiles. OALoadSettings and ClearSettings both read
    ''' them from the General section, never from the profile's own section.
    ''' </summary>
    Public Structure emailID
        Dim SMTPServer As String
        Dim Login As String
        Dim Password As String
        Dim From As String
        Dim SupportEmail As String
    End Structure
    Public pubSelectedProfile As String = ""
    ''' <summary>
    ''' Returns -1 when the write succeeds and 0 when it fails, because PutPPString yields a Boolean
    ''' and CInt(True) is -1 in Visual Basic. The arguments come in the order file, section, key,
    ''' value, and this wrapper reorders them for the API.
    ''' </summary>
    Public Function SaveINISetting(ByRef sIniFile As String, ByRef sSection As String, ByRef sKey As String, ByRef sValue As String) As Integer
        SaveINISetting = CInt(PutPPString(sSection, sKey, sValue, sIniFile))
    End Function
    ''' <summary>
    ''' The function only ever sets True. When the API returns 0, the result stays at its default of
    ''' False.
    ''' </summary>
    Private Function PutPPString(ByRef AppName As String, ByRef KeyName As String, ByRef KeyVal As String, ByRef PPFILE As String) As Boolean
        'VB Profile functions are not reliable with MS OS.
        'so you need to use the underlying win api functions and create your own file access functions
        If WritePrivateProfileString(AppName, KeyName, KeyVal, PPFILE) Then PutPPString = True
    End Function

    ''' <summary>
    ''' Returns "" both when the key is missing and when it is present but empty, because
    ''' GetPPString passes "" as the default. Callers cannot tell those two cases apart.
    ''' </summary>
    Public Function GetINISetting(ByRef sIniFile As String, ByRef sSection As String, ByRef sKey As String) As String
        GetINISetting = GetPPString(sSection, sKey, sIniFile)
    End Function
    Private Function GetPPString(ByRef AppName As String, ByRef KeyName As String, ByRef PPFILE As String) As String
        Dim Res As Integer, sSize As Integer, sT As String
        Dim RetStr As String
        ' The API writes into this buffer of 255 null characters. It cuts longer values to fit and
        ' ends them with a null, so at most 254 characters come back.
        sT = New String(vbNullChar, 255)   'The string into which to read the setting data
        sSize = 255                                           'the size of the string
        ' Res counts the characters written, not counting the terminator, so Left$ below removes
        ' the null padding. For example, a stored value of "200" gives Res = 3 and a result of
        ' "200".
        Res = GetPrivateProfileString(AppName, KeyName, "", sT, CInt(sSize), PPFILE)
        'Get the setting
        RetStr = Left$(sT, Res)
        GetPPString = RetStr

    End Function
    Public Function GetINISectionNames(ByVal filename As String) As System.Collections.Specialized.StringCollection
        ' PURPOSE: Return a StringCollection of all section names
        '          in an INI file.
        '
        ' PARAMETERS:
        '   filename - name of INI file to process
        '
        Dim s As New System.Collections.Specialized.StringCollection
        ' The array holds 32769 bytes (indexes 0 to 32768), and the API is given the upper bound,
        ' 32768, as the size. Section names beyond that total are not returned.
        Dim bytRet(32768) As Byte      ' array of bytes returned from windows

        Dim i As Integer               ' index variable into bytRet()
        Dim intCnt As Integer          ' length of returned byte array
        Dim sb As System.Text.StringBuilder  ' text of one section name

        ' The API returns the number of bytes written. A result of 0 means there are no sections
        ' or the file is missing, and in that case the empty collection is returned.
        intCnt = GetPrivateProfileSectionNames(bytRet, bytRet.GetUpperBound(0), filename)

        If intCnt > 0 Then
            ' one of more section names were returned
            ' parse through returned bytes looking for 0 characters
            ' any 0 character is the end of a section name
            sb = New System.Text.StringBuilder

            ' Each zero byte closes the name collected so far. A zero with nothing collected
            ' before it, such as the second zero at the end, adds nothing. For example, the bytes
            ' "A",0,"BC",0 yield "A" and "BC". ChrW maps each byte to the code point with the same
            ' number, so a non-ASCII ANSI byte becomes the Latin-1 character of that value.
            For i = 0 To intCnt - 1
                If bytRet(i) <> 0 Then
                    sb.Append(Microsoft.VisualBasic.ChrW(bytRet(i)))
                Else
                    If sb.Length > 0 Then
                        s.Add(sb.ToString)
                        sb = New System.Text.StringBuilder
                    End If
                End If
            Next
        End If

        Return s
    End Function
    ''' <summary>
    ''' Passing vbNullString (Nothing) as both key and value makes the API remove the whole section,
    ''' so a profile is deleted in one call. The Boolean result comes from PutPPString.
    ''' </summary>
    Public Function DeleteINISection(sIniFile As String, sSection As String) As Boolean
        DeleteINISection = PutPPString(sSection, vbNullString, vbNullString, sIniFile)
    End Function
    Public g_LaunchAppPath As String
    ''' <summary>
    ''' Writes the current ButtonProps and dfBarcode values into the section named inProfile.
    ''' Returns False when the INI file or its folder is marked read-only, or when any runtime error
    ''' occurs (On Error jumps to whoa), and True otherwise. GetAttr raises an error when the INI
    ''' file does not exist yet, so a first save into a missing file returns False.
    ''' </summary>
    Public Function OASaveProfile(ByRef inProfile As String) As Boolean
        On Error GoTo whoa
        Dim strPath As String
        Dim dirInfo As DirectoryInfo

        'Exit if the file is disallowing writes
        If GetAttr(iniFile) = FileAttribute.ReadOnly Then
            MsgBox("Warning, you do not have write priviledges to save this file.  Try running this application as Administrator")
            Return False
        End If


        strPath = Path.GetDirectoryName(iniFile)

        'Exit if the directory is disallowing writes
        dirInfo = New DirectoryInfo(strPath)
        ' The And masks out every attribute except ReadOnly, so the test still works when other
        ' attributes such as Directory are set. The empty Then branch simply means the save
        ' continues.
        If Not (dirInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
            'Cool, keep moving
        Else
            MsgBox("Warning, you do not have write priviledges to save to this directory.  Try running this application as Administrator")
            Return False
        End If

        ' Booleans are written in two styles: some as "True"/"False" through CStr, others as
        ' "1"/"0" through Math.Abs(CInt(...)), because CInt(True) is -1. CBool in the loader
        ' accepts both styles, but the explicit = "1" tests in OALoadSettings only recognise the
        ' numeric style. Each key's style must therefore stay matched to how it is read. SplitMode
        ' is stored as its absolute value.
        SaveINISetting(iniFile, inProfile, "SplitMode", CStr(Math.Abs(ButtonProps.SplitMode)))
        SaveINISetting(iniFile, inProfile, "PagesPerDoc", CStr(ButtonProps.PagesPer))
        SaveINISetting(iniFile, inProfile, "BlankPageSize", CStr(ButtonProps.BlankPageSize))
        SaveINISetting(iniFile, inProfile, "RemoveSeparationSheets", CStr(ButtonProps.RemoveSeparationSheet))
        SaveINISetting(iniFile, inProfile, "Resolution", CStr(ButtonProps.OutputRes))
        SaveINISetting(iniFile, inProfile, "OnlySplitBCContains", CStr(ButtonProps.OnlySplitBCContains))
        SaveINISetting(iniFile, inProfile, "BCContainsText", ButtonProps.BCContainsText)
        SaveINISetting(iniFile, inProfile, "BCSplitOnCommon", CStr(ButtonProps.SplitOnCommon))
        SaveINISetting(iniFile, inProfile, "DateFormat", ButtonProps.DateFormat)
        SaveINISetting(iniFile, inProfile, "SourceFolder", ButtonProps.SourceFolder)
        SaveINISetting(iniFile, inProfile, "ProcessSubFolders", CStr(ButtonProps.ProcessSubFolders))
        SaveINISetting(iniFile, inProfile, "DestFolder", ButtonProps.DestinationPath)
        ' FileRename is written as "1"/"0" because OALoadSettings compares it with "1". A value
        ' written as "True" would load as False.
        SaveINISetting(iniFile, inProfile, "FileRename", CStr(Math.Abs(CInt(dfBarcode.FileRename))))
        SaveINISetting(iniFile, inProfile, "FileRenameString", dfBarcode.FileRenameString)

        ' SavetoDB uses the "True"/"False" style, which matches LoadIndexDefinition's comparison
        ' with "true". A value stored as "1" would load as False.
        SaveINISetting(iniFile, inProfile, "SavetoDB", CStr(ButtonProps.SavetoDB))
        SaveINISetting(iniFile, inProfile, "SaveCSVIndex", CStr(ButtonProps.SaveToCSV))
        SaveINISetting(iniFile, inProfile, "SavetoXML", CStr(ButtonProps.SaveTOXML))
        SaveINISetting(iniFile, inProfile, "OCRLanguage", ButtonProps.OCRLanguage)
        SaveINISetting(iniFile, inProfile, "UseRestServices", CStr(ButtonProps.UseRestServices))
        SaveINISetting(iniFile, inProfile, "IndexProfileName", ButtonProps.IndexProfileName)
        SaveINISetting(iniFile, inProfile, "IndexDBType", ButtonProps.IndexDBType)
        SaveINISetting(iniFile, inProfile, "IndexUsingInternalProfiles", CStr(ButtonProps.IndexUsingInternalProfiles))
        SaveINISetting(iniFile, inProfile, "indexSQLServer", ButtonProps.indexSQLServer)
        SaveINISetting(iniFile, inProfile, "indexSQLDBName", ButtonProps.indexSQLDBName)
        SaveINISetting(iniFile, inProfile, "indexTableName", ButtonProps.indexTableName)
        SaveINISetting(iniFile, inProfile, "indexLibrary", ButtonProps.indexLibrary)
        SaveINISetting(iniFile, inProfile, "indexSQLLoginName", ButtonProps.indexSQLLoginName)
        SaveINISetting(iniFile, inProfile, "indexSQLPassword", ButtonProps.indexSQLPassword)
        SaveINISetting(iniFile, inProfile, "indexDSNName", ButtonProps.indexDSNName)
        SaveINISetting(iniFile, inProfile, "IndexDBName", ButtonProps.IndexDBName)
        SaveINISetting(iniFile, inProfile, "indexField", ButtonProps.IndexField)
        SaveINISetting(iniFile, inProfile, "PreserveIndexValues", CStr(ButtonProps.PreserveIndexValues))

        SaveINISetting(iniFile, inProfile, "SavetoCSV", CStr(dfBarcode.SavetoCSV))
        SaveINISetting(iniFile, inProfile, "CSVDelimiter", dfBarcode.CSVDelimiter)

        SaveINISetting(iniFile, inProfile, "AddFolder", CStr(dfBarcode.AddFolder))
        SaveINISetting(iniFile, inProfile, "FolderString", dfBarcode.FolderString)
        SaveINISetting(iniFile, inProfile, "MultipleBarcodes", CStr(dfBarcode.FindMultiple))
        SaveINISetting(iniFile, inProfile, "DuplicateCoverPage", CStr(dfBarcode.CoverPage))
        SaveINISetting(iniFile, inProfile, "ExpectedBarcodes", CStr(dfBarcode.CoverPageBarcodeCount))
        SaveINISetting(iniFile, inProfile, "SavetoPDF", CStr(ButtonProps.SavetoPDF))
        SaveINISetting(iniFile, inProfile, "SavetoJPG", CStr(ButtonProps.SaveToJPG))

        SaveINISetting(iniFile, inProfile, "PDFResolution", CStr(ButtonProps.PDFResolution))
        SaveINISetting(iniFile, inProfile, "PDFGreyscale", CStr(Math.Abs(CInt(ButtonProps.PDFGreyscale))))
        SaveINISetting(iniFile, inProfile, "PDFColor", CStr(Math.Abs(CInt(ButtonProps.PDFColor))))
        SaveINISetting(iniFile, inProfile, "PDFSaveIsMono", CStr(Math.Abs(CInt(ButtonProps.PDFSaveIsMono))))
        SaveINISetting(iniFile, inProfile, "AppendToExisting", CStr(ButtonProps.AppendToExisting))
        SaveINISetting(iniFile, inProfile, "SequenceFileName", CStr(ButtonProps.SequenceFileName))
        SaveINISetting(iniFile, inProfile, "BarcodeType", CStr(dfBarcode.Type))
        SaveINISetting(iniFile, inProfile, "Code39ExpectStartStop", CStr(CInt(dfBarcode.Code39ExpectStartStop)))
        SaveINISetting(iniFile, inProfile, "BarcodeIsNumeric", CStr(CInt(dfBarcode.ISNumeric)))
        SaveINISetting(iniFile, inProfile, "ExtendedCode39", CStr(CInt(dfBarcode.ExtendedCode39)))
        SaveINISetting(iniFile, inProfile, "ExportCSVofBarcodes", CStr(ButtonProps.ExportCSVofBarcodes))
        ' CShort raises an overflow error for values outside -32768 to 32767. That sends the save
        ' to whoa, which returns False after only the keys written so far.
        SaveINISetting(iniFile, inProfile, "2DBarcodeType", CStr(CShort(dfBarcode.TwoDType)))
        SaveINISetting(iniFile, inProfile, "RejectFolder", dfBarcode.RejectFolder)
        SaveINISetting(iniFile, inProfile, "BarcodeSearchOrder", CStr(dfBarcode.SearchOrder))
        SaveINISetting(iniFile, inProfile, "LineJump", CStr(dfBarcode.LineJump))
        SaveINISetting(iniFile, inProfile, "MedianFilter", CStr(dfBarcode.MedianFilter))
        SaveINISetting(iniFile, inProfile, "UseOversampling", CStr(dfBarcode.UseOverSampling))
        SaveINISetting(iniFile, inProfile, "NoiseReduction", CStr(dfBarcode.NoiseReduction))
        SaveINISetting(iniFile, inProfile, "SkewTolerance", CStr(dfBarcode.SkewTolerance))

        SaveINISetting(iniFile, inProfile, "UseChecksum", CStr(Math.Abs(CInt(dfBarcode.UseChecksum))))
        SaveINISetting(iniFile, inProfile, "BarcodeSearchOrder", CStr(CShort(dfBarcode.SearchOrder)))
        SaveINISetting(iniFile, inProfile, "MinLength", CStr(CShort(dfBarcode.MinLength)))
        SaveINISetting(iniFile, inProfile, "MaxLength", CStr(CShort(dfBarcode.MaxLength)))
        SaveINISetting(iniFile, inProfile, "Barcode.Regex", ButtonProps.BCRegex)
        '=========================================
        SaveINISetting(iniFile, inProfile, "SpeckleSize", CStr(Math.Abs(CShort(ButtonProps.SpeckleSize))))
        SaveINISetting(iniFile, inProfile, "LineGap", CStr(ButtonProps.LineMaxGap))
        SaveINISetting(iniFile, inProfile, "LineThickness", CStr(ButtonProps.LineMaxThickness))
        SaveINISetting(iniFile, inProfile, "LineLength", CStr(ButtonProps.LineMinLength))
        SaveINISetting(iniFile, inProfile, "LineInterception", CStr(ButtonProps.LineMaxInterception))
        SaveINISetting(iniFile, inProfile, "RemoveNoise", CStr(Math.Abs(CInt(ButtonProps.RemoveNoise))))
        SaveINISetting(iniFile, inProfile, "RemoveBorder", CStr(Math.Abs(CInt(ButtonProps.RemoveBorder))))
        SaveINISetting(iniFile, inProfile, "RemoveLines", CStr(Math.Abs(CInt(ButtonProps.RemoveLines))))
        SaveINISetting(iniFile, inProfile, "DitherOutput", CStr(Math.Abs(CInt(ButtonProps.DitherOutput))))
        SaveINISetting(iniFile, inProfile, "RemovePunchHoles", CStr(Math.Abs(CInt(ButtonProps.RemovePunchHoles))))
        SaveINISetting(iniFile, inProfile, "AutoRotate", CStr(Math.Abs(CInt(ButtonProps.AutoRotate))))
        SaveINISetting(iniFile, inProfile, "RemoveBlankPages", CStr(Math.Abs(CInt(ButtonProps.RemoveBlankPages))))
        SaveINISetting(iniFile, inProfile, "AutoInvert", CStr(Math.Abs(CInt(ButtonProps.AutoInvert))))
        SaveINISetting(iniFile, inProfile, "RemoveHalfTones", CStr(Math.Abs(CInt(ButtonProps.RemoveHalfTones))))
        SaveINISetting(iniFile, inProfile, "SmoothCharacters", CStr(Math.Abs(CInt(ButtonProps.SmoothCharacters))))
        SaveINISetting(iniFile, inProfile, "StraightenPage", CStr(Math.Abs(CInt(ButtonProps.StraightenPage))))
        SaveINISetting(iniFile, inProfile, "AutoCrop", CStr(Math.Abs(CInt(ButtonProps.AutoCrop))))
        ' BorderSize is a Double but goes through CShort, so any fraction is rounded to a whole
        ' number with banker's rounding. For example, 2.5 is stored as "2".
        SaveINISetting(iniFile, inProfile, "BorderSize", CStr(Math.Abs(CShort(ButtonProps.BorderSize))))
        SaveINISetting(iniFile, inProfile, "InvertText", CStr(Math.Abs(CInt(ButtonProps.InvertText))))
        SaveINISetting(iniFile, inProfile, "ThickThin", CStr(ButtonProps.ThickThin))
        SaveINISetting(iniFile, inProfile, "MultiPage", CStr(ButtonProps.MultiPage))
        SaveINISetting(iniFile, inProfile, "LineMode", CStr(ButtonProps.LineMode))
        SaveINISetting(iniFile, inProfile, "Direction", CStr(ButtonProps.MorphDirection))
        SaveINISetting(iniFile, inProfile, "Rotation", CStr(ButtonProps.Rotation))
        SaveINISetting(iniFile, inProfile, "LineCurvatureMode", CStr(CShort(ButtonProps.LineCurvatureMode)))
        SaveINISetting(iniFile, inProfile, "enhThreshold", CStr(Math.Abs(CInt(ButtonProps.Threshold))))
        SaveINISetting(iniFile, inProfile, "enhThresholdMode", CStr(Math.Abs(CShort(ButtonProps.ThresholdMode))))
        SaveINISetting(iniFile, inProfile, "FormClarify", CStr(Math.Abs(CInt(ButtonProps.FormClarify))))
        SaveINISetting(iniFile, inProfile, "InvertText", CStr(Math.Abs(CInt(ButtonProps.InvertText))))
        SaveINISetting(iniFile, inProfile, "AdvThreshold", CStr(ButtonProps.AdvThreshold))
        SaveINISetting(iniFile, inProfile, "AdvSensitivity", CStr(ButtonProps.AdvSensitivity))
        '=================================
        SaveINISetting(iniFile, inProfile, "OCRMode", ButtonProps.OCRMode)
        ' The OCR options use the "True"/"False" style and are read back with CBool. The sizes are
        ' stored as plain integers.
        SaveINISetting(iniFile, inProfile, "OCRtoPDF", CStr(ButtonProps.OCRtoPDF))
        SaveINISetting(iniFile, inProfile, "OCRThicken", CStr(ButtonProps.OCRThickenCharacters))
        SaveINISetting(iniFile, inProfile, "OCRGridLines", CStr(ButtonProps.OCRRemoveGridLines))
        SaveINISetting(iniFile, inProfile, "OCRRemoveSpaces", CStr(ButtonProps.OCRRemoveSpaces))
        SaveINISetting(iniFile, inProfile, "OCRRemoveSpeckles", CStr(ButtonProps.OCRDespeckle))
        SaveINISetting(iniFile, inProfile, "OCRRemoveGarbage", CStr(ButtonProps.OCRRemGarbage))
        SaveINISetting(iniFile, inProfile, "OCRRemoveUnderlines", CStr(ButtonProps.OCRRemUnderlines))
        SaveINISetting(iniFile, inProfile, "OCRisUpper", CStr(ButtonProps.OCRisUpper))
        SaveINISetting(iniFile, inProfile, "OCRislower", CStr(ButtonProps.OCRisLower))
        SaveINISetting(iniFile, inProfile, "OCRisnumeric", CStr(ButtonProps.OCRisNumeric))
        SaveINISetting(iniFile, inProfile, "OCRisOthers", CStr(ButtonProps.OCRisOthers))
        SaveINISetting(iniFile, inProfile, "OCRSpecialChars", ButtonProps.OCRSpecialChars)
        SaveINISetting(iniFile, inProfile, "OCRSpecialNumericChars", ButtonProps.OCRSpecialNumericChars)
        SaveINISetting(iniFile, inProfile, "OCRFast", CStr(ButtonProps.OCRFast))
        SaveINISetting(iniFile, inProfile, "OCRTIFtoTXT", CStr(ButtonProps.OCRTIFtoTXT))
        SaveINISetting(iniFile, inProfile, "OCRMinWidth", CStr(ButtonProps.OCRMinWidth))
        SaveINISetting(iniFile, inProfile, "OCRMinHeight", CStr(ButtonProps.OCRMinHeight))
        SaveINISetting(iniFile, inProfile, "OCRMaxWidth", CStr(ButtonProps.OCRMaxWidth))
        SaveINISetting(iniFile, inProfile, "OCRMaxHeight", CStr(ButtonProps.OCRMaxHeight))
        SaveINISetting(iniFile, inProfile, "OCRLocation", ButtonProps.OCRLocation)
        SaveINISetting(iniFile, inProfile, "OCRThreaded", CStr(ButtonProps.OCRThreaded))
        '=======================================
        SaveINISetting(iniFile, inProfile, "PDFDisallowPrint", CStr(Math.Abs(CInt(ButtonProps.PDFDisallowPrint))))
        SaveINISetting(iniFile, inProfile, "PDFDisallowCutCopy", CStr(Math.Abs(CInt(ButtonProps.PDFDisallowCutCopy))))
        SaveINISetting(iniFile, inProfile, "PDFDisallowModify", CStr(Math.Abs(CInt(ButtonProps.PDFDisallowModify))))
        SaveINISetting(iniFile, inProfile, "PDFEncrypt", CStr(Math.Abs(CInt(ButtonProps.PDFEncrypt))))
        SaveINISetting(iniFile, inProfile, "PDFEncryptType", CStr(Math.Abs(CShort(ButtonProps.PDFEncryptType))))
        SaveINISetting(iniFile, inProfile, "PDFPassword", ButtonProps.PDFPassword)
        SaveINISetting(iniFile, inProfile, "UserPassword", ButtonProps.PDFUserPassword)
        SaveINISetting(iniFile, inProfile, "PDFLinearize", CStr(Math.Abs(CInt(ButtonProps.PDFLinearize))))
        SaveINISetting(iniFile, inProfile, "PDFBookMarkPages", CStr(Math.Abs(CInt(ButtonProps.PDFBookMarkPages))))
        SaveINISetting(iniFile, inProfile, "PDFBookMarkSplits", CStr(Math.Abs(CInt(ButtonProps.PDFBookMarkSplits))))
        '=======================================
        SaveINISetting(iniFile, inProfile, "UploadToHttp", CStr(ButtonProps.UploadToHttp))
        SaveINISetting(iniFile, inProfile, "HttpSiteName", ButtonProps.HttpSiteName)
        SaveINISetting(iniFile, inProfile, "HttpServer", ButtonProps.HttpServer)
        SaveINISetting(iniFile, inProfile, "HttpServerUserName", ButtonProps.HttpServerUserName)
        SaveINISetting(iniFile, inProfile, "HttpServerPassword", ButtonProps.HttpServerPassword)
        SaveINISetting(iniFile, inProfile, "HttpSubFolder", ButtonProps.HttpSubFolder)
        SaveINISetting(iniFile, inProfile, "FTPisSecure", CStr(ButtonProps.FTPisSecure))
        SaveINISetting(iniFile, inProfile, "FTPPort", CStr(ButtonProps.FTPPort))
        SaveINISetting(iniFile, inProfile, "FTPPassPhrase", ButtonProps.HttpPassPhrase)
        SaveINISetting(iniFile, inProfile, "FTPPrivateKey", ButtonProps.HttpPrivateKey)
        '=======================================
        SaveINISetting(iniFile, inProfile, "RegexSplitScript", ButtonProps.RegexSplitRule)
        SaveINISetting(iniFile, inProfile, "RegexRemoveRule", ButtonProps.RegexRemoveRule)
        SaveINISetting(iniFile, inProfile, "RegexPageSplit", ButtonProps.RegexPageSplit)
        SaveINISetting(iniFile, inProfile, "RegexSplit", CStr(ButtonProps.SplitWithRegex))
        SaveINISetting(iniFile, inProfile, "RegexSaveheaderpages", CStr(ButtonProps.SaveHeaderPages))
        SaveINISetting(iniFile, inProfile, "Regexheadersize", CStr(ButtonProps.HeaderSize))
        SaveINISetting(iniFile, inProfile, "RegexField1", ButtonProps.RegexField1)
        SaveINISetting(iniFile, inProfile, "RegexField1Remove", ButtonProps.RegexField1Remove)
        SaveINISetting(iniFile, inProfile, "RegexField2", ButtonProps.RegexField2)
        SaveINISetting(iniFile, inProfile, "RegexField2Remove", ButtonProps.RegexField2Remove)
        SaveINISetting(iniFile, inProfile, "RegexField3", ButtonProps.RegexField3)
        SaveINISetting(iniFile, inProfile, "RegexField3Remove", ButtonProps.RegexField3Remove)
        SaveINISetting(iniFile, inProfile, "RegexField4", ButtonProps.RegexField4)
        SaveINISetting(iniFile, inProfile, "RegexField4Remove", ButtonProps.RegexField4Remove)
        SaveINISetting(iniFile, inProfile, "RegexField5", ButtonProps.RegexField5)
        SaveINISetting(iniFile, inProfile, "RegexField5Remove", ButtonProps.RegexField5Remove)
        '=======================================
        SaveINISetting(iniFile, inProfile, "RegexField1RemSP", CStr(ButtonProps.RegexField1RemSp))
        SaveINISetting(iniFile, inProfile, "RegexField2RemSP", CStr(ButtonProps.RegexField2RemSp))
        SaveINISetting(iniFile, inProfile, "RegexField3RemSP", CStr(ButtonProps.RegexField3RemSp))
        SaveINISetting(iniFile, inProfile, "RegexField4RemSP", CStr(ButtonProps.RegexField4RemSp))
        SaveINISetting(iniFile, inProfile, "RegexField5RemSP", CStr(ButtonProps.RegexField5RemSp))
        SaveINISetting(iniFile, inProfile, "RegexField1Title", ButtonProps.RegexField1Title)
        SaveINISetting(iniFile, inProfile, "RegexField2Title", ButtonProps.RegexField2Title)
        SaveINISetting(iniFile, inProfile, "RegexField3Title", ButtonProps.RegexField3Title)
        SaveINISetting(iniFile, inProfile, "RegexField4Title", ButtonProps.RegexField4Title)
        SaveINISetting(iniFile, inProfile, "RegexField5Title", ButtonProps.RegexField5Title)
        SaveINISetting(iniFile, inProfile, "RegexIgnoreCase", CStr(ButtonProps.RegexIgnoreCase))
        SaveINISetting(iniFile, inProfile, "RegexIgnoreWhite", CStr(ButtonProps.RegexIgnoreWhiteSpace))
        SaveINISetting(iniFile, inProfile, "RegexMultiLine", CStr(ButtonProps.RegexMultiline))
        ' Reaching this line means every write was attempted. The results of the individual
        ' SaveINISetting calls are not inspected, so a write the API rejects without raising an
        ' error still ends in True.
        Return True
whoa:
        Return False
    End Function
    ''' <summary>
    ''' Fills the index-database fields of ButtonProps from the profile, and OALoadSettings calls it
    ''' first. The function declares no return type and never assigns one, so callers receive
    ''' Nothing. Under Resume Next, a failing statement is skipped and the next one runs.
    ''' </summary>
    Public Function LoadIndexDefinition(ByVal inProfile As String)


        On Error Resume Next
        ButtonProps.IndexTitlePattern = GetINISetting(iniFile, inProfile, "IndexTitlePattern")
        ButtonProps.IndexRepeatedName = GetINISetting(iniFile, inProfile, "IndexRepeatedName")

        ButtonProps.IndexProfileName = GetINISetting(iniFile, inProfile, "IndexProfileName")
        ButtonProps.IndexDBType = GetINISetting(iniFile, inProfile, "IndexDBType")
        ButtonProps.indexSQLServer = GetINISetting(iniFile, inProfile, "indexSQLServer")
        ButtonProps.indexSQLDBName = GetINISetting(iniFile, inProfile, "indexSQLDBName")
        ButtonProps.indexDSNName = GetINISetting(iniFile, inProfile, "indexDSNName")
        ButtonProps.indexTableName = GetINISetting(iniFile, inProfile, "indexTableName")
        ButtonProps.indexLibrary = GetINISetting(iniFile, inProfile, "indexLibrary")
        ButtonProps.IndexField = GetINISetting(iniFile, inProfile, "indexField")

        ButtonProps.indexSQLLoginName = GetINISetting(iniFile, inProfile, "indexSQLLoginName")
        ButtonProps.indexSQLPassword = GetINISetting(iniFile, inProfile, "indexSQLPassword")
        ButtonProps.IndexDBName = GetINISetting(iniFile, inProfile, "IndexDBName")

        ' The destination date pattern is fixed rather than read from the profile. The source
        ' pattern falls back to "yyyy/M/d" when its key is blank.
        ButtonProps.IndexDateDest = "yyyy/MM/dd"
        ButtonProps.IndexDateSource = GetINISetting(iniFile, inProfile, "IndexDateSource")
        If ButtonProps.IndexDateSource = "" Then ButtonProps.IndexDateSource = "yyyy/M/d"

        ' These flags are True only for the text "true", in any letter case. A value of "1" or a
        ' missing key gives False. The ToLower after LCase changes nothing further.
        If LCase(GetINISetting(iniFile, inProfile, "SavetoDB")).ToLower = "true" Then ButtonProps.SavetoDB = True Else ButtonProps.SavetoDB = False
        If LCase(GetINISetting(iniFile, inProfile, "IndexPreserveValues")).ToLower = "true" Then ButtonProps.PreserveIndexValues = True Else ButtonProps.PreserveIndexValues = False

        'exportCSVofBarcodes
        If LCase(GetINISetting(iniFile, inProfile, "ExportCSVofBarcodes")).ToLower = "true" Then ButtonProps.ExportCSVofBarcodes = True Else ButtonProps.ExportCSVofBarcodes = False

    End Function
    ''' <summary>
    ''' Loads the profile section inProfile into ButtonProps, dfBarcode, IREmail and
    ''' g_LaunchAppPath. Under On Error Resume Next, a failed conversion skips only that assignment,
    ''' such as CBool or CInt of the blank text a missing key returns, and the field keeps its
    ''' previous value. That is why the barcode tuning fields and SpeckleSize are given defaults
    ''' first: a missing key then leaves the default in place. Fields not read here also keep their
    ''' earlier values.
    ''' </summary>
    Public Sub OALoadSettings(ByVal inProfile As String)
        On Error Resume Next
        Dim iFile As String
        Dim sValue As String
        dfBarcode.UseOverSampling = False
        dfBarcode.MedianFilter = False
        dfBarcode.LineJump = 1
        dfBarcode.SkewTolerance = 0
        dfBarcode.NoiseReduction = 0
        ButtonProps.SpeckleSize = 2

        LoadIndexDefinition(inProfile)
        ButtonProps.SourceFolder = GetINISetting(iniFile, inProfile, "SourceFolder")
        ButtonProps.DestinationPath = GetINISetting(iniFile, inProfile, "DestFolder")
        ButtonProps.DateFormat = GetINISetting(iniFile, inProfile, "DateFormat")
        ' CBool accepts "True"/"False" as well as numeric text such as "1" or "0", so keys saved
        ' in either style load the same way. Blank text raises an error and leaves the field
        ' unchanged.
        ButtonProps.ProcessSubFolders = CBool(GetINISetting(iniFile, inProfile, "ProcessSubFolders"))
        g_LaunchAppPath = GetINISetting(iniFile, inProfile, "LaunchApp")
        IREmail.SMTPServer = GetINISetting(iniFile, "General", "SMTPMailServer")
        IREmail.From = GetINISetting(iniFile, "General", "MailFrom")
        IREmail.Login = GetINISetting(iniFile, "General", "MailLogon")
        IREmail.Password = GetINISetting(iniFile, "General", "MailPassword")
        IREmail.SupportEmail = GetINISetting(iniFile, "General", "SupportEmail")

        ButtonProps.SaveTOXML = CBool(GetINISetting(iniFile, inProfile, "SavetoXML"))
        ButtonProps.SaveToCSV = CBool(GetINISetting(iniFile, inProfile, "SaveCSVIndex"))
        ButtonProps.IndexUsingInternalProfiles = CBool(GetINISetting(iniFile, inProfile, "IndexUsingInternalProfiles"))
        ButtonProps.OCRLanguage = GetINISetting(iniFile, inProfile, "OCRLanguage")
        ButtonProps.UseRestServices = CBool(GetINISetting(iniFile, inProfile, "UseRestServices"))
        'Services
        ButtonProps.PagesPer = CShort(GetINISetting(iniFile, inProfile, "PagesPerDoc"))
        ButtonProps.BlankPageSize = CDbl(GetINISetting(iniFile, inProfile, "BlankPageSize"))
        ' RemovePDFPages, FileRename and UseSourceFolder only recognise "1". Any other text,
        ' including "True", loads as False.
        If GetINISetting(iniFile, inProfile, "RemovePDFPages") = "1" Then ButtonProps.RemovePDFPages = True Else ButtonProps.RemovePDFPages = False
        ButtonProps.AdvThreshold = CInt(GetINISetting(iniFile, inProfile, "advThreshold"))
        ButtonProps.AdvSensitivity = CInt(GetINISetting(iniFile, inProfile, "AdvSensitivity"))
        ButtonProps.Threshold = CBool(GetINISetting(iniFile, inProfile, "enhThreshold"))
        ButtonProps.ThresholdMode = CInt(GetINISetting(iniFile, inProfile, "enhThresholdMode"))
        ButtonProps.FormClarify = CBool(GetINISetting(iniFile, inProfile, "FormClarify"))
        ButtonProps.DitherOutput = CBool(GetINISetting(iniFile, inProfile, "DitherOutput"))
        ButtonProps.SplitMode = CShort(GetINISetting(iniFile, inProfile, "SplitMode"))
        If GetINISetting(iniFile, inProfile, "FileRename") = "1" Then dfBarcode.FileRename = True Else dfBarcode.FileRename = False
        dfBarcode.FileRenameString = GetINISetting(iniFile, inProfile, "FileRenameString")
        sValue = GetINISetting(iniFile, inProfile, "MinLength")
        ' A blank length limit falls back to 1 for MinLength and 255 for MaxLength. A non-numeric
        ' value makes CInt raise an error, and the previous limit stays.
        If sValue <> "" Then dfBarcode.MinLength = CInt(sValue) Else dfBarcode.MinLength = 1
        sValue = GetINISetting(iniFile, inProfile, "MaxLength")
        If sValue <> "" Then dfBarcode.MaxLength = CInt(sValue) Else dfBarcode.MaxLength = 255

        If GetINISetting(iniFile, inProfile, "UseSourceFolder") = "1" Then ButtonProps.UseSourceFolder = True Else ButtonProps.UseSourceFolder = False
        ButtonProps.SavetoPDF = CBool(GetINISetting(iniFile, inProfile, "SavetoPDF"))
        ButtonProps.SaveToJPG = CBool(GetINISetting(iniFile, inProfile, "SavetoJPG"))
        ButtonProps.OCRtoPDF = CBool(GetINISetting(iniFile, inProfile, "OCRtoPDF"))
        ButtonProps.PDFResolution = CInt(GetINISetting(iniFile, inProfile, "PDFResolution"))
        ButtonProps.PDFGreyscale = CBool(GetINISetting(iniFile, inProfile, "PDFGreyscale"))
        ButtonProps.PDFSaveIsMono = CBool(GetINISetting(iniFile, inProfile, "PDFSaveIsMono"))
        ButtonProps.PDFColor = CBool(GetINISetting(iniFile, inProfile, "PDFColor"))
        ButtonProps.AppendToExisting = CBool(GetINISetting(iniFile, inProfile, "AppendToExisting"))
        ButtonProps.SequenceFileName = CBool(GetINISetting(iniFile, inProfile, "SequenceFileName"))
        ButtonProps.PDFDisallowPrint = CBool(GetINISetting(iniFile, inProfile, "PDFDisallowPrint"))
        ButtonProps.PDFDisallowCutCopy = CBool(GetINISetting(iniFile, inProfile, "PDFDisallowCutCopy"))
        ButtonProps.PDFDisallowModify = CBool(GetINISetting(iniFile, inProfile, "PDFDisallowModify"))
        ButtonProps.PDFEncrypt = CBool(GetINISetting(iniFile, inProfile, "PDFEncrypt"))
        ButtonProps.PDFEncryptType = CInt(GetINISetting(iniFile, inProfile, "PDFEncryptType"))
        ButtonProps.PDFLinearize = CBool(GetINISetting(iniFile, inProfile, "PDFLinearize"))
        ButtonProps.PDFPassword = GetINISetting(iniFile, inProfile, "PDFPassword")
        ButtonProps.PDFUserPassword = GetINISetting(iniFile, inProfile, "UserPassword")
        ButtonProps.PDFBookMarkPages = CBool(GetINISetting(iniFile, inProfile, "PDFBookMarkPages"))
        ButtonProps.PDFBookMarkSplits = CBool(GetINISetting(iniFile, inProfile, "PDFBookMarkSplits"))

        ' Appending and sequence numbering are not allowed together. If both load as True,
        ' appending is kept and SequenceFileName is cleared.
        If ButtonProps.AppendToExisting And ButtonProps.SequenceFileName = True Then
            ButtonProps.AppendToExisting = True
            ButtonProps.SequenceFileName = False
        End If

        ' These two values are checked with IsNumeric first, so blank or non-numeric text leaves
        ' OutputRes and PDFMode untouched without relying on the error handler.
        iFile = GetINISetting(iniFile, inProfile, "Resolution")
        If IsNumeric(iFile) = True Then ButtonProps.OutputRes = CInt(iFile)
        iFile = GetINISetting(iniFile, inProfile, "ImportMode")
        If IsNumeric(iFile) = True Then ButtonProps.PDFMode = CInt(iFile)

        ' SpeckleSize was preset to 2 at the top, so a missing key keeps it at 2.
        ButtonProps.SpeckleSize = CLng(GetINISetting(iniFile, inProfile, "SpeckleSize"))
        ButtonProps.LineMaxGap = CShort(GetINISetting(iniFile, inProfile, "LineGap"))
        ButtonProps.LineMinLength = CShort(GetINISetting(iniFile, inProfile, "LineLength"))
        ButtonProps.LineMaxThickness = CShort(GetINISetting(iniFile, inProfile, "LineThickness"))
        ButtonProps.LineMaxInterception = CShort(GetINISetting(iniFile, inProfile, "LineInterception"))
        ButtonProps.RemoveNoise = CBool(GetINISetting(iniFile, inProfile, "RemoveNoise"))
        ButtonProps.RemoveBorder = CBool(GetINISetting(iniFile, inProfile, "RemoveBorder"))
        ButtonProps.AutoRotate = CBool(GetINISetting(iniFile, inProfile, "AutoRotate"))
        ButtonProps.AutoInvert = CBool(GetINISetting(iniFile, inProfile, "AutoInvert"))
        ButtonProps.RemoveBlankPages = CBool(GetINISetting(iniFile, inProfile, "RemoveBlankPages"))
        ButtonProps.RemovePunchHoles = CBool(GetINISetting(iniFile, inProfile, "RemovePunchHoles"))
        ButtonProps.RemoveLines = CBool(GetINISetting(iniFile, inProfile, "RemoveLines"))
        ButtonProps.RemoveHalfTones = CBool(GetINISetting(iniFile, inProfile, "RemoveHalfTones"))
        ButtonProps.SmoothCharacters = CBool(GetINISetting(iniFile, inProfile, "SmoothCharacters"))
        ButtonProps.StraightenPage = CBool(GetINISetting(iniFile, inProfile, "StraightenPage"))
        ButtonProps.AutoCrop = CBool(GetINISetting(iniFile, inProfile, "AutoCrop"))
        ButtonProps.BorderSize = CDbl(GetINISetting(iniFile, inProfile, "BorderSize"))
        ButtonProps.InvertText = CBool(GetINISetting(iniFile, inProfile, "InvertText"))
        ButtonProps.ThickThin = CShort(GetINISetting(iniFile, inProfile, "ThickThin"))
        ButtonProps.MultiPage = CShort(GetINISetting(iniFile, inProfile, "MultiPage"))
        ButtonProps.LineMode = CShort(GetINISetting(iniFile, inProfile, "LineMode"))
        ButtonProps.MorphDirection = CShort(GetINISetting(iniFile, inProfile, "Direction"))
        ButtonProps.LineCurvatureMode = CInt(GetINISetting(iniFile, inProfile, "LineCurvatureMode"))
        ' INI key lookup ignores letter case, so "UploadtoHTTP" finds the key that OASaveProfile
        ' writes as "UploadToHttp".
        ButtonProps.UploadToHttp = CBool(GetINISetting(iniFile, inProfile, "UploadtoHTTP"))
        ButtonProps.HttpSiteName = GetINISetting(iniFile, inProfile, "HttpSiteName")
        ButtonProps.HttpServer = GetINISetting(iniFile, inProfile, "HttpServer")
        ButtonProps.HttpServerUserName = GetINISetting(iniFile, inProfile, "HttpServerUserName")
        ButtonProps.HttpServerPassword = GetINISetting(iniFile, inProfile, "HttpServerPassword")
        ButtonProps.HttpSubFolder = GetINISetting(iniFile, inProfile, "HttpSubFolder")
        ButtonProps.FTPisSecure = CBool(GetINISetting(iniFile, inProfile, "FTPisSecure"))
        ButtonProps.FTPPort = CInt(GetINISetting(iniFile, inProfile, "FTPPort"))
        ButtonProps.HttpPassPhrase = GetINISetting(iniFile, inProfile, "FTPPassPhrase")
        ButtonProps.HttpPrivateKey = GetINISetting(iniFile, inProfile, "FTPPrivateKey")
        ButtonProps.FTPisSecure = CBool(GetINISetting(iniFile, inProfile, "FTPisSecure"))

        ' Every load sets OCRMode to this fixed value, whatever the profile holds.
        ButtonProps.OCRMode = "LanmeRix"
        ButtonProps.OCRFast = CBool(GetINISetting(iniFile, inProfile, "OCRFast"))
        ButtonProps.OCRThickenCharacters = CBool(GetINISetting(iniFile, inProfile, "OCRThicken"))
        ButtonProps.OCRRemoveGridLines = CBool(GetINISetting(iniFile, inProfile, "OCRGridLines"))
        ButtonProps.OCRRemoveSpaces = CBool(GetINISetting(iniFile, inProfile, "OCRRemoveSpaces"))
        ButtonProps.OCRRemGarbage = CBool(GetINISetting(iniFile, inProfile, "OCRRemoveGarbage"))
        ButtonProps.OCRRemUnderlines = CBool(GetINISetting(iniFile, inProfile, "OCRRemoveUnderlines"))

        ButtonProps.OCRDespeckle = CBool(GetINISetting(iniFile, inProfile, "OCRRemoveSpeckles"))
        ButtonProps.OCRisUpper = CBool(GetINISetting(iniFile, inProfile, "OCRisUpper"))
        ButtonProps.OCRisLower = CBool(GetINISetting(iniFile, inProfile, "OCRislower"))
        ButtonProps.OCRisNumeric = CBool(GetINISetting(iniFile, inProfile, "OCRisnumeric"))
        ButtonProps.OCRisOthers = CBool(GetINISetting(iniFile, inProfile, "OCRisOthers"))
        ButtonProps.OCRSpecialChars = GetINISetting(iniFile, inProfile, "OCRSpecialChars")
        ButtonProps.OCRSpecialNumericChars = GetINISetting(iniFile, inProfile, "OCRSpecialNumericChars")
        ButtonProps.PDFResolution = CInt(GetINISetting(iniFile, inProfile, "PDFResolution"))
        ButtonProps.OCRTIFtoTXT = CBool(GetINISetting(iniFile, inProfile, "OCRTIFtoTXT"))
        ButtonProps.OCRMinWidth = CInt(GetINISetting(iniFile, inProfile, "OCRMinWidth"))
        ButtonProps.OCRMinHeight = CInt(GetINISetting(iniFile, inProfile, "OCRMinHeight"))
        ButtonProps.OCRMaxWidth = CInt(GetINISetting(iniFile, inProfile, "OCRMaxWidth"))
        ButtonProps.OCRMaxHeight = CInt(GetINISetting(iniFile, inProfile, "OCRMaxHeight"))
        ButtonProps.OCRLocation = GetINISetting(iniFile, inProfile, "OCRLocation")
        ButtonProps.OCRThreaded = CBool(GetINISetting(iniFile, inProfile, "OCRThreaded"))
        'Barcodes
        dfBarcode.Type = CLng(GetINISetting(iniFile, inProfile, "BarcodeType"))
        dfBarcode.Code39ExpectStartStop = CBool(GetINISetting(iniFile, inProfile, "Code39ExpectStartStop"))
        dfBarcode.ISNumeric = CBool(GetINISetting(iniFile, inProfile, "BarcodeIsNumeric"))
        dfBarcode.ExtendedCode39 = CBool(GetINISetting(iniFile, inProfile, "ExtendedCode39"))
        dfBarcode.TwoDType = CLng(GetINISetting(iniFile, inProfile, "2DBarcodeType"))
        ButtonProps.BCRegex = GetINISetting(iniFile, inProfile, "Barcode.Regex")

        dfBarcode.LineJump = CInt(GetINISetting(iniFile, inProfile, "LineJump"))
        dfBarcode.SkewTolerance = CInt(GetINISetting(iniFile, inProfile, "SkewTolerance"))
        dfBarcode.NoiseReduction = CInt(GetINISetting(iniFile, inProfile, "NoiseReduction"))
        dfBarcode.UseOverSampling = CBool(GetINISetting(iniFile, inProfile, "UseOversampling"))
        dfBarcode.MedianFilter = CBool(GetINISetting(iniFile, inProfile, "MedianFilter"))
        dfBarcode.SavetoCSV = CBool(GetINISetting(iniFile, inProfile, "SavetoCSV"))
        dfBarcode.CSVDelimiter = GetINISetting(iniFile, inProfile, "CSVDelimiter")
        dfBarcode.UseChecksum = CBool(GetINISetting(iniFile, inProfile, "UseChecksum"))
        dfBarcode.AddFolder = CBool(GetINISetting(iniFile, inProfile, "AddFolder"))
        dfBarcode.FolderString = GetINISetting(iniFile, inProfile, "FolderString")
        dfBarcode.FindMultiple = CBool(GetINISetting(iniFile, inProfile, "MultipleBarcodes"))
        dfBarcode.CoverPage = CBool(GetINISetting(iniFile, inProfile, "DuplicateCoverPage"))
        dfBarcode.CoverPageBarcodeCount = CInt(GetINISetting(iniFile, inProfile, "ExpectedBarcodes"))
        dfBarcode.SearchOrder = CInt(GetINISetting(iniFile, inProfile, "BarcodeSearchOrder"))
        ButtonProps.RemoveSeparationSheet = CBool(GetINISetting(iniFile, inProfile, "RemoveSeparationSheets"))
        ButtonProps.Rotation = CShort(GetINISetting(iniFile, inProfile, "Rotation"))
        ButtonProps.OnlySplitBCContains = CBool(GetINISetting(iniFile, inProfile, "OnlySplitBCContains"))
        ButtonProps.BCContainsText = GetINISetting(iniFile, inProfile, "BCContainsText")
        ' "RegexHeaderSize" and "RegexsaveHeaderpages" differ only in letter case from the keys
        ' OASaveProfile writes, and the INI lookup ignores case.
        ButtonProps.HeaderSize = CInt(GetINISetting(iniFile, inProfile, "RegexHeaderSize"))

        ButtonProps.SaveHeaderPages = CBool(GetINISetting(iniFile, inProfile, "RegexsaveHeaderpages"))

        ButtonProps.RegexSplitRule = GetINISetting(iniFile, inProfile, "RegexSplitScript")

        ' The value is compared with "true" in any letter case. The CStr style OASaveProfile uses
        ' for this key writes "True", which matches.
        If LCase(GetINISetting(iniFile, inProfile, "RegexSplit")) = "true" Then ButtonProps.SplitWithRegex = True Else ButtonProps.SplitWithRegex = False
        ButtonProps.RegexRemoveRule = GetINISetting(iniFile, inProfile, "RegexRemoveRule")
        ButtonProps.RegexPageSplit = GetINISetting(iniFile, inProfile, "RegexPageSplit")
        ButtonProps.RegexField1 = GetINISetting(iniFile, inProfile, "RegexField1")
        ButtonProps.RegexField1Remove = GetINISetting(iniFile, inProfile, "RegexField1Remove")


        ButtonProps.RegexField2 = GetINISetting(iniFile, inProfile, "RegexField2")
        ButtonProps.RegexField2Remove = GetINISetting(iniFile, inProfile, "RegexField2Remove")
        ButtonProps.RegexField3 = GetINISetting(iniFile, inProfile, "RegexField3")
        ButtonProps.RegexField3Remove = GetINISetting(iniFile, inProfile, "RegexField3Remove")
        ButtonProps.RegexField4 = GetINISetting(iniFile, inProfile, "RegexField4")
        ButtonProps.RegexField4Remove = GetINISetting(iniFile, inProfile, "RegexField4Remove")
        ButtonProps.RegexField5 = GetINISetting(iniFile, inProfile, "RegexField5")
        ButtonProps.RegexField5Remove = GetINISetting(iniFile, inProfile, "RegexField5Remove")

        ButtonProps.RegexField1RemSp = CBool(GetINISetting(iniFile, inProfile, "RegexField1RemSP"))
        ButtonProps.RegexField2RemSp = CBool(GetINISetting(iniFile, inProfile, "RegexField2RemSP"))
        ButtonProps.RegexField3RemSp = CBool(GetINISetting(iniFile, inProfile, "RegexField3RemSP"))
        ButtonProps.RegexField4RemSp = CBool(GetINISetting(iniFile, inProfile, "RegexField4RemSP"))
        ButtonProps.RegexField5RemSp = CBool(GetINISetting(iniFile, inProfile, "RegexField5RemSP"))
        ButtonProps.RegexField1Title = GetINISetting(iniFile, inProfile, "RegexField1Title")
        ButtonProps.RegexField2Title = GetINISetting(iniFile, inProfile, "RegexField2Title")
        ButtonProps.RegexField3Title = GetINISetting(iniFile, inProfile, "RegexField3Title")
        ButtonProps.RegexField4Title = GetINISetting(iniFile, inProfile, "RegexField4Title")
        ButtonProps.RegexField5Title = GetINISetting(iniFile, inProfile, "RegexField5Title")
        ' Blank regex titles default to Field1 through Field5, so every field has a non-empty
        ' caption after loading.
        If ButtonProps.RegexField1Title = "" Then ButtonProps.RegexField1Title = "Field1"
        If ButtonProps.RegexField2Title = "" Then ButtonProps.RegexField2Title = "Field2"
        If ButtonProps.RegexField3Title = "" Then ButtonProps.RegexField3Title = "Field3"
        If ButtonProps.RegexField4Title = "" Then ButtonProps.RegexField4Title = "Field4"
        If ButtonProps.RegexField5Title = "" Then ButtonProps.RegexField5Title = "Field5"
        If LCase(GetINISetting(iniFile, inProfile, "BCSplitOnCommon")) = "true" Then ButtonProps.SplitOnCommon = True Else ButtonProps.SplitOnCommon = False
        ButtonProps.RegexIgnoreCase = CBool(GetINISetting(iniFile, inProfile, "RegexIgnoreCase"))
        ButtonProps.RegexIgnoreWhiteSpace = CBool(GetINISetting(iniFile, inProfile, "RegexIgnoreWhite"))
        ButtonProps.RegexMultiline = CBool(GetINISetting(iniFile, inProfile, "RegexMultiLine"))
        Exit Sub
whoa:
        Err.Clear()
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets ButtonProps and dfBarcode to default values and rereads the mail settings from the
    ''' General section. Like OALoadSettings, it runs under On Error Resume Next: an assignment that
    ''' cannot convert its value is skipped and the earlier value stays. The resolutions default to
    ''' 200 and the barcode length limits to 1 and 255, the same values used as fallbacks when
    ''' loading.
    ''' </summary>
    Public Sub ClearSettings()
        On Error Resume Next
        dfBarcode.UseOverSampling = False
        dfBarcode.MedianFilter = False
        dfBarcode.LineJump = 1
        dfBarcode.SkewTolerance = 1
        dfBarcode.NoiseReduction = 0
        ButtonProps.SpeckleSize = 2

        IREmail.SMTPServer = GetINISetting(iniFile, "General", "SMTPMailServer")
        IREmail.From = GetINISetting(iniFile, "General", "MailFrom")
        IREmail.Login = GetINISetting(iniFile, "General", "MailLogon")
        IREmail.Password = GetINISetting(iniFile, "General", "MailPassword")
        IREmail.SupportEmail = GetINISetting(iniFile, "General", "SupportEmail")

        ButtonProps.PagesPer = ""
        ButtonProps.BlankPageSize = 0
        ButtonProps.SourceFolder = ""
        ButtonProps.DestinationPath = ""
        ButtonProps.RemovePDFPages = False
        ButtonProps.AdvThreshold = 0
        ButtonProps.AdvSensitivity = 0
        ButtonProps.Threshold = False
        ButtonProps.FormClarify = False
        ButtonProps.DitherOutput = False
        ButtonProps.SplitMode = 0

        dfBarcode.FileRename = False
        dfBarcode.FileRenameString = ""
        dfBarcode.MinLength = 1
        dfBarcode.MaxLength = 255

        ButtonProps.UseSourceFolder = False
        ButtonProps.SavetoPDF = False
        ButtonProps.SavetoCSF = False
        ButtonProps.OCRtoPDF = False
        ButtonProps.PDFResolution = 200
        ButtonProps.PDFGreyscale = False
        ButtonProps.PDFSaveIsMono = False
        ButtonProps.PDFColor = False
        ButtonProps.AppendToExisting = False
        ButtonProps.SequenceFileName = False
        ButtonProps.PDFDisallowPrint = False
        ButtonProps.PDFDisallowCutCopy = False
        ButtonProps.PDFDisallowModify = False
        ButtonProps.PDFEncrypt = False
        ButtonProps.PDFEncryptType = ""
        ButtonProps.PDFLinearize = False
        ButtonProps.PDFPassword = ""
        ButtonProps.PDFUserPassword = ""
        ButtonProps.Redaction = False
        ButtonProps.RedactRegion = ""
        ButtonProps.RedactionScript = ""
        ' The redaction folder is App_Path followed directly by "redactionscripts". No path
        ' separator is inserted between the two.
        ButtonProps.RedactionPath = ModuleComm.App_Path & "redactionscripts"
        ButtonProps.SaveRedactiontoTIF = False


        If ButtonProps.AppendToExisting And ButtonProps.SequenceFileName = True Then
            ButtonProps.AppendToExisting = True
            ButtonProps.SequenceFileName = False
        End If


        ButtonProps.OutputRes = 200
        ButtonProps.PDFMode = 0
        ButtonProps.SpeckleSize = 2
        ButtonProps.LineMaxGap = 5
        ButtonProps.LineMinLength = 20
        ButtonProps.LineMaxThickness = 0
        ButtonProps.RemoveNoise = False
        ButtonProps.RemoveBorder = False
        ButtonProps.AutoRotate = False
        ButtonProps.AutoInvert = False
        ButtonProps.RemoveBlankPages = False
        ButtonProps.RemovePunchHoles = False
        ButtonProps.RemoveLines = False
        ButtonProps.RemoveHalfTones = False
        ButtonProps.SmoothCharacters = False
        ButtonProps.StraightenPage = False
        ButtonProps.AutoCrop = False
        ButtonProps.BorderSize = 0
        ButtonProps.InvertText = False
        ButtonProps.ThickThin = 0
        ButtonProps.MultiPage = 0
        ButtonProps.LineMode = 0
        ButtonProps.MorphDirection = 0
        ButtonProps.LineCurvatureMode = 0
        '========================
        ButtonProps.OCRMode = "tesseract"

        ButtonProps.OCRFast = False
        ButtonProps.OCRThickenCharacters = False
        ButtonProps.OCRRemoveGridLines = False
        ButtonProps.OCRRemoveSpaces = False
        ButtonProps.OCRDespeckle = False
        ButtonProps.OCRisUpper = False
        ButtonProps.OCRisLower = False
        ButtonProps.OCRisNumeric = False
        ButtonProps.OCRisOthers = False
        ButtonProps.OCRSpecialChars = ""
        ButtonProps.OCRSpecialNumericChars = "-./"
        ButtonProps.PDFResolution = 200
        dfBarcode.Type = 7
        dfBarcode.Code39ExpectStartStop = False
        dfBarcode.ISNumeric = False
        dfBarcode.ExtendedCode39 = False
        dfBarcode.TwoDType = 0
        dfBarcode.Confidence = 50
        dfBarcode.LineJump = 1
        dfBarcode.SkewTolerance = 1
        dfBarcode.NoiseReduction = 1
        dfBarcode.UseOverSampling = False
        dfBarcode.MedianFilter = False
        dfBarcode.SavetoCSV = False
        dfBarcode.CSVDelimiter = ""
        dfBarcode.UseChecksum = False
        dfBarcode.AddFolder = False
        dfBarcode.FolderString = ""
        dfBarcode.FindMultiple = False
        dfBarcode.SearchOrder = 0
        ButtonProps.RemoveSeparationSheet = False
        ButtonProps.Rotation = 0
        ButtonProps.OnlySplitBCContains = False
        ButtonProps.BCContainsText = ""
        ButtonProps.HeaderSize = ""
        ButtonProps.SaveHeaderPages = False
        ButtonProps.RegexSplitRule = ""
        ButtonProps.SplitWithRegex = False
        ButtonProps.RegexRemoveRule = ""
        ButtonProps.RegexField1 = ""
        ButtonProps.RegexField1Remove = ""
        ButtonProps.RegexField2 = ""
        ButtonProps.RegexField2Remove = ""
        ButtonProps.RegexField3 = ""
        ButtonProps.RegexField3Remove = ""
        ButtonProps.RegexField4 = ""
        ButtonProps.RegexField4Remove = ""
        ButtonProps.RegexField5 = ""
        ButtonProps.RegexField5Remove = ""
        ButtonProps.RegexField1RemSp = False
        ButtonProps.RegexField2RemSp = False
        ButtonProps.RegexField3RemSp = False
        ButtonProps.RegexField4RemSp = False
        ButtonProps.RegexField5RemSp = False
        ButtonProps.RegexField1Title = ""
        ButtonProps.RegexField2Title = ""
        ButtonProps.RegexField3Title = ""
        ButtonProps.RegexField4Title = ""
        ButtonProps.RegexField5Title = ""
        ' The titles are cleared and then immediately set to Field1 through Field5. They end up
        ' with the same captions OALoadSettings gives to blank titles.
        If ButtonProps.RegexField1Title = "" Then ButtonProps.RegexField1Title = "Field1"
        If ButtonProps.RegexField2Title = "" Then ButtonProps.RegexField2Title = "Field2"
        If ButtonProps.RegexField3Title = "" Then ButtonProps.RegexField3Title = "Field3"
        If ButtonProps.RegexField4Title = "" Then ButtonProps.RegexField4Title = "Field4"
        If ButtonProps.RegexField5Title = "" Then ButtonProps.RegexField5Title = "Field5"
        ButtonProps.SplitOnCommon = False
        ButtonProps.RegexIgnoreCase = False
        ButtonProps.RegexIgnoreWhiteSpace = False
        ButtonProps.RegexMultiline = False
        Exit Sub
whoa:
        Err.Clear()
        Resume Next
    End Sub
    ''' <summary>
    ''' Applies short task codes to ButtonProps and dfBarcode. Each code group is searched with
    ''' InStr for substrings, so order and separators do not matter: "rn|rb|" and "rbrn" both turn
    ''' on noise and border removal. An empty group leaves its related settings as they were, except
    ''' the split mode, which is always reset. Returns False only when an exception is raised, and
    ''' True otherwise.
    ''' </summary>
    Public Function SetJobTasks(ByVal inClean As String, ByVal inSplitting As String, ByVal inConvert As String, ByVal inDRM As String, ByVal inRedact As String, ByVal outFormat As String, ByVal outnamemask As String) As Boolean
        Try
            Dim nPos As Integer
            Dim nLastPos As Integer
            dfBarcode.AddFolder = False
            ButtonProps.UseBaseName = True
            ' A blank mask falls back to "%time". GetFileName matches tokens case-insensitively,
            ' so "%time" is replaced as %Time with the time stamp.
            If outnamemask <> "" Then
                ButtonProps.NameMask = outnamemask
                dfBarcode.FileRenameString = outnamemask
                ButtonProps.UseBaseName = True
            Else
                ButtonProps.NameMask = "%time"
                dfBarcode.FileRenameString = "%time"
            End If


            '**************************************************
            'Clean Task
            '**************************************************

            If inClean <> "" Then
                ' Only the codes rn, rb and it are read from this group. SpeckleSize is reset to 2
                ' whenever any clean code is given.
                If InStr(inClean, "rn") > 0 Then ButtonProps.RemoveNoise = True Else ButtonProps.RemoveNoise = False
                If InStr(inClean, "rb") > 0 Then ButtonProps.RemoveBorder = True Else ButtonProps.RemoveBorder = False
                If InStr(inClean, "it") > 0 Then ButtonProps.AutoInvert = True Else ButtonProps.AutoInvert = False
                ButtonProps.SpeckleSize = 2
            End If


            '**************************************************
            'Convert Task
            '**************************************************
            Select Case outFormat
                ' These cases match exactly and are case-sensitive. Any other format, including
                ' "jpg" or "dwf" from SetEmailTasks, matches no case and leaves the export flags
                ' unchanged. "tif" clears the PDF and CSF flags but leaves SavetoPDFA as it was.
                Case "tif"
                    ButtonProps.SavetoPDF = False
                    ButtonProps.SavetoCSF = False
                Case "pdf"
                    ButtonProps.SavetoPDF = True
                    ButtonProps.SavetoCSF = False
                    ButtonProps.SavetoPDFA = False
                Case "pdfa"
                    ButtonProps.SavetoPDF = True
                    ButtonProps.SavetoPDFA = True
                    ButtonProps.SavetoCSF = False
                Case "csf"
                    ButtonProps.SavetoPDF = False
                    ButtonProps.SavetoPDFA = False
                    ButtonProps.SavetoCSF = True
            End Select
            If inConvert <> "" Then
                ' InStr returns a position, and any nonzero position counts as True, so "thumbs|"
                ' from SetEmailTasks turns thumbnails on. A group that is purely numeric, such as
                ' "300", is used as the PDF resolution instead.
                If InStr(inConvert, "thumb") Then ButtonProps.CreateThumb = True Else ButtonProps.CreateThumb = False
                If IsNumeric(inConvert) Then ButtonProps.PDFResolution = CInt(inConvert)
            End If

            '**************************************************
            'DRM Task
            '**************************************************
            If inDRM <> "" Then
                ' In this group, "dp" disallows printing, "dc" disallows cut and copy, and "en"
                ' turns on encryption. The "pw" test below sets PDFEncrypt last, so without "pw"
                ' encryption ends up off even when "en" is present.
                If InStr(inDRM, "dp") > 0 Then ButtonProps.PDFDisallowPrint = True Else ButtonProps.PDFDisallowPrint = False
                If InStr(inDRM, "dc") > 0 Then ButtonProps.PDFDisallowCutCopy = True Else ButtonProps.PDFDisallowCutCopy = False
                If InStr(inDRM, "en") > 0 Then ButtonProps.PDFEncrypt = True Else ButtonProps.PDFEncrypt = False
                If InStr(inDRM, "pw") > 0 Then
                    ButtonProps.PDFEncrypt = True
                    ' Worked example: "dp|pw=abc|" has its trailing bar stripped to "dp|pw=abc"
                    ' (length 9). The "=" is at position 6, so Right takes 9 - 6 = 3 characters
                    ' and the password is "abc". Everything after the first "=" becomes the
                    ' password, so the pw entry has to come last in the group.
                    nPos = (InStr(inDRM, "="))
                    If Right(inDRM, 1) = "|" Then inDRM = Left(inDRM, Len(inDRM) - 1)
                    ButtonProps.PDFPassword = RTrim(Right(inDRM, Len(inDRM) - nPos))
                Else
                    ButtonProps.PDFEncrypt = False
                End If
            End If
            '**************************************************
            'Splitting Task
            '**************************************************
            ButtonProps.SplitMode = 0
            ' The split mode was cleared just before this test, so a job without splitting codes
            ' never inherits a barcode split from an earlier job. The code "sb" selects mode 3.
            If inSplitting <> "" Then
                ' The "ae" appending flag and the "sf" sequence-numbering flag are set
                ' independently here. Unlike in OALoadSettings, both can end up True.
                If InStr(inSplitting, "ae") > 0 Then ButtonProps.AppendToExisting = True Else ButtonProps.AppendToExisting = False
                If InStr(inSplitting, "sb") > 0 Then ButtonProps.SplitMode = 3 Else ButtonProps.SplitMode = 0
                If InStr(inSplitting, "sf") > 0 Then ButtonProps.SequenceFileName = True Else ButtonProps.SequenceFileName = False
                If InStr(inSplitting, "rs") > 0 Then ButtonProps.RemoveSeparationSheet = True Else ButtonProps.RemoveSeparationSheet = False
                If InStr(inSplitting, "re") > 0 Then
                    'Enable Rename Mode (Deprecate filerename from Barcode ini)
                    dfBarcode.FileRename = True
                    ' As with the password, the rename mask is everything after the first "=", so
                    ' "sb|re=%bar1" yields "%bar1". Unlike the DRM group, a trailing bar is not
                    ' removed here and would become part of the mask.
                    nPos = (InStr(inSplitting, "="))
                    dfBarcode.FileRenameString = Right(inSplitting, Len(inSplitting) - nPos)
                Else
                    dfBarcode.FileRename = False
                End If
            End If
            '**************************************************
            'Redaction Task
            '**************************************************
            If inRedact <> "" Then
                ' Any non-empty redaction group turns redaction on and is stored whole as the
                ' script value, for example "ssn|phone|".
                ButtonProps.Redaction = True
                ButtonProps.RedactionScript = inRedact
            Else
                ButtonProps.Redaction = False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns a free-text instruction message into the code strings SetJobTasks understands and
    ''' stores them in the email* module fields. The text is normalised step by step with Replace,
    ''' and several later searches depend on words rewritten earlier, so the order of the Replace
    ''' calls matters. Any exception is swallowed. Because the email* fields are assigned only at
    ''' the end, none of them change when parsing fails.
    ''' </summary>
    Public Sub SetEmailTasks(ByVal inBody As String, ByVal jobID As String)
        Dim outClean As String = ""
        Dim outConvert As String = ""
        Dim outFormat As String = ""
        Dim outSplitPage As String = ""
        Dim outRedact As String = ""
        Dim outOutName As String = ""
        Dim outDRM As String = ""
        Dim outStamp As String = ""

        Try
            ' Lower-casing first makes every later search case-insensitive. The appended bar gives
            ' each value extracted below a closing "|" to stop at. Line breaks, commas and
            ' semicolons all become "|" and spaces are removed, so "Encrypt with 'Pass'" becomes
            ' "encryptwith'pass'|".
            inBody = inBody.ToLower
            Dim myDate As String
            outClean = ""
            inBody = inBody & "|"
            inBody = Replace(inBody, vbCrLf, "|")
            inBody = Replace(inBody, ",", "|")
            inBody = Replace(inBody, ";", "|")
            inBody = Replace(inBody, " ", "")
            If inBody <> "" Then
                ' The different phrasings all collapse to "encrypt", so a single search finds
                ' them. Replacing "encrypted" first means "encrypted with" becomes "encryptwith"
                ' and then "encrypt". After this, only the password text follows the keyword.
                inBody = Replace(inBody, "encrypted", "encrypt")
                inBody = Replace(inBody, "encryptas", "encrypt")
                inBody = Replace(inBody, "encryptwith", "encrypt")
                inBody = Replace(inBody, "passwordprotectwith", "encrypt")
                inBody = Replace(inBody, "passwordprotectusing", "encrypt")
                inBody = Replace(inBody, "encryptusing", "encrypt")
                inBody = Replace(inBody, "addpassword", "encrypt")
                inBody = Replace(inBody, "securewithpassword", "encrypt")
                inBody = Replace(inBody, "securewith", "encrypt")
                Dim mypassword As String
                Dim loc As Integer
                Dim locp As Integer
                mypassword = ""
                outDRM = ""
                If InStr(inBody, "disableprint") > 0 Then outDRM = outDRM & "dp|"
                If InStr(inBody, "disablecopy") > 0 Then outDRM = outDRM & "dc|"
                If InStr(inBody, "encrypt") > 0 Then outDRM = outDRM & "pw="
                ' Worked example: in "encrypt'secret'|", "encrypt" is at position 1 and the bar at
                ' 16. Mid takes 16 - 1 - 7 = 8 characters from position 8, giving "'secret'", and
                ' removing the quotes leaves "secret". The password keeps the lower case applied
                ' above. outDRM becomes "pw=secret", after any dp| or dc| codes added earlier.
                If InStr(inBody, "encrypt") > 0 Then
                    loc = InStr(inBody, "encrypt")
                    If loc > 0 Then
                        locp = InStr(loc, inBody, "|")
                        If locp > loc Then
                            mypassword = RTrim(Mid(inBody, loc + 7, locp - loc - 7))
                            mypassword = Replace(mypassword, "'", "")
                            outDRM = outDRM & mypassword
                            ButtonProps.PDFPassword = mypassword
                            ButtonProps.PDFEncrypt = True
                        Else
                            ButtonProps.PDFPassword = ""
                        End If
                    End If
                End If


                ' The stamp text is copied from seven characters past the start of "stamp" up to
                ' the next bar, with quotes removed. It is appended after "stamp=" in outStamp,
                ' which ends up in emailConvert.
                If InStr(inBody, "stamp") > 0 Then
                    outStamp = outStamp & "stamp="
                    mypassword = ""

                    loc = InStr(inBody, "stamp")
                    If loc > 0 Then
                        locp = InStr(loc, inBody, "|")
                        If locp > loc Then
                            mypassword = RTrim(Mid(inBody, loc + 7, locp - loc - 7))
                            mypassword = Replace(mypassword, "'", "")
                            outStamp = outStamp & mypassword
                        End If
                    End If
                End If

                ' From here the text is rewritten for naming: every "2" becomes "to", "renameto"
                ' becomes "renameas", and barcode words become the %bar1, %bar2 or %bar3 tokens
                ' that GetFileName later fills.
                inBody = Replace(inBody, "2", "to")
                inBody = Replace(inBody, "renameto", "renameas")
                inBody = Replace(inBody, "3rdbarcode", "%bar3")
                inBody = Replace(inBody, "2ndbarcode", "%bar2")
                inBody = Replace(inBody, "1stbarcode", "%bar1")
                inBody = Replace(inBody, "secondbarcode", "%bar2")
                inBody = Replace(inBody, "firstbarcode", "%bar1")
                inBody = Replace(inBody, "thirdbarcode", "%bar3")
                inBody = Replace(inBody, "barcode", "%bar1")
                ' "nameas" also matches inside "renameas". Example: "rename as first barcode"
                ' becomes "renameas%bar1|", with "nameas" at position 3 and the bar at 14. Mid
                ' then takes 14 - 3 - 6 = 5 characters from position 9, giving "%bar1", which is
                ' passed through ToFileNamePart. myDate holds the bar position as text and is
                ' converted back with CDbl.
                loc = InStr(inBody, "nameas")
                If loc > 0 Then
                    myDate = CStr(InStr(loc, inBody, "|"))
                    If CDbl(myDate) > 0 Then
                        outOutName = ToFileNamePart(Mid(inBody, loc + 6, CDbl(myDate) - loc - 6))
                    Else
                        outOutName = "%bar1"
                    End If


                End If

                ' Filler words are removed so the task searches find their phrases. For example,
                ' "remove noise from this file" reduces to "removenoisefrom|", which still
                ' contains "removenoise".
                inBody = Replace(inBody, "this", "")
                inBody = Replace(inBody, "my", "")
                inBody = Replace(inBody, "attached", "")
                inBody = Replace(inBody, "file", "")
                inBody = Replace(inBody, "doc", "")
                inBody = Replace(inBody, "document", "")
                inBody = Replace(inBody, "picture", "")

                'CLEANING TASKS
                If InStr(inBody, "removenoise") > 0 Then outClean = outClean & "rn|"
                ' The cleaning searches run before "remove" is rewritten to "redact" further down.
                ' If they ran after it, "removenoise" and "removeborder" would no longer be found.
                If InStr(inBody, "deskew") > 0 Then outClean = outClean & "ds|"
                If InStr(inBody, "removeborder") > 0 Then outClean = outClean & "rb|"
                If InStr(inBody, "inverttext") > 0 Then outClean = outClean & "it|"


                ' Verb synonyms become "save", and "saveas" becomes "saveto". As a result, "export
                ' as pdf" and "convert to pdf" both end up as "savetopdf".
                inBody = Replace(inBody, "publish", "save")
                inBody = Replace(inBody, "export", "save")
                inBody = Replace(inBody, "write", "save")
                inBody = Replace(inBody, "convert", "save")
                inBody = Replace(inBody, "saveas", "saveto")


                ' PDF is the default. "savetopdfa" is tested before "savetopdf" because the second
                ' is a prefix of the first. The tif, dwf and jpg tests that follow override in
                ' that order, so the last one found wins.
                outFormat = "pdf"
                If InStr(inBody, "savetopdfa") > 0 Then
                    outFormat = "pdfa"
                ElseIf InStr(inBody, "savetopdf") > 0 Then
                    outFormat = "pdf"
                End If
                If InStr(inBody, "savetotif") > 0 Then outFormat = "tif"
                If InStr(inBody, "savetodwf") > 0 Then outFormat = "dwf"
                If InStr(inBody, "savetojpg") > 0 Then outFormat = "jpg"


                ' "thumbs|" is later matched by the "thumb" search in SetJobTasks.
                outConvert = ""
                'CONVERSION TASKS
                If InStr(inBody, "createthumbs") > 0 Then outConvert = outConvert & "thumbs|"

                ' Split codes accumulate, so one message can ask for several. "sb|" may be added
                ' twice, which SetJobTasks treats the same as once.
                outSplitPage = ""
                'MERGING/SPLITTING TASKS
                If InStr(inBody, "splitatbarcodes") > 0 Then outSplitPage = outSplitPage & "sb|"
                If InStr(inBody, "removesep") > 0 Then outSplitPage = outSplitPage & "rs|"
                If InStr(inBody, "barcodesplit") > 0 Then outSplitPage = outSplitPage & "sb|"
                If InStr(inBody, "appendexisting") > 0 Then outSplitPage = outSplitPage & "ae|"
                If InStr(inBody, "sequencefile") > 0 Then outSplitPage = outSplitPage & "sf|"

                outRedact = ""
                'REDACTION TASKS

                inBody = Replace(inBody, "remove", "redact")
                ' Removal verbs collapse to "redact", so the searches below match phrases such as
                ' "blackout ssn" or "erase phone". "social security" becomes "ssn". The credit
                ' card search needs no "redact" prefix.
                inBody = Replace(inBody, "whiteout", "redact")
                inBody = Replace(inBody, "blackout", "redact")
                inBody = Replace(inBody, "erase", "redact")
                inBody = Replace(inBody, "socialsecurity", "ssn")
                If InStr(inBody, "redactssn") > 0 Then outRedact = outRedact & "ssn|"
                If InStr(inBody, "redactphone") > 0 Then outRedact = outRedact & "phone|"
                If InStr(inBody, "redactaddress") > 0 Then outRedact = outRedact & "address|"
                If InStr(inBody, "creditcard") > 0 Then outRedact = outRedact & "creditcards|"
                If InStr(inBody, "redactemail") > 0 Then outRedact = outRedact & "email|"
                If InStr(inBody, "redactprice") > 0 Then outRedact = outRedact & "prices|"
                If InStr(inBody, "redactaccount") > 0 Then outRedact = outRedact & "account|"
                If InStr(inBody, "redactage") > 0 Then outRedact = outRedact & "age|"
                If InStr(inBody, "redactage") > 0 Then outRedact = outRedact & "age|"

            End If
            ' All outputs are assigned together at the end. emailConvert joins the convert codes
            ' and the stamp part with a bar, giving "thumbs||stamp=..." when both are present.
            emailClean = outClean
            emailDRM = outDRM
            emailFormat = outFormat
            emailSplit = outSplitPage
            emailRedact = outRedact
            emailConvert = outConvert & "|" & outStamp
            emailOutName = outOutName
        Catch ex As Exception

        End Try

    End Sub
    Public strpubSelectedProfile As String
    Public strHttpUploadServerReply As String
    ''' <summary>
    ''' Maps the profile's OCRLanguage name to the flags in the OCRLanguage structure. Every flag is
    ''' cleared first, but ENG is set True before the Select and nothing clears it, so English stays
    ''' on alongside whichever language matches. Matching uses LCase, so letter case does not
    ''' matter, but the name must otherwise be exact. Only the spellings in the cases below are
    ''' recognised, and an unknown or blank name leaves only English on.
    ''' </summary>
    Private Sub SetOCRLanguage()
        Dim inLanguage As String
        inLanguage = ButtonProps.OCRLanguage

        OCRLanguage.GER = False
        OCRLanguage.ESP = False
        OCRLanguage.NOR = False
        OCRLanguage.RUS = False
        OCRLanguage.CZH = False
        OCRLanguage.DUT = False
        OCRLanguage.FRE = False
        OCRLanguage.CAT = False
        OCRLanguage.BEL = False
        OCRLanguage.ENG = True
        Select Case LCase(inLanguage)
            Case "english"
                OCRLanguage.ENG = True
            Case "german"
                OCRLanguage.GER = True
            Case "spanish"
                OCRLanguage.ESP = True
            Case "norde"
                OCRLanguage.NOR = True
            Case "russian"
                OCRLanguage.RUS = True
            Case "czech"
                OCRLanguage.CZH = True
            Case "dutch"
                OCRLanguage.DUT = True
            Case "french"
                OCRLanguage.FRE = True
            Case "catalon"
                OCRLanguage.CAT = True
            Case "belgium"
                OCRLanguage.BEL = True
            Case Else
                OCRLanguage.ENG = True
        End Select
    End Sub
    ''' <summary>
    ''' Holds one flag per OCR language; SetOCRLanguage sets them from ButtonProps.OCRLanguage.
    ''' </summary>
    Public Structure OCRLanguages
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
    ''' Expands a naming template, replacing tokens with the date, time, page, original name, up to
    ''' five regex captures and barcodes 1 to 10. All token matching ignores letter case. Example:
    ''' template "%bar1_%Page" with barcode "INV7" and mvarCurrentPage 0 gives "INV7_1". Returns ""
    ''' on any runtime error.
    ''' </summary>
    Public Function GetFileName(ByVal inRenameString As String, ByVal inBarcode As String, ByVal inDelimiter As String, ByVal originalFileName As String, ByVal INRegex As String) As String
        Dim outFileName As String
        Dim DateStr As String
        Dim TimeStr As String
        Dim YearStr As String
        Dim MonthStr As String
        Dim DayStr As String
        Dim myDate As Date
        Dim bCnt As Integer
        Dim barcodes(15) As String
        Dim sArray() As String
        Dim regexArr() As String

        outFileName = inRenameString
        On Error GoTo err1
        myDate = Now
        ' Month and day are padded to two digits. With no DateFormat, month 3 and day 5 give
        ' "0305" followed by the four-digit year. A DateFormat from the profile is used with
        ' Format instead.
        If Month(myDate) < 10 Then
            MonthStr = "0" & CStr(Month(myDate))
        Else
            MonthStr = CStr(Month(myDate))
        End If
        YearStr = CStr(Year(myDate))
        If DateAndTime.Day(myDate) < 10 Then
            DayStr = "0" & CStr(DateAndTime.Day(myDate))
        Else
            DayStr = CStr(DateAndTime.Day(myDate))
        End If
        DateStr = MonthStr & DayStr & Year(myDate)
        If ButtonProps.DateFormat = "" Then
            DateStr = MonthStr & DayStr & CStr(Year(myDate))
        Else
            DateStr = Format(myDate, ButtonProps.DateFormat)
        End If
        ' The pattern "HHmmssfff" gives 24-hour time to the millisecond: 14:07:09.123 becomes
        ' "140709123". This keeps names made within the same second apart.
        TimeStr = Format(Now, "HHmmssfff")

        ' Both the bracket and the percent spellings are accepted. CompareMethod.Text makes
        ' "%basename" and "%BaseName" equivalent. Page numbers are shown one-based.
        outFileName = Replace(outFileName, "[BaseName]", originalFileName, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Filename", originalFileName, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "[Date]", DateStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "[Time]", TimeStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "[Page]", CStr(mvarCurrentPage + 1), , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%BaseName", originalFileName, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Date", DateStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Year", YearStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Month", MonthStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Time", TimeStr, , , CompareMethod.Text)
        outFileName = Replace(outFileName, "%Page", CStr(mvarCurrentPage + 1), , , CompareMethod.Text)

        ' INRegex holds captures joined by "|". The nested checks fill %regex1 to %regex5 only for
        ' the pieces that exist. For example, "A|B" fills two tokens and leaves %regex3 and later
        ' in the name as written.
        If INRegex <> "" Then
            regexArr = INRegex.Split("|"c)
            If UBound(regexArr) >= 0 Then
                outFileName = Replace(outFileName, "%regex1", ToFileNamePart(regexArr(0)), , , CompareMethod.Text)
                If UBound(regexArr) >= 1 Then
                    outFileName = Replace(outFileName, "%regex2", ToFileNamePart(regexArr(1)), , , CompareMethod.Text)
                    If UBound(regexArr) >= 2 Then
                        outFileName = Replace(outFileName, "%regex3", ToFileNamePart(regexArr(2)), , , CompareMethod.Text)
                        If UBound(regexArr) >= 3 Then
                            outFileName = Replace(outFileName, "%regex4", ToFileNamePart(regexArr(3)), , , CompareMethod.Text)
                            If UBound(regexArr) >= 4 Then
                                outFileName = Replace(outFileName, "%regex5", ToFileNamePart(regexArr(4)), , , CompareMethod.Text)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The barcodes array is cleared first, so tokens for barcodes that are not present become
        ' empty text.
        If inBarcode <> "" Then
            For bCnt = 0 To UBound(barcodes)
                barcodes(bCnt) = ""

            Next
            If Trim(inBarcode) <> "" Then
                If inDelimiter <> "" Then inBarcode = Replace(inBarcode, Trim(inDelimiter), "|", , , CompareMethod.Text)
                ' Example with delimiter ";": "A;B" becomes "|A|B", so sArray is {"", "A", "B"}.
                ' The leading empty piece makes barcodes(1) the first barcode, and %numbarcodes
                ' becomes UBound, which is 2. The Exit For drops any values past index 15.
                If Left(inBarcode, 1) <> "|" Then inBarcode = "|" & inBarcode
                sArray = Split(inBarcode, "|")
                For bCnt = 0 To UBound(sArray)
                    barcodes(bCnt) = ToFileNamePart(sArray(bCnt))
                    If bCnt >= 15 Then Exit For
                Next
                outFileName = Replace(outFileName, "%numbarcodes", UBound(sArray).ToString, , , CompareMethod.Text)
            End If
            ' %barcode10 and %bar10 are replaced before %barcode1 and %Bar1. In the other order,
            ' the "%barcode1" inside "%barcode10" would be replaced first, leaving barcode 1
            ' followed by "0".
            outFileName = Replace(outFileName, "%barcode10", barcodes(10), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%barcode1", barcodes(1), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode2", barcodes(2), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode3", barcodes(3), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode4", barcodes(4), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode5", barcodes(5), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode6", barcodes(6), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode7", barcodes(7), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode8", barcodes(8), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Barcode9", barcodes(9), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%bar10", barcodes(10), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar1", barcodes(1), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar2", barcodes(2), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar3", barcodes(3), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar4", barcodes(4), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar5", barcodes(5), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar6", barcodes(6), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar7", barcodes(7), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar8", barcodes(8), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "%Bar9", barcodes(9), , , CompareMethod.Text)

            outFileName = Replace(outFileName, "[barcode1]", barcodes(1), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode2]", barcodes(2), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode3]", barcodes(3), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode4]", barcodes(4), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode5]", barcodes(5), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode6]", barcodes(6), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode7]", barcodes(7), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode8]", barcodes(8), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[Barcode9]", barcodes(9), , , CompareMethod.Text)
            outFileName = Replace(outFileName, "[barcode10]", barcodes(10), , , CompareMethod.Text)


        End If
        ' If no replacement happened and the template starts with "%", the caller gets an empty
        ' name instead of the raw token. For example, the template "%bar1" with no barcode stays
        ' "%bar1" and is returned as "".
        If outFileName = inRenameString And outFileName.StartsWith("%") Then outFileName = ""
        Return outFileName
err1:
        Return ""

    End Function
    ''' <summary>
    ''' Replaces each character listed by Path.GetInvalidFileNameChars with "_", so "A/B:C" becomes
    ''' "A_B_C". A value made only of dots, such as "..", becomes "__". Null or empty input is
    ''' returned unchanged.
    ''' </summary>
    Private Function ToFileNamePart(ByVal inValue As String) As String
        If String.IsNullOrEmpty(inValue) Then Return inValue
        For Each c As Char In Path.GetInvalidFileNameChars()
            inValue = inValue.Replace(c, "_"c)
        Next
        If inValue.Trim("."c) = "" Then inValue = inValue.Replace("."c, "_"c)
        Return inValue
    End Function
    Public strKeyboardTemp As String

    ''' <summary>
    ''' With inpage 0, runs OCR over every page and writes all the text to a .txt file beside
    ''' inFileName. Otherwise it runs OCR on page inpage only, which is one-based, and writes no
    ''' file. The page count comes from ModuleExtractnSplit.mvarPagecount, which must already hold
    ''' the count for inFileName. Results are stored in myPages by one-based page number.
    ''' </summary>
    Public Sub OCRandRotateTIFF(ByVal inFileName As String, ByVal OutTIF As String, ByVal Progressbar As System.Windows.Forms.ProgressBar, ByVal pagelabel As ToolStripStatusLabel, Optional ByVal inpage As Integer = 0)
        Dim locCount As Integer
        Dim pageCount As Integer
        Dim OCRText As String
        Dim outText As String
        Dim cnt As Integer
        pageCount = ModuleExtractnSplit.mvarPagecount
        outText = ""
        cnt = 1
        Progressbar.Maximum = pageCount
        If inpage = 0 Then
            pagelabel.Text = "Rotating and performing OCR"
            ' DoEvents lets the form repaint the label before the long loop starts.
            System.Windows.Forms.Application.DoEvents()
            For locCount = 0 To pageCount - 1

                Progressbar.Maximum = pageCount
                Progressbar.Value = locCount + 1
                ' mvarAutoROtation is zeroed before each OCR call, and whatever it holds
                ' afterwards becomes the page's angle. Through this variable, a page never carries
                ' over the previous page's value. The OCR call takes the zero-based index, but the
                ' result is stored at locCount + 1.
                mvarAutoROtation = 0
                OCRText = TransymOCR.OCRTransym(inFileName, locCount, "", Progressbar)
                myPages(locCount + 1).RotationAngle = mvarAutoROtation
                myPages(locCount + 1).OCRText = OCRText
            Next
            pagelabel.Text = "Saving OCR .txt file"
            System.Windows.Forms.Application.DoEvents()

            ' The text file has the input's folder and base name with the extension .txt, and it
            ' replaces any existing file. Each page is preceded by a blank line and a header such
            ' as "###### Page 2 of 5 ######".
            Dim impath As String = Path.ChangeExtension(inFileName, ".txt")
            Dim objWriter As New StreamWriter(impath)
            For cnt = 1 To pageCount
                objWriter.WriteLine()
                objWriter.WriteLine("###### Page " & cnt.ToString & " of " & pageCount.ToString & " ######")
                objWriter.Write(myPages(cnt).OCRText)
            Next

            objWriter.Close()
        Else
            mvarAutoROtation = 0
            ' inpage is converted to the zero-based index that the OCR call takes.
            OCRText = TransymOCR.OCRTransym(inFileName, inpage - 1, "", Progressbar)
            myPages(inpage).RotationAngle = mvarAutoROtation
            myPages(inpage).OCRText = OCRText

        End If


    End Sub
    ''' <summary>
    ''' Moves InName to OutName. If the move fails and nothing exists at OutName, the source is
    ''' renamed with ".rejected" appended, the failure is logged through WriteExceptionLog, and
    ''' mvarExceptionCount is increased. If OutName already exists, the source stays where it is and
    ''' nothing is logged.
    ''' </summary>
    Public Sub MoveFile(ByVal InName As String, ByVal OutName As String)
        Try
            System.IO.File.Move(InName, OutName)
        Catch ex As Exception
            If Not System.IO.File.Exists(OutName) Then
                System.IO.File.Move(InName, InName & ".rejected")
                WriteExceptionLog("MoveFile", "Error moving the file " & OutName)
                mvarExceptionCount = mvarExceptionCount + 1
            Else
                'Do nothing
            End If

        End Try
    End Sub
    Public nWatchStarted As Boolean = False
    Public nProcessInProgress As Boolean = False
    ''' <summary>
    ''' Marks watch slots 1 to 12 as usable when the watched, output and backup folders all exist
    ''' and a profile name is set. A missing folder, including a blank or unset path, sets
    ''' CanWatchFolder to False. When the folders exist but the profile is blank, the flag is left
    ''' as it was. Any exception is swallowed.
    ''' </summary>
    Public Sub LoadSvcSettings()
        Dim i As Integer
        Try
            For i = 1 To 12
                If System.IO.Directory.Exists(MyWatch(i).Folder) = True And System.IO.Directory.Exists(MyWatch(i).Output) = True And System.IO.Directory.Exists(MyWatch(i).Backup) = True Then
                    If MyWatch(i).Profile <> "" Then
                        MyWatch(i).CanWatchFolder = True
                    End If
                Else
                    MyWatch(i).CanWatchFolder = False
                End If

            Next i
        Catch ex As Exception

        End Try
    End Sub
    Public tempTifResultPath As String = ""
    Public tempIndexMode As String = ""
    Public tempIndexName As String = ""
    Public tempIndexNameReturn As String = ""
    Public tempFieldMode As String = ""
    Public tempFieldName As String = ""
    Public tempFieldMaxOrder As Integer = 0
    Public tempFieldNameReturn As String = ""
End Module
