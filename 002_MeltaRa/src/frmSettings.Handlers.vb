Imports System.Data.SqlClient

''' <summary>
''' The controls' events: each writes the ButtonProps/dfBarCode field LoadInterface fills it from,
''' the buttons save, cancel, browse, test and open the index profile editor.
''' </summary>
Partial Public Class frmSettings

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        IRSaveProfile(IRSession.SelectedProfile)
        SaveNicomSettings()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Edits went into ButtonProps as they were made, so the saved profile is read back.</summary>
    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        IRLoadProfile(IRSession.SelectedProfile)
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BrowseFolder(ByVal box As TextBox)
        FolderBrowserDialog1.SelectedPath = box.Text
        If FolderBrowserDialog1.ShowDialog(Me) = DialogResult.OK Then box.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub cmdBrowseLocation_Click(sender As Object, e As EventArgs) Handles cmdBrowseLocation.Click
        BrowseFolder(txtRouteFolder)
    End Sub

    Private Sub btnIndexFolderBrowse_Click(sender As Object, e As EventArgs) Handles btnIndexFolderBrowse.Click
        BrowseFolder(txtIndexFolder)
        ButtonProps.SourceFolder = txtIndexFolder.Text
    End Sub

    Private Sub btnAccess_Click(sender As Object, e As EventArgs) Handles btnAccess.Click
        OpenFileDialog1.Filter = "Access database (*.mdb)|*.mdb"
        OpenFileDialog1.FileName = txtIndexAccessDB.Text
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtIndexAccessDB.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>The cabinet keeps its index data on a server like SQL: logs in with those settings.</summary>
    Private Sub btnCabAuthenticate_Click(sender As Object, e As EventArgs) Handles btnCabAuthenticate.Click
        Try
            Using conn As New SqlConnection("Server=" & ButtonProps.indexSQLServer & ";Database=" & ButtonProps.indexSQLDBName & ";User ID=" & ButtonProps.indexSQLLoginName & ";Password=" & ButtonProps.indexSQLPassword & ";")
                conn.Open()
            End Using
            ShowMessage("Logged in to the cabinet " & ButtonProps.indexSQLDBName & " on " & ButtonProps.indexSQLServer, False, False, True)
        Catch ex As Exception
            ShowMessage("The cabinet login failed:" & vbCrLf & ex.Message, False, False, True)
        End Try
    End Sub

    Private Sub btnTestFTP_Click(sender As Object, e As EventArgs) Handles btnTestFTP.Click
        If KellermanConnect(ButtonProps.FTPisSecure) Then
            KellermanDisconnect()
            ShowMessage("Connected to " & ButtonProps.HttpServer, False, False, True)
        End If
    End Sub

    ''' <summary>Opens 001's index profile editor on the selected index profile, as frmIndexList's Edit does.</summary>
    Private Sub cmdEditProfile_Click(sender As Object, e As EventArgs) Handles cmdEditProfile.Click
        If combIndexProfile.Text = "" Then Exit Sub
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
        TalnoVel.Module1.strKeyboardTemp = txtSelectedTextBox.Text
        Using kb As New frmKeyBoard
            If kb.ShowDialog(Me) = DialogResult.OK Then txtSelectedTextBox.Text = TalnoVel.Module1.strKeyboardTemp
        End Using
    End Sub

    Private Sub TextBox_Click(sender As Object, e As EventArgs) Handles txtBCContains.Click, txtBaseName.Click, txtBlankSplit.Click, txtFTPSubFolder.Click,
            txtIndexAccessDB.Click, txtLineJump.Click, txtNoiseReduction.Click, txtOCRSpecialCharacters.Click, txtRouteFolder.Click, txtSQLDBName.Click,
            txtSQLLogin.Click, txtSQLPassword.Click, txtSQLServer.Click, txtSkewTolerance.Click, txtSubFolder.Click, txtTableName.Click, txtUploadServer.Click,
            txtUploadServerPassword.Click, txtUploadServerUserName.Click, txtspLibrary.Click, txtBorderSize.Click, txtCSVDelimiter.Click, txtPagesPer.Click, txtSpeckle.Click
        txtSelectedTextBox = sender
        If ButtonProps.SoftKeyboard Then picTextBox_Click(sender, e)
    End Sub

    Private Sub tabBarcode_Click(sender As Object, e As EventArgs) Handles tabBarcode.Click
        txtSelectedTextBox = Nothing
    End Sub

    Private Sub Barcode_CheckedChanged(sender As Object, e As EventArgs) Handles Code39.CheckedChanged, Code39Ext.CheckedChanged, Code128.CheckedChanged,
            I25.CheckedChanged, Code25Non.CheckedChanged, Codabar.CheckedChanged, PatchCode.CheckedChanged, codePDF417.CheckedChanged, CodeDataMatrix.CheckedChanged
        Dim bit As Long = 2 ^ Array.IndexOf(New Object() {Code39, Code39Ext, Code128, I25, Code25Non, Codabar, PatchCode, codePDF417, CodeDataMatrix}, sender)
        dfBarCode.Type = If(sender.Checked, dfBarCode.Type Or bit, dfBarCode.Type And Not bit)
    End Sub

    Private Sub ChkDisAllowCutCopy_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDisAllowCutCopy.CheckedChanged
        ButtonProps.PDFDisallowCutCopy = ChkDisAllowCutCopy.Checked
    End Sub

    Private Sub chkDisAllowPrint_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisAllowPrint.CheckedChanged
        ButtonProps.PDFDisallowPrint = chkDisAllowPrint.Checked
    End Sub

    Private Sub chkDisallowModify_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisallowModify.CheckedChanged
        ButtonProps.PDFDisallowModify = chkDisallowModify.Checked
    End Sub

    Private Sub ChkLinearize_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLinearize.CheckedChanged
        ButtonProps.PDFLinearize = ChkLinearize.Checked
    End Sub

    Private Sub ChkEncrypt_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEncrypt.CheckedChanged
        ButtonProps.PDFEncrypt = ChkEncrypt.Checked
        ComboPDFEncryption.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFPassword.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFConfirm.Enabled = ButtonProps.PDFEncrypt
        txtUserPassword.Enabled = ButtonProps.PDFEncrypt
        txtConfirmUserPassword.Enabled = ButtonProps.PDFEncrypt
    End Sub

    Private Sub chkBookMarkPages_CheckedChanged(sender As Object, e As EventArgs) Handles chkBookMarkPages.CheckedChanged
        ButtonProps.PDFBookMarkPages = chkBookMarkPages.Checked
    End Sub

    Private Sub chkBookMarkSplits_CheckedChanged(sender As Object, e As EventArgs) Handles chkBookMarkSplits.CheckedChanged
        ButtonProps.PDFBookMarkSplits = chkBookMarkSplits.Checked
    End Sub

    Private Sub ComboPDFEncryption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPDFEncryption.SelectedIndexChanged
        ButtonProps.PDFEncryptType = ComboPDFEncryption.SelectedIndex
    End Sub

    Private Sub cmbResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbResolution.SelectedIndexChanged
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
        sender.BackColor = If(sender.Text <> Strings.Left(pwd.Text, sender.Text.Length), Color.Red, Color.White)
    End Sub

    Private Sub radioPDFBW_CheckedChanged(sender As Object, e As EventArgs) Handles radioPDFBW.CheckedChanged
        If radioPDFBW.Checked Then ButtonProps.PDFColor = False : ButtonProps.PDFGreyscale = False
    End Sub

    Private Sub radioPDFGrey_CheckedChanged(sender As Object, e As EventArgs) Handles radioPDFGrey.CheckedChanged
        If radioPDFGrey.Checked Then ButtonProps.PDFColor = False : ButtonProps.PDFGreyscale = True
    End Sub

    Private Sub ThickenThin_CheckedChanged(sender As Object, e As EventArgs) Handles RadioNoneThickenThin.CheckedChanged, radioThicken.CheckedChanged, RadioThin.CheckedChanged
        If sender.Checked Then ButtonProps.Thicken_Thin = Array.IndexOf(New Object() {RadioNoneThickenThin, radioThicken, RadioThin}, sender)
    End Sub

    Private Sub chkAdvClarify_CheckedChanged(sender As Object, e As EventArgs) Handles chkAdvClarify.CheckedChanged
        ButtonProps.AdvClarify = chkAdvClarify.Checked
    End Sub

    Private Sub chkFormClarify_CheckedChanged(sender As Object, e As EventArgs) Handles chkFormClarify.CheckedChanged
        ButtonProps.FormClarify = chkFormClarify.Checked
    End Sub

    Private Sub chkInvertText_CheckedChanged(sender As Object, e As EventArgs) Handles chkInvertText.CheckedChanged
        ButtonProps.InvertText = chkInvertText.Checked
    End Sub

    Private Sub chkAutoRotate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoRotate.CheckedChanged
        ButtonProps.AutoRotate = chkAutoRotate.Checked
        grpRotate.Visible = Not chkAutoRotate.Checked
    End Sub

    Private Sub chkBlankPages_CheckedChanged(sender As Object, e As EventArgs) Handles chkBlankPages.CheckedChanged
        ButtonProps.RemoveBlankPages = chkBlankPages.Checked
    End Sub

    Private Sub chkRemLines_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemLines.CheckedChanged
        ButtonProps.RemoveLines = chkRemLines.Checked
    End Sub

    Private Sub chkRemoveHalftones_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemoveHalftones.CheckedChanged
        ButtonProps.RemoveHalfTones = chkRemoveHalftones.Checked
    End Sub

    Private Sub chkSmoothChars_CheckedChanged(sender As Object, e As EventArgs) Handles chkSmoothChars.CheckedChanged
        ButtonProps.SmoothChars = chkSmoothChars.Checked
    End Sub

    Private Sub chkStraightenPage_CheckedChanged(sender As Object, e As EventArgs) Handles chkStraightenPage.CheckedChanged
        ButtonProps.StraightenPage = chkStraightenPage.Checked
    End Sub

    Private Sub chkMedianFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkMedianFilter.CheckedChanged
        dfBarCode.MedianFilter = chkMedianFilter.Checked
    End Sub

    Private Sub chkUseOverSampling_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseOverSampling.CheckedChanged
        dfBarCode.UseOverSampling = chkUseOverSampling.Checked
    End Sub

    Private Sub chkNoStartStop_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoStartStop.CheckedChanged
        dfBarCode.NoStartStop = chkNoStartStop.Checked
    End Sub

    Private Sub chkSplitIfContains_CheckedChanged(sender As Object, e As EventArgs) Handles chkSplitIfContains.CheckedChanged
        ButtonProps.SplitIfContains = chkSplitIfContains.Checked
    End Sub

    Private Sub chkRemoveIfContains_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemoveIfContains.CheckedChanged
        ButtonProps.RemoveIfContains = chkRemoveIfContains.Checked
    End Sub

    Private Sub chkOCR_CheckedChanged(sender As Object, e As EventArgs) Handles chkOCRDespeckle.CheckedChanged, chkOCRRemoveGridLines.CheckedChanged,
            chkOCRRemoveSpaces.CheckedChanged, chkOCRThickenCharacters.CheckedChanged, chkOCRisLower.CheckedChanged, chkOCRisNumeric.CheckedChanged,
            chkOCRisOthers.CheckedChanged, chkOCRisUpper.CheckedChanged
        Dim c As Boolean = sender.Checked
        If sender Is chkOCRDespeckle Then ButtonProps.OCRDespeckle = c
        If sender Is chkOCRRemoveGridLines Then ButtonProps.OCRRemoveGridLines = c
        If sender Is chkOCRRemoveSpaces Then ButtonProps.OCRRemoveSpaces = c
        If sender Is chkOCRThickenCharacters Then ButtonProps.OCRThickenCharacters = c
        If sender Is chkOCRisLower Then ButtonProps.OCRisLower = c
        If sender Is chkOCRisNumeric Then ButtonProps.OCRisNumeric = c
        If sender Is chkOCRisOthers Then ButtonProps.OCRisOthers = c
        If sender Is chkOCRisUpper Then ButtonProps.OCRisUpper = c
    End Sub

    Private Sub OCRZone_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRAllZones.CheckedChanged, rbOCRTopLeft.CheckedChanged, rbOCRTopCenter.CheckedChanged, rbOCRTopRight.CheckedChanged
        If sender.Checked Then ButtonProps.OCRLocation = If(sender Is rbOCRAllZones, "", Mid(sender.Name, 6))
    End Sub

    Private Sub rbOCRUseGoogle_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRUseGoogle.CheckedChanged
        ButtonProps.OCRMode = If(rbOCRUseLanmeRix.Checked, "lanmerix", "tesseract")
    End Sub

    Private Sub txtOCRSpecialCharacters_TextChanged(sender As Object, e As EventArgs) Handles txtOCRSpecialCharacters.TextChanged
        ButtonProps.OCRSpecialChars = txtOCRSpecialCharacters.Text
    End Sub

    Private Sub txtOCRNumericChars_TextChanged(sender As Object, e As EventArgs) Handles txtOCRNumericChars.TextChanged
        ButtonProps.OCRSpecialNumericChars = txtOCRNumericChars.Text
    End Sub

    Private Sub chkDesktopSearch_CheckedChanged(sender As Object, e As EventArgs) Handles chkDesktopSearch.CheckedChanged
        ButtonProps.enableDesktopSearch = chkDesktopSearch.Checked
    End Sub

    Private Sub chkEnableEmail_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableEmail.CheckedChanged
        ButtonProps.EmailFlow = chkEnableEmail.Checked
    End Sub

    Private Sub chkFolderIndexing_CheckedChanged(sender As Object, e As EventArgs) Handles chkFolderIndexing.CheckedChanged
        ButtonProps.ProcessFolder = chkFolderIndexing.Checked
        chkFolderIndex.Checked = chkFolderIndexing.Checked
    End Sub

    Private Sub chkPreviewBefore_CheckedChanged(sender As Object, e As EventArgs) Handles chkPreviewBefore.CheckedChanged
        ButtonProps.ShowScanPreview = chkPreviewBefore.Checked
    End Sub

    Private Sub chkPreviewAfter_CheckedChanged(sender As Object, e As EventArgs) Handles chkPreviewAfter.CheckedChanged
        ButtonProps.DisplayPreviewAfterProcess = chkPreviewAfter.Checked
    End Sub

    Private Sub chkSPPageFlow_CheckedChanged(sender As Object, e As EventArgs) Handles chkSPPageFlow.CheckedChanged
        ButtonProps.DisplayPageFlowBeforeProcess = chkSPPageFlow.Checked
    End Sub

    Private Sub chkSoftKeyboard_CheckedChanged(sender As Object, e As EventArgs) Handles chkSoftKeyboard.CheckedChanged
        ButtonProps.SoftKeyboard = chkSoftKeyboard.Checked
    End Sub

    Private Sub chkSavetoXML_CheckedChanged(sender As Object, e As EventArgs) Handles chkSavetoXML.CheckedChanged
        ButtonProps.SavetoXML = chkSavetoXML.Checked
    End Sub

    Private Sub chkSavetoDB_CheckedChanged(sender As Object, e As EventArgs) Handles chkSavetoDB.CheckedChanged
        ButtonProps.SavetoDB = chkSavetoDB.Checked
        grpTargetDB.Enabled = chkSavetoDB.Checked
    End Sub

    Private Sub chkUseInternalProfiles_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseInternalProfiles.CheckedChanged
        ButtonProps.IndexUsingInternalProfiles = chkUseInternalProfiles.Checked
    End Sub

    Private Sub DBType_CheckedChanged(sender As Object, e As EventArgs) Handles optDBAccess.CheckedChanged, optDBSQL.CheckedChanged, optSharePoint.CheckedChanged,
            optODBC.CheckedChanged, optDBCabinet.CheckedChanged, optExcell.CheckedChanged
        If sender.Checked Then ButtonProps.IndexDBType = Choose(Array.IndexOf(New Object() {optDBAccess, optDBSQL, optSharePoint, optODBC, optDBCabinet, optExcell}, sender) + 1, "access", "sql", "sp", "odbc", "cabinet", "xls")
        btnCabAuthenticate.Visible = optDBCabinet.Checked
    End Sub

    Private Sub optUSB_CheckedChanged(sender As Object, e As EventArgs) Handles optUSB.CheckedChanged, optFolder.CheckedChanged
        ButtonProps.SaveToUSB = optUSB.Checked
    End Sub

    Private Sub chkPosttoHTTP_CheckedChanged(sender As Object, e As EventArgs) Handles chkPosttoHTTP.CheckedChanged
        ButtonProps.UploadToHttp = chkPosttoHTTP.Checked
        txtUploadServer.Enabled = ButtonProps.UploadToHttp
        txtUploadServerUserName.Enabled = ButtonProps.UploadToHttp
        txtUploadServerPassword.Enabled = ButtonProps.UploadToHttp
    End Sub

    Private Sub chkIsSecureFTP_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsSecureFTP.CheckedChanged
        ButtonProps.FTPisSecure = chkIsSecureFTP.Checked
    End Sub

    Private Sub txtField_TextChanged(sender As Object, e As EventArgs) Handles txtUploadServer.TextChanged, txtUploadServerUserName.TextChanged,
            txtUploadServerPassword.TextChanged, txtFTPSubFolder.TextChanged, txtSQLServer.TextChanged, txtSQLDBName.TextChanged, txtSQLLogin.TextChanged,
            txtSQLPassword.TextChanged, txtTableName.TextChanged, txtspLibrary.TextChanged, txtIndexAccessDB.TextChanged, txtBaseName.TextChanged,
            txtRouteFolder.TextChanged, txtSubFolder.TextChanged, txtBCContains.TextChanged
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
        If Not IsNumeric(sender.Text) Then Exit Sub
        If sender Is txtBlankSplit Then ButtonProps.BlankPageSize = CDbl(sender.Text)
        If sender Is txtLineJump Then dfBarCode.LineJump = CInt(sender.Text)
        If sender Is txtNoiseReduction Then dfBarCode.NoiseReduction = CInt(sender.Text)
        If sender Is txtSkewTolerance Then dfBarCode.SkewTolerance = CInt(sender.Text)
        If sender Is txtThreshold Then ButtonProps.AdvThreshold = CInt(sender.Text)
        If sender Is txtSensitivity Then ButtonProps.AdvSensitivity = CInt(sender.Text)
    End Sub
End Class
