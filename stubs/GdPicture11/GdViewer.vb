' Stands in for GdPicture.NET 11: GdViewer, a plain control that shows the pages of an image or PDF
' (PDF pages rendered by pdftoppm at ViewerDpi), with zoom, pan, rotation and a selection rectangle.
Imports System.Drawing.Drawing2D

Namespace Global.GdPicture11
    Partial Public Class GdViewer
        Inherits UserControl
        Friend Const ViewerDpi As Integer = 150
        Friend Pages As New List(Of Bitmap)
        Private mPage As Integer, mPdf As String = "", mStat As GdPictureStatus = GdPictureStatus.OK
        Private mZoom As Double = 1, mZoomMode As ViewerZoomMode = ViewerZoomMode.ZoomModeFitToViewer
        Private Offset As PointF, Dragging As Boolean, DragFrom As Point, OffsetFrom As PointF
        Private SelA, SelB As PointF, HasSel As Boolean

        Public Event PageDisplayed()
        Public Event RegionSelectedByUser(ByVal RegionID As Integer)

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        ' Settings kept for the designer; the plain viewer does not act on them.
        Public Property AllowDropFile As Boolean
        Public Property AnimateGIF As Boolean
        Public Property AnnotationDropShadow As Boolean
        Public Property ContinuousViewMode As Boolean
        Public Property DisplayQualityAuto As Boolean
        Public Property DocumentAlignment As ViewerDocumentAlignment
        Public Property DocumentPosition As ViewerDocumentPosition
        Public Property EnabledProgressBar As Boolean
        Public Property EnableICM As Boolean
        Public Property EnableMenu As Boolean
        Public Property ForceScrollBars As Boolean
        Public Property ForceTemporaryModeForImage As Boolean
        Public Property ForceTemporaryModeForPDF As Boolean
        Public Property Gamma As Single = 1
        Public Property HQAnnotationRendering As Boolean
        Public Property IgnoreDocumentResolution As Boolean
        Public Property KeepDocumentPosition As Boolean
        Public Property MagnifierHeight As Integer
        Public Property MagnifierWidth As Integer
        Public Property MagnifierZoomX As Single
        Public Property MagnifierZoomY As Single
        Public Property MouseButtonForMouseMode As MouseButton = MouseButton.MouseButtonLeft
        Public Property OptimizeDrawingSpeed As Boolean
        Public Property PdfDisplayFormField As Boolean
        Public Property PdfEnableFileLinks As Boolean
        Public Property PdfEnableLinks As Boolean
        Public Property PdfShowDialogForPassword As Boolean
        Public Property PdfVerifyDigitalCertificates As Boolean
        Public Property RectIsEditable As Boolean
        Public Property RegionsAreEditable As Boolean
        Public Property ScrollBars As Boolean
        Public Property ScrollLargeChange As Short
        Public Property ScrollSmallChange As Short
        Public Property SilentMode As Boolean
        Public Property ZoomCenterAtMousePosition As Boolean
        Public Property LockViewer As Boolean
        ' Settings the viewer uses.
        Public Property DisplayQuality As DisplayQuality = DisplayQuality.DisplayQualityBicubic
        Public Property EnableMouseWheel As Boolean = True
        Public Property MouseMode As ViewerMouseMode = ViewerMouseMode.MouseModePan
        Public Property MouseWheelMode As ViewerMouseWheelMode = ViewerMouseWheelMode.MouseWheelModeZoom
        Public Property RectBorderColor As Color = Color.Black
        Public Property RectBorderSize As Integer = 1
        Public Property ZoomStep As Integer = 25

        Public Property ZoomMode As ViewerZoomMode
            Get
                Return mZoomMode
            End Get
            Set(ByVal value As ViewerZoomMode)
                mZoomMode = value : Offset = PointF.Empty : Invalidate()
            End Set
        End Property

        ''' <summary>The zoom in effect (1 = one image pixel per screen pixel); setting it makes the zoom custom.</summary>
        Public Property Zoom As Double
            Get
                If mPage = 0 OrElse mZoomMode = ViewerZoomMode.ZoomModeCustom Then Return mZoom
                Dim b = Pages(mPage - 1), fw = Math.Max(1, ClientSize.Width - 2) / b.Width
                Return If(mZoomMode = ViewerZoomMode.ZoomModeWidthViewer, fw, Math.Min(fw, Math.Max(1, ClientSize.Height - 2) / b.Height))
            End Get
            Set(ByVal value As Double)
                mZoom = Math.Max(0.01, Math.Min(value, 50)) : mZoomMode = ViewerZoomMode.ZoomModeCustom : ClampOffset() : Invalidate()
            End Set
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return Pages.Count
            End Get
        End Property

        ''' <summary>1-based page shown; 0 when nothing is shown.</summary>
        Public ReadOnly Property CurrentPage As Integer
            Get
                Return mPage
            End Get
        End Property

        Public Function GetStat() As GdPictureStatus
            Return mStat
        End Function

        Private Function ShowPages(ByVal l As List(Of Bitmap), ByVal pdf As String) As GdPictureStatus
            CloseDocument()
            If l Is Nothing OrElse l.Count = 0 Then mStat = GdPictureStatus.UnsupportedFormat : Return mStat
            Pages = l : mPdf = pdf : mStat = GdPictureStatus.OK
            DisplayPage(1)
            Return mStat
        End Function

        Public Function DisplayFromFile(ByVal FilePath As String) As GdPictureStatus
            Try
                FilePath = NativePath(FilePath)
                If Not IO.File.Exists(FilePath) Then CloseDocument() : mStat = GdPictureStatus.FileNotFound : Return mStat
                If New GdPictureImaging().GetDocumentFormatFromFile(FilePath) = DocumentFormat.DocumentFormatPDF Then
                    ' The whole PDF is rendered up front at ViewerDpi, so zooming in only enlarges
                    ' these pixels, unlike GdPicture, which draws PDF pages at the zoom shown.
                    Return ShowPages(RenderPdf(FilePath, ViewerDpi), FilePath)
                End If
                Return ShowPages(LoadImageFile(FilePath), "")
            Catch ex As Exception
                mStat = GdPictureStatus.UnsupportedFormat : Return mStat
            End Try
        End Function

        ''' <summary>Shows a copy of all pages of an image of the table.</summary>
        Public Function DisplayFromGdPictureImage(ByVal ImageID As Integer) As GdPictureStatus
            Dim i As GdImage = Nothing
            If Not GdPictureImaging.Images.TryGetValue(ImageID, i) Then mStat = GdPictureStatus.InvalidParameter : Return mStat
            Return ShowPages(i.Pages.ConvertAll(Function(p) Copy(p)), "")
        End Function

        Public Function DisplayFromClipboard() As GdPictureStatus
            Try
                Dim c = ClipGet()
                Return ShowPages(If(c Is Nothing, Nothing, New List(Of Bitmap) From {c}), "")
            Catch ex As Exception
                mStat = GdPictureStatus.GenericError : Return mStat
            End Try
        End Function

        Public Sub CloseDocument()
            For Each p In Pages : p.Dispose() : Next
            Pages = New List(Of Bitmap) : mPage = 0 : mPdf = "" : HasSel = False : mStat = GdPictureStatus.OK
            Invalidate()
        End Sub

        Public Sub Clear()
            CloseDocument()
        End Sub

        Public Function DisplayPage(ByVal Page As Integer) As GdPictureStatus
            If Page < 1 OrElse Page > Pages.Count Then Return GdPictureStatus.InvalidParameter
            mPage = Page : Offset = PointF.Empty : HasSel = False
            Invalidate()
            RaiseEvent PageDisplayed()
            Return GdPictureStatus.OK
        End Function

        Public Function DisplayFirstPage() As GdPictureStatus
            Return DisplayPage(1)
        End Function

        Public Sub SetZoomFitViewer()
            ZoomMode = ViewerZoomMode.ZoomModeFitToViewer
        End Sub

        Public Sub SetZoomWidthViewer()
            ZoomMode = ViewerZoomMode.ZoomModeWidthViewer
        End Sub

        Public Sub ZoomIN()
            Zoom = Zoom * (1 + ZoomStep / 100.0)
        End Sub

        Public Sub ZoomOUT()
            Zoom = Zoom / (1 + ZoomStep / 100.0)
        End Sub

        ''' <summary>Rotates or flips the page shown.</summary>
        Public Sub Rotate(ByVal RotateFlip As RotateFlipType)
            If mPage = 0 Then Return
            Pages(mPage - 1).RotateFlip(RotateFlip)
            HasSel = False : Invalidate()
        End Sub

        Public Sub CopyToClipboard()
            If mPage > 0 Then ClipSet(Pages(mPage - 1))
        End Sub

        ''' <summary>Text of a PDF page inside a rectangle given in page pixels at ViewerDpi (pdftotext); "" for images.</summary>
        Public Function PdfGetPageTextArea(ByVal Page As Integer, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single) As String
            If mPdf = "" Then Return ""
            Return PdfTextArea(mPdf, Page, ViewerDpi, New Rectangle(CInt(Left), CInt(Top), CInt(Width), CInt(Height)))
        End Function

        ' No caller adds regions, so there are none to remove, name or select.
        Public Sub RemoveAllRegions()
        End Sub

        Public Function GetRegionName(ByVal RegionID As Integer) As String
            Return ""
        End Function

        ' ---- selection rectangle (MouseModeAreaSelection) ----
        Public Function IsRect() As Boolean
            Dim r = SelRect()
            Return HasSel AndAlso r.Width >= 1 AndAlso r.Height >= 1
        End Function

        ''' <summary>Left, top, width and height of the selection in page pixels.</summary>
        Public Sub GetRectCoordinatesOnDocument(ByRef Left As Single, ByRef Top As Single, ByRef Width As Single, ByRef Height As Single)
            Dim r = SelRect()
            Left = r.X : Top = r.Y : Width = r.Width : Height = r.Height
        End Sub

        Private Function SelRect() As RectangleF
            If mPage = 0 Then Return RectangleF.Empty
            Dim r = RectangleF.FromLTRB(Math.Min(SelA.X, SelB.X), Math.Min(SelA.Y, SelB.Y), Math.Max(SelA.X, SelB.X), Math.Max(SelA.Y, SelB.Y))
            Return RectangleF.Intersect(r, New RectangleF(PointF.Empty, Pages(mPage - 1).Size))
        End Function

        ' ---- drawing and mouse ----
        Private Function Origin() As PointF
            Dim b = Pages(mPage - 1), z = Zoom, w = b.Width * z, h = b.Height * z
            Return New PointF(CSng(If(w < ClientSize.Width, (ClientSize.Width - w) / 2, -Offset.X)), CSng(If(h < ClientSize.Height, (ClientSize.Height - h) / 2, -Offset.Y)))
        End Function

        Private Function ToDoc(ByVal p As Point) As PointF
            Dim o = Origin(), z = Zoom
            Return New PointF(CSng((p.X - o.X) / z), CSng((p.Y - o.Y) / z))
        End Function

        Private Sub ClampOffset()
            If mPage = 0 Then Return
            Dim b = Pages(mPage - 1), z = Zoom
            Offset = New PointF(CSng(Math.Max(0, Math.Min(Offset.X, b.Width * z - ClientSize.Width))), CSng(Math.Max(0, Math.Min(Offset.Y, b.Height * z - ClientSize.Height))))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mPage = 0 Then Return
            Dim b = Pages(mPage - 1), o = Origin(), z = CSng(Zoom)
            e.Graphics.InterpolationMode = If(DisplayQuality = DisplayQuality.DisplayQualityBicubic, InterpolationMode.HighQualityBicubic, InterpolationMode.Bilinear)
            e.Graphics.DrawImage(b, New RectangleF(o.X, o.Y, b.Width * z, b.Height * z))
            If HasSel Then
                Dim r = SelRect()
                Using p As New Pen(RectBorderColor, RectBorderSize)
                    e.Graphics.DrawRectangle(p, o.X + r.X * z, o.Y + r.Y * z, r.Width * z, r.Height * z)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            If mPage > 0 AndAlso e.Button = MouseButtons.Left AndAlso Not LockViewer Then
                Dragging = True : DragFrom = e.Location : OffsetFrom = Offset
                If MouseMode = ViewerMouseMode.MouseModeAreaSelection OrElse MouseMode = ViewerMouseMode.MouseModeZoomRectangle Then
                    SelA = ToDoc(e.Location) : SelB = SelA : HasSel = False : Invalidate()
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If Dragging Then
                Select Case MouseMode
                    Case ViewerMouseMode.MouseModePan, ViewerMouseMode.MouseModeHandScroll
                        Offset = New PointF(OffsetFrom.X - (e.X - DragFrom.X), OffsetFrom.Y - (e.Y - DragFrom.Y)) : ClampOffset()
                    Case ViewerMouseMode.MouseModeAreaSelection, ViewerMouseMode.MouseModeZoomRectangle
                        SelB = ToDoc(e.Location) : HasSel = True
                End Select
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If Dragging Then
                Dragging = False
                If MouseMode = ViewerMouseMode.MouseModeZoomRectangle AndAlso IsRect() Then
                    Dim r = SelRect()
                    HasSel = False
                    Zoom = Math.Min(ClientSize.Width / r.Width, ClientSize.Height / r.Height)
                    Offset = New PointF(CSng(r.X * Zoom), CSng(r.Y * Zoom)) : ClampOffset()
                End If
            End If
            If mPage > 0 AndAlso MouseMode = ViewerMouseMode.MouseModeZoom Then
                If e.Button = MouseButtons.Left Then ZoomIN() Else If e.Button = MouseButtons.Right Then ZoomOUT()
            End If
            Invalidate()
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If mPage > 0 AndAlso EnableMouseWheel Then
                If MouseWheelMode = ViewerMouseWheelMode.MouseWheelModeZoom Then
                    If e.Delta > 0 Then ZoomIN() Else ZoomOUT()
                Else
                    Offset = New PointF(Offset.X, Offset.Y - e.Delta) : ClampOffset() : Invalidate()
                End If
            End If
            MyBase.OnMouseWheel(e)
        End Sub
    End Class
End Namespace
