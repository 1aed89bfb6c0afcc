' Drives the indexing form's file-by-file flow. On load, the form either starts with the first
' file or closes when no source folder is set. LoadNextFile moves ActiveFile to the next entry in
' SplitFiles, and closes the form once the last split is passed. Unless the previous properties
' are kept, it rebuilds the index-field panel. It then shows the image at the split's start page,
' sets the buttons from the load result, and focuses the first field. The click handlers read an
' index from the sender's Tag to reach a dropdown or an editable control.
Imports GdPicture11
Imports System.IO

Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Getter and setter share the one field _matchRegexPattern, so the input and pattern arguments
    ''' do not change what is stored or returned.
    ''' </summary>
    Private Property MatchRegexPattern(ByVal input As String, ByVal pattern As String) As Boolean
        Get
            Return _matchRegexPattern
        End Get
        Set(ByVal value As Boolean)
            _matchRegexPattern = value
        End Set
    End Property

#Region "Flow Control"
    Private Sub theImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        ' Tag is converted late-bound to an Integer and used as the DropDownBox index, so it must
        ' hold a number.
        i = sender.tag
        DropDownBox(i).DroppedDown = True

    End Sub

    Private Sub imgKeyBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aMyArray
        Dim strKey As String
        Dim strIndex As Integer


        strKey = sender.tag ' Key tag

        ' Tag is expected as name_number, e.g. "Key_3" splits into "Key" and "3", so
        ' EditableControls(3) is read; a tag without "_" has no second element.
        aMyArray = Split(strKey, "_") ' TagKey: EditTex & KeyUmber

        strKey = aMyArray(0) ' Keyname
        strIndex = aMyArray(1) 'Key Number
        strKeyboardTemp = EditableControls(strIndex).Text

    End Sub

    Private Sub frmIndexDesktop_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'image not opened on it own so disable  pan zoom and show keyboard buttons
        btnShowKeyboard.Enabled = False

        ' An empty folder setting ends the form before any file is touched.
        If ButtonProps.SourceFolder <> "" Then
            LoadFirstFile()
        Else
            ShowMessage("No source folder is defined for this button", False, False, True)
            Close()
        End If
    End Sub

    Private Sub LoadNextFile()


        GdViewer1.Clear()

        CurrentEditCOntrol = 0
        Me.Text = "Indexing " & System.IO.Path.GetFileNameWithoutExtension(ActiveFile.OriginalFile)

        Dim gdError As GdPictureStatus
        ' Clearing the panel and the hidden-field lists gives the next file a fresh set of fields.
        If chkPreserveProperties.Checked = False Then
            PanelIndexFile.Controls.Clear()
            arrHiddenFieldName.Clear()
            arrHiddenFieldType.Clear()
            arrHiddenFieldValue.Clear()
        End If


        'if this is the end of ourt batch(dir) the exit
        'if there are more split-pages left then continue
        If ActiveFile.SplitNumber < FileIndex - 1 Then
            ' With FileIndex 4, SplitNumber 2 advances to 3, and SplitNumber 3 closes the form, so
            ' the index never passes FileIndex - 1.
            ActiveFile.SplitNumber += 1
            Me.Text = "Indexing page " & SplitFiles(ActiveFile.SplitNumber).startPage.ToString
        Else
            GdViewer1.CloseDocument() ' close image 
            Me.Close() ' end of job no more files
            ' Returning here keeps the viewer code below from running on a closed form.
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        If chkPreserveProperties.Checked = False Then
            PanelIndexFile.Controls.Clear()
            arrHiddenFieldName.Clear()
            arrHiddenFieldType.Clear()
            arrHiddenFieldValue.Clear()

            ' Loop thru array and add new controls
            LoadUI()
        Else
            For Each ctrl As Control In PanelIndexFile.Controls
                If ctrl.Tag.ToString.ToLower = "title" And ctrl.GetType Is GetType(TextBox) Then
                    Exit For
                End If
            Next
        End If
        Me.Cursor = Cursors.Arrow
        ' Load next scanned file       
        Dim ImageExtension As String

        ImageExtension = Path.GetExtension(ActiveFile.ActiveImage).ToLower
        'Load the first page to the viewer
        m_CurrentImage = GDImaging.TiffCreateMultiPageFromFile(ActiveFile.ActiveImage)
        gdError = GdViewer1.DisplayFromFile(ActiveFile.ActiveImage)
        ' A failed display is logged and only Delete stays enabled, so the user can still discard
        ' an unreadable file.
        If gdError <> GdPictureStatus.OK Then
            Call WriteLog("LoadNextFile File error" & gdError.ToString & "(" & ActiveFile.ActiveImage & ")")
            btnIndexDoc.Enabled = False
            btnDeleteDoc.Enabled = True
            btnOCRField.Enabled = False
            Exit Sub

        End If
        btnIndexDoc.Enabled = True
        btnDeleteDoc.Enabled = True
        btnOCRField.Enabled = True
        'current page:start page
        If SplitFiles(ActiveFile.SplitNumber).startPage < 2 Then
            GdViewer1.DisplayFirstPage()

        Else
            GdViewer1.DisplayPage(SplitFiles(ActiveFile.SplitNumber).startPage)

        End If

        GdViewer1.ZoomMode = ViewerZoomMode.ZoomModeWidthViewer
        'Focus on the first edit control

        If IsNothing(myFirstControl) = False Then
            ' The first field becomes the keyboard target, its Tag is shown in lblMouse, and it is
            ' highlighted.
            myFirstControl.Select()
            btnShowKeyboard.Enabled = True
            myTextControl = myFirstControl
            lblMouse.Text = myFirstControl.Tag
            myFirstControl.BackColor = Color.BlanchedAlmond
        End If
    End Sub

#End Region

End Class
