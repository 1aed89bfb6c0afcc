Imports GdPicture11

''' <summary>Pages and documents the tests scan: barcode sheets, text pages and blank pages.</summary>
Public Module TestPages
    Public Function NewFolder(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath, "talnovel-tests", name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A 150 dpi page: a Code 128 barcode of inBarcode, text-like lines, or nothing ("").</summary>
    Public Function Page(ByVal inBarcode As String, Optional ByVal textLines As Boolean = True) As Bitmap
        Dim b As New Bitmap(1240, 1754)
        b.SetResolution(150, 150)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            If inBarcode <> "" Then
                Dim writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.CODE_128,
                    .Options = New ZXing.Common.EncodingOptions With {.Width = 700, .Height = 180, .Margin = 20}}
                g.DrawImage(writer.Write(inBarcode), 150, 150)
            End If
            If textLines Then
                For y As Integer = 500 To 1500 Step 60
                    g.FillRectangle(Brushes.Black, 150, y, 900, 22)
                Next
            End If
        End Using
        Return b
    End Function

    ''' <summary>Writes the pages as one multi-page TIFF through the program's imaging object.</summary>
    Public Function MakeTiff(ByVal fileName As String, ParamArray pages() As Bitmap) As String
        Dim doc As Integer = 0
        For Each p As Bitmap In pages
            Dim png As String = Path.ChangeExtension(fileName, ".page.png")
            p.Save(png, Imaging.ImageFormat.Png)
            Dim id As Integer = GDImaging.CreateGdPictureImageFromFile(png)
            File.Delete(png)
            If doc = 0 Then doc = id Else GDImaging.TiffAppendPageFromGdPictureImage(doc, id) : GDImaging.ReleaseGdPictureImage(id)
        Next
        GDImaging.SaveAsTIFF(doc, fileName, TiffCompression.TiffCompressionAUTO)
        GDImaging.ReleaseGdPictureImage(doc)
        Return fileName
    End Function

    Public Function PdfPageCount(ByVal fileName As String) As Integer
        Dim pdf As New GdPicturePDF
        pdf.LoadFromFile(fileName)
        PdfPageCount = pdf.GetPageCount
        pdf.CloseDocument()
    End Function

    Public Function TiffPageCount(ByVal fileName As String) As Integer
        Dim id As Integer = GDImaging.CreateGdPictureImageFromFile(fileName)
        TiffPageCount = GDImaging.TiffGetPageCount(id)
        GDImaging.ReleaseGdPictureImage(id)
    End Function

    ''' <summary>Runs Process Folder with the saved profile on src into dst, as its Start button does.</summary>
    Public Sub RunProcessFolder(ByVal profile As String, ByVal src As String, ByVal dst As String)
        Dim form As New frmProcessFolder
        form.Show()
        form.combProfile.Text = profile
        form.txtSourceFolder.Text = src
        form.txtDest.Text = dst
        form.cmdStart.PerformClick()
        form.Close()
    End Sub

    ''' <summary>Runs the message loop until done() holds or the seconds pass.</summary>
    Public Function WaitFor(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function

    ''' <summary>A profile as a fresh start leaves it; the test sets what it needs before saving.</summary>
    Public Sub NewProfile()
        ButtonProps = New myBatch
        dfBarcode = New myBarcode
        frmMain.StartSession()
    End Sub
End Module
