' Runs SQL statements and fills DataTables against either an OLE DB source or SQL Server, choosing
' the client from the shared mDBType value set through SysDBType. Callers set SysDBType, and the
' Index fields if they use BuildConnectionString, before calling the query helpers, and the
' connection string they pass must suit that type. SysDBExecuteNonQuery and dbGetDataTable switch
' on the type, and dbGetAccessDBTableColumnsExist always uses OLE DB. The remaining methods always
' use SqlClient to call stored procedures, read the Connections table or list the server's
' databases. On failure, methods either rethrow, return -1 (one of them after a message box) or
' return Nothing, so callers must check each method's own convention.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace ManageDBFields
Module mManageDBFields
    ''' <summary>
    ''' These Index values are read only by BuildConnectionString, which compares IndexDBType
    ''' case-insensitively with "sql" and "access".
    ''' </summary>
    Public IndexDBType As String
    Public IndexSQLServer As String
    Public IndexSQLDBName As String
    Public IndexSQLLoginName As String
    Public IndexSQLPassword As String
    Public IndexMDBDataBaseName As String
    Public IndexMDBDataBaseFileName As String

    Private mStrConnString As String
    ''' <summary>
    ''' Compared case-sensitively with "Access", so "access" or Nothing selects the SqlClient
    ''' branches.
    ''' </summary>
    Private mDBType As String

    Public Property SysDBType() As String
        Get
            Return mDBType
        End Get
        Set(ByVal Value As String)
            mDBType = Value
        End Set
    End Property

    ''' <summary>
    ''' A new connection is opened for each call and closed in Finally, so it closes even when
    ''' ExecuteNonQuery throws, and the exception then reaches the caller unchanged.
    ''' </summary>
    Public Sub SysDBExecuteNonQuery(ByVal strSQL As String, ByVal strConnectionString As String)

        Try

            If mDBType = "Access" Then
                ' The connection is declared As Object, so Open and Close are late-bound and
                ' resolved at run time, while CType hands the command a typed connection.
                Dim ls_cnADONETcon As Object = New OleDbConnection(strConnectionString)
                Dim Cmd As New OleDbCommand

                Try
                    ls_cnADONETcon.Open()
                    Cmd.Connection = CType(ls_cnADONETcon, OleDbConnection)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                Finally
                    ls_cnADONETcon.Close()
                End Try
            Else
                Dim ls_cnADONETcon As Object = New SqlConnection(strConnectionString)
                Dim Cmd As New SqlCommand

                Try
                    ls_cnADONETcon.Open()
                    Cmd.Connection = CType(ls_cnADONETcon, SqlConnection)
                    Cmd.CommandText = strSQL
                    Cmd.ExecuteNonQuery()

                Finally
                    ls_cnADONETcon.Close()
                End Try
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, strSQL is used as the OLE DB connection string, and mDBType is not
    ''' consulted here.
    ''' </summary>
    Public Function dbGetAccessDBTableColumnsExist(ByVal strFieldName As String, ByVal strTableName As String, ByVal strSQL As String) As Boolean
        'This Function returns a Boolean value indicating Whether a specific table has a column of a specific name
        Dim i As Integer
        Dim dt As DataTable
        Dim cnn As OleDbConnection
        ' Any runtime error jumps to Err_Proc, so a bad connection string or a missing table
        ' yields False rather than an exception.
        On Error GoTo Err_Proc
        dbGetAccessDBTableColumnsExist = False
        cnn = New OleDbConnection(strSQL)
        cnn.Open()
        ' The restriction array is catalog, schema, table, and Nothing leaves a position
        ' unrestricted, so only columns of strTableName come back.
        dt = cnn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Columns, _
                       New Object() {Nothing, Nothing, strTableName})
        cnn.Close()

        For i = 0 To dt.Rows.Count - 1
            ' LCase on both sides makes the match case-insensitive, for example a request for
            ' "OrderID" matches a column named "orderid".
            If LCase(dt.Rows(i).Item("COLUMN_NAME").ToString) = LCase(strFieldName) Then
                dbGetAccessDBTableColumnsExist = True
                Exit Function
            End If
        Next
