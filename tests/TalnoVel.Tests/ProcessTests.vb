Imports GdPicture11

''' <summary>
''' Each test saves a profile with OASaveProfile and runs it by name, either through
''' RunProcessFolder or through the watch-folder form, then checks the files that were written.
''' </summary>
Public Class ProcessTests
    <Fact>
    Public Sub ProcessFolderSplitsAtBarcodeSheetsIntoNamedPdfs()
        Dim src As String = NewFolder("process-in"), dst As String = NewFolder("process-out")
        ' Five pages with barcode sheets at pages 1 and 4. Because the profile removes separation
        ' sheets, pages 2–3 form the first document and page 5 the second, which gives the 2 and 1
        ' pages checked below.
        MakeTiff(Path.Combine(src, "scan.tif"), Page("INV100"), Page(""), Page(""), Page("INV200"), Page(""))
        NewProfile()
        ButtonProps.SplitMode = SplitModes.Barcodes
        ButtonProps.RemoveSeparationSheet = True
        ButtonProps.SavetoPDF = True
        dfBarcode.FileRename = True
        ' With base name "scan" and the first barcode "INV100", this mask yields "scan_INV100",
        ' and saving to PDF adds the extension.
        dfBarcode.FileRenameString = "%BaseName_%bar1"
        OASaveProfile("BarcodeSplit")

        RunProcessFolder("BarcodeSplit", src, dst)

        ' The names are sorted so that the comparison does not depend on the order the directory
        ' lists them in.
        Assert.Equal({"scan_INV100.pdf", "scan_INV200.pdf"}, Directory.GetFiles(dst).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray)
        Assert.Equal(2, PdfPageCount(Path.Combine(dst, "scan_INV100.pdf")))
        Assert.Equal(1, PdfPageCount(Path.Combine(dst, "scan_INV200.pdf")))
        Assert.Equal(0, mvarExceptionCount)
    End Sub

    <Fact>
    Public Sub WatchFolderProcessesThreeFilesAPassUnlicensedAndBacksThemUp()
        Dim watch As String = NewFolder("watch-in"), out As String = NewFolder("watch-out")
        Dim backup As String = Directory.CreateDirectory(Path.Combine(out, "Backup")).FullName
        For i As Integer = 1 To 4
            ' Four two-page files go in, and one pass is expected to take three of them.
            MakeTiff(Path.Combine(watch, "doc" & i & ".tif"), Page(""), Page(""))
        Next
        ' Choosing the profile for the slot takes its source and destination folders, and Backup under the latter.
        NewProfile()
        ButtonProps.SourceFolder = watch
        ButtonProps.DestinationPath = out
        ButtonProps.SplitMode = SplitModes.PageCount
        ButtonProps.PagesPer = 1
        OASaveProfile("WatchOnePerPage")
        ' Slot 1 of the watch-folder section names the profile. The form's Tag and LoadFolder(1)
        ' both pick that slot.
        SaveINISetting(iniFile, WatchFolderSvcProfile, "Profile1", "WatchOnePerPage")

        Dim form As New frmWatchFolder With {.Tag = 1}
        form.Show()
        form.LoadFolder(1)
        ' A short interval makes the first pass start almost at once after Start.
        form.TimerWatch.Interval = 100
        form.cmdStart.PerformClick()
        ' The test waits until exactly three originals have been moved to Backup, which marks one
        ' finished pass.
        Assert.True(WaitFor(Function() Directory.GetFiles(backup).Length = 3, 120))
        form.cmdStopProcess.PerformClick()

        Assert.Single(Directory.GetFiles(watch))
        ' Three files of two pages each, split one page per file, give six single-page TIFFs.
        Assert.Equal(6, Directory.GetFiles(out, "*.tif").Length)
        Assert.Equal(1, TiffPageCount(Directory.GetFiles(out, "*.tif").First))
        ' A pass still running when Stop was clicked leaves the timer stopped.
        GetType(frmWatchFolder).GetMethod("TimerWatch_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form.TimerWatch, EventArgs.Empty})
        Assert.False(form.TimerWatch.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub NameMasksTakeTheTenthBarcodeAndCountThem()
        Dim bars As String = "A|B|C|D|E|F|G|H|I|J"
        ' Ten barcodes joined by "|". "%bar10" must give the tenth value "J", not the first value
        ' followed by "0". "%numbarcodes" gives the count, 10. The second call uses different
        ' letter case for the same keys.
        Assert.Equal("J-J-10", GetFileName("%barcode10-%bar10-%numbarcodes", bars, "|", "scan", ""))
        Assert.Equal("J-J-10", mIndexFile.GetOutputString("%Barcode10-%bar10-%NumBarcodes", bars, "|"))
    End Sub
End Class
