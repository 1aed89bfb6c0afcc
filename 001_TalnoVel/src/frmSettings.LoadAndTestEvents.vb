' Settings-form event handlers that copy each control's value straight into the shared ButtonProps
' settings or the dfBarcode reader options as the user edits it, plus a regex and barcode test
' area. The test flow starts in btnLoadRegexTest_Click, which picks a PDF or TIFF, clears the
' per-page data in myPages, runs text and barcode extraction and shows the result in
' GdViewerRegex. Clicking a thumbnail then shows that page's OCR text, regex fields and barcodes,
' drawing barcode boxes onto m_CurrentImage. Button3_Click marks pages as header, empty or normal.
' OpenFileDialog1.FileName, m_CurrentImage and the 1-based myPages array are shared by these
' handlers, so loading must happen before the execute, click and rotate handlers have data.
Imports System.IO

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved settings go into the controls first, and then any document left open in the
        ' cleanup viewer is closed.
        LoadInterface()
        GdViewerCleanup.CloseDocument()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The dialog result is not checked, so Cancel copies back whatever SelectedPath already
        ' held, which is the previously chosen folder or empty.
        FolderBrowserDialog1.ShowDialog()
        txtSourceFolder.Text = FolderBrowserDialog1.SelectedPath
        ButtonProps.SourceFolder = txtSourceFolder.Text
    End Sub

    Private Sub btnBrowseDest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDest.Click
        ' Uses the same dialog as the source browse, so SelectedPath starts from the last folder
        ' picked for either field.
        FolderBrowserDialog1.ShowDialog()
        txtDestFolder.Text = FolderBrowserDialog1.SelectedPath
        ButtonProps.DestinationPath = txtDestFolder.Text

    End Sub

    Private Sub txtPagesPer_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPagesPer.TextChanged
        ' Any runtime error, such as from the string-to-PagesPer assignment, jumps to L0 and is
        ' silently dropped.
        On Error GoTo L0
        ' Blank text leaves PagesPer unchanged; this exit also ends the second TextChanged event
        ' raised when the code below clears the box.
        If Trim(txtPagesPer.Text) = "" Then Exit Sub

        If Not IsNumeric((txtPagesPer.Text)) Then
            txtPagesPer.Text = ""
            MsgBox("Warning, please enter a numeric value", vbExclamation)
        Else

            ' Only up to four characters are accepted: "9999" is stored, while "12345" is cleared
            ' without a warning.
            If Len(txtPagesPer.Text) < 5 Then
                ButtonProps.PagesPer = txtPagesPer.Text
            Else
                txtPagesPer.Text = ""

            End If
        End If
        Exit Sub

