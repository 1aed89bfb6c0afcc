Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    Private NumericKeypad1 As NumericKeypad

    ''' <summary>
    ''' Builds the index fields of IndexDataSet (the dbindex rows of the profile, in DisplayOrder) in
    ''' PanelIndexFile: per shown field a label and a txtValue_DataType text box or date picker or a
    ''' combValue_DataType list, tagged with the field name and numbered 1.. in EditableControls (the order
    ''' ValidData and IndexToDB count them in). Hidden fields go to arrHidden* for IndexToDB.
    ''' A list takes its items from DefaultValue, separated by ";"; "value=text" items store the value.
    ''' </summary>
    Private Sub LoadUI()
        ' y is the top of the next field's label; each field takes 56 pixels, with the label at y
        ' and the control at y+20. n counts shown fields from 1 and indexes EditableControls. w
        ' keeps controls at least 150 wide: a 100-wide panel gives 150, a 400-wide panel gives
        ' 370.
        Dim y As Integer = 4, n As Integer = 0, w As Integer = Math.Max(150, PanelIndexFile.ClientSize.Width - 30)
        PanelIndexFile.Controls.Clear()
        ' Clearing keeps the arrays' length. Slot 0 is never written because n starts at 1, so
        ' each array must be longer than itemCount.
        Array.Clear(EditableControls, 0, EditableControls.Length)
        Array.Clear(EditableControlTypes, 0, EditableControlTypes.Length)
        Array.Clear(EditableRegexValues, 0, EditableRegexValues.Length)
        Array.Clear(ComboControlIsItemValueField, 0, ComboControlIsItemValueField.Length)
        ' All per-document state is reset so a reload starts empty. CurrentEditCOntrol stays 1 if
        ' no editable text box turns up.
        arrRequiredFields.Clear() : arrHiddenFieldName.Clear() : arrHiddenFieldType.Clear() : arrHiddenFieldValue.Clear()
        myFirstControl = Nothing : myTextControl = Nothing : myComboControl = Nothing
        CurrentEditCOntrol = 1 : EditableCount = 0
        ' With no profile rows the panel stays empty and EditableCount stays 0.
        If IndexDataSet Is Nothing OrElse IndexDataSet.Tables.Count = 0 Then Exit Sub
        For Each dr As DataRow In IndexDataSet.Tables(0).Rows
            Dim name As String = RowText(dr, "FieldName"), dataType As String = RowText(dr, "DataType"), def As String = RowText(dr, "DefaultValue")
            ' Rows without a field name are dropped entirely, neither shown nor kept as hidden.
            If name = "" Then Continue For
            If dataType = "" Then dataType = "Text"
            ' Hidden fields keep their raw DefaultValue; IndexToDB resolves it later against the
            ' target file.
            If Not RowFlag(dr, "ShowUI") Then
                arrHiddenFieldName.Add(name) : arrHiddenFieldType.Add(dataType) : arrHiddenFieldValue.Add(def)
                Continue For
            End If
            ' The check comes before the increment, so itemCount is the highest slot written. Exit
            ' For also stops reading later rows, so hidden fields listed after the cap are not
            ' collected either.
            If n = itemCount Then WriteLog("LoadUI: only " & itemCount & " index fields can be shown") : Exit For
            n += 1
            Dim caption As String = RowText(dr, "DisplayName"), allow As Boolean = RowFlag(dr, "AllowModify")
            PanelIndexFile.Controls.Add(New Label With {.Text = If(caption = "", name, caption) & If(RowFlag(dr, "Required"), " *", ""), .Tag = "", .AutoSize = True, .Location = New Point(4, y)})
            ' For lists, DefaultValue holds the items, so only other field kinds run their default
            ' through GetIndexDefault. That call gets the image, the split's barcode string and
            ' its page count, which is at least 1.
            If def <> "" And Not LCase(RowText(dr, "InputBoxType")).StartsWith("combo") Then
                def = mIndexFile.GetIndexDefault(def, ActiveFile.ActiveImage, SplitFiles(ActiveFile.SplitNumber).BarcodeString, CStr(Math.Max(1, SplitFiles(ActiveFile.SplitNumber).pageCount)))
            End If
            ' An area selected in the viewer ("OCR:x:y:w:h", left on the clipboard) is read off a clone of the page.
            If def.StartsWith("OCR:") Then myClonedPage = GDImaging.CreateClonedGdPictureImage(m_CurrentImage) : def = OCRRegion(def, name)
            Dim ctl As Control
            Select Case LCase(RowText(dr, "InputBoxType"))
                Case "combobox", "combo", "list"
                    Dim cb As New ComboBox With {.Name = "combValue_" & dataType}
                    ctl = cb
                    PanelIndexFile.Controls.Add(cb)
                    ' An empty default gives no items rather than one empty item, which also
                    ' leaves the list free to type in below.
                    Dim items() As String = If(def = "", New String() {}, Split(def, ";"))
                    ' One "=" anywhere switches the whole list to value/display rows. An item
                    ' without "=" then uses the same text for both, because kv has one element and
                    ' kv(0) equals kv(kv.Length - 1).
                    If def.Contains("=") Then
                        Dim t As New DataTable
                        t.Columns.Add("Value") : t.Columns.Add("Display")
                        For Each it As String In items
                            ' The limit of 2 keeps later "=" signs in the display text.
                            ' "A=Alpha;B;x=a=b" gives the rows (A, Alpha), (B, B) and (x, a=b).
                            Dim kv() As String = Split(it, "=", 2)
                            t.Rows.Add(Trim(kv(0)), Trim(kv(kv.Length - 1)))
                        Next
                        cb.DisplayMember = "Display" : cb.ValueMember = "Value" : cb.DataSource = t
                        ' This flag at slot n makes IndexToDB use the selected value instead of
                        ' the shown text for numeric fields.
                        ComboControlIsItemValueField(n) = True
                    Else
                        cb.Items.AddRange(items)
                    End If
                    ' Typing is free when AllowModify is set or the list has no items; otherwise
                    ' only listed items can be picked.
                    cb.DropDownStyle = If(allow Or items.Length = 0, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                    cb.SelectedIndex = -1
                    AddHandler cb.SelectedIndexChanged, AddressOf CombControl_SelectedIndexChanged
                    AddHandler cb.KeyDown, AddressOf CombControl_KeyDown
                    AddHandler cb.Click, AddressOf CombControl_Click
                    AddHandler cb.PreviewKeyDown, AddressOf CombControl_PreviewKeyDown
                Case "date", "datepicker", "datetimepicker"
                    ' A CustomFormat of " " shows a blank picker until a date is set. The picker
                    ' is locked only when a default exists and AllowModify is off.
                    Dim dp As New DateTimePicker With {.Name = "txtValue_" & dataType, .Format = DateTimePickerFormat.Custom, .CustomFormat = " ", .Enabled = allow Or def = ""}
                    ctl = dp
                    PanelIndexFile.Controls.Add(dp)
                    ' Only a default that parses as a date is shown, by switching to the short
                    ' format; otherwise the picker stays blank.
                    If IsDate(def) Then dp.Value = CDate(def) : dp.Format = DateTimePickerFormat.Short
                    AddHandler dp.ValueChanged, AddressOf dateControl_ValueChanged
                Case Else
                    ' A text box with a default is read-only unless AllowModify is set; an empty
                    ' one is always editable.
                    Dim tb As New TextBox With {.Name = "txtValue_" & dataType, .Text = def, .ReadOnly = Not allow And def <> "", .BackColor = Color.White}
                    ctl = tb
                    PanelIndexFile.Controls.Add(tb)
                    ' Only the first editable text box becomes the start field and sets
                    ' CurrentEditCOntrol; lists and pickers never do.
                    If myFirstControl Is Nothing And Not tb.ReadOnly Then myFirstControl = tb : CurrentEditCOntrol = n
                    AddHandler tb.KeyDown, AddressOf TxtControl_KeyDown
                    AddHandler tb.Click, AddressOf TxtControl_Click
                    AddHandler tb.LostFocus, AddressOf TxtControl_LostFocus
                    AddHandler tb.PreviewKeyDown, AddressOf TxtControl_PreviewKeyDown
            End Select
            ' The field name in Tag is how IndexToDB maps each control back to its column.
            ' TabIndex follows display order.
            ctl.Tag = name : ctl.TabIndex = n
            ctl.Location = New Point(4, y + 20) : ctl.Width = w
            ' The shared index n ties the control to its type, its regex rule and, for lists, to
            ' ComboControlIsItemValueField.
            EditableControls(n) = ctl
            EditableControlTypes(n) = dataType
            EditableRegexValues(n) = RowText(dr, "RegexRule")
            If RowFlag(dr, "Required") Then arrRequiredFields.Add(name)
            y += 56
        Next
        EditableCount = n
        ' The keyboard button is enabled only when some text box can be edited.
        If Not myFirstControl Is Nothing Then myTextControl = myFirstControl : btnShowKeyboard.Enabled = True
    End Sub

    Private Shared Function RowText(ByVal dr As DataRow, ByVal col As String) As String
        ' A missing column and a DBNull both read as "", so callers need not check the schema.
        ' Values come back trimmed.
        If Not dr.Table.Columns.Contains(col) OrElse IsDBNull(dr(col)) Then Return ""
        Return Trim(dr(col).ToString)
    End Function

    ''' <summary>A Yes/No column of dbindex; empty counts as No.</summary>
    Private Shared Function RowFlag(ByVal dr As DataRow, ByVal col As String) As Boolean
        Dim s As String = LCase(RowText(dr, col))
        ' The check is case-insensitive. "-1" is accepted as the Access form of true; any other
        ' text, such as "no", is False.
        Return s = "true" Or s = "yes" Or s = "1" Or s = "-1"
    End Function

    Private Function IsMatch(ByVal pattern As String, ByVal value As String) As Boolean
        ' The value is the input and the pattern comes second, with options from SetRegexOptions.
        ' An invalid pattern throws from Regex.IsMatch to the caller.
        Return System.Text.RegularExpressions.Regex.IsMatch(value, pattern, SetRegexOptions())
    End Function

    ''' <summary>Skip: leaves this document (and its source file) as it is and shows the next one.</summary>
    Private Sub btnNextFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNextFile.Click
        LoadNextFile()
    End Sub

    ''' <summary>
    ''' Delete: removes this document's file; after the last document of the source file, the source file
    ''' too (as indexing it does), then shows the next one.
    ''' </summary>
    Private Sub btnDeleteDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteDoc.Click
        Try
            ' Only a Yes answer goes on. The viewer closes the document first so the file is not
            ' held open while it is deleted.
            If ShowMessage("Delete this document?", True, True, False) <> MsgBoxResult.Yes Then Exit Sub
            GdViewer1.CloseDocument()
            If System.IO.File.Exists(SplitFiles(ActiveFile.SplitNumber).LocalPath) Then System.IO.File.Delete(SplitFiles(ActiveFile.SplitNumber).LocalPath)
            ' An empty FileName in the next slot marks the last split of the source file, so
            ' SplitFiles needs a slot after the last split. Each of the three source paths is
            ' deleted only if it is set and the file exists.
            If SplitFiles(ActiveFile.SplitNumber + 1).FileName = "" Then
                For Each f As String In {ActiveFile.OriginalFile, ActiveFile.SourcePDF, ActiveFile.ActiveImage}
                    If f <> "" AndAlso System.IO.File.Exists(f) Then System.IO.File.Delete(f)
                Next
            End If
            WriteLog("   Deleted in indexing: " & ActiveFile.OriginalFile)
            LoadNextFile()
        Catch ex As Exception
            ' On any failure the error is logged and LoadNextFile is skipped, so the same document
            ' stays on screen.
            WriteExceptionLog("btnDeleteDoc", ex.Message)
        End Try
    End Sub
End Class

''' <summary>
''' The numeric keypad of the index desktop (number and date fields): the form types the keys its events
''' hand out into the current field.
''' </summary>
Public Class NumericKeypad
    Inherits System.Windows.Forms.UserControl

    Public Event PadPress(ByVal outkey As String)
    Public Event BackspacePress()
    Public Event LeftPress()
    Public Event RightPress()

    Public Sub New()
        ' The keys are in keypad order, row by row. i Mod 3 gives the column and i \ 3 the row, on
        ' a 48-pixel pitch. For example, i = 10 (".") lands at column 1, row 3, which is (52,
        ' 148).
        Dim keys() As String = {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", ".", "/"}
        For i As Integer = 0 To keys.Length - 1
            ' Copying into k inside the loop gives each lambda its own key; capturing i would hand
            ' every key the loop's final value.
            Dim k As String = keys(i)
            AddKey(k, 4 + (i Mod 3) * 48, 4 + (i \ 3) * 48, 44, Sub() RaiseEvent PadPress(k))
        Next
        AddKey("<", 4, 196, 44, Sub() RaiseEvent LeftPress())
        AddKey(">", 52, 196, 44, Sub() RaiseEvent RightPress())
        AddKey("Back", 100, 196, 44, Sub() RaiseEvent BackspacePress())
        ' Hide only hides the keypad and raises no event.
        AddKey("Hide", 4, 244, 140, Sub() Visible = False)
        Size = New Size(148, 292)
        BackColor = Color.LightBlue
    End Sub

    Private Sub AddKey(ByVal caption As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal pressed As Action)
        Dim key As New Button With {.Text = caption, .Location = New Point(x, y), .Size = New Size(width, 44), .TabStop = False}
        ' Each button calls only the Action passed in for it.
        AddHandler key.Click, Sub() pressed()
        Controls.Add(key)
    End Sub
End Class
