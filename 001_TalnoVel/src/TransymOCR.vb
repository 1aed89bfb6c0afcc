Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Module TransymOCR
    ' CloseHandle function in kernel32 dll, closes the handle created for the memory mapped file.
    Private Declare Function CloseHandle Lib "kernel32.dll" (ByVal handle As IntPtr) As Boolean

    '-------------------------------------------------------
    ' ---- These constants define the BITMAPINFOHEADER biCompression members ----

    Private Const DIB_RGB_COLORS As Integer = 0
    Private Const BI_RGB As Integer = 0
    Private Const BI_BITFIELDS As Integer = 3

    'CreateFileMapping api function in kernel32 library.
    Private Declare Function CreateFileMappingMy Lib "kernel32" Alias "CreateFileMappingA" (ByVal hFile As Integer, ByVal lpFileMappigAttributes As Integer, ByVal flProtect As Integer, ByVal dwMaximumSizeHigh As Integer, ByVal dwMaximumSizeLow As Integer, ByVal lpName As Integer) As IntPtr
    ' ---- flProtect -- Page Protection ----
    Private Const PAGE_READWRITE As Integer = 4

    '-------------------------------------------------------
    'MapViewOfFile api function in kernel32 library.
    Private Declare Function MapViewOfFileMy Lib "kernel32" Alias "MapViewOfFile" (ByVal hFileMappingObject As IntPtr, ByVal dwDesiredAccess As Integer, ByVal dwFileOffsetHigh As Integer, ByVal dwFileOffsetLow As Integer, ByVal dwNumberOfBytesToMap As Integer) As IntPtr
    ' ---- dwDesiredAccess -- Desired Access ----
    Private Const FILE_MAP_WRITE As Integer = 2

    '-------------------------------------------------------
    'UnmapViewOfFile api function in kernel32 library.
    Private Declare Function UnmapViewOfFileMy Lib "kernel32" Alias "UnmapViewOfFile" (ByVal lpBaseAddress As IntPtr) As Long
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal lpvDest As Integer, ByVal lpvSrc As IntPtr, ByVal cbCopy As Integer)

    ''' <summary>
    ''' This mirrors the leading fields of an extended result item. Two Shorts, a Single and four
    ''' Shorts make 16 bytes, which GetResults uses as part of the item stride, so field order and
    ''' types must not change.
    ''' </summary>
    Public Structure TOCRRESULTSITEMEXHDR
        Public StructId As Short
        Public OCRCha As Short
        Public Confidence As Single
        Public XPos As Short
        Public YPos As Short
        Public XDim As Short
        Public YDim As Short
    End Structure
    Private Declare Function GlobalLock Lib "kernel32" (ByVal hMem As System.IntPtr) As IntPtr
    Private Declare Function GlobalUnlock Lib "kernel32" (ByVal hMem As IntPtr) As Integer
    Private Declare Function GlobalFree Lib "kernel32" (ByVal hMem As IntPtr) As Integer
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
Public Structure RGBQUAD
        Public rgbBlue As Byte
        Public rgbGreen As Byte
        Public rgbRed As Byte
        Public rgbReserved As Byte
    End Structure

    ''' <summary>
    ''' This is written byte for byte into the shared buffer, so its 40-byte layout and field order
    ''' must stay as declared.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure BITMAPINFOHEADER
        Public biSize As Integer
        Public biWidth As Integer
        Public biHeight As Integer
        Public biPlanes As Short
        Public biBitCount As Short
        Public biCompression As Integer
        Public biSizeImage As Integer
        Public biXPelsPerMeter As Integer
        Public biYPelsPerMeter As Integer
        Public biClrUsed As Integer
        Public biClrImportant As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure BITMAPINFO
        Public bmih As BITMAPINFOHEADER

        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2), VBFixedArray(2)> _
        Public cols() As UInteger
    End Structure

    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    Private Enum OCRSTATES
        Idle = 0
        Active = 1
        Abort = 2
        AppClose = 3
    End Enum
    Private OCRState As OCRSTATES = OCRSTATES.AppClose
    '  Entry point from OCR program - use Data Access Component for batch job status
    Public Function OCRTransym(InFile As String, InPage As Integer, inMask As String, progressBar As System.Windows.Forms.ProgressBar) As String
        Dim JobNo As Integer, Results As String, Debug As Boolean, ProcessType As Integer, I As Integer
        Dim tempResults As String = "", JobInfo2 As TOCRDeclares.TOCRJOBINFO2, ImageHdnd As IntPtr = IntPtr.Zero
        Dim ResultsEx As TOCRDeclares.TOCRRESULTSEX
        Dim chCount As Char, MaskLen As Integer
        ResultsEx = New TOCRDeclares.TOCRRESULTSEX
        JobInfo2 = New TOCRDeclares.TOCRJOBINFO2
        ' kill off previous instance to avoid DI dialog
        Dim ret As Integer
        TOCRDeclares.TOCRSetConfig(-1, 0, 0)
        TOCRDeclares.TOCRShutdown(JobNo)
        ret = TOCRDeclares.TOCRInitialise(JobNo)
        ' CShort of a Boolean gives -1 for True and 0 for False. LineRemoveOff becomes -1 when
        ' grid-line removal is turned off in ButtonProps.
        TransymJOB.ProcessOptions.LineRemoveOff = CShort(ButtonProps.OCRRemoveGridLines = False)
        TransymJOB.ProcessOptions.NoiseRemoveOff = CShort(ButtonProps.OCRDespeckle = False)
        TransymJOB.ProcessOptions.DeshadeOff = 0
        Dim x As Boolean
        x = False
        If x = True Then
            TransymJOB.ProcessOptions.StructId = TransymJOB.ProcessOptions.StructId Or 8
        Else
            TransymJOB.ProcessOptions.StructId = TransymJOB.ProcessOptions.StructId And Not 8
        End If
        x = Not ButtonProps.OCRFast
        If x = True Then
            ProcessType = 0 ' 0 = full processing
        End If
        x = ButtonProps.OCRFast
        If x = True Then
            ProcessType = 2 ' 2 = OCR without despeckle, line remove, deshade
        End If
        ' Bits 32 and 64 of StructId are cleared, then ProcessType * 32 is written into them.
        ' ProcessType 2 sets only bit 64, and ProcessType 0 leaves both bits clear.
        TransymJOB.ProcessOptions.StructId = (TransymJOB.ProcessOptions.StructId And Not (32 Or 64)) Or (ProcessType * 32)
        x = ButtonProps.OCRThickenCharacters
        If x = True Then
        End If
        x = False
        If x = True Then

            'disable *all* chars
            For I = 0 To 255
                TransymJOB.ProcessOptions.DisableCharacter(I) = 1
            Next

            'in 6.1.10 simple form exclude all non alphanumeric characters
            inMask = ""
            If inMask = "" Then
                For I = 33 To 128
                    TransymJOB.ProcessOptions.DisableCharacter(I) = 0
                Next I
            End If
            For Each chCount In inMask
                TransymJOB.ProcessOptions.DisableCharacter(Asc(chCount)) = 0
            Next
        End If
        TransymJOB.InputFile = InFile
        TransymJOB.PageNo = InPage
        TransymJOB.JobType = 0 ' 0=OCR
        If OCRWait(JobNo, TransymJOB, progressBar) = True Then
            If GetResults(JobNo, ResultsEx) = True Then
                ' Item is only dimensioned when NumItems > 0, so Nothing here means no characters
                ' came back.
                If IsNothing(ResultsEx.Item) = False Then
                    If FormatResults(ResultsEx, tempResults) = True Then Return tempResults
                End If
            End If
        Else
            Return ""
        End If
        Return ""

    End Function
    Public Function OCRWait(ByVal JobNo As Int32, JobInfo2 As TOCRDeclares.TOCRJOBINFO2, progressBar As System.Windows.Forms.ProgressBar) As Boolean
        'loops until job completed or aborted
        Dim Angle As Integer = 0, mvarDebug As Integer, Err As Integer
        Dim Status As Integer
        Dim pcntComplete As Single
        Dim Result As Integer = TOCRDeclares.TOCRDoJob2(JobNo, JobInfo2)
        Dim ErrorMessage As String
        If Result = 0 Then
            ' -1 can never equal a rounded percentage, so the first successful reading always
            ' updates the bar.
            Dim pctCompletePrevious As Single = -1
            progressBar.Maximum = 100
            OCRState = OCRSTATES.Active
            While True
                Result = TOCRDeclares.TOCRGetJobStatusEx(JobNo, Status, pcntComplete, Err)
                If Result = 0 Then
                    ' The fraction is rounded to a whole percent and stored back, so the bar is
                    ' redrawn only when the percent changes. For example, 0.437 gives 44.
                    pcntComplete = CInt(pcntComplete * 100)
                    If pcntComplete <> pctCompletePrevious Then
                        ' Value outside 0 to 100 throws, so this relies on the engine reporting a
                        ' fraction between 0 and 1.
                        progressBar.Value = CInt(pcntComplete)
                        pctCompletePrevious = pcntComplete
                    End If
                End If
                ' The loop keeps polling only while Result and Status are both 0.
                If Status = 0 Then
                    System.Threading.Thread.Sleep(200)
                    ' Not doing this can cause the condition of a repaint message 
                    ' hogging the thread and "white screening" forms making the 
                    ' form unresponsive or invisible 
                    Application.DoEvents()
                End If
                ' Any state other than Active ends polling.
                If OCRState <> OCRSTATES.Active Then Exit While ' Abort Or close?
                If Result <> 0 Or Status <> 0 Then Exit While
            End While


            ' However the loop ended, the Status used below comes from this call.
            Result = TOCRDeclares.TOCRWaitForJob(JobNo, Status)
        End If
        If Result = 0 And Status = 1 Then ' page ok
            OCRWait = True
            progressBar.Value = 100
            ' The fourth argument here is Angle, not Err, so the engine's last value is stored as
            ' the rotation below. Angle is reset to 0 on the failure path.
            Result = TOCRDeclares.TOCRGetJobStatusEx(JobNo, Status, pcntComplete, Angle)
        Else
            OCRWait = False
            Angle = 0
            TOCRDeclares.TOCRGetConfig(JobNo, 0, mvarDebug)
            ' The error box appears only when the config value read for setting 0 is zero.
            If mvarDebug = 0 Then
                ' The engine writes into this preallocated 512-character buffer, so unused
                ' trailing spaces remain in the message.
                ErrorMessage = Space$(512)
                TOCRDeclares.TOCRGetJobStatusMsg(JobNo, ErrorMessage)
                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "OCRWait")
            End If
        End If
        ' Set on both paths; it is 0 after a failure.
        mvarAutoROtation = Angle ' Amount required to make page upright
    End Function

    Public Function GetResults(ByVal JobNo As Int32, ByRef Results As TOCRDeclares.TOCRRESULTS) As Boolean
        Dim Length As Integer, Filled As Boolean = False, Header As TOCRDeclares.TOCRRESULTSHEADER, Item As TOCRDeclares.TOCRRESULTSITEM, I As Integer, Marker As Integer, HeaderSize As Integer, ItemPtr As IntPtr, dataPtr As IntPtr, Item_Renamed() As Byte
        Dim resultsHandle As GCHandle
        ' Check results available and get size of buffer required to hold the results
        Results.Hdr.NumItems = 0

        ' The first call passes a null buffer only to learn the byte count. The second call fills
        ' a buffer of that size.
        If TOCRDeclares.TOCRGetJobResults(JobNo, Length, IntPtr.Zero) = 0 Then
            If Length > 0 Then ' Results available
                ReDim Item_Renamed(0 To Length - 1)
                For I = 0 To Length - 1
                    Item_Renamed(I) = 255
                Next I

                ' Pinned so the address handed to the engine cannot move during the call. It is
                ' freed before leaving this block whether or not the second call succeeds.
                resultsHandle = GCHandle.Alloc(Item_Renamed, GCHandleType.Pinned)
                'Get the Results
                Dim ocrRt As Integer = TOCRDeclares.TOCRGetJobResults(JobNo, Length, resultsHandle.AddrOfPinnedObject)
                If ocrRt = 0 Then


                    ' The buffer holds the header at offset 0, then NumItems fixed-size items back
                    ' to back. Length must cover all of them, or PtrToStructure reads past the
                    ' array.
                    Results.Hdr = CType(Marshal.PtrToStructure(resultsHandle.AddrOfPinnedObject, GetType(TOCRDeclares.TOCRRESULTSHEADER)), TOCRDeclares.TOCRRESULTSHEADER)
                    If Results.Hdr.NumItems > 0 Then ' Results available
                        ReDim Results.Item(0 To Results.Hdr.NumItems - 1)

                        ' Skip the header in the data
                        HeaderSize = Marshal.SizeOf(GetType(TOCRDeclares.TOCRRESULTSHEADER))
                        ' the marshal stores pieces of the filled array in the array of bytes
                        For Marker = 0 To Results.Hdr.NumItems - 1
                            ItemPtr = Marshal.UnsafeAddrOfPinnedArrayElement(Item_Renamed, HeaderSize)
                            Results.Item(Marker) = CType(Marshal.PtrToStructure(ItemPtr, GetType(TOCRDeclares.TOCRRESULTSITEM)), TOCRDeclares.TOCRRESULTSITEM)
                            HeaderSize = HeaderSize + Marshal.SizeOf(GetType(TOCRDeclares.TOCRRESULTSITEM))

                        Next Marker
                    End If
                    ' Set even when NumItems is 0, so callers must also check the items.
                    Filled = True
                End If
                resultsHandle.Free()
            End If
        End If
        Return Filled

    End Function
    Public Function GetResults(ByVal JobNo As Int32, ByRef ResultsEx As TOCRDeclares.TOCRRESULTSEX) As Boolean
        Dim Length As Integer, Filled As Boolean = False, Header As TOCRDeclares.TOCRRESULTSHEADER, headerEx As TOCRRESULTSITEMEXHDR, Item As TOCRDeclares.TOCRRESULTSITEMEXALT, I As Integer, Marker As Integer, HeaderSize As Integer, ItemPtr As IntPtr, dataPtr As IntPtr, Item_Renamed() As Byte
        Dim resultsHandle As GCHandle
        ' Check results available and get size of buffer required to hold the results
        ResultsEx.Hdr.NumItems = 0

        If TOCRDeclares.TOCRGetJobResultsEx(JobNo, 1, Length, IntPtr.Zero) = 0 Then
            If Length > 0 Then ' Results available
                ReDim Item_Renamed(0 To Length - 1)


                resultsHandle = GCHandle.Alloc(Item_Renamed, GCHandleType.Pinned)
                'Get the Results
                If TOCRDeclares.TOCRGetJobResultsEx(JobNo, 1, Length, resultsHandle.AddrOfPinnedObject) = 0 Then


                    ResultsEx.Hdr = CType(Marshal.PtrToStructure(resultsHandle.AddrOfPinnedObject, GetType(TOCRDeclares.TOCRRESULTSHEADER)), TOCRDeclares.TOCRRESULTSHEADER)
                    If ResultsEx.Hdr.NumItems > 0 Then ' Results available
                        ReDim ResultsEx.Item(0 To ResultsEx.Hdr.NumItems - 1)

                        ' Skip the header in the data
                        HeaderSize = Marshal.SizeOf(GetType(TOCRDeclares.TOCRRESULTSHEADER))
                        ' the marshal stores pieces of the filled array in the array of bytes
                        For Marker = 0 To ResultsEx.Hdr.NumItems - 1
                            ' Each extended item is a 16-byte TOCRRESULTSITEMEXHDR followed by
                            ' five TOCRRESULTSITEMEXALT records. Item k therefore starts at header
                            ' size + k * (16 + 5 * alt size). HeaderSize carries this running
                            ' offset across both loops.
                            ItemPtr = Marshal.UnsafeAddrOfPinnedArrayElement(
                                    Item_Renamed, HeaderSize)

                            headerEx = CType(Marshal.PtrToStructure(ItemPtr, GetType(TOCRRESULTSITEMEXHDR)), TOCRRESULTSITEMEXHDR)
                            With ResultsEx.Item(Marker)
                                .Initialize() 'inc 4.5.12 084
                                .StructId = headerEx.StructId
                                .OCRCha = headerEx.OCRCha
                                .Confidence = headerEx.Confidence
                                .XPos = headerEx.XPos
                                .YPos = headerEx.YPos
                                .XDim = headerEx.XDim
                                .YDim = headerEx.YDim
                                HeaderSize = HeaderSize + Marshal.SizeOf(GetType(TOCRRESULTSITEMEXHDR))
                                ' Exactly five alternatives are read per item. The count must
                                ' match the buffer layout, or every following item is read from
                                ' the wrong offset.
                                For I = 0 To 4
                                    ItemPtr = Marshal.UnsafeAddrOfPinnedArrayElement(Item_Renamed, HeaderSize)
                                    .Alt(I) = CType(Marshal.PtrToStructure(ItemPtr, GetType(TOCRDeclares.TOCRRESULTSITEMEXALT)), TOCRDeclares.TOCRRESULTSITEMEXALT)

                                    HeaderSize = HeaderSize + Marshal.SizeOf(GetType(TOCRDeclares.TOCRRESULTSITEMEXALT))
                                Next I
                            End With
                        Next Marker
                    End If
                    ' True even with zero items. OCRTransym then finds Item still Nothing and
                    ' returns an empty string.
                    Filled = True
                End If
                resultsHandle.Free()

            End If

        End If
        Return Filled

    End Function
    Public Function FormatResults(ByVal Results As TOCRDeclares.TOCRRESULTS, ByRef Answer As String) As Boolean
        Dim x As Integer, OK As Boolean
        OK = False : Answer = ""
        If Results.Hdr.NumItems > 0 Then ' Results available
            For x = 0 To Results.Hdr.NumItems - 1
                ' A carriage return becomes CR LF so lines break in Windows text. Codes 128 to 255
                ' go through the current ANSI code page via Chr.
                If Chr(Results.Item(x).OCRCha) = vbCr Then
                    Answer = Answer & vbCrLf
                Else
                    Answer = Answer & Chr(Results.Item(x).OCRCha)
                End If
            Next x
            OK = True
        Else
            ' A modal box, so a batch run stops here until it is dismissed.
            MsgBox("No results returned", MsgBoxStyle.Information, "FormatResults")
        End If
        Return OK
    End Function
    Public Function FormatResults(ByVal ResultsEx As TOCRDeclares.TOCRRESULTSEX, ByRef Answer As String) As Boolean
        Dim x As Integer, OK As Boolean
        ' Unlike the other overload, Answer is not cleared; text is appended to whatever the
        ' caller passes in.
        OK = False
        If ResultsEx.Hdr.NumItems > 0 Then ' Results available
            For x = 0 To ResultsEx.Hdr.NumItems - 1
                If Chr(ResultsEx.Item(x).OCRCha) = vbCr Then
                    Answer = Answer & vbCrLf
                Else
                    Answer = Answer & Chr(ResultsEx.Item(x).OCRCha)
                End If
            Next x
            OK = True
        Else
            MsgBox("No results returned", MsgBoxStyle.Information, "FormatResults")
        End If
        Return OK
    End Function
    Private Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Boolean
    Private Declare Function SelectObject Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal hObject As IntPtr) As IntPtr
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    Private Declare Function CreateDIBSection Lib "gdi32.dll" (ByVal hdc As IntPtr, ByRef pbmi As BITMAPINFO, ByVal iUsage As UInteger, ByRef ppvBits As IntPtr, ByVal hSection As IntPtr, ByVal dwOffset As UInteger) As IntPtr
    Private Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hRefDC As IntPtr) As IntPtr
    Private Const SRCCOPY As Integer = &HCC0020
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Boolean
    Private Declare Function GetDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Private Function ConvertTo1bpp(ByVal BMPIn As Bitmap) As Bitmap
        Dim hbmOld, hbm1bpp As IntPtr
        Dim ppvBits As IntPtr
        Dim bmi As New BITMAPINFO()
        Dim hdc, hdcMem As IntPtr
        Dim BMP1bpp As Bitmap

        ' Create an unmanaged GDI Bitmap in memory from the original Bitmap (returned as an HBITMAP).
        hbmOld = BMPIn.GetHbitmap()

        ' Define the Header of our new 1bpp HBitmap.
        With bmi.bmih
            .biSize = Marshal.SizeOf(bmi.bmih)
            .biWidth = BMPIn.Width
            .biHeight = BMPIn.Height
            .biPlanes = 1
            .biBitCount = 1
            .biCompression = BI_RGB
            'result to sizeImage in original code was out of range for single INT
            .biSizeImage = CInt((((BMPIn.Width + 7) And &HFFFFFFF8L) >> 3) * BMPIn.Height)
            ' Dots per inch to pixels per metre: 300 dpi * 100 / 2.54 gives about 11811.
            .biXPelsPerMeter = Convert.ToInt32(BMPIn.HorizontalResolution * 100 / 2.54)
            .biYPelsPerMeter = Convert.ToInt32(BMPIn.VerticalResolution * 100 / 2.54)
            .biClrUsed = 2
            .biClrImportant = 2
        End With

        ' Define the Color Palette of our new 1bpp Bitmap.
        ReDim bmi.cols(0 To 1)
        ' Index 0 is black and index 1 is white. cols must have exactly the two slots that
        ' SizeConst:=2 marshals after the header.
        bmi.cols(0) = Convert.ToUInt32(&H0) ' Black.
        bmi.cols(1) = Convert.ToUInt32(&HFFFFFF) ' White.

        ' Return a pointer to the empty 1bpp HBitmap.
        hbm1bpp = CreateDIBSection(IntPtr.Zero, bmi, Convert.ToUInt32(DIB_RGB_COLORS), ppvBits, IntPtr.Zero, Convert.ToUInt32(0))

        hdc = GetDC(IntPtr.Zero)
        ' Each bitmap needs its own memory DC so BitBlt can copy between them.
        hdcMem = CreateCompatibleDC(hdc) ' Get the device context of the old HBitmap.
        SelectObject(hdcMem, hbmOld)
        Dim hdcOdd As IntPtr

        hdcOdd = CreateCompatibleDC(hdc)   ' Get the device context of the new 1bpp HBitmap.
        SelectObject(hdcOdd, hbm1bpp)
        BitBlt(hdcOdd, 0, 0, BMPIn.Width, BMPIn.Height, hdcMem, 0, 0, SRCCOPY)  ' Copy old onto new.

        BMP1bpp = Image.FromHbitmap(hbm1bpp)  ' Create a managed version of non-palletised.
        DeleteDC(hdcMem) ' Clean up the mess!
        DeleteDC(hdcOdd)
        ReleaseDC(IntPtr.Zero, hdc)
        ' GetHbitmap and CreateDIBSection both return GDI bitmaps owned by this method.
        ' FromHbitmap has already copied the bits, so both must be deleted here, after the DCs
        ' holding them.
        DeleteObject(hbmOld)
        DeleteObject(hbm1bpp)

        Return BMP1bpp
    End Function


    Private Function ConvertBitmapToMMF( _
    ByVal BMPIn As Bitmap, _
    Optional ByVal DiscardBitmap As Boolean = True, _
    Optional ByVal ConvertTo1Bit As Boolean = True _
    ) As IntPtr
        ' Declare variables.
        Dim BMP2Process As Bitmap

        Dim TOCR_handle As IntPtr = IntPtr.Zero

        ' pMMF is a pointer to the memory area of the
        ' OCR Memory Mapped File.
        Dim pMMF As IntPtr = IntPtr.Zero

        ' pCopy is a pointer to the memory area of the
        ' Bitmap to be processed.
        ' It needs to be Pinned so that it cannot ever
        ' be moved around in memory due to garbage 
        ' collection.
        Dim pCopy As IntPtr = IntPtr.Zero

        ' pImage points to the memory area of the Bitmap
        Dim pImage As IntPtr

        ' Object containing OCR Header.
        Dim BMPInfoHead As New BITMAPINFOHEADER

        ' Object containing OCR Header.
        Dim HeaderData() As Byte

        ' Id needed to pin the HeaderData array.
        Dim PinnedHeaderData As GCHandle

        ' cbImage is the total size of Bitmap. 
        Dim cbImage As Integer


        ' cbCopy is the count of bytes to copy for our
        ' Bitmap image.
        Dim cbCopy As Integer


        ' cbBI is the total byte count of the header,
        ' the palette colors and the bitmap bits, which
        ' is also the size of the OCR Memory Mapped File.
        Dim cbBI As Integer

        ' NumOfBitmapColors holds the total number of 
        ' colors of the Bitmap palette.
        Dim NumOfBitmapColors As Integer

        Dim ColorsUsed As RGBQUAD

        Dim I, BMPTableCount, BMPifsizeCount As Integer
        Dim BMPFileSize As Integer

        ' srcDataPtr is set to the value returned by Scan0
        ' and is used later to load example data into the
        ' file map.
        Dim srcDataPtr As IntPtr

        ' bmpData then holds information about the Original
        ' bitmap to be used to further prepare our modified
        ' copy.
        Dim bmpData As BitmapData

        ' Now begin the process of sending the gBitmap to the 
        ' OCR Process to be classified. 

        If DiscardBitmap Then
            ' Ownership rule: when DiscardBitmap is True, the caller's bitmap is always disposed.
            ' It is disposed here after conversion, or below as BMP2Process when it is passed
            ' through unconverted.
            If ConvertTo1Bit Then
                ' Convert to 1bpp for faster copy.
                BMP2Process = ConvertTo1bpp(BMPIn)

                ' Discard the original bitmap.
                BMPIn.Dispose()
                BMPIn = Nothing
            Else
                ' Just pass a reference to the original bitmap.
                BMP2Process = BMPIn
            End If
        Else ' DiscardBitmap = False
            ' When DiscardBitmap is False, only a converted copy or a clone is processed and
            ' disposed, so the caller's bitmap survives.
            If ConvertTo1Bit Then
                ' No need to alter original bitmap.
                ' Convert to 1bpp for faster copy.
                BMP2Process = ConvertTo1bpp(BMPIn)
            Else
                ' We need to clone the bitmap so we don't affect the 
                ' original.
                BMP2Process = BMPIn.Clone(New Rectangle(New Point, BMPIn.Size), BMPIn.PixelFormat)

            End If
        End If

        ' Finally (always) adjust for the bug.
        BMP2Process.RotateFlip(RotateFlipType.RotateNoneFlipY)


        bmpData = BMP2Process.LockBits(New Rectangle(New Point, BMP2Process.Size), ImageLockMode.ReadOnly, BMP2Process.PixelFormat)
        ' Stride includes the row padding to 4 bytes, so cbCopy covers whole padded rows. At 1bpp,
        ' width 1001 needs 126 bytes but has a stride of 128.
        cbCopy = bmpData.Stride * BMP2Process.Height
        ' Only indexed formats carry a colour table. The 16, 24 and 32 bit cases reset the count
        ' to 0, so no palette bytes are reserved.
        NumOfBitmapColors = BMP2Process.Palette.Entries.Length

        With BMPInfoHead
            .biWidth = BMP2Process.Width
            .biHeight = BMP2Process.Height
            .biPlanes = 1
            .biSize = Marshal.SizeOf(BMPInfoHead)

            .biClrImportant = 0
            .biCompression = 0
            .biSizeImage = cbCopy
            .biXPelsPerMeter = BMP2Process.HorizontalResolution * 100 / 2.54
            .biYPelsPerMeter = BMP2Process.VerticalResolution * 100 / 2.54
            Select Case BMP2Process.PixelFormat
                Case PixelFormat.Format1bppIndexed
                    .biBitCount = 1
                Case PixelFormat.Format4bppIndexed
                    .biBitCount = 4
                Case PixelFormat.Format8bppIndexed
                    .biBitCount = 8
                Case PixelFormat.Format16bppArgb1555, PixelFormat.Format16bppGrayScale, _
                    PixelFormat.Format16bppRgb555, PixelFormat.Format16bppRgb565
                    .biBitCount = 16
                    NumOfBitmapColors = 0
                Case PixelFormat.Format24bppRgb
                    .biBitCount = 24
                    NumOfBitmapColors = 0
                Case PixelFormat.Format32bppArgb, PixelFormat.Format32bppPArgb, _
                    PixelFormat.Format32bppRgb
                    .biBitCount = 32
                    NumOfBitmapColors = 0
            End Select
            .biClrUsed = NumOfBitmapColors
        End With

        ' Packed DIB layout is header, then palette, then pixel rows. For 1bpp, width 1001 and
        ' height 10: 40 + 2 * 4 + 128 * 10 = 1328 bytes.
        cbBI = Marshal.SizeOf(BMPInfoHead) + _
               (NumOfBitmapColors * Marshal.SizeOf(GetType(RGBQUAD))) + cbCopy



        ' ReDim takes an upper bound, so the array holds cbBI + 1 bytes. Only cbBI bytes are
        ' copied into the mapping.
        ReDim HeaderData(cbBI)

        ' The pin is needed only for UnsafeAddrOfPinnedArrayElement and StructureToPtr.
        ' Marshal.Copy below takes the array itself, so the handle can be freed first.
        PinnedHeaderData = GCHandle.Alloc(HeaderData,
                                GCHandleType.Pinned)

        Marshal.StructureToPtr(BMPInfoHead,
            PinnedHeaderData.AddrOfPinnedObject, True)


        'Loop thru the pallette for information about the original bitmap.
        BMPTableCount = Marshal.SizeOf(BMPInfoHead)

        For I = 0 To NumOfBitmapColors - 1
            ColorsUsed.rgbRed = BMP2Process.Palette.Entries(I).R
            ColorsUsed.rgbGreen = BMP2Process.Palette.Entries(I).G
            ColorsUsed.rgbBlue = BMP2Process.Palette.Entries(I).B
            Marshal.StructureToPtr(ColorsUsed,
          Marshal.UnsafeAddrOfPinnedArrayElement(HeaderData, BMPTableCount), False)
            BMPTableCount += Marshal.SizeOf(ColorsUsed)
        Next

        'We no longer need the GCHandle 'holder' that was keeping the
        'HeaderData loaded into memory.
        PinnedHeaderData.Free()

        'Copy memory from the bitmap to our Array
        Marshal.Copy(bmpData.Scan0, HeaderData, BMPTableCount, cbCopy)

        'We are finished with the Bitmap2Process- it's has been 'virtually'
        'copied into our Memory Map so destroy it here.
        BMP2Process.UnlockBits(bmpData)
        bmpData = Nothing

        BMP2Process.Dispose()
        BMP2Process = Nothing


        'Create the file mapping with the required size
        TOCR_handle = CreateFileMappingMy(-1, 0, PAGE_READWRITE, 0, cbBI, 0)

        If Not TOCR_handle.Equals(IntPtr.Zero) Then

            'map the file to memory
            pMMF = MapViewOfFileMy(TOCR_handle, FILE_MAP_WRITE, 0, 0, 0)

            If pMMF.Equals(IntPtr.Zero) Then

                'it fails, close the handle and return
                CloseHandle(TOCR_handle)

            Else

                ' Copy information to the Memory Mapped File.
                Marshal.Copy(HeaderData, 0, pMMF, cbBI)

                'close the mapping
                UnmapViewOfFileMy(pMMF)
                ConvertBitmapToMMF = TOCR_handle


            End If


        End If

        HeaderData = Nothing

        ' The return value stays IntPtr.Zero unless both the mapping and the view succeed.
        If TOCR_handle.Equals(IntPtr.Zero) Then
            MsgBox("Failed to convert bitmap", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "ConvertBitmapToMMF")
        End If


    End Function

End Module
