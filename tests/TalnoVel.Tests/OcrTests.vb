Imports System.Data
Imports System.Reflection
Imports GdPicture11

''' <summary>The OCR jobs: text of a scanned page, the OCR field of the index desktop, OCR to PDF of a profile.</summary>
Public Class OcrTests
    ''' <summary>A 200 dpi page with one line of words near the top and one lower down.</summary>
    Private Shared Function TextPage(ByVal top As String, ByVal lower As String) As Bitmap
        Dim b As New Bitmap(1700, 2200)
        b.SetResolution(200, 200)
        Using g As Graphics = Graphics.FromImage(b), f As New Font("DejaVu Sans", 28)
            g.Clear(Color.White)
            g.DrawString(top, f, Brushes.Black, 150, 150)
            g.DrawString(lower, f, Brushes.Black, 150, 1200)
        End Using
        Return b
    End Function

    ''' <summary>The text layer of a PDF (pdftotext), its lines joined by single spaces.</summary>
    Private Shared Function PdfText(ByVal pdf As String) As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            PdfText = Text.RegularExpressions.Regex.Replace(p.StandardOutput.ReadToEnd, "\s+", " ")
            p.WaitForExit()
        End Using
    End Function

    <Fact>
    Public Sub TextOfEveryPageIsRead()
        Dim tif = MakeTiff(Path.Combine(NewFolder("ocr-text"), "letter.tif"), TextPage("INVOICE 4711", "TOTAL AMOUNT 250"), TextPage("SECOND PAGE", ""))
        ExtractPagetext(tif, Nothing, Nothing, False)
        Assert.Equal(2, mvarPagecount)
        Assert.Contains("INVOICE 4711", myPages(1).OCRText)
        Assert.Contains("TOTAL AMOUNT 250", myPages(1).OCRText)
        Assert.Contains("SECOND PAGE", myPages(2).OCRText)
    End Sub

    <Fact>
    Public Sub OcrFieldButtonFillsTheFieldWithTheSelectedArea()
        Dim folder = NewFolder("ocr-field")
        NewProfile()
        ButtonProps.SourceFolder = folder : pubSelectedProfile = ""
        ActiveFile = New FileStructure With {.OriginalFile = Path.Combine(folder, "scan.tif"), .SourcePDF = ""}
        ActiveFile.ActiveImage = MakeTiff(ActiveFile.OriginalFile, TextPage("INVOICE 4711", "TOTAL AMOUNT 250"))
        Dim t As New DataTable
        t.Columns.Add("FieldName") : t.Columns.Add("ShowUI") : t.Columns.Add("AllowModify") : t.Columns.Add("DefaultValue")
        t.Rows.Add("InvoiceNo", "true", "true", "")
        ' A default area, as the viewer's selection leaves it on the clipboard, read in the profile's OCR zone.
        t.Rows.Add("Heading", "true", "true", "OCR:0:0:850:550")
        ButtonProps.OCRLocation = "topleft"
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "OCR"))
        IndexDataSet = New DataSet : IndexDataSet.Tables.Add(t)
        Dim f As New frmIndexDesktop
        f.Show() : Application.DoEvents()
        Dim fieldText = Function(name As String) f.PanelIndexFile.Controls.OfType(Of TextBox).Single(Function(c) CStr(c.Tag) = name).Text
        Assert.Equal("INVOICE 4711", fieldText("Heading"))
        DirectCast(GetType(DevComponents.DotNetBar.ButtonItem).GetField("_host", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.btnOCRField), Button).PerformClick()
        ' Drag across the top quarter of the page, from page pixels to the viewer's (the page is centred, fitted).
        Dim v = f.GdViewer1, z = v.Zoom, ox = (v.ClientSize.Width - 1700 * z) / 2, oy = (v.ClientSize.Height - 2200 * z) / 2
        For Each m In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            Dim x = If(m = "OnMouseDown", 20, 1680), y = If(m = "OnMouseDown", 20, 550)
            GetType(Control).GetMethod(m, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v, {New MouseEventArgs(MouseButtons.Left, 1, CInt(ox + x * z), CInt(oy + y * z), 0)})
        Next
        Assert.Equal("INVOICE 4711", fieldText("InvoiceNo"))
        f.Close()
    End Sub

    <Fact>
    Public Sub OcrToPdfProfileWritesThePageWordsAsText()
        NewProfile()
        ButtonProps.SavetoPDF = True : ButtonProps.OCRtoPDF = True
        Dim run = Function(numeric As Boolean) As String
                      Dim src As String = NewFolder("ocr-pdf-in"), dst As String = NewFolder("ocr-pdf-out")
                      ButtonProps.OCRisNumeric = numeric
                      OASaveProfile("OcrToPdf")
                      ' The profile as Edit leaves it loaded: Start reads its OCR mode before loading it again.
                      OALoadSettings("OcrToPdf")
                      MakeTiff(Path.Combine(src, "scan.tif"), TextPage("INVOICE 4711", "TOTAL AMOUNT 250"))
                      RunProcessFolder("OcrToPdf", src, dst)
                      Assert.Equal(0, mvarExceptionCount)
                      Return PdfText(Path.Combine(dst, "scan.pdf"))
                  End Function
        Dim text = run(False)
        Assert.Contains("INVOICE 4711", text)
        Assert.Contains("TOTAL AMOUNT 250", text)
        Assert.Equal(0, CfgObj)
        ' The profile's character set reaches the engine: digits only.
        text = run(True)
        Assert.Contains("4711", text)
        Assert.DoesNotContain("INVOICE", text)
        ' With an OCR zone only its words are written.
        ButtonProps.OCRLocation = "topleft"
        text = run(False)
        Assert.Contains("INVOICE 4711", text)
        Assert.DoesNotContain("TOTAL", text)
    End Sub
End Class
