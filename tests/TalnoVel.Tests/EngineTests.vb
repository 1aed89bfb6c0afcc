''' <summary>The splitting rules of the engine, run on a document as Process Folder hands it over.</summary>
Public Class EngineTests
    ''' <summary>
    ''' Builds a TIFF from the pages in a new folder, runs ProcessFile on it as a non-PDF, requires
    ''' no exceptions and returns each split's page count in order.
    ''' </summary>
    Private Function Split(ByVal name As String, ParamArray pages() As Bitmap) As Integer()
        Dim folder As String = NewFolder("engine-" & name)
        ButtonProps.DestinationPath = folder
        ActiveFile.OriginalFile = MakeTiff(Path.Combine(folder, name & ".tif"), pages)
        ActiveFile.ISPDF = False
        mvarExceptionCount = 0
        ProcessFile(ActiveFile.OriginalFile, Nothing, Nothing, Nothing)
        Assert.Equal(0, mvarExceptionCount)
        ' FileIndex points one past the last split written, so splits 1 to FileIndex - 1 are read.
        Return Enumerable.Range(1, FileIndex - 1).Select(Function(i) SplitFiles(i).pageCount).ToArray
    End Function

    <Fact>
    Public Sub BlankPagesSeparateDocumentsAndAreDropped()
        NewProfile()
        ButtonProps.SplitMode = SplitModes.BlankPages
        ' The pages built with False are the blank ones; they separate documents and appear in no
        ' output, so six pages give 1, 2 and 1 (four pages in all).
        Assert.Equal({1, 2, 1}, Split("blank", Page(""), Page("", False), Page(""), Page(""), Page("", False), Page("")))
    End Sub

    <Fact>
    Public Sub BarcodeRulesChooseTheSplitPages()
        NewProfile()
        ButtonProps.SplitMode = SplitModes.Barcodes
        dfBarcode.ISNumeric = True
        ' ABC is not numeric, so only 12345 and 67890 start documents; the repeated 67890 does not.
        Assert.Equal({2, 1, 3}, Split("rules", Page("ABC"), Page(""), Page("12345"), Page("67890"), Page("67890"), Page("")))
        Assert.Equal("67890", SplitFiles(3).BarcodeString)
        ButtonProps.OnlySplitBCContains = True
        ButtonProps.BCContainsText = "678"
        ' Once only codes containing 678 may start documents, the sole split falls at the first
        ' 67890 page: three pages before it and three from it.
        Assert.Equal({3, 3}, Split("contains", Page("ABC"), Page(""), Page("12345"), Page("67890"), Page("67890"), Page("")))
    End Sub

    <Fact>
    Public Sub PageCountSplitsKeepTheRestTogether()
        NewProfile()
        ButtonProps.SplitMode = SplitModes.PageCount
        ButtonProps.PagesPer = 2
        Assert.Equal({2, 2, 1}, Split("count", Page(""), Page(""), Page(""), Page(""), Page("")))
    End Sub
End Class
