Imports System.IO
Imports System.Text.RegularExpressions

Module ModuleComm
    Public RunningAsService As Boolean
    Public blnIsWatching As Boolean
    ''' <summary>
    ''' The Access settings database that holds the index profiles (dbindex) and users (spusers).
    ''' </summary>
    Public SettingDatabaseFile As String = App_Path() & "settings.mdb"

    ''' <summary>
    ''' Scans for the last backslash and keeps what follows it, then cuts at the first dot. For
    ''' example, "C:\a\b.c.tif" gives "b", not "b.c". A forward slash does not count as a separator.
    ''' </summary>
    Public Function GetFileNameWithoutExt(ByVal flname As String) As String
        Dim i, j, n As Integer
        Dim strtmp As String

        j = 0 : n = Len(flname) : i = 1
        Do While i <= n
            strtmp = Mid(flname, i, 1)
            If strtmp = "\" Then j = i
            i = i + 1
        Loop
        ' With no backslash, j stays 0 and the whole name is kept.
        strtmp = Right(flname, Len(flname) - j)
        i = InStr(strtmp, ".")
        If i <> 0 Then
            strtmp = Microsoft.VisualBasic.Left(strtmp, i - 1)
        End If
        Return strtmp
    End Function

    Public Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function

    Public Function Batch_Path() As String
        Return System.IO.Path.Combine(System.IO.Path.GetTempPath, "ImageRamp")
    End Function

    ''' <summary>
    ''' A Yes/No box appears only when both Yesbtn and Nobtn are True; every other combination shows
    ''' an OK box.
    ''' </summary>
    Public Function ShowMessage(ByVal inString As String, Optional ByVal Yesbtn As Boolean = False, Optional ByVal Nobtn As Boolean = False, Optional ByVal okBtn As Boolean = True) As MsgBoxResult
        If Yesbtn And Nobtn Then Return MsgBox(inString, MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground)
        Return MsgBox(inString, MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground)
    End Function

    ''' <summary>
    ''' The file is named by month abbreviation, day and year, so each day's lines go to their own
    ''' file.
    ''' </summary>
    Public Function LogFileName() As String
        Return App_Path() & "log\" & Format(Now(), "MMM-dd-yyyy") & ".log"
    End Function

    ''' <summary>
    ''' Creates the folder first. Any failure while writing is swallowed, so logging never throws to
    ''' its caller.
    ''' </summary>
    Public Sub WriteLog(ByVal strText As String)
        Try
            Directory.CreateDirectory(App_Path() & "log\")
            Using tw As New StreamWriter(LogFileName(), True)
                tw.WriteLine(Format(Now(), "HHmmss") & "     " & strText)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Public Sub WriteExceptionLog(ByVal inLocation As String, ByVal inMessage As String)
        WriteLog("Exception in " & inLocation & ": " & inMessage)
    End Sub

    ''' <summary>
    ''' Keeps the log folder under 10 MB by deleting the oldest log files first.
    ''' </summary>
    Public Sub CheckLogFolderSize()
        Dim logFolder As New DirectoryInfo(App_Path() & "log\")
        If Not logFolder.Exists Then Exit Sub
        ' Files are deleted oldest first by last write time until the total is at most 10,485,760
        ' bytes. For example, files of 6, 5 and 3 MB total 14 MB; deleting the 6 MB file leaves 8
        ' MB, and the loop stops.
        Dim logFiles = logFolder.GetFiles("*.log").OrderBy(Function(f) f.LastWriteTime).ToList
        Dim total As Long = logFiles.Sum(Function(f) f.Length)
        For Each oldFile In logFiles
            If total <= 10 * 1024 * 1024 Then Exit For
            total -= oldFile.Length
            oldFile.Delete()
        Next
    End Sub

    Public Sub ViewLog()
        If File.Exists(LogFileName()) Then
            ' Opens today's log with the shell's default handler for .log files.
            Process.Start(LogFileName())
        Else
            ShowMessage("There is no log file for today.", False, False, True)
        End If
    End Sub

    Public Function itemGUID() As String
        Return Guid.NewGuid.ToString
    End Function

    ''' <summary>
    ''' Builds the Regex only to test the pattern. A null pattern also returns False, since
    ''' ArgumentNullException derives from ArgumentException.
    ''' </summary>
    Public Function ValidateRegex(ByVal inPattern As String) As Boolean
        Try
            Dim r As New Regex(inPattern)
            Return True
        Catch ex As ArgumentException
            Return False
        End Try
    End Function

    Public Function OpenFolderToCollection(ByVal InFolder As String) As FileItems
        Dim MyCollection As New FileItems
        ' Reads only the top level of InFolder. Extensions are matched case-insensitively through
        ' LCase, and any other file type is skipped.
        For Each FileName As String In Directory.GetFiles(InFolder)
            Select Case LCase(Path.GetExtension(FileName))
                Case ".pdf"
                    ' FullPath is rebuilt as InFolder & "\" & name, so if InFolder already ends in
                    ' a backslash the path has a doubled one.
                    MyCollection.Add(Path.GetFileName(FileName), InFolder & "\" & Path.GetFileName(FileName), 0, 0, True)
                Case ".tif", ".tiff", ".jpg", ".jpeg"
                    MyCollection.Add(Path.GetFileName(FileName), InFolder & "\" & Path.GetFileName(FileName), 0, 0, False)
            End Select
        Next
        Return MyCollection
    End Function
End Module