L0:

    End Sub

    Private Sub BC128_CheckedChanged_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles BC128.CheckedChanged

        ' The barcode type is a flag set, so Code128 is added or removed without touching the
        ' other types already chosen.
        If BC128.Checked = True Then
            dfBarcode.Type = dfBarcode.Type Or BarcodeType.Code128
        Else
            ' Xor takes the Code128 bit out here because the checked branch has set it; the other
            ' bits pass through unchanged.
            dfBarcode.Type = dfBarcode.Type Xor BarcodeType.Code128
        End If

    End Sub

    Private Sub chk39NoStartStop_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk39NoStartStop.CheckedChanged
        dfBarcode.Code39ExpectStartStop = chk39NoStartStop.Checked
    End Sub

    Private Sub optTB_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTB.CheckedChanged
        ' CheckedChanged fires on both the button being cleared and the one being chosen; acting
        ' only when Checked is True means the search order comes from the new choice.
        If optTB.Checked = True Then
            dfBarcode.SearchOrder = SearchOrderEnum.TopBottom
        End If

    End Sub

    Private Sub optLR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLR.CheckedChanged
        If optLR.Checked = True Then
            dfBarcode.SearchOrder = SearchOrderEnum.LeftRight
        End If

    End Sub

    Private Sub optRL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRL.CheckedChanged
        If optRL.Checked = True Then
            dfBarcode.SearchOrder = SearchOrderEnum.RightLeft
        End If

    End Sub

    Private Sub optRotation90_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRotation90.CheckedChanged
        ' Only the 90-degree option sets Rotation here, and nothing in this file resets it when
        ' the option is cleared.
        If optRotation90.Checked = True Then
            ButtonProps.Rotation = 90
        End If

    End Sub

    Private Sub txtUserPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserPassword.TextChanged
        ButtonProps.PDFUserPassword = txtUserPassword.Text

    End Sub

    Private Sub txtConfirmPDFPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfirmUserPassword.TextChanged
        ' The confirmation is compared with the same number of leading characters of the password,
        ' so it stays white while it is still a prefix. For example, with password "secret",
        ' typing "sec" stays white and "sex" turns red.
        Dim mylen As Integer = txtConfirmUserPassword.Text.Length

        If txtConfirmUserPassword.Text <> Strings.Left(txtUserPassword.Text, mylen) Then
            txtConfirmUserPassword.BackColor = Color.Red
        Else
            txtConfirmUserPassword.BackColor = Color.White
        End If

    End Sub

    Private Sub chkSplitOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitOnCommon.CheckedChanged

        ButtonProps.SplitOnCommon = chkSplitOnCommon.Checked

    End Sub

    Private Sub chkPDFISMono_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPDFISMono.CheckedChanged
        ButtonProps.PDFSaveIsMono = chkPDFISMono.Checked
    End Sub


    Private Sub chkAutoRotate_CheckedChanged_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRAutoRotate.CheckedChanged
        ButtonProps.AutoRotate = chkOCRAutoRotate.Checked
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        dfLoadResults(GdViewerCleanup.CurrentPage)
    End Sub

    Private Sub chkDisallowModify_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisallowModify.CheckedChanged
        ' Copies the checkbox state directly, so PDFDisallowModify always equals Checked after
        ' this runs.
        If chkDisallowModify.Checked = True Then
            ButtonProps.PDFDisallowModify = True
        Else
            ButtonProps.PDFDisallowModify = False
        End If

    End Sub

    Private Sub BarcodeMinLength_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BarcodeMinLength.ValueChanged
        dfBarcode.MinLength = BarcodeMinLength.Value
    End Sub

    Private Sub chkDitherOutput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDitherOutput.CheckedChanged
        If chkDitherOutput.Checked = True Then
            ButtonProps.DitherOutput = True
        Else
            ButtonProps.DitherOutput = False
        End If
    End Sub

    Private Sub chkRemoveLines_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemoveLines.CheckedChanged
        If chkRemoveLines.Checked = True Then
            ButtonProps.RemoveLines = True
        Else
            ButtonProps.RemoveLines = False
        End If
    End Sub

    Private Sub chkAutoInvert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoInvert.CheckedChanged
        If chkAutoInvert.Checked = True Then
            ButtonProps.AutoInvert = True
        Else
            ButtonProps.AutoInvert = False
        End If
    End Sub

    Private Sub chkRemoveBlankPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemoveBlankPages.CheckedChanged
        ButtonProps.RemoveBlankPages = chkRemoveBlankPages.Checked
        lblBlank.Visible = chkRemoveBlankPages.Checked
        ' The blank-page ratio label and input are only shown while blank-page removal is on;
        ' their value stays in ButtonProps while they are hidden.
        intBPRatio.Visible = chkRemoveBlankPages.Checked
    End Sub
    Private Sub intInputBPRatio_ValueChanged(sender As System.Object, e As System.EventArgs) Handles intBPRatio.ValueChanged
        ' NumericUpDown.Value is a Decimal and is converted to Double for BlankPageSize.
        ButtonProps.BlankPageSize = Convert.ToDouble(intBPRatio.Value)
    End Sub
    Private Sub chkSplitatRegularExpressions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Turning off the barcode and page-count split boxes leaves regex as the only split
        ' option. SplitMode is set to RegexSplit whether the box was checked or cleared.
        chkSplitatBarcodes.Checked = False
        chkSplitnPages.Checked = False
        ButtonProps.SplitMode = SplitModes.RegexSplit

        grpRegexOptions.Visible = chkSplitatRegex.Checked
    End Sub

    Private Sub rbOCRUseGoogle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOCRUseGoogle.CheckedChanged
        ' Both OCR radio handlers read only rbOCRUseLanmeRix, so whichever event fires, the stored
        ' mode is the same.
        If rbOCRUseLanmeRix.Checked = True Then
            ButtonProps.OCRMode = "lanmerix"
        Else
            ButtonProps.OCRMode = "tesseract"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Google handler, so whichever radio event fires, the stored mode depends only on
    ''' rbOCRUseLanmeRix.
    ''' </summary>
    Private Sub rbOCRUseTransym_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOCRUseLanmeRix.CheckedChanged
        If rbOCRUseLanmeRix.Checked = True Then
            ButtonProps.OCRMode = "lanmerix"
        Else
            ButtonProps.OCRMode = "tesseract"
        End If
    End Sub

    Private Sub chkOCRRemoveSpaces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRRemoveSpaces.CheckedChanged
        If chkOCRRemoveSpaces.Checked = True Then
            ButtonProps.OCRRemoveSpaces = True
        Else
            ButtonProps.OCRRemoveSpaces = False
        End If
    End Sub

    Private Sub chkOCRDespeckle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRDespeckle.CheckedChanged
        If chkOCRDespeckle.Checked = True Then
            ButtonProps.OCRDespeckle = True
        Else
            ButtonProps.OCRDespeckle = False
        End If
    End Sub

    Private Sub chkOCRisUpper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRisUpper.CheckedChanged
        If chkOCRisUpper.Checked = True Then
            ButtonProps.OCRisUpper = True
        Else
            ButtonProps.OCRisUpper = False
        End If

    End Sub

    Private Sub chkOCRisLower_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRisLower.CheckedChanged
        If chkOCRisLower.Checked = True Then
            ButtonProps.OCRisLower = True
        Else
            ButtonProps.OCRisLower = False
        End If

    End Sub

    Private Sub chkOCRisNumeric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOCRisNumeric.CheckedChanged
        If chkOCRisNumeric.Checked = True Then
            ButtonProps.OCRisNumeric = True
        Else
            ButtonProps.OCRisNumeric = False
        End If

    End Sub

    Private Sub txtOCRSpecialCharacters_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOCRSpecialCharacters.TextChanged

        ButtonProps.OCRSpecialChars = txtOCRSpecialCharacters.Text

    End Sub

    Private Sub txtRegexsplitting_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegexSplitting.TextChanged
        ' The rule is stored before the parenthesis check, so an unbalanced pattern is still
        ' saved; the check only changes colours and the status label.
        ButtonProps.RegexSplitRule = txtRegexSplitting.Text

        ' sender is an Object here, so Text and ForeColor are reached by late binding on the text
        ' box that raised the event.
        If MatchingParens(sender.Text) = False Then
            sender.ForeColor = Color.Red
            lblPage.Text = "Mismatching Parantheses"
            lblPage.ForeColor = Color.Red
        Else
            sender.ForeColor = Color.Green
            lblPage.Text = "Good"
            lblPage.ForeColor = Color.Green
        End If
    End Sub

    Private Sub chkSaveHeaderPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ButtonProps.SaveHeaderPages = chkSaveHeaderPages.Checked

    End Sub
    Private Sub intInputHeaderPages_ValueChanged(sender As Object, e As EventArgs) Handles intInputHeaderPages.ValueChanged
        ' HeaderSize is read by Button3_Click, together with SaveHeaderPages, to label the first
        ' pages as headers.
        ButtonProps.HeaderSize = intInputHeaderPages.Value
    End Sub

    Private Sub btnLoadRegexTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadRegexTest.Click
        Try

            Dim resp As MsgBoxResult
            Dim myFileName As String = ""
            OpenFileDialog1.Filter = "Images Files (PDF,tif)|*.tif; *.pdf"
            ' ShowDialog returns a DialogResult; comparing it with MsgBoxResult.Ok works because
            ' both enums give OK the value 1.
            resp = OpenFileDialog1.ShowDialog()
            groupThreshold.Visible = False

            If resp = MsgBoxResult.Ok Then
                Cursor = Cursors.WaitCursor

                locFileName = OpenFileDialog1.FileName
                ' Clears the thumbnails, the viewer, the imaging engine and every page's regex,
                ' barcode and OCR results, so nothing from the previous file shows against the new
                ' one.
                thumbRegex.ClearAllItems()
                GdViewerRegex.CloseDocument()
                GDImaging.ClearGdPicture()
                For i As Integer = 0 To UBound(myPages)
                    myPages(i).RegexFields = ""
                    myPages(i).Barcodes = ""
                    myPages(i).OCRText = ""
                Next i

                btnExecute.Enabled = True
                SetUIObjects(PBarPage, lblPage)
                txtPageSelected.Text = ""

                ' A PDF has its embedded text read first and is then rendered to a TIFF. The TIFF
                ' path from that point on is the file used for barcodes and display.
                If Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then

                    myFileName = OpenFileDialog1.FileName
                    ExtractPagetext(myFileName, PBarPage, lblPage, False)

                    myFileName = GDConvertPDF2TIF(OpenFileDialog1.FileName, False, PBarPage, lblPage)
                    ' An empty return from the conversion means rendering failed, and the handler
                    ' stops before touching m_CurrentImage.
                    If myFileName = "" Then MsgBox("Could not render, please load again") : Exit Sub
                    ' Barcodes are only read when the split mode uses them, which keeps loads
                    ' faster in the other modes.
                    If ButtonProps.SplitMode = SplitModes.Barcodes Then
                        ExtractBarcodestrings(myFileName, frmMain.pbarPage, lblPage)

                    End If

                    m_CurrentImage = GDOpenFile(myFileName, 1)

                    ' An image id of 0 means the open failed, so the handler stops instead of
                    ' displaying it.
                    If m_CurrentImage = 0 Then
                        MsgBox("Could not open the file")

                        Exit Sub
                    End If
                    ' Fills the progress bar to show the PDF load has finished.
                    PBarPage.Value = PBarPage.Maximum
                Else
                    ' TIFF input needs no rendering; barcodes are read before page text here, the
                    ' reverse of the PDF branch.
                    myFileName = OpenFileDialog1.FileName
                    m_CurrentImage = GDOpenFile(myFileName, 1)
                    If ButtonProps.SplitMode = SplitModes.Barcodes Then ExtractBarcodestrings(myFileName, frmMain.pbarPage, lblPage)
                    ExtractPagetext(myFileName, PBarPage, lblPage, False)
                    m_CurrentImage = GDOpenFile(myFileName, 1)
                End If


            End If

            ' These display steps run even when the dialog was cancelled, showing whatever
            ' m_CurrentImage already held.
            expTextPanel.Expanded = False
            OverlayPanel.Expanded = True
            GdViewerRegex.DisplayFromGdPictureImage(m_CurrentImage)
            thumbRegex.LoadFromGdViewer(GdViewerRegex)
            ' Calling the click handler for thumbnail 0 fills the text and field panels for page 1
            ' without needing a user click.
            thumbRegex_ItemClicked(0, GdPicture11.MouseButton.mbLeft)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Err.Description gives the VB error text for the caught exception.
            WriteLog("Exception in Load Regex Test" & Err.Description)
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRegexExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' PDFs are split and then have fields extracted, in that order; other files go through
        ' RunRegex alone.
        If Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
            SplitPDFatRegex(OpenFileDialog1.FileName, PBarPage, lblPage)
            ExtractFields(OpenFileDialog1.FileName, PBarPage, lblPage)
            PBarPage.Value = 1
        Else
            Call RunRegex(OpenFileDialog1.FileName, PBarPage, lblPage)
        End If
    End Sub

    Private Sub thumbRegex_ItemClicked(ByVal Idx As Integer, ByVal Button As GdPicture11.MouseButton) Handles thumbRegex.ItemClicked
        txtPageSelected.Text = ""
        Try
            RichTextBox1.SelectionColor = Color.Black
            RichTextBox1.ForeColor = Color.Black
            ' Thumbnail indexes start at 0 while myPages is indexed by page number from 1, hence
            ' Idx + 1 throughout.
            Dim ocrtext As String = myPages(Idx + 1).OCRText
            RichTextBox1.Text = ocrtext
            ' Selecting all text before setting SelectionColor turns the whole loaded text black,
            ' clearing colours left over from an earlier page.
            RichTextBox1.SelectAll()
            RichTextBox1.SelectionColor = Color.Black
            RichTextBox1.ForeColor = Color.Black
            ShowExtractedText(Idx + 1)

            Dim info As String = myPages(Idx + 1).RegexFields
            Dim text As String = ""
            If myPages(Idx + 1).SplitText <> "" Then text = "Splitting with: " & myPages(Idx + 1).SplitText & vbCrLf

            ' RegexFields holds up to five values separated by "|". Each non-empty value is shown
            ' under its configured title. For example, "A1||C3" lists field 1 as A1 and field 3 as
            ' C3, and skips field 2.
            Dim infos = info.Split("|")

            If infos(0) <> "" Then text = text & "Fields:" & vbCrLf & "  " & ButtonProps.RegexField1Title & ":" & infos(0)
            If UBound(infos) >= 1 Then
                If infos(1) <> "" Then text = text & vbCrLf & "  " & ButtonProps.RegexField2Title & ":" & infos(1)
                If UBound(infos) >= 2 Then
                    If infos(2) <> "" Then text = text & vbCrLf & "  " & ButtonProps.RegexField3Title & ":" & infos(2)
                    If UBound(infos) >= 3 Then
                        If infos(3) <> "" Then text = text & vbCrLf & "  " & ButtonProps.RegexField4Title & ":" & infos(3)
                        If UBound(infos) >= 4 Then
                            If infos(4) <> "" Then text = text & vbCrLf & "  " & ButtonProps.RegexField5Title & ":" & infos(4)
                        End If
                    End If
                End If
            End If

            txtPageSelected.Text &= text
            If ButtonProps.SplitMode = SplitModes.Barcodes Then


                ' Clears viewer regions. Rectangles drawn by DrawGDRect go into the image pixels
                ' themselves, so they stay in m_CurrentImage.
                GdViewerRegex.RemoveAllRegions()

                ' Barcodes and BarcodePositions are parallel "|" lists, so the nth value is drawn
                ' with the nth set of coordinates.
                Dim barcodes() As String = myPages(Idx + 1).Barcodes.Split("|")
                GdViewerRegex.DisplayPage(Idx + 1)
                Dim barcodescord() As String = myPages(Idx + 1).BarcodePositions.Split("|")

                ' The first barcode is handled here without a leading line break. The rest go
                ' through DrawBarcode, which numbers them from (2).
                If barcodes(0) <> "" Then
                    text = "  (1)" & barcodes(0)

                    Call DrawGDRect(barcodescord(0), barcodes(0))

                End If
                For i As Integer = 1 To UBound(barcodes)
                    text += DrawBarcode(i, barcodescord, barcodes)
                Next

                txtPageSelected.Text &= vbCrLf & "Mined Data:" & vbCrLf & text
                ' A page with a BlackPixels count of 0 is raised to 1 when it is viewed in barcode
                ' mode.
                If myPages(Idx + 1).BlackPixels = 0 Then myPages(Idx + 1).BlackPixels = 1
                ' If the page has no OCR text, the text box shows the field and barcode summary
                ' instead.
                If RichTextBox1.Text = "" Then RichTextBox1.Text = txtPageSelected.Text

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the numbered line for one barcode, drawing its box when coordinates exist. An empty
    ''' barcode returns Nothing, which string concatenation treats as empty.
    ''' </summary>
    Private Function DrawBarcode(inPosition As Integer, InPositions() As String, inWords() As String)
        Dim tmpText As String
        Try

            If inWords(inPosition) <> "" Then
                tmpText = (vbCrLf + "  (" & (inPosition + 1).ToString & ")" & inWords(inPosition))
                ' A position list shorter than the barcode list throws here. The Catch then
                ' returns the text already built, so the barcode is listed but no box is drawn.
                If Not IsNothing(InPositions(inPosition)) Then
                    Call DrawGDRect(InPositions(inPosition), inWords(inPosition))
                End If
            End If
            Return tmpText

        Catch ex As Exception
            Return tmpText
        End Try
    End Function

    Private Sub DrawGDRect(ByVal InPositions As String, ByVal inName As String)
        Try

            Dim top As Integer
            Dim bottom As Integer
            Dim left As Integer
            Dim right As Integer

            ' Positions arrive as comma-separated numbers. The first two become the start point,
            ' and the third and fourth are turned into extents by subtracting them. For example,
            ' "100,50,300,90" gives 100 and 50, with extents 200 and 40.
            Dim positions() As String = InPositions.Split(",")
            If positions(0) <> "" Then
                left = CInt(positions(0))
                If UBound(positions) >= 1 Then
                    right = CInt(positions(1))
                    If UBound(positions) >= 2 Then
                        bottom = CInt(positions(2)) - left
                        If UBound(positions) >= 2 Then
                            top = CInt(positions(3)) - right
                        End If
                    End If
                End If
            End If

            ' Draws a 6-pixel red outline into m_CurrentImage and redisplays the whole image, so
            ' each call refreshes the viewer.
            GDImaging.DrawRectangle(m_CurrentImage, left, right, bottom, top, 6, Color.Red, False)
            GdViewerRegex.DisplayFromGdPictureImage(m_CurrentImage)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' An inPage of 0 rotates every page; any other value rotates only that page number.
    ''' </summary>
    Private Sub RotatePages(Optional ByVal inPage As Integer = 0)

        Dim locImageID As Integer
        Dim locGDImaging As New GdPicture11.GdPictureImaging
        Dim i As Integer

        GdViewerCleanup.Cursor = Cursors.WaitCursor
        ' After the OCR and rotation pass, the file is reopened into a separate imaging copy that
        ' is rotated alongside the viewer.
        OCRandRotateTIFF(OpenFileDialog1.FileName, "", PBarPage, frmMain.StatusLabel1, inPage)
        locImageID = locGDImaging.CreateGdPictureImageFromFile(OpenFileDialog1.FileName)

        If inPage = 0 Then
            For i = 1 To GdViewerCleanup.PageCount

                GdViewerCleanup.DisplayPage(i)
                ' The TIFF page has to be selected before Rotate, because rotation acts on the
                ' currently selected frame of the image.
                locGDImaging.TiffSelectPage(locImageID, i)

                ' RotationAngle codes 1, 2 and 3 mean 90, 180 and 270 degrees clockwise. A code of
                ' 0, or any other value, leaves the page as it is.
                If myPages(i).RotationAngle > 0 Then
                    If myPages(i).RotationAngle = 1 Then
                        GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate90FlipNone)
                        locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate90FlipNone)

                    End If
                    If myPages(i).RotationAngle = 2 Then
                        GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate180FlipNone)
                        locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate180FlipNone)

                    End If
                    If myPages(i).RotationAngle = 3 Then
                        GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate270FlipNone)
                        locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate270FlipNone)


                    End If

                End If
            Next
        Else
            GdViewerCleanup.DisplayPage(inPage)

            If myPages(inPage).RotationAngle > 0 Then
                locGDImaging.TiffSelectPage(locImageID, inPage)
                If myPages(inPage).RotationAngle = 1 Then
                    GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate90FlipNone)
                    locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate90FlipNone)

                End If
                If myPages(inPage).RotationAngle = 2 Then
                    GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate180FlipNone)
                    locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate180FlipNone)

                End If
                If myPages(inPage).RotationAngle = 3 Then
                    GdViewerCleanup.Rotate(System.Drawing.RotateFlipType.Rotate270FlipNone)
                    locGDImaging.Rotate(locImageID, System.Drawing.RotateFlipType.Rotate270FlipNone)


                End If

            End If
        End If
        ' Showing the rotated imaging copy replaces the viewer content. The thumbnails are then
        ' rebuilt from it so they match.
        GdViewerCleanup.DisplayFromGdPictureImage(locImageID)
        GdViewerCleanup.Cursor = Cursors.Default
        ThumbCleanup.LoadFromGdViewer(GdViewerCleanup)
        Cursor = Cursors.Default

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' The selected-thumbnail colour marks the pages flagged as empty below, since those
            ' are the pages this loop selects.
            thumbRegex.SelectedThumbnailBackColor = Color.IndianRed
            For i As Integer = 1 To GdViewerRegex.PageCount
                ' Header pages take priority. With SaveHeaderPages on and HeaderSize 2, pages 1
                ' and 2 are labelled Header and unchecked even if they contain data, and their
                ' selection is left as it was.
                If ButtonProps.SaveHeaderPages And i <= ButtonProps.HeaderSize Then
                    thumbRegex.SetItemCheckState(i - 1, False)
                    thumbRegex.SetItemText((i - 1), "Header " & i.ToString)
                ElseIf myPages(i).RegexFields = "" And myPages(i).Barcodes = "" Then
                    thumbRegex.SetItemCheckState(i - 1, True)
                    thumbRegex.SetItemSelectState(i - 1, True)
                    thumbRegex.SetItemText((i - 1), "Empty " & i.ToString)

                Else
                    thumbRegex.SetItemCheckState(i - 1, False)
                    thumbRegex.SetItemSelectState(i - 1, False)
                    thumbRegex.SetItemText((i - 1), "Page " & i.ToString)
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
End Class
