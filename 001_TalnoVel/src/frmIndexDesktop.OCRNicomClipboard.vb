' Runs OCR on an image file and returns the recognized text, plus a resize handler for the page
' label and progress bar. The OCR path loads the file into the shared ImgObj, sets engine options
' on CfgObj (line removal and the allowed character set come from ButtonProps), runs recognition,
' then shows Form3 modally and checks its res value. It reads the page text, closes the engine and
' returns the text. On failure paths it logs through WriteExceptionLog and returns Nothing.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports GdPicture
Imports System.Drawing.Printing
Imports SoftekBarcodeLib3

Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form


    Public Function OCRNicomClipboard(ByVal inFile As String) As String
        Try
            Dim res As Integer
            Dim frm3 As Form3
            Dim allowedchars As String
            Dim lres As Integer
            Dim i As Integer
            Dim done As Boolean
            done = True
            i = 0


            Me.Cursor = Cursors.WaitCursor
            InitializeNicomSoft()
            Dim strText, sRemoveLines As String

            ' Any nonzero result is logged, but only &H70000001 stops the run. Other codes above
            ' &H70000000 fall through and the run continues.
            lres = NsOCR.Img_LoadFile(ImgObj, inFile)

            If lres Then
                WriteExceptionLog("OCRNicomClipboard", "Error loading image file into OCR engine")

            End If
            If lres > &H70000000 Then
                If lres = &H70000001 Then
                    WriteExceptionLog("OCRNicomClipboard", "LanmeRixOCR Load file error " + lres.ToString)
                    done = False
                    Exit Try
                Else

                End If
            End If

            lres = NsOCR.Img_GetPageCount(ImgObj)


            ' These options go to configuration index 0. The RemoveLines value set below is
            ' replaced later by the ButtonProps setting.
            lres = NsOCR.Cfg_SetOption(CfgObj, 0, "Saver/PDF/ImageLayer", "1")

            ' Set global options      
            NsOCR.Cfg_SetOption(CfgObj, 0, "Main/FastMode", "1")

            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/RemoveLines", "1")

            NsOCR.Cfg_SetOption(CfgObj, 0, "ImgAlizer/AutoRotate", "0")





            ' The enabled sets are joined in order. For example, numeric plus upper gives 36
            ' characters. If the result is empty, Main/EnabledChars is left as the engine already
            ' had it.
            allowedchars = ""
            If ButtonProps.OCRisNumeric Then allowedchars = allowedchars & "0123456789"

            If ButtonProps.OCRisLower Then allowedchars = allowedchars + "abcdefghijklmnopqrstuvwxyz"

            If ButtonProps.OCRisUpper Then allowedchars = allowedchars + "ABCDEFGHIJKLMNOPQRSTUVWXYZ"


            If ButtonProps.OCRisOthers Then
                allowedchars = allowedchars + "!@#$%^&*()-_=+;:,.<>/?`~'" + """"
            End If

            If ButtonProps.OCRSpecialChars <> "" Then
                allowedchars = allowedchars + ButtonProps.OCRSpecialChars

            End If

            If allowedchars <> "" Then
                NsOCR.Cfg_SetOption(CfgObj, 0, "Main/EnabledChars", allowedchars)


            End If


            ' One flag controls line removal and both horizontal and vertical line finding.
            If ButtonProps.OCRRemoveGridLines Then
                sRemoveLines = "1"
            Else
                sRemoveLines = "0"
            End If
            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/RemoveLines", sRemoveLines)

            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/FindHorLines", sRemoveLines)

            NsOCR.Cfg_SetOption(CfgObj, 0, "PixLines/FindVerLines", sRemoveLines)


            'execute the OCR
            lres = NsOCR.Img_OCR(ImgObj, 0, 255, 1)
            ' Codes above &H70000000 count as failure. The engine is closed and control drops to
            ' the cursor reset, so the function returns Nothing.
            If lres > &H70000000 Then
                WriteExceptionLog("OCRNicomClipboard", "Ocr_OcrImg(1)" + lres.ToString)
                CloseNicomSoft()
                Exit Try
            End If

            ' Form3 is shown modally. Its res is read before disposal and tested against the same
            ' error threshold.
            frm3 = New Form3
            frm3.ShowDialog()


            res = frm3.res
            frm3.Dispose()
            If res > &H70000000 Then
                WriteExceptionLog("OCRNicomClipboard", "Img_OCR" + res.ToString)
            End If

            'get text from the document 

            strText = ""


            ' The text is read before res is checked, so it is thrown away if res signals an
            ' error.
            NsOCR.img_getImgText(ImgObj, strText, 0)

            Me.Cursor = Cursors.Default
            If res > &H70000000 Then
                WriteExceptionLog("OCRNicomClipboard", "LanmeRixOCR OCR Pages " + res.ToString)
                CloseNicomSoft()
                done = False
                Exit Try
            End If
            CloseNicomSoft()

            Return strText

        Catch Ex As Exception
            WriteExceptionLog("OCRNicomClipboard", "Error with LanmeRixOCR " + Ex.Message)
            Exit Try

        End Try
        ' This is reached only on exit paths, where no text has been returned, so the function
        ' returns Nothing.
        Me.Cursor = Cursors.Default



    End Function


    Private Sub frmIndexDesktop_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the label 200 pixels above the form's bottom edge, with the progress bar aligned
        ' to it.
        lblPage.Top = Me.Height - 200
        PBarPage.Top = lblPage.Top


    End Sub

 
End Class
