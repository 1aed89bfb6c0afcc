''' <summary>
''' Exercises the program through its shared globals and its forms. Settings held in ButtonProps and
''' dfBarcode are saved to and reloaded from sections of the iniFile, while windows are opened,
''' driven by clicks or node selection, and then closed. Most tests first reset state through
''' frmMain.StartSession or NewProfile, because the globals and the INI file persist from one test
''' to the next.
''' </summary>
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
        ' Clearing the settings between the save and the load makes the assertions prove that the
        ' values came back from the INI file rather than from memory.
        ClearSettings()
        OALoadSettings("RoundTrip")
        Assert.Equal("/data/in", ButtonProps.SourceFolder)
        Assert.Equal(3S, ButtonProps.PagesPer)
        Assert.Equal(3S, ButtonProps.SplitMode)
        Assert.True(dfBarcode.FileRename)
        Assert.Equal("<BARCODE>_<DATE>", dfBarcode.FileRenameString)
        Assert.Contains("RoundTrip", GetINISectionNames(iniFile).Cast(Of String))
        ' After the section is deleted, it must drop out of the section list and its keys must
        ' read back empty.
        Assert.True(DeleteINISection(iniFile, "RoundTrip"))
        Assert.DoesNotContain("RoundTrip", GetINISectionNames(iniFile).Cast(Of String))
        Assert.Equal("", GetINISetting(iniFile, "RoundTrip", "SourceFolder"))
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithItsTree()
        Dim main As New frmMain
        main.Show()
        ' Pumping messages lets the shown form finish building its tree before the nodes are read.
        Application.DoEvents()
        ' The unlicensed edition has one watch slot, labelled with its profile when it has one.
        Dim nodes As String() = main.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
        Assert.Equal(3, nodes.Length)
        Assert.Equal("Process Folder", nodes(0))
        Assert.StartsWith("Watch Folder 1", nodes(1))
        Assert.Equal("About", nodes(2))
        Assert.NotNull(main.StatusLabel1)
        main.Close()
    End Sub

    <Fact>
    Public Sub WatchSlotListsAProfileSavedAfterTheStartAndKeepsItsOwn()
        NewProfile()
        ButtonProps.DestinationPath = NewFolder("slot-out")
        Directory.CreateDirectory(Path.Combine(ButtonProps.DestinationPath, "Backup"))
        OASaveProfile("SlotEarlier")
        ' Binding watch slot 1 to SlotEarlier before the window opens gives the slot a profile of
        ' its own to keep.
        SaveINISetting(iniFile, WatchFolderSvcProfile, "Profile1", "SlotEarlier")
        ' Removing any SlotLater section left by an earlier run ensures that profile is absent
        ' when the window opens.
        DeleteINISection(iniFile, "SlotLater")
        Dim main As New frmMain
        main.Show()
        ' Saving after the window is shown checks that the slot's list picks up profiles created
        ' after startup.
        OASaveProfile("SlotLater")
        main.TreeView1.SelectedNode = main.TreeView1.Nodes("watch1")
        Dim slot As frmWatchFolder = main.PanelForms.Controls.OfType(Of frmWatchFolder).First
        Assert.Contains("SlotLater", slot.optProfile.Items.Cast(Of String))
        ' Selecting the slot must not switch it to the newest profile, either on screen or in the
        ' stored setting.
        Assert.Equal("SlotEarlier", slot.optProfile.Text)
        Assert.Equal("SlotEarlier", GetINISetting(iniFile, WatchFolderSvcProfile, "Profile1"))
        main.Close()
    End Sub

    <Fact>
    Public Sub LicenceKeyIsRefusedAndTheSessionStaysUnlicensed()
        frmMain.StartSession()
        Dim form As New frmLicense
        form.Show()
        form.txtKey.Text = "ANY-KEY-1234"
        form.cmdActivate.PerformClick()
        ' A refused key still shows a message, just not the success text.
        Assert.NotEqual("License activated.", form.lblResult.Text)
        Assert.NotEqual("", form.lblResult.Text)
        ' The trial: folder watching and nothing else.
        Assert.False(LanmeRixSession.Authorized Or LanmeRixSession.IsProEdition Or LanmeRixSession.isIndexing)
        Assert.True(LanmeRixSession.isFolderWatching)
        ' A refused key leaves no LicenseKey stored.
        Assert.Equal("", GetINISetting(iniFile, "General", "LicenseKey"))
        form.Close()
        ' The unlicensed settings have no indexing, library or regex tabs.
        ButtonProps = New myBatch : dfBarcode = New myBarcode : ClearSettings() : OALoadSettings("Unlicensed")
        Dim settings As New frmSettings
        settings.Show()
        ' The tab objects still exist on the form, so the check is that they are absent from the
        ' tab collections.
        Assert.DoesNotContain(settings.TabIndexing, settings.TabControl1.TabPages.Cast(Of TabPage))
        Assert.DoesNotContain(settings.TabRegexBuild, settings.TabControl2.TabPages.Cast(Of TabPage))
        settings.Close()
    End Sub
End Class
