' Fills a preferences form from the shared ButtonProps and dfBarcode settings objects, writes some
' edits straight back to them, and renders a one-page cover sheet for print preview. LoadInterface
' first removes tabs and disables groups that the LanmeRixSession flags do not allow. It then
' copies each stored value into its control inside one Try, and calls LoadIndexProfile last.
' Several CheckedChanged and TextChanged handlers push control values into dfBarcode or
' ButtonProps as soon as they change, so setting those controls during the load can fire them with
' the loaded values. For the cover sheet, a PrintDocument's PrintPage handler draws headings and
' text from OARoute and mBarcodeSheet.BarcodeSheetSetting, shown through PrintPreviewDialog1.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar2
Imports System.Math
Imports GdPicture
Imports O2S.Components.PDF4NET
Imports O2S.Components.PDF4NET.Graphics
Partial Public Class frmSettings
   Inherits System.Windows.Forms.Form


   ''' <summary>
   ''' Copies the current profile into the controls. It reads mostly from ButtonProps and dfBarcode,
   ''' and in a few places writes normalised values back to ButtonProps. Everything runs in a single
   ''' Try, so an exception on any assignment skips every later control and the final
   ''' LoadIndexProfile call.
   ''' </summary>
   Private Sub LoadInterface()
       Me.Text = "ImageRamp Preferences:  " & pubSelectedProfile

       Try


           ' Tabs for licensed features are removed from their TabControl rather than hidden.
           ' Within this form instance they are not re-added anywhere, so a later reload cannot
           ' bring them back.
           If LanmeRixSession.isIndexing = False Then
               TabControl1.TabPages.Remove(TabIndexing)

           End If

           If LanmeRixSession.isDataMining = False Then
               TabControl2.TabPages.Remove(TabLibrary)
               TabControl2.TabPages.Remove(TabRegexBuild)
           End If

           optODBC.Enabled = LanmeRixSession.IsProEdition
           grpZoneOCR.Enabled = LanmeRixSession.IsProEdition
           grp2DBarcodes.Enabled = LanmeRixSession.is2DBarcode

           txtSourceFolder.Text = ButtonProps.SourceFolder
           txtDestFolder.Text = ButtonProps.DestinationPath
           chkProcessSubFolders.Checked = ButtonProps.ProcessSubFolders
           ' PDF output takes precedence over JPG. When SavetoPDF is set, SaveToJPG is cleared in
           ' ButtonProps itself, so loading the form also changes the stored profile. Within PDF,
           ' OCRtoPDF picks the searchable-PDF button.
           If ButtonProps.SavetoPDF = True Then
               ButtonProps.SaveToJPG = False

               If ButtonProps.OCRtoPDF = True Then
                   RadioSaveOCR.Checked = True
               Else
                   radioSavePDF.Checked = True
               End If
           Else
               If ButtonProps.SaveToJPG = True Then
                   radioSaveJPG.Checked = True
               Else
                   ' Neither PDF nor JPG is set, so TIF is chosen and both flags are written back
                   ' as False. The profile is left with exactly one output format.
                   ButtonProps.SavetoPDF = False
                   ButtonProps.SaveToJPG = False
                   radioSaveTif.Checked = True
               End If


           End If

           ' dfBarcode.Type is a bit mask, and each set bit checks one symbology box. For example,
           ' Type = 133 (128 + 4 + 1) checks BC39 and BC128, and checks BCPDF417 only when
           ' is2DBarcode is on. Boxes are only ever checked here, never cleared, so a box already
           ' checked keeps that state when its bit is 0.
           If (dfBarcode.Type And 1) Then BC39.Checked = True
           If (dfBarcode.Type And 4) Then BC128.Checked = True
           If (dfBarcode.Type And 8) Then BC25Int.Checked = True
           If (dfBarcode.Type And 32) Then BCCodabar.Checked = True
           If (dfBarcode.Type And 64) Then BCPatch.Checked = True
           ' The three 2D symbologies also need LanmeRixSession.is2DBarcode. A stored 2D bit on a
           ' session without it leaves the box unchecked, and grp2DBarcodes was disabled above.
           If (dfBarcode.Type And 128) And LanmeRixSession.is2DBarcode Then BCPDF417.Checked = True
           If (dfBarcode.Type And 256) And LanmeRixSession.is2DBarcode Then BCDataMatrix.Checked = True
           If (dfBarcode.Type And 512) And LanmeRixSession.is2DBarcode Then chkQRCodes.Checked = True

           chkBarcodeIsNumeric.Checked = dfBarcode.ISNumeric
           chkMultipleBarcodes.Checked = dfBarcode.FindMultiple
           chk39NoStartStop.Checked = dfBarcode.Code39ExpectStartStop
           chkExtendedCode39.Checked = dfBarcode.ExtendedCode39
           BarcodeMinLength.Value = dfBarcode.MinLength
           BarcodeMaxLength.Value = dfBarcode.MaxLength
           chkDuplicateCoverPage.Checked = dfBarcode.CoverPage
           txtRegexBarcodePattern.Text = ButtonProps.BCRegex
           If ButtonProps.UseRestServices = True Then
               chkUseRestServices.Checked = True
           Else
               chkUseRestServices.Checked = False
           End If
           If ButtonProps.IndexUsingInternalProfiles = True Then
               chkUseInternalProfiles.Checked = True
           Else
               chkUseInternalProfiles.Checked = False
           End If
           chkSavetoDB.Checked = ButtonProps.SavetoDB
           chkSavetoXML.Checked = ButtonProps.SaveTOXML
           chkSavetoCSV.Checked = dfBarcode.SavetoCSV
           CheckBox2.Checked = ButtonProps.SaveToCSV

           ' IndexDBType is compared case-insensitively. For example, "SP" becomes "sp" and
           ' selects optSharePoint. Any unmatched or empty value falls through to the Access
           ' option. btnCabAuthenticate is shown only for "cabinet", and no branch here hides it.
           If LCase(ButtonProps.IndexDBType) = "sql" Then
               optDBSQL.Checked = True
           ElseIf LCase(ButtonProps.IndexDBType) = "sp" Then
               optSharePoint.Checked = True
           ElseIf LCase(ButtonProps.IndexDBType) = "odbc" Then
               optODBC.Checked = True
           ElseIf LCase(ButtonProps.IndexDBType).ToLower = "cabinet" Then
               optDBCabinet.Checked = True
               btnCabAuthenticate.Visible = True
           ElseIf LCase(ButtonProps.IndexDBType) = "xls" Then
               optExcell.Checked = True
           Else
               optDBAccess.Checked = True
           End If
           combIndexProfile.Text = ButtonProps.IndexProfileName
           txtSQLServer.Text = ButtonProps.indexSQLServer
           txtSQLDBName.Text = ButtonProps.indexSQLDBName
           txtTableName.Text = ButtonProps.indexTableName
           txtspLibrary.Text = ButtonProps.indexLibrary
           txtSQLLogin.Text = ButtonProps.indexSQLLoginName
           txtSQLPassword.Text = ButtonProps.indexSQLPassword
           txtIndexAccessDB.Text = ButtonProps.IndexDBName
           ' When AddFolder is a Boolean, True converts to -1 with CShort. Abs turns that into 1,
           ' which is CheckState.Checked, while False gives 0, Unchecked.
           chkAddFolder.CheckState = Abs(CShort(dfBarcode.AddFolder))
           txtAddFolder.Text = dfBarcode.FolderString

           numSpeckle.Value = ButtonProps.SpeckleSize


           If ButtonProps.RemoveBlankPages = True Then
               Me.chkRemoveBlankPages.CheckState = CheckState.Checked
           Else
               Me.chkRemoveBlankPages.CheckState = CheckState.Unchecked
           End If


           ' The stored blank-page size is applied only when it lies within the control's
           ' Minimum..Maximum. Otherwise the control keeps its designer value instead of raising
           ' an exception that would abort the rest of the load.
           If ButtonProps.BlankPageSize >= intBPRatio.Minimum And ButtonProps.BlankPageSize <= intBPRatio.Maximum Then
               intBPRatio.Value = ButtonProps.BlankPageSize
           End If

           If ButtonProps.RemoveNoise = True Then
               Me.chkRemoveNoise.CheckState = CheckState.Checked
           Else
               Me.chkRemoveNoise.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.AutoRotate = True Then
               Me.chkOCRAutoRotate.CheckState = CheckState.Checked
           Else
               Me.chkOCRAutoRotate.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.RemoveLines = True Then
               Me.chkRemoveLines.CheckState = CheckState.Checked
           Else
               Me.chkRemoveLines.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.RemoveHalfTones = True Then
               Me.chkRemoveHalftones.CheckState = CheckState.Checked
           Else
               Me.chkRemoveHalftones.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.SmoothCharacters = True Then
               Me.chkSmoothChars.CheckState = CheckState.Checked
           Else
               Me.chkSmoothChars.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.StraightenPage = True Then
               Me.chkStraightenPage.CheckState = CheckState.Checked
           Else
               Me.chkStraightenPage.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.AutoCrop = True Then
               Me.chkCropON.CheckState = CheckState.Checked
           Else
               Me.chkCropON.CheckState = CheckState.Unchecked
           End If
           If ButtonProps.DitherOutput = True Then
               Me.chkDitherOutput.CheckState = CheckState.Checked
           Else
               Me.chkDitherOutput.CheckState = CheckState.Unchecked
           End If

           txtCropBorderSize.Text = ButtonProps.BorderSize.ToString()

           If ButtonProps.InvertText = True Then
               Me.chkInvertText.CheckState = CheckState.Checked
           Else
               Me.chkInvertText.CheckState = 0
           End If

           ' ThickThin is a three-way code: 1 thickens, 2 thins, and any other value, including 0,
           ' selects no change.
           If ButtonProps.ThickThin = 1 Then
               Me.chkThicken.Checked = True
           ElseIf ButtonProps.ThickThin = 2 Then
               Me.optThin.Checked = True
           Else
               Me.optNone.Checked = True
           End If
           ' Any positive Threshold counts as advanced clarify being on. zero or a negative value
           ' leaves it off.
           If ButtonProps.Threshold > 0 Then
               chkAdvClarify.Checked = True
           Else
               chkAdvClarify.Checked = False
           End If
          
           ' SearchOrder 2 means left-to-right and 3 means right-to-left. Any other value falls
           ' back to top-to-bottom.
           If dfBarcode.SearchOrder = 2 Then
               optLR.Checked = True
           ElseIf dfBarcode.SearchOrder = 3 Then
               optRL.Checked = True
           Else
               optTB.Checked = True
           End If
           txtPagesPer.Text = ButtonProps.PagesPer
           chkExportCSVofBarcodes.Checked = ButtonProps.ExportCSVofBarcodes
           ' SplitMode 2 splits every n pages and clears barcode splitting. Mode 3 checks barcode
           ' splitting but leaves chkSplitnPages as it was. Mode 6 touches neither box. Every
           ' other mode clears both.
           If ButtonProps.SplitMode = 2 Then
               chkSplitnPages.Checked = True
               chkSplitatBarcodes.Checked = False
           ElseIf ButtonProps.SplitMode = 3 Then
               chkSplitatBarcodes.Checked = True
           ElseIf ButtonProps.SplitMode = 6 Then

           Else
               chkSplitnPages.Checked = False
               chkSplitatBarcodes.Checked = False

           End If
           chkSplitatRegex.Checked = ButtonProps.SplitWithRegex
           txtRegexField1.Text = ButtonProps.RegexField1
           txtRegexField1Remove.Text = ButtonProps.RegexField1Remove
           txtRegexField2.Text = ButtonProps.RegexField2
           txtRegexField2Remove.Text = ButtonProps.RegexField2Remove
           txtRegexField3.Text = ButtonProps.RegexField3
           txtRegexField3Remove.Text = ButtonProps.RegexField3Remove
           txtRegexField4.Text = ButtonProps.RegexField4
           txtRegexField4Remove.Text = ButtonProps.RegexField4Remove
           txtRegexField5.Text = ButtonProps.RegexField5
           txtRegexField5Remove.Text = ButtonProps.RegexField5Remove
           chkRegexField1RemSp.Checked = ButtonProps.RegexField1RemSp
           chkRegexField2RemSp.Checked = ButtonProps.RegexField2RemSp
           chkRegexField3RemSp.Checked = ButtonProps.RegexField3RemSp
           chkRegexField4RemSP.Checked = ButtonProps.RegexField4RemSp
           chkRegexField5RemSp.Checked = ButtonProps.RegexField5RemSp
           txtField1Title.Text = ButtonProps.RegexField1Title
           txtField2Title.Text = ButtonProps.RegexField2Title
           txtField3Title.Text = ButtonProps.RegexField3Title
           txtField4Title.Text = ButtonProps.RegexField4Title
           txtField5Title.Text = ButtonProps.RegexField5Title
           lblPage.Text = "Ready"
           lblPage.ForeColor = Color.Green
           chkRegexIgnoreCase.Checked = ButtonProps.RegexIgnoreCase
           chkRegexIgnoreWhiteSpace.Checked = ButtonProps.RegexIgnoreWhiteSpace
           chkRegexMultiline.Checked = ButtonProps.RegexMultiline
           chkSaveHeaderPages.Checked = ButtonProps.SaveHeaderPages
           intInputHeaderPages.Value = ButtonProps.HeaderSize
           txtRegexSplitting.Text = ButtonProps.RegexSplitRule

           chkRemoveSeparationSheet.Checked = ButtonProps.RemoveSeparationSheet
           ' CheckedChanged fires only when the value actually changes. If OnlySplitBCContains
           ' matches the box's current state, txtBarcodeContainString keeps its designer Enabled
           ' value instead of being set by the handler.
           chkSplitContain.Checked = ButtonProps.OnlySplitBCContains
           chkSplitOnCommon.Checked = ButtonProps.SplitOnCommon
           txtBarcodeContainString.Text = ButtonProps.BCContainsText
           chkRemoveLeading0.Checked = dfBarcode.RemoveLeading0

           chkBaseName.Checked = dfBarcode.FileRename
           txtBaseName.Text = dfBarcode.FileRenameString

           txtCSVDelimiter.Text = dfBarcode.CSVDelimiter

           ' These values go straight into SelectedIndex and numeric controls without range
           ' checks. A stored value outside the control's range raises an exception and ends the
           ' load in the Catch.
           cmbSkewTolerance.SelectedIndex = dfBarcode.SkewTolerance
           numReduceNoise.Value = dfBarcode.NoiseReduction
           numLineJump.Value = dfBarcode.LineJump
           chkMedianFilter.Checked = dfBarcode.MedianFilter
           chkUseOverSampling.Checked = dfBarcode.UseOverSampling
           txtPagesPer.Text = ButtonProps.PagesPer
           ' A profile without the count (0) shows the least the box takes, 1, as the engine reads it.
           numExpectCoverPageBarcodes.Value = Math.Max(1, Math.Min(5, dfBarcode.CoverPageBarcodeCount))
           numSpeckle.Value = ButtonProps.SpeckleSize

           ' Append wins over sequence numbering, and neither means overwrite. All three options
           ' are assigned explicitly, so only one remains checked.
           If ButtonProps.AppendToExisting = True Then
               optAppend.Checked = True
               optOverwrite.Checked = False
               optSequence.Checked = False
           ElseIf ButtonProps.SequenceFileName = True Then
               optSequence.Checked = True
               optOverwrite.Checked = False
               optAppend.Checked = False
           Else
               optOverwrite.Checked = True
               optAppend.Checked = False
               optSequence.Checked = False
           End If
           cmbResolution.Text = ButtonProps.PDFResolution
           ' Greyscale takes precedence over colour. If neither flag is set, black-and-white is
           ' selected.
           If ButtonProps.PDFGreyscale = True Then
               radioPDFGrey.Checked = True
           ElseIf ButtonProps.PDFColor = True Then
               radioPDFColor.Checked = True
           Else
               radioPDFBW.Checked = True
           End If

           chkPDFISMono.Checked = ButtonProps.PDFSaveIsMono
           ' Only the four right angles map to a button. Any other Rotation value leaves all four
           ' unchecked. optRotationAuto is handled separately near the end from AutoRotate.
           If ButtonProps.Rotation = 0 Then optRotationNo.Checked = True
           If ButtonProps.Rotation = 90 Then optRotation90.Checked = True
           If ButtonProps.Rotation = 180 Then optRotation180.Checked = True
           If ButtonProps.Rotation = 270 Then optRotation270.Checked = True
           ' This second assignment to chkAdvClarify comes after the one above, which used the
           ' same Threshold value. The state the form shows is the one set here.
           If ButtonProps.Threshold = True Then
               chkAdvClarify.CheckState = CheckState.Checked
           Else
               chkAdvClarify.CheckState = CheckState.Unchecked
           End If
           ' ThresholdMode 2 selects the standard threshold. Every other value, including 0,
           ' selects Sauvola.
           If ButtonProps.ThresholdMode = 2 Then
               rbStandardThreshold.Checked = True
           Else
               RBSauvola.Checked = True

           End If

           Me.sldThreshold.Value = ButtonProps.AdvThreshold
           Me.sldSensitivity.Value = ButtonProps.AdvSensitivity

           'Add OCR Mode
           If ButtonProps.OCRMode.ToLower() = "tesseract" Then

               ' A stored OCRMode of "tesseract", in any case, selects rbOCRUseGoogle. Any other
               ' text selects rbOCRUseLanmeRix.
               rbOCRUseGoogle.Checked = True

           Else
               rbOCRUseLanmeRix.Checked = True

           End If


           ' rbOCRUseLanmeRix is checked here whatever branch the OCRMode test above took.
           rbOCRUseLanmeRix.Checked = True
           If ButtonProps.OCRTIFtoTXT = True Then
               chkOCRtoTXT.Checked = True
           Else
               chkOCRtoTXT.Checked = False
           End If

           ' OCRLocation is matched case-insensitively against four zone names, and anything else
           ' selects all zones. If OCRLocation is Nothing, ToLower throws and the Catch skips
           ' everything that follows.
           If ButtonProps.OCRLocation.ToLower() = "topright" Then
               rbOCRTopRight.Checked = True
           ElseIf ButtonProps.OCRLocation.ToLower() = "topleft" Then
               rbOCRTopLeft.Checked = True
           ElseIf ButtonProps.OCRLocation.ToLower() = "topcenter" Then
               rbOCRTopCenter.Checked = True
           ElseIf ButtonProps.OCRLocation.ToLower() = "topthird" Then
               rbOCRTopThird.Checked = True
           Else
               rbOCRAllZones.Checked = True

           End If

           'Add Preference setting
           If ButtonProps.OCRFast = True Then
               ' OCRFast drives two button pairs: this one, and rbOCRFast/rbOCRAccurate further
               ' down.
               radioOCRModeFast.Checked = True
           Else
               radioOCRModeAccu.Checked = True

           End If


           'Add language 
           If ButtonProps.OCRLanguage <> "" Then
               ' An empty stored language selects the first entry of cmbOcrLanguage. This needs
               ' the list to hold at least one item.
               cmbOcrLanguage.Text = ButtonProps.OCRLanguage
           Else
               cmbOcrLanguage.SelectedIndex = 0
           End If

           chkThreaded.Checked = ButtonProps.OCRThreaded
           If ButtonProps.PDFDisallowPrint = True Then
               chkDisAllowPrint.Checked = True
           Else
               chkDisAllowPrint.Checked = False
           End If


           If ButtonProps.PDFDisallowModify = True Then
               chkDisallowModify.Checked = True
           Else
               chkDisallowModify.Checked = False
           End If


           If ButtonProps.PDFDisallowCutCopy = True Then
               ChkDisAllowCutCopy.Checked = True
           Else
               ChkDisAllowCutCopy.Checked = False
           End If

           If ButtonProps.PDFLinearize = True Then
               ChkLinearize.Checked = True
           Else
               ChkLinearize.Checked = False
           End If

           If ButtonProps.PDFEncrypt = True Then

               ChkEncrypt.Checked = True
           Else
               ChkEncrypt.Checked = False
           End If
           If ButtonProps.PDFBookMarkPages = True Then
               chkBookMarkPages.Checked = True
           Else
               chkBookMarkPages.Checked = False
           End If

           If ButtonProps.PDFBookMarkSplits = True Then
               chkBookMarkSplits.Checked = True
           Else
               chkBookMarkSplits.Checked = False
           End If
           ' The upload checkbox state also sets Enabled on the server, user name and password
           ' boxes, so those boxes are editable only when uploading is on.
           chkPosttoHTTP.Checked = ButtonProps.UploadToHttp
           txtUploadServer.Enabled = ButtonProps.UploadToHttp
           txtUploadServerUserName.Enabled = ButtonProps.UploadToHttp
           txtUploadServerPassword.Enabled = ButtonProps.UploadToHttp
           txtUploadServer.Text = ButtonProps.HttpServer
           txtUploadServerUserName.Text = ButtonProps.HttpServerUserName
           txtUploadServerPassword.Text = ButtonProps.HttpServerPassword
           chkIsSecureFTP.Checked = ButtonProps.FTPisSecure
           numFTPPort.Value = ButtonProps.FTPPort
           txtFTPSubFolder.Text = ButtonProps.HttpSubFolder
           txtPrivateKeyFile.Text = ButtonProps.HttpPrivateKey
           txtPassphrase.Text = ButtonProps.HttpPassPhrase
           ' Each PDF password is written into both its entry box and its confirmation box, so the
           ' pair matches as loaded.
           TextBoxPDFPassword.Text = ButtonProps.PDFPassword
           TextBoxPDFConfirm.Text = ButtonProps.PDFPassword
           txtUserPassword.Text = ButtonProps.PDFUserPassword
           txtConfirmUserPassword.Text = ButtonProps.PDFUserPassword
           If ButtonProps.AutoInvert = True Then
               chkAutoInvert.Checked = True
           Else
               chkAutoInvert.Checked = False
           End If

           ' PDFEncryptType is used directly as the combo index. Stored values must stay within
           ' the number of items in ComboPDFEncryption.
           ComboPDFEncryption.SelectedIndex = ButtonProps.PDFEncryptType
           If ButtonProps.OCRRemoveGridLines = True Then
               chkOCRRemoveGridLines.Checked = True
           Else
               chkOCRRemoveGridLines.Checked = False
           End If

           If ButtonProps.OCRThickenCharacters = True Then
               chkOCRThickenCharacters.Checked = True
           Else
               chkOCRThickenCharacters.Checked = False
           End If
           If ButtonProps.OCRDespeckle = True Then
               chkOCRDespeckle.Checked = True
           Else
               chkOCRDespeckle.Checked = False
           End If

           If ButtonProps.OCRRemoveSpaces = True Then
               chkOCRRemoveSpaces.Checked = True
           Else
               chkOCRRemoveSpaces.Checked = False
           End If

           If ButtonProps.OCRisUpper = True Then
               chkOCRisUpper.Checked = True
           Else
               chkOCRisUpper.Checked = False
           End If
           If ButtonProps.OCRisLower = True Then
               chkOCRisLower.Checked = True
           Else
               chkOCRisLower.Checked = False
           End If
           If ButtonProps.OCRisNumeric = True Then
               chkOCRisNumeric.Checked = True
           Else
               chkOCRisNumeric.Checked = False
           End If
           If ButtonProps.OCRisOthers = True Then
               chkOCRisOthers.Checked = True
           Else
               chkOCRisOthers.Checked = False
           End If
           If ButtonProps.OCRFast = True Then
               rbOCRFast.Checked = True
           Else
               rbOCRAccurate.Checked = True
           End If

           txtOCRSpecialCharacters.Text = ButtonProps.OCRSpecialChars

           ' This runs after the fixed rotation buttons were set. If optRotationAuto shares a
           ' container with them, checking it unchecks whichever fixed rotation was chosen above.
           If ButtonProps.AutoRotate = True Then
               optRotationAuto.Checked = True
           End If
           txtDateFormat.Text = ButtonProps.DateFormat

           ' The index profile loads last and runs only when every assignment above succeeded.
           LoadIndexProfile()

       Catch ex As Exception
           ' Inside the Catch, Err.Description carries the message of the exception just caught.
           MsgBox(Err.Description)
       End Try


   End Sub
   

   ''' <summary>
   ''' Owner-draws one tab header of TabControl1 for e.Index. The header is light grey with navy
   ''' text, or steel blue with white text when selected. The selected tab's rectangle is stretched
   ''' to the control height minus 6 before filling. The text is drawn 5 and 7 units in from the
   ''' tab's top-left corner. Both brushes are created per call and disposed at the end.
   ''' </summary>
   Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

       Dim g As Graphics
       Dim sf As StringFormat
       Dim TabBackBrush, TabTextBrush As SolidBrush

       Dim TabRect As Rectangle

       ' Get current tabpage
       Dim TabPg As TabPage = TabControl1.TabPages(e.Index)

       ' Get tabpage rectangle
       TabRect = TabControl1.GetTabRect(e.Index)


       'Set background brushes
       TabBackBrush = New SolidBrush(Color.LightGray)
       TabTextBrush = New SolidBrush(Color.Navy)

       sf = New StringFormat
       sf.Alignment = StringAlignment.Center
       sf.LineAlignment = StringAlignment.Center

       ' DrawItemState is a flag set, so the Selected bit is masked out rather than compared with
       ' the whole state.
       If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
           ' If tabpage is selected...
           'Set new backcolor

           TabBackBrush.Color = Color.SteelBlue
           TabTextBrush.Color = Color.White

           TabRect.Height = TabControl1.Height - 6
           TabTextBrush.Color = Color.White
       End If

       g = e.Graphics

       ' Fill background
       g.FillRectangle(TabBackBrush, TabRect)

       ' Draw text
       g.DrawString(TabPg.Text, e.Font, TabTextBrush, TabRect.Left + 5, TabRect.Top + 7)

       ' Reset graphics object
       g.ResetTransform()

       TabBackBrush.Dispose()
       TabTextBrush.Dispose()

   End Sub

   ''' <summary>
   ''' These handlers write each change straight into the shared settings object, with no separate
   ''' apply step here.
   ''' </summary>
   Private Sub chkRemoveLeading0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRemoveLeading0.CheckedChanged
       If chkRemoveLeading0.Checked = True Then
           dfBarcode.RemoveLeading0 = True
       Else
           dfBarcode.RemoveLeading0 = False
       End If
   End Sub

   Private Sub chkRemoveSeparationSheet_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRemoveSeparationSheet.CheckedChanged
       If chkRemoveSeparationSheet.Checked = True Then
           ButtonProps.RemoveSeparationSheet = True
       Else
           ButtonProps.RemoveSeparationSheet = False
       End If
   End Sub

   ''' <summary>
   ''' The contains-text box can be edited only while the contains filter is on. The filter flag and
   ''' the box's Enabled state change together.
   ''' </summary>
   Private Sub chkSplitContain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitContain.CheckedChanged
       If chkSplitContain.Checked = True Then
           ButtonProps.OnlySplitBCContains = True
           txtBarcodeContainString.Enabled = True
       Else
           ButtonProps.OnlySplitBCContains = False
           txtBarcodeContainString.Enabled = False
       End If
   End Sub

   Private Sub txtBarcodeContainString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcodeContainString.TextChanged
       ButtonProps.BCContainsText = txtBarcodeContainString.Text
   End Sub

   Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub

   ''' <summary>
   ''' Builds a new PrintDocument on each call and wires its PrintPage to Print_PrintPage, so each
   ''' preview renders from the current settings.
   ''' </summary>
   Private Function PreparePrintDocument() As System.Drawing.Printing.PrintDocument
       Dim pd As New System.Drawing.Printing.PrintDocument
       AddHandler pd.PrintPage, AddressOf Me.Print_PrintPage
       Return pd
   End Function

   ''' <summary>
   ''' Draws a single cover sheet page, with HasMorePages False. Headings sit at fixed coordinates
   ''' in the printer graphics' page units. The enhancement and rename descriptions come from
   ''' mBarcodeSheet.BarcodeSheetSetting. The three fonts are created per page and disposed before
   ''' returning.
   ''' </summary>
   Private Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
       Dim Font1 As New Font("Times New Roman", 30, FontStyle.Bold)
       Dim Font2 As New Font("Times New Roman", 20, FontStyle.Bold)
       Dim Font3 As New Font("Times New Roman", 14, FontStyle.Bold)

       e.Graphics.DrawString(OARoute.Label, Font1, Brushes.Blue, 150, 120)
       e.Graphics.DrawString("Intelligent Cover Sheet", Font1, Brushes.Blue, 150, 180)
       e.Graphics.DrawString("Clean-up and Repair", Font2, Brushes.Coral, 150, 240)
       e.Graphics.DrawString(mBarcodeSheet.BarcodeSheetSetting.txtEnhance, Font3, Brushes.Blue, 150, 270)
       e.Graphics.DrawString("Split and Rename", Font2, Brushes.Coral, 150, 520)
       e.Graphics.DrawString(mBarcodeSheet.BarcodeSheetSetting.txtREname, Font3, Brushes.Blue, 150, 550)


       Dim hdc As IntPtr
       Dim lineHeigh As Integer
       ' Converts millimetres to device-dot counts using the DPI. At 96 DPI, 96 / 25.4 is about
       ' 3.78, so 50 mm is about 189, and times 3 gives a rule about 567 units long.
       Dim lineLen As Integer = 50 * (e.Graphics.DpiX / 25.4) * 3
       Dim lineGap As Integer = 30 * (e.Graphics.DpiY / 25.4) * 0.5
       ' Three one-unit lines stacked upward from 30 units above the page bottom form a thick
       ' footer rule. For page height H they sit at H-30, H-31 and H-32. The +5 then places the
       ' footer text at H-27, just below the rule.
       lineHeigh = e.PageBounds.Height - 30
       e.Graphics.DrawLine(Pens.Blue, 5, lineHeigh, lineLen, lineHeigh)
       lineHeigh -= 1
       e.Graphics.DrawLine(Pens.Blue, 5, lineHeigh, lineLen, lineHeigh)
       lineHeigh -= 1
       e.Graphics.DrawLine(Pens.Blue, 5, lineHeigh, lineLen, lineHeigh)
       lineHeigh += 5
       e.Graphics.DrawString("Northwind Imaging Ltd.", Font3, Brushes.Blue, e.PageBounds.Width - 300, lineHeigh)
       ' GetHdc locks the Graphics for native drawing. It has to be matched by ReleaseHdc before
       ' any further managed drawing on e.Graphics.
       hdc = e.Graphics.GetHdc()
       Dim x As Integer = e.MarginBounds.Left
       Dim y As Integer = e.MarginBounds.Top + 10
       e.Graphics.ReleaseHdc(hdc)
       Font1.Dispose()
       Font2.Dispose()
       Font3.Dispose()
       e.HasMorePages = False
   End Sub

   Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       With Me.PrintPreviewDialog1
           .Document = Me.PreparePrintDocument
           .WindowState = FormWindowState.Maximized
           .ShowDialog()
       End With
   End Sub

   ''' <summary>
   ''' Same preview as btnPrintPreview_Click, but any exception while building or showing it becomes
   ''' an informational message instead of escaping the click handler.
   ''' </summary>
   Private Sub btnPrintPreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
     
       Try

           With Me.PrintPreviewDialog1
               .Document = Me.PreparePrintDocument
               .WindowState = FormWindowState.Maximized
               .ShowDialog()
           End With
       Catch ex As Exception
           MsgBox("Warning, problem printing your Cover Sheet", MsgBoxStyle.Information)
       End Try

   End Sub

   ''' <summary>
   ''' Tied to dfBarcode.SavetoCSV, which is separate from ButtonProps.SaveToCSV, the value
   ''' CheckBox2 was loaded from.
   ''' </summary>
   Private Sub chkSavetoCSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSavetoCSV.CheckedChanged
       dfBarcode.SavetoCSV = chkSavetoCSV.Checked
   End Sub
   ''' <summary>
   ''' The delimiter text is stored exactly as typed, including an empty string, on every keystroke.
   ''' </summary>
   Private Sub txtCSVDelimiter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCSVDelimiter.TextChanged

       dfBarcode.CSVDelimiter = txtCSVDelimiter.Text
   End Sub

 End Class
