' Keeps the settings form's controls in step with the shared settings objects. Each change handler
' writes its control's value straight into ButtonProps, dfBarcode or OARoute, so cmdSave only has
' to copy a few slider values, validate, and persist the profile. Barcode symbologies are stored
' as bit flags in dfBarcode.Type, one bit per checkbox. For previews, btnPreviewTif_Click records
' a sample file in locFileName. dfLoadResults runs the enabled cleanup steps through the GdPicture
' imaging engine in a fixed order, and dfLoadAdaptiveResults redraws only the thresholded image
' when a slider is released.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports GdPicture11
Imports O2S.Components.PDF4NET.Barcodes.QRCode
Imports System.Text.RegularExpressions
Imports System.Net.Http
Imports System.IO


Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One GdPicture imaging instance serves every preview routine here: dfLoadResults releases the
    ''' previous m_CurrentImage through it before loading the next, and dfLoadAdaptiveResults clears
    ''' it first.
    ''' </summary>
    Dim GDImaging As New GdPicture11.GdPictureImaging
    ''' <summary>
    ''' Path of the file picked in btnPreviewTif_Click; dfLoadAdaptiveResults refuses to run while
    ''' it is empty.
    ''' </summary>
    Dim locFileName As String = ""
    Dim blnTestFileLoaded As Boolean = False

    Dim start As Integer = 0
    Dim indexOfSearchText As Integer = 0

    ''' <summary>
    ''' Full path of the regex library file, built once from the application folder when the form is
    ''' created.
    ''' </summary>
    Dim RegexFILE_NAME As String = App_Path() & "\LanmeRixRegexLib.txt"

    ''' <summary>
    ''' Opens the keyword help PDF with whatever program the system associates with .pdf. The
    ''' existence check comes first so a missing file gives a clear message rather than a launch
    ''' error.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim y As Boolean = System.IO.File.Exists(App_Path() & "\RenameKeywords.pdf")
        If Not y Then
            MsgBox("Could not find the Keywords file.", MsgBoxStyle.Information, "Help")
            Exit Sub
        End If

        Try
            Dim psi As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
            With psi
                .FileName = App_Path() & "\RenameKeywords.pdf"
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            System.Diagnostics.Process.Start(psi)
        Catch exp As Exception
            ' y is reused as a flag here: an exception whose text contains "canceled" ends
            ' quietly, and any other shows the generic message.
            y = InStr(exp.ToString, "canceled") > 0
            If y Then
                Exit Sub
            End If
            MsgBox("Error open help file.")
        End Try
    End Sub

    Private Sub chkMultipleBarcodes_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMultipleBarcodes.CheckedChanged
        If chkMultipleBarcodes.Checked = True Then
            dfBarcode.FindMultiple = True
        Else
            dfBarcode.FindMultiple = False
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ShowKeyWordHelp()
    End Sub
    ''' <summary>
    ''' Same check-then-launch steps as LinkLabel1_LinkClicked, with a message that names the PDF
    ''' keywords file.
    ''' </summary>
    Private Sub ShowKeyWordHelp()
        Dim y As Boolean = System.IO.File.Exists(App_Path() & "\RenameKeywords.pdf")
        If Not y Then
            MsgBox("Could not find the PDF Keywords file.", MsgBoxStyle.Information, "Help")
            Exit Sub
        End If

        Try
            Dim psi As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()
            With psi
                .FileName = App_Path() & "\RenameKeywords.pdf"
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            System.Diagnostics.Process.Start(psi)
        Catch exp As Exception
            y = InStr(exp.ToString, "canceled") > 0
            If y Then
                Exit Sub
            End If
            MsgBox("Error open help file.")
        End Try
    End Sub
    ''' <summary>
    ''' ThickThin codes are 0 none, 1 thicken and 2 thin; dfLoadResults runs erode for 1 and dilate
    ''' for 2. Only the radio that becomes checked writes, so the event from the radio being
    ''' unchecked in the same switch changes nothing.
    ''' </summary>
    Private Sub optThicken_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optThicken.CheckedChanged
        If optThicken.Checked Then
            ButtonProps.ThickThin = 1
        End If
    End Sub
    Private Sub optThin_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optThin.CheckedChanged
        If optThin.Checked Then
            ButtonProps.ThickThin = 2
        End If
    End Sub

    Private Sub optNone_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optNone.CheckedChanged
        If optNone.Checked Then
            ButtonProps.ThickThin = 0
        End If
    End Sub

    ''' <summary>
    ''' OCR output implies PDF output, so both flags move together, and PanelOCR with the OCR
    ''' options is visible only while this radio is checked.
    ''' </summary>
    Private Sub RadioSaveOCR_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioSaveOCR.CheckedChanged

        If RadioSaveOCR.Checked Then
            ButtonProps.SavetoPDF = True
            ButtonProps.OCRtoPDF = True
        Else
            ButtonProps.SavetoPDF = False
            ButtonProps.OCRtoPDF = False
        End If

        PanelOCR.Visible = RadioSaveOCR.Checked

    End Sub
    ''' <summary>
    ''' dfLoadResults reads AutoRotate to choose a detected rotation angle over the fixed Rotation
    ''' setting.
    ''' </summary>
    Private Sub chkAutoRotate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkOCRAutoRotate.CheckedChanged
        If chkOCRAutoRotate.Checked Then
            ButtonProps.AutoRotate = True
        Else
            ButtonProps.AutoRotate = False
        End If
    End Sub
    Private Sub chkAdvClarify_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If chkAdvClarify.Checked Then
            ButtonProps.Threshold = True
        Else
            ButtonProps.Threshold = False
        End If
    End Sub
    
    Private Sub chkMedianFilter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMedianFilter.CheckedChanged
        dfBarcode.MedianFilter = chkMedianFilter.Checked
    End Sub
    Private Sub chkUseOverSampling_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUseOverSampling.CheckedChanged
        dfBarcode.UseOverSampling = chkUseOverSampling.Checked
    End Sub
    Private Sub radioOCRModeFast_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioOCRModeFast.CheckedChanged
        ButtonProps.OCRFast = radioOCRModeFast.Checked
    End Sub
    ''' <summary>
    ''' Resets the barcode reader to noise reduction 0, skew tolerance index 0, line jump 1, median
    ''' filter off and oversampling off. It writes both each control and the matching dfBarcode
    ''' property, so the form and the reader agree.
    ''' </summary>
    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
        numReduceNoise.Value = 0
        dfBarcode.NoiseReduction = 0

        cmbSkewTolerance.SelectedIndex = 0
        dfBarcode.SkewTolerance = 0

        numLineJump.Value = 1
        dfBarcode.LineJump = 1

        chkMedianFilter.Checked = False
        dfBarcode.MedianFilter = False

        chkUseOverSampling.Checked = False
        dfBarcode.UseOverSampling = False
    End Sub
    ''' <summary>
    ''' The two PDF flags encode three modes: black-and-white (False, False), greyscale (False,
    ''' True) and colour (True, False).
    ''' </summary>
    Private Sub radioPDFBW_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioPDFBW.CheckedChanged
        If radioPDFBW.Checked Then
            ButtonProps.PDFColor = False
            ButtonProps.PDFGreyscale = False
        End If

    End Sub

    Private Sub radioPDFGrey_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioPDFGrey.CheckedChanged
        If radioPDFGrey.Checked Then
            ButtonProps.PDFColor = False
            ButtonProps.PDFGreyscale = True
        End If
    End Sub

    Private Sub radioPDFColor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioPDFColor.CheckedChanged
        If radioPDFColor.Enabled Then
            ButtonProps.PDFColor = True
            ButtonProps.PDFGreyscale = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the combo's displayed text, not its index, as the OCR language.
    ''' </summary>
    Private Sub combOCRLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbOcrLanguage.SelectedIndexChanged
        ButtonProps.OCRLanguage = cmbOcrLanguage.Text
    End Sub

    ''' <summary>
    ''' The checkbox names say "DisAllow", so checked means printing is blocked.
    ''' </summary>
    Private Sub chkAllowPrint_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisAllowPrint.CheckedChanged
        If chkDisAllowPrint.Checked Then
            ButtonProps.PDFDisallowPrint = True
        Else
            ButtonProps.PDFDisallowPrint = False
        End If
    End Sub

    Private Sub ChkAllowCutCopy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkDisAllowCutCopy.CheckedChanged
        If ChkDisAllowCutCopy.Checked Then
            ButtonProps.PDFDisallowCutCopy = True
        Else
            ButtonProps.PDFDisallowCutCopy = False
        End If
    End Sub

    Private Sub ChkLinearize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkLinearize.CheckedChanged
        If ChkLinearize.Checked Then
            ButtonProps.PDFLinearize = True
        Else
            ButtonProps.PDFLinearize = False
        End If
    End Sub

    ''' <summary>
    ''' The five password and encryption controls are enabled only while encryption is on; disabling
    ''' them keeps whatever text they hold.
    ''' </summary>
    Private Sub ChkEncrypt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkEncrypt.CheckedChanged
        If ChkEncrypt.Checked Then
            ButtonProps.PDFEncrypt = True
        Else
            ButtonProps.PDFEncrypt = False
        End If
        ComboPDFEncryption.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFPassword.Enabled = ButtonProps.PDFEncrypt
        txtConfirmUserPassword.Enabled = ButtonProps.PDFEncrypt
        txtUserPassword.Enabled = ButtonProps.PDFEncrypt
        TextBoxPDFConfirm.Enabled = ButtonProps.PDFEncrypt


    End Sub

    ''' <summary>
    ''' Stores the combo's index, so the order of its items is what the saved value means.
    ''' </summary>
    Private Sub ComboPDFEncryption_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboPDFEncryption.SelectedIndexChanged
        ButtonProps.PDFEncryptType = ComboPDFEncryption.SelectedIndex
    End Sub

    ''' <summary>
    ''' Non-numeric text is ignored, so typing a word keeps the last numeric resolution, for example
    ''' an earlier 300.
    ''' </summary>
    Private Sub cmbResolution_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbResolution.SelectedIndexChanged
        If IsNumeric(cmbResolution.Text) Then
            ButtonProps.PDFResolution = cmbResolution.Text
        End If
    End Sub

    Private Sub TextBoxPDFPassword_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxPDFPassword.TextChanged
        ButtonProps.PDFPassword = TextBoxPDFPassword.Text
    End Sub

    ''' <summary>
    ''' Treats the confirmation as a prefix of the password, so it turns red as soon as a typed
    ''' character differs. With password "secret", "sec" matches Left("secret", 3) = "sec" and stays
    ''' white, while "sex" turns red. An empty box stays white. Text longer than the password turns
    ''' red because Left then returns the whole password.
    ''' </summary>
    Private Sub TextBoxPDFConfirm_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxPDFConfirm.TextChanged
        Dim mStr As Integer = TextBoxPDFConfirm.Text.Length
        If TextBoxPDFConfirm.Text <> Strings.Left(TextBoxPDFPassword.Text, mStr) Then
            TextBoxPDFConfirm.BackColor = Color.Red
        Else
            TextBoxPDFConfirm.BackColor = Color.White
        End If
    End Sub

    Private Sub BC25Int_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles BC25Int.CheckedChanged
        If BC128.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 3)
        Else
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 3)
        End If
    End Sub

    Private Sub chkBarcodeIsNumeric_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkBarcodeIsNumeric.CheckedChanged
        dfBarcode.ISNumeric = chkBarcodeIsNumeric.Checked
    End Sub

    ''' <summary>
    ''' This handler and BCCodabar_CheckedChanged both handle the same event, so the Codabar bit is
    ''' written twice per change; setting with Or or clearing with And Not gives the same result
    ''' when repeated.
    ''' </summary>
    Private Sub BCCodabar_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles BCCodabar.CheckedChanged
        Call BCCodabar_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Builds the cleanup preview from the file chosen in OpenFileDialog1 and shows it in
    ''' GdViewerCleanup with thumbnails. Steps run in a fixed order: load, page select, rotation,
    ''' threshold, deskew, form clarify, dot removal, crop, thicken/thin, dither, line removal,
    ''' smoothing. Each step works on the result of the ones before it, so reordering changes the
    ''' output. Inpage picks the page in both the image and the viewer and defaults to 0.
    ''' </summary>
    Private Sub dfLoadResults(Optional ByVal Inpage As Integer = 0)
        Try

            Dim intPDFRes As Integer
            Dim Rotation As Single

            Cursor = Cursors.WaitCursor
            Dim pdf = New GdPicturePDF()


            ' The previous image is released before its handle is replaced, so its memory is freed
            ' rather than lost when m_CurrentImage is reassigned.
            GDImaging.ReleaseGdPictureImage(m_CurrentImage)
            ' A PDF is rendered to a bitmap at ButtonProps.PDFResolution, and the document is
            ' closed at once because only the rendered image is used afterwards; the rendering is
            ' also shown once before processing. Other files load directly as images.
            If Path.GetExtension(OpenFileDialog1.FileName).ToLower = ".pdf" Then
                pdf.LoadFromFile(OpenFileDialog1.FileName, True)
                m_CurrentImage = pdf.RenderPageToGdPictureImage(ButtonProps.PDFResolution, True)
                pdf.CloseDocument()
                GdViewerCleanup.DisplayFromGdPictureImage(m_CurrentImage)
            Else
                m_CurrentImage = GDImaging.CreateGdPictureImageFromFile(OpenFileDialog1.FileName)
            End If


            GDImaging.TiffSelectPage(m_CurrentImage, Inpage)

            Cursor = Cursors.WaitCursor
            ' Auto-rotation asks OCRNicomGetRotation for an angle and applies it. Otherwise a
            ' fixed setting gets the complementary clockwise turn: 90 applies Rotate270FlipNone
            ' and 270 applies Rotate90FlipNone, so each totals 360.
            If ButtonProps.AutoRotate Then
                Rotation = OCRNicomGetRotation()
                GDImaging.RotateAngle(m_CurrentImage, Rotation)
            ElseIf ButtonProps.Rotation = 90 Then
                GDImaging.Rotate(m_CurrentImage, RotateFlipType.Rotate270FlipNone)
            ElseIf ButtonProps.Rotation = 180 Then
                GDImaging.Rotate(m_CurrentImage, RotateFlipType.Rotate180FlipNone)
            ElseIf ButtonProps.Rotation = 270 Then
                GDImaging.Rotate(m_CurrentImage, RotateFlipType.Rotate90FlipNone)
            End If

            ' Lets the form repaint and handle pending messages between rotation and the heavier
            ' filters that follow.
            Application.DoEvents()

            intPDFRes = GDImaging.GetHorizontalResolution(m_CurrentImage)
            Dim adjX As Integer = intPDFRes * ButtonProps.BorderSize

            ' Threshold mode 1 uses Sauvola, with the sensitivity slider scaled to a fraction (35
            ' becomes 0.35) and the threshold slider as the next value. Mode 2 uses adaptive
            ' thresholding with the threshold slider alone. Any other mode skips thresholding.
            If ButtonProps.Threshold Then
                If ButtonProps.ThresholdMode = 1 Then
                    GDImaging.ConvertTo1BppSauvola(m_CurrentImage, (sldSensitivity.Value / 100), sldThreshold.Value, 3)
                ElseIf ButtonProps.ThresholdMode = 2 Then
                    GDImaging.ConvertTo1BppAT(m_CurrentImage, sldThreshold.Value)
                End If
            End If

            If ButtonProps.StraightenPage Then
                GDImaging.AutoDeskew(m_CurrentImage)
            End If

            ' Form clarify reduces to black and white only on images deeper than 1 bit per pixel,
            ' since a bitonal image has nothing to reduce.
            If GDImaging.GetBitDepth(m_CurrentImage) > 1 Then
                If ButtonProps.FormClarify Then
                    GDImaging.FxBlackNWhite(m_CurrentImage, CType(1, BitonalReduction))
                End If
            End If

            If ButtonProps.RemoveNoise Then
                GDImaging.FxBitonalRemoveIsolatedDots8(m_CurrentImage)
            End If
            If Module1.ButtonProps.AutoCrop Then
                GDImaging.CropBorders(m_CurrentImage, CType(0, ImagingContext))
            End If

            If ButtonProps.ThickThin = 1 Then
                GDImaging.FxBitonalErode8(m_CurrentImage)
            ElseIf ButtonProps.ThickThin = 2 Then
                GDImaging.FxBitonalDilate8(m_CurrentImage)
            End If

            If ButtonProps.InvertText Then

            End If

            ' Dithered output reduces to bitonal with a different reduction mode than form
            ' clarify. It then repeats dot removal on the new bitonal image and converts to 1 bpp
            ' only when the PDF is saved as mono.
            If ButtonProps.DitherOutput Then
                GDImaging.FxBlackNWhite(m_CurrentImage, CType(3, BitonalReduction))
                If ButtonProps.RemoveNoise Then
                    GDImaging.FxBitonalRemoveIsolatedDots8(m_CurrentImage)
                End If
                If ButtonProps.PDFSaveIsMono Then GDImaging.ConvertTo1Bpp(m_CurrentImage)
            End If
            If ButtonProps.RemoveLines Then
                GDImaging.RemoveLines(m_CurrentImage, CType(3, LineRemoveOrientation))
            End If
            If ButtonProps.SmoothCharacters Then
                GDImaging.FxSmooth(m_CurrentImage)
            End If

            ' Shows the finished image, rebuilds the thumbnails from the viewer, restores the
            ' normal cursor, then moves the viewer to Inpage.
            GdViewerCleanup.DisplayFromGdPictureImage(m_CurrentImage)

            GdViewerCleanup.Cursor = Cursors.Default
            ThumbCleanup.LoadFromGdViewer(GdViewerCleanup)
            Cursor = Cursors.Default

            GdViewerCleanup.DisplayPage(Inpage)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Redraws only the threshold result for the slider preview, skipping the other cleanup steps.
    ''' It reloads from locFileName on every call; a PDF is first converted to TIFF by
    ''' GDConvertPDF2TIF, which reports progress on PBarPage and lblPage. It then selects
    ''' Module1.mvarCurrentPage. RBSauvola picks Sauvola, otherwise adaptive thresholding is used.
    ''' </summary>
    Private Sub dfLoadAdaptiveResults()
        GDImaging.ClearGdPicture()
        Dim outFileName As String
        If locFileName = "" Then
            MsgBox("Please load a file first", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        If Path.GetExtension(locFileName).ToLower = ".pdf" Then
            outFileName = GDConvertPDF2TIF(locFileName, True, PBarPage, lblPage)
            m_CurrentImage = GDImaging.CreateGdPictureImageFromFile(outFileName)
        Else
            m_CurrentImage = GDImaging.CreateGdPictureImageFromFile(locFileName)
        End If
        GDImaging.TiffSelectPage(m_CurrentImage, Module1.mvarCurrentPage)
        If RBSauvola.Checked Then
            GDImaging.ConvertTo1BppSauvola(m_CurrentImage, (sldSensitivity.Value / 100), sldThreshold.Value, 3)
        Else
            GDImaging.ConvertTo1BppAT(m_CurrentImage, sldThreshold.Value)
        End If
        GdViewerCleanup.DisplayFromGdPictureImage(m_CurrentImage)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The preview button is made visible only after InitializeComponent has created the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        btnPreviewTif.Visible = True
    End Sub

    ''' <summary>
    ''' Empty text counts as a border of 0. Text that IsNumeric accepts can still fail CInt: "12"
    ''' gives 12 and "1.5" rounds to 2, but a value past the Integer range raises OverflowException
    ''' and shows the same message as "abc". On any failure the previous BorderSize stays.
    ''' </summary>
    Private Sub txtCropBorderSize_TextChanged_2(sender As Object, e As EventArgs) Handles txtCropBorderSize.TextChanged
        If txtCropBorderSize.Text = "" Then
            ButtonProps.BorderSize = 0
        ElseIf IsNumeric(txtCropBorderSize.Text) Then
            Try
                ButtonProps.BorderSize = CInt(txtCropBorderSize.Text)
            Catch ex As OverflowException
                MsgBox("Please enter a Numeric Value.")
            End Try
        Else
            MsgBox("Please enter a Numeric Value.")
        End If

    End Sub

    ''' <summary>
    ''' Changing the speckle size reruns the full preview at page 0, but only while noise removal is
    ''' checked.
    ''' </summary>
    Private Sub numSpeckle_ValueChanged_1(sender As Object, e As EventArgs) Handles numSpeckle.ValueChanged
        ButtonProps.SpeckleSize = numSpeckle.Value
        If chkRemoveNoise.Checked Then dfLoadResults()
    End Sub

    ''' <summary>
    ''' A sensitivity of 0 is stored as 50; any other slider value is stored as is.
    ''' </summary>
    Private Sub intSensitivity_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If sldSensitivity.Value = 0 Then
            ButtonProps.AdvSensitivity = 50
        Else
            ButtonProps.AdvSensitivity = sldSensitivity.Value
        End If
    End Sub

    ''' <summary>
    ''' Reprocessing waits for the mouse to be released, so a whole drag triggers one reload, while
    ''' ValueChanged only updates the label on every step.
    ''' </summary>
    Private Sub sldThreshold_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles sldThreshold.MouseUp
        dfLoadAdaptiveResults()
    End Sub

    Private Sub Slider1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sldThreshold.ValueChanged
        LabelValue.Text = "Threshold " & sldThreshold.Value.ToString
    End Sub

    Private Sub sldSensitivity_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles sldSensitivity.MouseUp
        dfLoadAdaptiveResults()
    End Sub

    Private Sub sldSensitivity_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sldSensitivity.ValueChanged
        LabelRadius.Text = "Sensitivity " & sldSensitivity.Value.ToString
    End Sub
    ''' <summary>
    ''' The threshold group is shown once the dialog closes, whether or not a file was chosen.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Dim RetValue As Microsoft.VisualBasic.MsgBoxResult
        Try

            OpenFileDialog1.Filter = "Images Files (jpg,tif,pdf)|*.tif;*.jpg;*.pdf"
            RetValue = OpenFileDialog1.ShowDialog
            groupThreshold.Visible = True
            If OpenFileDialog1.FileName <> "" Then


            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ButtonCloseThresholding_Click(sender As Object, e As EventArgs) Handles ButtonCloseThresholding.Click
        groupThreshold.Visible = False
    End Sub

    Private Sub chkExtendedCode39_CheckedChanged(sender As Object, e As EventArgs) Handles chkExtendedCode39.CheckedChanged
        dfBarcode.ExtendedCode39 = chkExtendedCode39.Checked
    End Sub

   
    ''' <summary>
    ''' Plain PDF output turns OCR off. Unchecking this radio clears SavetoPDF but leaves OCRtoPDF
    ''' as it was.
    ''' </summary>
    Private Sub radioSavePDF_CheckedChanged_1(sender As Object, e As EventArgs) Handles radioSavePDF.CheckedChanged
        If radioSavePDF.Checked Then
            ButtonProps.SavetoPDF = True
            ButtonProps.OCRtoPDF = False
        Else
            ButtonProps.SavetoPDF = False
        End If
    End Sub
    ''' <summary>
    ''' Renaming in dfBarcode and the base-name box are switched on and off together.
    ''' </summary>
    Private Sub chkBaseName_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkBaseName.CheckedChanged
        If chkBaseName.Checked Then
            dfBarcode.FileRename = True
            txtBaseName.Enabled = True
        Else
            dfBarcode.FileRename = False
            txtBaseName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The same text becomes the barcode reader's rename pattern and the profile's NameMask.
    ''' </summary>
    Private Sub txtBaseName_TextChanged_1(sender As Object, e As EventArgs) Handles txtBaseName.TextChanged
        dfBarcode.FileRenameString = txtBaseName.Text
        ButtonProps.NameMask = txtBaseName.Text
    End Sub

    Private Sub chkAddFolder_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkAddFolder.CheckedChanged
        If chkAddFolder.Checked Then
            dfBarcode.AddFolder = True
            txtAddFolder.Enabled = True

        Else
            txtAddFolder.Enabled = False
            dfBarcode.AddFolder = False
        End If
    End Sub

    ''' <summary>
    ''' The same text becomes the barcode reader's folder string and the profile's SubFolder.
    ''' </summary>
    Private Sub txtAddFolder_TextChanged_1(sender As Object, e As EventArgs) Handles txtAddFolder.TextChanged
        dfBarcode.FolderString = txtAddFolder.Text
        ButtonProps.SubFolder = txtAddFolder.Text
    End Sub

    ''' <summary>
    ''' The three radios map onto two flags: sequence (True, False), append (False, True) and
    ''' overwrite (both False).
    ''' </summary>
    Private Sub optSequence_CheckedChanged_1(sender As Object, e As EventArgs) Handles optSequence.CheckedChanged
        If optSequence.Checked Then
            ButtonProps.SequenceFileName = True
            ButtonProps.AppendToExisting = False
        End If
    End Sub

    Private Sub optAppend_CheckedChanged_1(sender As Object, e As EventArgs) Handles optAppend.CheckedChanged
        If optAppend.Checked Then
            ButtonProps.AppendToExisting = True
            ButtonProps.SequenceFileName = False
        End If
    End Sub

    Private Sub optOverwrite_CheckedChanged_1(sender As Object, e As EventArgs) Handles optOverwrite.CheckedChanged
        If optOverwrite.Checked Then
            ButtonProps.AppendToExisting = False
            ButtonProps.SequenceFileName = False
        End If
    End Sub

    ''' <summary>
    ''' Page-count splitting is SplitMode 2, and a blank or "0" page count is replaced by 1.
    ''' Unchecking the other split boxes fires their handlers, and chkSplitatBarcodes' handler sets
    ''' SplitMode to 0 when cleared. That is why SplitMode 2 is written last.
    ''' </summary>
    Private Sub chkSplitnPages_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkSplitnPages.CheckedChanged
        If chkSplitnPages.Checked Then
            txtPagesPer.Enabled = True
            If txtPagesPer.Text = "" Or txtPagesPer.Text = "0" Then
                txtPagesPer.Text = 1
            End If
            chkSplitatBarcodes.Checked = False
            chkSplitatRegex.Checked = False
            ButtonProps.SplitMode = 2
        Else
            ' When this box is cleared, splitting falls back to barcode mode 3 if that box is
            ' still checked, otherwise to 0.
            If chkSplitatBarcodes.Checked Then
                ButtonProps.SplitMode = 3
            Else
                ButtonProps.SplitMode = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Barcode splitting is SplitMode 3 and disables the page count. Clearing chkSplitnPages here
    ''' runs its else branch, which sees this box checked and keeps 3.
    ''' </summary>
    Private Sub chkSplitatBarcodes_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkSplitatBarcodes.CheckedChanged
        If chkSplitatBarcodes.Checked Then
            txtPagesPer.Enabled = False
            ButtonProps.SplitMode = 3
            chkSplitnPages.Checked = False
            chkSplitatRegex.Checked = False
        Else
            ButtonProps.SplitMode = 0
        End If
    End Sub

    Private Sub chkRemoveSeparationSheet_CheckedChanged(sender As Object, e As EventArgs) Handles chkRemoveSeparationSheet.CheckedChanged
        ButtonProps.RemoveSeparationSheet = chkRemoveSeparationSheet.Checked
    End Sub

    ''' <summary>
    ''' Limits splitting to barcodes containing the given text; the text box is editable only while
    ''' this is on.
    ''' </summary>
    Private Sub chkSplitContain_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkSplitContain.CheckedChanged
        ButtonProps.OnlySplitBCContains = chkSplitContain.Checked
        txtBarcodeContainString.Enabled = chkSplitContain.Checked

    End Sub

    Private Sub txtBarcodeContainString_TextChanged_1(sender As Object, e As EventArgs) Handles txtBarcodeContainString.TextChanged
        ButtonProps.BCContainsText = txtBarcodeContainString.Text
    End Sub

    Private Sub btnCode39_CheckedChanged(sender As Object, e As EventArgs)
        OARoute.BarcodeType = 1
    End Sub

    ''' <summary>
    ''' Each symbology is one bit of dfBarcode.Type: Code 39 bit 0 (1), interleaved 2 of 5 bit 3
    ''' (8), Codabar bit 5 (32), patch bit 6 (64), PDF417 bit 7 (128) and DataMatrix bit 8 (256).
    ''' With Type = 1, checking gives 1 Or 8 = 9 and unchecking gives 9 Xor 8 = 1. Xor flips the
    ''' bit, so it clears the bit only when it was set.
    ''' </summary>
    Private Sub BC25Int_CheckedChanged(sender As Object, e As EventArgs) Handles BC25Int.CheckedChanged
        If BC25Int.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 3)
        Else
            dfBarcode.Type = dfBarcode.Type Xor (2 ^ 3)
        End If
    End Sub

    Private Sub BCPatch_CheckedChanged(sender As Object, e As EventArgs) Handles BCPatch.CheckedChanged
        If BCPatch.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 6)
        Else
            dfBarcode.Type = dfBarcode.Type Xor (2 ^ 6)
        End If
    End Sub

    Private Sub BCPDF417_CheckedChanged(sender As Object, e As EventArgs) Handles BCPDF417.CheckedChanged
        If BCPDF417.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 7)
        Else
            dfBarcode.Type = dfBarcode.Type Xor (2 ^ 7)
        End If
    End Sub

    Private Sub BCDataMatrix_CheckedChanged_2(sender As Object, e As EventArgs) Handles BCDataMatrix.CheckedChanged
        If BCDataMatrix.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 8)
        Else
            dfBarcode.Type = dfBarcode.Type Xor (2 ^ 8)
        End If
    End Sub

    Private Sub BC39_CheckedChanged_1(sender As Object, e As EventArgs) Handles BC39.CheckedChanged
        If BC39.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 0)
        Else
            dfBarcode.Type = dfBarcode.Type Xor (2 ^ 0)
        End If
    End Sub

    ''' <summary>
    ''' And Not clears bit 5 whatever its state: 41 And Not 32 = 9, and 9 And Not 32 stays 9.
    ''' </summary>
    Private Sub BCCodabar_CheckedChanged(sender As Object, e As EventArgs) Handles BCCodabar.CheckedChanged
        If BCCodabar.Checked Then
            dfBarcode.Type = dfBarcode.Type Or (2 ^ 5)
        Else
            dfBarcode.Type = dfBarcode.Type And Not CLng(2 ^ 5)
        End If
    End Sub

    ''' <summary>
    ''' Loads a sample for previewing: shows it in GdViewerCleanup, records it in locFileName for
    ''' dfLoadAdaptiveResults, builds thumbnails and enables btnExecute. The threshold group is
    ''' shown only when thresholding is on in ButtonProps. Errors are reported with Err.Description.
    ''' </summary>
    Private Sub btnPreviewTif_Click(sender As Object, e As EventArgs) Handles btnPreviewTif.Click
        Dim RetValue As Microsoft.VisualBasic.MsgBoxResult
        Try
            OpenFileDialog1.Filter = "Images Files (tif,jpg,png,pdf)|*.tif; *.pdf;*.tiff;*.jpg;*.jpeg;*.png"
            RetValue = OpenFileDialog1.ShowDialog
            groupThreshold.Visible = ButtonProps.Threshold
            blnTestFileLoaded = False
            If RetValue = Microsoft.VisualBasic.MsgBoxResult.Ok Then
            End If

            GdViewerCleanup.DisplayFromFile(OpenFileDialog1.FileName)
            locFileName = OpenFileDialog1.FileName
            ThumbCleanup.LoadFromGdViewer(GdViewerCleanup)
            btnExecute.Enabled = True
            blnTestFileLoaded = False

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub chkStraightenPage_CheckedChanged_2(sender As Object, e As EventArgs) Handles chkStraightenPage.CheckedChanged
        If chkStraightenPage.Checked Then
            ButtonProps.StraightenPage = True
        Else
            ButtonProps.StraightenPage = False
        End If
    End Sub

    ''' <summary>
    ''' Under Option Strict Off, CheckState converts to Boolean: Unchecked (0) gives False, while
    ''' Checked (1) and Indeterminate (2) give True.
    ''' </summary>
    Private Sub chkRemoveNoise_CheckedChanged_2(sender As Object, e As EventArgs) Handles chkRemoveNoise.CheckedChanged
        ButtonProps.RemoveNoise = chkRemoveNoise.CheckState
    End Sub

    Private Sub chkInvertText_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkInvertText.CheckedChanged
        If chkInvertText.Checked Then
            ButtonProps.InvertText = True
        Else
            ButtonProps.InvertText = False

        End If
    End Sub

    Private Sub chkSmoothChars_CheckedChanged_2(sender As Object, e As EventArgs) Handles chkSmoothChars.CheckedChanged
        If chkSmoothChars.Checked Then
            ButtonProps.SmoothCharacters = True
        Else
            ButtonProps.SmoothCharacters = False

        End If
    End Sub

    Private Sub chkCropON_CheckedChanged_2(sender As Object, e As EventArgs) Handles chkCropON.CheckedChanged
        If chkCropON.Checked Then
            ButtonProps.AutoCrop = True
        Else
            ButtonProps.AutoCrop = False

        End If
    End Sub

    Private Sub chkRemoveHalftones_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkRemoveHalftones.CheckedChanged
        If chkRemoveHalftones.Checked Then
            ButtonProps.RemoveHalfTones = True
        Else
            ButtonProps.RemoveHalfTones = False

        End If
    End Sub

    ''' <summary>
    ''' Rotation is stored in degrees (0, 90, 180, 270), and dfLoadResults reads it only when
    ''' auto-rotate is off.
    ''' </summary>
    Private Sub optRotationNo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optRotationNo.CheckedChanged
        If optRotationNo.Checked Then
            ButtonProps.Rotation = 0
        End If
    End Sub

    Private Sub optRotation180_CheckedChanged_1(sender As Object, e As EventArgs) Handles optRotation180.CheckedChanged
        If optRotation180.Checked Then
            ButtonProps.Rotation = 180
        End If
    End Sub

    Private Sub optRotation270_CheckedChanged_1(sender As Object, e As EventArgs) Handles optRotation270.CheckedChanged
        If optRotation270.Checked Then
            ButtonProps.Rotation = 270
        End If
    End Sub

    Private Sub optRotationNo_CheckedChanged_1(sender As Object, e As EventArgs) Handles optRotationNo.CheckedChanged
        If optRotation90.Checked Then
            ButtonProps.Rotation = 90
        End If
    End Sub

    ''' <summary>
    ''' Slider and numeric values are copied into ButtonProps here rather than on each change, so
    ''' they are current before validation. Checks run in the order regex, profile, save. Any
    ''' failure returns before DialogResult is set, leaving the form open.
    ''' </summary>
    Private Sub cmdSave_Click_1(sender As Object, e As EventArgs) Handles cmdSave.Click
        ButtonProps.AdvSensitivity = sldSensitivity.Value
        ButtonProps.AdvThreshold = sldThreshold.Value
        ButtonProps.BlankPageSize = intBPRatio.Value
        ButtonProps.FTPPort = numFTPPort.Value

        ' An empty barcode regex is allowed and skips validation.
        If ButtonProps.BCRegex <> "" Then
            If Not ValidateRegex(ButtonProps.BCRegex) Then
                ShowMessage("This regex pattern is not valid", False, False, True)
                Exit Sub
            End If

        End If
        ' The profile is saved before the OCR engine settings. The OCR settings are written only
        ' when the lanmerix mode is selected and OCR-to-PDF is on.
        If Not ProfileIsValid() Then Exit Sub
        If Not OASaveProfile(pubSelectedProfile) Then
            ShowMessage("The profile could not be saved", False, False, True)
            Exit Sub
        End If

        If ButtonProps.OCRMode.ToLower = "lanmerix" And ButtonProps.OCRtoPDF Then
            SaveNicomSettings()
        End If

        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' FormClosing puts back the profile as it was when the form opened.
        Me.DialogResult = DialogResult.Cancel
        ' A modal form already closes when DialogResult is set, so Close is called only when the
        ' form was shown modelessly.
        If Not Modal Then Close()
    End Sub

End Class
