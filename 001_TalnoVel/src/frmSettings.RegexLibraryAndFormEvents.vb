' Provides the settings form's handlers for the regex library and field patterns, page matching
' against a template page, OCR and threshold options, and loading the OCR engine defaults. Most
' handlers copy a control's state into the shared ButtonProps object as soon as the user changes
' it. Regex text is checked for balanced parentheses while typed, and can be wrapped in a named
' group or appended to the library file. Page matching loads the opened file with GdPicture,
' builds a one-page template from the viewer's current page and marks each thumbnail whose
' confidence beats the accuracy slider.
Imports GdPicture11
Imports System.Text.RegularExpressions 'Included component For Regex Evaluation Support

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'MOD Added a treeview node selection action value

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        Dim rxoptions As RegexOptions = SetRegexOptions()
        ' The selected node's text is the pattern, always compiled and matched case-insensitively.
        ' Each match is painted green on light gray in turn, so the selection and scroll position
        ' end on the last match. A node text that is not a valid pattern makes the constructor
        ' throw.
        Dim sr As New Regex(TreeView1.SelectedNode.Text, RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        ' Ignore case.
        For Each sm As Match In sr.Matches(RichTextBox2.Text)
            RichTextBox2.Select(sm.Index, sm.Length)
            RichTextBox2.SelectionColor = Color.Green
            RichTextBox2.ScrollToCaret()
            RichTextBox2.SelectionBackColor = Color.LightGray
        Next
        RichTextBox2.Refresh()

    End Sub
    ''' <summary>
    ''' Shows a DotNetBar alert balloon anchored to the hidden lblBalloon. The label sits 100 pixels
    ''' right of the last mouse position that GdViewerRegex_MouseMove recorded. Any failure is
    ''' swallowed, so a popup that cannot show is silently skipped.
    ''' </summary>
    Private Sub PopupBox(ByVal inTitle As String, ByVal inMessage As String, Optional ByVal duration As Integer = 200)
        Try
            lblBalloon.Visible = False
            lblBalloon.Left = mvarMouseLeft + 100
            lblBalloon.Top = mvarMouseTop
            lblBalloon.Text = inMessage
            BalloonTip1.SetBalloonCaption(lblBalloon, inTitle)

            BalloonTip1.Style = DevComponents.DotNetBar.eBallonStyle.Office2007Alert
            BalloonTip1.AlertAnimationDuration = duration
            BalloonTip1.InitialDelay = 2
            BalloonTip1.SetBalloonText(lblBalloon, inMessage)
            BalloonTip1.ShowBalloon(lblBalloon)
            BalloonTip1.Remove(lblBalloon)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub GdViewerRegex_RegionSelectedByUser(ByVal RegionID As Integer) Handles GdViewerRegex.RegionSelectedByUser

        ' The popup caption is always "Barcode Value", and the body is the name the viewer stores
        ' for the clicked region.
        PopupBox("Barcode Value", GdViewerRegex.GetRegionName(RegionID))

    End Sub
    Private Sub GdViewerRegex_MouseMove(sender As Object, e As MouseEventArgs) Handles GdViewerRegex.MouseMove
        ' Keeps the last pointer position over the viewer so PopupBox can place its balloon next
        ' to it.
        mvarMouseLeft = e.X
        mvarMouseTop = e.Y
    End Sub
    Private Sub txtField1Title_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField1Title.KeyPress, txtField2Title.KeyPress, txtField3Title.KeyPress, txtField4Title.KeyPress, txtField5Title.KeyPress
        ' Field titles become regex group names in btnInsertFieldName_Click, and .NET group names
        ' cannot contain spaces, so a typed space is replaced and the user is warned.
        If e.KeyChar = " " Then
            e.KeyChar = ""
            MsgBox("Warning, Spaces are not allowed in FieldNames")
        End If
    End Sub
    ''' <summary>
    ''' One handler serves the five field pattern boxes and the library box. Because sender is typed
    ''' Object, Text and ForeColor are resolved late-bound. lblPage only shows the status of
    ''' whichever box changed last.
    ''' </summary>
    Private Sub txtLibValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegexField1.TextChanged, txtRegexField2.TextChanged, txtRegexField3.TextChanged, txtRegexField4.TextChanged, txtRegexField5.TextChanged, txtLibValue.TextChanged
        'verify balanced string
        If Not MatchingParens(sender.Text) Then
            sender.ForeColor = Color.Red
            lblPage.Text = "Mismatching Parantheses"
            lblPage.ForeColor = Color.Red
        Else
            sender.ForeColor = Color.Green
            lblPage.Text = "Good"
            lblPage.ForeColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Compares only the total counts of "(" and ")". For example "(a(b)" gives 2 against 1 and
    ''' returns False, while "(a)(b)" gives 2 against 2 and returns True. An empty string has 0 of
    ''' each and returns True.
    ''' </summary>
    Private Function MatchingParens(ByVal inString As String) As Boolean
        Dim openParens As Integer
        Dim closeParens As Integer

        For Each ch As Char In inString
            If ch = "(" Then
                openParens += 1
            End If
            If ch = ")" Then
                closeParens += 1
            End If
        Next

        If Not openParens = closeParens Then
            Return False
        End If

        Return True
    End Function

    Private Sub chkRegexIgnoreCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexIgnoreCase.CheckedChanged
        ' These handlers copy each regex option straight into ButtonProps as it changes, with no
        ' separate save step.
        ButtonProps.RegexIgnoreCase = chkRegexIgnoreCase.Checked
    End Sub

    Private Sub chkRegexIgnoreWhiteSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexIgnoreWhiteSpace.CheckedChanged
        ButtonProps.RegexIgnoreWhiteSpace = chkRegexIgnoreWhiteSpace.Checked
    End Sub

    Private Sub chkRegexMultiline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexMultiline.CheckedChanged
        ButtonProps.RegexMultiline = chkRegexMultiline.Checked
    End Sub

    Private Sub txtRegexPageDefinition_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexPageDefinition.TextChanged
        ' The page-split pattern is stored as typed, on every keystroke, without the parenthesis
        ' check used for the field boxes.
        ButtonProps.RegexPageSplit = txtRegexPageDefinition.Text
    End Sub

    Private Sub btnInsertFieldName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertFieldName.Click
        ' Only the field on the visible tab is changed. For example, title "Invoice" with pattern
        ' "\d+" becomes "(?<Invoice>\d+)". Clicking again nests a second group around the first.
        If TabFields.SelectedTab.Name = "TabField1" Then
            txtRegexField1.Text = "(?<" & txtField1Title.Text & ">" & txtRegexField1.Text & ")"
        ElseIf TabFields.SelectedTab.Name = "TabField2" Then
            txtRegexField2.Text = "(?<" & txtField2Title.Text & ">" & txtRegexField2.Text & ")"
        ElseIf TabFields.SelectedTab.Name = "TabField3" Then
            txtRegexField3.Text = "(?<" & txtField3Title.Text & ">" & txtRegexField3.Text & ")"
        ElseIf TabFields.SelectedTab.Name = "TabField4" Then
            txtRegexField4.Text = "(?<" & txtField4Title.Text & ">" & txtRegexField4.Text & ")"
        ElseIf TabFields.SelectedTab.Name = "TabField5" Then
            txtRegexField5.Text = "(?<" & txtField5Title.Text & ">" & txtRegexField5.Text & ")"
        End If
    End Sub

    Private Sub btnRegexAddToLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegexAddToLibrary.Click
        ' InputBox returns an empty string when the user cancels or enters nothing, and in that
        ' case neither the tree nor the file is changed.
        Dim vTitle As String = InputBox("Regular Expression Library", "Please Enter a new Title for this Regex Script")
        Dim sw As IO.StreamWriter
        If Not vTitle = "" Then
            Dim addNode As TreeNode
            addNode = New TreeNode(vTitle)
            addNode.Text = vTitle
            ' The pattern is kept in the node's Tag, and the title is only the node's display
            ' text.
            addNode.Tag = txtLibValue.Text
            addNode.ImageIndex = 2
            addNode.SelectedImageIndex = 3
            LibTree.Nodes.Add(addNode)
            'update file
            sw = New IO.StreamWriter(RegexFILE_NAME, True)
            ' The library file is opened for append, so each entry adds one line in the form
            ' "title|pattern".
            sw.WriteLine(vTitle & "|" & txtLibValue.Text)
            sw.Close()
        End If
    End Sub

    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowFormPages.Click
        Try
            Dim position As Integer
            Dim currentTemplateID As Integer
            Dim percentage As Double
            Dim templateTag As String
            thumbRegex.SelectedThumbnailBackColor = System.Drawing.Color.IndianRed

            ' The template holds one page from the opened file. It is deleted at the end so
            ' repeated clicks do not pile up templates.
            Dim gdTemplate As Integer = GDImaging.ADRCreateTemplateEmpty()
            GDImaging.ADRSetTemplateTag(gdTemplate, "test")

            ' A handle of 0 means no image is held, so the previous image is released only when
            ' one exists before it is replaced.
            If m_CurrentImage <> 0 Then GDImaging.ReleaseGdPictureImage(m_CurrentImage)
            m_CurrentImage = GDImaging.CreateGdPictureImageFromFile(OpenFileDialog1.FileName)

            'add pages/forms to the template - Page 0 could also be added to the template
            GDImaging.TiffSelectPage(m_CurrentImage, GdViewerRegex.CurrentPage)
            ' The viewer's current page is cloned and the clone is added to the template. The
            ' clone is released right after the add, whether or not the add succeeded.
            Dim gdTemplatePage As Integer = GDImaging.CreateClonedGdPictureImage(m_CurrentImage)

            Dim addStatus As GdPictureStatus = GDImaging.ADRAddGdPictureImageToTemplate(gdTemplate, gdTemplatePage)
            GDImaging.ReleaseGdPictureImage(gdTemplatePage)
            If addStatus = GdPictureStatus.OK Then

                'compare template form to all forms/pages in scanned document
                thumbRegex.MultiSelect = True
                thumbRegex.SelectedThumbnailBackColor = System.Drawing.Color.Green

                ' Pages are 1-based here, while thumbnail items are 0-based, which is why every
                ' thumbnail call uses position - 1.
                For position = 1 To GdViewerRegex.PageCount
                    'for each page in document
                    GDImaging.TiffSelectPage(m_CurrentImage, position)

                    gdTemplatePage = GDImaging.CreateClonedGdPictureImage(m_CurrentImage)
                    ' A template ID of 0 means no template matched this page, and such a page
                    ' keeps its earlier thumbnail state and text.
                    currentTemplateID = GDImaging.ADRGetCloserTemplateForGdPictureImage(gdTemplatePage)
                    GDImaging.ReleaseGdPictureImage(gdTemplatePage)

                    'if there is a valid form
                    If currentTemplateID <> 0 Then
                        templateTag = GDImaging.ADRGetTemplateTag(currentTemplateID)
                        ' Confidence is rounded to one decimal before it is compared. For example
                        ' 87.46 becomes 87.5, which beats a slider value of 85, so the thumbnail
                        ' is checked, selected and labelled "Form 87.5". A value equal to the
                        ' slider counts as "Page".
                        percentage = System.Math.Round(GDImaging.ADRGetLastConfidence(), 1)

                        'if form compares to a specified degree
                        If percentage > SliderAccuracy.Value Then
                            thumbRegex.SetItemCheckState(position - 1, True) 'optional
                            thumbRegex.SetItemSelectState(position - 1, True)
                            thumbRegex.SetItemText(position - 1, "Form " & percentage.ToString)
                        Else
                            thumbRegex.SetItemCheckState(position - 1, False)
                            thumbRegex.SetItemSelectState(position - 1, False)
                            thumbRegex.SetItemText(position - 1, "Page " & percentage.ToString)
                        End If

                    End If

                Next
            End If
            GDImaging.ADRDeleteTemplate(gdTemplate)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SliderAccuracy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderAccuracy.ValueChanged
        ' The balloon on the slider shows its current value, which is the threshold the page
        ' matching above compares against.
        BalloonTip1.SetBalloonText(SliderAccuracy, SliderAccuracy.Value.ToString)
    End Sub

    Private Sub chkAdvClarify_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles chkAdvClarify.CheckedChanged
        ' One checkbox both turns thresholding on in ButtonProps and shows or hides its settings
        ' group.
        ButtonProps.Threshold = chkAdvClarify.Checked
        groupThreshold.Visible = chkAdvClarify.Checked
    End Sub

    Private Sub radioSaveTif_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioSaveTif.CheckedChanged
    End Sub


    Private Sub chkOCRtoTXT_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkOCRtoTXT.CheckedChanged
        ' Without authorization the option is forced off in ButtonProps whatever the checkbox
        ' shows.
        If Not LanmeRixSession.Authorized Then
            PopupBox("ImageRamp Licensing Warning", "TXT based OCR is not supported in the Trial Version")
            ButtonProps.OCRTIFtoTXT = False
        Else
            ButtonProps.OCRTIFtoTXT = chkOCRtoTXT.Checked
        End If
    End Sub


    Private Sub LinkLineRemoval_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLineRemoval.LinkClicked
        ' The line-removal options dialog is modal and owned by this form, and Using disposes it
        ' once it closes.
        Using dlg As New frmSetLineOptions
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub chkBookMarkSplits_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBookMarkSplits.CheckedChanged
        ButtonProps.PDFBookMarkSplits = chkBookMarkSplits.Checked
    End Sub

    Private Sub chkBookMarkPages_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBookMarkPages.CheckedChanged
        ButtonProps.PDFBookMarkPages = chkBookMarkPages.Checked
    End Sub

    Private Sub BarcodeMaxLength_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BarcodeMaxLength.ValueChanged
        ' The barcode field's maximum length follows the numeric control.
        dfBarcode.MaxLength = BarcodeMaxLength.Value
    End Sub


    Private Sub GdViewerCleanup_PageDisplayed() Handles GdViewerCleanup.PageDisplayed
        ' Tracks the page shown in the cleanup viewer, separately from the regex viewer's
        ' CurrentPage used for page matching.
        mvarCurrentPage = GdViewerCleanup.CurrentPage
    End Sub

    Private Sub RBSauvola_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RBSauvola.CheckedChanged
        ' Both threshold radio handlers set the mode on check and on uncheck. When the user picks
        ' RBSauvola, its handler sets 1 and the unchecked rbStandardThreshold also sets 1, so the
        ' result is the same whichever event fires first.
        If sender.checked Then
            ButtonProps.ThresholdMode = 1
        Else
            ButtonProps.ThresholdMode = 2
        End If
    End Sub

    Private Sub rbStandardThreshold_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbStandardThreshold.CheckedChanged
        If sender.checked Then
            ButtonProps.ThresholdMode = 2
        Else
            ButtonProps.ThresholdMode = 1
        End If
    End Sub


    ''' <summary>
    ''' Fills the OCR checkboxes from the engine's default configuration and mirrors each into
    ''' ButtonProps. The engine must be initialized before the config object is created. The config
    ''' must be destroyed before the engine is uninitialized. Any exception skips the rest silently,
    ''' including the cleanup.
    ''' </summary>
    Sub LoadNicomSettings()

        Try
            'Restore ConfigFile Settings to GUI
            Dim Defaultsetting As String
            ' Starting from 0 lets the later nonzero test tell whether Cfg_Create produced a
            ' config object to destroy.
            CfgObj = 0
            'call Engine_Initialize to initialize NsOCR.dll
            NsOCR.Engine_Initialize()

            'call Cfg_Create to get Config Object
            NsOCR.Cfg_Create(CfgObj)

            NsOCR.Cfg_GetOption(CfgObj, 0, "Binarizer/BinSmooth", Defaultsetting)
            ' Options are read back as text. Only "1" turns a box on, and any other value leaves
            ' it off.
            If Defaultsetting = "1" Then
                chkSmoothChars.Checked = True
            Else
                chkSmoothChars.Checked = False
            End If

            'added 0.8.0.2
            ButtonProps.SmoothCharacters = chkSmoothChars.Checked

            'call Cfg_GetOption to get the value
            NsOCR.Cfg_GetOption(CfgObj, 0, "Zoning/DetectInversion", Defaultsetting)
            If Defaultsetting = "1" Then
                chkOCRInvert.Checked = True
            Else
                chkOCRInvert.Checked = False
            End If

            ButtonProps.InvertText = chkOCRInvert.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/AutoRotate", Defaultsetting)
            'check it setting is 1 then set checkbox else set to 0
            If Defaultsetting = "1" Then
                chkOCRAutoRotate.Checked = True
            Else
                chkOCRAutoRotate.Checked = False
            End If
            'ADDED 0.8.0.2
            ButtonProps.AutoRotate = chkOCRAutoRotate.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/NoiseFilter", Defaultsetting)
            'check it setting is 1 then set checkbox else set to 0         
            If Defaultsetting = "1" Then
                chkOCRDespeckle.Checked = True
            Else
                chkOCRDespeckle.Checked = False
            End If
            'ADDED 0.8.0.2
            ButtonProps.OCRDespeckle = chkOCRDespeckle.Checked


            NsOCR.Cfg_GetOption(CfgObj, 0, "PixLines/RemoveLines", Defaultsetting)
            'check it setting is 1 then set checkbox else set to 0           
            If Defaultsetting = "1" Then
                chkOCRRemoveGridLines.Checked = True
            Else
                chkOCRRemoveGridLines.Checked = False
            End If
            'ADDED 0.8.0.2
            ButtonProps.OCRRemoveGridLines = chkOCRRemoveGridLines.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "PixLines/FindUnderlines", Defaultsetting)
            'check it setting is 1 then set checkbox else set to 0          
            If Defaultsetting = "1" Then
                chkOCRRemoveUnderlines.Checked = True
            Else
                chkOCRRemoveUnderlines.Checked = False
            End If
            'ADDED 0.8.0.2
            ButtonProps.OCRRemUnderlines = chkOCRRemoveUnderlines.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "Linezer/RemoveGarbage", Defaultsetting)
            'check it setting is 1 then set checkbox else set to 0            
            If Defaultsetting = "1" Then
                chkOCRRemGarbage.Checked = True
            Else
                chkOCRRemGarbage.Checked = False
            End If
            'ADDED 0.8.0.2
            ButtonProps.OCRRemGarbage = chkOCRRemGarbage.Checked

            'release the config object
            If Not CfgObj = 0 Then
                NsOCR.Cfg_Destroy(CfgObj)
            End If

            NsOCR.Engine_Uninitialize()
        Catch ex As Exception

        End Try
    End Sub

End Class
