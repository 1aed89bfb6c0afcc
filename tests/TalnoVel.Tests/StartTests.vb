Public Class StartTests
    <Fact>
    Public Sub ProfileRoundTripsThroughIniFile()
        frmMain.StartSession()
        ButtonProps.SourceFolder = "/data/in"
        ButtonProps.PagesPer = 3
        ButtonProps.SplitMode = 3
        dfBarcode.FileRename = True
        dfBarcode.FileRenameString = "<BARCODE>_<DATE>"
        Assert.True(OASaveProfile("RoundTrip"))
        ClearSettings()
        OALoadSettings("RoundTrip")
        Assert.Equal("/data/in", ButtonProps.SourceFolder)
        Assert.Equal(3S, ButtonProps.PagesPer)
        Assert.Equal(3S, ButtonProps.SplitMode)
        Assert.True(dfBarcode.FileRename)
        Assert.Equal("<BARCODE>_<DATE>", dfBarcode.FileRenameString)
        Assert.Contains("RoundTrip", GetINISectionNames(iniFile).Cast(Of String))
        Assert.True(DeleteINISection(iniFile, "RoundTrip"))
        Assert.DoesNotContain("RoundTrip", GetINISectionNames(iniFile).Cast(Of String))
        Assert.Equal("", GetINISetting(iniFile, "RoundTrip", "SourceFolder"))
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithItsTree()
        Dim main As New frmMain
        main.Show()
        Application.DoEvents()
        Assert.Equal({"Process Folder", "Watch Folder 1", "About"}, main.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        Assert.NotNull(main.StatusLabel1)
        main.Close()
    End Sub
End Class
