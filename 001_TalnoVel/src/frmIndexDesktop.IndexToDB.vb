Imports System.IO
Imports GdPicture
Imports System.Threading
Imports System.Collections.Generic
Imports System.Net.Mail
Imports TalnoVel.ModuleComm
Imports System.Xml
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.IO
Imports O2S.Components.PDF4NET.PDFFile
Imports O2S.Components.PDF4NET.Actions
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET.Graphics.Fonts
Imports O2S.Components.PDF4NET.Graphics.Shapes
Imports O2S.Components.PDF4NET.Annotations
Imports O2S.Components.PDF4NET.Forms
Imports O2S.Components.PDF4NET.PDFDocument
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Globalization

Partial Public Class frmIndexDesktop
    Inherits Form

    ''' <summary>
    ''' Reads the field values from PanelIndexFile and builds the column and value lists for one
    ''' insert. It works out the destination path, writes optional CSV and XML sidecars and fills
    ''' the PDF metadata. On success it inserts the record, moves the document to its destination
    ''' and loads the next one. Controls are walked in panel order, and Cntr must follow LoadUI's
    ''' numbering from 1 so EditableControlTypes and ComboControlIsItemValueField line up.
    ''' </summary>
    Private Sub IndexToDB()
        Try

            Dim ComboText As String = ""
            Dim FieldValue As String = ""
            Dim SqlCmd As String = ""
            Dim SqlValue2 As String = ""
            Dim sFieldnameString As String = ""
            Dim sFieldString As String = ""
            Dim HiddenFieldString As String = ""
            Dim HiddenValueString As String = ""
            ' These arrays hold up to 101 entries. Shown fields fill them from slot 1 and hidden
            ' fields follow. Slot 0 stays Nothing, so the later loops over 0 to Cntr - 1 skip it
            ' through their IsNothing checks.
            Dim sFields(100) As String
            Dim sDBValue(100) As String
            Dim Cntr As Integer = 0
            Dim Str1 As String = ""
            Dim Str2 As String = ""
            Dim FieldName As String
            Dim FieldDB As String
            ButtonProps.NameMask = dfBarcode.FileRenameString
            ' The first text box whose tag appears anywhere in the rename mask sets Str1 to "%"
            ' plus its tag and Str2 to its text. With the mask "inv_%account" and a box tagged
            ' "Account" holding "A17", Str1 is "%Account" and Str2 is "A17".
            For Each ctl As Control In PanelIndexFile.Controls
                Str2 = ""
                If TypeOf ctl Is TextBox Then
                    If InStr(dfBarcode.FileRenameString.ToLower, ctl.Tag.tolower) > 0 Then
                        Str2 = ctl.Text
                        Str1 = "%" & ctl.Tag
                        Exit For
                    End If
                End If
            Next

            ButtonProps.SubFolder = dfBarcode.FolderString
            Dim naFolder As String = ButtonProps.SubFolder.ToLower()
            ' In a lowercased copy of the folder template, each text or list field whose tag
            ' occurs replaces its "%tag". With "%client\%year" and Client holding "Acme", the
            ' result is "Acme\%year". Date pickers are not used here.
            For Each ctl As Control In PanelIndexFile.Controls
                If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                    If InStr(ButtonProps.SubFolder.ToLower, ctl.Tag.tolower) > 0 Then
                        naFolder = Replace(naFolder, "%" & ctl.Tag.tolower, ctl.Text)
                    End If
                End If
            Next

            Dim Cnt60 As Integer = 0
            sFieldnameString = ""
            sFieldString = ""
            Cntr = 1
            Dim NewFileName As String

            ' Labels get no FieldName, so they add no values and do not move Cntr.
            For Each ctl As Control In PanelIndexFile.Controls
                FieldDB = ""
                FieldName = ""
                ComboText = ""
                FieldValue = ""

                If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Or TypeOf ctl Is DateTimePicker Then
                    If Not ctl.Tag Is Nothing Then
                        FieldName = ctl.Tag.ToString
                    End If
                End If

                ' Single quotes are doubled so the text can sit inside a SQL string literal.
                If TypeOf ctl Is DateTimePicker Then
                    If Mid(ctl.Name, 1, 9) = "txtValue_" Then
                        FieldDB = Replace(ctl.Text, "'", "''")
                        If IsNothing(FieldDB) Then
                            FieldDB = ""
                        End If
                    End If
                ElseIf TypeOf ctl Is TextBox Then
                    If Mid(ctl.Name, 1, 9) = "txtValue_" Then
                        FieldDB = Replace(ctl.Text, "'", "''")
                        If ButtonProps.IndexRepeatedTitles = True Then Cnt60 += 1
                        If IsNothing(FieldDB) Then
                            FieldDB = ""
                        End If
                    End If
                ElseIf TypeOf ctl Is ComboBox Then
                    Dim combo1 As ComboBox = ctl
                    If Mid(ctl.Name, 1, 10) = "combValue_" Then
                        FieldDB = Replace(ctl.Text, "'", "''")
                        FieldDB = Trim(FieldDB) 'Remove the leading space.
                        ' For value/display lists, FieldDB keeps the shown text and ComboText the
                        ' selected value.
                        ComboText = Replace(combo1.SelectedValue, "'", "''")
                    End If
                    'If the tag field contains "," then pick off the first set of values
                    'e.g  Staff_ID, Staff_Name
                    ' Staff_ID would be the field name
                    'Staff_ID would be stored in the index file
                    'Staff_Name would be the text displayed.
                    If InStr(FieldName, ",") > 0 Then
                        ' For a tag "Staff_ID, Staff_Name", the column Staff_ID gets the shown
                        ' text (FieldDB). The column " Staff_Name", with its leading space, gets
                        ' the selected value (ComboText) further down.
                        Dim sNameParts() As String
                        sNameParts = Split(FieldName, ",")
                        FieldName = sNameParts(0).ToString
                        FieldValue = sNameParts(1).ToString
                    End If
                End If

                ' A field with a blank value is left out of the insert but still moves Cntr on
                ' (see the Else below), so later fields keep their type slot.
                If FieldName <> "" And Trim(FieldDB) <> "" Then

                    If sFieldnameString <> "" Then
                        sFieldnameString = sFieldnameString & ","
                    End If
                    sFieldnameString = sFieldnameString & FieldName

                    If sFieldString <> "" Then
                        sFieldString = sFieldString & ","
                    End If
                    ' Numeric values go in unquoted. For value/display lists, the selected value
                    ' replaces the shown text. Parsing uses the invariant culture with
                    ' NumberStyles.Float, so "1.5" and "1e3" pass but "1,5" fails. A failure
                    ' leaves the method with nothing saved.
                    If EditableControlTypes(Cntr).ToLower = "numeric" Then
                        If FieldDB = "" Then FieldDB = "0"
                        If ComboControlIsItemValueField(Cntr) = True Then
                            If ComboText <> "" Then
                                FieldDB = ComboText
                            End If

                        End If
                        Dim NumericValue As Double
                        If Double.TryParse(FieldDB, NumberStyles.Float, CultureInfo.InvariantCulture, NumericValue) = False Then
                            ShowMessage("Please enter a valid number in the field: " & FieldName, False, False, True)
                            Exit Sub
                        End If
                        sFieldString = sFieldString & FieldDB

                    ElseIf EditableControlTypes(Cntr).ToLower = "date" Then
                        ' When IndexDateSource is set, the text must match that exact format under
                        ' en-US rules and is rewritten in IndexDateDest. Otherwise any text IsDate
                        ' accepts passes unchanged. The value is then wrapped in quotes for "sql"
                        ' and in # for any other database type.
                        FieldDB = Trim(FieldDB)
                        If FieldDB.Trim <> "" Then
                            If ButtonProps.IndexDateSource <> "" Then
                                Dim xx As DateTime
                                If DateTime.TryParseExact(FieldDB, ButtonProps.IndexDateSource, New CultureInfo("en-US"), DateTimeStyles.None, xx) = False Then
                                    ShowMessage("Please enter a valid date in the field: " & FieldName, False, False, True)
                                    Exit Sub
                                End If
                                FieldDB = xx.ToString(ButtonProps.IndexDateDest)
                            End If
                            If ButtonProps.IndexDateSource = "" AndAlso IsDate(FieldDB) = False Then
                                ShowMessage("Please enter a valid date in the field: " & FieldName, False, False, True)
                                Exit Sub
                            End If
                            If ButtonProps.IndexDBType.ToLower = "sql" Then
                                FieldDB = "'" & FieldDB & "'"
                            Else
                                FieldDB = "#" & FieldDB & "#"
                            End If
                            sFieldString = sFieldString & FieldDB.Trim

                        End If
                    Else
                        ' Any other type becomes a quoted string literal; its quotes were already
                        ' doubled above.
                        sFieldString = sFieldString & "'" & FieldDB & "'"
                    End If

                    'Add the value to the list of values
                    If Trim(FieldValue) <> "" Then
                        ' The second column of a comma tag gets the list's selected value as a
                        ' quoted string.
                        If sFieldnameString <> "" Then
                            sFieldnameString = sFieldnameString & ","
                        End If
                        sFieldnameString = sFieldnameString & FieldValue
                        If sFieldString <> "" Then
                            sFieldString = sFieldString & ","
                        End If
                        sFieldString = sFieldString & "'" & ComboText & "'"
                    End If

                    ' NewFileName is only tested for being non-empty. The replace in FieldDB is
                    ' case-sensitive, so only a lowercase "%tag" in a value is swapped for Str2.
                    NewFileName = Replace(ButtonProps.NameMask, Str1.ToLower, Str2)
                    If NewFileName <> "" And Str1 <> "" Then
                        'Replace the  file mask 
                        FieldDB = Replace(FieldDB, Str1.ToLower, Str2)
                    End If
                    'Build the array of database load values
                    sFields(Cntr) = FieldName
                    ' sDBValue holds strings and numbers without their SQL quotes, but dates keep
                    ' the quote or # wrapping added above. These are the values later written to
                    ' the XML file and the PDF properties.
                    sDBValue(Cntr) = FieldDB
                    Cntr = Cntr + 1
                Else
                    ' A named field with a blank value still takes its Cntr slot.
                    If FieldName <> "" Then Cntr = Cntr + 1
                End If

            Next

            Dim HiddenFieldName As String = ""
            Dim SubFolderPath As String = ""
            Dim FieldString As String

            ' FieldString flattens the value list by removing quotes, turning commas into "|" and
            ' double quotes into "_". For example, 'A17',42,'Acme' becomes A17|42|Acme. Commas
            ' inside a value also turn into "|".
            FieldString = Replace(sFieldString, "'", "")
            FieldString = Replace(FieldString, ",", "|")
            FieldString = Replace(FieldString, """", "_")

            Dim success As Boolean = True
            Dim OriginalFilename As String = ActiveFile.ActiveImage
            Dim TargetFilename As String = SplitFiles(ActiveFile.SplitNumber).FileName
            ' "%tag" placeholders in the split's name are filled from text and list fields,
            ' working on a lowercased copy of the name. DestinationPath is set only when some tag
            ' matches.
            If TargetFilename.Contains("%") Then
                For Each ctl As Control In PanelIndexFile.Controls
                    If TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                        If InStr(TargetFilename.ToLower, ctl.Tag.tolower) > 0 Then
                            TargetFilename = Replace(TargetFilename.ToLower, "%" & ctl.Tag.tolower, ctl.Text)
                            SplitFiles(ActiveFile.SplitNumber).DestinationPath = TargetFilename
                        End If
                    End If
                Next
            Else
                SplitFiles(ActiveFile.SplitNumber).DestinationPath = TargetFilename
            End If
            SplitFiles(ActiveFile.SplitNumber).IndexFields = FieldString
            ' A split without a file name falls back to the active image.
            If TargetFilename = "" Then TargetFilename = ActiveFile.ActiveImage
            ' The "%fields" mask renames the file on disk to its field values joined with "_", in
            ' the same folder and with the same extension, replacing any file already there.
            ' A17|42 becomes A17_42 plus the old extension.
            If ButtonProps.NameMask = "%fields" Then
                FieldString = Path.GetDirectoryName(TargetFilename) & "\" & Replace(FieldString, "|", "_") & Path.GetExtension(TargetFilename)

                If File.Exists(FieldString) Then
                    File.Delete(FieldString)
                End If
                File.Move(TargetFilename, FieldString)
                TargetFilename = FieldString
            Else
            End If

            ' After a rejected attempt this block is skipped and the earlier DestinationPath is
            ' kept.
            If blnRejectedOnce = False Then
                'Rename the file name if required
                If Str1 <> "" And Str2 <> "" Then
                    ' The mask gets the rename field's value and is then passed through
                    ' GetOutputString. The result is joined below with the destination folder and
                    ' an extension.
                    Dim tmpstr As String = Replace(ButtonProps.NameMask.ToLower, Str1.ToLower, Str2)
                    TargetFilename = mIndexFile.GetOutputString(tmpstr, "", "", False, "1")
                End If

                SubFolderPath = ""
                ' The extension depends only on SavetoPDF: .pdf when set, .tif otherwise.
                Dim fileExt As String = ".pdf"
                If ButtonProps.SavetoPDF = False Then
                    fileExt = ".tif"
                End If

                ' The folder template is resolved with FieldString, and again with the barcode
                ' string if it contains "%bar". The folder is created if missing, and the target
                ' becomes DestinationPath, the sub-folder, the name and the extension.
                If naFolder <> "" Then
                    SubFolderPath = Trim(naFolder)
                    SubFolderPath = mIndexFile.GetIndexDefault(SubFolderPath, TargetFilename, FieldString, "1")
                    If InStr(naFolder, "%bar") > 0 Then
                        SubFolderPath = mIndexFile.GetIndexDefault(SubFolderPath, TargetFilename, SplitFiles(ActiveFile.SplitNumber).BarcodeString, "1")
                    End If
                    ButtonProps.DestinationPathWithSubFolder = ButtonProps.DestinationPath & "\" & SubFolderPath
                    If Directory.Exists(ButtonProps.DestinationPathWithSubFolder) = False Then
                        Directory.CreateDirectory(ButtonProps.DestinationPathWithSubFolder)
                    End If
                    TargetFilename = ButtonProps.DestinationPathWithSubFolder & "\" & TargetFilename & fileExt
                Else
                    ButtonProps.DestinationPathWithSubFolder = ""
                    'Set the proposed destination path for the next file.
                    TargetFilename = ButtonProps.DestinationPath & "\" & TargetFilename & fileExt
                End If

                SplitFiles(ActiveFile.SplitNumber).DestinationPath = TargetFilename
            End If
            Dim HiddenValue As String = ""
            SqlValue2 = ""
            SqlCmd = ""
            HiddenFieldString = ""
            HiddenValueString = ""
            'process the hidden fields
            If ButtonProps.IndexProfileName.ToLower = "internal" Then
                ' The "internal" profile replaces the hidden fields from LoadUI with three fixed
                ' ones: file path, date and size placeholders, resolved in the loop below.
                arrHiddenFieldName.Clear()
                arrHiddenFieldType.Clear()
                arrHiddenFieldValue.Clear()
                arrHiddenFieldName.Add("FilePath")
                arrHiddenFieldType.Add("Text")
                arrHiddenFieldValue.Add("%FilePath")
                arrHiddenFieldName.Add("FileDate")
                arrHiddenFieldType.Add("Date")
                arrHiddenFieldValue.Add("%Date")
                arrHiddenFieldName.Add("FileSize")
                arrHiddenFieldType.Add("Numeric")
                arrHiddenFieldValue.Add("%fileSize")
            End If

            ' A "%filepath" field takes the final target path directly. Other fields go through
            ' GetIndexDefault; HiddenValue is always "" at this point.
            For Ndx As Integer = 0 To arrHiddenFieldName.Count - 1
                HiddenFieldName = arrHiddenFieldName(Ndx)

                If arrHiddenFieldValue(Ndx).tolower = "%filepath" Then
                    SubFolderPath = TargetFilename
                Else
                    SubFolderPath = mIndexFile.GetIndexDefault(CStr(arrHiddenFieldValue(Ndx)), TargetFilename, HiddenValue, "1")
                End If
                If HiddenFieldString <> "" Then
                    HiddenFieldString = HiddenFieldString & ","
                End If
                HiddenFieldString = HiddenFieldString & HiddenFieldName

                If HiddenValueString <> "" Then
                    HiddenValueString = HiddenValueString & ","
                End If
                ' The type names are compared case-sensitively. "Numeric" goes in unquoted, and
                ' "UniqueGUID" gets a new itemGUID value for each field. "[date/time]" becomes the
                ' database's current-time function, GETDATE() for sql and Now() otherwise.
                ' Everything else becomes a quoted string with doubled single quotes.
                If arrHiddenFieldType(Ndx) = "Numeric" Then
                    HiddenValueString = HiddenValueString & SubFolderPath
                ElseIf arrHiddenFieldType(Ndx) = "UniqueGUID" Then
                    SubFolderPath = itemGUID()
                    HiddenValueString = HiddenValueString & "'" & SubFolderPath & "'"
                Else
                    If LCase(SubFolderPath) = "[date/time]" Then
                        If LCase(ButtonProps.IndexDBType) = "sql" Then
                            SubFolderPath = "GETDATE()"
                        Else
                            SubFolderPath = "Now()"
                        End If
                        HiddenValueString = HiddenValueString & SubFolderPath
                    Else
                        HiddenValueString = HiddenValueString & "'" & Replace(SubFolderPath, "'", "''") & "'"
                    End If
                End If
                ' Hidden fields come after the shown ones, so the XML file and the PDF properties
                ' see them too.
                sFields(Cntr) = HiddenFieldName
                sDBValue(Cntr) = SubFolderPath
                Cntr = Cntr + 1

            Next

            ' Only the shown values pass through GetIndexDefault here. The hidden values are
            ' appended afterwards and are not resolved a second time.
            SqlCmd = sFieldnameString
            SqlValue2 = mIndexFile.GetIndexDefault(sFieldString, TargetFilename, HiddenValue, "1")

            'held over from the hidden values.
            If HiddenValueString <> "" And HiddenFieldString <> "" Then
                SqlCmd = SqlCmd & "," & HiddenFieldString
                SqlValue2 = SqlValue2 & "," & HiddenValueString
            End If

            ' The table defaults to "Documents" unless the profile names another.
            Dim indexTable As String = "Documents"
            If ButtonProps.indexTableName <> "" Then
                indexTable = ButtonProps.indexTableName
            End If

            ' The CSV file sits next to the target: the column list on one line, then the values
            ' with single quotes turned into double quotes.
            If ButtonProps.SaveToCSV = True Then
                Dim DelimiterName As String = Path.GetDirectoryName(TargetFilename) & "\" & Path.GetFileNameWithoutExtension(TargetFilename) & ".csv"
                Dim sdelims As StreamWriter = File.CreateText(DelimiterName)
                sdelims.WriteLine(SqlCmd)
                sdelims.WriteLine(Replace(SqlValue2, "'", """"))
                sdelims.Close()
            End If

            'Write the XML file if required, either save to the folder or save to the subfolder.

            If ButtonProps.SaveTOXML = True Then
                ' The XML file goes in XMLPath if that is set, otherwise in the target's folder.
                ' With a sub-folder template, the resolved sub-folder is created under XMLPath. A
                ' missing XMLPath closes the form before any record is inserted.
                Dim XMLFilePath As String
                If ButtonProps.SubFolder = "" Then
                    If ButtonProps.XMLPath <> "" Then
                        If Directory.Exists(ButtonProps.XMLPath) = False Then
                            ShowMessage("XML Path " & ButtonProps.XMLPath & " does not exist", False, False, True)
                            Close()
                            Exit Sub
                        End If

                        XMLFilePath = ButtonProps.XMLPath & "\" & Path.GetFileNameWithoutExtension(TargetFilename) & ".xml"
                    Else
                        XMLFilePath = Path.GetDirectoryName(TargetFilename) & "\" & Path.GetFileNameWithoutExtension(TargetFilename) & ".xml"
                    End If
                Else
                    'Get the XML Path from the selected.
                    Dim XMLSubFolder As String = mIndexFile.GetIndexDefault(ButtonProps.SubFolder, TargetFilename, FieldString, "1")
                    If ButtonProps.XMLPath <> "" Then
                        If Directory.Exists(ButtonProps.XMLPath) = False Then
                            ShowMessage("XML Path " & ButtonProps.XMLPath & " does not exist", False, False, True)
                            Close()
                            Exit Sub
                        End If

                        If Directory.Exists(ButtonProps.XMLPath & "\" & XMLSubFolder) = False Then
                            Directory.CreateDirectory(ButtonProps.XMLPath & "\" & XMLSubFolder)

                        End If
                        XMLFilePath = ButtonProps.XMLPath & "\" & XMLSubFolder & "\" & Path.GetFileNameWithoutExtension(TargetFilename) & ".xml"
                    Else
                        XMLFilePath = Path.GetDirectoryName(TargetFilename) & "\" & Path.GetFileNameWithoutExtension(TargetFilename) & ".xml"
                    End If
                End If

                ' For this database name, each non-empty value is written as its own element. Two
                ' fields are handled differently: the fourth comma-separated part of last_name
                ' becomes the attachment key and is not written as an element, and patient_id sets
                ' the key from locPatientID rather than from the field value.
                If LCase(ButtonProps.indexSQLDBName) = "dentrixsql" Then
                    Dim PatientID As String = ""
                    Dim sValue As String = ""
                    Dim xmlDelim As StreamWriter = File.CreateText(XMLFilePath)
                    xmlDelim.WriteLine("<?xml version=""1.0"" encoding=""utf-8"" ?>")
                    xmlDelim.WriteLine("<Document>")
                    For Ndx As Integer = 0 To Cntr - 1
                        If IsNothing(sDBValue.GetValue(Ndx)) Then
                            sValue = ""
                        Else
                            sValue = sDBValue.GetValue(Ndx)
                        End If
                        If sValue <> "" Then
                            If sFields(Ndx).ToLower = "last_name" Then
                                Dim NameParts() As String
                                NameParts = sValue.Split(","c)
                                If UBound(NameParts) >= 3 Then
                                    PatientID = NameParts(3)
                                End If

                            ElseIf IsNothing(sFields(Ndx)) = False Then
                                'Handle the patient ID
                                If sFields(Ndx) <> "patient_id" Then
                                    Dim HField As String
                                    HField = "<" & sFields(Ndx) & ">"
                                    HField = HField & System.Security.SecurityElement.Escape(sValue) & "</" & sFields(Ndx) & ">"
                                    xmlDelim.WriteLine(HField)
                                Else
                                    PatientID = sDBValue(Ndx)
                                    PatientID = locPatientID
                                End If
                            End If
                        End If
                    Next
                    xmlDelim.WriteLine("<Attachments>")
                    xmlDelim.WriteLine("<Attachment>")
                    xmlDelim.WriteLine("<Type>PATIENT</Type>")
                    xmlDelim.WriteLine("<Key>" & System.Security.SecurityElement.Escape(PatientID) & "</Key>")
                    xmlDelim.WriteLine("</Attachment>")
                    xmlDelim.WriteLine("</Attachments>")
                    xmlDelim.WriteLine("</Document>")
                    xmlDelim.Close()
                    Try
                        Dim IndexResult = String.Empty
                    Catch ex As Exception

                    End Try
                Else
                    ' Generic XML numbers the elements index1, index2 and so on over the filled
                    ' slots only, each carrying the field name as an attribute. A filepath entry
                    ' is given the final target path before it is written.
                    Dim xmlDelim As StreamWriter = File.CreateText(XMLFilePath)
                    xmlDelim.WriteLine("<?xml version=""1.0"" ?>")
                    xmlDelim.WriteLine("<Index>")
                    Dim sCount As Integer = 0
                    Dim secondValue As String
                    For Ndx As Integer = 0 To Cntr - 1
                        secondValue = "<index" & sCount + 1
                        If Not IsNothing(sFields(Ndx)) Then
                            If sFields(Ndx).ToLower = "filepath" Then
                                'Supply the file name
                                sDBValue(Ndx) = TargetFilename
                            End If
                            secondValue = secondValue & " name=""" & sFields(Ndx) & """>" & System.Security.SecurityElement.Escape(sDBValue(Ndx)) & "</index" & sCount + 1 & ">"
                            xmlDelim.WriteLine(secondValue)
                            sCount += 1
                        End If
                    Next
                    xmlDelim.WriteLine("</Index>")
                    xmlDelim.Close()
                End If
            End If

            ' The loop runs once. Subject or doctype, author or client, keywords and title go into
            ' the PDF header, matched case-insensitively; a later field overwrites an earlier one.
            While True

                'Add metadata values to the PDF file properties.
                For Ndx As Integer = 0 To Cntr - 1
                    If IsNothing(sFields(Ndx)) Then Continue For
                    If sFields(Ndx).ToLower = "subject" Or sFields(Ndx).ToLower = "doctype" Then
                        myPDFHeader.Subject = sDBValue(Ndx)
                    Else
                        If sFields(Ndx).ToLower = "author" Or sFields(Ndx).ToLower = "client" Then
                            myPDFHeader.Author = sDBValue(Ndx)
                        Else
                            If sFields(Ndx).ToLower = "keywords" Then
                                myPDFHeader.Keywords = sDBValue(Ndx)
                            Else

                                If sFields(Ndx).ToLower = "title" Then
                                    myPDFHeader.Title = sDBValue(Ndx)
                                End If
                            End If
                        End If
                    End If
                Next
                Exit While
            End While

            Dim InsertCmd As String
            Dim SqlCmd2 As String
            ' IndexDBType picks the insert route. "sql" sends the full INSERT through
            ' InsertRecord. "sp" and "odbc" hand the column list, plus the value list for "sp", to
            ' their own helpers. "xls" needs the workbook named by indexTableName next to
            ' IndexDBName. Any other type uses the file named by IndexDBName.
            If ButtonProps.SavetoDB = True Then

                Try
                    InsertCmd = "INSERT INTO " & indexTable & " (" & SqlCmd & " ) VALUES (" & SqlValue2 & " )"
                    WriteLog("   " & InsertCmd)
                    If LCase(ButtonProps.IndexDBType) = "sql" Then
                        SqlCmd2 = "Server=" + ButtonProps.indexSQLServer + ";Database=" + ButtonProps.indexSQLDBName + ";User ID=" & ButtonProps.indexSQLLoginName + ";Password=" & ButtonProps.indexSQLPassword + ";"
                        If mIndexFile.InsertRecord(InsertCmd, SqlCmd2, "sql") = False Then
                            success = False
                        End If
                    ElseIf LCase(ButtonProps.IndexDBType) = "sp" Then

                        SqlCmd2 = "host=" + ButtonProps.indexSQLServer + ";Database=" + ButtonProps.indexSQLDBName + ";User ID=" & ButtonProps.indexSQLLoginName + ";Password=" & ButtonProps.indexSQLPassword + ";"
                        If mIndexFile.InsertSPRecord(SqlCmd, SqlValue2, TargetFilename) = False Then
                            success = False
                        End If
                    ElseIf LCase(ButtonProps.IndexDBType) = "odbc" Then

                        SqlCmd2 = "UID=" + ButtonProps.indexSQLLoginName + ";PWD=" + ButtonProps.indexSQLPassword + ";Database=" + ButtonProps.indexSQLDBName + ";host=" + ButtonProps.indexSQLServer + ";DSN=c-treeACE ODBC Driver;port=6597"
                        InsertCmd = "Insert into admin.v_document_types (doctype_desc) VALUES ('test');"
                        If mIndexFile.InsertODBCRecord(SqlCmd, SqlCmd2, TargetFilename) = False Then
                            success = False
                        End If
                    ElseIf LCase(ButtonProps.IndexDBType) = "cabinet" Then


                    ElseIf LCase(ButtonProps.IndexDBType) = "xls" Then
                        'Writing to excel.

                        InsertCmd = "INSERT INTO  (" & SqlCmd & " ) VALUES (" & SqlValue2 & " )"
                        ' With no workbook present, the method stops at this point. The document
                        ' stays loaded and the CSV or XML files written above remain.
                        If File.Exists(Path.GetDirectoryName(mIndexFile.IndexDBName) & "\" & ButtonProps.indexTableName) = False Then
                            success = False
                            ShowMessage("DBInsert error, XLS file does not exist", False, False, True)

                            Exit Sub
                        End If
                        SqlCmd2 = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.GetDirectoryName(mIndexFile.IndexDBName) & "\" & ButtonProps.indexTableName & "; Extended Properties=Excel 8.0;"

                        If mIndexFile.InsertRecord(InsertCmd, SqlCmd2, TargetFilename) = False Then
                            success = False
                        End If
                    Else

                        SqlCmd2 = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mIndexFile.IndexDBName & "; User Id=; Password="

                        If mIndexFile.InsertRecord(InsertCmd, SqlCmd2, "access") = False Then
                            success = False
                        End If

                    End If
                Catch ex As Exception
                    ' If an insert throws, a fallback row goes to the IndexDBName file. With
                    ' hidden fields it carries Title 'Rejected' plus only the hidden values;
                    ' otherwise it reuses the same columns. success becomes False only if that
                    ' insert also fails.
                    If HiddenFieldString <> "" And HiddenValueString <> "" Then
                        SqlCmd = "Title," & HiddenFieldString
                        SqlValue2 = "'Rejected' ," & HiddenValueString
                    End If

                    InsertCmd = "INSERT INTO " & indexTable & " (" & SqlCmd & " ) VALUES (" & SqlValue2 & " )"
                    SqlCmd2 = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mIndexFile.IndexDBName & "; User Id=; Password="

                    If mIndexFile.InsertRecord(InsertCmd, SqlCmd2, "access") = False Then
                        success = False
                    End If

                    ModuleComm.WriteExceptionLog("IndexToDB", ex.Message)

                    ShowMessage("DBInsert error, Rejected record created" & ActiveFile.ActiveImage, False, False, True)
                End Try
            End If

            Dim Result As MsgBoxResult


            ' success stays True unless an insert helper reported a failure. The viewer is closed
            ' first so the document file is not held open while it is copied or deleted.
            If success = True Then
                If Not TargetFilename = ActiveFile.OriginalFile Then
                    GDImaging.ClearGdPicture()
                    GdViewer1.CloseDocument()
                    GdViewer1.Clear()
                    Application.DoEvents()
                End If
                GdViewer1.CloseDocument()

                ' When the split's file already is its destination, nothing is copied.
                If SplitFiles(ActiveFile.SplitNumber).FileName = SplitFiles(ActiveFile.SplitNumber).DestinationPath Then
                Else

                    If Not SplitFiles(ActiveFile.SplitNumber).DestinationPath = "" Then
                        If File.Exists(SplitFiles(ActiveFile.SplitNumber).LocalPath) = True Then

                            ' With PDFAppendToExisting set, the pages are appended to an existing
                            ' destination, or the file is copied if there is none. Otherwise the
                            ' destination is replaced, and a local file ending exactly in ".pdf"
                            ' first gets the header properties collected above.
                            If ButtonProps.PDFAppendToExisting = True Then
                                If File.Exists(SplitFiles(ActiveFile.SplitNumber).DestinationPath) = True Then
                                    AppendPDF(SplitFiles(ActiveFile.SplitNumber).LocalPath, SplitFiles(ActiveFile.SplitNumber).DestinationPath)
                                Else
                                    File.Copy(SplitFiles(ActiveFile.SplitNumber).LocalPath, SplitFiles(ActiveFile.SplitNumber).DestinationPath, True)
                                End If
                            Else
                                If File.Exists(SplitFiles(ActiveFile.SplitNumber).DestinationPath) = True Then
                                    File.Delete(SplitFiles(ActiveFile.SplitNumber).DestinationPath)
                                End If
                                If Path.GetExtension(SplitFiles(ActiveFile.SplitNumber).LocalPath) = ".pdf" Then
                                    ModuleExtractnSplit.gdSavePDFProperties(SplitFiles(ActiveFile.SplitNumber).LocalPath, myPDFHeader)
                                End If
                                File.Copy(SplitFiles(ActiveFile.SplitNumber).LocalPath, SplitFiles(ActiveFile.SplitNumber).DestinationPath, True)

                            End If
                            ' The local copy is deleted only once the destination exists.
                            If File.Exists(SplitFiles(ActiveFile.SplitNumber).DestinationPath) = True Then
                                File.Delete(SplitFiles(ActiveFile.SplitNumber).LocalPath)
                            End If

                            ' For this database name, an external filing utility is started from
                            ' the path found in the registry, with the quoted target as its
                            ' argument. The method then waits one second.
                            If LCase(ButtonProps.indexSQLDBName) = "dentrixsql" Then
                                Try
                                    Dim dentalXPath As String = String.Empty
                                    Dim DocDbPath As String
                                    Dim DocDbFile As String
                                    ' IntPtr.Size picks which registry key path is read.
                                    If IntPtr.Size = 4 Then
                                        DocDbPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Dentrix Dental Systems, Inc.\Dentrix\General", "ExePath", VariantType.Null)
                                    Else
                                        DocDbPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Dentrix Dental Systems, Inc.\Dentrix\General", "ExePath", VariantType.Null)
                                    End If
                                    DocDbFile = """" & TargetFilename & """"

                                    GdViewer1.CloseDocument()
                                    Process.Start(DocDbPath & "document.unfiledutility.exe", DocDbFile)

                                    System.Threading.Thread.Sleep(1000)

                                Catch ex As Exception
                                    ModuleComm.WriteExceptionLog("IndexToDB", ex.Message)
                                    ShowMessage("Document filing error " & ex.Message, False, False, True)
                                End Try
                            End If
                            ActiveFile.SourcePDF = ""

                        Else
                            WriteLog("   Local File not found")
                        End If
                    End If

                    If ButtonProps.UploadToHttp = True Then
                    End If

                    ' After the last split, the source files are deleted, as the delete button
                    ' does.
                    If SplitFiles(ActiveFile.SplitNumber + 1).FileName = "" Then

                        If File.Exists(ActiveFile.OriginalFile) = True Then
                            File.Delete(ActiveFile.OriginalFile)
                        End If
                        If File.Exists(ActiveFile.SourcePDF) Then
                            File.Delete(ActiveFile.SourcePDF)
                            ActiveFile.SourcePDF = ""
                        End If
                        If File.Exists(ActiveFile.ActiveImage) Then
                            File.Delete(ActiveFile.ActiveImage)

                            ActiveFile.SourcePDF = ""
                        End If
                    End If
                End If

                Try

                Catch ex As Exception
                End Try
                ' blnRejectedOnce is cleared only after moving on, so the next document builds its
                ' destination afresh.
                LoadNextFile()
                blnRejectedOnce = False
            Else
                If (1 = 0) Then
                    Result = ShowMessage("There was an error indexing this file!  Do you want to reject it?" + vbNewLine + vbNewLine + "Select Yes to reject this file or No to fix the index values and try again.", True, True, False)
                    If (Result = MsgBoxResult.Yes) Then
                        If File.Exists(ActiveFile.OriginalFile) Then
                            File.Move(ActiveFile.OriginalFile, ActiveFile.OriginalFile + ".reject")
                        End If
                        If File.Exists(ActiveFile.ActiveImage) Then
                            File.Move(ActiveFile.ActiveImage, ActiveFile.ActiveImage + ".reject")

                        End If
                        docCount = docCount + 1
                        LoadNextFile()
                        blnRejectedOnce = False
                    Else
                        blnRejectedOnce = True
                    End If
                End If
            End If

        Catch ex As Exception
            ' Anything thrown outside the inner handlers is logged and shown. Files already
            ' written, moved or deleted before the error stay as they are.
            ModuleComm.WriteExceptionLog("IndextoDB", Err.Description)
            ShowMessage("Index Record error" & Err.Description, False, False, True)


        End Try
    End Sub

End Class
