' Loads index and site profiles from a settings database into shared DataSets, runs SQL statements
' against SQL Server, ODBC or OLE DB sources, writes log lines, and expands placeholder tokens
' such as %date, %bar1 or [FileName] into output strings. LoadIndexSettings and
' LoadFTPSiteSettings build connection strings from ButtonProps and the settings file and send
' their queries through getDataSet, which picks the provider from a type string. LoadIndexSettings
' first calls InsertColumn so that dbIndex has a RegexRule column before it is read.
' GetIndexDefault fills file-related tokens and then passes the rest to GetOutputString for date,
' time, session and barcode tokens. Most failures are caught locally and reported through
' ShowMessage or WriteLog rather than thrown to the caller.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.Odbc
Imports System.IO


Module mIndexFile
    Public IndexDBName As String
    Public blnKeyboardisPassword As Boolean = False

    ''' <summary>
    ''' Filled by LoadIndexSettings with the dbindex rows of the current profile, ordered by
    ''' DisplayOrder. When no profile name is set it is a new DataSet with no tables.
    ''' </summary>
    Public IndexDataSet As DataSet
    ''' <summary>
    ''' Filled by LoadFTPSiteSettings from the settings database, using the table named in
    ''' ButtonProps.HttpIndexTableName or dbIndex when that is blank.
    ''' </summary>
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
    Public strKeyboardTemp As String
    Public strMsgboxTemp As String
    Public strTitleBox As String

    ''' <summary>
    ''' Runs strSql with a data adapter chosen by DBType and returns the filled DataSet. On failure
    ''' the user is shown a message and the caller still gets a DataSet, which may have no tables or
    ''' be partly filled, so the result is never Nothing.
    ''' </summary>
    Public Function getDataSet(ByVal strSql As String, ByVal ConnString As String, ByVal DBType As String) As DataSet
        Dim sqlDA As SqlDataAdapter
        Dim OdbcDA As Data.Odbc.OdbcDataAdapter
        Dim oleDA As OleDbDataAdapter
        Dim locDataset As New DataSet
        Try

            ' The type test ignores case, so "SQL" and "sql" both select SqlClient. Any value
            ' other than sql or odbc, including "access", falls through to OLE DB.
            If LCase(DBType) = "sql" Then
                sqlDA = New SqlDataAdapter(strSql, ConnString)
                ' The adapter builds its own connection from ConnString, and Fill opens and closes
                ' it, so there is nothing left open to close here.
                sqlDA.Fill(locDataset)
                getDataSet = locDataset

            ElseIf LCase(DBType) = "odbc" Then
                OdbcDA = New Data.Odbc.OdbcDataAdapter(strSql, ConnString)
                OdbcDA.Fill(locDataset)
                getDataSet = locDataset

            Else
                oleDA = New OleDbDataAdapter(strSql, ConnString)
                oleDA.Fill(locDataset)
                getDataSet = locDataset

            End If

        Catch ex As Exception
            ' The ODBC branch gets its own message because a missing driver is reported here
            ' rather than earlier. Other types point the user to the index database settings.
            If LCase(DBType) = "odbc" Then
                ShowMessage(Err.Description & vbCrLf & "The ODB driver could not be loaded.", False, False, True)
            Else
                ShowMessage(Err.Description & vbCrLf & "Please check the index database settings.", False, False, True)
            End If
            getDataSet = locDataset
        End Try
    End Function

    ''' <summary>
    ''' Chooses where the index profile lives and fills IndexDataSet with its rows. With internal
    ''' profiles the database is either SQL Server or an Access file taken from ButtonProps.
    ''' Otherwise the profile is read from the local settings database.
    ''' </summary>
    Public Sub LoadIndexSettings()
        Dim locSqlText As String
        Dim locSettingDB As String

        Dim locIndexConnString As String

        locSettingDB = SettingDatabaseFile


        WriteLog(1, "Loading Index Settings")


        If ButtonProps.IndexUsingInternalProfiles Then

            If ButtonProps.IndexDBType.ToLower() = "sql" Then
                ' Uses SQL authentication with the login and password stored in ButtonProps.
                locIndexConnString = "Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";"
                ' Makes sure dbIndex has a RegexRule column before it is read. If the column
                ' already exists, the ALTER fails inside InsertColumn and is swallowed there, so
                ' repeating this on every load does not stop the query.
                InsertColumn("RegexRule", locIndexConnString, "sql")
            ElseIf ButtonProps.IndexDBType.ToLower() = "access" Then
                locIndexConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ButtonProps.IndexDBName & "; User Id=; Password="
                InsertColumn("RegexRule", locIndexConnString, "access")
            End If
            ' Single quotes in the profile name are doubled so the value stays one SQL literal; a
            ' name A'B is sent as 'A''B'.
            locSqlText = "Select * from dbindex where indexname='" & Replace(ButtonProps.IndexProfileName, "'", "''") & "' order by DisplayOrder"

            IndexDataSet = getDataSet(locSqlText, locIndexConnString, ButtonProps.IndexDBType)
        Else
            ' An empty profile name skips the database entirely and leaves IndexDataSet as an
            ' empty DataSet, so callers must handle a DataSet with no tables.
            If ButtonProps.IndexProfileName <> "" Then
                locSqlText = "Select * from dbindex where indexname='" & Replace(ButtonProps.IndexProfileName, "'", "''") & "' order by DisplayOrder"
                ' Reads from the settings database file through OLE DB with a blank user and
                ' password.
                locIndexConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & locSettingDB & "; User Id=; Password="
                InsertColumn("RegexRule", locIndexConnString, "access")
                IndexDataSet = getDataSet(locSqlText, locIndexConnString, "access")
            Else
                IndexDataSet = New DataSet
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills FTPSiteDataSet with the rows of the current index profile, ordered by DisplayOrder.
    ''' The query always runs against the settings database through OLE DB.
    ''' </summary>
    Public Sub LoadFTPSiteSettings()
        Dim locSqlText As String
        Dim locSettingDB As String
        Dim locIndexConnString As String
        Dim locTable As String = "dbIndex"
        locSettingDB = SettingDatabaseFile

        'Load ButtonProps selected Index profile
        If Trim(ButtonProps.HttpIndexTableName) <> "" Then
            ' A blank or whitespace-only table name keeps the default dbIndex.
            locTable = ButtonProps.HttpIndexTableName
        End If

        ' The profile name has its quotes doubled as in LoadIndexSettings. The table name is
        ' inserted as given.
        locSqlText = "Select * from " & locTable & " where IndexName = '" & Replace(ButtonProps.IndexProfileName, "'", "''") & "' order by DisplayOrder"
        locIndexConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & locSettingDB & "; User Id=; Password="

        FTPSiteDataSet = getDataSet(locSqlText, locIndexConnString, "access")
    End Sub

    ''' <summary>
    ''' Adds a nullable 200-character text column named inName to dbIndex. Returns True on success
    ''' and False when the ALTER or the connection fails. It shows no message and writes no log
    ''' entry on failure.
    ''' </summary>
    Public Function InsertColumn(ByVal inName As String, ByVal strDBConn As String, ByVal strDBType As String) As Boolean
        Dim locOLEDbCommand As New System.Data.OleDb.OleDbCommand
        Dim locDbConnection As New System.Data.OleDb.OleDbConnection
        Dim locSqlConnection As New System.Data.SqlClient.SqlConnection
        Dim locSQLCommand As New System.Data.SqlClient.SqlCommand

        Try
            ' This comparison is case-sensitive, unlike getDataSet, so only the exact lower-case
            ' "sql" selects SqlClient; every other value goes through OLE DB.
            If strDBType = "sql" Then

                locSqlConnection.ConnectionString = strDBConn

                locSqlConnection.Open()
                locSQLCommand.Connection = locSqlConnection
                ' The column name is wrapped in brackets so names with spaces still parse. SQL
                ' Server gets varchar(200) NULL, while the OLE DB branch uses the Text(200)
                ' syntax.
                locSQLCommand.CommandText = "Alter table dbIndex ADD [" & inName & "] varchar(200) NULL"
                locSQLCommand.ExecuteNonQuery()
                locSqlConnection.Close()
                InsertColumn = True
            Else
                locDbConnection.ConnectionString = strDBConn
                locDbConnection.Open()
                locOLEDbCommand.Connection = locDbConnection
                locOLEDbCommand.CommandText = "Alter table dbIndex ADD [" & inName & "] Text(200) "
                locOLEDbCommand.ExecuteNonQuery()
                locDbConnection.Close()
                InsertColumn = True
            End If


        Catch ex As Exception
            ' Only one of the two connections was ever opened. Both are checked so that whichever
            ' branch failed leaves nothing open.
            If locSqlConnection.State = ConnectionState.Open Then locSqlConnection.Close()
            If locDbConnection.State = ConnectionState.Open Then locDbConnection.Close()
        End Try
    End Function


    ''' <summary>
    ''' Executes one non-query statement, typically an insert, on a connection opened and closed for
    ''' this call. It returns True on success. On failure it logs the error, shows a warning and
    ''' returns False.
    ''' </summary>
    Public Function InsertRecord(ByVal StrSQL As String, ByVal strDBConn As String, ByVal strDBType As String) As Boolean
        Dim locOLEDbCommand As New System.Data.OleDb.OleDbCommand
        Dim locDbConnection As New System.Data.OleDb.OleDbConnection

        Dim locSqlConnection As New System.Data.SqlClient.SqlConnection
        Dim locSQLCommand As New System.Data.SqlClient.SqlCommand
        Dim locLogFileName As String

        Try
            ' Only the exact lower-case "sql" uses SqlClient; any other type string runs the
            ' statement through OLE DB.
            If strDBType = "sql" Then
                locSqlConnection.ConnectionString = strDBConn
                locSqlConnection.Open()
                locSQLCommand.Connection = locSqlConnection
                locSQLCommand.CommandText = StrSQL
                locSQLCommand.ExecuteNonQuery()

                locSqlConnection.Close()

                InsertRecord = True

            Else
                locDbConnection.ConnectionString = strDBConn
                locDbConnection.Open()
                locOLEDbCommand.Connection = locDbConnection
                locOLEDbCommand.CommandText = StrSQL
                locOLEDbCommand.ExecuteNonQuery()

                locDbConnection.Close()

                InsertRecord = True

            End If

        Catch ex As Exception
            If Not locDbConnection Is Nothing Then
                If locDbConnection.State = ConnectionState.Open Then locDbConnection.Close()
            End If

            If Not locSqlConnection Is Nothing Then
                If locSqlConnection.State = ConnectionState.Open Then locSqlConnection.Close()
            End If

            ' Logged at level 2 with the failing SQL appended. WriteLog returns Nothing when
            ' logging is filtered out or fails, and the message then shows "LogFile:" with no name
            ' after it.
            locLogFileName = WriteLog(2, "Error Inserting Record" & ex.Message & StrSQL)
            ShowMessage("Warning InsertRecord Error:" & vbCrLf & "LogFile:" & System.IO.Path.GetFileName(locLogFileName) & vbCrLf & ex.Message, False, False, True)
            InsertRecord = False
        End Try
    End Function

    ''' <summary>
    ''' Runs one non-query statement through the ODBC provider on a connection built from strDBConn,
    ''' whatever strDBType holds. It reports failure the same way as InsertRecord.
    ''' </summary>
    Public Function InsertODBCRecord(ByVal StrSQL As String, ByVal strDBConn As String, ByVal strDBType As String) As Boolean
        Dim locOdbcCommand As New Odbc.OdbcCommand
        Dim locDBConnection As New Odbc.OdbcConnection

        Try
            locOdbcCommand = New Odbc.OdbcCommand
            locDBConnection = New Odbc.OdbcConnection

            locDBConnection.ConnectionString = strDBConn
            locDBConnection.Open()
            locOdbcCommand.CommandType = CommandType.Text
            locOdbcCommand.Connection = locDBConnection

            locOdbcCommand.CommandText = StrSQL
            locOdbcCommand.ExecuteNonQuery()

            locDBConnection.Close()

            InsertODBCRecord = True

        Catch ex As Exception

            If Not locOdbcCommand Is Nothing Then
                If locDBConnection.State = ConnectionState.Open Then locDBConnection.Close()
            End If

            Dim locLogFileName = WriteLog(2, "Error Inserting Record" & ex.Message & StrSQL)
            ShowMessage("Warning InsertODBCRecord Error:" & vbCrLf & "LogFile:" & System.IO.Path.GetFileName(locLogFileName) & vbCrLf & ex.Message, False, False, True)
            InsertODBCRecord = False
        End Try
    End Function

    ''' <summary>
    ''' Appends a time-stamped line to the scanner's log file and returns that file's path. It
    ''' returns Nothing when the level filters the entry out or when any file error occurs, because
    ''' every exception is swallowed.
    ''' </summary>
    Public Function WriteLog(ByVal LogLevel As Integer, ByVal strText As String) As String
        Try
            ' A LoggingLevel of 0 turns logging off. Otherwise only entries whose LogLevel is at
            ' least LoggingLevel are written: with LoggingLevel 2, WriteLog(1, ...) is skipped and
            ' WriteLog(2, ...) is written.
            If IRSession.LoggingLevel = 0 Or LogLevel < IRSession.LoggingLevel Then
                Exit Function
            End If
            Dim locLogFilePath As String
            If Not System.IO.Directory.Exists(App_Path() & "log\") Then
                System.IO.Directory.CreateDirectory(App_Path() & "log\")
            End If

            ' Daily mode gives one file per day, named serial_MMM-dd-yyyy.log. Otherwise there is
            ' one file per month, named serial_MMM-yyyy.log. Both go in the log folder under
            ' App_Path.
            If IRSession.LogDaily Then
                locLogFilePath = App_Path() & "log\" & LanmeRixDefaults.ScannerSerial & "_" & Format(Now(), "MMM-dd-yyyy") & ".log"
            Else
                locLogFilePath = App_Path() & "log\" & LanmeRixDefaults.ScannerSerial & "_" & Format(Now(), "MMM-yyyy") & ".log"
            End If

            Dim locLogText As String
            Dim tw As System.IO.TextWriter

            locLogText = "     " & strText
            ' The second argument True opens the file for appending and creates it if it is
            ' missing, so earlier entries are kept.
            tw = New System.IO.StreamWriter(locLogFilePath, True)
            ' "HHmmss" is a 24-hour clock, so morning and afternoon entries have distinct hour
            ' digits.
            tw.WriteLine(Format(Now(), "HHmmss") & locLogText)
            tw.Close()

            Return locLogFilePath
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Deletes only the current month's file that follows the monthly naming pattern. Daily files
    ''' written while LogDaily is set have a different name and are not matched.
    ''' </summary>
    Public Function DeleteLogFile()
        Dim logfileName As String = App_Path() & "log\" & LanmeRixDefaults.ScannerSerial & "_" & Format(Now(), "MMM-yyyy") & ".log"
        If System.IO.File.Exists(logfileName) Then
            System.IO.File.Delete(logfileName)
        End If
    End Function
    ''' <summary>
    ''' Appends one usage line per button press to the monthly log file. It ignores LoggingLevel and
    ''' LogDaily and has no error handling, so file errors reach the caller.
    ''' </summary>
    Public Sub StoreButtonLog()
        Dim locLogText As String
        Dim locLogFilePath As String
        Dim tw As System.IO.TextWriter
        Dim strTempFormat As String

        Dim stTimeNow As String = Format(Now(), "MM-dd-yy:HHmm")

        If Not System.IO.Directory.Exists(App_Path() & "log\") Then
            System.IO.Directory.CreateDirectory(App_Path() & "log\")
        End If

        ' An OCR job is recorded with the format PDF; any other format is written as stored in
        ' ButtonProps.
        If LCase(ButtonProps.Format) = "ocr" Then
            strTempFormat = "PDF"
        Else
            strTempFormat = ButtonProps.Format
        End If

        locLogFilePath = App_Path() & "log\" & LanmeRixDefaults.ScannerSerial & "_" & Format(Now(), "MMM-yyyy") & ".log"


        ' Line layout: *** [profile]-{MM-dd-yy:HHmm}serial,user,OCRtoPDF,format.
        locLogText = "*** [" & SelectedProfile & "]-{" & stTimeNow & "}" & LanmeRixDefaults.ScannerSerial & "," & IRSession.User & "," & ButtonProps.OCRtoPDF & "," & strTempFormat

        tw = New System.IO.StreamWriter(locLogFilePath, True)
        tw.WriteLine(locLogText)
        tw.Close()

    End Sub

    ''' <summary>
    ''' Expands placeholder tokens in inoriginalString and returns the result. Tokens cover date,
    ''' page, time, session fields and up to ten '|'-separated barcode values. All matching ignores
    ''' case. An empty result is replaced by a date-time stamp unless AllowReturnEmptyString is
    ''' True.
    ''' </summary>
    Public Function GetOutputString(ByVal inoriginalString As String, ByVal inBarcode As String, ByVal inDelimiter As String, Optional ByVal AllowReturnEmptyString As Boolean = False, Optional ByVal locPageCount As String = "1") As String
        ' A blank or whitespace-only template returns "" at once, even when AllowReturnEmptyString
        ' is False, so the date-time fallback applies only to templates that expand to nothing.
        If Trim(inoriginalString) = "" Then
            GetOutputString = ""
            Exit Function
        End If

        Dim locBarcodes() As String
        Dim locOutputString As String
        Dim locI As Integer
        Dim locIncludesDatePageOrTimeFlag As Integer
        Dim locdateString As Date = Now()
        Dim locDefaultDateString As String
        Dim locDefaultTimeString As String
        Dim strDateTemp As String
        Dim strDayTemp As String


        locOutputString = inoriginalString

        On Error GoTo errHandler

        ' Month and day are padded to two digits by hand, so month 3 and day 5 become "03" and
        ' "05".
        If Month(locdateString) < 10 Then
            strDateTemp = "0" & Month(locdateString)
        Else
            strDateTemp = Month(locdateString)
        End If
        If DateAndTime.Day(locdateString) < 10 Then
            strDayTemp = "0" & DateAndTime.Day(locdateString)
        Else
            strDayTemp = DateAndTime.Day(locdateString)
        End If
        ' Access index databases get slash separators (year/03/05), while every other type gets
        ' dashes (year-03-05).
        If ButtonProps.IndexDBType.ToLower() = "access" Then
            locDefaultDateString = Year(locdateString) & "/" & strDateTemp & "/" & strDayTemp
        Else
            locDefaultDateString = Year(locdateString) & "-" & strDateTemp & "-" & strDayTemp
        End If

        locOutputString = Replace(locOutputString, "%date", locDefaultDateString, , , vbTextCompare)
        ' %page takes the caller's page count, while [page] below is always replaced with "1".
        locOutputString = Replace(locOutputString, "%page", locPageCount, , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[date]", locDefaultDateString, , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[page]", "1", , , vbTextCompare)

        If InStr(locOutputString, "%utctime", vbTextCompare) > 0 Then
            ' UTC time uses colons (HH:mm:ss), unlike the local time tokens below, which use the
            ' compact HHmmssfff form.
            locDefaultTimeString = Format(Now().ToUniversalTime(), "HH:mm:ss")
            locOutputString = Replace(locOutputString, "%utctime", locDefaultTimeString, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If

        If InStr(locOutputString, "%time", vbTextCompare) > 0 Then
            ' HHmmssfff includes milliseconds, so 14:30:05.123 becomes "143005123".
            locDefaultTimeString = Format(Now(), "HHmmssfff")
            locOutputString = Replace(locOutputString, "%time", locDefaultTimeString, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If

        If InStr(locOutputString, "%fields", vbTextCompare) > 0 Then
            locDefaultTimeString = Format(Now(), "HHmmssfff")
            ' %fields becomes the date and time joined by a dash. It is replaced before the
            ' %field1 to %field10 tokens run, and those need a digit after "field", so they never
            ' match inside it.
            locOutputString = Replace(locOutputString, "%fields", locDefaultDateString & "-" & locDefaultTimeString, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If

        If InStr(locOutputString.ToLower, "%title", vbTextCompare) > 0 Then
            ' Session values come from IRSession as they stand at the time of the call.
            locOutputString = Replace(locOutputString, "%title", IRSession.Title, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If

        If InStr(locOutputString.ToLower, "%userid", vbTextCompare) > 0 Then
            locOutputString = Replace(locOutputString, "%userid", IRSession.User, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If
        If InStr(locOutputString.ToLower, "%domain", vbTextCompare) > 0 Then
            locOutputString = Replace(locOutputString, "%domain", IRSession.Domain, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If
        If InStr(locOutputString.ToLower, "%scannerid", vbTextCompare) > 0 Then
            locOutputString = Replace(locOutputString, "%scannerid", IRSession.ScannerID, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If
        If InStr(locOutputString, "%company", vbTextCompare) > 0 Then
            locOutputString = Replace(locOutputString, "%company", IRSession.Company, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If
        If InStr(locOutputString, "[time]", vbTextCompare) > 0 Then
            locDefaultTimeString = Format(Now(), "HHmmssfff")
            locOutputString = Replace(locOutputString, "[time]", locDefaultTimeString, , , vbTextCompare)
            locIncludesDatePageOrTimeFlag = locIncludesDatePageOrTimeFlag + 1
        End If


        ' Eleven slots are allocated but only indexes 0 to 9 are used. Every slot starts empty, so
        ' a token for a missing barcode is replaced with "".
        ReDim locBarcodes(10)
        For locI = 0 To UBound(locBarcodes)
            locBarcodes(locI) = ""
        Next

        If Trim(inBarcode) <> "" Then

            Dim locBarCodebis() As String
            locBarCodebis = Split(inBarcode, "|")

            ' For "A|B|C", slots 0 to 2 receive A, B and C and the rest stay empty. Copying stops
            ' after the tenth piece, so any further pieces appear only through %AllBarcodes and
            ' %AllBars.
            For locI = 0 To UBound(locBarCodebis)
                locBarcodes(locI) = locBarCodebis(locI)
                If locI >= 9 Then
                    Exit For

                End If
            Next locI
        End If

        'this only replaces the barcodes
        locOutputString = Replace(locOutputString, "[Barcode1]", locBarcodes(0), , , vbTextCompare)
        ' The closing bracket keeps [Barcode1] from matching inside [Barcode10], so this group can
        ' run in numeric order.
        locOutputString = Replace(locOutputString, "[Barcode2]", locBarcodes(1), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode3]", locBarcodes(2), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode4]", locBarcodes(3), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode5]", locBarcodes(4), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode6]", locBarcodes(5), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode7]", locBarcodes(6), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode8]", locBarcodes(7), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode9]", locBarcodes(8), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "[Barcode10]", locBarcodes(9), , , vbTextCompare)

        ' %bar10 is replaced before %bar1. Otherwise %bar1 would consume the start of %bar10 and
        ' leave a stray "0" after the first barcode.
        locOutputString = Replace(locOutputString, "%bar10", locBarcodes(9), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar1", locBarcodes(0), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar2", locBarcodes(1), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar3", locBarcodes(2), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar4", locBarcodes(3), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar5", locBarcodes(4), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar6", locBarcodes(5), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar7", locBarcodes(6), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar8", locBarcodes(7), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%bar9", locBarcodes(8), , , vbTextCompare)

        ' The same longest-first order protects %Barcode10 from %Barcode1.
        locOutputString = Replace(locOutputString, "%Barcode10", locBarcodes(9), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode1", locBarcodes(0), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode2", locBarcodes(1), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode3", locBarcodes(2), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode4", locBarcodes(3), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode5", locBarcodes(4), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode6", locBarcodes(5), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode7", locBarcodes(6), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode8", locBarcodes(7), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%Barcode9", locBarcodes(8), , , vbTextCompare)

        ' Both tokens receive the raw input, delimiters included, not the split values.
        locOutputString = Replace(locOutputString, "%AllBarcodes", inBarcode, , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%AllBars", inBarcode, , , vbTextCompare)


        ' %field10 goes first for the same prefix reason, and the %field tokens map to the same
        ' barcode slots as %bar.
        locOutputString = Replace(locOutputString, "%field10", locBarcodes(9), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field1", locBarcodes(0), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field2", locBarcodes(1), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field3", locBarcodes(2), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field4", locBarcodes(3), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field5", locBarcodes(4), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field6", locBarcodes(5), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field7", locBarcodes(6), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field8", locBarcodes(7), , , vbTextCompare)
        locOutputString = Replace(locOutputString, "%field9", locBarcodes(8), , , vbTextCompare)
        ' This fallback keeps a file name or index value from ending up blank: the result is the
        ' date, a space and HHmmssfff.
        If locOutputString = "" And AllowReturnEmptyString = False Then
            locOutputString = locDefaultDateString & " " & Format(Now(), "HHmmssfff")
        End If
        GetOutputString = locOutputString

        Exit Function

' Any runtime error jumps here and leaves the return value unassigned, so the caller receives
' Nothing instead of a string.
errHandler:
    End Function

    ''' <summary>
    ''' Builds the default value of one index field from its template sDefault. It fills the file
    ''' tokens first (name, path, type, page count and size) and then runs GetOutputString for the
    ''' remaining tokens. strFileFullPath is passed ByRef but is only read.
    ''' </summary>
    Public Function GetIndexDefault(ByVal sDefault As String, ByRef strFileFullPath As String, ByVal sBarcode As String, ByVal sPageCount As String) As String
        Dim locFullFilePath As String = strFileFullPath
        Dim locFileSize As Long = 0
        Dim locfileextension As String
        Dim locDefaultString As String = ""
        Dim locNewFilePath As String
        locDefaultString = ""

        Try
            ' %filepath refers to the file's destination folder, the subfolder variant when one is
            ' configured, not to the path passed in.
            If ButtonProps.SubFolder <> "" Then
                locNewFilePath = ButtonProps.DestFolderWithSubFolder & "\" & System.IO.Path.GetFileName(locFullFilePath)
            Else
                locNewFilePath = ButtonProps.DestFolder & "\" & System.IO.Path.GetFileName(locFullFilePath)
            End If


            locDefaultString = sDefault
            ' %filename is the bare name without its extension.
            locDefaultString = Replace(locDefaultString, "%filename", Path.GetFileNameWithoutExtension(strFileFullPath), , , vbTextCompare)
            locDefaultString = Replace(locDefaultString, "%filepath", locNewFilePath, , , vbTextCompare)
            ' An empty template returns unchanged once the two substitutions above are done, which
            ' leaves it empty.
            If sDefault.ToString = "" Or IsNothing(locDefaultString) Then
                GetIndexDefault = sDefault
                Exit Function
            End If

            Dim locfileName = Path.GetFileName(locFullFilePath)

            locfileextension = Path.GetExtension(locFullFilePath)

            locDefaultString = Replace(locDefaultString, "%pagecount", sPageCount, , , vbTextCompare)
            locfileextension = Replace(locfileextension, ".", "")

            If Not IsNothing(locDefaultString) Then
                ' %dentrixtype is recognised only when it is the whole value, and it becomes PDF
                ' or IMAGE depending on SavetoPDF.
                If locDefaultString.ToLower = "%dentrixtype" Then
                    If ButtonProps.SavetoPDF Then
                        locDefaultString = "PDF"
                    Else
                        locDefaultString = "IMAGE"
                    End If
                End If
            End If

            ' With PDF output, the path and type describe the .pdf file to be produced rather than
            ' the scanned file.
            If ButtonProps.SavetoPDF Then
                locFullFilePath = Path.GetDirectoryName(strFileFullPath) & "\" & Path.GetFileNameWithoutExtension(strFileFullPath) & ".pdf"
                locfileextension = "PDF"
            End If

            ' Without a path, file tokens cannot be filled, so the value returns as it is at this
            ' point.
            If locFullFilePath = "" Then
                GetIndexDefault = locDefaultString
                Exit Function
            End If

            locDefaultString = Replace(locDefaultString, "%filetype", locfileextension, , , vbTextCompare)

            ' locfileName was captured before the PDF switch, so [FileName] keeps the original
            ' extension while [FilePath] and [FileType] reflect the PDF.
            locDefaultString = Replace(locDefaultString, "[FileName]", locfileName, , , vbTextCompare)
            locDefaultString = Replace(locDefaultString, "[FilePath]", locFullFilePath, , , vbTextCompare)
            locDefaultString = Replace(locDefaultString, "[FileType]", locfileextension, , , vbTextCompare)

            ' AllowReturnEmptyString is True here, so a template that expands to nothing stays
            ' empty instead of becoming a date-time stamp.
            locDefaultString = GetOutputString(locDefaultString, sBarcode, "|", True, sPageCount)

            If locDefaultString.ToLower.Contains("%filesize") OrElse locDefaultString.ToLower.Contains("[filesize]") Then

                ' The size is read from the current split file, not from strFileFullPath.
                If (System.IO.File.Exists(SplitFiles(ActiveFile.SplitNumber).LocalPath)) Then
                    Dim fileinfostring As System.IO.FileInfo = New System.IO.FileInfo(SplitFiles(ActiveFile.SplitNumber).LocalPath)
                    ' Bytes divided by 1024 is converted to whole kilobytes with banker's
                    ' rounding: 1536 bytes gives 1.5, which becomes 2, and 2560 bytes gives 2.5,
                    ' which also becomes 2.
                    locFileSize = fileinfostring.Length / 1024
                    locDefaultString = Replace(locDefaultString, "%filesize", locFileSize, , , vbTextCompare)
                    locDefaultString = Replace(locDefaultString, "[FileSize]", locFileSize, , , vbTextCompare)
                Else
                    ' A value made only of %filesize becomes "0" when the split file is missing.
                    ' Size tokens inside longer text are left as they are.
                    If locDefaultString.ToLower = "%filesize" Then
                        locDefaultString = "0"
                    End If
                    GetIndexDefault = locDefaultString
                    Exit Function
                End If

            End If

            GetIndexDefault = locDefaultString

        Catch ex As Exception
            ' Errors are logged at level 2, and the value built so far is returned instead of an
            ' exception.
            WriteLog(2, "GetIndexDefault " & Err.Description)
            GetIndexDefault = locDefaultString
        End Try
    End Function

    ''' <summary>
    ''' Returns the InField-th '|'-separated field of InString, counting from 1. A non-numeric or
    ''' zero field number acts as 1, and a field past the end, or any error, gives "". The split
    ''' character is always '|', whatever inDelimiter holds.
    ''' </summary>
    Public Function GetTextField(ByVal InString As String, ByVal inDelimiter As String, ByVal InField As String) As String
        On Error GoTo GetField_Err

        Dim I As Integer
        Dim locPosition As Integer
        Dim locFieldNumber As Integer
        Dim locOriginalString As String

        locFieldNumber = Val(InField)
        locPosition = 0

        ' A leading '|' is doubled. For "|a|b", fields 1 and 2 are both empty and "a" is field 3.
        If Left(InString, 1) = "|" Then InString = "|" & InString

        ' A trailing '|' is added so the last field also ends at a delimiter and can be cut with
        ' Left.
        If Right(InString, 1) <> "|" Then InString = InString & "|"

        locOriginalString = InString

        locPosition = InStr(InString, "|")
        ' Each pass drops one field and its delimiter. For "a|b|c|" and field 2, one pass leaves
        ' "b|c|" with the delimiter at 2, and Left returns "b".
        For I = 1 To locFieldNumber - 1

            If locPosition = 0 Then GetTextField = "" : Exit Function

            locOriginalString = Right$(locOriginalString, Len(locOriginalString) - locPosition)
            locPosition = InStr(locOriginalString, "|")

        Next I


        ' When the walk ran out of fields, locPosition is 0 and Left with length -1 raises an
        ' error, which the handler turns into "".
        GetTextField = Left$(locOriginalString, locPosition - 1)
        Exit Function

GetField_Err:
        GetTextField = ""
    End Function

    ''' <summary>
    ''' Copies a character range of InString into outString. The range is written as "start-end" or
    ''' as a single position, optionally inside [] or (), and counts from 1. Any parse or range
    ''' error sets outString to "".
    ''' </summary>
    Public Sub GetTextbyColumn(ByVal InString As String, ByVal inColumns As String, ByRef outString As String)
        Dim locSearchStart As Integer
        Dim locPositionStart As Integer
        Dim locPositionEnd As Integer

        On Error GoTo GetColumn_Err

        ' One bracket or parenthesis is removed from each end, so "[3-5]" and "(3-5)" both become
        ' "3-5".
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

        ' Only the first dash splits the range. Without a dash, start and end are the same column.
        locSearchStart = InStr(1, inColumns, "-")
        If locSearchStart > 0 Then
            locPositionStart = CInt(Left(inColumns, locSearchStart - 1))
            locPositionEnd = CInt(Right(inColumns, Len(inColumns) - locSearchStart))
        Else
            locPositionStart = CInt(inColumns)
            locPositionEnd = CInt(inColumns)
        End If

        ' "3-5" on "ABCDEFG" gives Mid(…, 3, 3) = "CDE". A start past the text length gives "".
        ' "5-4" gives a zero length and "". "5-3", or a start of 0, raises an error and gives "".
        outString = Mid(InString, locPositionStart, (locPositionEnd - locPositionStart) + 1)

        Exit Sub

