Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports GdPicture11

''' <summary>
''' Drives the profile editor and related forms through reflection and a timer that answers their
''' dialogs. xUnit builds a new instance for each test and calls Dispose after it.
''' </summary>
Public Class SettingsTests
    Implements IDisposable
    ''' <summary>
    ''' The INI section that every test writes, and that Dispose deletes.
    ''' </summary>
    Private Const Profile As String = "SettingsTests"
    ''' <summary>
    ''' A separate temp folder per instance. The "N" format gives 32 hex digits without hyphens.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath, "settings" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Captured when the instance is built, so before each test. Tests replace these global
    ''' objects, and Dispose puts the originals back.
    ''' </summary>
    Private ReadOnly Props As myBatch = ButtonProps, Barcodes As myBarcode = dfBarcode, Session As LanmeRixSessionDef = LanmeRixSession

    ''' <summary>Other tests find the session, profile and INI file as they were.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ButtonProps = Props : dfBarcode = Barcodes : LanmeRixSession = Session
        DeleteINISection(iniFile, Profile)
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub

    ''' <summary>A fresh profile opened in the editor as Process Folder's Edit does, with every licensed tab.</summary>
    Private Shared Function OpenProfile(Optional ByVal fresh As Boolean = True, Optional ByVal setup As Action = Nothing) As frmSettings
        ' The session is started and then every edition flag is set, so the form shows all of its
        ' tabs.
        frmMain.StartSession()
        With LanmeRixSession
            .isIndexing = True : .isDataMining = True : .IsProEdition = True : .is2DBarcode = True : .Authorized = True
        End With
        pubSelectedProfile = Profile
        ' In a single-line If, every statement after Then belongs to the condition. A fresh open
        ' therefore clears the INI section and the global settings before loading.
        If fresh Then DeleteINISection(iniFile, Profile) : ButtonProps = Nothing : dfBarcode = Nothing : ClearSettings()
        OALoadSettings(Profile)
        ' Runs after the load but before the form is built, so the form displays whatever setup
        ' changes.
        If setup IsNot Nothing Then setup()
        Dim f As New frmSettings
        ' Any message box raised while the form loads is closed and recorded. The assert requires
        ' that none appears.
        Assert.Empty(Dialogs(Sub() f.Show()))
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Where the form's file dialog opens: a folder without images, as Mono's dialog deadlocks when closed while it
    ''' still draws image thumbnails.
    ''' </summary>
    Private Shared Function Nowhere() As String
        ' Returns a path to a file that does not exist, inside an empty folder. Tests place it in
        ' OpenFileDialog1 so the dialog starts there.
        Return Path.Combine(Directory.CreateDirectory(Path.Combine(Dir, "empty")).FullName, "none")
    End Function

    ''' <summary>Runs act, answering file dialogs with file, handing other modal forms to other and closing message boxes, whose texts are returned.</summary>
    Private Shared Function Dialogs(ByVal act As Action, Optional ByVal file As String = Nothing, Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, including inside the modal loops that act
        ' starts. Disposing it after act returns stops the answering.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' The open forms are copied to a list first, so closing one
                                   ' inside the loop does not change the collection being
                                   ' iterated.
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList
                                       ' Mono's message box is recognised by its type name, and
                                       ' its text is read from a private field before it is
                                       ' closed.
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           seen.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))) : f.Close()
                                       ElseIf f.GetType.Name = "DialogForm" AndAlso file IsNot Nothing Then
                                           ' In the file dialog, the file name box is the
                                           ' DropDown-style combo. Typing the path there and
                                           ' pressing Open answers the dialog.
                                           f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                           f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                       ElseIf f.Modal AndAlso other IsNot Nothing Then
                                           other(f)
                                       End If
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
        Return seen
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' Searches all nested controls; Single fails unless exactly one control has the name.
        Return CType(f.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>Brings the control's tab pages forward and clicks it.</summary>
    Private Shared Sub Click(ByVal c As Control)
        Dim p = c
        Do While p IsNot Nothing
            ' Each enclosing tab page is selected, from the inside out, so a control on nested
            ' tabs is brought forward before it is clicked.
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = p
            p = p.Parent
        Loop
        Application.DoEvents()
        ' OnClick is protected on Control, so calling it through reflection raises Click on any
        ' control type, not just buttons.
        Invoke(c, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Sub Invoke(ByVal f As Object, ByVal method As String, ParamArray args() As Object)
        ' Only non-public instance methods are found. Private ones must be declared on the
        ' object's own type, and an overloaded name would be ambiguous.
        f.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    Private Shared Function Thumbs(ByVal t As ThumbnailEx) As String()
        ' Reads the thumbnail control's private item list and the private caption of each item.
        Dim items = CType(GetType(ThumbnailEx).GetField("Items", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t), IList)
        Return items.Cast(Of Object).Select(Function(i) CStr(i.GetType.GetField("Text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(i))).ToArray
    End Function

    ''' <summary>A white page with the drawing of draw on it.</summary>
    Private Shared Function Page(ByVal draw As Action(Of Graphics), Optional ByVal w As Integer = 1000, Optional ByVal h As Integer = 700) As Bitmap
        Dim b As New Bitmap(w, h)
        b.SetResolution(200, 200)
        Using g = Graphics.FromImage(b)
            g.Clear(Color.White) : draw(g)
        End Using
        Return b
    End Function

    Private Shared Function Barcode(ByVal value As String) As Action(Of Graphics)
        ' A Code 128 image of 500 by 150 pixels, drawn at (100, 100) on the page.
        Dim w As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.CODE_128, .Options = New ZXing.Common.EncodingOptions With {.Width = 500, .Height = 150}}
        Return Sub(g) g.DrawImage(w.Write(value), 100, 100)
    End Function

    Private Shared Function Tiff(ByVal name As String, ParamArray pages() As Bitmap) As String
        ' Creates the temp folder if needed and writes name.tif into it.
        Return MakeTiff(Path.Combine(Directory.CreateDirectory(Dir).FullName, name & ".tif"), pages)
    End Function

    ''' <summary>A PDF with one page of Helvetica text lines per entry.</summary>
    Private Shared Function Pdf(ByVal name As String, ParamArray pages()() As String) As String
        ' Object 1 is the catalog, object 3 the font, and object 2 is left empty until all page
        ' numbers are known.
        Dim objs As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        Dim kids As New List(Of String)
        For Each lines In pages
            ' Each line is a 28-point text run starting at (72, 700), with every following line
            ' moved 50 points lower.
            Dim s = "BT /F1 28 Tf 72 700 Td " & String.Join(" 0 -50 Td ", lines.Select(Function(l) "(" & l & ") Tj")) & " ET"
            ' /Length counts characters, which equals the byte count for the ASCII text these
            ' tests use.
            objs.Add("<< /Length " & s.Length & " >>" & vbLf & "stream" & vbLf & s & vbLf & "endstream")
            ' The stream just added is object number objs.Count. For the first page the stream is
            ' object 4 and the page becomes object 5.
            objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 3 0 R >> >> /Contents " & objs.Count & " 0 R >>")
            kids.Add(objs.Count & " 0 R")
        Next
        ' Object 2 is filled in once the kids are known. For three pages that is "5 0 R 7 0 R 9 0
        ' R" with /Count 3.
        objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
        Dim sb As New Text.StringBuilder("%PDF-1.4" & vbLf), offs As New List(Of Integer)
        For i = 0 To objs.Count - 1
            ' Each object's byte offset is recorded just before it is written, for use in the xref
            ' table.
            offs.Add(sb.Length) : sb.Append((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
        Next
        ' The start of the xref table, written after startxref.
        Dim x = sb.Length
        ' The entry count includes the free entry for object 0, so it is one more than the number
        ' of objects.
        sb.Append("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
        ' Offsets are written as ten digits, zero-padded, with generation 00000.
        offs.ForEach(Sub(o) sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf))
        sb.Append("trailer << /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & x & vbLf & "%%EOF")
        Directory.CreateDirectory(Dir)
        Dim file = Path.Combine(Dir, name & ".pdf")
        IO.File.WriteAllText(file, sb.ToString)
        Return file
    End Function

    ''' <summary>The page the form shows in its clean-up viewer.</summary>
    Private Shared Function Shown(ByVal f As frmSettings) As Integer
        ' A private field holding the GdPicture image id, which GdPictureImaging can measure.
        Return CInt(GetType(frmSettings).GetField("m_CurrentImage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    <Fact>
    Public Sub ControlsOfEveryTabSurviveSaveAndReopen()
        Dim f = OpenProfile()
        ' OCR tab first: clicking it loads the engine's OCR options over the profile's.
        Click(f.TabOCR)
        f.chkOCRInvert.Checked = True : f.chkOCRRemGarbage.Checked = True : f.chkOCRRemoveUnderlines.Checked = True
        f.chkThreaded.Checked = True : f.rbOCRTopThird.Checked = True
        ' Input/output
        f.txtDestFolder.Text = "/data/out" : f.chkProcessSubFolders.Checked = True : f.radioSaveJPG.Checked = True : f.txtDateFormat.Text = "yyyyMMdd"
        ' Barcodes
        f.BC39.Checked = False : f.chkQRCodes.Checked = True : f.BC25Int.Checked = True : f.BC25Int.Checked = False : f.chkDuplicateCoverPage.Checked = True : f.numExpectCoverPageBarcodes.Value = 2
        ' 2 of 5 interleaved is switched on and then off again, so it must leave no trace in the
        ' saved barcode types.
        f.chkExportCSVofBarcodes.Checked = True : f.chkMultipleBarcodes.Checked = True : f.cmbSkewTolerance.SelectedIndex = 3 : f.numReduceNoise.Value = 5 : f.numLineJump.Value = 3
        f.txtRegexBarcodePattern.Text = "^INV-\d+$" : f.chkSplitatBarcodes.Checked = True : f.chkSplitnPages.Checked = True
        ' Clean-up
        f.chkThicken.Checked = True : f.intBPRatio.Value = 98.5D : f.optRotationAuto.Checked = True
        ' Regular expressions
        f.chkSaveHeaderPages.Checked = True : f.intInputHeaderPages.Value = 2
        ' Index
        f.optDBSQL.Checked = True : f.txtSQLServer.Text = "db1" : f.txtSQLDBName.Text = "docs" : f.txtSQLLogin.Text = "sa" : f.txtSQLPassword.Text = "pw"
        f.txtTableName.Text = "scans" : f.txtspLibrary.Text = "LIB1" : f.txtIndexAccessDB.Text = "/data/index.mdb" : f.chkSavetoDB.Checked = True
        ' A fresh profile has no index profiles listed, so one is added before it is selected.
        f.combIndexProfile.Items.Add("Invoices") : f.combIndexProfile.SelectedIndex = 0
        ' Upload
        f.chkPosttoHTTP.Checked = True : f.txtUploadServer.Text = "ftp.example.test" : f.txtUploadServerUserName.Text = "up" : f.txtUploadServerPassword.Text = "secret"
        f.chkIsSecureFTP.Checked = True : f.numFTPPort.Value = 2222 : f.txtFTPSubFolder.Text = "in"
        ' These two boxes are looked up by name rather than through form fields.
        Ctl(Of TextBox)(f, "txtPrivateKeyFile").Text = "/keys/id" : Ctl(Of TextBox)(f, "txtPassphrase").Text = "phrase"
        ' Index CSV on, barcode CSV off.
        f.CheckBox2.Checked = True : f.chkSavetoXML.Checked = True : f.chkUseRestServices.Checked = True
        ' The check boxes write to ButtonProps as soon as they change, before any Save.
        Assert.True(ButtonProps.SaveToCSV And ButtonProps.SaveTOXML And ButtonProps.UseRestServices)
        Assert.Empty(Dialogs(Sub() Click(f.cmdSave)))
        Assert.Equal(DialogResult.OK, f.DialogResult)
        f.Close()

        ' Clearing the globals and reloading means every value below comes only from the saved INI
        ' section.
        ButtonProps = Nothing : dfBarcode = Nothing
        OALoadSettings(Profile)
        ' The top-third option is stored as "TopThird".
        Assert.Equal({"/data/out", "yyyyMMdd", "^INV-\d+$", "TopThird"}, {ButtonProps.DestinationPath, ButtonProps.DateFormat, ButtonProps.BCRegex, ButtonProps.OCRLocation})
        Assert.True(ButtonProps.ProcessSubFolders And ButtonProps.SaveToJPG And Not ButtonProps.SavetoPDF And ButtonProps.InvertText And ButtonProps.OCRRemGarbage)
        Assert.True(ButtonProps.OCRRemUnderlines And ButtonProps.OCRThreaded And ButtonProps.ExportCSVofBarcodes And ButtonProps.AutoRotate And ButtonProps.SavetoDB And ButtonProps.SaveTOXML And ButtonProps.UseRestServices)
        ' Plain Code 39 is gone and QR is added. The test never sets Code 128 or extended Code 39,
        ' so those come from the fresh profile.
        Assert.Equal(CLng(BarcodeType.Code39Extended Or BarcodeType.Code128 Or BarcodeType.QRCode), dfBarcode.Type)
        ' CheckBox2 is the index CSV option, so ButtonProps.SaveToCSV is on while the barcode CSV
        ' flag stays off.
        Assert.True(dfBarcode.CoverPage And dfBarcode.FindMultiple And ButtonProps.SaveToCSV And Not dfBarcode.SavetoCSV)
        Assert.Equal(2S, ButtonProps.SplitMode)
        Assert.Equal({2, 3, 5, 3}, {dfBarcode.CoverPageBarcodeCount, dfBarcode.SkewTolerance, dfBarcode.NoiseReduction, dfBarcode.LineJump})
        ' Thicken is stored as ThickThin 1, and the two header pages are stored as HeaderSize 2.
        Assert.Equal({1, 2}, {ButtonProps.ThickThin, ButtonProps.HeaderSize})
        Assert.True(ButtonProps.SaveHeaderPages)
        Assert.Equal(98.5, ButtonProps.BlankPageSize)
        Assert.Equal({"sql", "db1", "docs", "sa", "pw", "scans", "LIB1", "/data/index.mdb", "Invoices"},
                     {ButtonProps.IndexDBType, ButtonProps.indexSQLServer, ButtonProps.indexSQLDBName, ButtonProps.indexSQLLoginName, ButtonProps.indexSQLPassword,
                      ButtonProps.indexTableName, ButtonProps.indexLibrary, ButtonProps.IndexDBName, ButtonProps.IndexProfileName})
        Assert.True(ButtonProps.UploadToHttp And ButtonProps.FTPisSecure)
        ' The port is compared as text, so it sits in the same array as the strings.
        Assert.Equal({"ftp.example.test", "up", "secret", "in", "/keys/id", "phrase", "2222"},
                     {ButtonProps.HttpServer, ButtonProps.HttpServerUserName, ButtonProps.HttpServerPassword, ButtonProps.HttpSubFolder, ButtonProps.HttpPrivateKey, ButtonProps.HttpPassPhrase, CStr(ButtonProps.FTPPort)})

        ' Reopening without clearing shows what the form makes of the reloaded globals.
        f = OpenProfile(False)
        Assert.True(f.radioSaveJPG.Checked And f.chkQRCodes.Checked And f.BC128.Checked And Not f.BC39.Checked And f.chkThicken.Checked And f.optDBSQL.Checked And f.rbOCRTopThird.Checked)
        Assert.Equal({"/data/out", "ftp.example.test", "db1"}, {f.txtDestFolder.Text, f.txtUploadServer.Text, f.txtSQLServer.Text})
        Assert.Equal({2222D, 2D, 98.5D}, {f.numFTPPort.Value, f.numExpectCoverPageBarcodes.Value, f.intBPRatio.Value})
        ' The upload server box is enabled because posting is switched on.
        Assert.True(f.txtUploadServer.Enabled And f.chkMultipleBarcodes.Checked And f.CheckBox2.Checked And Not f.chkSavetoCSV.Checked And f.chkSplitnPages.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub ProcessFolderEditOpensTheProfileAndTakesItsFolders()
        frmMain.StartSession()
        DeleteINISection(iniFile, Profile) : ButtonProps = Nothing : dfBarcode = Nothing : ClearSettings()
        ButtonProps.DestinationPath = "/data/before"
        OASaveProfile(Profile)
        Dim p As New frmProcessFolder
        p.Show()
        p.combProfile.Text = Profile
        Dim title As String = Nothing
        ' The handler acts only once: title is set on the first call, so later ticks while the
        ' editor is still open do nothing.
        Assert.Empty(Dialogs(Sub() Click(p.cmdViewEdit), , Sub(o)
                                                               If title IsNot Nothing OrElse TypeOf o IsNot frmSettings Then Exit Sub
                                                               Dim s = CType(o, frmSettings)
                                                               title = s.Text
                                                               s.txtDestFolder.Text = "/data/edited"
                                                               Click(s.cmdSave)
                                                           End Sub))
        ' The title has two spaces before the profile name.
        Assert.Equal("ImageRamp Preferences:  " & Profile, title)
        ' Saving in the editor both updates Process Folder's destination box and writes the INI
        ' section.
        Assert.Equal({"/data/edited", "/data/edited"}, {p.txtDest.Text, GetINISetting(iniFile, Profile, "DestFolder")})
        p.Close()
    End Sub

    <Fact>
    Public Sub OcrOptionsGoToTheRunningEngineOnSave()
        ' Kept so the engine configuration can be restored at the end.
        Dim engineCfg = CfgObj
        If NsOCR Is Nothing Then NsOCR = New NSOCRLib.NSOCRClass
        ' CfgObj receives a new configuration, which the save should fill.
        NsOCR.Cfg_Create(CfgObj)
        Dim f = OpenProfile()
        Click(f.TabOCR)
        f.RadioSaveOCR.Checked = True : f.chkOCRAutoRotate.Checked = True : f.chkOCRRemGarbage.Checked = True
        Assert.Empty(Dialogs(Sub() Click(f.cmdSave)))
        Dim v(2) As String
        NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/AutoRotate", v(0)) : NsOCR.Cfg_GetOption(CfgObj, 0, "Linezer/RemoveGarbage", v(1)) : NsOCR.Cfg_GetOption(CfgObj, 0, "Binarizer/BinSmooth", v(2))
        ' The two checked options read back as "1". BinSmooth, which the test leaves alone, reads
        ' "0".
        Assert.Equal({"1", "1", "0"}, v)
        ' Without a running engine the options have nowhere to go; the profile is saved all the same.
        CfgObj = 0
        f = OpenProfile(False)
        ' The profile is still saved and the dialog result is OK, even though this exact message
        ' is shown.
        Assert.Equal({"LanmeRix OCR was not initialized properly to save settings"}, Dialogs(Sub() Click(f.cmdSave)))
        Assert.Equal(DialogResult.OK, f.DialogResult)
        f.Close()
        ' Restores the configuration handle for other tests.
        CfgObj = engineCfg
    End Sub

    <Fact>
    Public Sub CancelLeavesTheProfileAsItWas()
        Dim f = OpenProfile(, Sub()
                                  ' Set after loading and before the form is built, so the form
                                  ' opens showing these values.
                                  ButtonProps.DestinationPath = "/in/use" : ButtonProps.IndexDBType = "xls" : dfBarcode.Type = BarcodeType.Code128 : ButtonProps.ThickThin = 2
                              End Sub)
        ' A thin profile shows the thin option; the thicken box then means thicken.
        Assert.True(f.optThin.Checked And Not f.chkThicken.Checked)
        f.chkThicken.Checked = True
        ' Checking thicken writes ThickThin 1 to the globals at once.
        Assert.Equal(1S, ButtonProps.ThickThin)
        f.txtDestFolder.Text = "/elsewhere" : f.chkPosttoHTTP.Checked = True : f.BC39.Checked = True : f.optDBSQL.Checked = True
        ' Edits reach ButtonProps directly, so Cancel must undo them.
        Assert.Equal("/elsewhere", ButtonProps.DestinationPath)
        Click(f.cmdCancel)
        Assert.True(f.IsDisposed)
        Assert.Equal({"/in/use", "xls"}, {ButtonProps.DestinationPath, ButtonProps.IndexDBType})
        Assert.False(ButtonProps.UploadToHttp)
        Assert.Equal(CLng(BarcodeType.Code128), dfBarcode.Type)
        ' Nothing was saved; a missing key reads back as "".
        Assert.Equal("", GetINISetting(iniFile, Profile, "DestFolder"))
    End Sub

    <Fact>
    Public Sub SaveStopsAtABadPatternOrPasswordMismatch()
        Dim f = OpenProfile()
        f.txtDestFolder.Text = "/out"
        f.txtRegexBarcodePattern.Text = "INV-([0-9"
        ' An invalid pattern turns the text red as soon as it is typed.
        Assert.Equal(Color.Red, f.txtRegexBarcodePattern.ForeColor)
        Assert.Equal({"This regex pattern is not valid"}, Dialogs(Sub() Click(f.cmdSave)))
        f.txtRegexBarcodePattern.Text = "INV-[0-9]+"
        f.txtRegexSplitting.Text = "(?<no"
        ' For the splitting pattern, the message also repeats the pattern itself.
        Assert.Equal({"This regex pattern is not valid: (?<no"}, Dialogs(Sub() Click(f.cmdSave)))
        f.txtRegexSplitting.Text = "INVOICE (\d+)"
        f.ChkEncrypt.Checked = True : f.TextBoxPDFPassword.Text = "abc" : f.TextBoxPDFConfirm.Text = "abd"
        ' A confirmation that differs turns the box red before Save is pressed.
        Assert.Equal(Color.Red, f.TextBoxPDFConfirm.BackColor)
        Assert.Equal({"The PDF passwords and their confirmations do not match"}, Dialogs(Sub() Click(f.cmdSave)))
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        ' None of the three refused saves wrote to the INI section.
        Assert.Equal("", GetINISetting(iniFile, Profile, "DestFolder"))
        f.TextBoxPDFConfirm.Text = "abc"
        Assert.Empty(Dialogs(Sub() Click(f.cmdSave)))
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal({"/out", "INV-[0-9]+", "INVOICE (\d+)"}, {"DestFolder", "Barcode.Regex", "RegexSplitScript"}.Select(Function(k) GetINISetting(iniFile, Profile, k)).ToArray)
        f.Close()
    End Sub

    <Fact>
    Public Sub BarcodeTestReadsATiffAndPreviewsItsSplit()
        ' The middle page has a black bar that is not a barcode.
        Dim file = Tiff("barcodes", Page(Barcode("INV-1001")), Page(Sub(g) g.FillRectangle(Brushes.Black, 100, 100, 300, 20)), Page(Barcode("INV-1002")))
        Dim f = OpenProfile()
        f.chkSplitatBarcodes.Checked = True : f.BC128.Checked = True
        f.OpenFileDialog1.FileName = Nowhere()
        ' The file dialog opened by the button is answered with the TIFF.
        Assert.Empty(Dialogs(Sub() Click(f.btnLoadRegexTest), file))
        ' myPages starts at 1, and a page without a barcode has an empty string.
        Assert.Equal({"INV-1001", "", "INV-1002"}, {myPages(1).Barcodes, myPages(2).Barcodes, myPages(3).Barcodes})
        Assert.Contains("Mined Data:" & vbCrLf & "  (1)INV-1001", f.txtPageSelected.Text)
        Click(f.btnShowRegexSplitPages)
        ' Each barcode page starts a new split file, and the page in between joins the first file.
        Assert.Equal({"SplitFile 1", "Page 2", "SplitFile 2"}, Thumbs(f.thumbRegex))
        f.Close()
    End Sub

    <Fact>
    Public Sub RegexTestFindsFieldsAndPreviewsTheSplitOfAPdf()
        ' The second page repeats 1001, and the preview below shows it as "2" rather than a new
        ' split file. A new file starts only when the captured number changes.
        Dim file = Pdf("invoices", {"INVOICE 1001", "TOTAL 250"}, {"INVOICE 1001", "page two"}, {"INVOICE 1002", "TOTAL 75"})
        Dim f = OpenProfile()
        f.chkSplitatRegex.Checked = True
        f.txtRegexSplitting.Text = "INVOICE (\d+)" : f.txtField1Title.Text = "Total" : f.txtRegexField1.Text = "TOTAL (\d+)"
        f.OpenFileDialog1.FileName = Nowhere()
        Assert.Empty(Dialogs(Sub() Click(f.btnLoadRegexTest), file))
        Assert.Contains("INVOICE 1001", f.RichTextBox1.Text)
        Click(f.btnShowRegexSplitPages)
        Assert.Equal({"SplitFile 1", "2", "SplitFile 2"}, Thumbs(f.thumbRegex))
        ' Clicking item 2 shows the data of the third page (1002, total 75), so item indexes start
        ' at 0.
        Invoke(f, "thumbRegex_ItemClicked", 2, MouseButton.MouseButtonLeft)
        Assert.Equal("Splitting with: 1002" & vbCrLf & "Fields:" & vbCrLf & "  Total:75", f.txtPageSelected.Text)
        ' Later fields and remove patterns are highlighted when the first ones are empty.
        f.txtRegexField1.Text = "" : f.txtRegexField2.Text = "(TOTAL \d+)" : f.txtRegexField2Remove.Text = "INVOICE"
        Invoke(f, "thumbRegex_ItemClicked", 2, MouseButton.MouseButtonLeft)
        Dim colour = Function(word As String)
                         ' Selects the first character of the word's first occurrence and reads
                         ' its colour.
                         f.RichTextBox1.Select(f.RichTextBox1.Text.IndexOf(word), 1)
                         Return f.RichTextBox1.SelectionColor
                     End Function
        ' Matches of field 2 are red, and text matched by its remove pattern is green.
        Assert.Equal({Color.Red, Color.Green}, {colour("TOTAL"), colour("INVOICE")})
        ' A pattern taken from the library file runs as written.
        Dim library = Path.Combine(Dir, "library.txt")
        IO.File.WriteAllLines(library, {"Invoice|INVOICE \d+"})
        ' The private library path is pointed at the temp file, which holds "name|pattern" lines.
        GetType(frmSettings).GetField("RegexFILE_NAME", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, library)
        f.TabControl2.SelectedTab = f.TabLibrary
        f.LibTree.SelectedNode = f.LibTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Invoice")
        Click(f.btnRunScript)
        ' The pattern runs on the text of the page last clicked, the third, so only INVOICE 1002
        ' is found.
        Assert.Equal({"INVOICE 1002"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        f.Close()
    End Sub

    <Fact>
    Public Sub CleanupPreviewTurnsThePageAndRemovesItsLines()
        Dim file = Tiff("lines", Page(Sub(g)
                                          ' A long thin horizontal line for line removal, next to
                                          ' a square that must stay.
                                          g.FillRectangle(Brushes.Black, 50, 300, 900, 6)
                                          g.FillRectangle(Brushes.Black, 400, 450, 60, 60)
                                      End Sub))
        Dim f = OpenProfile()
        ' The rotation options act as one group, so the last one chosen, 90, is kept.
        f.optRotation180.Checked = True : f.optRotation90.Checked = True : f.chkRemoveLines.Checked = True
        Assert.Equal(90S, ButtonProps.Rotation)
        f.OpenFileDialog1.FileName = Nowhere()
        Assert.Empty(Dialogs(Sub() Click(f.btnPreviewTif), file))
        Assert.True(f.btnExecute.Enabled)
        Click(f.btnExecute)
        Dim gd As New GdPictureImaging
        ' A quarter turn swaps the sides, so the 1000 by 700 page becomes 700 wide and 1000 high.
        Assert.Equal({700, 1000}, {gd.GetWidth(Shown(f)), gd.GetHeight(Shown(f))})
        Assert.InRange(CountColor(Shown(f), Color.Black), 0.4, 0.6)
        f.Close()
    End Sub

    <Fact>
    Public Sub BlankPagePreviewMarksTheEmptyPages()
        ' Page 2 has only a 2 by 2 dot and is expected to count as blank at a 99 ratio. Page 3's
        ' square keeps it from being blank.
        Dim file = Tiff("blanks", Page(Sub(g) g.FillRectangle(Brushes.Black, 100, 100, 400, 100)), Page(Sub(g) g.FillRectangle(Brushes.Black, 10, 10, 2, 2)),
                        Page(Sub(g) g.FillRectangle(Brushes.Black, 100, 100, 100, 100)))
        Dim f = OpenProfile()
        f.chkRemoveBlankPages.Checked = True : f.intBPRatio.Value = 99D
        f.OpenFileDialog1.FileName = Nowhere()
        Assert.Empty(Dialogs(Sub() Click(f.btnPreviewTif), file))
        Click(f.btnShowBlanks)
        ' Pages judged blank are captioned "Blank" plus the page number; the other pages are
        ' captioned "Page" plus the page number.
        Assert.Equal({"Page 1", "Blank2", "Page 3"}, Thumbs(f.ThumbCleanup))
        f.Close()
    End Sub

    <Fact>
    Public Sub LineOptionsAreKeptWithTheProfile()
        Dim f = OpenProfile()
        Dim fill As Action(Of Form) = Sub(o)
                                          Dim l = CType(o, frmSetLineOptions)
                                          ' Fills in the line options dialog and confirms with OK.
                                          l.txtLpMinLength.Text = "150" : l.txtLpMaxGap.Text = "4" : l.txtLpInterception.Text = "3" : l.txtLPLineThickness.Text = "6"
                                          l.VerLineMode.Checked = True : l.cmdOK.PerformClick()
                                      End Sub
        ' The link is raised through its protected handler, using its first link.
        Dim openLink = Sub() Invoke(f.LinkLineRemoval, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLineRemoval.Links(0)))
        Assert.Empty(Dialogs(openLink, , fill))
        Click(f.cmdSave)
        f.Close()
        ButtonProps = Nothing
        OALoadSettings(Profile)
        ' The values are saved as shorts, and the vertical mode is stored as LineMode 1.
        Assert.Equal({150S, 4S, 3S, 6S, 1S}, {ButtonProps.LineMinLength, ButtonProps.LineMaxGap, ButtonProps.LineMaxInterception, ButtonProps.LineMaxThickness, ButtonProps.LineMode})
        f = OpenProfile(False)
        Dim shown As Boolean
        ' This time the dialog is closed without OK, so the stored mode must stay 1.
        Dialogs(openLink, , Sub(o)
                                shown = CType(o, frmSetLineOptions).VerLineMode.Checked
                                o.Close()
                            End Sub)
        Assert.True(shown)
        Assert.Equal(1S, ButtonProps.LineMode)
        f.Close()
    End Sub

    ''' <summary>A listening port the FTP port box takes (up to 9999).</summary>
    Private Shared Function FreePort() As TcpListener
        ' Ports are tried upwards from 7021. A port already in use raises SocketException and the
        ' loop moves to the next one. The started listener is returned.
        For p = 7021 To 9999
            Try
                Dim l As New TcpListener(IPAddress.Loopback, p)
                l.Start()
                Return l
            Catch ex As SocketException
            End Try
        Next
        Return Nothing
    End Function

    ''' <summary>An FTP server that accepts one login and records the commands it gets.</summary>
    Private Shared Function FtpServer(ByVal seen As List(Of String)) As Integer
        Dim l = FreePort()
        Threading.Tasks.Task.Run(Sub()
                                     ' Serves only one client. After QUIT or a disconnect, the
                                     ' listener is stopped.
                                     Using c = l.AcceptTcpClient(), s = c.GetStream, r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                                         w.WriteLine("220 ready")
                                         Do
                                             Dim line = r.ReadLine()
                                             If line Is Nothing Then Exit Do
                                             ' The lock is needed because the test thread reads
                                             ' the list while this task adds to it.
                                             SyncLock seen : seen.Add(line) : End SyncLock
                                             Dim cmd = line.Split(" "c)(0).ToUpper
                                             ' USER gets 331, PASS 230, PWD 257 "/", QUIT 221 and
                                             ' FEAT 211. Every other command gets 200.
                                             w.WriteLine(If(cmd = "USER", "331 password", If(cmd = "PASS", "230 in", If(cmd = "PWD", "257 ""/""", If(cmd = "QUIT", "221 bye", If(cmd = "FEAT", "211 End", "200 ok"))))))
                                             If cmd = "QUIT" Then Exit Do
                                         Loop
                                     End Using
                                     l.Stop()
                                 End Sub)
        ' The chosen port is returned so the port box can be pointed at it.
        Return CType(l.LocalEndpoint, IPEndPoint).Port
    End Function

    <Fact>
    Public Sub TestFtpConnectsWithTheUploadSettings()
        Dim seen As New List(Of String)
        Dim f = OpenProfile()
        f.chkPosttoHTTP.Checked = True : f.txtUploadServer.Text = "127.0.0.1" : f.txtUploadServerUserName.Text = "scanner" : f.txtUploadServerPassword.Text = "s3cret"
        f.numFTPPort.Value = FtpServer(seen)
        Assert.Equal({"Connected to 127.0.0.1"}, Dialogs(Sub() Click(f.btnTestFTP)))
        SyncLock seen
            ' The first two commands the server receives are the login with the upload settings.
            Assert.Equal({"USER scanner", "PASS s3cret"}, seen.Take(2).ToArray)
        End SyncLock
        Dim closed = FreePort()
        ' The listener is stopped right after its port is taken, so nothing is listening there and
        ' the connection is refused.
        f.numFTPPort.Value = CType(closed.LocalEndpoint, IPEndPoint).Port : closed.Stop()
        Assert.StartsWith("The connection to 127.0.0.1 failed:", Dialogs(Sub() Click(f.btnTestFTP)).Single)
        f.Close()
    End Sub

    <Fact>
    Public Sub BrowseAndIndexProfileButtonsHandOnTheirChoice()
        Dim mdb = Path.Combine(Dir, "index.mdb")
        ' An existing, empty .mdb file for the dialog to choose.
        Directory.CreateDirectory(Dir) : File.WriteAllText(mdb, "")
        Dim f = OpenProfile()
        f.txtIndexAccessDB.Text = Nowhere() & ".mdb"
        Assert.Empty(Dialogs(Sub() Click(f.btnAccess), mdb))
        Assert.Equal(mdb, ButtonProps.IndexDBName)
        ' The index profile editor reads an SQL server here: none answers, which it reports.
        f.chkUseInternalProfiles.Checked = True : f.optDBSQL.Checked = True : f.txtSQLServer.Text = "127.0.0.1,1"
        f.combIndexProfile.Items.Add("Invoices") : f.combIndexProfile.SelectedIndex = 0
        Dim title As String = ""
        Dim seen = Dialogs(Sub() Click(f.cmdEditProfile), , Sub(o)
                                                                ' Reads the title of the index settings form and
                                                                ' closes it.
                                                                If TypeOf o Is frmIndexSettings Then title = CType(o, frmIndexSettings).lblTitle.Text : o.Close()
                                                            End Sub)
        ' The Edit button sets the global mode and name before the index settings form opens.
        Assert.Equal({"EDIT", "Invoices", "Index Fields for 'Invoices'"}, {tempIndexMode, tempIndexName, title})
        Assert.StartsWith("Error Loading Index Fields", seen.Single)
        f.Close()
    End Sub
End Class
