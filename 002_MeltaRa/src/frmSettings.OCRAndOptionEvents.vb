' Keeps a shared ButtonProps object in step with the settings form: OCR engine options, PDF,
' barcode, rotation, indexing and toolbar choices are each copied into it as the user changes
' controls. LoadNicomSettings starts the OCR engine, reads seven option keys from a configuration
' created in CfgObj, ticks the matching boxes, copies them into ButtonProps, then destroys the
' configuration and uninitializes the engine. SaveNicomSettings writes those same seven boxes back
' as "1" or "0", but only into a configuration already held in CfgObj. The format and colour-mode
' buttons cycle ButtonProps through fixed sequences, and IRLoadProfileUI redraws those two buttons
' from whatever ButtonProps already holds.
Imports QlmLicenseLib
Imports System.Windows.Forms.VisualStyles
Imports GdPicture
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Net.Mail

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each option comes back as a string, and only the exact value "1" ticks its box. For example,
    ''' a "0" from Zoning/DetectInversion leaves chkOCRInvert unticked and sets InvertText to False.
    ''' The box, not the raw string, is then copied into ButtonProps, so the two always agree.
    ''' </summary>
    Public Sub LoadNicomSettings()
        Dim buffer As String = Nothing

        Try
            ' CfgObj is cleared before Cfg_Create fills it, so the non-zero test further down only
            ' passes for a handle created in this call.
            CfgObj = 0
            NsOCR.Engine_Initialize()
            NsOCR.Cfg_Create(CfgObj)

            ' One buffer is reused for every key; each Cfg_GetOption call overwrites it before it
            ' is compared.
            NsOCR.Cfg_GetOption(CfgObj, 0, "Binarizer/BinSmooth", buffer)
            If buffer = "1" Then
                chkSmoothChars.Checked = True
            Else
                chkSmoothChars.Checked = False
            End If
            ButtonProps.SmoothChars = chkSmoothChars.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "Zoning/DetectInversion", buffer)
            If buffer = "1" Then
                chkOCRInvert.Checked = True
            Else
                chkOCRInvert.Checked = False
            End If
            ButtonProps.InvertText = chkOCRInvert.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/AutoRotate", buffer)
            If buffer = "1" Then
                chkOCRAutoRotate.Checked = True
            Else
                chkOCRAutoRotate.Checked = False
            End If
            ButtonProps.AutoRotate = chkOCRAutoRotate.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "ImgAlizer/NoiseFilter", buffer)
            If buffer = "1" Then
                chkOCRDespeckle.Checked = True
            Else
                chkOCRDespeckle.Checked = False
            End If
            ButtonProps.OCRDespeckle = chkOCRDespeckle.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "PixLines/RemoveLines", buffer)
            If buffer = "1" Then
                chkOCRRemoveGridLines.Checked = True
            Else
                chkOCRRemoveGridLines.Checked = False
            End If
            ButtonProps.OCRRemoveGridLines = chkOCRRemoveGridLines.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "PixLines/FindUnderlines", buffer)
            If buffer = "1" Then
                chkOCRRemoveUnderlines.Checked = True
            Else
                chkOCRRemoveUnderlines.Checked = False
            End If
            ButtonProps.OCRRemUnderlines = chkOCRRemoveUnderlines.Checked

            NsOCR.Cfg_GetOption(CfgObj, 0, "Linezer/RemoveGarbage", buffer)
            If buffer = "1" Then
                chkOCRRemGarbage.Checked = True
            Else
                chkOCRRemGarbage.Checked = False
            End If
            ButtonProps.OCRRemGarbage = chkOCRRemGarbage.Checked

            ' After this block CfgObj is zero again, so the configuration created here does not
            ' outlive the method.
            If CfgObj <> 0 Then
                NsOCR.Cfg_Destroy(CfgObj)
                CfgObj = 0
            End If
            ' An exception before here skips the rest of the options and is logged, so later
            ' boxes keep their previous state.
            NsOCR.Engine_Uninitialize()
        Catch ex As Exception
            WriteLog(LogLevel.ERROR, "Error loading LanmeRix OCR Settings: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same seven keys that LoadNicomSettings reads, in a different order. It never
    ''' creates or destroys a configuration, so CfgObj must already hold one from elsewhere; when it
    ''' is zero the user is told and nothing is written.
    ''' </summary>
    Public Sub SaveNicomSettings()
        Dim buffer As String

        Try
            If chkSmoothChars.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            ' The first buffer value is computed before this check, but no option is written until
            ' the handle is known to be non-zero.
            If CfgObj = 0 Then
                ShowMessage("LanmeRix OCR was not initialized properly to save settings", False, False, True)
                Return
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "Binarizer/BinSmooth", buffer)

            If chkOCRInvert.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "Zoning/DetectInversion", buffer)

            If chkOCRAutoRotate.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", buffer)

            If chkOCRDespeckle.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/NoiseFilter", buffer)

            If chkOCRRemoveGridLines.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/RemoveLines", buffer)

            If chkOCRRemGarbage.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "Linezer/RemoveGarbage", buffer)

            If chkOCRRemoveUnderlines.Checked = True Then
                buffer = "1"
            Else
                buffer = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/FindUnderlines", buffer)
        Catch ex As Exception
            ' Only a fixed message is logged here; the exception text is dropped.
            WriteLog(LogLevel.ERROR, "Error saving LanmeRix OCR Settings")
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking this radio also runs the handler, so choosing another location option clears
    ''' OCRLocation to an empty string.
    ''' </summary>
    Private Sub rbOCRTopThird_CheckedChanged(sender As Object, e As EventArgs) Handles rbOCRTopThird.CheckedChanged
        If rbOCRTopThird.Checked = True Then
            ButtonProps.OCRLocation = "TopThird"
        Else
            ButtonProps.OCRLocation = ""
        End If
    End Sub


    ''' <summary>
    ''' Only the checked case acts; when this radio is unchecked, the flags are left for the newly
    ''' chosen option's handler to set.
    ''' </summary>
    Private Sub radioPDFColor_CheckedChanged(sender As Object, e As EventArgs) Handles radioPDFColor.CheckedChanged
        If radioPDFColor.Checked = True Then
            ButtonProps.PDFColor = True
            ButtonProps.PDFGreyscale = False
        End If
    End Sub


    Private Sub btnAppendPDF_CheckedChanged(sender As Object, e As EventArgs) Handles btnAppendPDF.CheckedChanged
        ButtonProps.PDFAppendtoExisting = btnAppendPDF.Checked
    End Sub


    Private Sub chkPDFA_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFA.CheckedChanged
        ButtonProps.SavetoPDFA = chkPDFA.Checked
    End Sub

    ''' <summary>
    ''' Or adds the QR bit to the barcode type mask, and Xor flips it. Because unticking follows a
    ''' tick that set the bit, the flip clears it.
    ''' </summary>
    Private Sub chkQRCodes_CheckedChanged(sender As Object, e As EventArgs) Handles chkQRCodes.CheckedChanged
        If chkQRCodes.Checked Then
            dfBarCode.Type = dfBarCode.Type Or gdBarcodeType.QRBarCode
        Else
            dfBarCode.Type = dfBarCode.Type Xor gdBarcodeType.QRBarCode
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke. A pattern is stored only when ValidateRegex accepts it, so while a
    ''' half-typed pattern is rejected, BCRegex keeps the last accepted one.
    ''' </summary>
    Private Sub txtRegexBarcodePattern_TextChanged(sender As Object, e As EventArgs) Handles txtRegexBarcodePattern.TextChanged
        If ValidateRegex(sender.text) Then
            ButtonProps.BCRegex = sender.text
        Else
            ShowMessage("This regex pattern is not valid", False, False, True)
        End If
    End Sub


    Private Sub chkRestServices_CheckedChanged(sender As Object, e As EventArgs) Handles chkRestServices.CheckedChanged
        ButtonProps.UseRestServices = chkRestServices.Checked
    End Sub


    ''' <summary>
    ''' The four rotation handlers each write only when their button becomes checked, so Rotation
    ''' always holds 0, 90, 180 or 270 from the most recently chosen button.
    ''' </summary>
    Private Sub rbrotate90_CheckedChanged(sender As Object, e As EventArgs) Handles rbrotate90.CheckedChanged
        If rbrotate90.Checked = True Then
            ButtonProps.Rotation = 90
        End If
    End Sub

    Private Sub rbrotate180_CheckedChanged(sender As Object, e As EventArgs) Handles rbrotate180.CheckedChanged
        If rbrotate180.Checked = True Then
            ButtonProps.Rotation = 180
        End If
    End Sub

    Private Sub rbrotate270_CheckedChanged(sender As Object, e As EventArgs) Handles rbrotate270.CheckedChanged
        If rbrotate270.Checked = True Then
            ButtonProps.Rotation = 270
        End If
    End Sub

    Private Sub rbrotatenone_CheckedChanged(sender As Object, e As EventArgs) Handles rbrotatenone.CheckedChanged
        If rbrotatenone.Checked = True Then
            ButtonProps.Rotation = 0
        End If
    End Sub


    ''' <summary>
    ''' Only ever sets PDFExtract to True; no handler in this file sets it back to False.
    ''' </summary>
    Private Sub RadioPDFExtract_CheckedChanged(sender As Object, e As EventArgs) Handles RadioPDFExtract.CheckedChanged
        If RadioPDFExtract.Checked Then
            ButtonProps.PDFExtract = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the displayed text of the selection rather than its index.
    ''' </summary>
    Private Sub combIndexProfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combIndexProfile.SelectedIndexChanged
        ButtonProps.IndexProfileName = combIndexProfile.Text
    End Sub


    Private Sub chkAutoIndex_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoIndex.CheckedChanged
        ButtonProps.AutoIndex = chkAutoIndex.Checked
    End Sub


    Private Sub btnManualSplit_CheckedChanged(sender As Object, e As EventArgs) Handles btnManualSplit.CheckedChanged
    End Sub


    ''' <summary>
    ''' Checks for the keywords PDF beside the application first, then asks the shell to open it
    ''' with the default handler for PDF files.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Not IO.File.Exists(App_Path() & "\RenameKeywords.pdf") Then
            MsgBox("Could not find the Keywords file.", MsgBoxStyle.Information, "Help")
            Exit Sub
        End If
        Try
            Dim psi As New ProcessStartInfo()
            With psi
                .FileName = App_Path() & "\RenameKeywords.pdf"
                .WindowStyle = ProcessWindowStyle.Normal
            End With
            Process.Start(psi)
        Catch ex As Exception
            ' InStr returns a 1-based position, or 0 when the text is absent. An error whose text
            ' contains "canceled" is ignored silently; any other error shows a generic message.
            If InStr(ex.ToString, "canceled") > 0 Then
                Exit Sub
            Else
                MsgBox("Error open help file.")
                Exit Sub
            End If
        End Try
    End Sub


    Private Sub chkPDFISMono_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDFISMono.CheckedChanged
        ButtonProps.PDFSaveIsMono = chkPDFISMono.Checked
    End Sub


    ''' <summary>
    ''' The folder box and its browse button are enabled only while folder processing is on.
    ''' </summary>
    Private Sub chkFolderIndex_CheckedChanged(sender As Object, e As EventArgs) Handles chkFolderIndex.CheckedChanged
        ButtonProps.ProcessFolder = chkFolderIndex.Checked
        btnIndexFolderBrowse.Enabled = chkFolderIndex.Checked
        txtIndexFolder.Enabled = chkFolderIndex.Checked
    End Sub


    ''' <summary>
    ''' Cycles PDF → OCR → JPG → PDF, comparing Format case-insensitively. Any value other than pdf
    ''' or ocr goes to PDF. OCR turns on both SavetoPDF and OCRtoPDF; the JPG step turns off
    ''' SavetoPDF but leaves OCRtoPDF as it was. Image indexes 2, 3 and 4 must match
    ''' IRLoadProfileUI.
    ''' </summary>
    Private Sub btnFileExt_Click(sender As Object, e As EventArgs) Handles btnFileExt.Click
        If ButtonProps.Format.ToLower = "pdf" Then
            lblFileExt.Text = "OCR"
            ButtonProps.Format = "OCR"
            ButtonProps.SavetoPDF = True
            ButtonProps.OCRtoPDF = True
            btnFileExt.Image = ImageListlarge.Images(3)
            Exit Sub
        End If

        If ButtonProps.Format.ToLower = "ocr" Then
            lblFileExt.Text = "JPG"
            ButtonProps.Format = "jpg"
            ButtonProps.SavetoPDF = False
            btnFileExt.Image = ImageListlarge.Images(4)
        Else
            lblFileExt.Text = "PDF"
            ButtonProps.Format = "PDF"
            ButtonProps.SavetoPDF = True
            ButtonProps.OCRtoPDF = False
            btnFileExt.Image = ImageListlarge.Images(2)
        End If
    End Sub

    ''' <summary>
    ''' Cycles color → gray → bw → color with a case-sensitive compare, so any other value,
    ''' including "Color", restarts at color. Images 5, 6 and 7 match IRLoadProfileUI, though the
    ''' labels here read "Grey" rather than "Greyscale".
    ''' </summary>
    Private Sub btnMode2_Click(sender As Object, e As EventArgs) Handles btnMode2.Click
        If ButtonProps.Mode = "color" Then
            lblMode2.Text = "Grey"
            ButtonProps.Mode = "gray"
            btnMode2.Image = ImageListlarge.Images(6)
        Else
            If ButtonProps.Mode = "gray" Then
                lblMode2.Text = "Mono"
                ButtonProps.Mode = "bw"
                btnMode2.Image = ImageListlarge.Images(7)
            Else
                lblMode2.Text = "Color"
                ButtonProps.Mode = "color"
                btnMode2.Image = ImageListlarge.Images(5)
            End If
        End If
    End Sub

    Private Sub IRLoadProfileUI()
        'This loads the buttonprops to the file toolbar.

        Try
            ' Case Else treats every format other than pdf or ocr as JPEG, matching the fallback
            ' order of btnFileExt_Click.
            Select Case ButtonProps.Format.ToLower()
                Case "pdf"
                    btnFileExt.Image = ImageListlarge.Images(2)
                    lblFileExt.Text = "PDF"
                Case "ocr"
                    btnFileExt.Image = ImageListlarge.Images(3)
                    lblFileExt.Text = "OCR"
                Case Else
                    btnFileExt.Image = ImageListlarge.Images(4) 'jpeg
                    lblFileExt.Text = "JPEG"
            End Select


            ' Any mode other than color or gray is shown as mono, so bw and unknown values look
            ' the same.
            Select Case ButtonProps.Mode.ToLower()
                Case "color"
                    btnMode2.Image = ImageListlarge.Images(5)
                    lblMode2.Text = "Color"
                Case "gray"
                    btnMode2.Image = ImageListlarge.Images(6)
                    lblMode2.Text = "Greyscale"
                Case Else
                    btnMode2.Image = ImageListlarge.Images(7) 'mono
                    lblMode2.Text = "Mono"
            End Select
        Catch ex As Exception
            ' An exception, such as ToLower on a Format or Mode that is Nothing, ends the method
            ' quietly and can leave the format button updated but the mode button stale.
            Exit Sub
        End Try
    End Sub

    Private Sub lblTitle_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub btnNewIndexProfile_Click(sender As Object, e As EventArgs) Handles btnNewIndexProfile.Click
        ' Shows the form's default instance, so repeated clicks reuse the same window rather than
        ' opening new ones.
        frmIndexList.Show()
    End Sub

End Class