' A loop that finds no match also falls through to here, closing cnn again and returning False.
Err_Proc:
        If Err.Number = 3265 Then
            Err.Clear()
        End If
        If Not cnn Is Nothing Then cnn.Close()
        dbGetAccessDBTableColumnsExist = False
    End Function

    ''' <summary>
    ''' Each adapter opens and closes its own connection during Fill, and nothing is caught, so
    ''' errors reach the caller; a query with no matching rows still returns a table with its
    ''' columns but no rows.
    ''' </summary>
    Public Function dbGetDataTable(ByVal strSQL As String, ByVal strConnectionString As String) As DataTable

        Dim dt1 As DataTable = New DataTable

        ' Only the exact value "Access" uses OLE DB, and every other value, "Express" included,
        ' fills through SqlDataAdapter.
        If mDBType = "Access" Then
            Dim da As OleDbDataAdapter

            da = New OleDbDataAdapter(strSQL, strConnectionString)
            da.Fill(dt1)
        Else
            If mDBType = "Express" Then
                Dim da As SqlDataAdapter
                da = New SqlDataAdapter(strSQL, strConnectionString)
                da.Fill(dt1)
            Else
                Dim da As SqlDataAdapter
                da = New SqlDataAdapter(strSQL, strConnectionString)
                da.Fill(dt1)
            End If

        End If

        Return dt1

    End Function

    ''' <summary>
    ''' Returns an empty string when IndexDBType is neither "sql" nor "access". For example, server
    ''' "srv1" and database "Docs" give "Server=srv1;Database=Docs;User ID=...;Password=...;".
    ''' IndexDBType must not be Nothing, since ToLower is called on it.
    ''' </summary>
    Public Function BuildConnectionString() As String

        BuildConnectionString = ""

        Dim strConn As String

        If IndexDBType.ToLower = "sql" Then
            BuildConnectionString = "Server=" & IndexSQLServer & ";Database=" & IndexSQLDBName & ";User ID=" & IndexSQLLoginName & ";Password=" & IndexSQLPassword & ";"
        ElseIf IndexDBType.ToLower = "access" Then
            strConn = "connectionString=" & IndexMDBDataBaseName & " providerName=""Provider=Microsoft.Jet.OLEDB.4.0"""
            ' The Access file path comes from IndexMDBDataBaseName and is placed in Data Source.
            BuildConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IndexMDBDataBaseName & "; User Id=; Password="
        End If

    End Function


    ''' <summary>
    ''' Returns 1 after the stored procedure runs and -1 after any failure, including failure to
    ''' open the connection. The inner Finally closes the connection before the outer Catch shows
    ''' its message box.
    ''' </summary>
    Public Function SysDBCreateDatabaseFromBackup(ByVal _dataBaseName As String, ByVal _dataBaseBackupPath As String, ByVal _dataBaseLocationPath As String, ByVal strConnectionString As String) As Integer

        Try


            Dim ls_cnADONETcon As Object = New SqlConnection(strConnectionString)
            Dim Cmd As New SqlCommand

            Try
                ls_cnADONETcon.Open()
                Cmd.Connection = CType(ls_cnADONETcon, SqlConnection)
                Cmd.CommandText = "sp_CreateDataBase_From_Bakup"
                Cmd.CommandType = CommandType.StoredProcedure
                ' All three values are sent as NVarChar parameters declared with size 200.
                Cmd.Parameters.Add("@NewDataBaseName", SqlDbType.NVarChar, 200).Value = _dataBaseName
                Cmd.Parameters.Add("@BakupFilePath", SqlDbType.NVarChar, 200).Value = _dataBaseBackupPath
                Cmd.Parameters.Add("@DataLocationFilePath", SqlDbType.NVarChar, 200).Value = _dataBaseLocationPath
                Cmd.ExecuteNonQuery()
            Finally
                ls_cnADONETcon.Close()
            End Try

            SysDBCreateDatabaseFromBackup = 1

        Catch ex As Exception

            MsgBox("There is a problem with 'sp_CreateDataBase_From_Bakup', Please see below information for more details. " & ex.Message.ToString & "", MsgBoxStyle.Critical)
            SysDBCreateDatabaseFromBackup = -1

        End Try

    End Function

    ''' <summary>
    ''' Follows the same pattern as SysDBCreateDatabaseFromBackup, passing fourteen typed parameters
    ''' to a stored procedure, but fails silently with -1 and shows no message.
    ''' </summary>
    Public Function SysDBCreateDatabaseConnectionsAndLinks(ByVal _connectionName As String, ByVal _dbType As String, ByVal _accessDB_Path As String, ByVal _sqlDatabaseName As String, ByVal _sqlLogID As String, ByVal _sqlPassword As String, ByVal _docBasePath As String, ByVal _showTopFolderDoc As String, ByVal _enableDocProcessing As String, ByVal _defaultScreen As String, ByVal _showDocTree As String, ByVal _uploadDocPath As String, ByVal _thumbType As String, ByVal _active As String, ByVal strConnectionString As String) As Integer


        'create connections and link
        Try


            Dim ls_cnADONETcon As Object = New SqlConnection(strConnectionString)

            Dim Cmd As New SqlCommand

            Try
                ls_cnADONETcon.Open()
                Cmd.Connection = CType(ls_cnADONETcon, SqlConnection)
                Cmd.CommandText = "sp_Create_Connections_And_Link"
                Cmd.CommandType = CommandType.StoredProcedure

                Cmd.Parameters.Add("@ConnectionName", SqlDbType.NVarChar, 510).Value = _connectionName
                Cmd.Parameters.Add("@DBType", SqlDbType.NVarChar, 100).Value = _dbType
                Cmd.Parameters.Add("@AccessDB_Path", SqlDbType.NVarChar, 510).Value = _accessDB_Path
                Cmd.Parameters.Add("@SqlDatabaseName", SqlDbType.NVarChar, 100).Value = _sqlDatabaseName
                Cmd.Parameters.Add("@SqlLogID", SqlDbType.NVarChar, 100).Value = _sqlLogID
                Cmd.Parameters.Add("@SqlPassword", SqlDbType.NVarChar, 100).Value = _sqlPassword
                Cmd.Parameters.Add("@DocBasePath", SqlDbType.NVarChar, 510).Value = _docBasePath
                ' The flag parameters are one character long, matching the Active='Y' test used by
                ' SysGetListofConnectionsDataBases.
                Cmd.Parameters.Add("@ShowTopFolderDoc", SqlDbType.NVarChar, 1).Value = _showTopFolderDoc
                Cmd.Parameters.Add("@EnableDocProcessing", SqlDbType.NVarChar, 1).Value = _enableDocProcessing
                Cmd.Parameters.Add("@DefaultScreen", SqlDbType.NVarChar, 100).Value = _defaultScreen
                Cmd.Parameters.Add("@ShowDocTree", SqlDbType.NVarChar, 1).Value = _showDocTree
                Cmd.Parameters.Add("@UploadDocPath", SqlDbType.NVarChar, 50).Value = _uploadDocPath
                Cmd.Parameters.Add("@ThumbType", SqlDbType.NVarChar, 100).Value = _thumbType
                Cmd.Parameters.Add("@Active", SqlDbType.NVarChar, 1).Value = _active

                Cmd.ExecuteNonQuery()
            Finally
                ls_cnADONETcon.Close()
            End Try

            SysDBCreateDatabaseConnectionsAndLinks = 1

        Catch ex As Exception

            SysDBCreateDatabaseConnectionsAndLinks = -1

        End Try

    End Function

    Public Function SysGetListofExistingDataBases(ByVal strConnectionString As String) As DataTable
        Dim dt1 As DataTable = New DataTable
        Dim strSQL As String
        Dim da As SqlClient.SqlDataAdapter

        Try

            ' The dbid > 4 filter skips SQL Server's four system databases (master, tempdb, model
            ' and msdb), leaving user databases sorted by name.
            strSQL = ("SELECT name FROM master.dbo.sysdatabases WHERE dbid > 4 ORDER BY name")
            da = New SqlClient.SqlDataAdapter(strSQL, strConnectionString)
            da.Fill(dt1)

        Catch ex As Exception

            ' Nothing signals failure, which differs from an empty table, meaning the query
            ' succeeded with no rows, so callers must test for Nothing before reading rows.
            Return Nothing

        End Try

        Return dt1
    End Function

    Public Function SysGetListofConnectionsDataBases(ByVal strConnectionString As String) As DataTable
        Dim dt1 As DataTable = New DataTable
        Dim strSQL As String
        Dim da As SqlClient.SqlDataAdapter

        Try

            ' Only active SQL-type connections are listed, and the ID column returned here is the
            ' key that SysGetConnectionDetailsByID expects.
            strSQL = ("SELECT ID,connectionname  FROM Connections WHERE DBType ='SQL' And Active='Y' ORDER BY connectionname")
            da = New SqlClient.SqlDataAdapter(strSQL, strConnectionString)
            da.Fill(dt1)

        Catch ex As Exception

            Return Nothing

        End Try

        Return dt1
    End Function

    Public Function SysGetConnectionDetailsByID(ByVal strConnectionString As String, ByVal intID As Integer) As DataTable
        Dim dt1 As DataTable = New DataTable
        Dim strSQL As String
        Dim da As SqlClient.SqlDataAdapter

        Try

            ' The integer is appended directly, so intID 7 gives "SELECT *  FROM Connections WHERE
            ' ID =7", and an unknown ID returns an empty table rather than Nothing.
            strSQL = ("SELECT *  FROM Connections WHERE ID =" & (intID) & "")
            da = New SqlClient.SqlDataAdapter(strSQL, strConnectionString)
            da.Fill(dt1)

        Catch ex As Exception

            Return Nothing

        End Try

        Return dt1
    End Function


End Module
End Namespace
