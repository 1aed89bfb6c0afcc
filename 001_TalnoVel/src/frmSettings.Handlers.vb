''' <summary>
''' The controls joined here write the ButtonProps/dfBarcode field LoadInterface fills them from; the buttons
''' browse, test the upload server and open the index profile editor. The profile as it was when the form
''' opened is kept (field initializers run before InitializeComponent) and put back unless Save closes it.
''' </summary>
Partial Public Class frmSettings
    Private OpenedProps As myBatch = ButtonProps
    Private OpenedBarcode As myBarcode = dfBarcode

    ''' <summary>The designer's values reach the profile through the handlers while the form is built: undone before LoadInterface.</summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' MyBase.OnLoad raises the Load event, whose handler calls LoadInterface, so the profile
        ' has to be put back before this call and not after it.
        ButtonProps = OpenedProps : dfBarcode = OpenedBarcode
        MyBase.OnLoad(e)
    End Sub

    Private Sub frmSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' In a single-line If, the statement after the colon also belongs to Then, so both fields
        ' are restored together, and only when the result is not OK. Cancel and the close box both
        ' restore.
        If DialogResult <> DialogResult.OK Then ButtonProps = OpenedProps : dfBarcode = OpenedBarcode
    End Sub

    ''' <summary>The patterns the engine runs and the PDF password confirmations; the first fault is shown.</summary>
    Private Function ProfileIsValid() As Boolean
        ' Empty patterns are skipped below, so fields left unset pass; BCRegex is not in this
        ' list, and its box is only coloured by Text_TextChanged.
        Dim rules() As String = {ButtonProps.RegexSplitRule, ButtonProps.RegexField1, ButtonProps.RegexField2, ButtonProps.RegexField3, ButtonProps.RegexField4,
            ButtonProps.RegexField5, ButtonProps.RegexField1Remove, ButtonProps.RegexField2Remove, ButtonProps.RegexField3Remove, ButtonProps.RegexField4Remove,
            ButtonProps.RegexField5Remove}
        For Each r As String In rules
            ' The loop returns at the first bad pattern, so only one message appears and later
            ' patterns are not checked.
            If r <> "" AndAlso Not ValidateRegex(r) Then ShowMessage("This regex pattern is not valid: " & r, False, False, True) : Return False
        Next
        ' The boxes are compared as typed, not the stored profile values. With encryption on,
        ' owner "ab"/"ab" and user "x"/"y" fail on the user pair alone.
        If ButtonProps.PDFEncrypt And (TextBoxPDFConfirm.Text <> TextBoxPDFPassword.Text Or txtConfirmUserPassword.Text <> txtUserPassword.Text) Then
            ShowMessage("The PDF passwords and their confirmations do not match", False, False, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lists the index profiles (DISTINCT IndexName of dbindex) and selects the profile's own: from the SQL or
    ''' Access database of the internal profiles, else from the settings database.
    ''' </summary>
    Private Sub LoadIndexProfile()
        Try
            ' With internal profiles off, the list always comes from the settings database opened
            ' as Access.
            Dim dbType As String = "access", dbFile As String = SettingDatabaseFile, conn As String
            If ButtonProps.IndexUsingInternalProfiles Then
                dbType = LCase(ButtonProps.IndexDBType)
                ' Any other stored type, such as "odbc" or "sp", leaves the list as it was with no
                ' message.
                If dbType <> "sql" And dbType <> "access" Then Exit Sub
                dbFile = ButtonProps.IndexDBName
            End If
            If dbType = "sql" Then
                ' The SQL path never checks a file, so dbFile plays no part there.
                conn = "Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";"
            ElseIf IO.File.Exists(dbFile) Then
                conn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & dbFile & "; User Id=; Password="
            Else
                ' A missing Access file is only logged; the combo keeps whatever items it had.
                WriteLog("Index db is missing at " & dbFile)
                Exit Sub
            End If
            objIndexAdminDS = getDataSet("Select DISTINCT IndexName from dbindex order by IndexName", conn, dbType)
            ' With no table returned, the combo keeps its previous items.
            If objIndexAdminDS.Tables.Count = 0 Then Exit Sub
            ' Clearing raises SelectedIndexChanged with index -1, which
            ' combIndexProfile_SelectedIndexChanged ignores, so IndexProfileName survives until a
            ' row matches.
            combIndexProfile.Items.Clear()
            For Each row As DataRow In objIndexAdminDS.Tables(0).Rows
                Dim i As Integer = combIndexProfile.Items.Add(row("IndexName").ToString)
                ' Selecting raises SelectedIndexChanged, which writes the list's spelling back to
                ' the profile: a stored "invoices" matching row "Invoices" becomes "Invoices".
                If LCase(ButtonProps.IndexProfileName) = LCase(row("IndexName").ToString) Then combIndexProfile.SelectedIndex = i
            Next
            objIndexAdminDS = Nothing
        Catch ex As Exception
            ' Inside Catch, Err.Description holds the message of the caught exception.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>Writes the OCR tab's seven options to the running engine's configuration as "1" or "0".</summary>
    Public Sub SaveNicomSettings()
        ' A zero CfgObj means there is no engine configuration to write to, so nothing is saved.
        If CfgObj = 0 Then
            ShowMessage("LanmeRix OCR was not initialized properly to save settings", False, False, True)
            Return
        End If
        Try
            ' keys and boxes are parallel arrays paired by index: i = 2 writes
            ' "ImgAlizer/AutoRotate" from chkOCRAutoRotate. Any new option needs an entry at the
            ' same position in both.
            Dim keys() As String = {"Binarizer/BinSmooth", "Zoning/DetectInversion", "ImgAlizer/AutoRotate", "ImgAlizer/NoiseFilter", "PixLines/RemoveLines", "Linezer/RemoveGarbage", "PixLines/FindUnderlines"}
            Dim boxes() As CheckBox = {chkSmoothChars, chkOCRInvert, chkOCRAutoRotate, chkOCRDespeckle, chkOCRRemoveGridLines, chkOCRRemGarbage, chkOCRRemoveUnderlines}
            For i As Integer = 0 To keys.Length - 1
                NsOCR.Cfg_SetOption(CfgObj, 0, keys(i), If(boxes(i).Checked, "1", "0"))
            Next
        Catch ex As Exception
            ' An exception partway leaves the options before it written and the rest unchanged.
            WriteExceptionLog("SaveNicomSettings", ex.Message)
        End Try
    End Sub

    ''' <summary>Shows the engine's default OCR options; LoadNicomSettings reads them from a configuration of its own, the engine keeps its own.</summary>
    Private Sub TabOCR_Click(sender As Object, e As EventArgs) Handles TabOCR.Click
        ' LoadNicomSettings replaces CfgObj with its own configuration; restoring it keeps
        ' SaveNicomSettings writing to the running engine.
        Dim engineCfg As Integer = CfgObj
        ' The engine object is created only when none exists yet, so an existing one is reused.
        If NsOCR Is Nothing Then NsOCR = New NSOCRLib.NSOCRClass
        LoadNicomSettings()
        CfgObj = engineCfg
    End Sub

    ''' <summary>Entering the barcode types with none ticked tells what the engine then reads.</summary>
    Private Sub GroupLinear_Enter(sender As Object, e As EventArgs) Handles GroupLinear.Enter
        ' Type 0 means no barcode bit is set; the note appears each time focus enters the group.
        If dfBarcode.Type = 0 Then PopupBox("Barcode Type", "No barcode type is ticked: Code 39 and Code 128 are read")
    End Sub

    Private Sub Check_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged, chkDuplicateCoverPage.CheckedChanged,
            chkExportCSVofBarcodes.CheckedChanged, chkIsSecureFTP.CheckedChanged, chkOCRInvert.CheckedChanged, chkOCRRemGarbage.CheckedChanged,
            chkOCRRemoveUnderlines.CheckedChanged, chkProcessSubFolders.CheckedChanged, chkSavetoDB.CheckedChanged, chkSavetoXML.CheckedChanged,
            chkThreaded.CheckedChanged, chkUseInternalProfiles.CheckedChanged, chkUseRestServices.CheckedChanged
        ' sender is Object, so Checked is resolved at run time; each line below compares
        ' references, so exactly one subscribed box matches.
        Dim c As Boolean = sender.Checked
        If sender Is CheckBox2 Then ButtonProps.SaveToCSV = c
        ' This box writes to the barcode settings, not to ButtonProps.
        If sender Is chkDuplicateCoverPage Then dfBarcode.CoverPage = c
        If sender Is chkExportCSVofBarcodes Then ButtonProps.ExportCSVofBarcodes = c
        If sender Is chkIsSecureFTP Then ButtonProps.FTPisSecure = c
        If sender Is chkOCRInvert Then ButtonProps.InvertText = c
        If sender Is chkOCRRemGarbage Then ButtonProps.OCRRemGarbage = c
        If sender Is chkOCRRemoveUnderlines Then ButtonProps.OCRRemUnderlines = c
        If sender Is chkProcessSubFolders Then ButtonProps.ProcessSubFolders = c
        If sender Is chkSavetoDB Then ButtonProps.SavetoDB = c
        If sender Is chkSavetoXML Then ButtonProps.SaveTOXML = c
        If sender Is chkThreaded Then ButtonProps.OCRThreaded = c
        If sender Is chkUseInternalProfiles Then ButtonProps.IndexUsingInternalProfiles = c
        If sender Is chkUseRestServices Then ButtonProps.UseRestServices = c
    End Sub

    Private Sub chkPosttoHTTP_CheckedChanged(sender As Object, e As EventArgs) Handles chkPosttoHTTP.CheckedChanged
        ButtonProps.UploadToHttp = chkPosttoHTTP.Checked
        ' The server fields can be edited only while HTTP posting is on; their values stay stored
        ' when disabled.
        txtUploadServer.Enabled = ButtonProps.UploadToHttp
        txtUploadServerUserName.Enabled = ButtonProps.UploadToHttp
        txtUploadServerPassword.Enabled = ButtonProps.UploadToHttp
    End Sub

    Private Sub chkQRCodes_CheckedChanged(sender As Object, e As EventArgs) Handles chkQRCodes.CheckedChanged
        ' Or sets the QR bit and And Not clears only that bit, so other types stay and clearing an
        ' already clear bit is harmless.
        dfBarcode.Type = If(chkQRCodes.Checked, dfBarcode.Type Or BarcodeType.QRCode, dfBarcode.Type And Not CLng(BarcodeType.QRCode))
    End Sub

    ''' <summary>LoadInterface ticks the box for thicken (1) and the hidden thin option for thin (2); the box is thicken or none.</summary>
    Private Sub chkThicken_CheckedChanged(sender As Object, e As EventArgs) Handles chkThicken.CheckedChanged
        ButtonProps.ThickThin = If(chkThicken.Checked, 1, 0)
    End Sub

    Private Sub optRotationAuto_CheckedChanged(sender As Object, e As EventArgs) Handles optRotationAuto.CheckedChanged
        ' chkAutoRotate_CheckedChanged_2 also writes AutoRotate, so whichever control changes last
        ' decides the value.
        ButtonProps.AutoRotate = optRotationAuto.Checked
    End Sub

    ''' <summary>JPG output excludes PDF; clearing it touches only its own flag, the chosen option sets its own.</summary>
    Private Sub radioSaveJPG_CheckedChanged(sender As Object, e As EventArgs) Handles radioSaveJPG.CheckedChanged
        ButtonProps.SaveToJPG = radioSaveJPG.Checked
        ' Both PDF flags are cleared only when JPG is chosen; the colon keeps both under the
        ' condition.
        If radioSaveJPG.Checked Then ButtonProps.SavetoPDF = False : ButtonProps.OCRtoPDF = False
    End Sub

    Private Sub OCRZone_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRAllZones.CheckedChanged, rbOCRTopLeft.CheckedChanged,
            rbOCRTopCenter.CheckedChanged, rbOCRTopRight.CheckedChanged, rbOCRTopThird.CheckedChanged
        ' Mid is 1-based, so start 6 drops the five characters of "rbOCR": rbOCRTopLeft stores
        ' "TopLeft". Renaming a button changes the stored value.
        If sender.Checked Then ButtonProps.OCRLocation = If(sender Is rbOCRAllZones, "", Mid(sender.Name, 6))
    End Sub

    Private Sub DBType_CheckedChanged(sender As Object, e As EventArgs) Handles optDBAccess.CheckedChanged, optDBSQL.CheckedChanged,
            optSharePoint.CheckedChanged, optODBC.CheckedChanged, optDBCabinet.CheckedChanged, optExcell.CheckedChanged
        ' Array.IndexOf is 0-based and Choose is 1-based, hence the + 1: optODBC is index 3,
        ' Choose(4, ...) gives "odbc".
        If sender.Checked Then ButtonProps.IndexDBType = Choose(Array.IndexOf(New Object() {optDBAccess, optDBSQL, optSharePoint, optODBC, optDBCabinet, optExcell}, sender) + 1, "access", "sql", "sp", "odbc", "cabinet", "xls")
        ' This line runs for both the button turning off and the one turning on, so the button's
        ' visibility always follows the cabinet option.
        btnCabAuthenticate.Visible = optDBCabinet.Checked
    End Sub

    Private Sub Number_ValueChanged(sender As Object, e As EventArgs) Handles numExpectCoverPageBarcodes.ValueChanged, numFTPPort.ValueChanged,
            numReduceNoise.ValueChanged, numLineJump.ValueChanged
        ' Value is Decimal and is converted implicitly on assignment to each setting.
        If sender Is numExpectCoverPageBarcodes Then dfBarcode.CoverPageBarcodeCount = numExpectCoverPageBarcodes.Value
        If sender Is numFTPPort Then ButtonProps.FTPPort = numFTPPort.Value
        If sender Is numReduceNoise Then dfBarcode.NoiseReduction = numReduceNoise.Value
        If sender Is numLineJump Then dfBarcode.LineJump = numLineJump.Value
    End Sub

    Private Sub cmbSkewTolerance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSkewTolerance.SelectedIndexChanged
        ' The position in the list is stored as the tolerance, so the combo items must stay in
        ' level order; -1 after a clear is ignored.
        If cmbSkewTolerance.SelectedIndex >= 0 Then dfBarcode.SkewTolerance = cmbSkewTolerance.SelectedIndex
    End Sub

    ''' <summary>Clearing the list (LoadIndexProfile) leaves the profile's index profile as it is.</summary>
    Private Sub combIndexProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combIndexProfile.SelectedIndexChanged
        If combIndexProfile.SelectedIndex >= 0 Then ButtonProps.IndexProfileName = combIndexProfile.Text
    End Sub

    Private Sub Text_TextChanged(sender As Object, e As EventArgs) Handles txtDateFormat.TextChanged, txtDestFolder.TextChanged, txtFTPSubFolder.TextChanged,
            txtIndexAccessDB.TextChanged, txtPassphrase.TextChanged, txtPrivateKeyFile.TextChanged, txtRegexBarcodePattern.TextChanged, txtSQLDBName.TextChanged,
            txtSQLLogin.TextChanged, txtSQLPassword.TextChanged, txtSQLServer.TextChanged, txtTableName.TextChanged, txtspLibrary.TextChanged,
            txtUploadServer.TextChanged, txtUploadServerPassword.TextChanged, txtUploadServerUserName.TextChanged
        ' Text is resolved at run time; every subscribed control is a text box.
        Dim t As String = sender.Text
        If sender Is txtDateFormat Then ButtonProps.DateFormat = t
        If sender Is txtDestFolder Then ButtonProps.DestinationPath = t
        ' The sub folder box feeds the same upload settings that btnTestFTP_Click uses.
        If sender Is txtFTPSubFolder Then ButtonProps.HttpSubFolder = t
        If sender Is txtIndexAccessDB Then ButtonProps.IndexDBName = t
        If sender Is txtPassphrase Then ButtonProps.HttpPassPhrase = t
        If sender Is txtPrivateKeyFile Then ButtonProps.HttpPrivateKey = t
        If sender Is txtSQLDBName Then ButtonProps.indexSQLDBName = t
        If sender Is txtSQLLogin Then ButtonProps.indexSQLLoginName = t
        If sender Is txtSQLPassword Then ButtonProps.indexSQLPassword = t
        If sender Is txtSQLServer Then ButtonProps.indexSQLServer = t
        If sender Is txtTableName Then ButtonProps.indexTableName = t
        If sender Is txtspLibrary Then ButtonProps.indexLibrary = t
        If sender Is txtUploadServer Then ButtonProps.HttpServer = t
        If sender Is txtUploadServerPassword Then ButtonProps.HttpServerPassword = t
        If sender Is txtUploadServerUserName Then ButtonProps.HttpServerUserName = t
        ' The pattern is stored even when invalid; red text is only a hint, and ProfileIsValid
        ' does not check BCRegex.
        If sender Is txtRegexBarcodePattern Then
            ButtonProps.BCRegex = t
            txtRegexBarcodePattern.ForeColor = If(ValidateRegex(t), Color.Black, Color.Red)
        End If
    End Sub

    ''' <summary>The sub folder mask keeps its &lt;KEYWORD&gt; brackets and "\"; other characters no folder name takes are dropped.</summary>
    Private Sub txtAddFolder_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAddFolder.KeyPress
        If ":*?""|/".Contains(e.KeyChar) Then e.Handled = True
    End Sub

    Private Function BrowseFile(ByVal inFilter As String, ByVal inFile As String) As String
        ' With CheckFileExists, OK is returned only for an existing file; on cancel the caller
        ' gets inFile back, so the text box stays the same.
        Using dlg As New OpenFileDialog With {.Filter = inFilter, .FileName = inFile, .CheckFileExists = True}
            If dlg.ShowDialog(Me) = DialogResult.OK Then Return dlg.FileName
        End Using
        Return inFile
    End Function

    Private Sub btnAccess_Click(sender As Object, e As EventArgs) Handles btnAccess.Click
        ' Setting Text raises Text_TextChanged, which is what stores IndexDBName.
        txtIndexAccessDB.Text = BrowseFile("Access database (*.mdb)|*.mdb", txtIndexAccessDB.Text)
    End Sub

    Private Sub btnPrivateKeyFile_Click(sender As Object, e As EventArgs) Handles btnPrivateKeyFile.Click
        ' As with the Access path, Text_TextChanged stores the chosen file as HttpPrivateKey.
        txtPrivateKeyFile.Text = BrowseFile("All files (*.*)|*.*", txtPrivateKeyFile.Text)
    End Sub

    ''' <summary>Connects to the upload server as the upload does (FTP, or SFTP when secure) and reports the outcome.</summary>
    Private Sub btnTestFTP_Click(sender As Object, e As EventArgs) Handles btnTestFTP.Click
        Try
            Cursor = Cursors.WaitCursor
            If ButtonProps.FTPisSecure Then
                ' The test reads the same server, user, password and port that the handlers above
                ' store.
                Dim s As New KellermanSoftware.NetSFtpLibrary.SFTP("SFTP_LICENSE_USER", "SFTP_LICENSE_KEY")
                s.HostAddress = ButtonProps.HttpServer : s.UserName = ButtonProps.HttpServerUserName : s.Password = ButtonProps.HttpServerPassword
                ' A port of 0 or less keeps the library's default port.
                If ButtonProps.FTPPort > 0 Then s.Port = ButtonProps.FTPPort
                ' A failure in either Connect or Disconnect lands in the Catch, which resets the
                ' cursor itself since there is no Finally.
                s.Connect() : s.Disconnect()
            Else
                Dim f As New KellermanSoftware.NetFtpLibrary.FTP("FTP_LICENSE_USER", "FTP_LICENSE_KEY")
                f.HostAddress = ButtonProps.HttpServer : f.UserName = ButtonProps.HttpServerUserName : f.Password = ButtonProps.HttpServerPassword
                If ButtonProps.FTPPort > 0 Then f.Port = ButtonProps.FTPPort
                f.Connect() : f.Disconnect()
            End If
            Cursor = Cursors.Default
            ShowMessage("Connected to " & ButtonProps.HttpServer, False, False, True)
        Catch ex As Exception
            Cursor = Cursors.Default
            WriteExceptionLog("btnTestFTP", ex.Message)
            ShowMessage("The connection to " & ButtonProps.HttpServer & " failed:" & vbCrLf & ex.Message, False, False, True)
        End Try
    End Sub

    ''' <summary>Opens the index profile editor on the selected index profile, as the index list's Edit does.</summary>
    Private Sub cmdEditProfile_Click(sender As Object, e As EventArgs) Handles cmdEditProfile.Click
        ' With nothing selected or typed, the editor is not opened.
        If combIndexProfile.Text = "" Then Exit Sub
        ' The chosen name is stored before the editor opens, so it stays selected in the profile
        ' even if the editor is cancelled.
        ButtonProps.IndexProfileName = combIndexProfile.Text
        tempIndexMode = "EDIT"
        tempIndexName = combIndexProfile.Text
        tempIndexNameReturn = ""
        Using frm As New frmIndexSettings()
            ' ShowDialog is modal, so this handler waits for the editor to close before Using
            ' disposes it.
            frm.ShowDialog(Me)
        End Using
    End Sub
End Class
