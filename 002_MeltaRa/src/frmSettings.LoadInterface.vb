' Fills the settings form from the shared ButtonProps, dfBarCode and IRSession objects, and wires
' a set of control handlers that write user edits back into those same objects. LoadInterface runs
' first: it trims tabs and options according to the session, then copies each stored value into
' its control, and ends by calling IRLoadProfileUI and LoadIndexProfile. Many of those assignments
' fire the change handlers further down, so loading also writes values back into ButtonProps. The
' tab strip is owner-drawn, and the numeric text boxes check and convert their input as it is
' typed.
#Region "Imports"

Imports System
Imports System.Linq

Imports System.Collections.Generic

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Management
Imports System.ComponentModel

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro

Imports Microsoft.Win32

Imports GdPicture

#End Region


Partial Public Class frmSettings
	Inherits System.Windows.Forms.Form

    Private Sub LoadInterface()
        ' Any failing line is skipped and loading carries on with the next one, so a bad stored
        ' value leaves only its own control at the designer default.
        On Error Resume Next

        ' The FTP group starts out usable only when the session is connected; the scanner bundle
        ' branch below disables it in any case.
        grpFTP.Enabled = IRSession.isConnect

        ' Under the scanner bundle, the workflow, OCR and batch tabs are taken off, the non-Access
        ' index targets are disabled, and the file format and source folder groups are hidden.
        If IRSession.isScannerBundle Then
            TabSettings.TabPages.Remove(TabWorkflow)
            TabSettings.TabPages.Remove(TabOCR)
            TabSettings.TabPages.Remove(tabBatchRenew)

            optDBCabinet.Enabled = False
            optODBC.Enabled = False
            optSharePoint.Enabled = False
            optExcell.Enabled = False
            optDBSQL.Enabled = False

            grpFTP.Enabled = False
            grpFileFormat.Visible = False
            grpSourceFolder.Visible = False
        End If

        ' StartupTab is compared case-insensitively: "Splitting" opens the split/rename tab,
        ' "Indexing" opens the split/index tab, and any other value leaves the designer's tab
        ' selected.
        If StartupTab.ToLower = "splitting" Then
            tabSplitRename.Select()
            TabSettings.SelectTab(tabSplitRename)
        Else
            If StartupTab.ToLower = "indexing" Then
                TabSettings.SelectTab(tabFileSplitIndex)
            End If
        End If

        ' The workflow tab is removed whatever the session, not only under the scanner bundle.
        TabSettings.TabPages.Remove(TabWorkflow)

        'Barcode Dialog
        If (dfBarCode.Type And 1) Then Code39.Checked = True
        If (dfBarCode.Type And 2) Then Code39Ext.Checked = True
        If (dfBarCode.Type And 4) Then Code128.Checked = True
        If (dfBarCode.Type And 8) Then I25.Checked = True
        If (dfBarCode.Type And 16) Then Code25Non.Checked = True
        If (dfBarCode.Type And 32) Then Codabar.Checked = True
        If (dfBarCode.Type And 64) Then PatchCode.Checked = True
        If (dfBarCode.Type And 128) Then codePDF417.Checked = True
        If (dfBarCode.Type And 256) Then CodeDataMatrix.Checked = True
        If (dfBarCode.Type And 512) Then chkQRCodes.Checked = True

        If dfBarCode.NoStartStop Then
            chkNoStartStop.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkNoStartStop.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The blank-page threshold is shown as stored; btnSplitatBlanks_CheckedChanged replaces an
        ' empty or "0" value with "0.05".
        txtBlankSplit.Text = ButtonProps.BlankPageSize

        If ButtonProps.SavetoCSV Then
            chkSavetoCSV.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSavetoCSV.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.SavetoXML Then
            chkSavetoXML.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSavetoXML.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The database box is checked only when the stored flag is set and the session is
        ' authorized; otherwise it loads unchecked even if SavetoDB is True.
        If ButtonProps.SavetoDB Then
            If IRSession.Authorized Then
                chkSavetoDB.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkSavetoDB.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            chkSavetoDB.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The target database group follows the box just set, so an unauthorized session opens
        ' with that group disabled.
        grpTargetDB.Enabled = chkSavetoDB.Checked

        'Set Image Cleanup
        If ButtonProps.RemoveNoise Then
            chkRemoveNoise.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkRemoveNoise.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.RemoveLines Then
            chkRemLines.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkRemLines.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.RemoveHalfTones Then
            chkRemoveHalftones.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkRemoveHalftones.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.AdvClarify Then
            chkAdvClarify.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkAdvClarify.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.FormClarify Then
            chkFormClarify.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkFormClarify.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.InvertText Then
            chkInvertText.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkInvertText.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.RemoveBlankPages Then
            chkBlankPages.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkBlankPages.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.AutoRotate Then
            chkAutoRotate.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkAutoRotate.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The manual rotation choices are hidden while auto-rotate is on and shown when it is off.
        grpRotate.Visible = Not chkAutoRotate.Checked

        ' Only 0, 90, 180 and 270 select a rotation button; any other stored angle leaves the
        ' buttons as designed.
        Select Case ButtonProps.Rotation
            Case 0 : rbrotatenone.Checked = True
            Case 90 : rbrotate90.Checked = True
            Case 180 : rbrotate180.Checked = True
            Case 270 : rbrotate270.Checked = True
        End Select

        cmbResolution.Text = ButtonProps.PDFResolution

        ' The PDF colour mode is chosen by precedence: extract, then greyscale, then colour, then
        ' black and white. For example, with PDFExtract False and both PDFGreyscale and PDFColor
        ' True, greyscale is chosen.
        If ButtonProps.PDFExtract Then
            RadioPDFExtract.Checked = True
        Else
            If ButtonProps.PDFGreyscale Then
                radioPDFGrey.Checked = True
            Else
                If ButtonProps.PDFColor Then
                    radioPDFColor.Checked = True
                Else
                    radioPDFBW.Checked = True
                End If
            End If
        End If
        chkPDFISMono.Checked = ButtonProps.PDFSaveIsMono

        If ButtonProps.PDFDisallowPrint Then
            chkDisAllowPrint.Checked = True
        Else
            chkDisAllowPrint.Checked = False
        End If

        If ButtonProps.PDFDisallowModify Then
            chkDisallowModify.Checked = True
        Else
            chkDisallowModify.Checked = False
        End If

        If ButtonProps.PDFDisallowCutCopy Then
            ChkDisAllowCutCopy.Checked = True
        Else
            ChkDisAllowCutCopy.Checked = False
        End If

        If ButtonProps.PDFLinearize Then
            ChkLinearize.Checked = True
        Else
            ChkLinearize.Checked = False
        End If

        If ButtonProps.PDFEncrypt Then
            ChkEncrypt.Checked = True
        Else
            ChkEncrypt.Checked = False
        End If

        If ButtonProps.PDFBookMarkPages Then
            chkBookMarkPages.Checked = True
        Else
            chkBookMarkPages.Checked = False
        End If

        If ButtonProps.PDFBookMarkSplits Then
            chkBookMarkSplits.Checked = True
        Else
            chkBookMarkSplits.Checked = False
        End If

        If ButtonProps.PDFAppendtoExisting Then
            btnAppendPDF.Checked = True
        Else
            btnAppendPDF.Checked = False
        End If

        chkPDFA.Checked = ButtonProps.SavetoPDFA

        ' The password and its confirmation are filled from the same stored value, so the two
        ' fields match when the form opens.
        TextBoxPDFPassword.Text = ButtonProps.PDFPassword
        TextBoxPDFConfirm.Text = ButtonProps.PDFPassword

        txtUserPassword.Text = ButtonProps.PDFUserPassword
        txtConfirmUserPassword.Text = ButtonProps.PDFUserPassword

        If ButtonProps.AutoInvert Then
            chkAutoInvert.Checked = True
        Else
            chkAutoInvert.Checked = False
        End If

        If ButtonProps.OCRRemoveGridLines Then
            chkOCRRemoveGridLines.Checked = True
        Else
            chkOCRRemoveGridLines.Checked = False
        End If

        If ButtonProps.OCRThickenCharacters Then
            chkOCRThickenCharacters.Checked = True
        Else
            chkOCRThickenCharacters.Checked = False
        End If

        If ButtonProps.OCRDespeckle Then
            chkOCRDespeckle.Checked = True
        Else
            chkOCRDespeckle.Checked = False
        End If

        If ButtonProps.OCRRemoveSpaces Then
            chkOCRRemoveSpaces.Checked = True
        Else
            chkOCRRemoveSpaces.Checked = False
        End If

        If ButtonProps.OCRisUpper Then
            chkOCRisUpper.Checked = True
        Else
            chkOCRisUpper.Checked = False
        End If

        If ButtonProps.OCRisLower Then
            chkOCRisLower.Checked = True
        Else
            chkOCRisLower.Checked = False
        End If

        If ButtonProps.OCRisNumeric Then
            chkOCRisNumeric.Checked = True
        Else
            chkOCRisNumeric.Checked = False
        End If

        txtOCRSpecialCharacters.Text = ButtonProps.OCRSpecialChars
        txtOCRNumericChars.Text = ButtonProps.OCRSpecialNumericChars

        ' The OCR zone is matched case-insensitively; any value not listed, including an empty
        ' one, selects all zones.
        Select Case ButtonProps.OCRLocation.ToLower
            Case "topleft"
                rbOCRTopLeft.Checked = True
            Case "topcenter"
                rbOCRTopCenter.Checked = True
            Case "topright"
                rbOCRTopRight.Checked = True
            Case "topthird"
                rbOCRTopThird.Checked = True
            Case Else
                rbOCRAllZones.Checked = True
        End Select

        ' Thicken_Thin 1 selects thicken and 2 selects thin; every other value selects neither.
        Select Case ButtonProps.Thicken_Thin
            Case 1
                radioThicken.Checked = True
            Case 2
                RadioThin.Checked = True
            Case Else
                RadioNoneThickenThin.Checked = True
        End Select

        If ButtonProps.SmoothChars Then
            chkSmoothChars.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSmoothChars.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.StraightenPage Then
            chkStraightenPage.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkStraightenPage.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' Setting chkAutoCrop fires both chkAutoCrop_CheckStateChanged and
        ' chkAutoCrop_CheckedChanged, and each one writes the state back to ButtonProps.AutoCrop.
        If ButtonProps.AutoCrop Then
            chkAutoCrop.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkAutoCrop.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' Assigning the text fires txtPagesPer_TextChanged, which parses it back into
        ' ButtonProps.PagesPer. This runs before the split mode is applied, so
        ' btnSplitnPages_CheckedChanged only defaults the box to 1 when it is empty or "0".
        txtPagesPer.Text = CStr(ButtonProps.PagesPer)

        ' Checking a split button fires its CheckedChanged handler, which sets SplitMode and
        ' enables or disables the related controls. Modes 3 and 5 both check the barcode button,
        ' and that handler leaves a stored 5 unchanged. Any value outside 1 to 5 selects no
        ' splitting.
        If ButtonProps.SplitMode = 1 Then
            btnSplitatBlanks.Checked = True
        ElseIf ButtonProps.SplitMode = 2 Then
            btnSplitnPages.Checked = True
        ElseIf ButtonProps.SplitMode = 3 Then
            btnSplitatBarcodes.Checked = True
        ElseIf ButtonProps.SplitMode = 4 Then
            btnManualSplit.Checked = True
        ElseIf ButtonProps.SplitMode = 5 Then
            btnSplitatBarcodes.Checked = True
        Else
            btnNoSplit.Checked = True
        End If

        txtRegexBarcodePattern.Text = ButtonProps.BCRegex
        chkRemoveSeparationSheet.Checked = ButtonProps.RemoveSeparationSheet
        chkSplitIfContains.Checked = ButtonProps.SplitIfContains
        txtBCContains.Text = ButtonProps.BCContains
        ' The CSV box is set a second time, from the same ButtonProps.SavetoCSV value that was
        ' applied earlier.
        chkSavetoCSV.Checked = ButtonProps.SavetoCSV

        txtCSVDelimiter.Text = dfBarCode.CSVDelimiter

        txtSkewTolerance.Text = dfBarCode.SkewTolerance
        txtNoiseReduction.Text = dfBarCode.NoiseReduction
        txtLineJump.Text = dfBarCode.LineJump
        chkMedianFilter.Checked = dfBarCode.MedianFilter
        chkUseOverSampling.Checked = dfBarCode.UseOverSampling

        ' A stored minimum length below 1 is raised to 1; for example, 0 loads as 1.
        BarcodeMinLength.Value = dfBarCode.MinLength
        If BarcodeMinLength.Value < 1 Then
            BarcodeMinLength.Value = 1
        End If

        txtPagesPer.Text = CStr(ButtonProps.PagesPer)

        If ButtonProps.ShowScanPreview Then
            chkPreviewBefore.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkPreviewBefore.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.SoftKeyboard Then
            chkSoftKeyboard.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkSoftKeyboard.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The single ProcessFolder flag drives two folder-indexing check boxes together.
        If ButtonProps.ProcessFolder Then
            chkFolderIndexing.CheckState = System.Windows.Forms.CheckState.Checked
            chkFolderIndex.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkFolderIndexing.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkFolderIndex.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If ButtonProps.enableDesktopSearch Then
            chkDesktopSearch.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkDesktopSearch.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        txtBaseName.Text = ButtonProps.NameMask
        ' SaveToUSB chooses between the USB and folder destinations; False always selects the
        ' folder option.
        If ButtonProps.SaveToUSB Then
            optUSB.Checked = True
        Else
            optFolder.Checked = True
        End If
        txtRouteFolder.Text = ButtonProps.DestFolder
        txtSubFolder.Text = ButtonProps.SubFolder
        txtIndexFolder.Text = ButtonProps.SourceFolder

        txtBorderSize.Text = CStr(ButtonProps.BorderSize)
        txtSpeckle.Text = CStr(ButtonProps.SpeckleSize)
        txtThreshold.Text = CStr(ButtonProps.AdvThreshold)
        txtSensitivity.Text = CStr(ButtonProps.AdvSensitivity)


        ' Search order 1 is top-to-bottom, 2 is left-to-right and 3 is right-to-left; any other
        ' value falls back to top-to-bottom.
        If dfBarCode.SearchOrder = 1 Then
            optBCSearchTB.Checked = True
        Else
            If dfBarCode.SearchOrder = 2 Then
                optBCSearchLR.Checked = True
            Else
                If dfBarCode.SearchOrder = 3 Then
                    optBCSearchRL.Checked = True
                Else
                    optBCSearchTB.Checked = True
                End If
            End If
        End If


        ' The upload server, user name and password boxes can be edited only while HTTP upload is
        ' on. Their text is still filled in when it is off.
        chkPosttoHTTP.Checked = ButtonProps.UploadToHttp
        txtUploadServer.Enabled = ButtonProps.UploadToHttp
        txtUploadServerUserName.Enabled = ButtonProps.UploadToHttp
        txtUploadServerPassword.Enabled = ButtonProps.UploadToHttp
        txtUploadServer.Text = ButtonProps.HttpServer
        txtUploadServerUserName.Text = ButtonProps.HttpServerUserName
        txtUploadServerPassword.Text = ButtonProps.HttpServerPassword
        chkIsSecureFTP.Checked = ButtonProps.FTPisSecure

        txtFTPSubFolder.Text = ButtonProps.HttpSubFolder

        ' The cabinet authenticate button starts hidden and is shown again only when the index
        ' database type is "cabinet".
        btnCabAuthenticate.Visible = False


        If ButtonProps.AutoIndex Then
            chkAutoIndex.Checked = True
        Else
            chkAutoIndex.Checked = False
        End If

        If ButtonProps.UseRestServices Then
            chkRestServices.Checked = True
        Else
            chkRestServices.Checked = False
        End If


        If ButtonProps.IndexUsingInternalProfiles Then
            chkUseInternalProfiles.Checked = True
        Else
            chkUseInternalProfiles.Checked = False
        End If

        ' The index database type is matched case-insensitively against "sql", "sp", "odbc",
        ' "cabinet" and "xls", and anything else selects the Access option. Disabling these
        ' options under the scanner bundle does not stop the code from checking one here.
        If LCase(ButtonProps.IndexDBType) = "sql" Then
            optDBSQL.Checked = True
        Else
            If LCase(ButtonProps.IndexDBType) = "sp" Then
                optSharePoint.Checked = True
            Else
                If LCase(ButtonProps.IndexDBType) = "odbc" Then
                    optODBC.Checked = True
                Else
                    If LCase(ButtonProps.IndexDBType).ToLower = "cabinet" Then
                        optDBCabinet.Checked = True
                        btnCabAuthenticate.Visible = True
                    Else
                        If LCase(ButtonProps.IndexDBType) = "xls" Then
                            optExcell.Checked = True
                        Else
                            optDBAccess.Checked = True
                        End If
                    End If
                End If
            End If
        End If
        txtSQLServer.Text = ButtonProps.indexSQLServer
        txtSQLDBName.Text = ButtonProps.indexSQLDBName
        txtTableName.Text = ButtonProps.indexTableName
        txtspLibrary.Text = ButtonProps.indexLibrary
        txtSQLLogin.Text = ButtonProps.indexSQLLoginName
        txtSQLPassword.Text = ButtonProps.indexSQLPassword

        txtIndexAccessDB.Text = ButtonProps.IndexDBName

        ' This later assignment decides the PDF/A box: Layout "1" checks it whatever SavetoPDFA
        ' held when it was set above.
        If ButtonProps.Layout = "1" Then
            chkPDFA.Checked = True
        Else
            chkPDFA.Checked = False
        End If


        ' These last steps run after every control has been filled, so the profile UI and the
        ' index profile list see the values loaded above.
        IRLoadProfileUI()

        LoadIndexProfile()

    End Sub
    ''' <summary>
    ''' Reloads the index admin dataset, lists each profile name from its first table, and selects
    ''' the one whose name matches ButtonProps.IndexProfileName ignoring case. If several rows
    ''' match, the last one stays selected; if none match, nothing is selected. If the dataset
    ''' cannot be loaded, the combo keeps its old items, and any other error is shown as a warning.
    ''' </summary>
    Private Sub LoadIndexProfile()
        Try
            LoadIndexAdminDataSet()
            If objIndexAdminDS Is Nothing Then Exit Sub

            combIndexProfile.Items.Clear()

            Dim objRow As System.Data.DataRow
            Dim tempName As String

            For i As Integer = 0 To objIndexAdminDS.Tables(0).Rows.Count - 1
                objRow = objIndexAdminDS.Tables(0).Rows(i)
                tempName = objRow("IndexName").ToString

                combIndexProfile.Items.Add(tempName)

                If LCase(ButtonProps.IndexProfileName) = LCase(tempName) Then
                    combIndexProfile.SelectedIndex = i
                End If
            Next
            ' The dataset is released once the list is built, so each call depends on
            ' LoadIndexAdminDataSet to fill objIndexAdminDS again.
            objIndexAdminDS = Nothing

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Owner-draws each tab header: light grey for unselected tabs, and slate grey with white text
    ''' for the selected one. The caption is drawn at a fixed 5,7 pixel offset from the tab's
    ''' top-left corner, and both brushes are disposed on every paint.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabSettings.DrawItem

        Dim tp As TabPage = TabSettings.TabPages(e.Index)
        Dim br As SolidBrush

        Dim tr As Rectangle = TabSettings.GetTabRect(e.Index)
        br = New SolidBrush(Color.LightGray)

        Dim sf As StringFormat
        Dim sbTextBrush As New SolidBrush(Color.Navy)
        sf = New StringFormat

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        If (e.State And DrawItemState.Selected) Then
            br.Color = Color.SlateGray
            sbTextBrush.Color = Color.White

            sbTextBrush.Color = Color.White
        End If

        e.Graphics.FillRectangle(br, tr)
        e.Graphics.DrawString(tp.Text, e.Font, sbTextBrush, tr.Left + 5, tr.Top + 7)
        e.Graphics.ResetTransform()

        br.Dispose()
        sbTextBrush.Dispose()
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' An empty box stores 0. Non-numeric text is cleared after a warning, and clearing fires this
    ''' handler again with empty text. Numeric text is converted with CInt, so "3.6" stores 4, while
    ''' "99999999999" passes IsNumeric but overflows, is cleared and keeps the previous SpeckleSize.
    ''' </summary>
    Private Sub txtSpeckle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpeckle.TextChanged
        If txtSpeckle.Text = "" Then
            ButtonProps.SpeckleSize = 0
        ElseIf IsNumeric(txtSpeckle.Text) = False Then
            MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
            txtSpeckle.Text = ""
            ButtonProps.SpeckleSize = 0
        Else
            Try
                ButtonProps.SpeckleSize = CInt(txtSpeckle.Text)
            Catch ex As OverflowException
                MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
                txtSpeckle.Text = ""
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Follows the same rules as txtSpeckle_TextChanged, but converts with CDbl, so fractional
    ''' border sizes are kept unrounded.
    ''' </summary>
    Private Sub txtBorderSize_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBorderSize.TextChanged
        If txtBorderSize.Text = "" Then
            ButtonProps.BorderSize = 0
        ElseIf IsNumeric(txtBorderSize.Text) = False Then
            MsgBox("Please enter a numeric value", MsgBoxStyle.Exclamation)
            txtBorderSize.Text = ""
            ButtonProps.BorderSize = 0
        Else
            ButtonProps.BorderSize = CDbl(txtBorderSize.Text)
        End If
    End Sub

    Private Sub chkAutoCrop_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoCrop.CheckStateChanged
        ' The CheckState value is converted for this assignment: Unchecked is 0 and Checked is 1.
        ButtonProps.AutoCrop = chkAutoCrop.CheckState
    End Sub

    Private Sub chkRemoveNoise_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRemoveNoise.CheckStateChanged
        ButtonProps.RemoveNoise = chkRemoveNoise.CheckState
    End Sub

    ''' <summary>
    ''' The three deskew handlers each write their own code only when their button becomes checked:
    ''' 1 for deskew to line, 2 for deskew to text and 0 for no deskew. Because sender is read
    ''' late-bound, it must expose Checked.
    ''' </summary>
    Private Sub btnDeskewtoLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then ButtonProps.Deskew = 1
    End Sub
    Private Sub btnDeskewtoText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then ButtonProps.Deskew = 2
    End Sub
    Private Sub btnNoDeskew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then ButtonProps.Deskew = 0
    End Sub

    Private Sub chkAutoCrop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoCrop.CheckedChanged
        If chkAutoCrop.Checked Then
            ButtonProps.AutoCrop = True
        Else
            ButtonProps.AutoCrop = False
        End If
    End Sub

    Public Function App_Path() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    Private Sub txtPagesPer_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPagesPer.TextChanged
        ' Any runtime error jumps to L0 and leaves the handler without a message, keeping the
        ' previous PagesPer.
        On Error GoTo L0

        ' Blank text is ignored without changing PagesPer, which also covers the re-entry caused
        ' by clearing the box below.
        If Trim(txtPagesPer.Text) = "" Then Exit Sub

        If IsNumeric(txtPagesPer.Text) = False Then
            txtPagesPer.Text = ""
            MsgBox("Warning, please enter a numeric value", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Only texts of up to 4 characters are converted, which keeps the value inside the Short
        ' range; for example "9999" stores 9999, "1.5" stores 2, and "12345" is cleared without a
        ' message.
        If Len(txtPagesPer.Text) < 5 Then
            ButtonProps.PagesPer = CShort(txtPagesPer.Text)
        Else
            txtPagesPer.Text = ""
        End If
        Exit Sub
L0:
    End Sub

    Private Sub btnSplitatBlanks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitatBlanks.CheckedChanged
        ' The blank-split label and box are shown while this button is checked and hidden when it
        ' is unchecked, but SplitMode is written only on the check.
        lblBlankSplit.Visible = btnSplitatBlanks.Checked
        txtBlankSplit.Visible = btnSplitatBlanks.Checked

        If btnSplitatBlanks.Checked Then
            ButtonProps.SplitMode = 1
            txtPagesPer.Enabled = False
            ' A missing or zero threshold defaults to 0.05.
            If txtBlankSplit.Text = "0" Or txtBlankSplit.Text = "" Then txtBlankSplit.Text = "0.05"
        End If
    End Sub

    Private Sub btnSplitnPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitnPages.CheckedChanged
        If btnSplitnPages.Checked Then
            txtPagesPer.Enabled = True
            ButtonProps.SplitMode = 2
            ' Setting the text to 1 fires txtPagesPer_TextChanged, which stores PagesPer = 1.
            If txtPagesPer.Text = "" Or txtPagesPer.Text = "0" Then txtPagesPer.Text = 1
        End If
    End Sub

    Private Sub btnSplitatBarcodes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitatBarcodes.CheckedChanged
        ' The separation-sheet and contains filter controls appear only while splitting at
        ' barcodes.
        chkRemoveSeparationSheet.Visible = btnSplitatBarcodes.Checked
        chkSplitIfContains.Visible = btnSplitatBarcodes.Checked
        txtBCContains.Visible = btnSplitatBarcodes.Checked

        If btnSplitatBarcodes.Checked Then
            txtPagesPer.Enabled = False
            ' Mode 5 also uses this button, so it is kept; any other mode becomes 3.
            If ButtonProps.SplitMode <> 5 Then ButtonProps.SplitMode = 3
        End If
    End Sub

    Private Sub btnNoSplit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSplit.CheckedChanged
        If btnNoSplit.Checked Then
            txtPagesPer.Enabled = False
            ButtonProps.SplitMode = 0
        End If
    End Sub

    Private Sub chkRemoveSeparationSheet_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemoveSeparationSheet.CheckedChanged
        If chkRemoveSeparationSheet.Checked Then
            ButtonProps.RemoveSeparationSheet = True
        Else
            ButtonProps.RemoveSeparationSheet = False
        End If
    End Sub
    Private Sub chkSavetoCSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSavetoCSV.CheckedChanged
        If chkSavetoCSV.Checked Then
            ButtonProps.SavetoCSV = True
        Else
            ButtonProps.SavetoCSV = False
        End If
    End Sub
    Private Sub txtCSVDelimiter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCSVDelimiter.TextChanged
        ' The delimiter is stored exactly as typed, including an empty string.
        dfBarCode.CSVDelimiter = txtCSVDelimiter.Text
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinklblThicken_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub
End Class
