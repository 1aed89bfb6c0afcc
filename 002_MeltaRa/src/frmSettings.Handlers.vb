Imports System.Data.SqlClient

''' <summary>
''' The controls' events: each writes the ButtonProps/dfBarCode field LoadInterface fills it from,
''' the buttons save, cancel, browse, test and open the index profile editor.
''' </summary>
Partial Public Class frmSettings

    ''' <summary>
    ''' Saves the profile to the file IRSession.SelectedProfile names, since every control already
    ''' wrote into ButtonProps/dfBarCode as it changed. Setting DialogResult ends the modal dialog,
    ''' and frmStation's OpenSettings rereads the source folder afterwards whatever the result.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        IRSaveProfile(IRSession.SelectedProfile)
        SaveNicomSettings()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Edits went into ButtonProps as they were made, so the saved profile is read back.</summary>
    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        ' Setting DialogResult on the modal form closes it.
        IRLoadProfile(IRSession.SelectedProfile)
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BrowseFolder(ByVal box As TextBox)
        ' The dialog opens at the box's current path; on Cancel the box keeps its text.
        FolderBrowserDialog1.SelectedPath = box.Text
        ' Assigning box.Text raises the box's TextChanged, so for txtRouteFolder
        ' txtField_TextChanged stores the path in ButtonProps.DestFolder.
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then box.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub cmdBrowseLocation_Click(sender As Object, e As EventArgs) Handles cmdBrowseLocation.Click
        BrowseFolder(txtRouteFolder)
    End Sub

    Private Sub btnIndexFolderBrowse_Click(sender As Object, e As EventArgs) Handles btnIndexFolderBrowse.Click
        BrowseFolder(txtIndexFolder)
        ' txtIndexFolder has no TextChanged handler here, so the field is set directly; this line
        ' runs after a cancelled browse too and then rewrites the unchanged text.
        ButtonProps.SourceFolder = txtIndexFolder.Text
    End Sub

    Private Sub btnAccess_Click(sender As Object, e As EventArgs) Handles btnAccess.Click
        OpenFileDialog1.Filter = "Access database (*.mdb)|*.mdb"
        OpenFileDialog1.FileName = txtIndexAccessDB.Text
        ' The new file name raises txtIndexAccessDB's TextChanged, which stores it in
        ' ButtonProps.IndexDBName.
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtIndexAccessDB.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>The cabinet keeps its index data on a server like SQL: logs in with those settings.</summary>
    Private Sub btnCabAuthenticate_Click(sender As Object, e As EventArgs) Handles btnCabAuthenticate.Click
        Try
            ' The connection string is built from the values the SQL boxes wrote into ButtonProps.
            ' The Using closes the connection right after Open succeeds, so only the login itself
            ' is tested.
            Using conn As New SqlConnection("Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";")
                conn.Open()
            End Using
            ShowMessage("Logged in to the cabinet " & ButtonProps.indexSQLDBName & " on " & ButtonProps.indexSQLServer, False, False, True)
        Catch ex As Exception
            ' Any failure, whether an unknown server, a bad login or a missing database, ends up
            ' here and is shown with its message.
            ShowMessage("The cabinet login failed:" & vbCrLf & ex.Message, False, False, True)
        End Try
    End Sub

    ''' <summary>Connects as the upload does (KellermanConnect reports a failure), checks the sub-folder and reports.</summary>
    Private Sub btnTestFTP_Click(sender As Object, e As EventArgs) Handles btnTestFTP.Click
        If Not KellermanConnect(ButtonProps.FTPisSecure) Then Exit Sub
        Dim folder As String = ButtonProps.HttpSubFolder, msg As String
        Try
            ' The folder is checked with the client that matches FTPisSecure, the same choice
            ' KellermanConnect was given.
            Dim found As Boolean = If(ButtonProps.FTPisSecure, _sftp.DirectoryExists(folder), _ftp.DirectoryExists(folder))
            ' Each message continues the "Connected to" sentence built below. With an empty
            ' sub-folder that is found, nothing is added; when the folder is not found, the text
            ' becomes ", but the folder X does not exist."
            msg = If(found, If(folder = "", "", vbCrLf & "The folder " & folder & " exists."), ", but the folder " & folder & " does not exist.")
        Catch ex As Exception
            msg = ", but the folder check failed:" & vbCrLf & ex.Message
        End Try
        ' The disconnect happens after the Try, so the session is closed whether or not the folder
        ' check threw.
        KellermanDisconnect()
        ShowMessage("Connected to " & ButtonProps.HttpServer & msg, False, False, True)
    End Sub

    ''' <summary>Opens 001's index profile editor on the selected index profile, as frmIndexList's Edit does.</summary>
    Private Sub cmdEditProfile_Click(sender As Object, e As EventArgs) Handles cmdEditProfile.Click
        If combIndexProfile.Text = "" Then Exit Sub
        ' Copies the current, possibly unsaved, ButtonProps into TalnoVel before the editor opens;
        ' nothing is copied back when it closes.
        TalnoVel.Module1.ButtonProps = HandOver(ButtonProps, TalnoVel.Module1.ButtonProps)
        TalnoVel.Module1.tempIndexMode = "EDIT"
        TalnoVel.Module1.tempIndexName = combIndexProfile.Text
        TalnoVel.Module1.tempIndexNameReturn = ""
        Using frm As New frmIndexSettings()
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>Soft keyboard: 001's frmKeyBoard edits TalnoVel's strKeyboardTemp.</summary>
    Private Sub picTextBox_Click(sender As Object, e As EventArgs) Handles picTextBox.Click
        If txtSelectedTextBox Is Nothing Then Exit Sub
        ' The box's text is copied out before the keyboard opens and written back only on OK.
        TalnoVel.Module1.strKeyboardTemp = txtSelectedTextBox.Text
        Using kb As New frmKeyBoard
            ' Writing the text back raises that box's TextChanged handler, so the matching
            ' ButtonProps field is updated too.
            If kb.ShowDialog(Me) = DialogResult.OK Then txtSelectedTextBox.Text = TalnoVel.Module1.strKeyboardTemp
        End Using
    End Sub

    Private Sub TextBox_Click(sender As Object, e As EventArgs) Handles txtBCContains.Click, txtBaseName.Click, txtBlankSplit.Click, txtFTPSubFolder.Click,
            txtIndexAccessDB.Click, txtLineJump.Click, txtNoiseReduction.Click, txtOCRSpecialCharacters.Click, txtRouteFolder.Click, txtSQLDBName.Click,
            txtSQLLogin.Click, txtSQLPassword.Click, txtSQLServer.Click, txtSkewTolerance.Click, txtSubFolder.Click, txtTableName.Click, txtUploadServer.Click,
            txtUploadServerPassword.Click, txtUploadServerUserName.Click, txtspLibrary.Click, txtBorderSize.Click, txtCSVDelimiter.Click, txtPagesPer.Click, txtSpeckle.Click
        ' Remembers the clicked box for the keyboard button. With SoftKeyboard on, a click opens
        ' the keyboard at once.
        txtSelectedTextBox = sender
        If ButtonProps.SoftKeyboard Then picTextBox_Click(sender, e)
    End Sub

    Private Sub tabBarcode_Click(sender As Object, e As EventArgs) Handles tabBarcode.Click
        ' Clearing the selection makes picTextBox_Click do nothing while the barcode tab is
        ' clicked.
        txtSelectedTextBox = Nothing
    End Sub

    Private Sub Barcode_CheckedChanged(sender As Object, e As EventArgs) Handles Code39.CheckedChanged, Code39Ext.CheckedChanged, Code128.CheckedChanged,
            I25.CheckedChanged, Code25Non.CheckedChanged, Codabar.CheckedChanged, PatchCode.CheckedChanged, codePDF417.CheckedChanged, CodeDataMatrix.CheckedChanged
        ' The check box's place in this array gives its bit, 2 to that power. Code39 gives 1,
        ' Code128 gives 4 and CodeDataMatrix gives 256. The array order must match the bit layout
        ' dfBarCode.Type uses.
        Dim bit As Long = 2 ^ Array.IndexOf(New Object() {Code39, Code39Ext, Code128, I25, Code25Non, Codabar, PatchCode, codePDF417, CodeDataMatrix}, sender)
        ' Checking ORs the bit in and unchecking masks it out. For example, with Type 5 (Code39
        ' and Code128), unchecking Code128 gives 5 And Not 4 = 1.
        dfBarCode.Type = If(sender.Checked, dfBarCode.Type Or bit, dfBarCode.Type And Not bit)
    End Sub

    ''' <summary>Check boxes that only set their field.</summary>
    Private Sub Check_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDisAllowCutCopy.CheckedChanged, chkDisAllowPrint.CheckedChanged, chkDisallowModify.CheckedChanged, ChkLinearize.CheckedChanged,
            chkBookMarkPages.CheckedChanged, chkBookMarkSplits.CheckedChanged, chkAdvClarify.CheckedChanged, chkFormClarify.CheckedChanged,
            chkInvertText.CheckedChanged, chkBlankPages.CheckedChanged, chkRemLines.CheckedChanged, chkRemoveHalftones.CheckedChanged,
            chkSmoothChars.CheckedChanged, chkStraightenPage.CheckedChanged, chkMedianFilter.CheckedChanged, chkUseOverSampling.CheckedChanged,
            chkNoStartStop.CheckedChanged, chkSplitIfContains.CheckedChanged, chkRemoveIfContains.CheckedChanged, chkDesktopSearch.CheckedChanged,
            chkEnableEmail.CheckedChanged, chkPreviewBefore.CheckedChanged, chkPreviewAfter.CheckedChanged, chkSPPageFlow.CheckedChanged,
            chkSoftKeyboard.CheckedChanged, chkSavetoXML.CheckedChanged, chkUseInternalProfiles.CheckedChanged, chkIsSecureFTP.CheckedChanged,
            chkOCRDespeckle.CheckedChanged, chkOCRRemoveGridLines.CheckedChanged, chkOCRRemoveSpaces.CheckedChanged, chkOCRThickenCharacters.CheckedChanged,
            chkOCRisLower.CheckedChanged, chkOCRisNumeric.CheckedChanged, chkOCRisOthers.CheckedChanged, chkOCRisUpper.CheckedChanged
        ' sender is late-bound; each check box matches exactly one of the Ifs below. A new box
        ' needs both a Handles entry and its own line.
        Dim c As Boolean = sender.Checked
        If sender Is ChkDisAllowCutCopy Then ButtonProps.PDFDisallowCutCopy = c
        If sender Is chkDisAllowPrint Then ButtonProps.PDFDisallowPrint = c
        If sender Is chkDisallowModify Then ButtonProps.PDFDisallowModify = c
        If sender Is ChkLinearize Then ButtonProps.PDFLinearize = c
        If sender Is chkBookMarkPages Then ButtonProps.PDFBookMarkPages = c
        If sender Is chkBookMarkSplits Then ButtonProps.PDFBookMarkSplits = c
        If sender Is chkAdvClarify Then ButtonProps.AdvClarify = c
        If sender Is chkFormClarify Then ButtonProps.FormClarify = c
        If sender Is chkInvertText Then ButtonProps.InvertText = c
        If sender Is chkBlankPages Then ButtonProps.RemoveBlankPages = c
        If sender Is chkRemLines Then ButtonProps.RemoveLines = c
        If sender Is chkRemoveHalftones Then ButtonProps.RemoveHalfTones = c
        If sender Is chkSmoothChars Then ButtonProps.SmoothChars = c
        If sender Is chkStraightenPage Then ButtonProps.StraightenPage = c
        If sender Is chkMedianFilter Then dfBarCode.MedianFilter = c
        If sender Is chkUseOverSampling Then dfBarCode.UseOverSampling = c
        If sender Is chkNoStartStop Then dfBarCode.NoStartStop = c
        If sender Is chkSplitIfContains Then ButtonProps.SplitIfContains = c
        If sender Is chkRemoveIfContains Then ButtonProps.RemoveIfContains = c
        If sender Is chkDesktopSearch Then ButtonProps.enableDesktopSearch = c
        If sender Is chkEnableEmail Then ButtonProps.EmailFlow = c
        If sender Is chkPreviewBefore Then ButtonProps.ShowScanPreview = c
        If sender Is chkPreviewAfter Then ButtonProps.DisplayPreviewAfterProcess = c
        If sender Is chkSPPageFlow Then ButtonProps.DisplayPageFlowBeforeProcess = c
        If sender Is chkSoftKeyboard Then ButtonProps.SoftKeyboard = c
        If sender Is chkSavetoXML Then ButtonProps.SavetoXML = c
        If sender Is chkUseInternalProfiles Then ButtonProps.IndexUsingInternalProfiles = c
        If sender Is chkIsSecureFTP Then ButtonProps.FTPisSecure = c
        If sender Is chkOCRDespeckle Then ButtonProps.OCRDespeckle = c
        If sender Is chkOCRRemoveGridLines Then ButtonProps.OCRRemoveGridLines = c
        If sender Is chkOCRRemoveSpaces Then ButtonProps.OCRRemoveSpaces = c
        If sender Is chkOCRThickenCharacters Then ButtonProps.OCRThickenCharacters = c
        If sender Is chkOCRisLower Then ButtonProps.OCRisLower = c
        If sender Is chkOCRisNumeric Then ButtonProps.OCRisNumeric = c
        If sender Is chkOCRisOthers Then ButtonProps.OCRisOthers = c
        If sender Is chkOCRisUpper Then ButtonProps.OCRisUpper = c
    End Sub

    Private Sub ChkEncrypt_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEncrypt.CheckedChanged
        ' The encryption type and both password pairs can be edited only while encryption is on.
        ButtonProps.PDFEncrypt = ChkEncrypt.Checked
        ComboPDFEncryption.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFPassword.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFConfirm.Enabled = ButtonProps.PDFEncrypt
        txtUserPassword.Enabled = ButtonProps.PDFEncrypt
        txtConfirmUserPassword.Enabled = ButtonProps.PDFEncrypt
    End Sub

    Private Sub ComboPDFEncryption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPDFEncryption.SelectedIndexChanged
        ' The list position itself is stored, so the order of the combo's items decides the stored
        ' encryption type.
        ButtonProps.PDFEncryptType = ComboPDFEncryption.SelectedIndex
    End Sub

    Private Sub cmbResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbResolution.SelectedIndexChanged
        ' A non-numeric entry is ignored; a numeric one is converted implicitly to the field's
        ' type.
        If IsNumeric(cmbResolution.Text) Then ButtonProps.PDFResolution = cmbResolution.Text
    End Sub

    Private Sub TextBoxPDFPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPDFPassword.TextChanged
        ButtonProps.PDFPassword = TextBoxPDFPassword.Text
    End Sub

    Private Sub txtUserPassword_TextChanged(sender As Object, e As EventArgs) Handles txtUserPassword.TextChanged
        ButtonProps.PDFUserPassword = txtUserPassword.Text
    End Sub

    ''' <summary>The confirmation turns red as soon as it stops being the start of its password.</summary>
    Private Sub Confirm_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPDFConfirm.TextChanged, txtConfirmUserPassword.TextChanged
        Dim pwd As TextBox = If(sender Is TextBoxPDFConfirm, TextBoxPDFPassword, txtUserPassword)
        ' Left clamps to the password's length. With password "abc", the confirmations "ab" and ""
        ' stay white, while "abd" and "abcd" turn red because they no longer match that prefix.
        sender.BackColor = If(sender.Text <> Strings.Left(pwd.Text, sender.Text.Length), Color.Red, Color.White)
    End Sub

    Private Sub radioPDFBW_CheckedChanged(sender As Object, e As EventArgs) Handles radioPDFBW.CheckedChanged
        ' Unchecking also raises this event, so only the radio that becomes checked writes the
        ' colour fields.
        If radioPDFBW.Checked Then ButtonProps.PDFColor = False : ButtonProps.PDFGreyscale = False
    End Sub

    Private Sub radioPDFGrey_CheckedChanged(sender As Object, e As EventArgs) Handles radioPDFGrey.CheckedChanged
        If radioPDFGrey.Checked Then ButtonProps.PDFColor = False : ButtonProps.PDFGreyscale = True
    End Sub

    Private Sub ThickenThin_CheckedChanged(sender As Object, e As EventArgs) Handles RadioNoneThickenThin.CheckedChanged, radioThicken.CheckedChanged, RadioThin.CheckedChanged
        ' The array position is stored: 0 for none, 1 for thicken, 2 for thin.
        If sender.Checked Then ButtonProps.Thicken_Thin = Array.IndexOf(New Object() {RadioNoneThickenThin, radioThicken, RadioThin}, sender)
    End Sub

    Private Sub chkAutoRotate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoRotate.CheckedChanged
        ButtonProps.AutoRotate = chkAutoRotate.Checked
        ' The manual rotation group is hidden while automatic rotation is on.
        grpRotate.Visible = Not chkAutoRotate.Checked
    End Sub

    Private Sub OCRZone_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRAllZones.CheckedChanged, rbOCRTopLeft.CheckedChanged, rbOCRTopCenter.CheckedChanged, rbOCRTopRight.CheckedChanged
        ' Mid from the sixth character drops the "rbOCR" prefix, so rbOCRTopLeft stores "TopLeft"
        ' and all zones stores "". Renaming these controls changes the stored value.
        If sender.Checked Then ButtonProps.OCRLocation = If(sender Is rbOCRAllZones, "", Mid(sender.Name, 6))
    End Sub

    Private Sub rbOCRUseGoogle_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRUseGoogle.CheckedChanged
        ' Only this radio's change is handled. The mode is read from rbOCRUseLanmeRix: "lanmerix"
        ' when it is checked, "tesseract" otherwise.
        ButtonProps.OCRMode = If(rbOCRUseLanmeRix.Checked, "lanmerix", "tesseract")
    End Sub

    Private Sub txtOCRSpecialCharacters_TextChanged(sender As Object, e As EventArgs) Handles txtOCRSpecialCharacters.TextChanged
        ButtonProps.OCRSpecialChars = txtOCRSpecialCharacters.Text
    End Sub

    Private Sub txtOCRNumericChars_TextChanged(sender As Object, e As EventArgs) Handles txtOCRNumericChars.TextChanged
        ButtonProps.OCRSpecialNumericChars = txtOCRNumericChars.Text
    End Sub

    Private Sub chkFolderIndexing_CheckedChanged(sender As Object, e As EventArgs) Handles chkFolderIndexing.CheckedChanged
        ButtonProps.ProcessFolder = chkFolderIndexing.Checked
        ' Keeps chkFolderIndex in step with this box.
        chkFolderIndex.Checked = chkFolderIndexing.Checked
    End Sub

    Private Sub chkSavetoDB_CheckedChanged(sender As Object, e As EventArgs) Handles chkSavetoDB.CheckedChanged
        ButtonProps.SavetoDB = chkSavetoDB.Checked
        ' The target database settings can be edited only while saving to a database is on.
        grpTargetDB.Enabled = chkSavetoDB.Checked
    End Sub

    Private Sub DBType_CheckedChanged(sender As Object, e As EventArgs) Handles optDBAccess.CheckedChanged, optDBSQL.CheckedChanged, optSharePoint.CheckedChanged,
            optODBC.CheckedChanged, optDBCabinet.CheckedChanged, optExcell.CheckedChanged
        ' Choose counts from 1, hence the +1. For example, optDBSQL is at position 1 and gives
        ' Choose(2, ...) = "sql".
        If sender.Checked Then ButtonProps.IndexDBType = Choose(Array.IndexOf(New Object() {optDBAccess, optDBSQL, optSharePoint, optODBC, optDBCabinet, optExcell}, sender) + 1, "access", "sql", "sp", "odbc", "cabinet", "xls")
        ' Runs on uncheck as well, so the cabinet login button is shown only while the cabinet
        ' option is the one checked.
        btnCabAuthenticate.Visible = optDBCabinet.Checked
    End Sub

    Private Sub optUSB_CheckedChanged(sender As Object, e As EventArgs) Handles optUSB.CheckedChanged, optFolder.CheckedChanged
        ' Both radios come here; choosing optFolder unchecks optUSB and so stores False.
        ButtonProps.SaveToUSB = optUSB.Checked
    End Sub

    Private Sub chkPosttoHTTP_CheckedChanged(sender As Object, e As EventArgs) Handles chkPosttoHTTP.CheckedChanged
        ButtonProps.UploadToHttp = chkPosttoHTTP.Checked
        ' The server and login boxes follow the upload switch.
        txtUploadServer.Enabled = ButtonProps.UploadToHttp
        txtUploadServerUserName.Enabled = ButtonProps.UploadToHttp
        txtUploadServerPassword.Enabled = ButtonProps.UploadToHttp
    End Sub

    Private Sub txtField_TextChanged(sender As Object, e As EventArgs) Handles txtUploadServer.TextChanged, txtUploadServerUserName.TextChanged,
            txtUploadServerPassword.TextChanged, txtFTPSubFolder.TextChanged, txtSQLServer.TextChanged, txtSQLDBName.TextChanged, txtSQLLogin.TextChanged,
            txtSQLPassword.TextChanged, txtTableName.TextChanged, txtspLibrary.TextChanged, txtIndexAccessDB.TextChanged, txtBaseName.TextChanged,
            txtRouteFolder.TextChanged, txtSubFolder.TextChanged, txtBCContains.TextChanged
        ' sender is late-bound; each box matches exactly one line below and writes its text
        ' unchanged, so an empty box stores "".
        Dim t As String = sender.Text
        If sender Is txtUploadServer Then ButtonProps.HttpServer = t
        If sender Is txtUploadServerUserName Then ButtonProps.HttpServerUserName = t
        If sender Is txtUploadServerPassword Then ButtonProps.HttpServerPassword = t
        If sender Is txtFTPSubFolder Then ButtonProps.HttpSubFolder = t
        If sender Is txtSQLServer Then ButtonProps.indexSQLServer = t
        If sender Is txtSQLDBName Then ButtonProps.indexSQLDBName = t
        If sender Is txtSQLLogin Then ButtonProps.indexSQLLoginName = t
        If sender Is txtSQLPassword Then ButtonProps.indexSQLPassword = t
        If sender Is txtTableName Then ButtonProps.indexTableName = t
        If sender Is txtspLibrary Then ButtonProps.indexLibrary = t
        If sender Is txtIndexAccessDB Then ButtonProps.IndexDBName = t
        If sender Is txtBaseName Then ButtonProps.NameMask = t
        If sender Is txtRouteFolder Then ButtonProps.DestFolder = t
        If sender Is txtSubFolder Then ButtonProps.SubFolder = t
        If sender Is txtBCContains Then ButtonProps.BCContains = t
    End Sub


    ''' <summary>Numeric boxes: text that is not a number leaves the field as it was.</summary>
    Private Sub txtNumber_TextChanged(sender As Object, e As EventArgs) Handles txtBlankSplit.TextChanged, txtLineJump.TextChanged, txtNoiseReduction.TextChanged,
            txtSkewTolerance.TextChanged, txtThreshold.TextChanged, txtSensitivity.TextChanged
        ' Text that IsNumeric accepts is converted. CInt rounds half to even, so "2.5" stores 2
        ' and "3.5" stores 4, while BlankPageSize keeps the fraction through CDbl.
        If Not IsNumeric(sender.Text) Then Exit Sub
        If sender Is txtBlankSplit Then ButtonProps.BlankPageSize = CDbl(sender.Text)
        If sender Is txtLineJump Then dfBarCode.LineJump = CInt(sender.Text)
        If sender Is txtNoiseReduction Then dfBarCode.NoiseReduction = CInt(sender.Text)
        If sender Is txtSkewTolerance Then dfBarCode.SkewTolerance = CInt(sender.Text)
        If sender Is txtThreshold Then ButtonProps.AdvThreshold = CInt(sender.Text)
        If sender Is txtSensitivity Then ButtonProps.AdvSensitivity = CInt(sender.Text)
    End Sub
End Class
