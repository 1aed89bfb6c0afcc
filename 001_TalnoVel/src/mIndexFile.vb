' Reads per-profile index field definitions from a dbindex table (SQL Server or Access) into the
' module-level IndexDataSet, runs ad-hoc schema and data statements through SqlClient, OleDb or
' ODBC, and expands placeholder templates into final text. LoadIndexSettings builds a connection
' string from ButtonProps, calls InsertColumn so a RegexRule column exists, and then fills
' IndexDataSet through getDataSet. GetIndexDefault replaces file-related tokens itself and passes
' the rest to GetOutputString, which resolves date, time, page and barcode tokens. GetOutputString
' takes its barcode list as one '|'-separated string. Most of the database and text helpers trap
' their own errors and report them through WriteLog or ShowMessage, returning an empty DataSet,
' False, an empty string or Nothing instead of throwing. StoreButtonLog appends to a month-named
' log file under the application's log folder, and DeleteLogFile removes that file.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports System.Resources
Imports Microsoft.Win32

Module mIndexFile
    Public IndexDBName As String
    ''' <summary>
    ''' Holds the dbindex rows for the current profile, ordered by DisplayOrder. LoadIndexSettings
    ''' replaces it on every call and sets it to an empty DataSet when no profile name is set on the
    ''' local-settings path.
    ''' </summary>
    Public IndexDataSet As DataSet
    Public FTPSiteDataSet As DataSet

    Public strBarcode1 As String
    Public strBarcode2 As String
    Public strBarcode3 As String
    Public strBarcode4 As String
    Public strBarcode5 As String
    Public strBarcode6 As String
    Public strBarcode7 As String
    Public strBarcode8 As String
    Public strBarcode9 As String
    Public strMsgboxTemp As String
    Public strTitleBox As String
    Public blnKeyboardisPassword As Boolean = False

    ''' <summary>
    ''' Chooses the adapter by lower-cased DBType: "sql" uses SqlClient, "odbc" uses ODBC, and every
    ''' other value, "access" included, falls through to OleDb, so the connection string must suit
    ''' that provider. Fill opens and closes the connection itself. On any failure the error text is
    ''' shown with a hint about the index settings, and the same, usually empty, DataSet is
    ''' returned, so callers never receive Nothing.
    ''' </summary>
    Function getDataSet(ByVal strSql As String, ByVal ConnString As String, ByVal DBType As String) As DataSet
        Dim ds As New DataSet

        Try
            If LCase(DBType) = "sql" Then
                Dim da As SqlDataAdapter = New SqlDataAdapter(strSql, ConnString)
                da.Fill(ds)
                Return ds
            ElseIf LCase(DBType) = "odbc" Then
                Dim da As OdbcDataAdapter = New OdbcDataAdapter(strSql, ConnString)
                da.Fill(ds)
                Return ds
            Else
                Dim da As OleDbDataAdapter = New OleDbDataAdapter(strSql, ConnString)
                da.Fill(ds)
                Return ds
            End If
        Catch ex As Exception
            ShowMessage((Err.Description & Chr(13) + Chr(10) & "Please check the index database settings."), False, False, True)
            Return ds
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds IndexDataSet for ButtonProps.IndexProfileName. With internal profiles, the
    ''' connection comes from the ButtonProps SQL Server fields or from the Access file named by
    ''' IndexDBName. Otherwise the profile is read from the local settings Access file, and a blank
    ''' profile name yields an empty DataSet without opening any database.
    ''' </summary>
    Sub LoadIndexSettings()
        Dim strDBConn As String
        Dim strSql As String
        Dim strDBName As String = SettingDatabaseFile
        If ButtonProps.IndexUsingInternalProfiles Then
            If ButtonProps.IndexDBType.ToLower = "sql" Then
                strDBConn = "Server=" & ButtonProps.indexSQLServer & ";Database=" & _
                         ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & _
                         ";Password=" & ButtonProps.indexSQLPassword & ";"
                ' Runs on every load so that a dbindex table without a RegexRule column gets one
                ' before SELECT * reads it. Once the column exists, the ALTER fails inside
                ' InsertColumn and the False result is ignored here.
                InsertColumn("RegexRule", strDBConn, "sql")
            ElseIf ButtonProps.IndexDBType.ToLower = "access" Then
                strDBConn = "Provider=Microsoft.Jet.OLEDB.4.0; " & "Data Source=" & _
                        ButtonProps.IndexDBName & "; " & "User Id=; " & "Password="
                InsertColumn("RegexRule", strDBConn, "access")
            End If
            ' Single quotes in the profile name are doubled so the name stays one string literal,
            ' e.g. Dept's becomes 'Dept''s'. Rows come back in DisplayOrder so callers can walk
            ' the fields in display sequence.
            strSql = "Select * from dbindex where indexname='" & Replace(ButtonProps.IndexProfileName, "'", "''") & "' order by DisplayOrder"
            IndexDataSet = getDataSet(strSql, strDBConn, ButtonProps.IndexDBType)
        Else
            If Not ButtonProps.IndexProfileName = "" Then
                strSql = "Select * from dbindex where indexname='" & Replace(ButtonProps.IndexProfileName, "'", "''") & "' order by DisplayOrder"
                strDBConn = "Provider=Microsoft.Jet.OLEDB.4.0; " & "Data Source=" & _
               strDBName & "; " & "User Id=; " & "Password="
                InsertColumn("RegexRule", strDBConn, "access")
                IndexDataSet = getDataSet(strSql, strDBConn, "access")
            Else
                IndexDataSet = New DataSet
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a nullable 200-character text column named inName to dbIndex. It uses varchar(200)
    ''' through SqlClient when strDBType is exactly "sql" (case-sensitive, unlike getDataSet) and
    ''' the Jet Text(200) type through OleDb for any other value. Returns True only when the ALTER
    ''' succeeds. Any error, such as the column already existing, closes whichever connection is
    ''' open and leaves the Try, so the Boolean default False comes back with no log or message.
    ''' </summary>
    Public Function InsertColumn(ByVal inName As String, ByVal strDBConn As String, _
                             ByVal strDBType As String) As Boolean

        Dim cmdToExecute As OleDbCommand = New OleDbCommand() 'Create object for command
        Dim objConnection As OleDbConnection = New OleDbConnection()

        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection()
        Dim sqlComm As SqlClient.SqlCommand
        sqlComm = New SqlClient.SqlCommand()

        Dim strTable As String 'Declare a varible for the table name

        Try
            If strDBType = "sql" Then
                conn.ConnectionString = strDBConn
                conn.Open()

                sqlComm.Connection = conn
                ' The column name is wrapped in brackets so names with spaces or reserved words
                ' still parse as one identifier.
                sqlComm.CommandText = "Alter table dbIndex ADD [" & inName & "] " & _
                                      "varchar(200) NULL"
                sqlComm.ExecuteNonQuery()
                conn.Close()
                Return True
            Else
                'Assign the connection that you want to use to the command object
                objConnection.ConnectionString = strDBConn
                objConnection.Open()
                cmdToExecute.Connection = objConnection

                strTable = "dbIndex"
                'Text for command execute
                cmdToExecute.CommandText = "Alter table dbIndex ADD [" & inName & "] " & _
                                           "Text(200) "
                cmdToExecute.ExecuteNonQuery() 'Run command execute
                objConnection.Close() 'Close the Connection
                Return True
            End If
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            If objConnection.State = ConnectionState.Open Then objConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs one complete non-query statement, not only INSERTs. It goes to SQL Server when
    ''' strDBType is exactly "sql" and through OleDb for any other value. Success closes the
    ''' connection and returns True. On failure any open connection is closed, the message and the
    ''' full statement text go to WriteLog, a warning is shown and False is returned.
    ''' </summary>
    Public Function InsertRecord(ByVal StrSQL As String, ByVal strDBConn As String, ByVal strDBType As String) As Boolean
        Dim cmdToExecute As OleDbCommand = New OleDbCommand() 'Create object for command
        Dim objConnection As OleDbConnection = New OleDbConnection()
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection()
        Dim sqlComm As SqlClient.SqlCommand
        sqlComm = New SqlClient.SqlCommand()
        Dim strTable As String ' Variable for the table name
        Dim logresults As Boolean
        Dim Retval As Integer
        Dim strLogFilenamePath As String
        Dim retvalue As String
        Dim iNumber As Integer
        Dim strEventDescription As String
        Try
            If strDBType = "sql" Then

                conn.ConnectionString = strDBConn
                conn.Open()
                sqlComm.Connection = conn
                sqlComm.CommandText = StrSQL
                sqlComm.ExecuteNonQuery() 'Run command execute
                conn.Close() 'Close the Connection
                Return True
            Else

                'Assign the connection that you want to use to the command object
                objConnection.ConnectionString = strDBConn
                objConnection.Open()
                cmdToExecute.Connection = objConnection

                strTable = "Scan"
                'Text for command execute
                cmdToExecute.CommandText = StrSQL
                cmdToExecute.ExecuteNonQuery() 'Run command execute
                objConnection.Close() 'Close the Connection
                Return True
            End If
        Catch ex As Exception

            If Not objConnection Is Nothing Then
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                End If
            End If
            If Not conn Is Nothing Then
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End If
            WriteLog("Error Inserting Record" & ex.Message & StrSQL)
            ShowMessage("Warning InsertRecord Error:" & ControlChars.CrLf & "LogFile:" & Path.GetFileName(strLogFilenamePath) & ControlChars.CrLf & ex.Message, False, False, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' ODBC counterpart of InsertRecord: strDBConn must be an ODBC connection string, strDBType is
    ''' not consulted, and the statement is sent as plain text. Errors close the connection, log the
    ''' message plus the SQL, show a warning and return False.
    ''' </summary>
    Public Function InsertODBCRecord(ByVal StrSQL As String, ByVal strDBConn As String, ByVal strDBType As String) As Boolean
        Dim cmdToExecute As OdbcCommand = New OdbcCommand() 'Create object for command
        Dim con As OdbcConnection = New OdbcConnection()

        Try


            cmdToExecute = New OdbcCommand()
            con = New OdbcConnection()
            'Assign the connection that you want to use to the command object
            con.ConnectionString = strDBConn
            con.Open()
            cmdToExecute.CommandType = CommandType.Text
            cmdToExecute.Connection = con

            cmdToExecute.CommandText = StrSQL
            cmdToExecute.ExecuteNonQuery() 'Run command execute
            con.Close() 'Close the Connection
            Return True
        Catch ex As Exception
            If Not cmdToExecute Is Nothing Then
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
            End If
            Dim strLogFilenamePath As String
            WriteLog("Error Inserting Record" & ex.Message & StrSQL)
            ShowMessage("Warning InsertODBCRecord Error:" & ControlChars.CrLf & "LogFile:" & Path.GetFileName(strLogFilenamePath) & ControlChars.CrLf & ex.Message, False, False, True)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Splits the comma-separated field and value lists and strips the first and last character of
    ''' the first value, returning True when that succeeds. A first value shorter than two
    ''' characters, including an empty strValues, gives Mid a negative length and throws; the Catch
    ''' logs and reports that before returning False. Commas inside a value count as separators.
    ''' </summary>
    Public Function InsertSPRecord(ByVal strFields As String, ByVal strValues As String, ByVal strFileName As String) As Boolean
        Dim strArrayWords As Object
        Dim strArrayValues As Object
        Dim arrayLength As Integer
        Dim Counter As Integer
        Dim strTempSplValues As String

        Try
            strArrayWords = Split(strFields, ",")
            strArrayValues = Split(strValues, ",")
            strTempSplValues = Mid(strArrayValues(0), 2, Len(strArrayValues(0)) - 2)

            arrayLength = UBound(strArrayWords)
            Return True
        Catch ex As Exception
            Dim strLogFilenamePath As String
            WriteLog("Error Inserting SharePoint Record" & Err.Description & strFields)
            ShowMessage("Warning InsertSPRecord Error:" & ControlChars.CrLf & "LogFile:" & Path.GetFileName(strLogFilenamePath) & ControlChars.CrLf & Err.Description, False, False, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes the log for the month current at call time, built with the same App_Path() &amp;
    ''' "log\_" &amp; MMM-yyyy &amp; ".log" pattern that StoreButtonLog appends to. Files from
    ''' earlier months stay, and a missing file is skipped. Declared without a return type, it
    ''' returns Nothing.
    ''' </summary>
    Function DeleteLogFile()
        Dim logFilepath As String
        logFilepath = App_Path() & "log\_" & Format(Now(), "MMM-yyyy") & ".log"
        If File.Exists(logFilepath) Then
            File.Delete(logFilepath)
        End If
    End Function

    ''' <summary>
    ''' Appends one line per call to the monthly log, creating the log folder first so StreamWriter
    ''' does not fail on a missing directory. The line reads ***
    ''' [profile]-{MM-dd-yy:HHmm},&lt;OCRtoPDF value&gt;,PDF. The file name and the timestamp both
    ''' come from Now at call time, so no file handle is kept between calls.
    ''' </summary>
    Public Sub StoreButtonLog()
        Dim strLogFilenameRoot As String
        Dim stTimeStamp As String, strComment As String
        Dim strLogFilename As String
        Dim LogFileStream As TextWriter
        stTimeStamp = Format(Now(), "MM-dd-yy:HHmm") 'to be used for log.
        'check existence of application path in case user has deleted the path
        If Not System.IO.Directory.Exists(App_Path() & "log\") Then
            System.IO.Directory.CreateDirectory(App_Path() & "log\")
        End If
        strLogFilenameRoot = "PDF"
        strLogFilename = App_Path() & "log\_" & Format(Now(), "MMM-yyyy") & ".log"
        strComment = "*** [" & pubSelectedProfile & "]-{" & stTimeStamp & "}," & ButtonProps.OCRtoPDF & "," & strLogFilenameRoot
        LogFileStream = New StreamWriter(strLogFilename, True)
        LogFileStream.WriteLine(strComment)
        LogFileStream.Close()
    End Sub

    ''' <summary>
    ''' Expands placeholder tokens in a template and returns the result. Tokens match
    ''' case-insensitively through vbTextCompare and are replaced in a fixed order: date and page,
    ''' time variants, barcode count, four barcode spellings ([BarcodeN], %barN, %BarcodeN,
    ''' %fieldN), and the whole list. A blank template returns "" at once. An error jumps to
    ''' err_handler, which ends the function so it returns Nothing.
    ''' </summary>
    Public Function GetOutputString(ByVal inoriginalString As String, ByVal inBarcode As String, _
  ByVal inDelimiter As String, Optional ByVal AllowReturnEmptyString As Boolean = False, Optional ByVal locPageCount As String = "1") As String
        Dim splitBarcode() As String
        Dim DtNowTimestamp As Date
        Dim strTempTimeStamp As String
        Dim strTempTimeStamp1 As String
        Dim strDate As String
        Dim strMonth As String
        Dim strDay As String
        Dim strTimeStamp As String
        Dim i As Integer
        Dim strtempstring As String
        Dim BarCodeCount As Integer
        Dim strnumBarcodes As String = "0"
        Dim iAllowNewFilename As Integer

        If (Trim(inoriginalString) = "") Then
            Return ""
        End If
        strtempstring = inoriginalString

        On Error GoTo err_handler
        DtNowTimestamp = Now()

        ' Month and day are zero-padded by hand so %date and [date] become yyyy-MM-dd; e.g. month
        ' 3, day 7 gives "-03-07". This one Now value feeds only the date.
        If Month(DtNowTimestamp) < 10 Then
            strMonth = "0" & Month(DtNowTimestamp)
        Else
            strMonth = Month(DtNowTimestamp)
        End If
        If DateAndTime.Day(DtNowTimestamp) < 10 Then
            strDay = "0" & DateAndTime.Day(DtNowTimestamp)
        Else
            strDay = DateAndTime.Day(DtNowTimestamp)
        End If

        strTempTimeStamp1 = Year(DtNowTimestamp) & "-" & strMonth & "-" & strDay
        strtempstring = Replace(strtempstring, "%date", strTempTimeStamp1, 1, -1, vbTextCompare)
        ' %page takes locPageCount (default "1"), while [page] is always replaced with "1"
        ' whatever page count is passed.
        strtempstring = Replace(strtempstring, "%page", locPageCount, 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[date]", strTempTimeStamp1, 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[page]", "1", 1, -1, vbTextCompare)

        'support for user timezone
        If InStr(strtempstring, "%utctime", vbTextCompare) > 0 Then
            ' %utctime gives UTC time with colons (HH:mm:ss). %time, %fields and [time] give local
            ' time as HHmmssfff with milliseconds and no separators. Each reads Now again, so two
            ' time tokens in one template can differ by a few milliseconds.
            strTempTimeStamp = Format(Now.ToUniversalTime(), "HH:mm:ss")
            strtempstring = Replace(strtempstring, "%utctime", strTempTimeStamp, 1, -1, vbTextCompare)
            iAllowNewFilename = iAllowNewFilename + 1
        End If

        'support for military time
        If InStr(strtempstring, "%time", vbTextCompare) > 0 Then
            strTempTimeStamp = Format(Now, "HHmmssfff")
            strtempstring = Replace(strtempstring, "%time", strTempTimeStamp, 1, -1, vbTextCompare)
            iAllowNewFilename = iAllowNewFilename + 1
        End If

        'support for Both date and time
        If InStr(strtempstring, "%fields", vbTextCompare) > 0 Then
            strTempTimeStamp = Format(Now, "HHmmssfff")
            ' %fields joins the date and a fresh local time as yyyy-MM-dd-HHmmssfff.
            strtempstring = Replace(strtempstring, "%fields", strTempTimeStamp1 & "-" & strTempTimeStamp, 1, -1, vbTextCompare)
            iAllowNewFilename = iAllowNewFilename + 1
        End If

        'support for military time
        If InStr(strtempstring, "[time]", vbTextCompare) > 0 Then
            strTempTimeStamp = Format(Now, "HHmmssfff")
            strtempstring = Replace(strtempstring, "[time]", strTempTimeStamp, 1, -1, vbTextCompare)
            iAllowNewFilename = iAllowNewFilename + 1
        End If


        ' Eleven slots (0-10) are all set to "" so that a token for a missing barcode collapses to
        ' nothing instead of staying in the text. Only slots 0-9 are read below.
        Dim outputBarcode(10) As String
        For BarCodeCount = 0 To UBound(outputBarcode)
            outputBarcode(BarCodeCount) = ""
        Next
        If Not Trim(inBarcode) = "" Then
            splitBarcode = Split(inBarcode, "|")
            ' Copies the segments in order and stops after slot 10, so extra segments are dropped
            ' without overflowing the array; e.g. "A||C" fills slots 0-2 with "A", "" and "C".
            For BarCodeCount = 0 To UBound(splitBarcode)
                outputBarcode(BarCodeCount) = splitBarcode(BarCodeCount)
                If BarCodeCount >= UBound(outputBarcode) Then
                    Exit For
                End If
            Next BarCodeCount
        End If

        ' The count uses every split segment, including empty ones and any beyond the eleventh, so
        ' "A||C" gives "3" and a blank inBarcode leaves "0".
        If Not Trim(inBarcode) = "" Then strnumBarcodes = (UBound(splitBarcode) + 1).ToString


        strtempstring = Replace(strtempstring, "%NumBarcodes", strnumBarcodes, 1, -1, vbTextCompare)

        strtempstring = Replace(strtempstring, "[Barcode1]", outputBarcode(0), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode2]", outputBarcode(1), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode3]", outputBarcode(2), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode4]", outputBarcode(3), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode5]", outputBarcode(4), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode6]", outputBarcode(5), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode7]", outputBarcode(6), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode8]", outputBarcode(7), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode9]", outputBarcode(8), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "[Barcode10]", outputBarcode(9), 1, -1, vbTextCompare)

        ' In this group and the next two, the 10 token is replaced before the 1 token because
        ' "%bar1" is a prefix of "%bar10". Reversing the order would turn %bar10 into the first
        ' barcode followed by a literal 0. The [BarcodeN] forms need no such order, since the
        ' closing bracket keeps them distinct.
        strtempstring = Replace(strtempstring, "%bar10", outputBarcode(9), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar1", outputBarcode(0), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar2", outputBarcode(1), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar3", outputBarcode(2), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar4", outputBarcode(3), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar5", outputBarcode(4), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar6", outputBarcode(5), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar7", outputBarcode(6), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar8", outputBarcode(7), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%bar9", outputBarcode(8), 1, -1, vbTextCompare)

        strtempstring = Replace(strtempstring, "%Barcode10", outputBarcode(9), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode1", outputBarcode(0), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode2", outputBarcode(1), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode3", outputBarcode(2), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode4", outputBarcode(3), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode5", outputBarcode(4), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode6", outputBarcode(5), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode7", outputBarcode(6), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode8", outputBarcode(7), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%Barcode9", outputBarcode(8), 1, -1, vbTextCompare)
        ' %AllBarcodes and %AllBars insert inBarcode unchanged, '|' separators included.
        strtempstring = Replace(strtempstring, "%AllBarcodes", inBarcode, 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%AllBars", inBarcode, 1, -1, vbTextCompare)

        strtempstring = Replace(strtempstring, "%field10", outputBarcode(9), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field1", outputBarcode(0), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field2", outputBarcode(1), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field3", outputBarcode(2), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field4", outputBarcode(3), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field5", outputBarcode(4), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field6", outputBarcode(5), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field7", outputBarcode(6), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field8", outputBarcode(7), 1, -1, vbTextCompare)
        strtempstring = Replace(strtempstring, "%field9", outputBarcode(8), 1, -1, vbTextCompare)

        ' An empty result, e.g. a template of only %bar1 with no barcodes, is replaced by the
        ' date, a space and HHmmssfff so a generated name is never blank. GetIndexDefault passes
        ' AllowReturnEmptyString=True to keep empty index values empty.
        If strtempstring = "" And Not AllowReturnEmptyString Then
            strtempstring = strTempTimeStamp1 & " " & Format(Now, "HHmmssfff")
        End If
        Return strtempstring
err_handler:
    End Function

    ''' <summary>
    ''' Resolves a field's default-value template against the current file. File tokens are replaced
    ''' here, then date, time and barcode tokens are handled by GetOutputString. strFileFullPath is
    ''' ByRef but only read. Any exception is logged and the text substituted so far is returned.
    ''' </summary>
    Public Function GetIndexDefault(ByVal sDefault As String, ByRef strFileFullPath As String, _
    ByVal sBarcode As String, ByVal sPageCount As String) As String

        Dim sFile As String = strFileFullPath
        Dim sFileSize As Long
        Dim strDate As String
        Dim strTime As String
        Dim strFileName As String, sfilepath As String
        Dim strFileType As String
        Dim findfile As System.IO.FileInfo

        Dim ReturnString As String = ""
        Try
            ' %filepath points into ButtonProps.DestinationPath with the source file name, not
            ' into the source folder. %filename drops the extension, e.g. a source named scan.tif
            ' gives "scan".
            sfilepath = ButtonProps.DestinationPath & "\" & Path.GetFileName(sFile)

            ReturnString = sDefault
            ReturnString = Replace(ReturnString, "%filename", System.IO.Path.GetFileNameWithoutExtension(strFileFullPath), 1, -1, vbTextCompare)
            ReturnString = Replace(ReturnString, "%filepath", sfilepath, 1, -1, vbTextCompare)

            sFileSize = 0
            strFileName = Path.GetFileName(sFile)
            strFileType = Path.GetExtension(sFile)
            ReturnString = Replace(ReturnString, "%pagecount", sPageCount, 1, -1, vbTextCompare)

            ' The extension loses its dot, so ".tif" becomes "tif". When SavetoPDF is set it is
            ' overridden to "PDF" below.
            strFileType = Replace(strFileType, ".", "")

            ' %dentrixtype is handled only when it is the whole template, compared
            ' case-insensitively. It then becomes "PDF" or "IMAGE" according to SavetoPDF, and
            ' embedded occurrences are left as they are.
            If ReturnString.ToLower = "%dentrixtype" Then
                If ButtonProps.SavetoPDF Then
                    ReturnString = "PDF"
                Else
                    ReturnString = "IMAGE"
                End If
            End If
            ' With SavetoPDF, [FilePath] names the .pdf beside the source file. [FileName] still
            ' carries the original name and extension, taken before this switch.
            If ButtonProps.SavetoPDF Then
                sFile = Path.GetDirectoryName(strFileFullPath) & "\" & System.IO.Path.GetFileNameWithoutExtension(strFileFullPath) & ".pdf"
                strFileType = "PDF"
            End If
            ' An empty path, reachable only with SavetoPDF off, returns before the file-type and
            ' bracket tokens are replaced.
            If sFile = "" Then GetIndexDefault = ReturnString : Return ReturnString
            ReturnString = Replace(ReturnString, "%filetype", strFileType, 1, -1, vbTextCompare)

            ReturnString = Replace(ReturnString, "[FileName]", strFileName, 1, -1, vbTextCompare)
            ReturnString = Replace(ReturnString, "[FilePath]", sFile, 1, -1, vbTextCompare)
            ReturnString = Replace(ReturnString, "[FileType]", strFileType, 1, -1, vbTextCompare)

            ' AllowReturnEmptyString=True keeps a template that resolves to "" empty instead of
            ' getting the timestamp fallback.
            ReturnString = GetOutputString(ReturnString, sBarcode, "|", True, sPageCount)

            ' The size comes from the file named by SplitFiles(ActiveFile.SplitNumber), not from
            ' strFileFullPath. Length/1024 is a Double converted to Long with banker's rounding,
            ' so 1536 bytes (1.5) gives 2 and 2560 bytes (2.5) also gives 2. [FileSize] is
            ' replaced only when %filesize is present too.
            If ReturnString.ToLower().Contains("%filesize") Then
                If File.Exists(SplitFiles(ActiveFile.SplitNumber).FileName) Then
                    findfile = New System.IO.FileInfo(SplitFiles(ActiveFile.SplitNumber).FileName)
                    sFileSize = findfile.Length / 1024
                    ReturnString = Replace(ReturnString, "%filesize",
                                           sFileSize, 1, -1, vbTextCompare)
                    ReturnString = Replace(ReturnString, "[FileSize]",
                                           sFileSize, 1, -1, vbTextCompare)
                Else
                    ' When that file is missing, a template that is exactly %filesize becomes "0";
                    ' otherwise the token stays in the text.
                    If ReturnString.ToLower = "%filesize" Then
                        ReturnString = "0"
                    End If
                    GetIndexDefault = ReturnString
                    Return ReturnString
                End If
            End If

            GetIndexDefault = ReturnString
            Return ReturnString
        Catch ex As Exception
            WriteLog("GetIndexDefault " & Err.Description)
            GetIndexDefault = ReturnString
            Return ReturnString
        End Try
    End Function

    ''' <summary>
    ''' Returns the 1-based InField-th field of a string split on '|'. A trailing '|' is added so
    ''' the last field is terminated; e.g. "A|B|C" with field 2 becomes "A|B|C|", one loop pass
    ''' drops "A|", and Left up to the next '|' gives "B". Fields past the end return "", and an
    ''' InField of 0, a negative number or non-numeric text (Val gives 0) returns the first field.
    ''' </summary>
    Public Function GetTextField(ByVal InString As String, ByVal inDelimiter As String, _
                                 ByVal InField As String) As String

        Dim Tempstring As String, iField As Integer, i As Integer, Values As Integer
        On Error GoTo err_handler
        iField = Val(InField)

        If Left(InString, 1) = "|" Then
            InString = "|" & InString
        End If

        If Not Right(InString, 1) = "|" Then
            InString = InString & "|"
        End If
        Tempstring = InString
        'Find the delimiter
        Values = InStr(InString, "|")
        'Loop to all fields up to the one we want
        For i = 1 To iField - 1
            If Values = 0 Then Return ""

            Tempstring = Right(Tempstring, Len(Tempstring) - Values)
            Values = InStr(Tempstring, "|")
        Next i
        'Return the field
        Return Left(Tempstring, Values - 1)
err_handler:
        Return ""
    End Function

    ''' <summary>
    ''' Cuts a 1-based character range out of InString. From inColumns such as "[5-8]", "(5-8)",
    ''' "[(5-8)]" or "7", one outer bracket of each kind is removed; "5-8" then becomes
    ''' Mid(InString, 5, 4) and "7" becomes Mid(InString, 7, 1). A range running past the end
    ''' returns whatever characters exist. Non-numeric parts, a start below 1, or an end more than
    ''' one below the start raise an error, and outString is set to "".
    ''' </summary>
    Public Sub GetTextbyColumn(ByVal InString As String, ByVal inColumns As String, ByRef outString As String)

        Dim i As Integer
        Dim posSep As Integer
        Dim StartField As Integer
        Dim EndField As Integer

        'Remove brackets
        On Error GoTo err_handler

        If Left(inColumns, 1) = "[" Then
            inColumns = Right(inColumns, Len(inColumns) - 1)
        End If


        If Right(inColumns, 1) = "]" Then
            inColumns = Left(inColumns, Len(inColumns) - 1)
        End If

        If Left(inColumns, 1) = "(" Then
            inColumns = Right(inColumns, Len(inColumns) - 1)
        End If


        If Right(inColumns, 1) = ")" Then
            inColumns = Left(inColumns, Len(inColumns) - 1)
        End If
        'get start and end positions
        posSep = InStr(1, inColumns, "-")
        If posSep > 0 Then
            StartField = CInt(Left(inColumns, posSep - 1))
            EndField = CInt(Right(inColumns, Len(inColumns) - posSep))
        Else
            'One Field Only
            StartField = CInt(inColumns)
            EndField = CInt(inColumns)
        End If

        'extract the substring
        outString = Mid(InString, StartField, EndField - StartField + 1)
        Exit Sub

err_handler:
        outString = ""
    End Sub
    ''' <summary>
    ''' Uses the same bracket stripping and character-position extraction as GetTextbyColumn,
    ''' returning "" through outString on any error; e.g. "[3-4]" applied to "ABCDEF" gives "CD".
    ''' </summary>
    Public Sub GetTextbyField(ByVal InString As String, ByVal inColumns As String, ByRef outString As String)

        Dim posSep As Integer
        Dim StartField As Integer
        Dim EndField As Integer

        'Remove brackets
        On Error GoTo err_handler

        If Left(inColumns, 1) = "[" Then
            inColumns = Right(inColumns, Len(inColumns) - 1)
        End If


        If Right(inColumns, 1) = "]" Then
            inColumns = Left(inColumns, Len(inColumns) - 1)
        End If

        If Left(inColumns, 1) = "(" Then
            inColumns = Right(inColumns, Len(inColumns) - 1)
        End If


        If Right(inColumns, 1) = ")" Then
            inColumns = Left(inColumns, Len(inColumns) - 1)
        End If
        'get start and end positions
        posSep = InStr(1, inColumns, "-")
        If posSep > 0 Then
            StartField = CInt(Left(inColumns, posSep - 1))
            EndField = CInt(Right(inColumns, Len(inColumns) - posSep))
        Else
            'One Field Only
            StartField = CInt(inColumns)
            EndField = CInt(inColumns)
        End If

        'extract the substring
        outString = Mid(InString, StartField, EndField - StartField + 1)
        Exit Sub

err_handler:
        outString = ""
    End Sub

    ''' <summary>
    ''' Returns True when the text contains dfbarcode, oafield, oacolumn or oambar anywhere,
    ''' ignoring case because the text is lower-cased before InStr; e.g. "Doc_OAField2" matches.
    ''' Empty text returns False.
    ''' </summary>
    Private Function BarcodeRelatedRename(ByVal RenameText As String) As Boolean

        If InStr(LCase(RenameText), "dfbarcode") > 0 Then
            Return True
        ElseIf InStr(LCase(RenameText), "oafield") > 0 Then
            Return True
        ElseIf InStr(LCase(RenameText), "oacolumn") > 0 Then
            Return True
        ElseIf InStr(LCase(RenameText), "oambar") > 0 Then
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each key level is opened read-only and its parent is closed right after, so at most two keys
    ''' are open at a time. A missing level at any depth leaves the list empty rather than failing.
    ''' User DSNs under HKEY_CURRENT_USER are not read.
    ''' </summary>
    Function GetSystemDataSourceNames() As SortedList

        ' Enumerate all system data sources in the registry. Returns a sorted 
        ' list: Key=datasource name, Value="System" for a machine DSN.

        Dim sl As New SortedList
        Dim dsnType As String
        Dim dsnName As String

        ' First get the System DSNs from the registry

        ' User DSN: HKEY_CURRENT_USER\Software\ODBC\ODBC.INI\ODBC Data Sources
        ' System DSN: HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\ODBC Data Sources

        Dim regHive As RegistryKey
        Dim regKey As RegistryKey
        Dim regParentKey As RegistryKey

        ' Navigate the registry to where DSNs are to be found
        regHive = Registry.LocalMachine
        regKey = regHive.OpenSubKey("Software")
        If Not regKey Is Nothing Then
            regParentKey = regKey
            regKey = regKey.OpenSubKey("ODBC")
            regParentKey.Close()
            If Not regKey Is Nothing Then
                regParentKey = regKey
                regKey = regKey.OpenSubKey("ODBC.INI")
                regParentKey.Close()
                If Not regKey Is Nothing Then
                    regParentKey = regKey
                    regKey = regKey.OpenSubKey("ODBC Data Sources")
                    regParentKey.Close()
                    If Not regKey Is Nothing Then

                        ' Retrieve each DSNs
                        For Each dsnName In regKey.GetValueNames()
                            sl.Add(dsnName, "System")
                        Next

                    End If

                    ' The Close is wrapped in a Try because regKey is Nothing here when the ODBC
                    ' Data Sources key itself is absent.
                    Try
                        regKey.Close()
                    Catch
                    End Try

                End If
            End If
        End If

        Return sl

    End Function

End Module
