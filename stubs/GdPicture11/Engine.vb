' Stands in for GdPicture.NET 11: the members TalnoVel's processing engine (ModuleExtractnSplit) uses
' beyond those of the other files: page assembly, pixel access, PDF page text and PDF page copying.
Imports System.IO
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

Namespace Global.GdPicture11
    Partial Public Class GdPictureImaging
        ''' <summary>Adds a copy of the selected page of AppendImageID after the last page of ImageID.</summary>
        Public Function TiffAppendPageFromGdPictureImage(ByVal ImageID As Integer, ByVal AppendImageID As Integer) As GdPictureStatus
            Return Op(Sub() Img(ImageID).Pages.Add(Copy(Img(AppendImageID).Cur)))
        End Function

        ''' <summary>A 32 bpp copy of the selected page; Nothing for an unknown image.</summary>
        Public Function GetBitmapFromGdPictureImage(ByVal ImageID As Integer) As Bitmap
            Dim b As Bitmap = Nothing
            Op(Sub() b = Argb(Img(ImageID).Cur))
            Return b
        End Function
    End Class

    Partial Public Class GdPicturePDF
        Private ImportFile As String = ""
        Private ImportDoc As PdfDocument

        ''' <summary>Text of the selected page of the loaded file (pdftotext), "" when it has none.</summary>
        Public Function GetPageText() As String
            If SourceFile = "" Then Return ""
            Return Run("pdftotext", "-f " & Page & " -l " & Page & " -layout """ & SourceFile & """ -").Replace(ChrW(12), "")
        End Function

        ''' <summary>Appends a copy of page PageNo (1-based) of another loaded PDF (PDFsharp import).</summary>
        Public Function ClonePage(ByVal FromPDF As GdPicturePDF, ByVal PageNo As Integer) As GdPictureStatus
            Try
                If ImportFile <> FromPDF.SourceFile Then
                    ImportDoc = PdfReader.Open(New MemoryStream(File.ReadAllBytes(FromPDF.SourceFile)), PdfDocumentOpenMode.Import)
                    ImportFile = FromPDF.SourceFile
                End If
                Document().AddPage(ImportDoc.Pages(PageNo - 1))
                Return GdPictureStatus.OK
            Catch ex As Exception
                Return GdPictureStatus.GenericError
            End Try
        End Function
    End Class
End Namespace
