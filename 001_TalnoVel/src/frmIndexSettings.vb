' Lets the user view and maintain the field list of one named index profile stored in a dbindex
' table, in either SQL Server or an Access file reached through Jet OLE DB. On load the form picks
' a connection string from shared module-level settings and, when editing an existing profile,
' reads the fields ordered by DisplayOrder into a nine-column ListView. Add and Edit open
' frmIndexField as a modal dialog and read back a single "|||"-delimited string from a shared
' variable. Delete removes the row from the database at once, while Up and Down only reorder the
' list; Save then writes each row's list position back as its DisplayOrder.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports TalnoVel.mIndexFile

Public Class frmIndexSettings
    ''' <summary>
    ''' Chosen in the Load handler and reused by the delete and save handlers, so Load must run
    ''' before any button can use it.
    ''' </summary>
    Dim ConnString As String
    Dim DBName As String
    ''' <summary>
    ''' Set by the Up and Down buttons; Save uses it to decide whether the dialog result is set
    ''' before or after the order update.
    ''' </summary>
    Dim bOrderChanged As Boolean = False

    Private Sub frmIndexSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default target is the Access settings file. It is replaced only when the profile
        ' uses internal profiles with a recognised database type.
        DBName = SettingDatabaseFile
        ConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBName & "; User Id=; Password="

        If ButtonProps.IndexUsingInternalProfiles = True Then
            ' The type string is compared in lower case, so "SQL" and "Access" match regardless of
            ' case. Any other value leaves the Access settings file connection in place.
            If ButtonProps.IndexDBType.ToLower = "sql" Then
                ConnString = "Server=" & ButtonProps.indexSQLServer & _
                        ";Database=" & ButtonProps.indexSQLDBName & _
                        ";User ID=" & ButtonProps.indexSQLLoginName & _
                        ";Password=" & ButtonProps.indexSQLPassword & ";"


            ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                DBName = ButtonProps.IndexDBName
                ConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBName & "; User Id=; Password="
            End If
        End If


        ' The nine headers line up with the item text plus eight subitems that LoadFieldList and
        ' cmdAdd_Click create, in that order.
        ListView1.Columns.Add("Field Name", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Data Type", 60, HorizontalAlignment.Left)
        ListView1.Columns.Add("Default Value", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Show", 42, HorizontalAlignment.Left)
        ListView1.Columns.Add("Display Name", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Input Type", 70, HorizontalAlignment.Left)
        ListView1.Columns.Add("Allow Changes", 90, HorizontalAlignment.Left)
        ListView1.Columns.Add("Mandatory", 63, HorizontalAlignment.Left)
        ListView1.Columns.Add("Validation Rule", 100, HorizontalAlignment.Left)

        ' A new profile has no stored fields yet, so the list is loaded only in edit mode.
        If tempIndexMode = "NEW" Then
            Me.Text = "New Index Field Settings: '" & tempIndexName & "'"
            lblTitle.Text = "Index Fields for '" & tempIndexName & "'"
        Else
            Me.Text = "Edit Index Field Settings"
            lblTitle.Text = "Index Fields for '" & tempIndexName & "'"
            LoadFieldList()
        End If

        ' Nothing is selected yet, so this disables Edit, Delete, Up and Down until a row is
        ' picked.
        enableButtons()
        ToolTip1.SetToolTip(cmdAdd, "Add a New Field")
        ToolTip1.SetToolTip(cmdEdit, "Edit the Selected Field")
        ToolTip1.SetToolTip(cmdDelete, "Delete the Selected Field")
        ToolTip1.SetToolTip(cmdUp, "Move Up Display Order")
        ToolTip1.SetToolTip(cmdDown, "Move Down Display Order")
    End Sub
    ''' <summary>
    ''' The four buttons all act on the first selected row, so they share the same "anything
    ''' selected" test.
    ''' </summary>
    Private Sub enableButtons()
        cmdEdit.Enabled = ListView1.SelectedItems.Count > 0
        cmdDelete.Enabled = ListView1.SelectedItems.Count > 0
        cmdUp.Enabled = ListView1.SelectedItems.Count > 0
        cmdDown.Enabled = ListView1.SelectedItems.Count > 0
    End Sub
    ''' <summary>
    ''' Reads the profile's rows from dbindex into the ListView and, as a side effect, leaves
    ''' tempFieldMaxOrder at the last row's DisplayOrder. Because the query sorts by that column,
    ''' this is the highest value. With no rows, tempFieldMaxOrder is left unchanged.
    ''' </summary>
    Private Sub LoadFieldList()
        Try

            Dim ItemLV As ListViewItem
            Dim SubItems(8) As ListViewItem.ListViewSubItem
            Dim I As Integer, NumberOfFields As Integer
            Dim ds As New DataSet()
            Dim da As OleDbDataAdapter
            Dim dr As DataRow
            Dim FieldName As String = ""
            Dim DataType As String = ""
            Dim DefaultValue As String = ""
            Dim DisplayName As String = ""
            Dim InputType As String = ""
            Dim AllowChanges As String = ""
            Dim Mandatory As String = ""
            Dim FmtString As String
            Dim sql As String
            ' A blank profile name falls back to "Default", so the query and the later delete and
            ' save statements use that name.
            tempIndexName = ButtonProps.IndexProfileName
            If tempIndexName = "" Then tempIndexName = "Default"
            ' The profile name is passed as a parameter rather than joined into the text. OleDb
            ' matches parameters by position, which is fine here because there is only one.
            sql = "Select * from dbindex where IndexName=@IndexName order by DisplayOrder"
            If ButtonProps.IndexUsingInternalProfiles = True Then
                If ButtonProps.IndexDBType.ToLower = "sql" Then
                    ' The connection string is rebuilt here as well as in Load, so this method
                    ' still picks the right database when it is called on its own.
                    ConnString = "Server=" & ButtonProps.indexSQLServer & _
                        ";Database=" & ButtonProps.indexSQLDBName & _
                        ";User ID=" & ButtonProps.indexSQLLoginName & _
                        ";Password=" & ButtonProps.indexSQLPassword & ";"

                    Dim SQLda As New SqlDataAdapter(sql, ConnString)
                    SQLda.SelectCommand.Parameters.AddWithValue("@IndexName", tempIndexName)
                    SQLda.Fill(ds)
                ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                    DBName = ButtonProps.IndexDBName
                    ConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBName & "; User Id=; Password="
                    da = New OleDbDataAdapter(sql, ConnString)
                    da.SelectCommand.Parameters.AddWithValue("@IndexName", tempIndexName)
                    da.Fill(ds)
                End If
            Else

                da = New OleDbDataAdapter(sql, ConnString)
                da.SelectCommand.Parameters.AddWithValue("@IndexName", tempIndexName)
                da.Fill(ds)
            End If

            ' A table with a column count other than 15 is taken to lack RegexRule, and
            ' InsertColumn is asked to add it to the database table.
            NumberOfFields = ds.Tables(0).Columns.Count
            If NumberOfFields <> 15 Then InsertColumn("RegexRule", ConnString, ButtonProps.IndexDBType.ToLower)
            ' The in-memory table also gets the column, so the dr.Item("RegexRule") read below
            ' does not throw on a table that was read before the column existed.
            If Not ds.Tables(0).Columns.Contains("RegexRule") Then ds.Tables(0).Columns.Add("RegexRule")

            For I = 0 To ds.Tables(0).Rows.Count - 1
                dr = ds.Tables(0).Rows(I)
                FieldName = dr.Item("FieldName").ToString
                ItemLV = New ListViewItem(FieldName.ToString)
                ListView1.Items.Add(ItemLV)
                SubItems(0) = New ListViewItem.ListViewSubItem(ItemLV, dr.Item("DataType").ToString)
                SubItems(1) = New ListViewItem.ListViewSubItem(ItemLV, dr.Item("DefaultValue").ToString)
                ' A null or false ShowUI shows "No" and blanks every UI-related column. Only when
                ' ShowUI is true are display name, input type, allow-changes, mandatory and rule
                ' filled in.
                If Not IsDBNull(dr.Item("ShowUI")) AndAlso CBool(dr.Item("ShowUI")) Then
                    SubItems(2) = New ListViewItem.ListViewSubItem(ItemLV, "Yes")
                    SubItems(3) = New ListViewItem.ListViewSubItem(ItemLV, dr.Item("DisplayName").ToString)
                    SubItems(4) = New ListViewItem.ListViewSubItem(ItemLV, dr.Item("InputBoxType").ToString)
                    ' A null AllowModify is shown as "No", the same as an explicit false.
                    If Not IsDBNull(dr.Item("AllowModify")) Then
                        If CBool(dr.Item("AllowModify")) = True Then
                            SubItems(5) = New ListViewItem.ListViewSubItem(ItemLV, "Yes")
                        Else
                            SubItems(5) = New ListViewItem.ListViewSubItem(ItemLV, "No")
                        End If
                    Else
                        SubItems(5) = New ListViewItem.ListViewSubItem(ItemLV, "No")
                    End If

                    If Not IsDBNull(dr.Item("Required")) Then
                        If CBool(dr.Item("Required")) Then
                            SubItems(6) = New ListViewItem.ListViewSubItem(ItemLV, "Yes")
                        Else
                            SubItems(6) = New ListViewItem.ListViewSubItem(ItemLV, "No")
                        End If
                    Else
                        SubItems(6) = New ListViewItem.ListViewSubItem(ItemLV, "No")
                    End If
                    SubItems(7) = New ListViewItem.ListViewSubItem(ItemLV, dr.Item("RegexRule").ToString)
                Else
                    SubItems(2) = New ListViewItem.ListViewSubItem(ItemLV, "No")
                    SubItems(3) = New ListViewItem.ListViewSubItem(ItemLV, "")
                    SubItems(4) = New ListViewItem.ListViewSubItem(ItemLV, "")
                    SubItems(5) = New ListViewItem.ListViewSubItem(ItemLV, "")
                    SubItems(6) = New ListViewItem.ListViewSubItem(ItemLV, "") 'Mandatory
                    SubItems(7) = New ListViewItem.ListViewSubItem(ItemLV, "")
                End If
                ' The subitems are added in array order after the field name, so SubItems(0) lands
                ' under "Data Type" and SubItems(7) under "Validation Rule".
                ItemLV.SubItems.AddRange(SubItems)
                tempFieldMaxOrder = CInt(dr.Item("DisplayOrder"))
            Next

        Catch ex As Exception
            ' Any failure, including a missing table or a bad connection, is only reported. The
            ' list keeps whatever rows were added before the error.
            MsgBox("Error Loading Index Fields: " & Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected row by swapping the text of every subitem with its neighbour, so the
    ''' ListViewItem objects themselves stay at their indexes. For example, moving index 2 up swaps
    ''' all texts of rows 1 and 2, then selects row 1. Nothing happens at the top edge when moving
    ''' up or at the bottom edge when moving down.
    ''' </summary>
    Private Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
        Dim intSelectedIndex As Integer
        With lv
            intSelectedIndex = .SelectedItems(0).Index

            If moveUp Then
                If intSelectedIndex = 0 Then
                    Exit Sub
                End If

                ' The column count of the selected row is used for both rows, so the loop relies
                ' on neighbouring rows having the same number of subitems.
                For i As Integer = 0 To .Items(intSelectedIndex).SubItems.Count - 1
                    Dim strText As String = .Items(intSelectedIndex - 1).SubItems(i).Text
                    .Items(intSelectedIndex - 1).SubItems(i).Text = .Items(intSelectedIndex).SubItems(i).Text
                    .Items(intSelectedIndex).SubItems(i).Text = strText
                Next

                ' The selection follows the moved text so that repeated clicks keep moving the
                ' same field.
                .Items(intSelectedIndex - 1).Selected = True
                .Refresh()
                .Focus()

            Else
                If intSelectedIndex = .Items.Count - 1 Then
                    Exit Sub
                End If

                For i As Integer = 0 To .Items(intSelectedIndex).SubItems.Count - 1
                    Dim strText As String = .Items(intSelectedIndex + 1).SubItems(i).Text
                    .Items(intSelectedIndex + 1).SubItems(i).Text = .Items(intSelectedIndex).SubItems(i).Text
                    .Items(intSelectedIndex).SubItems(i).Text = strText
                Next

                .Items(intSelectedIndex + 1).Selected = True
                .Refresh()
                .Focus()

            End If
        End With
    End Sub
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        MoveListViewItem(ListView1, True)
        ' The database is untouched here; the new order is written only when Save is clicked.
        bOrderChanged = True
    End Sub
    Private Sub cmdDownl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        MoveListViewItem(ListView1, False)
        bOrderChanged = True
    End Sub
    ''' <summary>
    ''' Opens frmIndexField in NEW mode and builds a row from its reply in tempFieldNameReturn. For
    ''' example, "Amount|||Number|||0" gives the text "Amount", SubItems(0)="Number",
    ''' SubItems(1)="0", and leaves the other subitems blank. A cancelled dialog adds nothing.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim FieldProps() As String
        Dim SubItems(7) As ListViewItem.ListViewSubItem
        Dim ItemLV As ListViewItem
        Dim J As Integer
        tempFieldMode = "NEW"
        ' The return variable is cleared before the dialog opens, so a stale reply from an earlier
        ' add or edit is never reused.
        tempFieldNameReturn = ""
        Dim frmAddIndex As New frmIndexField
        If frmAddIndex.ShowDialog = Windows.Forms.DialogResult.OK Then
            FieldProps = Split(tempFieldNameReturn, "|||")
            ItemLV = New ListViewItem(FieldProps(0))
            ListView1.Items.Add(ItemLV)
            ' Every subitem starts blank so that a reply with fewer parts still yields a full row
            ' of eight subitems.
            SubItems(0) = New ListViewItem.ListViewSubItem(ItemLV, "") 'DataType
            SubItems(1) = New ListViewItem.ListViewSubItem(ItemLV, "") 'DefaultValue
            SubItems(2) = New ListViewItem.ListViewSubItem(ItemLV, "") 'ShowInEdit
            SubItems(3) = New ListViewItem.ListViewSubItem(ItemLV, "") 'DisplayName
            SubItems(4) = New ListViewItem.ListViewSubItem(ItemLV, "") 'FieldTypeFlag
            SubItems(5) = New ListViewItem.ListViewSubItem(ItemLV, "")
            SubItems(6) = New ListViewItem.ListViewSubItem(ItemLV, "")
            SubItems(7) = New ListViewItem.ListViewSubItem(ItemLV, "")

            ' Part J of the reply goes to subitem J-1, because part 0 is already the item text.
            For J = 1 To UBound(FieldProps)
                SubItems(J - 1) = New ListViewItem.ListViewSubItem(ItemLV, FieldProps(J))
            Next
            ItemLV.SubItems.AddRange(SubItems)
        End If

        ' For a new profile, tempIndexNameReturn carries the profile name only while the list
        ' holds at least one field; otherwise it is blank.
        If tempIndexMode = "NEW" Then
            ' In case, the user did not add any fields, if any fields created, change the mode so index can be created. 
            If ListView1.Items.Count > 0 Then
                tempIndexNameReturn = tempIndexName
            Else
                tempIndexNameReturn = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected field's row for this profile from dbindex after a yes/no prompt, then
    ''' removes it from the list. The delete is committed immediately, so Cancel on this form does
    ''' not bring it back.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim sMessage As String
        Dim sqlDelete As String
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        sMessage = "Are you sure you want to delete the field '" & ListView1.SelectedItems(0).Text & "' ?"
        If MsgBox(sMessage, vbQuestion + vbYesNo) = MsgBoxResult.No Then Exit Sub

        Dim thisCommand As New OleDbCommand()
        Dim thisConnection As New OleDbConnection()
        Dim thisConnectionsql As New SqlConnection()

        Try
            If ButtonProps.IndexUsingInternalProfiles = True Then

                If ButtonProps.IndexDBType.ToLower = "sql" Then
                    ' SQL Server takes "Delete from", while the Access branches use Jet's "Delete
                    ' * from" form.
                    sqlDelete = "Delete from dbindex Where IndexName = @IndexName and FieldName=@FieldName"
                    Dim thisCommandsql As New SqlCommand()
                    thisConnectionsql.ConnectionString = ConnString
                    thisConnectionsql.Open()
                    thisCommandsql.Connection = thisConnectionsql
                    thisCommandsql.CommandText = sqlDelete
                    ' A Nothing profile name is sent as an empty string instead of a null
                    ' parameter.
                    thisCommandsql.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                    thisCommandsql.Parameters.AddWithValue("@FieldName", ListView1.SelectedItems(0).Text)
                    thisCommandsql.ExecuteNonQuery()
                    thisConnectionsql.Close()
                ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                    sqlDelete = "Delete * from dbindex Where IndexName = @IndexName and FieldName=@FieldName"
                    thisConnection.ConnectionString = ConnString
                    thisConnection.Open()
                    thisCommand.Connection = thisConnection
                    thisCommand.CommandText = sqlDelete
                    ' OleDb binds parameters by position, so they must be added in the same order
                    ' as the placeholders: IndexName, then FieldName.
                    thisCommand.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                    thisCommand.Parameters.AddWithValue("@FieldName", ListView1.SelectedItems(0).Text)
                    thisCommand.ExecuteNonQuery()

                    thisConnection.Close()
                End If

            Else
                sqlDelete = "Delete * from dbindex Where IndexName = @IndexName and FieldName=@FieldName"
                thisConnection.ConnectionString = ConnString
                thisConnection.Open()
                thisCommand.Connection = thisConnection
                thisCommand.CommandText = sqlDelete
                thisCommand.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                thisCommand.Parameters.AddWithValue("@FieldName", ListView1.SelectedItems(0).Text)
                thisCommand.ExecuteNonQuery()

                thisConnection.Close()
            End If

            ' The row is removed from the list only after ExecuteNonQuery returns. If the delete
            ' throws, the list still matches the database.
            ListView1.Items.Remove(ListView1.Items(ListView1.SelectedItems(0).Index))

        Catch ex As Exception
            ' Both connection objects are checked because only one of them was opened, depending
            ' on the branch taken.
            If thisConnection.State = ConnectionState.Open Then thisConnection.Close()
            If thisConnectionsql.State = ConnectionState.Open Then thisConnectionsql.Close()
            MsgBox("Delete Field Error:" & Err.Description, MsgBoxStyle.Exclamation)
        End Try

        ' The same rule as in cmdAdd_Click: the profile name is returned only while fields remain
        ' in the list.
        If tempIndexMode = "NEW" Then
            ' In case, the user did not add any fields, if any fields created, change the mode so index can be created. 
            If ListView1.Items.Count > 0 Then
                tempIndexNameReturn = tempIndexName
            Else
                tempIndexNameReturn = ""
            End If
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        enableButtons()
    End Sub
    ''' <summary>
    ''' Opens frmIndexField in EDIT mode for the selected field, whose name is passed in through
    ''' tempFieldName. It then writes the "|||"-delimited reply back into that row. A cancelled
    ''' dialog leaves the row unchanged.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        Dim FieldProps() As String
        Dim J As Integer

        tempFieldName = ListView1.SelectedItems(0).Text
        Dim frmEditIndex As New frmIndexField
        tempFieldMode = "EDIT"
        tempFieldNameReturn = ""

        If frmEditIndex.ShowDialog = Windows.Forms.DialogResult.OK Then
            FieldProps = Split(tempFieldNameReturn, "|||")
            ' J is the highest index in the reply. A reply with at most five parts (J of 4 or
            ' less) clears subitems 5 to 7 instead of filling them.
            J = UBound(FieldProps)
            ListView1.SelectedItems(0).Text = FieldProps(0)
            ListView1.SelectedItems(0).SubItems(1).Text = FieldProps(1)
            ListView1.SelectedItems(0).SubItems(2).Text = FieldProps(2)
            ListView1.SelectedItems(0).SubItems(3).Text = FieldProps(3)
            ListView1.SelectedItems(0).SubItems(4).Text = FieldProps(4)
            If J > 4 Then
                ListView1.SelectedItems(0).SubItems(5).Text = FieldProps(5)
                ListView1.SelectedItems(0).SubItems(6).Text = FieldProps(6)
                ListView1.SelectedItems(0).SubItems(7).Text = FieldProps(7)
                ListView1.SelectedItems(0).SubItems(8).Text = FieldProps(8)
            Else
                ListView1.SelectedItems(0).SubItems(5).Text = ""
                ListView1.SelectedItems(0).SubItems(6).Text = ""
                ListView1.SelectedItems(0).SubItems(7).Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each list row's position as its DisplayOrder, so three rows A, C, B are saved as A=0,
    ''' C=1, B=2. The field and profile names are parameters, and only the integer index is joined
    ''' into the statement text.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim thisCommand As New OleDbCommand()
        Dim thisConnection As New OleDbConnection()
        Dim thisConnectionsql As New SqlConnection()
        Dim sqlStr As String = ""
        ' An empty list is not saved, and the form stays open.
        If ListView1.Items.Count = 0 Then
            MsgBox("There is no Fields to save.", vbInformation)
            Exit Sub
        End If
        ' When the order was not changed, the result is set to OK up front, so the modal form
        ' closes once this handler returns, even if the update below fails.
        If bOrderChanged = False Then Me.DialogResult = Windows.Forms.DialogResult.OK
        Try
            If ButtonProps.IndexUsingInternalProfiles = True Then
                If ButtonProps.IndexDBType.ToLower = "sql" Then
                    Dim thisCommandsql As New SqlCommand()

                    Dim fieldName As String
                    thisConnectionsql.ConnectionString = ConnString
                    thisConnectionsql.Open()
                    thisCommandsql.Connection = thisConnectionsql

                    For i = 0 To ListView1.Items.Count - 1
                        fieldName = ListView1.Items(i).Text
                        sqlStr = "Update dbindex set displayorder=" & i & " where indexname=@IndexName and Fieldname=@FieldName "
                        thisCommandsql.CommandText = sqlStr
                        ' A single command object is reused for every row. Clearing its parameters
                        ' stops each pass from adding a second pair on top of the previous ones.
                        thisCommandsql.Parameters.Clear()
                        thisCommandsql.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                        thisCommandsql.Parameters.AddWithValue("@FieldName", fieldName)
                        thisCommandsql.ExecuteNonQuery()
                    Next
                    thisConnectionsql.Close()
                ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                    Dim fieldName As String
                    thisConnection.ConnectionString = ConnString
                    thisConnection.Open()
                    thisCommand.Connection = thisConnection
                    For i = 0 To ListView1.Items.Count - 1
                        fieldName = ListView1.Items(i).Text
                        sqlStr = "Update dbindex set displayorder=" & i & " where indexname=@IndexName and Fieldname=@FieldName "
                        thisCommand.CommandText = sqlStr
                        thisCommand.Parameters.Clear()
                        thisCommand.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                        thisCommand.Parameters.AddWithValue("@FieldName", fieldName)
                        thisCommand.ExecuteNonQuery()
                    Next
                    thisConnection.Close()
                End If
            Else
                Dim fieldName As String
                thisConnection.ConnectionString = ConnString
                thisConnection.Open()
                thisCommand.Connection = thisConnection
                For i = 0 To ListView1.Items.Count - 1
                    fieldName = ListView1.Items(i).Text
                    sqlStr = "Update dbindex set displayorder=" & i & " where indexname=@IndexName and Fieldname=@FieldName "
                    thisCommand.CommandText = sqlStr
                    thisCommand.Parameters.Clear()
                    thisCommand.Parameters.AddWithValue("@IndexName", If(tempIndexName, ""))
                    thisCommand.Parameters.AddWithValue("@FieldName", fieldName)
                    thisCommand.ExecuteNonQuery()
                Next
                thisConnection.Close()
            End If

            ' Reached only when every update succeeded, so a reordered list closes the dialog with
            ' OK only after a full save.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            If thisConnection.State = ConnectionState.Open Then thisConnection.Close()
            If thisConnectionsql.State = ConnectionState.Open Then thisConnectionsql.Close()
            ' After an error the form stays open when the order had changed, so the user can retry
            ' the save.
            MsgBox("Update Field Error:" & Err.Description, MsgBoxStyle.Exclamation)

        End Try
    End Sub
    ''' <summary>
    ''' Closes without writing the display order. Deletions already made stay in the database.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
