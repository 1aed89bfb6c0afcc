''' <summary>
''' The main window: the tree on the left opens Process Folder, the watch-folder slots and About;
''' the form of the selected node is shown in PanelForms.
''' </summary>
Public Class frmMain
    Private WithEvents ProcessForm As frmProcessFolder
    Private WatchForms As New Dictionary(Of Integer, frmWatchFolder)

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartSession()
        TreeView1.Nodes.Add("process", "Process Folder")
        ' Non-Pro gets 1 slot, Pro 3, advanced services all 12, as the watch timer handles them.
        Dim nTotal As Integer = 1
        If LanmeRixSession.IsProEdition Then nTotal = 3
        If LanmeRixSession.AdvancedServices Then nTotal = 12
        For i As Integer = 1 To nTotal
            Dim wf As New frmWatchFolder With {.Tag = i}
            AddHandler wf.ProfileChanged, AddressOf WatchProfileChanged
            WatchForms(i) = wf
            HostForm(wf)
            wf.LoadFolder(i)
            TreeView1.Nodes.Add("watch" & i, WatchNodeText(i, wf.LoadNodes(i))).Tag = i
        Next
        TreeView1.Nodes.Add("about", "About")
        ProcessForm = frmProcessFolder
        HostForm(ProcessForm)
        TreeView1.SelectedNode = TreeView1.Nodes("process")
    End Sub

    ''' <summary>
    ''' Makes sure the INI file exists, reads the service flag from the command line and the
    ''' licence into LanmeRixSession, gives the session the default profile values, and loads the
    ''' watch-folder slots.
    ''' </summary>
    Public Shared Sub StartSession()
        If Not IO.File.Exists(iniFile) Then
            IO.File.WriteAllText(iniFile, "[General]" & vbCrLf & "[" & WatchFolderSvcProfile & "]" & vbCrLf & "[" & ProcessFolderProfile & "]" & vbCrLf)
        End If
        RunningAsService = Environment.GetCommandLineArgs.Any(Function(a) LCase(a) = "/service")
        frmLicense.LoadLicense()
        ClearSettings()
        pubSelectedProfile = GetINISetting(iniFile, "General", "Selected Profile")
        LoadSvcSettings()
    End Sub

    Private Function WatchNodeText(ByVal FolderNum As Integer, ByVal ProfileName As String) As String
        If ProfileName = "" Then Return "Watch Folder " & FolderNum
        Return "Watch Folder " & FolderNum & " (" & ProfileName & ")"
    End Function

    Private Sub WatchProfileChanged(ByVal FolderNum As Integer, ByVal ProfileName As String)
        TreeView1.Nodes("watch" & FolderNum).Text = WatchNodeText(FolderNum, ProfileName)
    End Sub

    Private Sub HostForm(ByVal child As Form)
        child.TopLevel = False
        child.FormBorderStyle = FormBorderStyle.None
        child.Dock = DockStyle.Fill
        PanelForms.Controls.Add(child)
        child.Show()
        child.Hide()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If e.Node.Name = "about" Then
            frmHelpAbout.ShowDialog(Me)
            Exit Sub
        End If
        For Each child As Control In PanelForms.Controls
            child.Hide()
        Next
        If e.Node.Name = "process" Then
            ProcessForm.Show()
        Else
            ' The slot's list takes the profiles saved since the start; its chosen profile stays.
            Dim slot As Integer = CInt(e.Node.Tag)
            WatchForms(slot).LoadProfile()
            WatchForms(slot).LoadFolder(slot)
            WatchForms(slot).Show()
        End If
    End Sub
End Class
