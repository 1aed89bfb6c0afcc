' Lists the index profile names stored in the dbindex table and lets the user create, edit, rename
' and delete them. On load the form picks a connection string and then fills the list from
' objIndexAdminDS. The default is the Jet file in SettingDatabaseFile; when internal profiles are
' on, a SQL Server or Access source named in ButtonProps is used instead. New and edit pass the
' mode and profile name to frmIndexSettings through TalnoVel.Module1's temp fields, then read
' tempIndexNameReturn afterwards. Rename and delete change dbindex directly with parameterized
' OleDb commands and then mirror the change in the list.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class frmIndexList

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection string chosen in Load and used by the name check, rename and delete, so those
    ''' need Load to have run first.
    ''' </summary>
    Dim ConnString As String
    Dim DBName As String

    Private Sub frmIndexList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TalnoVel's index settings form reads the station profile's index settings from TalnoVel's ButtonProps.
        TalnoVel.Module1.ButtonProps = HandOver(ButtonProps, TalnoVel.Module1.ButtonProps)

        DBName = SettingDatabaseFile
        ConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBName & "; User Id=; Password="     'External Admin DB

        'SQL COnnection
        If ButtonProps.IndexUsingInternalProfiles = True Then

            ' The type is compared in lower case, so "SQL" and "Access" also match; any other
            ' value keeps the default SettingDatabaseFile connection.
            If ButtonProps.IndexDBType.ToLower = "sql" Then
                ConnString = "Provider=SQLOLEDB;Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";"

            ElseIf ButtonProps.IndexDBType.ToLower = "access" Then                                                      'External Admin DB
                DBName = ButtonProps.IndexDBName
                ConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBName & "; User Id=; Password="
            End If
        End If

        LoadIndexList()

    End Sub

    Private Sub LoadIndexList()

        Try

            Dim rowNumber As Integer
            Dim row As DataRow
            Dim strIndexName As String

            ' Only calls LoadIndexAdminDataSet when no dataset is held; clearing it after the loop
            ' means the next call loads it again rather than reusing these rows.
            If objIndexAdminDS Is Nothing Then LoadIndexAdminDataSet()

            ' Reads only the IndexName column of the first table; a table with no rows leaves the
            ' list empty.
            For rowNumber = 0 To objIndexAdminDS.Tables(0).Rows.Count - 1
                row = objIndexAdminDS.Tables(0).Rows(rowNumber)
                strIndexName = row("IndexName").ToString()
                listIndex.Items.Add(strIndexName)
            Next
            objIndexAdminDS = Nothing

            ' With an empty list SelectedIndex stays -1, so EnableButtons leaves Edit, Delete and
            ' Rename disabled.
            If listIndex.Items.Count > 0 Then listIndex.SelectedIndex = 0

            Call EnableButtons()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub EnableButtons()

        cmdEdit.Enabled = listIndex.SelectedIndex >= 0
        cmdDelete.Enabled = listIndex.SelectedIndex >= 0
        cmdRename.Enabled = listIndex.SelectedIndex >= 0

    End Sub

    ''' <summary>
    ''' Returns True both when a matching row exists and when the query fails, so either case stops
    ''' the create or rename; a message box tells the user which happened.
    ''' </summary>
    Private Function IsIndexNameExists(ByVal NewIndexName) As Boolean

        Try
            Dim objGetDS As New DataSet
            Dim strSQL As String
            Dim oleAdpt As System.Data.OleDb.OleDbDataAdapter
            Dim count As Integer

            strSQL = "Select * from dbindex where IndexName = ?"
            oleAdpt = New System.Data.OleDb.OleDbDataAdapter(strSQL, ConnString)
            ' OleDb binds ? markers by position, so the parameter name is only a label.
            oleAdpt.SelectCommand.Parameters.AddWithValue("@IndexName", Convert.ToString(NewIndexName))
            oleAdpt.Fill(objGetDS)
            count = objGetDS.Tables(0).Rows.Count

            If count > 0 Then
                MsgBox("The Index Profile Name '" & NewIndexName & "' already exits. Please choose a different name.", MsgBoxStyle.Exclamation)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox("Error:" & Err.Description, MsgBoxStyle.Exclamation)
            Return True
        End Try

    End Function

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

        ' Clearing tempIndexNameReturn before showing the dialog means any non-empty value
        ' afterwards was written while frmIndexSettings was open.
        TalnoVel.Module1.tempIndexMode = "EDIT"
        TalnoVel.Module1.tempIndexName = listIndex.SelectedItem.ToString()
        TalnoVel.Module1.ButtonProps.IndexProfileName = TalnoVel.Module1.tempIndexName
        TalnoVel.Module1.tempIndexNameReturn = ""

        Dim frm As New frmIndexSettings()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If TalnoVel.Module1.tempIndexNameReturn <> "" Then
                Call EnableButtons()
            End If
        End If

    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click

        TalnoVel.Module1.tempIndexMode = "NEW"
        TalnoVel.Module1.tempIndexNameReturn = ""
        TalnoVel.Module1.tempIndexName = ""

        ' InputBox gives an empty string when cancelled or left blank, and both end the command
        ' here.
        Dim tempStr As String = (InputBox("Enter a New Index Profile Name", "Create a New Index Profile"))

        If tempStr = "" Then Exit Sub

        If IsIndexNameExists(tempStr) Then
            Exit Sub
        End If

        TalnoVel.Module1.tempIndexName = tempStr
        Dim frm As New frmIndexSettings()
        frm.ShowDialog()

        ' The dialog result is not checked here; only a non-empty returned name adds an item,
        ' which then becomes the selected last entry.
        If TalnoVel.Module1.tempIndexNameReturn <> "" Then
            listIndex.Items.Add(TalnoVel.Module1.tempIndexNameReturn)
            If (listIndex.Items.Count > 0) Then listIndex.SelectedIndex = listIndex.Items.Count - 1
            listIndex.Refresh()
            Call EnableButtons()
        End If

    End Sub

    Private Sub cmdRename_Click(sender As Object, e As EventArgs) Handles cmdRename.Click

        If listIndex.SelectedItems.Count = 0 Then Exit Sub

        Dim oldName As String = listIndex.SelectedItem.ToString()
        Dim tempStr As String = (InputBox("Enter a New Name", "Rename Index Profile", oldName))

        If tempStr = "" Then Exit Sub
        ' A change of case alone counts as no change, e.g. renaming "Main" to "MAIN" exits without
        ' touching the database.
        If LCase(tempStr) = LCase(oldName) Then Exit Sub

        'Check if another index profile name already exists

        If IsIndexNameExists(tempStr) Then
            Exit Sub
        End If

        Dim DBaseCmd As New System.Data.OleDb.OleDbCommand
        Dim DBaseConn As New System.Data.OleDb.OleDbConnection
        Dim CommandSQL As String = ""

        Try
            CommandSQL = "Update dbindex set indexname = ? where indexname = ?"

            DBaseConn.ConnectionString = ConnString
            DBaseConn.Open()
            DBaseCmd.Connection = DBaseConn
            DBaseCmd.CommandText = CommandSQL
            DBaseCmd.Parameters.AddWithValue("@NewName", tempStr)
            ' Added in the order of the ? markers: the new name fills SET, the old name fills
            ' WHERE.
            DBaseCmd.Parameters.AddWithValue("@OldName", oldName)

            DBaseCmd.ExecuteNonQuery()
            DBaseConn.Close()

            ' The renamed entry is removed and appended, so it moves to the end of the list and is
            ' selected there.
            listIndex.Items.Remove(listIndex.Items(listIndex.SelectedIndex))
            listIndex.Items.Add(tempStr)

            If listIndex.Items.Count > 0 Then listIndex.SelectedIndex = listIndex.Items.Count - 1
            listIndex.Refresh()
        Catch ex As Exception
            ' Closes only if the failure came after Open succeeded; a failed Open leaves nothing
            ' to close.
            If DBaseConn.State = ConnectionState.Open Then DBaseConn.Close()
            MsgBox("Rename Error:" & Err.Description, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If listIndex.SelectedItems.Count = 0 Then Exit Sub       'No list selected.

        Dim strName As String = listIndex.SelectedItem.ToString()

        'Check whether to delete or not using msgbox 
        If MsgBox("Are you sure you want to delete the Index Profile '" & strName & "' ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        Dim DBaseCmd As New System.Data.OleDb.OleDbCommand
        Dim DBaseConn As New System.Data.OleDb.OleDbConnection
        Dim CommandSQL As String

        Try
            ' Removes every dbindex row carrying this name, not just one.
            CommandSQL = "Delete * from dbindex Where [IndexName] = ?"

            DBaseConn.ConnectionString = ConnString
            DBaseConn.Open()
            DBaseCmd.Connection = DBaseConn
            DBaseCmd.CommandText = CommandSQL
            DBaseCmd.Parameters.AddWithValue("@IndexName", strName)

            DBaseCmd.ExecuteNonQuery()
            DBaseConn.Close()

            ' After removal the first remaining item is selected; when none remain, EnableButtons
            ' disables the three buttons.
            listIndex.Items.Remove(listIndex.Items(listIndex.SelectedIndex))
            If listIndex.Items.Count > 0 Then listIndex.SelectedIndex = 0
            listIndex.Refresh()
            Call EnableButtons()
        Catch ex As Exception
            If DBaseConn.State = ConnectionState.Open Then DBaseConn.Close()
            MsgBox("Delete Index Profile Error:" & Err.Description, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
