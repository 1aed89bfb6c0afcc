Imports System.IO
Imports System.Text.RegularExpressions
Imports GdPicture11

''' <summary>
''' Bits of dfBarcode.Type, as the settings form sets and tests them.
''' </summary>
Public Enum BarcodeType
    Code39 = 1
    Code39Extended = 2
    Code128 = 4
    Interleaved2of5 = 8
    Code2of5 = 16
    Codabar = 32
    PatchCode = 64
    PDF417 = 128
    DataMatrix = 256
    QRCode = 512
End Enum

''' <summary>
''' dfBarcode.SearchOrder: the order in which the barcodes of one page are listed. 0 counts as TopBottom.
''' </summary>
Public Enum SearchOrderEnum
    TopBottom = 1
    LeftRight = 2
    RightLeft = 3
End Enum

''' <summary>
''' ButtonProps.SplitMode. Regex splitting is also on whenever ButtonProps.SplitWithRegex is set.
''' </summary>
Public Enum SplitModes
    NoSplit = 0
    BlankPages = 1
    PageCount = 2
    Barcodes = 3
    RegexSplit = 6
End Enum

''' <summary>
''' The processing engine: opens a file, cleans its pages, reads barcodes, blank pages and text, splits it
''' per the profile in ButtonProps and dfBarcode, and writes the parts. After ProcessFile, SplitFiles(1 to
''' FileIndex - 1) describe the files written and myPages(1 to mvarPagecount) the pages read.
''' </summary>
Module ModuleExtractnSplit
    Public NsOCR As NSOCRLib.NSOCRClass
    Public CfgObj As Integer
    Public ImgObj As Integer
    Public OcrObj As Integer
    Public SvrObj As Integer
    ''' <summary>The open document (all pages); mCurrentFile is the file it was read from.</summary>
    Public m_CurrentImage As Integer
    Public mvarPagecount As Integer
    ''' <summary>The next free slot of SplitFiles; the files of the last document are 1 to FileIndex - 1.</summary>
    Public FileIndex As Integer
    Public GDImaging As New GdPictureImaging
    Private mCurrentFile As String = ""
    Private mTextFile As String = ""
    Private mProgress As ProgressBar
    Private mLabel As Label

    ''' <summary>One output document: its pages (1-based, in order), barcodes and regex fields.</summary>
    Private Class SplitDoc
        Public Pages As New List(Of Integer)
        Public Barcodes As String = ""
        Public Fields As String = ""
    End Class

    Public Sub SetUIObjects(ByVal PB As ProgressBar, ByVal inLabel As Label)
        mProgress = PB
        mLabel = inLabel
    End Sub

    Private Sub ShowProgress(ByVal inText As String, ByVal inValue As Integer, ByVal inMax As Integer)
        Try
            If Not mProgress Is Nothing Then
                mProgress.Maximum = Math.Max(1, inMax)
                mProgress.Value = Math.Max(0, Math.Min(inValue, mProgress.Maximum))
            End If
            If Not mLabel Is Nothing Then mLabel.Text = inText
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Report(ByVal inWhere As String, ByVal ex As Exception, ByVal ShowErr As Boolean)
        WriteExceptionLog(inWhere, ex.Message)
        If ShowErr And Not RunningAsService Then MsgBox(inWhere & ": " & ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>A path with the separators of this system, whatever the caller built it with.</summary>
    Private Function NP(ByVal inPath As String) As String
        If inPath Is Nothing Then Return ""
        Return inPath.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function PDFResolution() As Integer
        If ButtonProps.PDFResolution > 0 Then Return ButtonProps.PDFResolution
        Return 300
    End Function

    ''' <summary>
    ''' A searchable PDF that is split at regular expressions is not converted to TIFF by the callers, and
    ''' ActiveImage then still names an earlier file: the PDF itself is the document.
    ''' </summary>
    Private Function SourceFile(ByVal inFile As String) As String
        If ActiveFile.ISPDF And ActiveFile.ISSearchablePDF And ActiveFile.SourcePDF <> "" Then Return ActiveFile.SourcePDF
        Return inFile
    End Function

    Private Sub LoadCurrent(ByVal inFile As String)
        If m_CurrentImage <> 0 Then GDImaging.ReleaseGdPictureImage(m_CurrentImage)
        m_CurrentImage = GDOpenFile(inFile, 1)
        mCurrentFile = If(m_CurrentImage = 0, "", inFile)
    End Sub

    ''' <summary>Opens every page of an image file or PDF (rendered) and selects page inPage; 0 on failure.</summary>
    Public Function GDOpenFile(ByVal inFile As String, ByVal inPage As Integer) As Integer
        Dim id As Integer = GDImaging.CreateGdPictureImageFromFile(inFile)
        If id <> 0 And inPage > 1 Then GDImaging.TiffSelectPage(id, inPage)
        Return id
    End Function

    ''' <summary>Opens the file as m_CurrentImage and returns its page count, 0 when it cannot be read.</summary>
    Public Function mesGetPageCount(ByVal inFile As String) As Integer
        LoadCurrent(SourceFile(inFile))
        If m_CurrentImage = 0 Then Return 0
        Return GDImaging.TiffGetPageCount(m_CurrentImage)
    End Function

    Public Function CreateGdPictureImageFromFile(ByVal inFile As String) As Integer
        Return GDImaging.CreateGdPictureImageFromFile(inFile)
    End Function

    Public Function TiffSelectPage(ByVal ImageID As Integer, ByVal inPage As Integer) As GdPictureStatus
        Return GDImaging.TiffSelectPage(ImageID, inPage)
    End Function

    Public Function ReleaseGdPictureImage(ByVal ImageID As Integer) As GdPictureStatus
        Return GDImaging.ReleaseGdPictureImage(ImageID)
    End Function

    ''' <summary>
    ''' Renders every page of a PDF at PDFResolution into one TIFF in the batch folder and returns its path,
    ''' or "" when the PDF cannot be read or written.
    ''' </summary>
    Public Function GDConvertPDF2TIF(ByVal inFile As String, ByVal ShowErr As Boolean, ByVal PB As ProgressBar, ByVal inLabel As Label) As String
        Dim oPDF As New GdPicturePDF
        Dim docID As Integer, pageID As Integer, p As Integer, n As Integer
        Dim outFile As String = Path.Combine(Batch_Path(), Path.GetFileNameWithoutExtension(NP(inFile)) & ".tif")
        SetUIObjects(PB, inLabel)
        Try
            If oPDF.LoadFromFile(inFile, False) <> GdPictureStatus.OK Then Throw New IOException("Cannot read " & inFile)
            n = oPDF.GetPageCount()
            For p = 1 To n
                ShowProgress("Converting page " & p & " of " & n, p, n)
                oPDF.SelectPage(p)
                pageID = oPDF.RenderPageToGdPictureImage(PDFResolution(), True)
                If pageID = 0 Then Throw New IOException("Cannot render page " & p & " of " & inFile)
                If docID = 0 Then
                    docID = pageID
                Else
                    GDImaging.TiffAppendPageFromGdPictureImage(docID, pageID)
                    GDImaging.ReleaseGdPictureImage(pageID)
                End If
            Next
            Directory.CreateDirectory(Batch_Path())
            If GDImaging.SaveAsTIFF(docID, outFile, TiffCompression.TiffCompressionAUTO) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & outFile)
            Return outFile
        Catch ex As Exception
            Report("GDConvertPDF2TIF", ex, ShowErr)
            Return ""
        Finally
            oPDF.CloseDocument()
            If docID <> 0 Then GDImaging.ReleaseGdPictureImage(docID)
        End Try
    End Function

    ''' <summary>True when the profile asks for any of the page clean-up steps of CleanPage.</summary>
    Public Function ButtonHasCleanup() As Boolean
        With ButtonProps
            Return .AutoRotate Or .Rotation <> 0 Or .Threshold Or .StraightenPage Or .FormClarify Or .RemoveNoise Or .AutoCrop Or
                .ThickThin <> 0 Or .DitherOutput Or .RemoveLines Or .SmoothCharacters
        End With
    End Function

    ''' <summary>The clean-up of the selected page, in the order of the settings form's preview.</summary>
    Private Sub CleanPage(ByVal ImageID As Integer)
        With ButtonProps
            If .AutoRotate Then
                RotatePage(ImageID, OCRNicomGetRotation(ImageID))
            ElseIf .Rotation = 90 Or .Rotation = 180 Or .Rotation = 270 Then
                RotatePage(ImageID, 360 - .Rotation)
            End If
            If .Threshold And .ThresholdMode = 1 Then GDImaging.ConvertTo1BppSauvola(ImageID, .AdvSensitivity / 100, .AdvThreshold, 3)
            If .Threshold And .ThresholdMode = 2 Then GDImaging.ConvertTo1BppAT(ImageID, .AdvThreshold)
            If .StraightenPage Then GDImaging.AutoDeskew(ImageID)
            If .FormClarify AndAlso GDImaging.GetBitDepth(ImageID) > 1 Then GDImaging.FxBlackNWhite(ImageID, BitonalReduction.BitonalReductionThreshold)
            If .RemoveNoise Then GDImaging.FxBitonalRemoveIsolatedDots8(ImageID)
            If .AutoCrop Then GDImaging.CropBorders(ImageID, ImagingContext.ContextUnknown)
            If .ThickThin = 1 Then GDImaging.FxBitonalErode8(ImageID)
            If .ThickThin = 2 Then GDImaging.FxBitonalDilate8(ImageID)
            If .DitherOutput Then
                GDImaging.FxBlackNWhite(ImageID, BitonalReduction.BitonalReductionDither)
                If .RemoveNoise Then GDImaging.FxBitonalRemoveIsolatedDots8(ImageID)
                If .PDFSaveIsMono Then GDImaging.ConvertTo1Bpp(ImageID)
            End If
            If .RemoveLines Then GDImaging.RemoveLines(ImageID, LineRemoveOrientation.LineRemoveOrientationHorizontal Or LineRemoveOrientation.LineRemoveOrientationVertical)
            If .SmoothCharacters Then GDImaging.FxSmooth(ImageID)
        End With
    End Sub

    ''' <summary>Turns the selected page clockwise by 90, 180 or 270 degrees.</summary>
    Private Sub RotatePage(ByVal ImageID As Integer, ByVal inAngle As Integer)
        Select Case inAngle
            Case 90 : GDImaging.Rotate(ImageID, RotateFlipType.Rotate90FlipNone)
            Case 180 : GDImaging.Rotate(ImageID, RotateFlipType.Rotate180FlipNone)
            Case 270 : GDImaging.Rotate(ImageID, RotateFlipType.Rotate270FlipNone)
        End Select
    End Sub

    ''' <summary>
    ''' Cleans every page of inFile per the profile, writes the result as a TIFF in the batch folder, makes it
    ''' m_CurrentImage and returns its path. On failure inFile is returned unchanged.
    ''' </summary>
    Public Function GDProcessTIFFile(ByVal inFile As String, ByVal ShowErr As Boolean, ByVal PB As ProgressBar, ByVal inLabel As Label, ByVal Viewer As GdViewer) As String
        Dim docID As Integer, p As Integer, n As Integer
        Dim outFile As String = Path.Combine(Batch_Path(), Path.GetFileNameWithoutExtension(NP(inFile)) & "_clean.tif")
        If SourceFile(inFile) <> inFile Then Return inFile
        SetUIObjects(PB, inLabel)
        Try
            docID = GDOpenFile(inFile, 1)
            If docID = 0 Then Throw New IOException("Cannot read " & inFile)
            n = GDImaging.TiffGetPageCount(docID)
            For p = 1 To n
                ShowProgress("Cleaning page " & p & " of " & n, p, n)
                GDImaging.TiffSelectPage(docID, p)
                CleanPage(docID)
            Next
            Directory.CreateDirectory(Batch_Path())
            If GDImaging.SaveAsTIFF(docID, outFile, TiffCompression.TiffCompressionAUTO) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & outFile)
            If InBatchFolder(inFile) Then File.Delete(NP(inFile))
            If m_CurrentImage <> 0 Then GDImaging.ReleaseGdPictureImage(m_CurrentImage)
            GDImaging.TiffSelectPage(docID, 1)
            m_CurrentImage = docID : mCurrentFile = outFile : docID = 0
            If Not Viewer Is Nothing Then Viewer.DisplayFromGdPictureImage(m_CurrentImage)
            Return outFile
        Catch ex As Exception
            Report("GDProcessTIFFile", ex, ShowErr)
            Return inFile
        Finally
            If docID <> 0 Then GDImaging.ReleaseGdPictureImage(docID)
        End Try
    End Function

    Private Function InBatchFolder(ByVal inFile As String) As Boolean
        Return Path.GetDirectoryName(Path.GetFullPath(NP(inFile))) = Path.GetFullPath(Batch_Path()).TrimEnd(Path.DirectorySeparatorChar)
    End Function

    ''' <summary>The selected page as 32 bpp pixels, row by row; Nothing for an unknown image.</summary>
    Private Function PagePixels(ByVal ImageID As Integer, ByRef Width As Integer, ByRef Height As Integer) As Integer()
        Dim b As Bitmap = GDImaging.GetBitmapFromGdPictureImage(ImageID)
        If b Is Nothing Then Return Nothing
        Width = b.Width : Height = b.Height
        Dim d As Imaging.BitmapData = b.LockBits(New Rectangle(0, 0, Width, Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim px(Width * Height - 1) As Integer
        For y As Integer = 0 To Height - 1
            Runtime.InteropServices.Marshal.Copy(d.Scan0 + y * d.Stride, px, y * Width, Width)
        Next
        b.UnlockBits(d)
        b.Dispose()
        Return px
    End Function

    ''' <summary>Percent (0-100) of the selected page's pixels within 127 of inColor on every channel.</summary>
    Public Function CountColor(ByVal ImageID As Integer, ByVal inColor As Color) As Double
        Dim w As Integer, h As Integer, c As Integer, hits As Long
        Dim px() As Integer = PagePixels(ImageID, w, h)
        If px Is Nothing OrElse px.Length = 0 Then Return 0
        For i As Integer = 0 To px.Length - 1
            c = px(i)
            If Math.Abs(((c >> 16) And 255) - inColor.R) < 128 AndAlso Math.Abs(((c >> 8) And 255) - inColor.G) < 128 AndAlso Math.Abs((c And 255) - inColor.B) < 128 Then hits += 1
        Next
        Return hits * 100.0 / px.Length
    End Function

    ''' <summary>
    ''' A page is blank when at least inWhitePercent (BlankPageSize, 95-100; 0 means 99.5) of it is white. The
    ''' page inside a 3% margin is cut into cells about 1/40 of its width; a cell is white unless 2% of its
    ''' pixels are dark, so specks and scanner edges do not count and a line of text does.
    ''' </summary>
    Public Function IsBlank(ByVal ImageID As Integer, ByVal inWhitePercent As Single) As Boolean
        Dim w As Integer, h As Integer, x As Integer, y As Integer
        Dim px() As Integer = PagePixels(ImageID, w, h)
        If px Is Nothing OrElse px.Length = 0 Then Return False
        If inWhitePercent <= 0 Then inWhitePercent = 99.5
        Dim cell As Integer = Math.Max(8, w \ 40), x0 As Integer = w * 3 \ 100, y0 As Integer = h * 3 \ 100
        Dim cx As Integer = Math.Max(1, (w - 2 * x0) \ cell), cy As Integer = Math.Max(1, (h - 2 * y0) \ cell)
        Dim dark(cx * cy - 1) As Integer
        For y = y0 To Math.Min(h - 1, y0 + cy * cell - 1)
            For x = x0 To Math.Min(w - 1, x0 + cx * cell - 1)
                If IsDark(px(y * w + x)) Then dark(((y - y0) \ cell) * cx + (x - x0) \ cell) += 1
            Next
        Next
        Return dark.Count(Function(k) k * 50 < cell * cell) * 100.0 / dark.Length >= inWhitePercent
    End Function

    ''' <summary>
    ''' Reads the barcodes of every page of inFile into myPages(page).Barcodes and .BarcodePositions.
    ''' </summary>
    Public Sub ExtractBarcodestrings(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label)
        Dim id As Integer, p As Integer, n As Integer
        SetUIObjects(PB, inLabel)
        id = GDOpenFile(inFile, 1)
        If id = 0 Then Exit Sub
        n = GDImaging.TiffGetPageCount(id)
        For p = 1 To n
            ShowProgress("Reading barcodes on page " & p & " of " & n, p, n)
            GDImaging.TiffSelectPage(id, p)
            ReadBarcodes(id, p)
        Next
        GDImaging.ReleaseGdPictureImage(id)
    End Sub

    ''' <summary>
    ''' Reads the barcodes of the selected page that pass the profile's rules (types, leading zeros, numeric,
    ''' length, barcode regex), sorted by the search order, all of them or only the first (FindMultiple).
    ''' Values and "left,top,right,bottom" boxes go "|"-separated into myPages(inPage).
    ''' </summary>
    Private Sub ReadBarcodes(ByVal ImageID As Integer, ByVal inPage As Integer)
        Dim found As New List(Of KeyValuePair(Of String, Rectangle))
        Dim t As Long = If(dfBarcode.Type = 0, 7, dfBarcode.Type)
        Dim oneD As Long = t And (BarcodeType.Code39 Or BarcodeType.Code128 Or BarcodeType.Interleaved2of5 Or BarcodeType.Codabar Or BarcodeType.PatchCode)
        If (t And BarcodeType.Code39Extended) <> 0 Then oneD = oneD Or BarcodeType.Code39
        If oneD <> 0 AndAlso GDImaging.Barcode1DReaderDoScan(ImageID, CType(oneD, Barcode1DReaderType)) = GdPictureStatus.OK Then AddBarcodes(found)
        If LanmeRixSession.is2DBarcode Then
            If (t And BarcodeType.PDF417) <> 0 AndAlso GDImaging.BarcodePDF417ReaderDoScan(ImageID) = GdPictureStatus.OK Then AddBarcodes(found)
            If (t And BarcodeType.DataMatrix) <> 0 AndAlso GDImaging.BarcodeDataMatrixReaderDoScan(ImageID) = GdPictureStatus.OK Then AddBarcodes(found)
            If (t And BarcodeType.QRCode) <> 0 AndAlso GDImaging.BarcodeQRReaderDoScan(ImageID) = GdPictureStatus.OK Then AddBarcodes(found)
        End If
        Select Case dfBarcode.SearchOrder
            Case SearchOrderEnum.LeftRight
                found = found.OrderBy(Function(k) k.Value.Left).ThenBy(Function(k) k.Value.Top).ToList
            Case SearchOrderEnum.RightLeft
                found = found.OrderByDescending(Function(k) k.Value.Right).ThenBy(Function(k) k.Value.Top).ToList
            Case Else
                found = found.OrderBy(Function(k) k.Value.Top).ThenBy(Function(k) k.Value.Left).ToList
        End Select
        If Not dfBarcode.FindMultiple And found.Count > 1 Then found.RemoveRange(1, found.Count - 1)
        myPages(inPage).Barcodes = String.Join("|", found.Select(Function(k) k.Key))
        myPages(inPage).BarcodePositions = String.Join("|", found.Select(Function(k) k.Value.Left & "," & k.Value.Top & "," & k.Value.Right & "," & k.Value.Bottom))
    End Sub

    Private Sub AddBarcodes(ByVal found As List(Of KeyValuePair(Of String, Rectangle)))
        Dim i As Integer, v As String
        Dim maxLen As Integer = If(dfBarcode.MaxLength > 0, dfBarcode.MaxLength, 255)
        For i = 1 To GDImaging.BarcodeGetCount()
            v = Trim(GDImaging.BarcodeGetValue(i))
            If dfBarcode.RemoveLeading0 Then v = v.TrimStart("0"c)
            If v = "" Or Len(v) < dfBarcode.MinLength Or Len(v) > maxLen Then Continue For
            If dfBarcode.ISNumeric And Not Regex.IsMatch(v, "^[0-9]+$") Then Continue For
            If ButtonProps.BCRegex <> "" AndAlso Not Regex.IsMatch(v, ButtonProps.BCRegex) Then Continue For
            If found.Any(Function(k) k.Key = v) Then Continue For
            found.Add(New KeyValuePair(Of String, Rectangle)(v, GDImaging.BarcodeGetBounds(i)))
        Next
    End Sub

    Public Function SetRegexOptions() As RegexOptions
        Dim opts As RegexOptions = RegexOptions.None
        If ButtonProps.RegexIgnoreCase Then opts = opts Or RegexOptions.IgnoreCase
        If ButtonProps.RegexIgnoreWhiteSpace Then opts = opts Or RegexOptions.IgnorePatternWhitespace
        If ButtonProps.RegexMultiline Then opts = opts Or RegexOptions.Multiline
        Return opts
    End Function

    ''' <summary>Makes the engine objects unless they are alive (CloseNicomSoft releases them but leaves their numbers).</summary>
    Private Sub InitOCR()
        If Not NsOCR Is Nothing AndAlso ImgObj <> 0 AndAlso NsOCR.Img_GetPageCount(ImgObj) < &H70000000 Then Exit Sub
        NsOCR = New NSOCRLib.NSOCRClass
        NsOCR.Engine_Initialize()
        NsOCR.Cfg_Create(CfgObj)
        NsOCR.Ocr_Create(CfgObj, OcrObj)
        NsOCR.Img_Create(OcrObj, ImgObj)
    End Sub

    ''' <summary>
    ''' Fills myPages(page).OCRText for every page of inFile and sets mvarPagecount: a PDF's own text, and
    ''' for image files and PDF pages without text, the text the OCR engine reads.
    ''' </summary>
    Public Sub ExtractPagetext(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label, ByVal ShowErr As Boolean)
        Dim p As Integer, txt As String = ""
        Dim isPDF As Boolean = LCase(Path.GetExtension(inFile)) = ".pdf"
        SetUIObjects(PB, inLabel)
        mTextFile = ""
        For p = 0 To UBound(myPages) : myPages(p).OCRText = "" : Next
        Try
            If isPDF Then
                Dim oPDF As New GdPicturePDF
                If oPDF.LoadFromFile(inFile, False) <> GdPictureStatus.OK Then Throw New IOException("Cannot read " & inFile)
                mvarPagecount = oPDF.GetPageCount()
                For p = 1 To mvarPagecount
                    ShowProgress("Reading text of page " & p & " of " & mvarPagecount, p, mvarPagecount)
                    oPDF.SelectPage(p)
                    myPages(p).OCRText = oPDF.GetPageText().Trim
                Next
                oPDF.CloseDocument()
            End If
            If Not isPDF OrElse Enumerable.Range(1, mvarPagecount).Any(Function(k) myPages(k).OCRText = "") Then
                InitOCR()
                If NsOCR.Img_LoadFile(ImgObj, NP(inFile)) <> 0 Then Throw New IOException("The OCR engine cannot read " & inFile)
                If Not isPDF Then mvarPagecount = NsOCR.Img_GetPageCount(ImgObj)
                For p = 1 To mvarPagecount
                    If myPages(p).OCRText <> "" Then Continue For
                    ShowProgress("OCR of page " & p & " of " & mvarPagecount, p, mvarPagecount)
                    NsOCR.Img_SetPage(ImgObj, p - 1)
                    If NsOCR.Img_OCR(ImgObj, 0, 255, 0) = 0 AndAlso NsOCR.Img_GetImgText(ImgObj, txt, 0) = 0 Then myPages(p).OCRText = txt
                Next
                NsOCR.Img_Unload(ImgObj)
            End If
            mTextFile = inFile
        Catch ex As Exception
            Report("ExtractPagetext", ex, ShowErr)
        End Try
    End Sub

    Private Sub LoadPageText(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label)
        If mTextFile <> inFile Then ExtractPagetext(inFile, PB, inLabel, False)
    End Sub

    ''' <summary>The first match of a pattern of the profile; an invalid pattern is logged and matches nothing.</summary>
    Private Function FindMatch(ByVal inText As String, ByVal inPattern As String) As Match
        Try
            Return Regex.Match(If(inText, ""), inPattern, SetRegexOptions())
        Catch ex As ArgumentException
            WriteExceptionLog("Regex", inPattern & ": " & ex.Message)
            Return Match.Empty
        End Try
    End Function

    ''' <summary>The value of a match: its last group that matched, else the whole match.</summary>
    Private Function MatchValue(ByVal m As Match) As String
        For g As Integer = m.Groups.Count - 1 To 1 Step -1
            If m.Groups(g).Success Then Return m.Groups(g).Value.Trim
        Next
        Return m.Value.Trim
    End Function

    ''' <summary>
    ''' Sets myPages(page).SplitText of every page of inFile to what the splitting rule (RegexSplitRule) finds
    ''' in its text, "" when nothing. A page whose split text differs from the last one starts a new file.
    ''' </summary>
    Public Sub SplitPDFatRegex(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label)
        Dim p As Integer, m As Match
        LoadPageText(inFile, PB, inLabel)
        For p = 1 To mvarPagecount
            myPages(p).SplitText = ""
            If ButtonProps.RegexSplitRule = "" Then Continue For
            m = FindMatch(myPages(p).OCRText, ButtonProps.RegexSplitRule)
            If m.Success Then myPages(p).SplitText = MatchValue(m)
        Next
    End Sub

    ''' <summary>
    ''' Sets myPages(page).RegexFields of every page of inFile to "f1|f2|f3|f4|f5": what RegexField1 to 5 find
    ''' in its text, less what their Remove patterns match, less spaces where RemSp is set ("" when none).
    ''' </summary>
    Public Sub ExtractFields(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label)
        Dim rules() As String = {ButtonProps.RegexField1, ButtonProps.RegexField2, ButtonProps.RegexField3, ButtonProps.RegexField4, ButtonProps.RegexField5}
        Dim removes() As String = {ButtonProps.RegexField1Remove, ButtonProps.RegexField2Remove, ButtonProps.RegexField3Remove, ButtonProps.RegexField4Remove, ButtonProps.RegexField5Remove}
        Dim remSp() As Boolean = {ButtonProps.RegexField1RemSp, ButtonProps.RegexField2RemSp, ButtonProps.RegexField3RemSp, ButtonProps.RegexField4RemSp, ButtonProps.RegexField5RemSp}
        Dim p As Integer, k As Integer, m As Match, vals(4) As String
        LoadPageText(inFile, PB, inLabel)
        For p = 1 To mvarPagecount
            For k = 0 To 4
                vals(k) = ""
                If rules(k) = "" Then Continue For
                m = FindMatch(myPages(p).OCRText, rules(k))
                If Not m.Success Then Continue For
                vals(k) = MatchValue(m)
                Try
                    If removes(k) <> "" Then vals(k) = Regex.Replace(vals(k), removes(k), "", SetRegexOptions())
                Catch ex As ArgumentException
                    WriteExceptionLog("Regex", removes(k) & ": " & ex.Message)
                End Try
                If remSp(k) Then vals(k) = vals(k).Replace(" ", "")
            Next
            myPages(p).RegexFields = If(String.Concat(vals) = "", "", String.Join("|", vals))
        Next
    End Sub

    ''' <summary>The split text and the fields of an image file (its text read by OCR).</summary>
    Public Sub RunRegex(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label)
        SplitPDFatRegex(inFile, PB, inLabel)
        ExtractFields(inFile, PB, inLabel)
    End Sub

    ''' <summary>
    ''' The orientation of the page (0, 90, 180 or 270: the clockwise turn that makes it upright). Whether its
    ''' text lines run across or down the page comes from the spread of the dark pixels over rows and columns;
    ''' of the two turns that make them run across, the one whose OCR gives more words wins.
    ''' ImageID 0 means m_CurrentImage.
    ''' </summary>
    Public Function OCRNicomGetRotation(Optional ByVal ImageID As Integer = 0) As Single
        Dim w As Integer, h As Integer, x As Integer, y As Integer, id As Integer, score As Integer
        Dim best As Integer = 0, bestScore As Integer = -1, txt As String = "", oldOption As String = ""
        Dim tmp As String = Path.Combine(Batch_Path(), "rotation.tif")
        If ImageID = 0 Then ImageID = m_CurrentImage
        Try
            Dim px() As Integer = PagePixels(ImageID, w, h)
            If px Is Nothing Then Return 0
            Dim rows(h - 1) As Double, cols(w - 1) As Double
            For y = 0 To h - 1
                For x = 0 To w - 1
                    If IsDark(px(y * w + x)) Then rows(y) += 1 : cols(x) += 1
                Next
            Next
            Dim first As Integer = If(Spread(cols) > Spread(rows), 90, 0)
            InitOCR()
            Directory.CreateDirectory(Batch_Path())
            NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/AutoRotate", oldOption)
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", "0")
            For Each angle As Integer In {first, first + 180}
                id = GDImaging.CreateClonedGdPictureImage(ImageID)
                RotatePage(id, angle)
                GDImaging.SaveAsTIFF(id, tmp, TiffCompression.TiffCompressionAUTO)
                GDImaging.ReleaseGdPictureImage(id)
                txt = ""
                If NsOCR.Img_LoadFile(ImgObj, tmp) = 0 AndAlso NsOCR.Img_OCR(ImgObj, 0, 255, 0) = 0 Then NsOCR.Img_GetImgText(ImgObj, txt, 0)
                score = Regex.Matches(txt, "\b(?=[A-Za-z]*[AEIOUaeiou])[A-Za-z]{3,}\b").Count
                If score > bestScore Then bestScore = score : best = angle
            Next
            NsOCR.Img_Unload(ImgObj)
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", oldOption)
            File.Delete(tmp)
        Catch ex As Exception
            WriteExceptionLog("OCRNicomGetRotation", ex.Message)
        End Try
        Return best
    End Function

    Private Function IsDark(ByVal inPixel As Integer) As Boolean
        Return ((inPixel >> 16) And 255) * 299 + ((inPixel >> 8) And 255) * 587 + (inPixel And 255) * 114 < 128000
    End Function

    ''' <summary>How unevenly the dark pixels spread over the rows (or columns): variance over squared mean.</summary>
    Private Function Spread(ByVal inCounts() As Double) As Double
        Dim m As Double = inCounts.Average()
        If m = 0 Then Return 0
        Return inCounts.Sum(Function(k) (k - m) ^ 2) / inCounts.Length / (m * m)
    End Function

    ''' <summary>
    ''' The split rule of the settings form's preview: a page with text starts a new file when the text differs
    ''' from that of the last page that started one (or always with SplitOnCommon), and, with
    ''' OnlySplitBCContains, only when it contains BCContainsText.
    ''' </summary>
    Private Function IsSplitPage(ByVal inText As String, ByRef PreviousText As String) As Boolean
        If inText = "" Then Return False
        If inText = PreviousText And Not ButtonProps.SplitOnCommon Then Return False
        If ButtonProps.OnlySplitBCContains AndAlso InStr(inText, Trim(ButtonProps.BCContainsText), CompareMethod.Text) = 0 Then Return False
        PreviousText = inText
        Return True
    End Function

    ''' <summary>
    ''' Splits the document (m_CurrentImage, read from inFile) per the profile and writes the parts into the
    ''' destination folder. Barcode separator sheets are dropped with RemoveSeparationSheet, blank pages with
    ''' RemoveBlankPages or when they separate documents, and with DuplicateCoverPage a first page holding the
    ''' expected barcodes goes in front of every part. SplitFiles, FileIndex and ActiveFile.SplitCount describe
    ''' the files written; with SavetoDB they stay in the batch folder for the index form.
    ''' </summary>
    Public Sub ProcessFile(ByVal inFile As String, ByVal PB As ProgressBar, ByVal inLabel As Label, ByVal Viewer As GdViewer)
        Dim src As String = SourceFile(inFile)
        Dim p As Integer, n As Integer, cover As Integer = 0
        Dim prevText As String = ""
        Dim docs As New List(Of SplitDoc), doc As SplitDoc = Nothing
        Dim mode As Integer = If(ButtonProps.SplitWithRegex, SplitModes.RegexSplit, ButtonProps.SplitMode)
        Dim masks As String = LCase(RenameMask() & If(dfBarcode.AddFolder, dfBarcode.FolderString, ""))
        Dim perDoc As Integer = Math.Max(1, CInt(ButtonProps.PagesPer))
        SetUIObjects(PB, inLabel)
        Try
            Array.Clear(SplitFiles, 0, SplitFiles.Length)
            Array.Clear(myPages, 0, myPages.Length)
            FileIndex = 1 : ActiveFile.SplitNumber = 0 : ActiveFile.SplitCount = 0 : mTextFile = ""
            If mCurrentFile <> src OrElse GDImaging.TiffGetPageCount(m_CurrentImage) = 0 Then LoadCurrent(src)
            If m_CurrentImage = 0 Then Throw New IOException("Cannot read " & src)
            n = GDImaging.TiffGetPageCount(m_CurrentImage)
            mvarPagecount = n
            For p = 1 To n
                ShowProgress("Reading page " & p & " of " & n, p, n)
                GDImaging.TiffSelectPage(m_CurrentImage, p)
                If Not Viewer Is Nothing AndAlso Viewer.PageCount >= p Then Viewer.DisplayPage(p)
                If ButtonProps.RemoveBlankPages Or mode = SplitModes.BlankPages Then myPages(p).isBlank = IsBlank(m_CurrentImage, ButtonProps.BlankPageSize)
                If (mode = SplitModes.Barcodes Or ButtonProps.ExportCSVofBarcodes Or dfBarcode.SavetoCSV Or masks.Contains("bar") Or masks.Contains("%field")) And Not myPages(p).isBlank Then ReadBarcodes(m_CurrentImage, p)
            Next
            If mode = SplitModes.RegexSplit Then SplitPDFatRegex(src, PB, inLabel)
            If mode = SplitModes.RegexSplit Or masks.Contains("%regex") Then ExtractFields(src, PB, inLabel)
            If dfBarcode.CoverPage And mode = SplitModes.Barcodes And n > 1 Then
                If myPages(1).Barcodes <> "" AndAlso myPages(1).Barcodes.Split("|"c).Length >= Math.Max(1, dfBarcode.CoverPageBarcodeCount) Then cover = 1
            End If
            For p = cover + 1 To n
                Dim header As Boolean = ButtonProps.SaveHeaderPages And p <= ButtonProps.HeaderSize
                Dim starts As Boolean = False, drop As Boolean = False
                Select Case mode
                    Case SplitModes.Barcodes
                        starts = Not header AndAlso IsSplitPage(myPages(p).Barcodes, prevText)
                        drop = starts And ButtonProps.RemoveSeparationSheet
                    Case SplitModes.RegexSplit
                        starts = Not header AndAlso IsSplitPage(myPages(p).SplitText, prevText)
                    Case SplitModes.PageCount
                        starts = (p - cover - 1) Mod perDoc = 0
                    Case SplitModes.BlankPages
                        starts = myPages(p).isBlank
                        drop = starts
                End Select
                If myPages(p).isBlank And ButtonProps.RemoveBlankPages Then drop = True
                If starts Or doc Is Nothing Then
                    doc = New SplitDoc
                    docs.Add(doc)
                    If starts And mode = SplitModes.Barcodes Then doc.Barcodes = myPages(p).Barcodes
                End If
                If Not drop Then doc.Pages.Add(p)
            Next
            docs.RemoveAll(Function(d) d.Pages.Count = 0)
            For Each doc In docs
                If doc.Barcodes = "" Then doc.Barcodes = If(doc.Pages.Select(Function(k) myPages(k).Barcodes).FirstOrDefault(Function(s) s <> ""), "")
                If doc.Barcodes = "" And cover > 0 Then doc.Barcodes = myPages(cover).Barcodes
                doc.Fields = If(doc.Pages.Select(Function(k) myPages(k).RegexFields).FirstOrDefault(Function(s) s <> ""), "")
                WriteDoc(src, doc, cover, docs.Count > 1)
            Next
            If Not ButtonProps.SavetoDB AndAlso src = inFile AndAlso InBatchFolder(inFile) Then File.Delete(NP(inFile))
        Catch ex As Exception
            mvarExceptionCount += 1
            WriteExceptionLog("ProcessFile", ActiveFile.OriginalFile & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>The rename mask; renaming without a mask names the file after its first barcode.</summary>
    Private Function RenameMask() As String
        If Not dfBarcode.FileRename Then Return ""
        Return If(dfBarcode.FileRenameString <> "", dfBarcode.FileRenameString, "%bar1")
    End Function

    Private Function SafeName(ByVal inName As String) As String
        For Each c As Char In Path.GetInvalidFileNameChars()
            inName = inName.Replace(c, "_"c)
        Next
        Return Trim(inName)
    End Function

    ''' <summary>
    ''' Writes one part: named by the rename mask (GetFileName, then GetOutputString for what is left), else
    ''' the original name with a part number; into the destination (or source) folder and the sub folder of
    ''' FolderString; as PDF (searchable with OCRtoPDF), JPG (a file a page) or TIFF; appended to, numbered
    ''' beside or replacing an existing file; with a CSV of its barcodes when asked.
    ''' </summary>
    Private Sub WriteDoc(ByVal src As String, ByVal doc As SplitDoc, ByVal cover As Integer, ByVal multi As Boolean)
        Dim original As String = NP(If(ActiveFile.OriginalFile <> "", ActiveFile.OriginalFile, src))
        Dim baseName As String = Path.GetFileNameWithoutExtension(original)
        Dim ext As String = If(ButtonProps.SavetoPDF, ".pdf", If(ButtonProps.SaveToJPG, ".jpg", ".tif"))
        Dim folder As String = NP(ButtonProps.DestinationPath)
        Dim outName As String = "", target As String, saveTo As String, i As Integer
        Dim startPage As Integer = doc.Pages(0)
        mvarCurrentPage = startPage - 1
        If RenameMask() <> "" Then
            outName = GetFileName(RenameMask(), doc.Barcodes, "", baseName, doc.Fields)
            If InStr(outName, "%") > 0 Then outName = GetOutputString(outName, doc.Barcodes, "|", True, CStr(doc.Pages.Count))
            outName = SafeName(outName)
        End If
        If outName = "" Then outName = baseName & If(multi, "_" & FileIndex, "")
        If folder = "" Or ButtonProps.UseSourceFolder Then folder = Path.GetDirectoryName(original)
        If dfBarcode.AddFolder And dfBarcode.FolderString <> "" Then
            Dim subFolder As String = SafeName(GetFileName(dfBarcode.FolderString, doc.Barcodes, "", baseName, doc.Fields))
            If subFolder <> "" Then folder = Path.Combine(folder, subFolder)
            ButtonProps.DestinationPathWithSubFolder = folder
        End If
        Directory.CreateDirectory(folder)
        target = Path.Combine(folder, outName & ext)
        If File.Exists(target) And ButtonProps.SequenceFileName Then
            i = 1
            Do While File.Exists(Path.Combine(folder, outName & "_" & i & ext))
                i += 1
            Loop
            target = Path.Combine(folder, outName & "_" & i & ext)
        End If
        saveTo = target
        If ButtonProps.SavetoDB Then
            Directory.CreateDirectory(Batch_Path())
            saveTo = Path.Combine(Batch_Path(), FileIndex & "_" & outName & ext)
        End If
        If cover > 0 Then doc.Pages.Insert(0, cover)
        SavePages(src, doc.Pages, saveTo, ButtonProps.AppendToExisting And Not ButtonProps.SavetoDB And File.Exists(saveTo))
        If ButtonProps.ExportCSVofBarcodes Or dfBarcode.SavetoCSV Then
            Dim delim As String = If(dfBarcode.CSVDelimiter = "", ",", dfBarcode.CSVDelimiter)
            File.WriteAllText(Path.ChangeExtension(target, ".csv"), Path.GetFileName(target) & delim & Replace(doc.Barcodes, "|", delim) & vbCrLf)
        End If
        WriteLog("    Created: " & target & " (" & doc.Pages.Count & " pages from page " & startPage & ")")
        If FileIndex < UBound(SplitFiles) Then
            SplitFiles(FileIndex) = New FileList With {.pageCount = doc.Pages.Count, .startPage = startPage, .BarcodeString = doc.Barcodes,
                .FileName = If(ButtonProps.SavetoDB, outName, target), .LocalPath = saveTo, .DestinationPath = If(ButtonProps.SavetoDB, "", target),
                .IndexFields = doc.Fields}
        End If
        FileIndex += 1
        ActiveFile.SplitCount += 1
    End Sub

    ''' <summary>
    ''' Writes the given pages of the document to outFile in the format of its extension. PDF pages of a PDF
    ''' source are copied as they are; image pages go black and white unless the profile keeps greyscale or
    ''' colour. With Append the pages are added after those of the existing outFile.
    ''' </summary>
    Private Sub SavePages(ByVal src As String, ByVal pages As List(Of Integer), ByVal outFile As String, ByVal Append As Boolean)
        Dim docID As Integer, pageID As Integer, i As Integer
        Dim ext As String = LCase(Path.GetExtension(outFile))
        Dim mono As Boolean = ButtonProps.PDFSaveIsMono Or Not (ButtonProps.PDFGreyscale Or ButtonProps.PDFColor)
        If ext = ".jpg" Then
            For i = 0 To pages.Count - 1
                GDImaging.TiffSelectPage(m_CurrentImage, pages(i))
                Dim jpg As String = If(pages.Count = 1, outFile, Path.ChangeExtension(outFile, Nothing) & "_" & (i + 1) & ".jpg")
                If GDImaging.SaveAsJPEG(m_CurrentImage, jpg, 75) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & jpg)
            Next
            Exit Sub
        End If
        If ext = ".pdf" And Not ButtonProps.OCRtoPDF Then
            Dim oPDF As New GdPicturePDF, srcPDF As New GdPicturePDF
            Try
                If Append Then oPDF.LoadFromFile(outFile, True) Else oPDF.NewPDF()
                If LCase(Path.GetExtension(src)) = ".pdf" Then srcPDF.LoadFromFile(src, False)
                For Each p As Integer In pages
                    If LCase(Path.GetExtension(src)) = ".pdf" Then
                        If oPDF.ClonePage(srcPDF, p) <> GdPictureStatus.OK Then Throw New IOException("Cannot copy page " & p)
                    Else
                        GDImaging.TiffSelectPage(m_CurrentImage, p)
                        pageID = GDImaging.CreateClonedGdPictureImage(m_CurrentImage)
                        If mono Then GDImaging.ConvertTo1Bpp(pageID)
                        oPDF.AddImageFromGdPictureImage(pageID, False, True)
                        GDImaging.ReleaseGdPictureImage(pageID)
                    End If
                Next
                If Not Append Then oPDF.SetTitle(Path.GetFileNameWithoutExtension(outFile))
                If oPDF.SaveToFile(outFile) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & outFile)
            Finally
                oPDF.CloseDocument()
                srcPDF.CloseDocument()
            End Try
            Exit Sub
        End If
        Try
            If Append And ext = ".tif" Then docID = GDImaging.CreateGdPictureImageFromFile(outFile)
            For Each p As Integer In pages
                GDImaging.TiffSelectPage(m_CurrentImage, p)
                If docID = 0 Then docID = GDImaging.CreateClonedGdPictureImage(m_CurrentImage) Else GDImaging.TiffAppendPageFromGdPictureImage(docID, m_CurrentImage)
            Next
            If ext = ".tif" Then
                If GDImaging.SaveAsTIFF(docID, outFile, TiffCompression.TiffCompressionAUTO) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & outFile)
                Exit Sub
            End If
            Dim tmpTif As String = Path.Combine(Batch_Path(), "ocr.tif")
            Directory.CreateDirectory(Batch_Path())
            For i = 1 To GDImaging.TiffGetPageCount(docID)
                GDImaging.TiffSelectPage(docID, i)
                If mono Then GDImaging.ConvertTo1Bpp(docID)
            Next
            GDImaging.SaveAsTIFF(docID, tmpTif, TiffCompression.TiffCompressionAUTO)
            ' The searchable PDF, of the profile's OCR zone, is written (or appended) by Process Folder's OCR.
            InitOCR()
            If Not frmProcessFolder.OCRNicomZone(ButtonProps.OCRLocation, tmpTif, 1, pages.Count, outFile) Then Throw New IOException("OCR failed for " & outFile)
            File.Delete(tmpTif)
        Finally
            If docID <> 0 Then GDImaging.ReleaseGdPictureImage(docID)
        End Try
    End Sub

    ''' <summary>Appends every page of AddPDF to TargetPDF (which is created when missing).</summary>
    Public Sub gdMergePDF(ByVal TargetPDF As String, ByVal AddPDF As String)
        Dim oPDF As New GdPicturePDF
        Try
            If File.Exists(NP(TargetPDF)) Then oPDF.LoadFromFile(TargetPDF, True) Else oPDF.NewPDF()
            If oPDF.AppendPagesFromFile(AddPDF) <> GdPictureStatus.OK Then Throw New IOException("Cannot read " & AddPDF)
            If oPDF.SaveToFile(TargetPDF) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & TargetPDF)
        Catch ex As Exception
            WriteExceptionLog("gdMergePDF", ex.Message)
        Finally
            oPDF.CloseDocument()
        End Try
    End Sub

    ''' <summary>Writes the title, author, subject (or description) and keywords of inHeader into a PDF.</summary>
    Public Sub gdSavePDFProperties(ByVal inFile As String, ByVal inHeader As PDFHeader)
        Dim oPDF As New GdPicturePDF
        Try
            If oPDF.LoadFromFile(inFile, True) <> GdPictureStatus.OK Then Throw New IOException("Cannot read " & inFile)
            If inHeader.Title <> "" Then oPDF.SetTitle(inHeader.Title)
            If inHeader.Author <> "" Then oPDF.SetAuthor(inHeader.Author)
            If inHeader.Subject <> "" Or inHeader.Description <> "" Then oPDF.SetSubject(If(inHeader.Subject <> "", inHeader.Subject, inHeader.Description))
            If inHeader.Keywords <> "" Then oPDF.SetKeywords(inHeader.Keywords)
            If oPDF.SaveToFile(inFile) <> GdPictureStatus.OK Then Throw New IOException("Cannot write " & inFile)
        Catch ex As Exception
            WriteExceptionLog("gdSavePDFProperties", ex.Message)
        Finally
            oPDF.CloseDocument()
        End Try
    End Sub
End Module
