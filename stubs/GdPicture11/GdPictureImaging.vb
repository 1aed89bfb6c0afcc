' Stands in for GdPicture.NET 11: GdPictureImaging. Images live in a process-wide table (id -> pages of
' System.Drawing bitmaps and a selected page); ids start at 1, 0 means failure. Barcodes by ZXing.Net.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Linq
Imports ZXing

Namespace Global.GdPicture11
    Friend Class GdImage
        Friend Pages As New List(Of Bitmap)
        Friend Page As Integer ' 0-based selected page
        Friend Property Cur As Bitmap
            Get
                Return Pages(Page)
            End Get
            Set(ByVal value As Bitmap)
                If value IsNot Pages(Page) Then Pages(Page).Dispose()
                Pages(Page) = value
            End Set
        End Property
    End Class

    Partial Public Class GdPictureImaging
        Friend Shared Images As New Dictionary(Of Integer, GdImage)
        Private Shared NextId As Integer = 1
        Private LastStat As GdPictureStatus = GdPictureStatus.OK
        Private Templates As New Dictionary(Of Integer, KeyValuePair(Of String, List(Of Double())))
        Private LastConfidence As Single
        Private Barcodes As New List(Of Result)
        Private ScanMask As Boolean(), ScanW As Integer, ScanH As Integer

        Friend Shared Function NewImage(ByVal pages As List(Of Bitmap)) As Integer
            If pages Is Nothing OrElse pages.Count = 0 Then Return 0
            SyncLock Images
                Dim id = NextId : NextId += 1
                Images(id) = New GdImage With {.Pages = pages}
                Return id
            End SyncLock
        End Function

        Friend Shared Function Img(ByVal id As Integer) As GdImage
            Dim i As GdImage = Nothing
            If Images.TryGetValue(id, i) Then Return i
            Throw New ArgumentException("Unknown image " & id)
        End Function

        ''' <summary>Runs an operation on an image and turns failures into a status.</summary>
        Private Function Op(ByVal a As Action) As GdPictureStatus
            Try
                a() : LastStat = GdPictureStatus.OK
            Catch ex As ArgumentException
                LastStat = GdPictureStatus.InvalidParameter
            Catch ex As Exception
                LastStat = GdPictureStatus.GenericError
            End Try
            Return LastStat
        End Function

        Public Function GetStat() As GdPictureStatus
            Return LastStat
        End Function

        ''' <summary>
        ''' Returns a fixed text naming the libraries behind this stub, not a GdPicture build number
        ''' as the real GetVersion does.
        ''' </summary>
        Public Function GetVersion() As String
            Return "11.0 (System.Drawing, ZXing.Net, PDFsharp, poppler)"
        End Function

        ''' <summary>Loads every page of an image file; a PDF is rendered at 200 dpi.</summary>
        Public Function CreateGdPictureImageFromFile(ByVal FilePath As String) As Integer
            Try
                If Not File.Exists(NativePath(FilePath)) Then LastStat = GdPictureStatus.FileNotFound : Return 0
                Dim pages = If(GetDocumentFormatFromFile(FilePath) = DocumentFormat.DocumentFormatPDF, RenderPdf(FilePath, 200), LoadImageFile(FilePath))
                Dim id = NewImage(pages)
                LastStat = If(id = 0, GdPictureStatus.UnsupportedFormat, GdPictureStatus.OK)
                Return id
            Catch ex As Exception
                LastStat = GdPictureStatus.UnsupportedFormat
                Return 0
            End Try
        End Function

        Public Function TiffCreateMultiPageFromFile(ByVal FilePath As String) As Integer
            Return CreateGdPictureImageFromFile(FilePath)
        End Function

        Public Function CreateClonedGdPictureImage(ByVal ImageID As Integer) As Integer
            Try
                Return NewImage(New List(Of Bitmap) From {Copy(Img(ImageID).Cur)})
            Catch ex As Exception
                LastStat = GdPictureStatus.InvalidParameter
                Return 0
            End Try
        End Function

        Public Function CreateGdPictureImageFromClipboard() As Integer
            Try
                Dim i = ClipGet()
                Return If(i Is Nothing, 0, NewImage(New List(Of Bitmap) From {i}))
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Public Function ReleaseGdPictureImage(ByVal ImageID As Integer) As GdPictureStatus
            SyncLock Images
                Dim i As GdImage = Nothing
                If Not Images.TryGetValue(ImageID, i) Then Return GdPictureStatus.InvalidParameter
                For Each p In i.Pages : p.Dispose() : Next
                Images.Remove(ImageID)
            End SyncLock
            Return GdPictureStatus.OK
        End Function

        ''' <summary>Releases every image in the table.</summary>
        Public Sub ClearGdPicture()
            For Each id In Images.Keys.ToList() : ReleaseGdPictureImage(id) : Next
        End Sub

        Public Function TiffGetPageCount(ByVal ImageID As Integer) As Integer
            Dim n = 0
            Op(Sub() n = Img(ImageID).Pages.Count)
            Return n
        End Function

        ''' <summary>Selects the 1-based page that later calls work on.</summary>
        Public Function TiffSelectPage(ByVal ImageID As Integer, ByVal Page As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          If Page < 1 OrElse Page > i.Pages.Count Then Throw New ArgumentException("page")
                          i.Page = Page - 1
                      End Sub)
        End Function

        ''' <summary>
        ''' Only checks that the id is in the table and does nothing else: nothing is written,
        ''' closed or released, and the pages stay until ReleaseGdPictureImage. In GdPicture this
        ''' call closes a multipage TIFF file.
        ''' </summary>
        Public Function TiffCloseMultiPageFile(ByVal ImageID As Integer) As GdPictureStatus
            Return If(Images.ContainsKey(ImageID), GdPictureStatus.OK, GdPictureStatus.InvalidParameter)
        End Function

        Public Function GetWidth(ByVal ImageID As Integer) As Integer
            Dim n = 0
            Op(Sub() n = Img(ImageID).Cur.Width)
            Return n
        End Function

        Public Function GetHeight(ByVal ImageID As Integer) As Integer
            Dim n = 0
            Op(Sub() n = Img(ImageID).Cur.Height)
            Return n
        End Function

        Public Function GetHorizontalResolution(ByVal ImageID As Integer) As Single
            Dim n As Single = 0
            Op(Sub() n = Img(ImageID).Cur.HorizontalResolution)
            Return n
        End Function

        Public Function GetBitDepth(ByVal ImageID As Integer) As Integer
            Dim n = 0
            Op(Sub() n = Image.GetPixelFormatSize(Img(ImageID).Cur.PixelFormat))
            Return n
        End Function

        ''' <summary>
        ''' Only PDF, TIFF, JPEG, PNG and BMP are told apart, by their first bytes; any other file,
        ''' including one that cannot be read, gives DocumentFormatUNKNOWN. GdPicture itself
        ''' recognises many more formats.
        ''' </summary>
        Public Function GetDocumentFormatFromFile(ByVal FilePath As String) As DocumentFormat
            Try
                Dim h(7) As Byte
                Using fs = File.OpenRead(NativePath(FilePath)) : fs.Read(h, 0, 8) : End Using
                If h(0) = 37 AndAlso h(1) = 80 AndAlso h(2) = 68 AndAlso h(3) = 70 Then Return DocumentFormat.DocumentFormatPDF
                If (h(0) = 73 AndAlso h(1) = 73) OrElse (h(0) = 77 AndAlso h(1) = 77) Then Return DocumentFormat.DocumentFormatTIFF
                If h(0) = &HFF AndAlso h(1) = &HD8 Then Return DocumentFormat.DocumentFormatJPEG
                If h(0) = &H89 AndAlso h(1) = 80 Then Return DocumentFormat.DocumentFormatPNG
                If h(0) = 66 AndAlso h(1) = 77 Then Return DocumentFormat.DocumentFormatBMP
            Catch ex As Exception
            End Try
            Return DocumentFormat.DocumentFormatUNKNOWN
        End Function

        ' ---- geometry ----
        Public Function Rotate(ByVal ImageID As Integer, ByVal RotateFlip As RotateFlipType) As GdPictureStatus
            Return Op(Sub() Img(ImageID).Cur.RotateFlip(RotateFlip))
        End Function

        ''' <summary>Rotates clockwise by Angle degrees on a white background; the page grows to fit.</summary>
        Public Function RotateAngle(ByVal ImageID As Integer, ByVal Angle As Single) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          i.Cur = RotateBy(i.Cur, Angle)
                      End Sub)
        End Function

        Private Shared Function RotateBy(ByVal b As Bitmap, ByVal a As Single) As Bitmap
            Dim r = a * Math.PI / 180, c = Math.Abs(Math.Cos(r)), s = Math.Abs(Math.Sin(r))
            Dim w = CInt(Math.Ceiling(b.Width * c + b.Height * s)), h = CInt(Math.Ceiling(b.Width * s + b.Height * c))
            Dim n As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
            n.SetResolution(b.HorizontalResolution, b.VerticalResolution)
            Using g = Graphics.FromImage(n)
                g.Clear(Color.White)
                g.InterpolationMode = InterpolationMode.HighQualityBilinear
                g.TranslateTransform(w / 2.0F, h / 2.0F)
                g.RotateTransform(a)
                g.DrawImage(b, New RectangleF(-b.Width / 2.0F, -b.Height / 2.0F, b.Width, b.Height))
            End Using
            If IsBilevel(b) Then
                Dim bl = Bilevel(BlackMask(n), w, h, n) : n.Dispose() : Return bl
            End If
            Return n
        End Function

        Public Function Crop(ByVal ImageID As Integer, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          Dim r = Rectangle.Intersect(New Rectangle(Left, Top, Width, Height), New Rectangle(Point.Empty, i.Cur.Size))
                          If r.Width < 1 OrElse r.Height < 1 Then Throw New ArgumentException("rect")
                          Dim c = i.Cur.Clone(r, i.Cur.PixelFormat)
                          c.SetResolution(i.Cur.HorizontalResolution, i.Cur.VerticalResolution)
                          i.Cur = c
                      End Sub)
        End Function

        ''' <summary>Crops away a uniform border (light or dark, as found along the edges).</summary>
        Public Function CropBorders(ByVal ImageID As Integer, Optional ByVal Context As ImagingContext = ImagingContext.ContextUnknown) As GdPictureStatus
            Dim r As Rectangle
            Dim st = Op(Sub()
                            Dim b = Img(ImageID).Cur, w = b.Width, h = b.Height, g = Gray(b)
                            Dim edge As Double = 0
                            For x = 0 To w - 1 : edge += CInt(g(x)) + g((h - 1) * w + x) : Next
                            For y = 0 To h - 1 : edge += CInt(g(y * w)) + g(y * w + w - 1) : Next
                            Dim bg = edge / (2 * (w + h))
                            Dim x1 = w, y1 = h, x2 = -1, y2 = -1
                            For y = 0 To h - 1
                                For x = 0 To w - 1
                                    If Math.Abs(g(y * w + x) - bg) > 80 Then
                                        If x < x1 Then x1 = x
                                        If x > x2 Then x2 = x
                                        If y < y1 Then y1 = y
                                        If y > y2 Then y2 = y
                                    End If
                                Next
                            Next
                            r = If(x2 < 0, Rectangle.Empty, Rectangle.FromLTRB(x1, y1, x2 + 1, y2 + 1))
                        End Sub)
            If st <> GdPictureStatus.OK OrElse r.IsEmpty Then Return st
            Return Crop(ImageID, r.X, r.Y, r.Width, r.Height)
        End Function

        ''' <summary>Finds the skew of text lines (projection profiles, -10..10 degrees) and straightens the page.</summary>
        Public Function AutoDeskew(ByVal ImageID As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID), b = i.Cur, s = Math.Max(1, b.Width \ 600), m = BlackMask(b), w = b.Width
                          Dim xs As New List(Of Integer), ys As New List(Of Integer)
                          For y = 0 To b.Height - 1 Step s
                              For x = 0 To w - 1 Step s
                                  If m(y * w + x) Then xs.Add(x \ s) : ys.Add(y \ s)
                              Next
                          Next
                          If xs.Count < 50 Then Exit Sub
                          Dim off = w \ s, bins(b.Height \ s + 2 * off + 2) As Integer
                          Dim score = Function(a As Double) As Double
                                          Array.Clear(bins, 0, bins.Length)
                                          Dim t = Math.Tan(a * Math.PI / 180), sum As Double = 0
                                          For k = 0 To xs.Count - 1 : bins(CInt(ys(k) - xs(k) * t) + off) += 1 : Next
                                          For Each v In bins : sum += CDbl(v) * v : Next
                                          Return sum
                                      End Function
                          Dim best = 0.0, bestS = score(0)
                          For Each stp In {0.5, 0.05}
                              Dim c = best, r = If(stp = 0.5, 10, 0.5)
                              For a = c - r To c + r + stp / 2 Step stp
                                  Dim sc = score(a)
                                  If sc > bestS Then best = a : bestS = sc
                              Next
                          Next
                          If Math.Abs(best) >= 0.1 Then i.Cur = RotateBy(b, CSng(-best))
                      End Sub)
        End Function

        ' ---- colour depth ----
        Public Function ConvertTo1Bpp(ByVal ImageID As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          If Not IsBilevel(i.Cur) Then i.Cur = ToBilevel(i.Cur)
                      End Sub)
        End Function

        ''' <summary>Fixed threshold: pixels darker than Threshold (0-255) become black.</summary>
        Public Function ConvertTo1BppAT(ByVal ImageID As Integer, ByVal Threshold As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          i.Cur = Bilevel(BlackMask(i.Cur, Threshold), i.Cur.Width, i.Cur.Height, i.Cur)
                      End Sub)
        End Function

        ''' <summary>Sauvola local threshold T = m * (1 + K * (s / DynamicRange - 1)) over a (2 Radius + 1) window.</summary>
        Public Function ConvertTo1BppSauvola(ByVal ImageID As Integer, ByVal K As Single, ByVal DynamicRange As Integer, ByVal Radius As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID), b = i.Cur, w = b.Width, h = b.Height, g = Gray(b)
                          Dim s1((w + 1) * (h + 1) - 1) As Double, s2(s1.Length - 1) As Double
                          For y = 1 To h
                              Dim r1 As Double = 0, r2 As Double = 0
                              For x = 1 To w
                                  Dim v As Double = g((y - 1) * w + x - 1)
                                  r1 += v : r2 += v * v
                                  s1(y * (w + 1) + x) = s1((y - 1) * (w + 1) + x) + r1
                                  s2(y * (w + 1) + x) = s2((y - 1) * (w + 1) + x) + r2
                              Next
                          Next
                          Dim rr = Math.Max(1, Radius), dr = Math.Max(1, DynamicRange), m(g.Length - 1) As Boolean
                          For y = 0 To h - 1
                              Dim ya = Math.Max(0, y - rr), yb = Math.Min(h, y + rr + 1)
                              For x = 0 To w - 1
                                  Dim xa = Math.Max(0, x - rr), xb = Math.Min(w, x + rr + 1), n = (yb - ya) * (xb - xa)
                                  Dim a1 = s1(yb * (w + 1) + xb) - s1(ya * (w + 1) + xb) - s1(yb * (w + 1) + xa) + s1(ya * (w + 1) + xa)
                                  Dim a2 = s2(yb * (w + 1) + xb) - s2(ya * (w + 1) + xb) - s2(yb * (w + 1) + xa) + s2(ya * (w + 1) + xa)
                                  Dim mean = a1 / n, sd = Math.Sqrt(Math.Max(0, a2 / n - mean * mean))
                                  m(y * w + x) = g(y * w + x) < mean * (1 + K * (sd / dr - 1))
                              Next
                          Next
                          i.Cur = Bilevel(m, w, h, b)
                      End Sub)
        End Function

        ''' <summary>BitonalReductionThreshold: Otsu threshold; BitonalReductionDither: Floyd-Steinberg.</summary>
        Public Function FxBlackNWhite(ByVal ImageID As Integer, ByVal Mode As BitonalReduction) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID), b = i.Cur
                          If Mode <> BitonalReduction.BitonalReductionDither Then i.Cur = ToBilevel(b) : Exit Sub
                          Dim w = b.Width, h = b.Height, g = Gray(b), e(g.Length - 1) As Single, m(g.Length - 1) As Boolean
                          For k = 0 To g.Length - 1 : e(k) = g(k) : Next
                          For y = 0 To h - 1
                              For x = 0 To w - 1
                                  Dim k = y * w + x, v = e(k), o = If(v < 128, 0.0F, 255.0F), er = v - o
                                  m(k) = o = 0
                                  If x + 1 < w Then e(k + 1) += er * 7 / 16
                                  If y + 1 < h Then
                                      If x > 0 Then e(k + w - 1) += er * 3 / 16
                                      e(k + w) += er * 5 / 16
                                      If x + 1 < w Then e(k + w + 1) += er / 16
                                  End If
                              Next
                          Next
                          i.Cur = Bilevel(m, w, h, b)
                      End Sub)
        End Function

        ' ---- bitonal clean-up: work on the black mask; colour pages only get the changed pixels ----
        Private Function MaskOp(ByVal ImageID As Integer, ByVal f As Func(Of Boolean(), Integer, Integer, Boolean())) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID), b = i.Cur, w = b.Width, h = b.Height, m = BlackMask(b), n = f(m, w, h)
                          If IsBilevel(b) Then i.Cur = Bilevel(n, w, h, b) : Exit Sub
                          Dim px = GetPixels(b)
                          For k = 0 To px.Length - 1
                              If m(k) <> n(k) Then px(k) = If(n(k), Color.Black, Color.White).ToArgb()
                          Next
                          i.Cur = FromPixels(px, w, h, b)
                      End Sub)
        End Function

        Private Shared Function Neighbours(ByVal m As Boolean(), ByVal w As Integer, ByVal h As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
            Dim n = 0
            For dy = -1 To 1
                For dx = -1 To 1
                    Dim xx = x + dx, yy = y + dy
                    If (dx <> 0 OrElse dy <> 0) AndAlso xx >= 0 AndAlso yy >= 0 AndAlso xx < w AndAlso yy < h AndAlso m(yy * w + xx) Then n += 1
                Next
            Next
            Return n
        End Function

        ''' <summary>Each pixel of the black mask becomes rule(black, black 8-neighbours), read from the unchanged mask.</summary>
        Private Function NeighbourOp(ByVal ImageID As Integer, ByVal rule As Func(Of Boolean, Integer, Boolean)) As GdPictureStatus
            Return MaskOp(ImageID, Function(m, w, h)
                                       Dim n(m.Length - 1) As Boolean
                                       For y = 0 To h - 1
                                           For x = 0 To w - 1
                                               n(y * w + x) = rule(m(y * w + x), Neighbours(m, w, h, x, y))
                                           Next
                                       Next
                                       Return n
                                   End Function)
        End Function

        ''' <summary>Removes black pixels with no black 8-neighbour.</summary>
        Public Function FxBitonalRemoveIsolatedDots8(ByVal ImageID As Integer) As GdPictureStatus
            Return NeighbourOp(ImageID, Function(black, nb) black AndAlso nb > 0)
        End Function

        ''' <summary>Erodes the white background: strokes get thicker.</summary>
        Public Function FxBitonalErode8(ByVal ImageID As Integer) As GdPictureStatus
            Return NeighbourOp(ImageID, Function(black, nb) black OrElse nb > 0)
        End Function

        ''' <summary>Dilates the white background: strokes get thinner.</summary>
        Public Function FxBitonalDilate8(ByVal ImageID As Integer) As GdPictureStatus
            Return NeighbourOp(ImageID, Function(black, nb) black AndAlso nb >= 8)
        End Function

        ''' <summary>Whitens black runs longer than a tenth of the page side (at least 40 px).</summary>
        Public Function RemoveLines(ByVal ImageID As Integer, ByVal Orientation As LineRemoveOrientation) As GdPictureStatus
            Return MaskOp(ImageID, Function(m, w, h)
                                       Dim n = CType(m.Clone(), Boolean())
                                       If (Orientation And LineRemoveOrientation.LineRemoveOrientationHorizontal) <> 0 Then ClearRuns(m, n, h, w, Math.Max(40, w \ 10), Function(a, b) a * w + b)
                                       If (Orientation And LineRemoveOrientation.LineRemoveOrientationVertical) <> 0 Then ClearRuns(m, n, w, h, Math.Max(40, h \ 10), Function(a, b) b * w + a)
                                       Return n
                                   End Function)
        End Function

        Private Shared Sub ClearRuns(ByVal m As Boolean(), ByVal n As Boolean(), ByVal lines As Integer, ByVal len As Integer, ByVal minRun As Integer, ByVal idx As Func(Of Integer, Integer, Integer))
            For a = 0 To lines - 1
                Dim start = -1
                For b = 0 To len
                    Dim black = b < len AndAlso m(idx(a, b))
                    If black AndAlso start < 0 Then start = b
                    If Not black AndAlso start >= 0 Then
                        If b - start >= minRun Then
                            For k = start To b - 1 : n(idx(a, k)) = False : Next
                        End If
                        start = -1
                    End If
                Next
            Next
        End Sub

        ''' <summary>3x3 mean filter (the page becomes 32 bpp).</summary>
        Public Function FxSmooth(ByVal ImageID As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID), b = i.Cur, w = b.Width, h = b.Height, px = GetPixels(b), o(px.Length - 1) As Integer
                          For y = 0 To h - 1
                              For x = 0 To w - 1
                                  Dim r = 0, g = 0, bl = 0, n = 0
                                  For yy = Math.Max(0, y - 1) To Math.Min(h - 1, y + 1)
                                      For xx = Math.Max(0, x - 1) To Math.Min(w - 1, x + 1)
                                          Dim p = px(yy * w + xx)
                                          r += (p >> 16) And 255 : g += (p >> 8) And 255 : bl += p And 255 : n += 1
                                      Next
                                  Next
                                  o(y * w + x) = Color.FromArgb(r \ n, g \ n, bl \ n).ToArgb()
                              Next
                          Next
                          i.Cur = FromPixels(o, w, h, b)
                      End Sub)
        End Function

        Public Function DrawRectangle(ByVal ImageID As Integer, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer,
                                      ByVal PenWidth As Integer, ByVal PenColor As Color, ByVal AntiAlias As Boolean) As GdPictureStatus
            Return Op(Sub()
                          Dim i = Img(ImageID)
                          If IsBilevel(i.Cur) Then i.Cur = Argb(i.Cur)
                          Using g = Graphics.FromImage(i.Cur), p As New Pen(PenColor, PenWidth)
                              If AntiAlias Then g.SmoothingMode = SmoothingMode.AntiAlias
                              g.DrawRectangle(p, Left, Top, Width, Height)
                          End Using
                      End Sub)
        End Function

        ' ---- clipboard ----
        Public Function CopyToClipboard(ByVal ImageID As Integer) As GdPictureStatus
            Return Op(Sub() ClipSet(Img(ImageID).Cur))
        End Function

        Public Function CopyRegionToClipboard(ByVal ImageID As Integer, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As GdPictureStatus
            Return Op(Sub()
                          Dim b = Img(ImageID).Cur
                          Dim r = Rectangle.Intersect(New Rectangle(Left, Top, Width, Height), New Rectangle(Point.Empty, b.Size))
                          If r.Width < 1 OrElse r.Height < 1 Then Throw New ArgumentException("rect")
                          Using c = Argb(b)
                              ClipSet(c.Clone(r, c.PixelFormat))
                          End Using
                      End Sub)
        End Function

        ' ---- saving ----
        ''' <summary>Writes all pages as one TIFF. CCITT4 makes pages bilevel; AUTO picks G4 for all-bilevel, else LZW.</summary>
        Public Function SaveAsTIFF(ByVal ImageID As Integer, ByVal FilePath As String, ByVal Compression As TiffCompression) As GdPictureStatus
            Dim st = GdPictureStatus.OK
            Op(Sub() st = WriteTiff(Img(ImageID).Pages, FilePath, Compression))
            If LastStat = GdPictureStatus.OK Then LastStat = st
            Return LastStat
        End Function

        ''' <summary>Writes all pages as an image-only PDF (PDFsharp).</summary>
        Public Function SaveAsPDF(ByVal ImageID As Integer, ByVal FilePath As String) As GdPictureStatus
            Return Op(Sub()
                          Using doc As New PdfSharp.Pdf.PdfDocument()
                              For Each p In Img(ImageID).Pages : AddImagePage(doc, p) : Next
                              doc.Save(NativePath(FilePath))
                          End Using
                      End Sub)
        End Function

        ''' <summary>Writes the selected page as JPEG.</summary>
        Public Function SaveAsJPEG(ByVal ImageID As Integer, ByVal FilePath As String, Optional ByVal Quality As Integer = 75) As GdPictureStatus
            Return Op(Sub()
                          Dim codec = Imaging.ImageCodecInfo.GetImageEncoders().First(Function(k) k.FormatID = Imaging.ImageFormat.Jpeg.Guid)
                          Dim ep As New Imaging.EncoderParameters(1)
                          ep.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(Quality))
                          Using b = Argb(Img(ImageID).Cur) : b.Save(NativePath(FilePath), codec, ep) : End Using
                      End Sub)
        End Function

        ' ---- barcodes (ZXing.Net) on the selected page; results stay until the next scan ----
        ''' <summary>Reads the 1D symbologies set in Types (Patch codes are not read).</summary>
        Public Function Barcode1DReaderDoScan(ByVal ImageID As Integer, Optional ByVal Types As Barcode1DReaderType = Barcode1DReaderType.Barcode1DReaderAll) As GdPictureStatus
            Dim map = New Dictionary(Of Barcode1DReaderType, BarcodeFormat) From {
                {Barcode1DReaderType.Barcode1DReaderCode39, BarcodeFormat.CODE_39}, {Barcode1DReaderType.Barcode1DReaderCode128, BarcodeFormat.CODE_128},
                {Barcode1DReaderType.Barcode1DReaderInterleaved2of5, BarcodeFormat.ITF}, {Barcode1DReaderType.Barcode1DReaderCodabar, BarcodeFormat.CODABAR},
                {Barcode1DReaderType.Barcode1DReaderEAN13, BarcodeFormat.EAN_13}, {Barcode1DReaderType.Barcode1DReaderEAN8, BarcodeFormat.EAN_8},
                {Barcode1DReaderType.Barcode1DReaderUPCA, BarcodeFormat.UPC_A}, {Barcode1DReaderType.Barcode1DReaderUPCE, BarcodeFormat.UPC_E},
                {Barcode1DReaderType.Barcode1DReaderCode93, BarcodeFormat.CODE_93}}
            Return Scan(ImageID, map.Where(Function(kv) (Types And kv.Key) <> 0).Select(Function(kv) kv.Value).ToList())
        End Function

        Public Function BarcodeQRReaderDoScan(ByVal ImageID As Integer) As GdPictureStatus
            Return Scan(ImageID, New List(Of BarcodeFormat) From {BarcodeFormat.QR_CODE})
        End Function

        Public Function BarcodeDataMatrixReaderDoScan(ByVal ImageID As Integer) As GdPictureStatus
            Return Scan(ImageID, New List(Of BarcodeFormat) From {BarcodeFormat.DATA_MATRIX})
        End Function

        Public Function BarcodePDF417ReaderDoScan(ByVal ImageID As Integer) As GdPictureStatus
            Return Scan(ImageID, New List(Of BarcodeFormat) From {BarcodeFormat.PDF_417})
        End Function

        Private Function Scan(ByVal ImageID As Integer, ByVal formats As List(Of BarcodeFormat)) As GdPictureStatus
            Barcodes.Clear()
            If formats.Count = 0 Then Return GdPictureStatus.OK
            Return Op(Sub()
                          Using b = Argb(Img(ImageID).Cur)
                              Dim r As New BarcodeReader()
                              ScanMask = BlackMask(b) : ScanW = b.Width : ScanH = b.Height
                              r.Options.TryHarder = True
                              r.Options.PossibleFormats = formats
                              Dim found = r.DecodeMultiple(b)
                              If found IsNot Nothing Then Barcodes.AddRange(found)
                          End Using
                      End Sub)
        End Function

        Public Function BarcodeGetCount() As Integer
            Return Barcodes.Count
        End Function

        ''' <summary>Index is 1-based.</summary>
        Public Function BarcodeGetValue(ByVal Index As Integer) As String
            Return Barcodes(Index - 1).Text
        End Function

        Public Function BarcodeGetType(ByVal Index As Integer) As Barcode1DReaderType
            Select Case Barcodes(Index - 1).BarcodeFormat
                Case BarcodeFormat.CODE_39 : Return Barcode1DReaderType.Barcode1DReaderCode39
                Case BarcodeFormat.CODE_128 : Return Barcode1DReaderType.Barcode1DReaderCode128
                Case BarcodeFormat.ITF : Return Barcode1DReaderType.Barcode1DReaderInterleaved2of5
                Case BarcodeFormat.CODABAR : Return Barcode1DReaderType.Barcode1DReaderCodabar
                Case BarcodeFormat.EAN_13 : Return Barcode1DReaderType.Barcode1DReaderEAN13
                Case BarcodeFormat.EAN_8 : Return Barcode1DReaderType.Barcode1DReaderEAN8
                Case BarcodeFormat.UPC_A : Return Barcode1DReaderType.Barcode1DReaderUPCA
                Case BarcodeFormat.UPC_E : Return Barcode1DReaderType.Barcode1DReaderUPCE
                Case BarcodeFormat.CODE_93 : Return Barcode1DReaderType.Barcode1DReaderCode93
                Case BarcodeFormat.PDF_417 : Return Barcode1DReaderType.BarcodePDF417
                Case BarcodeFormat.DATA_MATRIX : Return Barcode1DReaderType.BarcodeDataMatrix
                Case BarcodeFormat.QR_CODE : Return Barcode1DReaderType.BarcodeQR
            End Select
            Return Barcode1DReaderType.Barcode1DReaderNone
        End Function

        ''' <summary>Bounding box in page pixels. 1D results give a scan line; the box is grown
        ''' up and down while the rows keep the same bar pattern.</summary>
        Public Function BarcodeGetBounds(ByVal Index As Integer) As Rectangle
            Dim res = Barcodes(Index - 1), pts = res.ResultPoints
            If pts Is Nothing OrElse pts.Length = 0 Then Return Rectangle.Empty
            Dim r = Rectangle.FromLTRB(CInt(pts.Min(Function(p) p.X)), CInt(pts.Min(Function(p) p.Y)), CInt(pts.Max(Function(p) p.X)) + 1, CInt(pts.Max(Function(p) p.Y)) + 1)
            If r.Height > 3 OrElse (Barcode1DReaderType.Barcode1DReaderAll And BarcodeGetType(Index)) = 0 Then Return r
            Dim yc = Math.Min(ScanH - 1, r.Top), x1 = Math.Max(0, r.Left), x2 = Math.Min(ScanW, r.Right), top = yc, bottom = yc
            Dim same = Function(y As Integer) Enumerable.Range(x1, x2 - x1).Count(Function(x) ScanMask(y * ScanW + x) <> ScanMask(yc * ScanW + x)) < (x2 - x1) / 10
            While top > 0 AndAlso same(top - 1) : top -= 1 : End While
            While bottom < ScanH - 1 AndAlso same(bottom + 1) : bottom += 1 : End While
            Return Rectangle.FromLTRB(r.Left, top, r.Right, bottom + 1)
        End Function

        ' ---- form recognition: pages compared by correlation of 32x32 grey thumbnails ----
        Public Function ADRCreateTemplateEmpty() As Integer
            Dim id = If(Templates.Count = 0, 1, Templates.Keys.Max() + 1)
            Templates(id) = New KeyValuePair(Of String, List(Of Double()))("", New List(Of Double()))
            Return id
        End Function

        Public Function ADRSetTemplateTag(ByVal TemplateID As Integer, ByVal Tag As String) As GdPictureStatus
            If Not Templates.ContainsKey(TemplateID) Then Return GdPictureStatus.InvalidParameter
            Templates(TemplateID) = New KeyValuePair(Of String, List(Of Double()))(Tag, Templates(TemplateID).Value)
            Return GdPictureStatus.OK
        End Function

        Public Function ADRDeleteTemplate(ByVal TemplateID As Integer) As GdPictureStatus
            Return If(Templates.Remove(TemplateID), GdPictureStatus.OK, GdPictureStatus.InvalidParameter)
        End Function

        Public Function ADRGetTemplateTag(ByVal TemplateID As Integer) As String
            Return If(Templates.ContainsKey(TemplateID), Templates(TemplateID).Key, "")
        End Function

        Public Function ADRAddGdPictureImageToTemplate(ByVal TemplateID As Integer, ByVal ImageID As Integer) As GdPictureStatus
            If Not Templates.ContainsKey(TemplateID) Then Return GdPictureStatus.InvalidParameter
            Return Op(Sub() Templates(TemplateID).Value.Add(Fingerprint(Img(ImageID).Cur)))
        End Function

        ''' <summary>The best matching template (0 when none); ADRGetLastConfidence gives its score in percent.</summary>
        Public Function ADRGetCloserTemplateForGdPictureImage(ByVal ImageID As Integer) As Integer
            Dim best = 0
            LastConfidence = 0
            Op(Sub()
                   Dim f = Fingerprint(Img(ImageID).Cur)
                   For Each t In Templates
                       For Each g In t.Value.Value
                           Dim c = CSng(Math.Max(0, f.Zip(g, Function(a, b) a * b).Sum()) * 100)
                           If best = 0 OrElse c > LastConfidence Then best = t.Key : LastConfidence = c
                       Next
                   Next
               End Sub)
            Return best
        End Function

        Public Function ADRGetLastConfidence() As Single
            Return LastConfidence
        End Function

        Private Shared Function Fingerprint(ByVal b As Bitmap) As Double()
            Using t As New Bitmap(32, 32, Imaging.PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(t)
                    g.InterpolationMode = InterpolationMode.HighQualityBilinear
                    g.DrawImage(b, New Rectangle(0, 0, 32, 32))
                End Using
                Dim v = Gray(t).Select(Function(x) CDbl(x)).ToArray(), mean = v.Average()
                For k = 0 To v.Length - 1 : v(k) -= mean : Next
                Dim norm = Math.Sqrt(v.Sum(Function(x) x * x))
                If norm > 0 Then
                    For k = 0 To v.Length - 1 : v(k) /= norm : Next
                End If
                Return v
            End Using
        End Function
    End Class
End Namespace
