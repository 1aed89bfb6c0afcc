''' <summary>
''' Drives the scanning station end to end in-process: each test first writes a profile INI and a
''' site INI under its own temporary folder and starts the station from the site file. It then
''' checks the module-level state that start fills: session, ButtonProps, barcode settings and the
''' file list. The settings form, image processing and index list read those shared globals rather
''' than arguments, so they only behave as tested after Start has run. Dialogs that block the test
''' thread are answered by a WinForms timer that finds the open form and presses one of its buttons.
''' </summary>
Public Class StationTests
    ''' <summary>
    ''' The GUID suffix gives each test instance its own folder, so INI files and split outputs from
    ''' one test never collide with another's.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "MeltaRaTests_" & Guid.NewGuid.ToString("N"))

    ''' <summary>Writes a site INI and its selected profile (output and source folders exist) and starts the station.</summary>
    Private Function Start() As String
        Directory.CreateDirectory(Path.Combine(Dir, "out"))
        Directory.CreateDirectory(Path.Combine(Dir, "in"))
        ' Only a PDF header is written; the start test checks just that this single file shows up
        ' in the station's file list by name.
        File.WriteAllText(Path.Combine(Dir, "in", "scan1.pdf"), "%PDF-1.4")
        Dim profile = Path.Combine(Dir, "profile.ini")
        ' A plain first line precedes the INI sections. PagesPerDoc=2 with SplitMode=2 is what the
        ' processing test relies on to split three pages into two and one, and Type=5 is read back
        ' as the barcode type.
        File.WriteAllLines(profile, {"ImageRamp Profile", "[io]", "DestFolder=" & Path.Combine(Dir, "out"), "SourceFolder=" & Path.Combine(Dir, "in"),
                                     "NameMask=%BaseName_%Date", "HttpServer=127.0.0.1", "[splitting]", "PagesPerDoc=2", "SplitMode=2", "[barcodes]", "Type=5"})
        Dim site = Path.Combine(Dir, "site.ini")
        ' The site file reaches the profile only through SelectedProfile; LoggingLevel=Verbose is
        ' expected back as level 1.
        File.WriteAllLines(site, {"[General]", "LoggingLevel=Verbose", "CompanyName=Acme", "ScannerSerial=SN-42", "Language=English", "SelectedProfile=" & profile})
        StartStation(site)
        Return profile
    End Function

    <Fact>
    Public Sub StartLoadsSiteInfoAndProfile()
        Dim profile = Start()
        Assert.Equal("Acme", LanmeRixDefaults.CompanyName)
        Assert.Equal(1, IRSession.LoggingLevel)
        Assert.Equal("SN-42", IRSession.ScannerID)
        Assert.Equal("Acme", IRSession.Company)
        Assert.Equal(profile, IRSession.SelectedProfile)
        Assert.Equal(Path.Combine(Dir, "out"), ButtonProps.DestFolder)
        Assert.Equal(2S, ButtonProps.PagesPer)
        Assert.Equal(2S, ButtonProps.SplitMode)
        Assert.Equal(5L, dfBarCode.Type)
        Assert.NotNull(langMainDic)
        ' Right after start the session counts as connected but not yet authorized.
        Assert.True(IRSession.isConnect)
        Assert.False(IRSession.Authorized)
        ' eFiles is 1-based: the one file from the in folder sits at index 1.
        Assert.Equal(1, eFiles.Count)
        Assert.Equal("scan1.pdf", eFiles(1).Name)
    End Sub

    <Fact>
    Public Sub SettingsSavedThroughTheFormReadBack()
        Dim profile = Start()
        Dim newOut = Path.Combine(Dir, "out2")
        Directory.CreateDirectory(newOut)
        ' Every edit below goes through the form's controls or the globals and reaches the profile
        ' only when cmdSave is clicked.
        Using f As New frmSettings With {.StartupTab = "splitting"}
            f.Show()
            ' Lets the shown form handle its pending messages before the controls are overwritten.
            Application.DoEvents()
            f.txtRouteFolder.Text = newOut
            f.txtBaseName.Text = "Doc_%Bar1"
            f.txtUploadServer.Text = "ftp.example.test"
            f.chkIsSecureFTP.Checked = True
            ' With Code128 cleared and I25 set, the saved barcode type is expected to read back as
            ' 1 Or 8, that is 9, replacing the 5 from the profile.
            f.Code128.Checked = False
            f.I25.Checked = True
            f.chkSoftKeyboard.Checked = True
            f.txtLineJump.Text = "3"
            f.rbrotate180.Checked = True
            f.radioThicken.Checked = True
            f.combIndexProfile.Items.Add("Invoices")
            f.combIndexProfile.SelectedIndex = 0
            f.chkAutoIndex.Checked = True
            ' These three have no control set here; the read-back shows cmdSave writes them from
            ' the globals as they stand.
            ButtonProps.PreserveIndexValues = True : ButtonProps.IndexCreateTimeStamp = True : ButtonProps.ftpUser = "scanner"
            f.cmdSave.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' Clearing both globals forces the read-back to come from the file alone, so the
        ' assertions cannot pass on values left in memory.
        ButtonProps = Nothing
        dfBarCode = Nothing
        Assert.True(IRLoadProfile(profile))
        Assert.Equal(newOut, ButtonProps.DestFolder)
        Assert.Equal("Doc_%Bar1", ButtonProps.NameMask)
        Assert.Equal("ftp.example.test", ButtonProps.HttpServer)
        Assert.True(ButtonProps.FTPisSecure)
        Assert.True(ButtonProps.SoftKeyboard)
        Assert.Equal(1L Or 8L, dfBarCode.Type)
        Assert.Equal(3, dfBarCode.LineJump)
        ' Rotation 180 and Thicken_Thin 1 come from the two radio buttons chosen above.
        Assert.Equal({180S, 1S}, {ButtonProps.Rotation, ButtonProps.Thicken_Thin})
        Assert.Equal("Invoices", ButtonProps.IndexProfileName)
        Assert.Equal({True, True, True}, {ButtonProps.AutoIndex, ButtonProps.PreserveIndexValues, ButtonProps.IndexCreateTimeStamp})
        Assert.Equal("scanner", ButtonProps.ftpUser)
        ' Reads the INI directly, confirming the file on disk holds the new folder and not only
        ' the reloaded globals.
        Assert.Equal(newOut, GetINISetting(profile, "io", "DestFolder"))
        ' A second form that is edited and then cancelled must leave the saved name mask
        ' untouched.
        Using f As New frmSettings
            f.Show()
            Application.DoEvents()
            f.txtBaseName.Text = "Unsaved"
            f.bCancel.PerformClick()
            Assert.Equal(DialogResult.Cancel, f.DialogResult)
        End Using
        Assert.Equal("Doc_%Bar1", ButtonProps.NameMask)
    End Sub

    <Fact>
    Public Sub ProcessImageSplitsThroughTalnoVelsEngine()
        Start()
        Dim tif = ThreePageTiff(Path.Combine(Dir, "in", "batch.tif"))
        ' With an empty name mask, split files take the source base name plus a counter, as
        ' batch_1.tif below shows.
        ButtonProps.NameMask = ""
        Assert.True(ProcessImage(tif))
        ' Two pages per document over three pages gives two splits: pages 1 and 2, then page 3
        ' alone. SplitFiles is also 1-based.
        Assert.Equal(2, ActiveFile.SplitCount)
        Assert.Equal(2, SplitFiles(1).pageCount)
        Assert.Equal(1, SplitFiles(2).pageCount)
        Assert.Equal(Path.Combine(Dir, "out", "batch_1.tif"), SplitFiles(1).LocalPath)
        Assert.True(File.Exists(SplitFiles(2).LocalPath))
    End Sub

    <Fact>
    Public Sub IndexListEditOpensTheListedProfileWithTheStationsIndexSettings()
        Start()
        ButtonProps.IndexUsingInternalProfiles = True : ButtonProps.IndexDBType = "access" : ButtonProps.IndexDBName = Path.Combine(Dir, "index.mdb")
        ButtonProps.IndexProfileName = "Receipts"
        ' Stays Nothing if the index settings form never becomes visible, which fails the final
        ' assertion.
        Dim seen As String = Nothing
        ' The index database (Jet) cannot be read here: its messages are closed.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' ToList takes a snapshot, because closing forms inside the
                                   ' loop would otherwise change the collection being enumerated.
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList
                                       If TypeOf f Is frmMsgBox Then
                                           DirectCast(f, frmMsgBox).cmdOK.PerformClick()
                                       ElseIf f.GetType.Name = "MessageBoxForm" Then
                                           f.Close()
                                       ElseIf TypeOf f Is TalnoVel.frmIndexSettings AndAlso f.Visible Then
                                           ' Reads the engine's own module state; the expected
                                           ' string shows the station's index settings were copied
                                           ' into it.
                                           With TalnoVel.Module1.ButtonProps
                                               seen = TalnoVel.Module1.tempIndexName & "|" & .IndexDBType & "|" & .IndexDBName & "|" & .IndexUsingInternalProfiles
                                           End With
                                           f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            Using l As New frmIndexList
                l.Show()
                ' The item is added and Edit enabled by hand because the list cannot be filled
                ' from the database here; the edit must open the listed Invoices profile, not the
                ' Receipts name set on the station.
                l.listIndex.Items.Add("Invoices") : l.listIndex.SelectedIndex = 0 : l.cmdEdit.Enabled = True
                l.cmdEdit.PerformClick()
            End Using
        End Using
        Assert.Equal("Invoices|access|" & Path.Combine(Dir, "index.mdb") & "|True", seen)
    End Sub

    <Fact>
    Public Sub NameMasksTakeTheTenthBarcode()
        Dim bars As String = "A|B|C|D|E|F|G|H|I|J"
        ' Both %barcode10 and %bar10 must take the tenth field of the pipe-separated list, J, so
        ' the two-digit number is matched whole.
        Assert.Equal("J-J", Module1.GetFileName("%barcode10-%bar10", bars, "|", "scan", ""))
        ' The index output builder is expected to resolve the capitalised %Barcode10 to the same
        ' field.
        Assert.Equal("J", mIndexFile.GetOutputString("%Barcode10", bars, "|"))
    End Sub

    ''' <summary>Writes a three-page white TIFF: two split files at two pages per document.</summary>
    Friend Shared Function ThreePageTiff(ByVal tif As String) As String
        ' Each page is a blank 200 by 200 PNG loaded into GdPicture and then deleted; the first
        ' image becomes the TIFF the other two are appended to.
        Dim img As New GdPicture11.GdPictureImaging, ids As New List(Of Integer)
        For i As Integer = 1 To 3
            Dim png = tif & "." & i & ".png"
            Using b As New Bitmap(200, 200), g = Graphics.FromImage(b)
                g.Clear(Color.White)
                b.Save(png, Imaging.ImageFormat.Png)
            End Using
            ids.Add(img.CreateGdPictureImageFromFile(png))
            File.Delete(png)
        Next
        ' Appending ids(1) and then ids(2) to ids(0) keeps the pages in order 1, 2, 3.
        img.TiffAppendPageFromGdPictureImage(ids(0), ids(1))
        img.TiffAppendPageFromGdPictureImage(ids(0), ids(2))
        img.SaveAsTIFF(ids(0), tif, GdPicture11.TiffCompression.TiffCompressionAUTO)
        Return tif
    End Function

    ''' <summary>Presses a button of the open frmMsgBox from a timer while ShowMessage waits.</summary>
    Private Function Answer(ByVal text As String, ByVal yes As Boolean, ByVal no As Boolean, ByVal ok As Boolean, ByVal press As Func(Of frmMsgBox, Button), ByRef shown As String) As MsgBoxResult
        ' Filled in on the timer tick and copied to the ByRef shown only after ShowMessage
        ' returns, since a VB lambda cannot capture a ByRef parameter.
        Dim seen As String = Nothing
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim box = Application.OpenForms.OfType(Of frmMsgBox).FirstOrDefault
                                   ' The box can exist before it is visible; waiting for Visible
                                   ' avoids clicking a dialog that is not yet up.
                                   If box Is Nothing OrElse Not box.Visible Then Return
                                   ' Stopping before the click means exactly one press per call,
                                   ' even if another tick arrives while the click is handled.
                                   t.Stop()
                                   ' Records the message and the Yes, No and OK visibility as
                                   ' three joined booleans, e.g. TrueTrueFalse for a yes/no
                                   ' question.
                                   seen = box.txtMessage.Text & "|" & box.cmdYes.Visible & box.cmdNO.Visible & box.cmdOK.Visible
                                   press(box).PerformClick()
                               End Sub
            t.Start()
            ' ShowMessage waits here; the timer's ticks still arrive through the dialog's message
            ' loop on this same thread.
            Answer = ShowMessage(text, yes, no, ok)
        End Using
        shown = seen
    End Function

    <Fact>
    Public Sub ShowMessageShowsTextAndReturnsThePressedButton()
        Dim shown As String = Nothing
        Assert.Equal(MsgBoxResult.No, Answer("Delete the scan?", True, True, False, Function(b) b.cmdNO, shown))
        Assert.Equal("Delete the scan?|TrueTrueFalse", shown)
        Assert.Equal(MsgBoxResult.Yes, Answer("Again?", True, True, False, Function(b) b.cmdYes, shown))
        ' An OK-only box: Yes and No are hidden and OK maps to MsgBoxResult.Ok.
        Assert.Equal(MsgBoxResult.Ok, Answer("Saved.", False, False, True, Function(b) b.cmdOK, shown))
        Assert.Equal("Saved.|FalseFalseTrue", shown)
    End Sub
End Class
