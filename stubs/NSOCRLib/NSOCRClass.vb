' Stands in for the Nicomsoft OCR COM engine (NSOCRLib.NSOCRClass). Recognition is handed on to Debian's
' tesseract-ocr, PDF pages are rendered with poppler's pdftoppm, and the saver joins tesseract's searchable
' page PDFs with PDFsharp. Results above &H70000000 are errors, as the callers test them.
Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace Global.NSOCRLib
    Public Class NSOCRClass
        Private Const ERR_FILE As Integer = &H70000001, ERR_PARAM As Integer = &H70000002, ERR_FAIL As Integer = &H70000003
        Private Const ERR_BUSY As Integer = &H7000001B, STEP_ZONING As Integer = 112

        Private Class ImgData
            Public Cfg As Dictionary(Of String, String), Dir As String, Pages As New List(Of String), Sizes As New List(Of Size)
            Public Dpi As Integer, Page As Integer, Blocks As New List(Of Rectangle), Text As String = "", PagePdf As String
            Public Job As Thread, JobRes As Integer
        End Class

        Private Class SvrData
            Public Dir As String = NewDir(), Pages As New List(Of String), Info As New Dictionary(Of Integer, String)
        End Class

        ' Handles are process-wide, like the engine's; a config handle and its OCR handle share one option table.
        Private Shared ReadOnly Objs As New Dictionary(Of Integer, Object)
        Private Shared LastHandle As Integer

        Private Shared Function NewHandle(o As Object) As Integer
            SyncLock Objs
                LastHandle += 1 : Objs(LastHandle) = o : Return LastHandle
            End SyncLock
        End Function

        Private Shared Function GetObj(Of T As Class)(h As Integer) As T
            Dim o As Object = Nothing
            SyncLock Objs
                Objs.TryGetValue(h, o)
            End SyncLock
            Return TryCast(o, T)
        End Function

        Private Shared Function Release(h As Integer) As Integer
            SyncLock Objs
                Return If(Objs.Remove(h), 0, ERR_PARAM)
            End SyncLock
        End Function

        Private Shared Function NewDir() As String
            Dim d = Path.Combine(Path.GetTempPath(), "nsocr-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(d) : Return d
        End Function

        Private Shared Function Run(exe As String, args As String, Optional ByRef output As String = Nothing) As Integer
            Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True,
                .RedirectStandardError = True, .CreateNoWindow = True, .StandardOutputEncoding = Text.Encoding.UTF8}
            Using p = Process.Start(psi)
                Dim drainErr = p.StandardError.ReadToEndAsync()
                output = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return p.ExitCode
            End Using
        End Function

        ''' <summary>
        ''' Returns 0 without preparing anything, unlike the engine's own Engine_Initialize, which
        ''' loads and starts the engine before other calls can work. Here tesseract and pdftoppm are
        ''' only started later, by the calls that need them.
        ''' </summary>
        Public Function Engine_Initialize() As Integer
            Return 0
        End Function

        Public Function Engine_Uninitialize() As Integer
            Return 0
        End Function

        Public Function Engine_GetVersion(ByRef Version As String) As Integer
            Dim s As String = ""
            ' Gives the first line of tesseract's own version output, not the engine's version
            ' string, and gives ERR_FAIL when tesseract exits with a non-zero code.
            If Run("tesseract", "--version", s) <> 0 Then Return ERR_FAIL
            Version = s.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)(0).Trim()
            Return 0
        End Function

        Public Function Cfg_Create(ByRef CfgObj As Integer) As Integer
            CfgObj = NewHandle(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))
            Return 0
        End Function

        Public Function Cfg_Destroy(CfgObj As Integer) As Integer
            Return Release(CfgObj)
        End Function

        ' The file holds "[Section]" lines and "Name=Value" lines; the option is then "Section/Name".
        Public Function Cfg_LoadOptions(CfgObj As Integer, FileName As String) As Integer
            Dim cfg = GetObj(Of Dictionary(Of String, String))(CfgObj)
            If cfg Is Nothing Then Return ERR_PARAM
            If Not File.Exists(FileName) Then Return ERR_FILE
            Dim section = ""
            For Each raw In File.ReadAllLines(FileName)
                Dim line = raw.Trim(), eq = line.IndexOf("="c)
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    section = line.Substring(1, line.Length - 2).Trim() & "/"
                ElseIf eq > 0 AndAlso Not line.StartsWith(";") Then
                    cfg(section & line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
                End If
            Next
            Return 0
        End Function

        ''' <summary>
        ''' BlockType is ignored, so one value serves every block type, whereas the engine can keep
        ''' an option separately for each block type.
        ''' </summary>
        Public Function Cfg_GetOption(CfgObj As Integer, BlockType As Integer, OptionPath As String, ByRef OptionValue As String) As Integer
            Dim cfg = GetObj(Of Dictionary(Of String, String))(CfgObj)
            If cfg Is Nothing OrElse Not cfg.TryGetValue(OptionPath, OptionValue) Then OptionValue = "" : Return ERR_PARAM
            Return 0
        End Function

        ''' <summary>
        ''' As in Cfg_GetOption, BlockType is ignored: the value is stored once for all block types.
        ''' </summary>
        Public Function Cfg_SetOption(CfgObj As Integer, BlockType As Integer, OptionPath As String, OptionValue As String) As Integer
            Dim cfg = GetObj(Of Dictionary(Of String, String))(CfgObj)
            If cfg Is Nothing Then Return ERR_PARAM
            cfg(OptionPath) = OptionValue
            Return 0
        End Function

        Public Function Ocr_Create(CfgObj As Integer, ByRef OcrObj As Integer) As Integer
            Dim cfg = GetObj(Of Dictionary(Of String, String))(CfgObj)
            If cfg Is Nothing Then Return ERR_PARAM
            OcrObj = NewHandle(cfg)
            Return 0
        End Function

        Public Function Ocr_Destroy(OcrObj As Integer) As Integer
            Return Release(OcrObj)
        End Function

        Public Function Img_Create(OcrObj As Integer, ByRef ImgObj As Integer) As Integer
            Dim cfg = GetObj(Of Dictionary(Of String, String))(OcrObj)
            If cfg Is Nothing Then Return ERR_PARAM
            ImgObj = NewHandle(New ImgData With {.Cfg = cfg})
            Return 0
        End Function

        Public Function Img_Destroy(ImgObj As Integer) As Integer
            Img_Unload(ImgObj)
            Return Release(ImgObj)
        End Function

        ' Waits for a running recognition of the image before its pages are read or changed.
        Private Shared Function GetImg(h As Integer) As ImgData
            Dim img = GetObj(Of ImgData)(h)
            If img IsNot Nothing AndAlso img.Job IsNot Nothing Then img.Job.Join()
            Return img
        End Function

        Public Function Img_Unload(ImgObj As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing Then Return ERR_PARAM
            If img.Dir IsNot Nothing Then Directory.Delete(img.Dir, True)
            img.Dir = Nothing : img.Page = 0 : img.Pages.Clear() : img.Sizes.Clear() : img.Blocks.Clear() : img.Text = "" : img.PagePdf = Nothing
            Return 0
        End Function

        ' Every page goes to a PNG in the image's own folder: PDF pages through pdftoppm at 300 dpi,
        ' image files (multi-page TIFF too) through System.Drawing; a file without a resolution counts as 300 dpi.
        Public Function Img_LoadFile(ImgObj As Integer, FileName As String) As Integer
            If Img_Unload(ImgObj) <> 0 Then Return ERR_PARAM
            Dim img = GetImg(ImgObj)
            Try
                Dim data = File.ReadAllBytes(FileName)
                img.Dir = NewDir()
                If data.Length > 4 AndAlso Text.Encoding.ASCII.GetString(data, 0, 4) = "%PDF" Then
                    Dim src = Path.Combine(img.Dir, "in.pdf")
                    File.WriteAllBytes(src, data)
                    If Run("pdftoppm", "-r 300 -png """ & src & """ """ & Path.Combine(img.Dir, "p") & """") <> 0 Then Throw New IOException()
                    Dim files = Directory.GetFiles(img.Dir, "p-*.png")
                    Array.Sort(files, StringComparer.Ordinal)
                    img.Pages.AddRange(files)
                    img.Dpi = 300
                    For Each f In img.Pages
                        Using b As New Bitmap(f)
                            img.Sizes.Add(b.Size)
                        End Using
                    Next
                Else
                    Using ms As New MemoryStream(data), pic = Image.FromStream(ms)
                        img.Dpi = If(pic.HorizontalResolution < 70, 300, CInt(pic.HorizontalResolution))
                        For i = 0 To pic.GetFrameCount(FrameDimension.Page) - 1
                            pic.SelectActiveFrame(FrameDimension.Page, i)
                            Dim f = Path.Combine(img.Dir, "p-" & i.ToString("0000") & ".png")
                            pic.Save(f, ImageFormat.Png)
                            img.Pages.Add(f) : img.Sizes.Add(pic.Size)
                        Next
                    End Using
                End If
                If img.Pages.Count = 0 Then Throw New IOException()
                Return 0
            Catch ex As Exception
                Img_Unload(ImgObj)
                Return ERR_FILE
            End Try
        End Function

        Public Function Img_GetPageCount(ImgObj As Integer) As Integer
            Dim img = GetImg(ImgObj)
            Return If(img Is Nothing, ERR_PARAM, img.Pages.Count)
        End Function

        Public Function Img_SetPage(ImgObj As Integer, PageIndex As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing OrElse PageIndex < 0 OrElse PageIndex >= img.Pages.Count Then Return ERR_PARAM
            img.Page = PageIndex : img.Blocks.Clear() : img.Text = "" : img.PagePdf = Nothing
            Return 0
        End Function

        Public Function Img_GetSize(ImgObj As Integer, ByRef Width As Integer, ByRef Height As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing OrElse img.Pages.Count = 0 Then Return ERR_PARAM
            Width = img.Sizes(img.Page).Width : Height = img.Sizes(img.Page).Height
            Return 0
        End Function

        Public Function Img_AddBlock(ImgObj As Integer, Xpos As Integer, Ypos As Integer, Width As Integer, Height As Integer, ByRef BlkObj As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing Then Return ERR_PARAM
            img.Blocks.Add(New Rectangle(Xpos, Ypos, Width, Height))
            ' BlkObj gets the block's 1-based position in the image's list rather than a handle
            ' from the shared table, unlike the engine, whose block handle is an object that
            ' further block calls take.
            BlkObj = img.Blocks.Count
            Return 0
        End Function

        Public Function Img_DeleteAllBlocks(ImgObj As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing Then Return ERR_PARAM
            img.Blocks.Clear()
            Return 0
        End Function

        ' Flags: 0 = wait for the result, 1 = run in the background, 2 = only report whether that run is
        ' still going (ERR_BUSY) or its result. Recognition belongs to the steps from zoning on.
        Public Function Img_OCR(ImgObj As Integer, FirstStep As Integer, LastStep As Integer, Flags As Integer) As Integer
            ' Only LastStep is looked at, and FirstStep is ignored, while the engine runs each
            ' step from FirstStep to LastStep in turn. For example, LastStep 111 returns 0 without
            ' reading anything, and any LastStep from 112 on runs the whole recognition.
            Return StartJob(ImgObj, Flags, Function(img) If(LastStep < STEP_ZONING, 0, Recognize(img)))
        End Function

        ' Recognises PageCount pages from FirstPage (a negative or too large count means to the last page)
        ' and adds each to the saver when one is given. Flags as for Img_OCR in the low byte.
        Public Function Ocr_ProcessPages(ImgObj As Integer, SvrObj As Integer, FirstPage As Integer, PageCount As Integer, Reserved As Integer, Flags As Integer) As Integer
            Return StartJob(ImgObj, Flags, Function(img)
                                               Dim last = If(PageCount < 0, img.Pages.Count, Math.Min(img.Pages.Count, FirstPage + PageCount)) - 1
                                               If FirstPage < 0 OrElse FirstPage > last Then Return ERR_PARAM
                                               For p = FirstPage To last
                                                   img.Page = p : img.Blocks.Clear() : img.PagePdf = Nothing
                                                   Dim r = Recognize(img)
                                                   If r = 0 AndAlso SvrObj <> 0 Then r = AddPage(SvrObj, img)
                                                   If r <> 0 Then Return r
                                               Next
                                               Return 0
                                           End Function)
        End Function

        Private Function StartJob(ImgObj As Integer, Flags As Integer, work As Func(Of ImgData, Integer)) As Integer
            Dim img = GetObj(Of ImgData)(ImgObj)
            If img Is Nothing Then Return ERR_PARAM
            If (Flags And &HFF) = 2 Then Return If(img.Job IsNot Nothing AndAlso img.Job.IsAlive, ERR_BUSY, img.JobRes)
            GetImg(ImgObj)
            If img.Pages.Count = 0 Then Return ERR_PARAM
            If (Flags And &HFF) <> 1 Then img.Job = Nothing : img.JobRes = work(img) : Return img.JobRes
            img.JobRes = ERR_BUSY
            img.Job = New Thread(Sub() img.JobRes = work(img)) With {.IsBackground = True}
            img.Job.Start()
            Return 0
        End Function

        ' Whole page: one tesseract pass gives the text and the searchable page PDF. With blocks: each
        ' block is cut out of the page and read on its own; the page PDF is then made when it is saved.
        Private Shared Function Recognize(img As ImgData) As Integer
            Dim page = img.Pages(img.Page), outBase = Path.Combine(img.Dir, "r")
            img.Text = "" : img.PagePdf = Nothing
            If img.Blocks.Count = 0 Then
                If Tesseract(img, page, outBase, "txt pdf") <> 0 Then Return ERR_FAIL
                img.Text = File.ReadAllText(outBase & ".txt") : img.PagePdf = outBase & ".pdf"
            Else
                Dim parts As New List(Of String), crop = Path.Combine(img.Dir, "blk.png")
                For Each blk In img.Blocks
                    Using src As New Bitmap(page)
                        Dim r = Rectangle.Intersect(blk, New Rectangle(Point.Empty, src.Size))
                        If r.Width <= 0 OrElse r.Height <= 0 Then Continue For
                        Using b As New Bitmap(r.Width, r.Height), g = Graphics.FromImage(b)
                            g.Clear(Color.White)
                            g.DrawImage(src, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
                            b.Save(crop, ImageFormat.Png)
                        End Using
                    End Using
                    If Tesseract(img, crop, outBase, "txt") <> 0 Then Return ERR_FAIL
                    parts.Add(File.ReadAllText(outBase & ".txt").Trim())
                Next
                img.Text = String.Join(vbLf, parts)
            End If
            img.Text = img.Text.Replace(ChrW(12), "").TrimEnd().Replace(vbLf, vbCrLf)
            Return 0
        End Function

        ' Main/EnabledChars becomes tesseract's whitelist, ImgAlizer/AutoRotate its orientation detection.
        Private Shared Function Tesseract(img As ImgData, input As String, outBase As String, kinds As String) As Integer
            Dim conf = Path.Combine(img.Dir, "tess.cfg"), v As String = Nothing, args = ""
            File.WriteAllText(conf, If(img.Cfg.TryGetValue("Main/EnabledChars", v) AndAlso v <> "", "tessedit_char_whitelist " & v & vbLf, ""))
            If img.Cfg.TryGetValue("ImgAlizer/AutoRotate", v) AndAlso v = "1" Then args &= " --psm 1"
            Return Run("tesseract", """" & input & """ """ & outBase & """ --dpi " & img.Dpi & args & " """ & conf & """ " & kinds)
        End Function

        Public Function Img_GetImgText(ImgObj As Integer, ByRef TextStr As String, Flags As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing Then Return ERR_PARAM
            TextStr = img.Text
            Return 0
        End Function

        ''' <summary>
        ''' Format is ignored: every saver here writes a PDF, whereas the engine's saver writes the
        ''' format asked for, such as plain text or RTF.
        ''' </summary>
        Public Function Svr_Create(CfgObj As Integer, Format As Integer, ByRef SvrObj As Integer) As Integer
            If GetObj(Of Dictionary(Of String, String))(CfgObj) Is Nothing Then Return ERR_PARAM
            SvrObj = NewHandle(New SvrData)
            Return 0
        End Function

        Public Function Svr_Destroy(SvrObj As Integer) As Integer
            Dim svr = GetObj(Of SvrData)(SvrObj)
            If svr Is Nothing Then Return ERR_PARAM
            Directory.Delete(svr.Dir, True)
            Return Release(SvrObj)
        End Function

        Public Function Svr_NewDocument(SvrObj As Integer) As Integer
            Dim svr = GetObj(Of SvrData)(SvrObj)
            If svr Is Nothing Then Return ERR_PARAM
            svr.Pages.Clear() : svr.Info.Clear()
            Return 0
        End Function

        Public Function Svr_AddPage(SvrObj As Integer, ImgObj As Integer, Flags As Integer) As Integer
            Dim img = GetImg(ImgObj)
            If img Is Nothing OrElse img.Pages.Count = 0 Then Return ERR_PARAM
            Return AddPage(SvrObj, img)
        End Function

        Private Shared Function AddPage(SvrObj As Integer, img As ImgData) As Integer
            Dim svr = GetObj(Of SvrData)(SvrObj)
            If svr Is Nothing Then Return ERR_PARAM
            If img.PagePdf Is Nothing Then
                Dim outBase = Path.Combine(img.Dir, "s"), input = img.Pages(img.Page)
                ' With blocks tesseract reads a copy of the page that is white outside them, so the text
                ' layer holds their words only; the whole page is then drawn over that copy.
                If img.Blocks.Count > 0 Then
                    input = Path.Combine(img.Dir, "mask.png")
                    Using src As New Bitmap(img.Pages(img.Page)), b As New Bitmap(src.Width, src.Height), g = Graphics.FromImage(b)
                        g.Clear(Color.White)
                        For Each blk In img.Blocks
                            g.DrawImage(src, blk, blk, GraphicsUnit.Pixel)
                        Next
                        b.Save(input, ImageFormat.Png)
                    End Using
                End If
                If Tesseract(img, input, outBase, "pdf") <> 0 Then Return ERR_FAIL
                img.PagePdf = outBase & ".pdf"
                If img.Blocks.Count > 0 Then
                    Using doc = PdfReader.Open(img.PagePdf, PdfDocumentOpenMode.Modify)
                        Using xg = XGraphics.FromPdfPage(doc.Pages(0), XGraphicsPdfPageOptions.Append), xi = XImage.FromFile(img.Pages(img.Page))
                            xg.DrawImage(xi, 0, 0, doc.Pages(0).Width.Point, doc.Pages(0).Height.Point)
                        End Using
                        doc.Save(img.PagePdf)
                    End Using
                End If
            End If
            Dim f = Path.Combine(svr.Dir, svr.Pages.Count.ToString("00000") & ".pdf")
            File.Copy(img.PagePdf, f, True)
            svr.Pages.Add(f)
            Return 0
        End Function

        ' 4 = title, 3 = author, 2 = creator of the saved PDF.
        Public Function Svr_SetDocumentInfo(SvrObj As Integer, InfoType As Integer, InfoStr As String) As Integer
            Dim svr = GetObj(Of SvrData)(SvrObj)
            If svr Is Nothing OrElse InfoType < 2 OrElse InfoType > 4 Then Return ERR_PARAM
            svr.Info(InfoType) = InfoStr
            Return 0
        End Function

        Public Function Svr_SaveToFile(SvrObj As Integer, FileName As String) As Integer
            Dim svr = GetObj(Of SvrData)(SvrObj)
            If svr Is Nothing OrElse svr.Pages.Count = 0 Then Return ERR_PARAM
            Try
                Using doc As New PdfDocument()
                    For Each f In svr.Pages
                        Using src = PdfReader.Open(f, PdfDocumentOpenMode.Import)
                            For Each pg As PdfPage In src.Pages
                                doc.AddPage(pg)
                            Next
                        End Using
                    Next
                    Dim v As String = Nothing
                    If svr.Info.TryGetValue(4, v) Then doc.Info.Title = v
                    If svr.Info.TryGetValue(3, v) Then doc.Info.Author = v
                    If svr.Info.TryGetValue(2, v) Then doc.Info.Creator = v
                    doc.Save(FileName)
                End Using
                Return 0
            Catch ex As Exception
                Return ERR_FAIL
            End Try
        End Function
    End Class
End Namespace
