' Event handlers for the settings form's regex and cleanup tabs; most copy a control's value
' straight into the matching ButtonProps setting the moment it changes. The split preview walks
' the regex viewer's pages and reads each page's split text or barcode text from the 1-based
' myPages array. It then labels and checks the zero-based thumbnails wherever a new split file
' would start. LoadRegexLibrary fills LibTree with the current rules followed by the library
' file's entries; selecting a node puts its pattern in txtLibValue, and btnRunScript_Click runs
' that pattern over a copy of RichTextBox1's text. ShowExtractedText colors field and remove
' matches in RichTextBox1, and the two blank-page handlers store per-page flags or pixel counts in
' myPages before marking thumbnails.
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks where the current settings would start new output files. A page that begins a split is
    ''' checked, selected and titled "SplitFile n"; header pages are titled "Header n", pages
    ''' without text "Page n", and the rest only their number. Example with header saving,
    ''' SplitOnCommon and the contains filter all off: split texts A, A, empty, B give SplitFile 1,
    ''' 2, Page 3, SplitFile 2. Any exception ends the walk silently and leaves later thumbnails as
    ''' they were.
    ''' </summary>
    Private Sub btnShowRegexSplitPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowRegexSplitPages.Click
        Try
            ' PreviousText holds the text of the last page that started a split. Empty pages,
            ' header pages and pages rejected by the contains filter leave it unchanged, so the
            ' texts A, empty, A give only one split.
            Dim PreviousText As String = ""
            Dim SplitText As String = ""

            ' Selected thumbnails show green, and multi-select lets every split page stay selected
            ' at the same time.
            thumbRegex.MultiSelect = True
            thumbRegex.SelectedThumbnailBackColor = Color.Green
            Dim Splitcount As Integer = 0
            ' Without barcodes the preview first reads the sample's split text and fields under the rules as they stand.
            If ButtonProps.SplitMode <> 3 And locFileName <> "" Then btnRegexExecute_Click(sender, e)
            ' Pages and myPages count from 1 while thumbnail items count from 0, hence each cnt -
            ' 1.
            For cnt As Integer = 1 To GdViewerRegex.PageCount
                ' The first HeaderSize pages are only labeled and never compared, so they can
                ' neither start a split nor set PreviousText.
                If ButtonProps.SaveHeaderPages = True And cnt <= ButtonProps.HeaderSize Then
                    thumbRegex.SetItemCheckState((cnt - 1), False)
                    thumbRegex.SetItemText((cnt - 1), ("Header " & cnt.ToString))
                Else
                    ' Split mode 3 compares barcode text; every other mode compares the split text
                    ' read from the page.
                    If ButtonProps.SplitMode = 3 Then
                        SplitText = myPages(cnt).Barcodes
                    Else
                        SplitText = myPages(cnt).SplitText
                    End If

                    If SplitText <> "" Then
                        ' With SplitOnCommon every page that has text starts a split, even when
                        ' its text repeats that of the previous split.
                        If SplitText <> PreviousText Or ButtonProps.SplitOnCommon Then
                            If ButtonProps.OnlySplitBCContains = True Then
                                ' Both sides are lower-cased and compared as text, and the filter
                                ' is trimmed, so case and outer spaces do not matter. With an
                                ' empty filter InStr returns 1, so every page passes.
                                If InStr(SplitText.ToLower, Trim(ButtonProps.BCContainsText).ToLower, CompareMethod.Text) > 0 Then
                                    Splitcount = (Splitcount + 1)

                                    thumbRegex.SetItemCheckState((cnt - 1), True)
                                    thumbRegex.SetItemText((cnt - 1), ("SplitFile " & Splitcount.ToString))


                                    If ButtonProps.SplitMode = 3 Then
                                        PreviousText = myPages(cnt).Barcodes
                                    Else
                                        PreviousText = myPages(cnt).SplitText
                                    End If
                                    thumbRegex.SetItemSelectState((cnt - 1), True)
                                Else
                                    ' A page whose text lacks the filter neither splits nor
                                    ' updates PreviousText, so the next page is still compared
                                    ' against the last page that did split.
                                    thumbRegex.SetItemCheckState((cnt - 1), False)
                                    thumbRegex.SetItemText((cnt - 1), cnt.ToString)

                                    thumbRegex.SetItemSelectState((cnt - 1), False)
                                End If
                            Else

                                ' Without the contains filter, any change of text, or any text at
                                ' all under SplitOnCommon, starts a new split file.
                                Splitcount = (Splitcount + 1)
                                thumbRegex.SetItemCheckState((cnt - 1), True)
                                thumbRegex.SetItemText((cnt - 1), ("SplitFile " & Splitcount.ToString))

                                If ButtonProps.SplitMode = 3 Then
                                    PreviousText = myPages(cnt).Barcodes
                                Else
                                    PreviousText = myPages(cnt).SplitText
                                End If
                                thumbRegex.SetItemSelectState((cnt - 1), True)
                            End If
                        Else
                            ' Same text as the last split: the page joins the current file and
                            ' shows only its number.
                            thumbRegex.SetItemCheckState((cnt - 1), False)
                            thumbRegex.SetItemText((cnt - 1), cnt.ToString)
                            thumbRegex.SetItemSelectState((cnt - 1), False)
                        End If
                    Else
                        ' Pages with no text are titled "Page n", which sets them apart from pages
                        ' that carry a split's text onward.
                        thumbRegex.SetItemCheckState((cnt - 1), False)
                        thumbRegex.SetItemText((cnt - 1), ("Page " & cnt.ToString))
                        thumbRegex.SetItemSelectState((cnt - 1), False)
                    End If
                End If

            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fits the whole page into the regex viewer, while btnZoomWidth_Click fits only its width.
    ''' </summary>
    Private Sub btnZoomExtents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomExtents.Click
        GdViewerRegex.SetZoomFitViewer()
    End Sub
    Private Sub btnZoomWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomWidth.Click
        GdViewerRegex.SetZoomWidthViewer()
    End Sub
    Private Sub btnZoomWin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomWin.Click
        ' Switches the viewer to zoom mode with a cross cursor; the mode stays in force until
        ' another mode, such as pan, is chosen.
        GdViewerRegex.MouseMode = GdPicture11.ViewerMouseMode.MouseModeZoom
        GdViewerRegex.Cursor = System.Windows.Forms.Cursors.Cross
    End Sub
    Private Sub btnPan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPan.Click
        GdViewerRegex.MouseMode = GdPicture11.ViewerMouseMode.MouseModePan
        GdViewerRegex.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
    Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click
        ' Each click rotates the view by another 90 degrees clockwise.
        GdViewerRegex.Rotate(RotateFlipType.Rotate90FlipNone)
    End Sub
    Private Sub chkSplitatRegularExpressions_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitatRegex.CheckedChanged
        ' Without the data-mining license the check box still changes, but SplitWithRegex keeps
        ' its old value and only the warning appears.
        If LanmeRixSession.isDataMining Then
            ButtonProps.SplitWithRegex = chkSplitatRegex.Checked
        Else
            PopupBox("Licensing Warning", "Data Mining is not licensed and will only work on test runs", 200)
        End If

    End Sub
    Private Sub txtRegexSplitting_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexSplitting.TextChanged
        ' The rule is updated on every keystroke, so LoadRegexLibrary and the preview always read
        ' the text as typed.
        ButtonProps.RegexSplitRule = Me.txtRegexSplitting.Text
    End Sub
    Private Sub chkSaveHeaderPages_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveHeaderPages.CheckedChanged
        ButtonProps.SaveHeaderPages = chkSaveHeaderPages.Checked
    End Sub
    Private Sub frmSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The tab control and both split containers follow the form with fixed margins: a 1000 by
        ' 700 form gives a tab control 610 high and containers 750 and 700 wide.
        Me.TabControl1.Height = (Me.Height - 90)
        Me.SplitContainer1.Width = (Me.Width - 250)
        Me.SplitContainer2.Width = (Me.Width - 300)
    End Sub


    Private Sub OverlayPanel_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles OverlayPanel.ExpandedChanged
        ' Layout changes only when the container is wider than 300, which keeps the splitter
        ' distances below positive.
        If Me.SplitContainer1.Width > 300 Then
            If Me.OverlayPanel.Expanded = True Then
                ' Expanded leaves 240 pixels for the overlay panel and collapsed only 25: a
                ' container 1000 wide gives a splitter distance of 760 or 975. An open text panel
                ' takes the same width as the left side.
                Me.SplitContainer1.SplitterDistance = Me.SplitContainer1.Width - 240
                If Me.expTextPanel.Expanded = True Then
                    Me.expTextPanel.Width = Me.SplitContainer1.Width - 240
                End If
            Else
                Me.SplitContainer1.SplitterDistance = Me.SplitContainer1.Width - 25
                If Me.expTextPanel.Expanded = True Then
                    Me.expTextPanel.Width = Me.SplitContainer1.Width - 25
                End If
            End If
            ' The viewer has just changed width, so the page is refitted to it.
            GdViewerRegex.SetZoomWidthViewer()
        End If
    End Sub
    Private Sub txtRegexField1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField1.TextChanged
        ' Field patterns are stored as typed; ShowExtractedText and LoadRegexLibrary read them
        ' from ButtonProps.
        ButtonProps.RegexField1 = txtRegexField1.Text
    End Sub
    Private Sub txtRegexField2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField2.TextChanged
        ButtonProps.RegexField2 = txtRegexField2.Text
    End Sub
    Private Sub txtRegexField3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField3.TextChanged
        ButtonProps.RegexField3 = txtRegexField3.Text
    End Sub
    Private Sub txtRegexField4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField4.TextChanged
        ButtonProps.RegexField4 = txtRegexField4.Text
    End Sub
    Private Sub txtRegexField5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField5.TextChanged
        ButtonProps.RegexField5 = txtRegexField5.Text
    End Sub
    
    Private Sub txtRegexField1Remove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField1Remove.TextChanged
        ' Remove patterns feed the green highlighting in ShowExtractedText.
        ButtonProps.RegexField1Remove = txtRegexField1Remove.Text
    End Sub
    Private Sub txtRegexField2Remove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField2Remove.TextChanged
        ButtonProps.RegexField2Remove = txtRegexField2Remove.Text
    End Sub
    Private Sub txtRegexField3Remove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField3Remove.TextChanged
        ButtonProps.RegexField3Remove = txtRegexField3Remove.Text
    End Sub
    Private Sub txtRegexField4Remove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField4Remove.TextChanged
        ButtonProps.RegexField4Remove = txtRegexField4Remove.Text
    End Sub
    Private Sub txtRegexField5Remove_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexField5Remove.TextChanged
        ButtonProps.RegexField5Remove = txtRegexField5Remove.Text
    End Sub


    Private Sub chkRegexField1RemSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexField1RemSp.CheckedChanged
        ' Each field's remove-spaces check box is copied into its own ButtonProps flag as soon as
        ' it changes.
        ButtonProps.RegexField1RemSp = chkRegexField1RemSp.Checked
    End Sub
    Private Sub chkRegexField2RemSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexField2RemSp.CheckedChanged
        ButtonProps.RegexField2RemSp = chkRegexField2RemSp.Checked
    End Sub
    Private Sub chkRegexField3RemSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexField3RemSp.CheckedChanged
        ButtonProps.RegexField3RemSp = chkRegexField3RemSp.Checked
    End Sub
    Private Sub chkRegexField4RemSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexField4RemSP.CheckedChanged
        ButtonProps.RegexField4RemSp = chkRegexField4RemSP.Checked
    End Sub
    Private Sub chkRegexField5RemSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegexField5RemSp.CheckedChanged
        ButtonProps.RegexField5RemSp = chkRegexField5RemSp.Checked
    End Sub
    Private Sub txtField1Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtField1Title.TextChanged
        ' Tab pages 0 to 4 belong to fields 1 to 5. Each title is shown on its tab as it is typed
        ' and stored as the field's title, which LoadRegexLibrary uses as the node name.
        TabFields.TabPages(0).Text = txtField1Title.Text
        ButtonProps.RegexField1Title = txtField1Title.Text
    End Sub
    Private Sub txtField2Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtField2Title.TextChanged
        TabFields.TabPages(1).Text = txtField2Title.Text
        ButtonProps.RegexField2Title = txtField2Title.Text
    End Sub
    Private Sub txtField3Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtField3Title.TextChanged
        TabFields.TabPages(2).Text = txtField3Title.Text
        ButtonProps.RegexField3Title = txtField3Title.Text
    End Sub
    Private Sub txtField4Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtField4Title.TextChanged
        TabFields.TabPages(3).Text = txtField4Title.Text
        ButtonProps.RegexField4Title = txtField4Title.Text
    End Sub
    Private Sub txtField5Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtField5Title.TextChanged
        TabFields.TabPages(4).Text = txtField5Title.Text
        ButtonProps.RegexField5Title = txtField5Title.Text
    End Sub

    ''' <summary>
    ''' Rebuilds LibTree from the current rules and from the file at RegexFILE_NAME. Current rules
    ''' come first, with image 2 and selected image 3, followed by one node per library line with
    ''' image 1; each node's Tag holds its pattern. When the file is missing, only a message is
    ''' shown and the tree keeps its old nodes, so the current rules are not listed either.
    ''' </summary>
    Private Sub LoadRegexLibrary()
        Dim textFromFile As String = ""
        If System.IO.File.Exists(RegexFILE_NAME) = True Then
            Dim objReader As New System.IO.StreamReader(RegexFILE_NAME)
            Me.LibTree.Nodes.Clear()
            Dim k As Integer = 0

            ' An empty splitting rule adds no node.
            If ButtonProps.RegexSplitRule <> "" Then
                'add in the splitting rule
                Dim strName As String = "Splitting Rule"
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexSplitRule
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If
            ' A field is listed only when its pattern is more than four characters longer than its
            ' title. With the title Date, which has four characters, the pattern needs at least
            ' nine.
            If ButtonProps.RegexField1.Length > (ButtonProps.RegexField1Title.Length + 4) Then
                Dim strName As String = ButtonProps.RegexField1Title
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexField1
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If
            If ButtonProps.RegexField2.Length > (ButtonProps.RegexField2Title.Length + 4) Then
                Dim strName As String = ButtonProps.RegexField2Title
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexField2
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If
            If ButtonProps.RegexField3.Length > (ButtonProps.RegexField3Title.Length + 4) Then
                Dim strName As String = ButtonProps.RegexField3Title
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexField3
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If
            If ButtonProps.RegexField4.Length > (ButtonProps.RegexField4Title.Length + 4) Then
                Dim strName As String = ButtonProps.RegexField4Title
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexField4
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If
            If ButtonProps.RegexField5.Length > (ButtonProps.RegexField5Title.Length + 4) Then
                Dim strName As String = ButtonProps.RegexField5Title
                Dim sn As New TreeNode(strName)
                sn.Text = strName
                sn.Tag = ButtonProps.RegexField5
                sn.ImageIndex = 2
                sn.SelectedImageIndex = 3
                LibTree.Nodes.Add(sn)
            End If

            ' Reads to the end of the file, where Peek returns -1.
            Do While objReader.Peek() <> -1
                textFromFile = objReader.ReadLine()
                ' Each line is split at its first bar into name and value, and the value keeps any
                ' further bars. Lines without a bar are skipped. Example: "Date|\d+|x" gives the
                ' name "Date" and the tag "\d+|x".
                Dim breakPosition As Integer = InStr(textFromFile, "|")
                If breakPosition > 0 Then
                    Dim strName As String = Strings.Left(textFromFile, (breakPosition - 1))
                    Dim sValue As String = Strings.Right(textFromFile, (textFromFile.Length - breakPosition))

                    Dim sn As New TreeNode(strName)
                    sn.Text = strName
                    sn.Tag = sValue
                    sn.ImageIndex = 1
                    LibTree.Nodes.Add(sn)
                End If
            Loop
            ' TextBox1 ends up with the last line read, whether or not it held a bar, and stays
            ' empty for an empty file.
            TextBox1.Text = textFromFile
            objReader.Close()
        Else
            MsgBox("File Does Not Exist")
        End If
    End Sub
    ''' <summary>
    ''' Colors RichTextBox1's text. Matches of the field patterns turn red first, then matches of
    ''' the remove patterns turn green, so green wins wherever both match. The coloring works
    ''' through the selection, which is cleared first.
    ''' </summary>
    Private Sub ShowExtractedText(Optional ByVal iPageNum As Integer = 1)
        expTextPanel.Visible = True
        Dim fieldExpression As String = ""
        Dim mymatch As System.Text.RegularExpressions.Match
        Dim myRegExOptions As System.Text.RegularExpressions.RegexOptions
        RichTextBox1.DeselectAll()


        ' Only field patterns ending in ")" join, as alternatives of one expression: fields 1 and
        ' 3 holding (\d+) and (abc) give (\d+)|(abc).
        If ButtonProps.RegexField1 <> "" And (ButtonProps.RegexField1.EndsWith(")") = True) Then
            fieldExpression = ButtonProps.RegexField1
        End If
        If ButtonProps.RegexField2 <> "" And (ButtonProps.RegexField2.EndsWith(")") = True) Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField2
        End If
        If ButtonProps.RegexField3 <> "" And (ButtonProps.RegexField3.EndsWith(")") = True) Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField3
        End If
        If ButtonProps.RegexField4 <> "" And (ButtonProps.RegexField4.EndsWith(")") = True) Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField4
        End If
        If ButtonProps.RegexField5 <> "" And (ButtonProps.RegexField5.EndsWith(")") = True) Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField5
        End If
        ' When field 1 is skipped the expression starts with a bar, which is cut off. If no field
        ' qualifies, the expression is empty and matches only zero-length spans, so no text
        ' changes color.
        If fieldExpression.StartsWith("|") Then fieldExpression = fieldExpression.Substring(1)

        ' Both expressions use the options from SetRegexOptions.
        myRegExOptions = SetRegexOptions()
        Dim myRegEx As New System.Text.RegularExpressions.Regex(fieldExpression, myRegExOptions)
        For Each mymatch In myRegEx.Matches(RichTextBox1.Text)
            RichTextBox1.Select(mymatch.Index, mymatch.Length)
            RichTextBox1.SelectionColor = Color.Red
        Next
        fieldExpression = ""
        ' Remove patterns are joined in the same way, but they need not end in ")".
        If ButtonProps.RegexField1Remove <> "" Then
            fieldExpression = ButtonProps.RegexField1Remove
        End If
        If ButtonProps.RegexField2Remove <> "" Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField2Remove
        End If
        If ButtonProps.RegexField3Remove <> "" Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField3Remove
        End If
        If ButtonProps.RegexField4Remove <> "" Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField4Remove
        End If
        If ButtonProps.RegexField5Remove <> "" Then
            fieldExpression = fieldExpression & "|" & ButtonProps.RegexField5Remove
        End If
        If fieldExpression.StartsWith("|") Then fieldExpression = fieldExpression.Substring(1)
        myRegEx = New System.Text.RegularExpressions.Regex(fieldExpression, myRegExOptions)
        For Each mymatch In myRegEx.Matches(RichTextBox1.Text)
            RichTextBox1.Select(mymatch.Index, mymatch.Length)
            RichTextBox1.SelectionColor = Color.Green
        Next
        RichTextBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Buttons 4 to 8 do for the cleanup viewer what the zoom, pan and rotate buttons above do for
    ''' the regex viewer.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        GdViewerCleanup.SetZoomFitViewer()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        GdViewerCleanup.SetZoomWidthViewer()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GdViewerCleanup.MouseMode = GdPicture11.ViewerMouseMode.MouseModeZoom
        GdViewerCleanup.Cursor = System.Windows.Forms.Cursors.Cross
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        GdViewerCleanup.MouseMode = GdPicture11.ViewerMouseMode.MouseModePan
        GdViewerCleanup.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GdViewerCleanup.Rotate(RotateFlipType.Rotate90FlipNone)
    End Sub
    ''' <summary>
    ''' Flags the blank pages of the file chosen in OpenFileDialog1 and marks them in the cleanup
    ''' thumbnails. Pages are measured only while no test file is loaded; otherwise the isBlank
    ''' flags already in myPages are shown as they stand. A PDF is read page by page through a PDF
    ''' object, and any other file as a multi-page image whose pages are selected in turn.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowBlanks.Click
        Dim ThumbImageid As Integer
        If blnTestFileLoaded = False Then
            Dim oDoc As New GdPicture11.GdPicturePDF

            PBarPage.Maximum = GdViewerCleanup.PageCount
            lblPage.Text = "Evaluating pages for blankness"
            ' The extension decides the path and is compared in lower case, so .PDF also counts.
            If System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
                oDoc.LoadFromFile(OpenFileDialog1.FileName, True)
            Else
                m_CurrentImage = CreateGdPictureImageFromFile(OpenFileDialog1.FileName)
            End If

            For index = 1 To GdViewerCleanup.PageCount()
                PBarPage.Value = index
                ' DoEvents lets the progress bar repaint between pages.
                Application.DoEvents()
                If System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
                    oDoc.SelectPage(index)
                    ' With PDFExtract an image is extracted from the page; otherwise the page is
                    ' rendered at PDFResolution.
                    If ButtonProps.PDFExtract = True Then
                        ThumbImageid = oDoc.ExtractPageImage(1)
                    Else
                        ThumbImageid = oDoc.RenderPageToGdPictureImage(ButtonProps.PDFResolution, True)
                    End If
                    ' IsBlank gets BlankPageSize as a Single threshold, and its result overwrites
                    ' the page's flag either way.
                    If IsBlank(ThumbImageid, CSng(ButtonProps.BlankPageSize)) = True Then
                        myPages(index).isBlank = True
                    Else
                        myPages(index).isBlank = False
                    End If
                Else
                    TiffSelectPage(m_CurrentImage, index)
                    If IsBlank(m_CurrentImage, CSng(ButtonProps.BlankPageSize)) = True Then
                        myPages(index).isBlank = True
                    Else
                        myPages(index).isBlank = False
                    End If
                End If
                ' Each page's image is released once it has been tested.
                ReleaseGdPictureImage(ThumbImageid)
            Next
        End If

        ThumbCleanup.SelectedThumbnailBackColor = Color.DarkSalmon
        ThumbCleanup.MultiSelect = True
        ' Blank pages are checked, selected and titled "Blank" followed by the page number with no
        ' space; all others are titled "Page n".
        For cnt As Integer = 1 To GdViewerCleanup.PageCount
            If myPages(cnt).isBlank = True Then
                ThumbCleanup.SetItemCheckState((cnt - 1), True)
                ThumbCleanup.SetItemSelectState((cnt - 1), True)
                ThumbCleanup.SetItemText((cnt - 1), "Blank" & cnt.ToString)
            Else
                ThumbCleanup.SetItemCheckState((cnt - 1), False)
                ThumbCleanup.SetItemSelectState((cnt - 1), False)
                ThumbCleanup.SetItemText((cnt - 1), "Page " & cnt.ToString)
            End If
        Next


    End Sub
    ''' <summary>
    ''' Applies the overlay panel's layout rule to the cleanup container: it must be wider than 300,
    ''' 240 pixels are kept when expanded and 25 when collapsed, and the page is then refitted to
    ''' the width.
    ''' </summary>
    Private Sub ExpandablePanel2_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel2.ExpandedChanged
        If Me.SplitContainer2.Width > 300 Then

            If ExpandablePanel2.Expanded = True Then
                Me.SplitContainer2.SplitterDistance = Me.SplitContainer2.Width - 240
            Else
                Me.SplitContainer2.SplitterDistance = Me.SplitContainer2.Width - 25
            End If
            GdViewerCleanup.SetZoomWidthViewer()
        End If
    End Sub
    Private Sub chkOCRThickenCharacters_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRThickenCharacters.CheckedChanged
        ' The OCR check boxes are copied into ButtonProps as soon as they change.
        ButtonProps.OCRThickenCharacters = chkOCRThickenCharacters.Checked
    End Sub
    Private Sub chkOCRRemoveGridLines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRRemoveGridLines.CheckedChanged
        ButtonProps.OCRRemoveGridLines = chkOCRRemoveGridLines.Checked
    End Sub
    Private Sub chkOCRisOthers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRisOthers.CheckedChanged
        ButtonProps.OCRisOthers = chkOCRisOthers.Checked
    End Sub
    Private Sub rbOCRFast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOCRFast.CheckedChanged
        ' Both radio handlers ignore Checked and write a fixed value whenever their button's state
        ' changes, whether it became checked or unchecked.
        ButtonProps.OCRFast = True
    End Sub
    Private Sub rbOCRAccurate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOCRAccurate.CheckedChanged
        ButtonProps.OCRFast = False
    End Sub
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Tab index 3 holds the library. It is rebuilt every time it is shown so it reflects the
        ' current rules, and the test box gets a copy of RichTextBox1's text.
        If TabControl2.SelectedIndex = 3 Then
            Call LoadRegexLibrary()
            RichTextBox2.Text = RichTextBox1.Text
        End If
    End Sub
    ''' <summary>
    ''' Measures the white and black pixel counts of each page once and stores them in myPages. It
    ''' then sets blnTestFileLoaded so later calls reuse those counts, and marks the regex
    ''' thumbnails whose white-to-black ratio is below BlankPageSize. PDF pages are always rendered
    ''' at 200 for the count.
    ''' </summary>
    Private Sub btnRegexShowBlankPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blnTestFileLoaded = False Then
            Dim oDoc As New GdPicture11.GdPicturePDF
            Dim oImage As Integer
            Dim percentWhite As Double
            Dim percentBlack As Double
            Dim totPixels As Double
            PBarPage.Maximum = GdViewerRegex.PageCount
            Application.DoEvents()
            lblPage.Text = "Evaluating pages for blankness"
            If System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
                oDoc.LoadFromFile(OpenFileDialog1.FileName, True)
            Else
                m_CurrentImage = CreateGdPictureImageFromFile(OpenFileDialog1.FileName)
            End If
            For index = 1 To GdViewerRegex.PageCount()
                PBarPage.Value = index


                If System.IO.Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
                    oDoc.SelectPage(index)
                    oImage = oDoc.RenderPageToGdPictureImage(200, True)
                    percentWhite = CountColor(oImage, Color.White)
                    percentBlack = CountColor(oImage, Color.Black)
                Else
                    TiffSelectPage(m_CurrentImage, index)
                    percentWhite = CountColor(m_CurrentImage, Color.White)
                    percentBlack = CountColor(m_CurrentImage, Color.Black)
                End If
                myPages(index).WhitePixels = percentWhite
                myPages(index).BlackPixels = percentBlack
                ReleaseGdPictureImage(oImage)
            Next
            blnTestFileLoaded = True
        End If
        ThumbCleanup.SelectedThumbnailBackColor = Color.DarkSalmon
        ThumbCleanup.MultiSelect = True
        For cnt As Integer = 0 To GdViewerRegex.PageCount - 1
            ' Example: counts of 95 and 5 give 19, which is marked blank when BlankPageSize is
            ' above 19. A page with no black pixels gives Infinity, or NaN when both counts are
            ' zero; neither is below the threshold, so such a page is never marked blank.
            Dim c As Double = (myPages(cnt + 1).WhitePixels / myPages(cnt + 1).BlackPixels)
            If c < ButtonProps.BlankPageSize Then
                thumbRegex.SetItemCheckState(cnt, True)
                thumbRegex.SetItemSelectState(cnt, True)
                thumbRegex.SetItemText(cnt, "Blank")
            Else
                thumbRegex.SetItemCheckState(cnt, False)
                thumbRegex.SetItemSelectState(cnt, False)
                thumbRegex.SetItemText(cnt, ("Page " & (cnt + 1).ToString))
            End If
        Next
    End Sub

    ''' <summary>
    ''' When open, the text panel matches the regex viewer's width; when closed it shrinks to a 25
    ''' pixel strip. The click handler below applies the same rule.
    ''' </summary>
    Private Sub expTextPanel_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles expTextPanel.ExpandedChanged
        If expTextPanel.Expanded = True Then
            expTextPanel.Width = GdViewerRegex.Width
        Else
            expTextPanel.Width = 25
        End If
    End Sub
    Private Sub expTextPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expTextPanel.Click
        If expTextPanel.Expanded = True Then
            expTextPanel.Width = GdViewerRegex.Width
        Else
            expTextPanel.Width = 25
        End If
    End Sub

    ''' <summary>
    ''' Runs txtLibValue's pattern over a fresh copy of RichTextBox1's text and lists every match in
    ''' TreeView1.
    ''' </summary>
    Private Sub btnRunScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunScript.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The old list is cleared and the text copied again, so each run starts from the
            ' current source text.
            TreeView1.Nodes.Clear()
            RichTextBox2.SelectionColor = Color.Black
            RichTextBox2.SelectionBackColor = Color.White
            RichTextBox2.Text = RichTextBox1.Text
            Dim aRegexMatches As System.Text.RegularExpressions.MatchCollection
            Dim myRegExOptions As System.Text.RegularExpressions.RegexOptions
            myRegExOptions = SetRegexOptions()
            ' An invalid pattern throws here; the catch restores the cursor and shows the error's
            ' description.
            aRegexMatches = System.Text.RegularExpressions.Regex.Matches(RichTextBox2.Text, txtLibValue.Text, myRegExOptions)
            For Each MyMatch As System.Text.RegularExpressions.Match In aRegexMatches
                ' A Match's own Captures collection holds a single capture, the whole match. Each
                ' match therefore adds one node keyed and titled by its text, and repeated values
                ' add repeated nodes.
                For Each group As System.Text.RegularExpressions.Capture In MyMatch.Captures
                    Me.TreeView1.Nodes.Add(group.Value, group.Value, 0)
                Next
            Next
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Error with Test Regex " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Selecting a library node fills txtLibValue, which btnRunScript_Click then uses as its
    ''' pattern.
    ''' </summary>
    Private Sub LibTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles LibTree.AfterSelect
        ' The tag holds the pattern.
        txtLibValue.Text = CStr(LibTree.SelectedNode.Tag)
    End Sub

End Class
