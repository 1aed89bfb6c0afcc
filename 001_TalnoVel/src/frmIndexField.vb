''' <summary>
''' Adds (tempFieldMode "NEW") or edits ("EDIT", field tempFieldName) one field of the index profile
''' tempIndexName: writes its dbindex row in the database frmIndexSettings reads, and hands the field back in
''' tempFieldNameReturn as Name|||DataType|||Default|||Show|||DisplayName|||InputType|||AllowChanges|||Mandatory|||Regex.
''' </summary>
Public Class frmIndexField
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are built here rather than in a designer, so the constructor can place them by
    ''' row; these field initializers run before Sub New's body.
    ''' </summary>
    Friend WithEvents txtFieldName As New TextBox, cmbDataType As New ComboBox, txtDefault As New TextBox, txtDisplayName As New TextBox
    Friend WithEvents cmbInputType As New ComboBox, txtRegex As New TextBox
    ''' <summary>
    ''' Show and Allow Changes start checked and Mandatory unchecked, so a new field gets these
    ''' defaults unless an edited row overrides them in Load.
    ''' </summary>
    Friend WithEvents chkShow As New CheckBox With {.Text = "Show", .Checked = True, .AutoSize = True}
    Friend WithEvents chkAllowChanges As New CheckBox With {.Text = "Allow Changes", .Checked = True, .AutoSize = True}
    Friend WithEvents chkMandatory As New CheckBox With {.Text = "Mandatory", .AutoSize = True}
    ''' <summary>
    ''' Only Cancel carries a DialogResult. OK stays open until cmdOK_Click sets DialogResult after
    ''' a successful save, so a failed check or save keeps the dialog on screen.
    ''' </summary>
    Friend WithEvents cmdOK As New Button With {.Text = "OK"}, cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        ' captions and inputs are parallel arrays: entry i of each makes one row, so adding a row
        ' means adding to both.
        Dim captions() As String = {"Field Name", "Data Type", "Default Value (list: a;b or 1=a;2=b)", "Display Name", "Input Type", "Validation Rule (regex)"}
        Dim inputs() As Control = {txtFieldName, cmbDataType, txtDefault, txtDisplayName, cmbInputType, txtRegex}
        Text = "Index Field" : FormBorderStyle = FormBorderStyle.FixedDialog : MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent : ClientSize = New Size(430, 330)
        cmbDataType.DropDownStyle = ComboBoxStyle.DropDownList : cmbDataType.Items.AddRange({"Text", "Numeric", "Date", "UniqueGUID"})
        cmbInputType.DropDownStyle = ComboBoxStyle.DropDownList : cmbInputType.Items.AddRange({"TextBox", "ComboBox", "DatePicker"})
        ' Rows are 36 pixels apart, with the label at y=14+36i and the input at y=10+36i. The last
        ' row (i=5) sits at y=190, above the check boxes at 230.
        For i As Integer = 0 To inputs.Length - 1
            Controls.Add(New Label With {.Text = captions(i), .Location = New Point(10, 14 + i * 36), .Size = New Size(170, 30)})
            inputs(i).Location = New Point(185, 10 + i * 36) : inputs(i).Width = 230
            Controls.Add(inputs(i))
        Next
        chkShow.Location = New Point(10, 230) : chkAllowChanges.Location = New Point(110, 230) : chkMandatory.Location = New Point(260, 230)
        cmdOK.SetBounds(230, 280, 90, 32) : cmdCancel.SetBounds(325, 280, 90, 32)
        Controls.AddRange({chkShow, chkAllowChanges, chkMandatory, cmdOK, cmdCancel})
        AcceptButton = cmdOK : CancelButton = cmdCancel
    End Sub

    Private Sub frmIndexField_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Both lists start on their first item, so their Text is never empty, even for a new field
        ' or when no row is found.
        cmbDataType.SelectedIndex = 0 : cmbInputType.SelectedIndex = 0
        ' Any mode other than "EDIT" is handled as a new field.
        If tempFieldMode <> "EDIT" Then Text = "New Index Field: '" & tempIndexName & "'" : Exit Sub
        Text = "Edit Index Field: '" & tempIndexName & "'"
        txtFieldName.Text = tempFieldName
        Try
            Dim t As DataTable = RunSql("Select * from dbindex where IndexName=@p0 and FieldName=@p1", True, If(tempIndexName, ""), tempFieldName)
            ' RunSql gives Nothing when internal profiles use a type other than sql or access. The
            ' form then keeps its defaults, with only the name filled.
            If t Is Nothing OrElse t.Rows.Count = 0 Then Exit Sub
            Dim r As DataRow = t.Rows(0)
            ' FindStringExact gives -1 for a stored value that is not in the list, and Math.Max
            ' turns that into 0, so such a type shows as "Text".
            cmbDataType.SelectedIndex = Math.Max(0, cmbDataType.FindStringExact(r("DataType").ToString))
            cmbInputType.SelectedIndex = Math.Max(0, cmbInputType.FindStringExact(r("InputBoxType").ToString))
            txtDefault.Text = r("DefaultValue").ToString : txtDisplayName.Text = r("DisplayName").ToString
            ' RunSql adds RegexRule only before writes, so a read can meet a table that does not
            ' have the column yet.
            If t.Columns.Contains("RegexRule") Then txtRegex.Text = r("RegexRule").ToString
            chkShow.Checked = Flag(r("ShowUI")) : chkAllowChanges.Checked = Flag(r("AllowModify")) : chkMandatory.Checked = Flag(r("Required"))
        Catch ex As Exception
            ShowMessage("Error loading the index field: " & ex.Message, False, False, True)
        End Try
    End Sub

    Private Shared Function Flag(ByVal v As Object) As Boolean
        ' DBNull is false. Otherwise the text is compared in lower case, so a Boolean True
        ' ("true") and an Access yes (-1) both count, while anything else, such as "Y", is false.
        Return Not IsDBNull(v) AndAlso {"true", "yes", "1", "-1"}.Contains(LCase(v.ToString))
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim name As String = Trim(txtFieldName.Text)
        ' "|||" separates the parts of tempFieldNameReturn, so a name containing it would split
        ' wrongly.
        If name = "" Or name.Contains("|||") Then ShowMessage("Please enter a field name.", False, False, True) : Exit Sub
        If txtRegex.Text <> "" AndAlso Not ValidateRegex(txtRegex.Text) Then ShowMessage("The validation rule is not a valid regular expression.", False, False, True) : Exit Sub
        ' The order must match the return string (Name|||DataType|||…) and the Update's @p0..@p8.
        Dim values() As Object = {name, cmbDataType.Text, txtDefault.Text, chkShow.Checked, txtDisplayName.Text, cmbInputType.Text, chkAllowChanges.Checked, chkMandatory.Checked, txtRegex.Text}
        Try
            If tempFieldMode = "EDIT" Then
                ' The index name and the old field name are appended as @p9 and @p10, so the row
                ' is found by its old name and a rename works.
                RunSql("Update dbindex set FieldName=@p0, DataType=@p1, DefaultValue=@p2, ShowUI=@p3, DisplayName=@p4, InputBoxType=@p5, AllowModify=@p6, Required=@p7, RegexRule=@p8 where IndexName=@p9 and FieldName=@p10",
                       False, values.Concat({If(tempIndexName, ""), tempFieldName}).ToArray)
            Else
                ' The index name goes first, shifting the values to @p1..@p9. DisplayOrder is the
                ' maximum plus one: with a maximum of 4, the new field gets 5.
                RunSql("Insert into dbindex (IndexName, FieldName, DataType, DefaultValue, ShowUI, DisplayName, InputBoxType, AllowModify, Required, RegexRule, DisplayOrder) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                       False, New Object() {If(tempIndexName, "")}.Concat(values).Concat(New Object() {tempFieldMaxOrder + 1}).ToArray)
                ' The counter is raised only after the insert succeeds, so the next insert in this
                ' session gets the following order.
                tempFieldMaxOrder += 1
            End If
        Catch ex As Exception
            ShowMessage("Save Field Error: " & ex.Message, False, False, True)
            Exit Sub
        End Try
        ' Booleans become "Yes" or "No" and everything else goes through CStr; an empty default
        ' yields two adjacent separators.
        tempFieldNameReturn = Join(values.Select(Function(v) If(TypeOf v Is Boolean, If(CBool(v), "Yes", "No"), CStr(v))).ToArray, "|||")
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs sql with the values as parameters @p0.. on the database of the profile, chosen as frmIndexSettings
    ''' chooses it: SQL Server or an Access file with internal profiles, else the Access settings database.
    ''' With internal profiles of another type there is no such database: Nothing.
    ''' </summary>
    Private Function RunSql(ByVal sql As String, ByVal query As Boolean, ByVal ParamArray values() As Object) As DataTable
        ' Without internal profiles, the Access settings database is used.
        Dim kind As String = "access", conn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & SettingDatabaseFile & "; User Id=; Password="
        If ButtonProps.IndexUsingInternalProfiles Then
            ' LCase lets "SQL" or "Access" match too.
            kind = LCase(ButtonProps.IndexDBType)
            If kind = "sql" Then
                conn = "Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";"
            ElseIf kind = "access" Then
                conn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ButtonProps.IndexDBName & "; User Id=; Password="
            Else
                Return Nothing
            End If
        End If
        ' Both the Update and the Insert name RegexRule, so the column is ensured before every
        ' write.
        If Not query Then InsertColumn("RegexRule", conn, kind)
        Dim cmd As IDbCommand
        If kind = "sql" Then cmd = New SqlClient.SqlCommand(sql, New SqlClient.SqlConnection(conn)) Else cmd = New OleDb.OleDbCommand(sql, New OleDb.OleDbConnection(conn))
        For i As Integer = 0 To values.Length - 1
            Dim p As IDbDataParameter = cmd.CreateParameter()
            ' OleDb binds parameters by position, not by name, so the placeholders must appear in
            ' the SQL in the same order as the values.
            p.ParameterName = "@p" & i : p.Value = values(i)
            cmd.Parameters.Add(p)
        Next
        Dim t As New DataTable
        ' The connection is disposed even when Open or Execute throws, and the exception then
        ' reaches the caller's Catch.
        Using cmd.Connection
            cmd.Connection.Open()
            ' For writes the table stays empty, and callers ignore it.
            If query Then t.Load(cmd.ExecuteReader()) Else cmd.ExecuteNonQuery()
        End Using
        Return t
    End Function
End Class
