Imports System.Data
Imports System.Xml.Linq

Public Class IndexTests
    ''' <summary>dbindex rows of profile Inv as the settings database returns them (Jet does not run here).</summary>
    Private Shared Function Fields(ParamArray rows()() As Object) As DataSet
        ' Columns follow dbindex. Each row gets IndexName Inv in front and its position as
        ' DisplayOrder at the end, so callers pass only the nine middle values.
        Dim t As New DataTable("dbindex")
        For Each c In {"IndexName", "FieldName", "DataType", "DefaultValue", "ShowUI", "DisplayName", "InputBoxType", "AllowModify", "Required", "RegexRule", "DisplayOrder"}
            ' ShowUI, AllowModify and Required are Boolean, DisplayOrder is Integer and the rest
            ' are String.
            t.Columns.Add(c, If(c = "ShowUI" Or c = "AllowModify" Or c = "Required", GetType(Boolean), If(c = "DisplayOrder", GetType(Integer), GetType(String))))
        Next
        For i = 0 To rows.Length - 1
            t.Rows.Add(New Object() {"Inv"}.Concat(rows(i)).Concat(New Object() {i}).ToArray)
        Next
        Dim ds As New DataSet
        ds.Tables.Add(t)
        Return ds
    End Function

    ''' <summary>A one-page scan run through the engine as Process Folder does with an indexing profile.</summary>
    Private Shared Function Scan(ByVal ds As DataSet) As String
        Dim root = Path.Combine(Path.GetTempPath, "idx" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "in")) : Directory.CreateDirectory(Path.Combine(root, "out"))
        Dim tif = Path.Combine(root, "in", "scan.tif"), png = Path.ChangeExtension(tif, ".png")
        ' The page gets drawn text and is turned into a TIFF through a temporary PNG, which is
        ' deleted afterwards.
        Using b As New Bitmap(850, 1100), g = Graphics.FromImage(b)
            b.SetResolution(200, 200) : g.Clear(Color.White) : g.DrawString("INVOICE INV-001", New Font("DejaVu Sans", 40), Brushes.Black, 50, 100)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        GDImaging.SaveAsTIFF(GDImaging.CreateGdPictureImageFromFile(png), tif, GdPicture11.TiffCompression.TiffCompressionAUTO)
        File.Delete(png)
        ClearSettings()
        ButtonProps.SourceFolder = Path.Combine(root, "in") : ButtonProps.DestinationPath = Path.Combine(root, "out")
        ' Output goes to PDF, a cabinet database, CSV and XML with prompts off; dates are read as
        ' yyyy/M/d and written as yyyy/MM/dd.
        ButtonProps.SavetoPDF = True : ButtonProps.SavetoDB = True : ButtonProps.IndexDBType = "cabinet"
        ButtonProps.SaveToCSV = True : ButtonProps.SaveTOXML = True : ButtonProps.DisablePrompts = True
        ButtonProps.IndexProfileName = "Inv" : ButtonProps.IndexDateSource = "yyyy/M/d" : ButtonProps.IndexDateDest = "yyyy/MM/dd"
        ' Each indexed document is renamed to the value entered for the InvoiceNo field.
        dfBarcode.FileRenameString = "%InvoiceNo"
        pubSelectedProfile = ""
        ActiveFile = New FileStructure With {.OriginalFile = tif, .ActiveImage = tif, .SourcePDF = ""}
        ModuleExtractnSplit.ProcessFile(tif, New ProgressBar, New Label, Nothing)
        ' Set after processing; the index desktop the tests open reads its field rows from here.
        IndexDataSet = ds
        Return root
    End Function

    Private Shared Function Field(ByVal f As frmIndexDesktop, ByVal name As String) As Control
        ' Finds an input by the field name held in its Tag, passing over labels so the editable
        ' control itself is returned.
        Return f.PanelIndexFile.Controls.Cast(Of Control).First(Function(c) TypeOf c IsNot Label AndAlso CStr(c.Tag) = name)
    End Function

    Private Shared Function HostButton(ByVal c As Control, ByVal caption As String) As Button
        ' Searches the control tree depth first for a button with this caption and returns Nothing
        ' when none is found.
        If TypeOf c Is Button AndAlso c.Text = caption Then Return c
        Return c.Controls.Cast(Of Control).Select(Function(k) HostButton(k, caption)).FirstOrDefault(Function(b) b IsNot Nothing)
    End Function

    <Fact>
    Public Sub DocumentIsIndexedIntoCsvXmlAndPdf()
        ' InvoiceNo is required and must match INV- followed by digits; the date and note are
        ' optional.
        Dim root = Scan(Fields({"InvoiceNo", "Text", "", True, "Invoice number", "TextBox", True, True, "INV-\d+"},
                               {"InvDate", "Date", "", True, "Invoice date", "TextBox", True, False, ""},
                               {"Note", "Text", "", True, "Note", "TextBox", True, False, ""}))
        Dim batchPdf = SplitFiles(1).LocalPath
        Assert.True(File.Exists(batchPdf))
        Dim f As New frmIndexDesktop
        f.Show() : Application.DoEvents()
        Assert.Equal(1, f.GdViewer1.CurrentPage)
        ' Inputs are named by data type, so both Text fields share the name txtValue_Text.
        Assert.Equal({"txtValue_Text", "txtValue_Date", "txtValue_Text"}, f.PanelIndexFile.Controls.OfType(Of TextBox).Select(Function(c) c.Name).ToArray)
        Field(f, "InvoiceNo").Text = "INV-001"
        Field(f, "InvDate").Text = "2024/5/1"
        ' The ampersand and angle brackets check that CSV and XML output keep them as typed.
        Field(f, "Note").Text = "R&D <2>"
        ' Found by caption because the button sits inside nested containers.
        HostButton(f, "Index").PerformClick() : Application.DoEvents()
        Dim outDir = Path.Combine(root, "out")
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Assert.StartsWith("%PDF", File.ReadAllText(Path.Combine(outDir, "INV-001.pdf")).Substring(0, 4))
        ' Text is quoted, the date is wrapped in # marks with month and day padded to the
        ' destination format, and & and < are written unchanged.
        Assert.Equal({"InvoiceNo,InvDate,Note", """INV-001"",#2024/05/01#,""R&D <2>"""}, File.ReadAllLines(Path.Combine(outDir, "INV-001.csv")))
        Dim x = XDocument.Load(Path.Combine(outDir, "INV-001.xml")).Root.Elements.ToList
        Assert.Equal({"InvoiceNo", "InvDate", "Note"}, x.Select(Function(e) e.Attribute("name").Value).ToArray)
        ' After XML parsing the same values come back, including the markup characters.
        Assert.Equal({"INV-001", "#2024/05/01#", "R&D <2>"}, x.Select(Function(e) e.Value).ToArray)
        ' Once indexed, both the batch PDF and the source TIFF are removed.
        Assert.False(File.Exists(batchPdf))
        Assert.False(File.Exists(Path.Combine(root, "in", "scan.tif")))
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub FieldsTakeDefaultsListsAndAreValidated()
        ' The rows cover a rule with two alternatives, a date, a ComboBox built from value=text
        ' pairs, a read-only default from %filename, and a hidden field.
        Dim root = Scan(Fields({"InvoiceNo", "Text", "", True, "", "TextBox", True, True, "INV-\d+|CR-\d+"},
                    {"InvDate", "Date", "", True, "", "TextBox", True, False, ""},
                    {"DocType", "Numeric", "1=Invoice;2=Receipt", True, "", "ComboBox", False, False, ""},
                    {"Source", "Text", "%filename", True, "", "TextBox", False, False, ""},
                    {"Batch", "Text", "B7", False, "", "", False, False, ""}))
        Dim f As New frmIndexDesktop
        f.Show() : Application.DoEvents()
        ' ValidData is private, so it is called on this form through reflection.
        Dim valid = Function() CBool(GetType(frmIndexDesktop).GetMethod("ValidData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing))
        Dim docType = DirectCast(Field(f, "DocType"), ComboBox)
        ' 1=Invoice;2=Receipt yields two items, each showing the text after = and carrying the
        ' number before it as its value.
        Assert.Equal(2, docType.Items.Count)
        docType.SelectedIndex = 1
        Assert.Equal("Receipt", docType.Text) : Assert.Equal("2", docType.SelectedValue)
        ' %filename becomes the source file's base name without extension.
        Assert.Equal("scan", Field(f, "Source").Text)
        Assert.True(DirectCast(Field(f, "Source"), TextBox).ReadOnly)
        ' ShowUI False keeps Batch off the panel entirely.
        Assert.False(f.PanelIndexFile.Controls.Cast(Of Control).Any(Function(c) CStr(c.Tag) = "Batch"))
        ' Invalid at first because the required InvoiceNo is still empty.
        Assert.False(valid())
        Field(f, "InvoiceNo").Text = "XYZ-1"
        Assert.False(valid())
        ' The whole value has to match the rule, whichever alternative it takes.
        Field(f, "InvoiceNo").Text = "INV-7 extra"
        Assert.False(valid())
        Field(f, "InvoiceNo").Text = "INV-7"
        Assert.True(valid())
        Field(f, "InvDate").Text = "2024/13/45"
        ' Month 13 does not parse under the yyyy/M/d source format.
        Assert.False(valid())
        Field(f, "InvDate").Text = "2024/12/31"
        Assert.True(valid())
        ' A day-first source format holds on a month-first culture.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        ButtonProps.IndexDateSource = "d/M/yyyy"
        Field(f, "InvDate").Text = "25/12/2024"
        Assert.True(valid())
        ' Restores the thread's culture for whatever runs next on it.
        Threading.Thread.CurrentThread.CurrentCulture = culture
        f.Close()
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub IndexFieldIsHandedBackToIndexSettings()
        ClearSettings()
        ButtonProps.IndexUsingInternalProfiles = True : ButtonProps.IndexDBType = "cabinet"
        ' The settings form takes its mode and profile name from these globals; the return name is
        ' cleared so the assertion below shows the form set it.
        tempIndexMode = "NEW" : tempIndexName = "Inv" : tempIndexNameReturn = ""
        Dim s As New frmIndexSettings
        s.Show() : Application.DoEvents()
        Dim fill As Action(Of frmIndexField) = Sub(k)
                                                   k.txtFieldName.Text = "Amount" : k.cmbDataType.SelectedItem = "Numeric" : k.txtDefault.Text = "0"
                                                   k.txtDisplayName.Text = "Amount due" : k.chkMandatory.Checked = True : k.txtRegex.Text = "\d+"
                                               End Sub
        ' Fills the field dialog once it is visible and presses OK, stopping first so it acts only
        ' once per Start.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim k = Application.OpenForms.OfType(Of frmIndexField).FirstOrDefault
                               If k Is Nothing OrElse Not k.Visible Then Return
                               t.Stop() : fill(k) : k.cmdOK.PerformClick()
                           End Sub
        t.Start() : s.cmdAdd.PerformClick()
        ' Reads the first entry's columns in dbindex order: name, type, default, show, display
        ' name, input type, modify, required, rule.
        Dim row = Function() s.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text).ToArray
        Assert.Equal({"Amount", "Numeric", "0", "Yes", "Amount due", "TextBox", "Yes", "Yes", "\d+"}, row())
        Assert.Equal("Inv", tempIndexNameReturn)
        s.ListView1.Items(0).Selected = True
        ' The second fill first checks that the dialog opened with the selected row's values.
        fill = Sub(k)
                   Assert.Equal("Amount", k.txtFieldName.Text)
                   k.txtFieldName.Text = "Total" : k.cmbInputType.SelectedItem = "ComboBox" : k.txtDefault.Text = "10;20" : k.chkShow.Checked = False
               End Sub
        t.Start() : s.cmdEdit.PerformClick()
        ' After the edit the row reads type Text, an empty display name and rule, and required No;
        ' none of these are carried over from the first entry.
        Assert.Equal({"Total", "Text", "10;20", "No", "", "ComboBox", "Yes", "No", ""}, row())
        s.Close()
    End Sub
End Class
