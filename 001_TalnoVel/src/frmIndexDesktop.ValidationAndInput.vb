' Checks the indexing panel's fields, fills a field from an area the user selects on the viewer,
' and handles field navigation and the on-screen keyboards. ValidData walks
' PanelIndexFile.Controls in order and moves a 1-based counter into EditableControlTypes and
' EditableRegexValues each time it meets a tagged text box, combo box or date picker, so those
' arrays must follow the panel's tagged controls in that same order. CurrentEditCOntrol indexes
' EditableControls, and myTextControl or myComboControl holds the field that receives OCR,
' keyboard and keypad text. cmdGo_Click checks the Title field, then ValidData, before IndexToDB
' runs.
Imports GdPicture11
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDF4NET.Forms
Imports O2S.Components.PDF4NET.Graphics.Fonts
Imports O2S.Components.PDF4NET.Graphics
Imports KellermanSoftware
Imports System.Collections
Imports System.IO
Imports System.Text.RegularExpressions
Imports TalnoVel.ModuleExtractnSplit
Imports System.Globalization
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing


Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    Sub ShowLoadAlert(ByVal inform As Form, ByVal InTitle As String, ByVal inText As String)
        Try

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Stops at the first field that fails and returns False, showing the reason unless
    ''' ButtonProps.DisablePrompts is set. It returns True only when every control passes its type
    ''' check and every required tag has a value.
    ''' </summary>
    Private Function ValidData() As Boolean

        Dim ctrl As Control
        Dim intEditableField As Integer
        Dim strFieldData As String = ""
        Dim strFieldName As String = ""
        Dim strFieldTag As String = ""
        Dim mymessage As String = ""
        ' The counter starts at the first entry of the editable arrays and moves only when a
        ' tagged control is passed, not for every control.
        intEditableField = 1

        For Each ctrl In PanelIndexFile.Controls
            strFieldName = ""
            strFieldTag = ""

            ' Only these three kinds read a Tag. Labels and any other controls leave strFieldTag
            ' empty, so they skip the required check and do not move the counter.
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Or TypeOf ctrl Is DateTimePicker Then
                If Not IsNothing(ctrl.Tag) Then
                    strFieldTag = ctrl.Tag.ToString
                End If

            End If

            If TypeOf ctrl Is TextBox Then
                ' Only text boxes named with this prefix get a type check. A tagged text box
                ' without it keeps strFieldName empty, so it fails the required check below if its
                ' tag is listed.
                If Mid(ctrl.Name, 1, 9) = "txtValue_" Then
                    strFieldName = Trim(ctrl.Text)

                    ' The entry at the current counter picks the check: "date", "numeric", or
                    ' otherwise the regex rule at the same position. A blank value skips the date
                    ' check and leaves emptiness to the required check.
                    If EditableControlTypes(intEditableField).ToLower = "date" Then
                        If strFieldName <> "" Then
                            Try
                                Dim myValue As Date

                                ' The value has to match the IndexDateSource format exactly under
                                ' en-US rules.
                                If DateTime.TryParseExact(strFieldName, ButtonProps.IndexDateSource, New CultureInfo("en-US"), DateTimeStyles.None, myValue) Then
                                Else
                                    ' The expected format is added to the message. For example,
                                    ' with a format of MM/dd/yyyy the text 2/3/2021 is rejected,
                                    ' because MM and dd in exact parsing need two digits.
                                    mymessage = "The field " & strFieldTag & " is not a valid date entry! " & ButtonProps.IndexDateSource
                                    If ButtonProps.DisablePrompts Then
                                    Else
                                        ShowMessage(mymessage, False, False, True)
                                    End If

                                    Return False
                                End If

                            Catch ex As Exception
                                ' Any exception from the parse is reported and handled the same
                                ' way as a value that does not match.
                                mymessage = "The field " & strFieldTag & " is not a valid date entry! " & ButtonProps.IndexDateSource
                                If ButtonProps.DisablePrompts Then
                                Else
                                    ShowMessage(mymessage, False, False, True)
                                End If
                                Return False

                            End Try
                        End If
                    ElseIf EditableControlTypes(intEditableField).ToLower = "numeric" Then
                        ' IsNumeric returns False for an empty string, so the blank test keeps
                        ' empty optional fields from being rejected here.
                        If Not IsNumeric(strFieldName) And strFieldName <> "" Then
                            mymessage = "The field " & strFieldTag & " is not a valid Numeric entry! "
                            If ButtonProps.DisablePrompts Then
                            Else
                                ShowMessage(mymessage, False, False, True)
                            End If

                            Return False
                        End If
                    Else
                        ' The regex check runs only when a rule exists for this position and the
                        ' trimmed value is not blank. IsValidExpression shows its own message on
                        ' failure.
                        If EditableRegexValues(intEditableField) <> "" Then
                            If Trim(strFieldName) <> "" Then
                                If Not IsValidExpression(EditableRegexValues(intEditableField), strFieldName, strFieldTag) Then
                                    Return False
                                End If
                            End If
                        End If

                    End If

                End If
            ElseIf TypeOf ctrl Is ComboBox Then
                ' Combo boxes get no type check. Their text is read only to see whether a required
                ' field is filled.
                If Mid(ctrl.Name, 1, 10) = "combValue_" Then
                    strFieldName = Trim(ctrl.Text)
                End If
            End If
            If TypeOf ctrl Is DateTimePicker Then
                ' A date picker's displayed text is never empty in the usual case, so a required
                ' date picker passes this check.
                strFieldName = Trim(ctrl.Text)
            End If

            If strFieldTag <> "" Then
                If arrRequiredFields.Contains(strFieldTag) Then
                    If Trim(strFieldName) = "" Then
                        mymessage = "Please enter values into all required fields."
                        If ButtonProps.DisablePrompts Then
                        Else
                            ShowMessage(mymessage, False, False, True)
                        End If
                        Return False
                    End If
                End If
                ' The counter moves for every tagged control, required or not, which keeps it in
                ' step with the editable arrays.
                intEditableField = intEditableField + 1
            End If

        Next



        Return True
    End Function

    ''' <summary>
    ''' Returns False and names the value, the field tag and the rule when the match fails. Any
    ''' exception also returns False, but without a message.
    ''' </summary>
    Private Function IsValidExpression(ByVal inRule As String, ByVal InValue As String, ByVal inField As String) As Boolean
        Try
            Dim mymessage As String = ""
            Dim result As Boolean
            ' The rule and the value each get a "Z" on both sides, e.g. rule "\d+" and value "42"
            ' go in as "Z(?:\d+)Z" and "Z42Z".
            result = Me.IsMatch(String.Concat("Z(?:", inRule, ")Z"), String.Concat("Z", InValue, "Z"))
            If Not result Then
                mymessage = "The value '" & InValue & "' does not match " & inField & "'s validation rule '" & inRule & "'."
                If ButtonProps.DisablePrompts Then
                Else
                    ShowMessage(mymessage, False, False, True)
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the text of capture group 1 from the first match, using the options from
    ''' SetRegexOptions. For example, rule "ID(\d+)" on "ID42 ID7" gives "42". It gives "" when
    ''' nothing matches, when the rule has no first group, or when the pattern throws.
    ''' </summary>
    Private Function GetRegexExpression(ByVal inRule As String, ByVal InValue As String) As String
        Try
            Dim result As String
            Dim myMatch As Match
            Dim myRule As String = ""
            Dim flags As RegexOptions = SetRegexOptions()
            Dim myRegex As Regex = New Regex(inRule, flags)
            For Each myMatch In myRegex.Matches(InValue)
                result = myMatch.Groups(1).Value
                Exit For
            Next
            If Not result Is Nothing Then
                Return result
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Clears the imaging state and closes the viewer, then moves the working file back to
    ''' OriginalFile: SourcePDF for a PDF, ActiveImage otherwise. File.Move throws if the target
    ''' already exists. In that case the catch still closes the form and the file stays where it is.
    ''' </summary>
    Private Sub cmdCancelIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLoseIndexing.Click
        Try
            GDImaging.ClearGdPicture()
            GdViewer1.CloseDocument()
            If ActiveFile.ISPDF Then
                File.Move(ActiveFile.SourcePDF, ActiveFile.OriginalFile)
            Else
                File.Move(ActiveFile.ActiveImage, ActiveFile.OriginalFile)
            End If

            Me.Close()
        Catch ex As Exception
            Me.Close()
        End Try

    End Sub


    Private Sub GdViewer1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GdViewer1.MouseMove
        Try
            lblMouse.Left = e.Location.X
            ' Keeps the label just above the pointer. For example, with the pointer at Y 100 and a
            ' label 20 high, the label's top is 78.
            lblMouse.Top = e.Location.Y - lblMouse.Height - 2
        Catch ex As Exception
            WriteExceptionLog("Viewer1_MouseMove", Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' In area-selection mode, the rectangle the user drew fills the current field. A PDF gives its
    ''' text layer, and an image is run through OCR. In any other mode, the mouse-up switches the
    ''' viewer to pan mode.
    ''' </summary>
    Private Sub GdViewer1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GdViewer1.MouseUp
        Try
            Dim RectX1, RectY1, RectX2, RectY2 As Single
            Dim bstatus As GdPictureStatus
            Dim lNewClipboardImageID As Integer
            If GdViewer1.MouseMode = ViewerMouseMode.MouseModeAreaSelection Then

                If GdViewer1.IsRect() Then
                    GdViewer1.GetRectCoordinatesOnDocument(RectX1, RectY1, RectX2, RectY2)
                    ' The whole view goes to the clipboard first. The selected region is then cut
                    ' from it and put back on the clipboard, and the temporary image is released.
                    GdViewer1.CopyToClipboard()
                    lNewClipboardImageID = GDImaging.CreateGdPictureImageFromClipboard
                    GDImaging.CopyRegionToClipboard(lNewClipboardImageID, RectX1, RectY1, RectX2, RectY2)
                    GDImaging.ReleaseGdPictureImage(lNewClipboardImageID)
                    ' Leaves without doing anything when the holder for the current field's kind
                    ' has not been set.
                    If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then

                        If IsNothing(myTextControl) Then Exit Sub
                    ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                        If IsNothing(myComboControl) Then Exit Sub
                    End If

                    ' An empty ActiveImage marks a PDF, so the text is read from the page's text
                    ' layer inside the rectangle and no OCR runs.
                    If ActiveFile.ActiveImage = "" Then
                        If TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                            myComboControl.Text = GdViewer1.PdfGetPageTextArea(GdViewer1.CurrentPage, RectX1, RectY1, RectX2, RectY2)
                        Else
                            myTextControl.Text = GdViewer1.PdfGetPageTextArea(GdViewer1.CurrentPage, RectX1, RectY1, RectX2, RectY2)
                        End If
                    Else
                        Dim ocrStr As String
                        bstatus = GdPictureStatus.OK

                        If System.Windows.Forms.Clipboard.ContainsImage Then
                            lNewClipboardImageID = GDImaging.CreateGdPictureImageFromClipboard
                            ' CCITT Group 4 compression only stores black-and-white images, so the
                            ' clip is converted to 1 bit per pixel before it is saved.
                            GDImaging.ConvertTo1Bpp(lNewClipboardImageID)

                        Else
                            Exit Sub
                        End If
                        ' The same ocrClip.tif in the application folder is overwritten on each
                        ' selection and then passed to OCRNicomClipboard.
                        GDImaging.SaveAsTIFF(lNewClipboardImageID, App_Path() & "\ocrClip.tif", TiffCompression.TiffCompressionCCITT4)
                        GDImaging.ReleaseGdPictureImage(lNewClipboardImageID)

                        ocrStr = OCRNicomClipboard(App_Path() & "\ocrClip.tif")
                        ' Line breaks become spaces before the character replacements. Removing
                        ' spaces, when that option is set, comes last, so it also removes those
                        ' converted line breaks.
                        ocrStr = Replace(ocrStr, vbCrLf, " ")
                        ocrStr = Replace(ocrStr, "‘|", "1")
                        ocrStr = Replace(ocrStr, "‘I", "1")
                        ocrStr = Replace(ocrStr, "I\I", "N")
                        ocrStr = Replace(ocrStr, "|\|", "N")
                        If ButtonProps.OCRRemoveSpaces Then ocrStr = Replace(ocrStr, " ", "")
                        ' An empty OCR result leaves the field's existing text unchanged.
                        If ocrStr <> "" Then

                            If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then

                                myTextControl.Text = ocrStr
                            ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                                myComboControl.Text = ocrStr
                            End If
                            Application.DoEvents()

                        End If


                        If True Then
                            System.Windows.Forms.Clipboard.Clear()
                            ' Leaves the rectangle on the clipboard as "OCR:x1:y1:x2:y2". This is
                            ' the colon-separated layout that OCRRegion splits, with its four
                            ' numbers at positions 1 to 4. For example, "OCR:10:20:110:40" gives
                            ' 10, 20, 110 and 40.
                            System.Windows.Forms.Clipboard.SetText("OCR:" & RectX1.ToString & ":" & RectY1.ToString & ":" & RectX2.ToString & ":" & RectY2.ToString)
                        End If
                    End If

                End If
            Else
                GdViewer1.MouseMode = ViewerMouseMode.MouseModePan
                GdViewer1.Cursor = Cursors.Hand
            End If


        Catch ex As Exception
            WriteExceptionLog("Viewer1_Mouseup", Err.Description)
        End Try

    End Sub


    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndexDoc.Click
        Try

            Dim ctrl As Control
            Const enableHTTP As Boolean = False
            ' Only the first text box tagged "Title" is checked. The loop ends there whether or
            ' not it is filled.
            For Each ctrl In PanelIndexFile.Controls
                If TypeOf ctrl Is TextBox Then
                    If ctrl.Tag = "Title" Then
                        If ctrl.Text = "" Then
                            ShowMessage("Please enter a value in the Title Field", False, False, True)
                            Exit Sub
                        Else
                            Exit For
                        End If
                    End If
                End If

            Next

            If enableHTTP Then
                btnIndexDoc.Enabled = False

                If Not ValidData() Then
                    btnIndexDoc.Enabled = True
                    Exit Sub
                End If
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                strHttpUploadServerReply = ""
                Me.Cursor = System.Windows.Forms.Cursors.Hand

                IndexToDB()
                GDImaging.ClearGdPicture()
                btnIndexDoc.Visible = True

            Else
                ' On failure the button is enabled again so the user can retry after correcting
                ' the fields.
                If Not ValidData() Then
                    btnIndexDoc.Enabled = True

                    Exit Sub
                End If
                ' The button is hidden while IndexToDB runs, so it cannot be pressed again until
                ' indexing returns.
                btnIndexDoc.Visible = False

                IndexToDB()

                btnIndexDoc.Visible = True
            End If

        Catch ex As Exception
            WriteExceptionLog("BtnIndexDoc_Click: ", ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Empties every text box and combo box on the panel. Date pickers keep their values.
    ''' </summary>
    Private Sub pictSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearIndex.Click

        Dim ctrl As Control
        For Each ctrl In PanelIndexFile.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If

        Next

    End Sub

    ''' <summary>
    ''' Puts the viewer into area selection so the next mouse-up fills a field. The label near the
    ''' pointer shows the current text field's tag.
    ''' </summary>
    Private Sub PicOCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOCRField.Click
        GdViewer1.MouseMode = ViewerMouseMode.MouseModeAreaSelection
        GdViewer1.Cursor = Cursors.Hand
        If Not IsNothing(myTextControl) Then
            lblMouse.Text = myTextControl.Tag
            lblMouse.Visible = True
        End If
    End Sub

    Private Sub PicZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFitWidth.Click
        GdViewer1.SetZoomFitViewer()
        lblMouse.Text = "Zoom"
        lblMouse.Visible = False
    End Sub

    Private Sub PicKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowKeyboard.Click
        AlphaKeyboard()
    End Sub
    ''' <summary>
    ''' The keypad is created and its events are wired only on the first call, so the handlers are
    ''' never added twice. Each call places it 4 pixels from the left and bottom of Panel2. For
    ''' example, a 300-high panel and a 200-high keypad give Y 96, and Math.Max keeps Y at 0 when
    ''' the panel is shorter.
    ''' </summary>
    Private Sub NumericKeyboard()
        Try
            If NumericKeypad1 Is Nothing Then
                NumericKeypad1 = New NumericKeypad
                AddHandler NumericKeypad1.PadPress, AddressOf NumericKeypad1_PadPress
                AddHandler NumericKeypad1.BackspacePress, AddressOf NumericKeypad1_BackspacePress
                AddHandler NumericKeypad1.LeftPress, AddressOf NumericKeypad1_LeftPress
                AddHandler NumericKeypad1.RightPress, AddressOf NumericKeypad1_RightPress
                SplitContainer3.Panel2.Controls.Add(NumericKeypad1)
            End If
            NumericKeypad1.Location = New Point(4, Math.Max(0, SplitContainer3.Panel2.Height - NumericKeypad1.Height - 4))
            NumericKeypad1.Visible = True
            NumericKeypad1.BringToFront()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The text passes to and from frmKeyBoard through the shared strKeyboardTemp. When a combo box
    ''' is set it takes priority over the text box. The field is updated only when the dialog
    ''' returns OK, and the form is disposed in every case.
    ''' </summary>
    Private Sub AlphaKeyboard()
        Dim frmKB As Form
        Try
            If IsNothing(myTextControl) And IsNothing(myComboControl) Then Exit Sub

            frmKB = New frmKeyBoard
            If IsNothing(myComboControl) Then
                strKeyboardTemp = myTextControl.Text
            Else
                strKeyboardTemp = myComboControl.Text
            End If

            If frmKB.ShowDialog() = DialogResult.OK Then
                If IsNothing(myComboControl) Then
                    myTextControl.Text = strKeyboardTemp
                Else
                    myComboControl.Text = strKeyboardTemp
                End If
            End If

        Catch ex As Exception
        Finally
            If Not IsNothing(frmKB) Then frmKB.Dispose()
        End Try

    End Sub

    Private Sub GdViewer1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GdViewer1.KeyDown
        ' Insert on the viewer submits the document as if the index button had been clicked.
        If e.KeyCode = Keys.Insert Then
            cmdGo_Click(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Expects InString in the "OCR:x:y:w:h" layout and crops myClonedPage either to the
    ''' ButtonProps.OCRLocation preset or to those coordinates. It then runs OCR on the crop and
    ''' applies the same text clean-up as the mouse-up handler.
    ''' </summary>
    Private Function OCRRegion(ByVal InString As String, ByVal strFieldName As String) As String
        Dim myTello As Boolean = False
        Dim ArrOCR As Object = Split(InString, ":")
        Dim myResult As String = ""

        Dim XTop As Single = CInt(ArrOCR(1)), YTop As Single = CInt(ArrOCR(2)), Wactual As Single = CInt(ArrOCR(3)), Hactual As Single = CInt(ArrOCR(4))
        If ButtonProps.OCRLocation <> "" Then


            Dim myWidth As Integer = GDImaging.GetWidth(myClonedPage)
            Dim myheight As Integer = GDImaging.GetHeight(myClonedPage)
            ' The presets are fractions of the page. For a 1000 by 1500 page, topright crops from
            ' X 500 with size 500 by 500, topcenter from X 333 with size 333 by 750, and topthird
            ' the full width by 500.
            If ButtonProps.OCRLocation.ToLower = "topright" Then
                GDImaging.Crop(myClonedPage, myWidth / 2, 0, myWidth / 2, myheight / 3)
            ElseIf ButtonProps.OCRLocation.ToLower = "topleft" Then
                GDImaging.Crop(myClonedPage, 0, 0, myWidth / 2, myheight / 3)
            ElseIf ButtonProps.OCRLocation.ToLower = "topcenter" Then
                GDImaging.Crop(myClonedPage, myWidth / 3, 0, myWidth / 3, myheight / 2)
            ElseIf ButtonProps.OCRLocation.ToLower = "topthird" Then
                GDImaging.Crop(myClonedPage, 0, 0, myWidth, myheight / 3)
                GDImaging.CopyToClipboard(myClonedPage)
            End If
        Else
            GDImaging.CropBorders(m_CurrentImage, ImagingContext.ContextUnknown)
            GDImaging.DrawRectangle(m_CurrentImage, CInt(XTop), CInt(YTop), CInt(Wactual), CInt(Hactual), 2, Color.Red, False)
            GDImaging.CopyRegionToClipboard(m_CurrentImage, CInt(XTop), CInt(YTop), CInt(Wactual), CInt(Hactual))
            GdViewer1.DisplayFromClipboard()
            GDImaging.Crop(myClonedPage, CInt(XTop), CInt(YTop), CInt(Wactual), CInt(Hactual))

        End If
        If ActiveFile.ISPDF And myTello Then
            myTextControl.Text = GdViewer1.PdfGetPageTextArea(GdViewer1.CurrentPage, XTop, YTop, Wactual, Hactual)
        Else
            Dim ocrPath As String = System.Windows.Forms.Application.StartupPath & "\OCR"

            ' The OCR folder must exist under the startup path. Otherwise a message is shown and
            ' an empty result is returned.
            If Not Directory.Exists(ocrPath) Then
                ShowMessage("Missing OCRPath: " & ocrPath, False, False, True)
                Return ""
            End If

            Dim bstatus As GdPictureStatus = GdPictureStatus.OK
            GDImaging.SaveAsTIFF(myClonedPage, App_Path() & "\ocrClip.tif", TiffCompression.TiffCompressionAUTO)
            GDImaging.TiffCloseMultiPageFile(myClonedPage)
            myResult = OCRNicomClipboard(App_Path() & "\ocrClip.tif")
            ' The cloned page is released here, so myClonedPage must be set up again before
            ' OCRRegion is called again.
            GDImaging.ReleaseGdPictureImage(myClonedPage)
            myResult = Replace(myResult, vbCrLf, " ")
            myResult = Replace(myResult, "‘|", "1")
            myResult = Replace(myResult, "‘I", "1")
            myResult = Replace(myResult, "I\I", "N")
            myResult = Replace(myResult, "|\|", "N")
            If ButtonProps.OCRRemoveSpaces Then myResult = Replace(myResult, " ", "")
        End If
        Return myResult

    End Function


    Private Sub NumericKeypad1_BackspacePress()
        ' Focus goes back to the field first because SendKeys types into whichever control has
        ' focus, and pressing the keypad can take it away.
        SetFocus()
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub NumericKeypad1_PadPress(ByVal outkey As String)
        SetFocus()
        SendKeys.Send(outkey)
    End Sub

    Private Sub NumericKeypad1_LeftPress()
        SetFocus()
        SendKeys.Send("{LEFT}")

    End Sub

    Private Sub NumericKeypad1_RightPress()
        SetFocus()
        SendKeys.Send("{RIGHT}")

    End Sub
    ''' <summary>
    ''' A text box takes precedence. The combo box gets focus only when no text box is held.
    ''' </summary>
    Private Sub SetFocus()

        If Not IsNothing(myTextControl) Then
            myTextControl.Focus()
            Exit Sub
        End If
        If Not IsNothing(myComboControl) Then
            myComboControl.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Tab moves to the next editable field and wraps to the first when HasMoreTextControls is
    ''' False. The new field is highlighted and its tag is shown on the pointer label.
    ''' </summary>
    Private Sub TxtControl_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab Then
            If HasMoreTextControls() Then
                CurrentEditCOntrol = CurrentEditCOntrol + 1
                If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then
                    ' Choosing a text box clears the combo holder. Choosing a combo box leaves
                    ' myTextControl as it was.
                    myTextControl = EditableControls(CurrentEditCOntrol)
                    myComboControl = Nothing
                ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                    myComboControl = EditableControls(CurrentEditCOntrol)
                End If
                EditableControls(CurrentEditCOntrol).BackColor = Color.BlanchedAlmond
                Application.DoEvents()

            Else
                CurrentEditCOntrol = 1
                If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then
                    myTextControl = EditableControls(CurrentEditCOntrol)
                    myComboControl = Nothing
                ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                    myComboControl = EditableControls(CurrentEditCOntrol)
                End If
                EditableControls(CurrentEditCOntrol).BackColor = Color.BlanchedAlmond
                Application.DoEvents()
            End If
            lblMouse.Text = EditableControls(CurrentEditCOntrol).Tag
        End If
    End Sub
    ''' <summary>
    ''' Works like the text box handler, except that wrapping past the last field also submits the
    ''' document through cmdGo_Click.
    ''' </summary>
    Private Sub CombControl_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab Then
            If HasMoreTextControls() Then
                CurrentEditCOntrol = CurrentEditCOntrol + 1
                If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then
                    myTextControl = EditableControls(CurrentEditCOntrol)
                    myComboControl = Nothing
                ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                    myComboControl = EditableControls(CurrentEditCOntrol)
                End If
                EditableControls(CurrentEditCOntrol).BackColor = Color.BlanchedAlmond
            Else
                CurrentEditCOntrol = 1
                If TypeOf (EditableControls(CurrentEditCOntrol)) Is TextBox Then
                    myTextControl = EditableControls(CurrentEditCOntrol)
                    myComboControl = Nothing
                ElseIf TypeOf (EditableControls(CurrentEditCOntrol)) Is ComboBox Then
                    myComboControl = EditableControls(CurrentEditCOntrol)
                End If

                EditableControls(CurrentEditCOntrol).BackColor = Color.BlanchedAlmond
                cmdGo_Click(sender, e)
            End If
            lblMouse.Text = EditableControls(CurrentEditCOntrol).Tag
        End If
    End Sub
End Class