GetColumn_Err:
        outString = ""

    End Sub

    ''' <summary>
    ''' Uses the same character-range parsing and extraction as GetTextbyColumn. It counts
    ''' characters, not delimited fields.
    ''' </summary>
    Public Sub GetTextbyField(ByVal InString As String, ByVal inColumns As String, ByRef outString As String)
        Dim locSearchStart As Integer
        Dim locPositionStart As Integer
        Dim locPositionEnd As Integer

        On Error GoTo GetColumn_Err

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

        locSearchStart = InStr(1, inColumns, "-")
        If locSearchStart > 0 Then
            locPositionStart = CInt(Left(inColumns, locSearchStart - 1))
            locPositionEnd = CInt(Right(inColumns, Len(inColumns) - locSearchStart))
        Else
            locPositionStart = CInt(inColumns)
            locPositionEnd = CInt(inColumns)
        End If

        outString = Mid(InString, locPositionStart, (locPositionEnd - locPositionStart) + 1)

        Exit Sub

GetColumn_Err:
        outString = ""

    End Sub

    ''' <summary>
    ''' True when the rename text contains any of four markers. The text is lower-cased before the
    ''' case-sensitive search, so the markers match in any case.
    ''' </summary>
    Private Function BarcodeRelatedRename(ByVal RenameText As String) As Boolean

        If InStr(LCase(RenameText), "dfbarcode", vbBinaryCompare) > 0 Then Return True
        If InStr(LCase(RenameText), "oafield", vbBinaryCompare) > 0 Then Return True
        If InStr(LCase(RenameText), "oacolumn", vbBinaryCompare) > 0 Then Return True
        If InStr(LCase(RenameText), "oambar", vbBinaryCompare) > 0 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Lists the system ODBC data source names found under HKLM\Software\ODBC\ODBC.INI\ODBC Data
    ''' Sources, each mapped to the value "System". If any key on the path is missing, the list is
    ''' returned empty.
    ''' </summary>
    Public Function GetSystemDataSourceNames() As SortedList


        Dim result As New SortedList


        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software")
        Dim locParentKey As Microsoft.Win32.RegistryKey


        If regkey IsNot Nothing Then

            ' Each parent key is kept only long enough to open its child, so at most one key is
            ' held open at a time.
            locParentKey = regkey
            regkey = regkey.OpenSubKey("ODBC")
            locParentKey.Close()


            If regkey IsNot Nothing Then

                locParentKey = regkey
                regkey = regkey.OpenSubKey("ODBC.INI")
                locParentKey.Close()


                If regkey IsNot Nothing Then

                    locParentKey = regkey
                    regkey = regkey.OpenSubKey("ODBC Data Sources")
                    locParentKey.Close()


                    If regkey IsNot Nothing Then


                        ' Data source names are the value names of this key; the values themselves
                        ' are not read.
                        Dim listtings() As String = regkey.GetValueNames

                        Dim listing As String

                        For Each listing In listtings

                            ' SortedList keeps the names in sorted key order, so callers receive
                            ' them alphabetically.
                            result.Add(listing, "System")


                        Next

                    End If

                    ' regkey is Nothing here when the data-sources key is missing, and the Try
                    ' absorbs the resulting exception. Each parent key is closed once its child is opened.
                    Try

                        regkey.Close()

                    Catch

                    End Try

                End If

            End If

        End If


        Return result


    End Function
End Module
