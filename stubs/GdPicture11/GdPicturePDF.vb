' Stands in for GdPicture.NET 11: GdPicturePDF. Reading (page count, size, rendering, embedded images)
' goes to poppler-utils on the loaded file; writing (added image pages, document info, merging) to PDFsharp.
Imports System.IO
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace Global.GdPicture11
    Partial Public Class GdPicturePDF
        Implements IDisposable
        ''' <summary>
        ''' LoadFromFile only checks the file and keeps its path; Doc stays Nothing until a writing
        ''' call goes through Document(), which then opens that file, or a new document, in
        ''' PDFsharp. Page count and size come from the file while Doc is Nothing and from Doc
        ''' afterwards. Rendering and image extraction read only the file on disk, so added or
        ''' appended pages never reach them, unlike GdPicture, where they work on the document being
        ''' edited.
        ''' </summary>
        Private SourceFile As String = ""
        Private Doc As PdfDocument
        Private Page As Integer = 1

        ''' <summary>The PDFsharp document: the loaded file (read into memory) or a new one.</summary>
        Friend Function Document() As PdfDocument
            If Doc Is Nothing Then
                Doc = If(SourceFile = "", New PdfDocument(), PdfReader.Open(New MemoryStream(File.ReadAllBytes(SourceFile)), PdfDocumentOpenMode.Modify))
            End If
            Return Doc
        End Function

        Public Function NewPDF() As GdPictureStatus
            CloseDocument()
            Doc = New PdfDocument()
            Return GdPictureStatus.OK
        End Function

        Public Function LoadFromFile(ByVal FilePath As String, Optional ByVal LoadInMemory As Boolean = False) As GdPictureStatus
            CloseDocument()
            FilePath = NativePath(FilePath)
            If Not File.Exists(FilePath) Then Return GdPictureStatus.FileNotFound
            If PdfPageCount(FilePath) < 1 Then Return GdPictureStatus.UnsupportedFormat
            SourceFile = FilePath
            Return GdPictureStatus.OK
        End Function

        Public Function GetPageCount() As Integer
            If Doc IsNot Nothing Then Return Doc.PageCount
            Return If(SourceFile = "", 0, PdfPageCount(SourceFile))
        End Function

        Public Function SelectPage(ByVal PageNo As Integer) As GdPictureStatus
            If PageNo < 1 OrElse PageNo > GetPageCount() Then Return GdPictureStatus.InvalidParameter
            Page = PageNo
            Return GdPictureStatus.OK
        End Function

        ''' <summary>Width of the selected page in points.</summary>
        Public Function GetPageWidth() As Single
            If Doc IsNot Nothing Then Return CSng(Doc.Pages(Page - 1).Width.Point)
            Return If(SourceFile = "", 0, PdfPageSize(SourceFile, Page).Width)
        End Function

        Public Function GetPageHeight() As Single
            If Doc IsNot Nothing Then Return CSng(Doc.Pages(Page - 1).Height.Point)
            Return If(SourceFile = "", 0, PdfPageSize(SourceFile, Page).Height)
        End Function

        ''' <summary>Renders the selected page of the loaded file (pdftoppm); returns an image id, 0 on failure.</summary>
        Public Function RenderPageToGdPictureImage(ByVal DPI As Single, Optional ByVal RenderFormFields As Boolean = True) As Integer
            ' RenderFormFields is ignored here, unlike GdPicture, where False leaves form fields
            ' out of the rendered page.
            If SourceFile = "" Then Return 0
            Dim d = If(DPI > 0, CInt(DPI), 200)
            Return GdPictureImaging.NewImage(RenderPdf(SourceFile, d, Page, Page))
        End Function

        ''' <summary>The ImageNo-th (1-based) embedded image of the selected page (pdfimages); 0 when there is none.</summary>
        Public Function ExtractPageImage(ByVal ImageNo As Integer) As Integer
            If SourceFile = "" Then Return 0
            Dim b = PdfPageImage(SourceFile, Page, ImageNo)
            Return If(b Is Nothing, 0, GdPictureImaging.NewImage(New List(Of Bitmap) From {b}))
        End Function

        ''' <summary>Appends a page holding the selected page of the image, sized from its resolution.</summary>
        Public Function AddImageFromGdPictureImage(ByVal ImageID As Integer, Optional ByVal ImageMask As Boolean = False, Optional ByVal DrawImage As Boolean = True) As GdPictureStatus
            Try
                AddImagePage(Document(), GdPictureImaging.Img(ImageID).Cur)
                Return GdPictureStatus.OK
            Catch ex As ArgumentException
                Return GdPictureStatus.InvalidParameter
            Catch ex As Exception
                Return GdPictureStatus.GenericError
            End Try
        End Function

        Public Function SetTitle(ByVal Title As String) As GdPictureStatus
            Document().Info.Title = Title : Return GdPictureStatus.OK
        End Function

        Public Function SetAuthor(ByVal Author As String) As GdPictureStatus
            Document().Info.Author = Author : Return GdPictureStatus.OK
        End Function

        Public Function SetSubject(ByVal Subject As String) As GdPictureStatus
            Document().Info.Subject = Subject : Return GdPictureStatus.OK
        End Function

        Public Function SetKeywords(ByVal Keywords As String) As GdPictureStatus
            Document().Info.Keywords = Keywords : Return GdPictureStatus.OK
        End Function

        ''' <summary>Appends every page of another PDF file (PDFsharp import).</summary>
        Public Function AppendPagesFromFile(ByVal FilePath As String) As GdPictureStatus
            Try
                Dim d = Document()
                Using other = PdfReader.Open(New MemoryStream(File.ReadAllBytes(NativePath(FilePath))), PdfDocumentOpenMode.Import)
                    For Each p As PdfPage In other.Pages : d.AddPage(p) : Next
                End Using
                Return GdPictureStatus.OK
            Catch ex As Exception
                Return GdPictureStatus.GenericError
            End Try
        End Function

        ''' <summary>Saves the document; the loaded file is copied unchanged when nothing was changed.</summary>
        Public Function SaveToFile(ByVal FilePath As String) As GdPictureStatus
            Try
                FilePath = NativePath(FilePath)
                If Doc Is Nothing AndAlso SourceFile <> "" Then
                    If Path.GetFullPath(SourceFile) <> Path.GetFullPath(FilePath) Then File.Copy(SourceFile, FilePath, True)
                Else
                    Document().Save(FilePath)
                End If
                Return GdPictureStatus.OK
            Catch ex As Exception
                Return GdPictureStatus.GenericError
            End Try
        End Function

        Public Function CloseDocument() As GdPictureStatus
            If Doc IsNot Nothing Then Doc.Dispose()
            Doc = Nothing : SourceFile = "" : Page = 1
            Return GdPictureStatus.OK
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseDocument()
        End Sub
    End Class
End Namespace
