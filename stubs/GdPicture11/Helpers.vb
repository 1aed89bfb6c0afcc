' Stands in for GdPicture.NET 11: shared helpers. Images are System.Drawing bitmaps; PDF pages come from
' poppler-utils (pdftoppm/pdfinfo/pdftotext/pdfimages), TIFF compression from libtiff-tools (tiffcp),
' PDF writing from PDFsharp.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace Global.GdPicture11
    Friend Module GdTools
        Friend Function NativePath(ByVal p As String) As String
            If Path.DirectorySeparatorChar = "/"c AndAlso p IsNot Nothing Then Return p.Replace("\"c, "/"c)
            Return p
        End Function

        Private Function Q(ByVal s As String) As String
            Return """" & NativePath(s).Replace("""", "\""") & """"
        End Function

        ''' <summary>Runs a tool and returns its standard output; ExitCode tells success.</summary>
        Friend Function Run(ByVal exe As String, ByVal args As String, Optional ByRef ExitCode As Integer = 0) As String
            Dim psi As New Diagnostics.ProcessStartInfo(exe, args) With {.UseShellExecute = False, .CreateNoWindow = True,
                .RedirectStandardOutput = True, .RedirectStandardError = True}
            Try
                Using p = Diagnostics.Process.Start(psi)
                    Dim err = p.StandardError.ReadToEndAsync()
                    Dim o = p.StandardOutput.ReadToEnd()
                    p.WaitForExit() : err.Wait()
                    ExitCode = p.ExitCode
                    Return o
                End Using
            Catch ex As Exception
                ExitCode = -1
                Return ""
            End Try
        End Function

        Friend Function TempDir() As String
            Dim d = Path.Combine(Path.GetTempPath(), "gdp" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(d)
            Return d
        End Function

        ''' <summary>Reads every page of an image file into independent bitmaps (the file is not kept open).</summary>
        Friend Function LoadImageFile(ByVal f As String) As List(Of Bitmap)
            Dim l As New List(Of Bitmap)
            Using ms As New MemoryStream(File.ReadAllBytes(NativePath(f))), img = Image.FromStream(ms)
                Dim n = 1
                Try : n = img.GetFrameCount(FrameDimension.Page) : Catch : End Try
                For i = 0 To n - 1
                    If n > 1 Then img.SelectActiveFrame(FrameDimension.Page, i)
                    Dim b As Bitmap
                    If img.PixelFormat = PixelFormat.Format1bppIndexed Then
                        b = CType(img, Bitmap).Clone(New Rectangle(0, 0, img.Width, img.Height), PixelFormat.Format1bppIndexed)
                    Else
                        b = Argb(CType(img, Bitmap))
                        If GetPixels(b).All(Function(p) p = -16777216 OrElse p = -1) Then b = Bilevel(BlackMask(b), b.Width, b.Height, b)
                    End If
                    ' A file without a resolution (e.g. a JPEG written without one) is taken as 200 dpi.
                    If img.HorizontalResolution > 0 And img.VerticalResolution > 0 Then b.SetResolution(img.HorizontalResolution, img.VerticalResolution) Else b.SetResolution(200, 200)
                    l.Add(b)
                Next
            End Using
            Return l
        End Function

        Friend Function PdfPageCount(ByVal f As String) As Integer
            Dim rc As Integer
            For Each line In Run("pdfinfo", Q(f), rc).Split(ControlChars.Lf)
                If line.StartsWith("Pages:") Then Return CInt(line.Substring(6).Trim())
            Next
            Return 0
        End Function

        ''' <summary>Page size in points (pdfinfo).</summary>
        Friend Function PdfPageSize(ByVal f As String, ByVal page As Integer) As SizeF
            Dim rc As Integer
            For Each line In Run("pdfinfo", "-f " & page & " -l " & page & " " & Q(f), rc).Split(ControlChars.Lf)
                Dim m = Text.RegularExpressions.Regex.Match(line, "^Page\s+\d+\s+size:\s+([\d.]+) x ([\d.]+)")
                If m.Success Then Return New SizeF(CSng(Val(m.Groups(1).Value)), CSng(Val(m.Groups(2).Value)))
            Next
            Return SizeF.Empty
        End Function

        ''' <summary>Renders PDF pages (all when first = 0) to bitmaps with pdftoppm.</summary>
        Friend Function RenderPdf(ByVal f As String, ByVal dpi As Integer, Optional ByVal first As Integer = 0, Optional ByVal last As Integer = 0) As List(Of Bitmap)
            Dim d = TempDir(), l As New List(Of Bitmap)
            Try
                Run("pdftoppm", "-r " & dpi & " -png " & If(first > 0, "-f " & first & " -l " & last & " ", "") & Q(f) & " " & Q(d & "/p"))
                For Each png In Directory.GetFiles(d, "*.png").OrderBy(Function(x) x)
                    Dim b = LoadImageFile(png)(0)
                    b.SetResolution(dpi, dpi)
                    l.Add(b)
                Next
            Finally
                Directory.Delete(d, True)
            End Try
            Return l
        End Function

        ''' <summary>The n-th (1-based) embedded image of a PDF page (pdfimages), or Nothing.</summary>
        Friend Function PdfPageImage(ByVal f As String, ByVal page As Integer, ByVal n As Integer) As Bitmap
            Dim d = TempDir()
            Try
                Run("pdfimages", "-f " & page & " -l " & page & " -png " & Q(f) & " " & Q(d & "/i"))
                Dim files = Directory.GetFiles(d, "*.png").OrderBy(Function(x) x).ToList()
                If n < 1 OrElse n > files.Count Then Return Nothing
                Return LoadImageFile(files(n - 1))(0)
            Finally
                Directory.Delete(d, True)
            End Try
        End Function

        Friend Function PdfTextArea(ByVal f As String, ByVal page As Integer, ByVal dpi As Integer, ByVal r As Rectangle) As String
            Return Run("pdftotext", "-f " & page & " -l " & page & " -r " & dpi & " -x " & r.X & " -y " & r.Y & " -W " & r.Width &
                       " -H " & r.Height & " -layout " & Q(f) & " -").Replace(ChrW(12), "").Trim()
        End Function

        Private LastClip As Bitmap

        ''' <summary>Puts an image on the clipboard and keeps a copy: Mono's Clipboard.GetImage returns
        ''' Nothing while ContainsImage is True, so ClipGet falls back to that copy then.</summary>
        Friend Sub ClipSet(ByVal b As Bitmap)
            LastClip = Argb(b)
            Clipboard.SetImage(LastClip)
        End Sub

        Friend Function ClipGet() As Bitmap
            If Not Clipboard.ContainsImage() Then Return Nothing
            Dim i = Clipboard.GetImage()
            If i IsNot Nothing Then Return Argb(CType(i, Bitmap))
            Return If(LastClip Is Nothing, Nothing, Copy(LastClip))
        End Function

        Friend Function IsBilevel(ByVal b As Bitmap) As Boolean
            Return b.PixelFormat = PixelFormat.Format1bppIndexed
        End Function

        ''' <summary>A 32 bpp copy of any bitmap, same pixel size and resolution.</summary>
        Friend Function Argb(ByVal b As Bitmap) As Bitmap
            Dim c As New Bitmap(b.Width, b.Height, PixelFormat.Format32bppArgb)
            If b.HorizontalResolution > 0 And b.VerticalResolution > 0 Then c.SetResolution(b.HorizontalResolution, b.VerticalResolution) Else c.SetResolution(200, 200)
            Using g = Graphics.FromImage(c)
                g.Clear(Color.White)
                g.DrawImage(b, New Rectangle(0, 0, b.Width, b.Height))
            End Using
            Return c
        End Function

        Friend Function Copy(ByVal b As Bitmap) As Bitmap
            Dim c = b.Clone(New Rectangle(0, 0, b.Width, b.Height), b.PixelFormat)
            c.SetResolution(b.HorizontalResolution, b.VerticalResolution)
            Return c
        End Function

        Friend Function GetPixels(ByVal b As Bitmap) As Integer()
            Dim d = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim px(b.Width * b.Height - 1) As Integer
            For y = 0 To b.Height - 1
                Marshal.Copy(d.Scan0 + y * d.Stride, px, y * b.Width, b.Width)
            Next
            b.UnlockBits(d)
            Return px
        End Function

        Friend Function FromPixels(ByVal px As Integer(), ByVal w As Integer, ByVal h As Integer, ByVal src As Bitmap) As Bitmap
            Dim b As New Bitmap(w, h, PixelFormat.Format32bppArgb)
            b.SetResolution(src.HorizontalResolution, src.VerticalResolution)
            Dim d = b.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            For y = 0 To h - 1
                Marshal.Copy(px, y * w, d.Scan0 + y * d.Stride, w)
            Next
            b.UnlockBits(d)
            Return b
        End Function

        Friend Function Gray(ByVal b As Bitmap) As Byte()
            Dim px = GetPixels(b), g(px.Length - 1) As Byte
            For i = 0 To px.Length - 1
                Dim p = px(i)
                g(i) = CByte((((p >> 16) And 255) * 299 + ((p >> 8) And 255) * 587 + (p And 255) * 114) \ 1000)
            Next
            Return g
        End Function

        ''' <summary>True = black pixel.</summary>
        Friend Function BlackMask(ByVal b As Bitmap, Optional ByVal threshold As Integer = 128) As Boolean()
            Dim g = Gray(b), m(g.Length - 1) As Boolean
            For i = 0 To g.Length - 1 : m(i) = g(i) < threshold : Next
            Return m
        End Function

        ''' <summary>A 1 bpp bitmap from a black mask.</summary>
        Friend Function Bilevel(ByVal black As Boolean(), ByVal w As Integer, ByVal h As Integer, ByVal src As Bitmap) As Bitmap
            Dim b As New Bitmap(w, h, PixelFormat.Format1bppIndexed)
            b.SetResolution(src.HorizontalResolution, src.VerticalResolution)
            Dim d = b.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
            Dim row(d.Stride - 1) As Byte
            For y = 0 To h - 1
                Array.Clear(row, 0, row.Length)
                For x = 0 To w - 1
                    If Not black(y * w + x) Then row(x >> 3) = row(x >> 3) Or CByte(128 >> (x And 7))
                Next
                Marshal.Copy(row, 0, d.Scan0 + y * d.Stride, row.Length)
            Next
            b.UnlockBits(d)
            Return b
        End Function

        Friend Function Otsu(ByVal g As Byte()) As Integer
            Dim hist(255) As Double, total = g.Length, sum As Double = 0
            For Each v In g : hist(v) += 1 : Next
            For i = 0 To 255 : sum += i * hist(i) : Next
            Dim sumB As Double = 0, wB As Double = 0, best As Double = -1, t = 128
            For i = 0 To 255
                wB += hist(i)
                If wB = 0 Then Continue For
                Dim wF = total - wB
                If wF = 0 Then Exit For
                sumB += i * hist(i)
                Dim mB = sumB / wB, mF = (sum - sumB) / wF, between = wB * wF * (mB - mF) ^ 2
                If between > best Then best = between : t = i + 1
            Next
            Return t
        End Function

        ''' <summary>A page as a PDF page: size from its resolution, 1 bpp as PNG, others as JPEG.</summary>
        Friend Sub AddImagePage(ByVal doc As PdfDocument, ByVal b As Bitmap)
            Dim ms As New MemoryStream()
            If IsBilevel(b) Then b.Save(ms, ImageFormat.Png) Else b.Save(ms, ImageFormat.Jpeg)
            ms.Position = 0
            Dim dx = If(b.HorizontalResolution > 1, b.HorizontalResolution, 96.0F), dy = If(b.VerticalResolution > 1, b.VerticalResolution, 96.0F)
            Dim page = doc.AddPage()
            page.Width = XUnit.FromPoint(b.Width * 72.0 / dx)
            page.Height = XUnit.FromPoint(b.Height * 72.0 / dy)
            Using xg = XGraphics.FromPdfPage(page), xi = XImage.FromStream(ms)
                xg.DrawImage(xi, 0, 0, page.Width.Point, page.Height.Point)
            End Using
        End Sub

        ''' <summary>Writes pages as an uncompressed TIFF (1 bpp pages bilevel, others RGB), then lets
        ''' tiffcp apply G4 or LZW.</summary>
        Friend Function WriteTiff(ByVal pages As IList(Of Bitmap), ByVal target As String, ByVal compression As TiffCompression) As GdPictureStatus
            target = NativePath(target)
            If compression = TiffCompression.TiffCompressionCCITT4 Then
                pages = pages.Select(Function(p) If(IsBilevel(p), p, ToBilevel(p))).ToList()
            ElseIf compression = TiffCompression.TiffCompressionAUTO Then
                compression = If(pages.All(Function(p) IsBilevel(p)), TiffCompression.TiffCompressionCCITT4, TiffCompression.TiffCompressionLZW)
            End If
            Dim raw = If(compression = TiffCompression.TiffCompressionNONE, target, target & ".raw.tif")
            Using fs As New FileStream(raw, FileMode.Create), w As New BinaryWriter(fs)
                w.Write(New Byte() {73, 73, 42, 0}) : w.Write(0)
                Dim linkPos As Long = 4
                For Each b In pages
                    Dim bi = IsBilevel(b), data As Byte()
                    If bi Then
                        Dim d = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadOnly, PixelFormat.Format1bppIndexed)
                        Dim rb = (b.Width + 7) \ 8
                        ReDim data(rb * b.Height - 1)
                        For y = 0 To b.Height - 1 : Marshal.Copy(d.Scan0 + y * d.Stride, data, y * rb, rb) : Next
                        b.UnlockBits(d)
                    Else
                        Dim px = GetPixels(b)
                        ReDim data(px.Length * 3 - 1)
                        For i = 0 To px.Length - 1
                            data(i * 3) = CByte((px(i) >> 16) And 255) : data(i * 3 + 1) = CByte((px(i) >> 8) And 255) : data(i * 3 + 2) = CByte(px(i) And 255)
                        Next
                    End If
                    Dim dataPos = fs.Position : w.Write(data)
                    If (fs.Position And 1) = 1 Then w.Write(CByte(0))
                    Dim extra = fs.Position
                    w.Write(CShort(8)) : w.Write(CShort(8)) : w.Write(CShort(8)) : w.Write(CShort(0))
                    w.Write(CInt(Math.Round(b.HorizontalResolution * 100))) : w.Write(100)
                    w.Write(CInt(Math.Round(b.VerticalResolution * 100))) : w.Write(100)
                    Dim ifd = fs.Position
                    fs.Position = linkPos : w.Write(CInt(ifd)) : fs.Position = ifd
                    Dim tags = New Integer(,) {{256, 4, 1, b.Width}, {257, 4, 1, b.Height},
                        {258, 3, If(bi, 1, 3), If(bi, 1, CInt(extra))}, {259, 3, 1, 1}, {262, 3, 1, If(bi, 1, 2)},
                        {273, 4, 1, CInt(dataPos)}, {277, 3, 1, If(bi, 1, 3)}, {278, 4, 1, b.Height},
                        {279, 4, 1, data.Length}, {282, 5, 1, CInt(extra + 8)}, {283, 5, 1, CInt(extra + 16)}, {296, 3, 1, 2}}
                    w.Write(CShort(tags.GetLength(0)))
                    For t = 0 To tags.GetLength(0) - 1
                        w.Write(CShort(tags(t, 0))) : w.Write(CShort(tags(t, 1))) : w.Write(tags(t, 2))
                        If tags(t, 1) = 3 AndAlso tags(t, 2) = 1 Then w.Write(CShort(tags(t, 3))) : w.Write(CShort(0)) Else w.Write(tags(t, 3))
                    Next
                    linkPos = fs.Position : w.Write(0)
                Next
            End Using
            If raw = target Then Return GdPictureStatus.OK
            Dim rc As Integer
            Run("tiffcp", "-c " & If(compression = TiffCompression.TiffCompressionCCITT4, "g4", "lzw") & " " & Q(raw) & " " & Q(target & ".tmp"), rc)
            File.Delete(raw)
            If rc <> 0 OrElse Not File.Exists(target & ".tmp") Then Return GdPictureStatus.ToolFailed
            If File.Exists(target) Then File.Delete(target)
            File.Move(target & ".tmp", target)
            Return GdPictureStatus.OK
        End Function

        Friend Function ToBilevel(ByVal b As Bitmap) As Bitmap
            Dim g = Gray(b), t = Otsu(g), m(g.Length - 1) As Boolean
            For i = 0 To g.Length - 1 : m(i) = g(i) < t : Next
            Return Bilevel(m, b.Width, b.Height, b)
        End Function
    End Module
End Namespace
