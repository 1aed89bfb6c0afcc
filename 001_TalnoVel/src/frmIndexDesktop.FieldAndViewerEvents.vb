' Keystroke filters, highlighting and soft-keyboard selection for the form's data-entry fields,
' viewer toolbar actions, merging of PDF pages, and setup and teardown of the NsOCR engine, all as
' part of the frmIndexDesktop form. The click handlers share the form fields myTextControl,
' myComboControl and CurrentEditCOntrol, so at most one text or combo field is marked as active
' and its 1-based position in EditableControls is recorded. Pressing Enter or Insert in a text
' field runs ValidData and, if it passes, hands control to cmdGo_Click. InitializeNicomSoft
' creates the engine, configuration, OCR and image handles in that order, and CloseNicomSoft
' destroys them in reverse.
#Region " Option Statements "

Option Explicit On

#End Region

Imports System.IO

Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

#Region "Private variable declarations"


#End Region

#Region "Form Methods"

#Region "1 Method End"


    ''' <summary>
    ''' Filters keys by the sender's Name using late binding. Since And binds tighter than Or, each
    ''' test reads (range) Or single key. Keys 48 to 58, backspace (8), keypad digits (96 to 105),
    ''' the left and right arrows (37, 39), Insert and Enter pass. Any other key is suppressed, and
    ''' any exception is swallowed.
    ''' </summary>
    Private Sub TxtControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If sender.name.tolower = "txtvalue_numeric" Then 'Used to limit numeric fields to digit entry
                ' Holding Shift blocks every key in numeric fields, which keeps symbols typed on
                ' the digit row out.
                If My.Computer.Keyboard.ShiftKeyDown = True Then
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
                If e.KeyValue > 47 And e.KeyValue < 59 Or e.KeyValue = 8 Then 'digits keys allowed
                ElseIf e.KeyValue > 95 And e.KeyValue < 106 Then 'numeric keypad keys allowed
                ElseIf e.KeyValue = 37 Or e.KeyValue = 39 Then 'left/right keys allowed
                ElseIf e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then 'submit keys allowed
                ElseIf e.KeyValue = 110 Or e.KeyValue = 190 Then 'single decimal point
                    ' Only one decimal point is allowed; for example, with text "12.5", InStr
                    ' returns 3 and the next period (190) or keypad decimal (110) is dropped.
                    If InStr(sender.text, ".") > 0 Then
                        e.SuppressKeyPress = True
                        Exit Sub
                    End If
                Else
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            ElseIf sender.name.tolower = "txtvalue_date" Then
                ' Date fields also accept slash (191) and keypad divide (111) as separators, but
                ' not a period.
                If e.keyvalue > 47 And e.keyvalue < 59 Or e.KeyValue = 8 Then
                ElseIf e.keyvalue = 191 Or e.keyvalue = 111 Then
                ElseIf e.keyvalue = 37 Or e.keyvalue = 39 Then
                ElseIf e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then
                ElseIf e.KeyValue > 95 And e.KeyValue < 106 Then 'numeric keypad keys allowed
                Else
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
            ' Applies to every text field, not only numeric or date ones, so Enter or Insert in
            ' any field submits once ValidData returns True.
            If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then
                If ValidData() = True Then
                    cmdGo_Click(sender, e)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True while the active field is not the last one in the 1-based EditableControls list; for
    ''' example, with EditableCount 5, position 3 gives True and position 5 gives False.
    ''' </summary>
    Private Function HasMoreTextControls() As Boolean
        If CurrentEditCOntrol < EditableCount Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Makes the clicked text box the single active field. It restores the previous box's white
    ''' background, highlights this one, shows its Tag in lblMouse and picks the soft keyboard type
    ''' from that Tag.
    ''' </summary>
    Private Sub TxtControl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim loc1 As Integer
        If IsNothing(myTextControl) = False Then myTextControl.BackColor = System.Drawing.Color.White
        myTextControl = CType(sender, System.Windows.Forms.TextBox)
        myComboControl = Nothing
        btnShowKeyboard.Enabled = True
        lblMouse.Text = myTextControl.Tag
        myTextControl.BackColor = System.Drawing.Color.BlanchedAlmond
        ' Finds the position by comparing Tags, so Tags must be unique; if none matches,
        ' CurrentEditCOntrol keeps its old value.
        For loc1 = 1 To EditableCount
            If sender.tag = EditableControls(loc1).Tag Then
                CurrentEditCOntrol = loc1
                Exit For
            End If
        Next loc1

        myTextControl = CType(sender, System.Windows.Forms.TextBox)
        myComboControl = Nothing
        If ButtonProps.SoftKeyboard = True Then
            ' A Tag containing "num" or "date" (case-insensitive) gets the numeric keyboard, and
            ' every other Tag gets the alphabetic one.
            If InStr(myTextControl.Tag.ToString.ToLower, "num") > 0 Or InStr(myTextControl.Tag.ToString.ToLower, "date") > 0 Then
                NumericKeyboard()
            Else
                AlphaKeyboard()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes the BlanchedAlmond highlight set on click once the field loses focus.
    ''' </summary>
    Private Sub TxtControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.backcolor = Color.White
    End Sub
    Private Sub CombControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.tag.tolower = "patient_id" Then
            locPatientID = "3"
        End If
    End Sub

    Private Sub CombControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then
        End If
    End Sub

    ''' <summary>
    ''' Whatever format the picker had before, any value change switches it to the short date
    ''' format.
    ''' </summary>
    Private Sub dateControl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            sender.Format = DateTimePickerFormat.Short
        Catch ex As Exception
            MsgBox("Error in date time value change")
        End Try
    End Sub
    ''' <summary>
    ''' Combo box counterpart of TxtControl_Click. Its loop has no early exit, so if several Tags
    ''' match, the last match sets CurrentEditCOntrol.
    ''' </summary>
    Private Sub CombControl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim loc1 As Integer
            If IsNothing(myComboControl) = False Then myComboControl.BackColor = System.Drawing.Color.White
            myComboControl = CType(sender, System.Windows.Forms.ComboBox)
            myTextControl = Nothing
            btnShowKeyboard.Enabled = True
            lblMouse.Text = myComboControl.Tag
            myComboControl.BackColor = System.Drawing.Color.BlanchedAlmond
            For loc1 = 1 To EditableCount
                If sender.tag = EditableControls(loc1).Tag Then CurrentEditCOntrol = loc1
            Next loc1
            If ButtonProps.SoftKeyboard = True Then
                If InStr(myComboControl.Tag.ToString.ToLower, "num") > 0 Or InStr(myComboControl.Tag.ToString.ToLower, "date") > 0 Then
                    NumericKeyboard()
                Else
                    AlphaKeyboard()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rasterises every page of AppendPDF to 1-bpp images and adds them after SourcePDF's pages.
    ''' The result is saved to tempfiles\mergedpdf.pdf, then moved to AppendPDF's path, and
    ''' SourcePDF is deleted.
    ''' </summary>
    Private Sub AppendPDF(ByVal SourcePDF As String, ByVal AppendPDF As String)
        Dim PageCount As Integer
        Dim docFormat As GdPicture11.DocumentFormat
        Dim imageID, status, locPages As Integer
        Dim locHeight, locWidth As Single

        Dim gdPdf, gdPdfAppend As New GdPicture11.GdPicturePDF
        Try
            Dim MergedPDF As String = ModuleComm.App_Path() & "tempfiles\mergedpdf.pdf"
            gdPdfAppend.LoadFromFile(AppendPDF, False)
            PageCount = gdPdfAppend.GetPageCount
            locWidth = gdPdfAppend.GetPageWidth
            locHeight = gdPdfAppend.GetPageHeight
            gdPdf.SelectPage(1)
            ' A zero resolution, which equals Nothing for a number, falls back to 200 DPI. Only
            ' the first appended page uses this setting; later pages render at 300 DPI.
            If ButtonProps.PDFResolution = Nothing Then ButtonProps.PDFResolution = 200
            imageID = gdPdfAppend.RenderPageToGdPictureImage(ButtonProps.PDFResolution, False)
            status = ModuleExtractnSplit.GDImaging.ConvertTo1Bpp(imageID)
            docFormat = ModuleExtractnSplit.GDImaging.GetDocumentFormatFromFile(SourcePDF)
            ' The first page is added only if SourcePDF is detected as PDF and loads with status
            ' 0; locPages records how many pages it already had.
            If docFormat = GdPicture11.DocumentFormat.DocumentFormatPDF Then
                status = gdPdf.LoadFromFile(SourcePDF, False)
                If status = 0 Then
                    locPages = gdPdf.GetPageCount()
                    gdPdf.AddImageFromGdPictureImage(imageID, False, True)
                End If
            End If
            ModuleExtractnSplit.GDImaging.ReleaseGdPictureImage(imageID)
            ' Pages 2 onward follow the same steps: render, convert to 1 bpp, add, then release
            ' the image to free its memory.
            For loc1 = 2 To PageCount
                gdPdfAppend.SelectPage(loc1)
                imageID = gdPdfAppend.RenderPageToGdPictureImage(300, False)
                status = ModuleExtractnSplit.GDImaging.ConvertTo1Bpp(imageID)
                gdPdf.AddImageFromGdPictureImage(imageID, False, True)
                ModuleExtractnSplit.GDImaging.ReleaseGdPictureImage(imageID)
            Next loc1
            status = gdPdf.SaveToFile(MergedPDF)
            gdPdf.CloseDocument()
            gdPdfAppend.CloseDocument()
            ' Files are replaced only when the save succeeded and the source had at least one
            ' page, so a failed merge leaves both inputs in place.
            If status = 0 AndAlso locPages > 0 Then
                File.Delete(SourcePDF)
                If File.Exists(AppendPDF) Then File.Delete(AppendPDF)
                File.Move(MergedPDF, AppendPDF)
            End If
        Catch ex As Exception
            ' On error, both documents are closed so the file handles are released, and the
            ' temporary merged file may remain.
            WriteExceptionLog("AppendPDF", Err.Description)
            gdPdf.CloseDocument()
            gdPdfAppend.CloseDocument()
        End Try

    End Sub
#End Region


#End Region

#Region "Form Events"
#Region "Enter Event"


#End Region


#End Region


    Private Sub btnZoomIn_Click(sender As Object, e As EventArgs) Handles btnZoomIn.Click
        GdViewer1.ZoomIN()
    End Sub

    Private Sub btnZoomOut_Click(sender As Object, e As EventArgs) Handles btnZoomOut.Click
        GdViewer1.ZoomOUT()
    End Sub

    Private Sub btnZoomWindow_Click(sender As Object, e As EventArgs) Handles btnZoomWindow.Click
        ' Switches the mouse to rubber-band zoom and shows a cross cursor until another mouse mode
        ' is chosen.
        GdViewer1.MouseMode = GdPicture11.ViewerMouseMode.MouseModeZoomRectangle
        GdViewer1.Cursor = Cursors.Cross
    End Sub

    Private Sub btnTurn_Click(sender As Object, e As EventArgs) Handles btnTurn.Click
        ' The viewer and the stored image m_CurrentImage are both rotated 90 degrees on the
        ' viewer's current page, which keeps the display and the data in step.
        GdViewer1.Rotate(RotateFlipType.Rotate90FlipNone)
        ModuleExtractnSplit.GDImaging.TiffSelectPage(ModuleExtractnSplit.m_CurrentImage, GdViewer1.CurrentPage)
        ModuleExtractnSplit.GDImaging.Rotate(ModuleExtractnSplit.m_CurrentImage, RotateFlipType.Rotate90FlipNone)
    End Sub

    Private Sub btnPan_Click(sender As Object, e As EventArgs) Handles btnPan.Click
        GdViewer1.MouseMode = GdPicture11.ViewerMouseMode.MouseModeHandScroll
    End Sub

#Region "NicomSoft initialzation and closure code"
    ''' <summary>
    ''' Initializes the NsOcr object and gets settings from the default location
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitializeNicomSoft()
        ' loc1 holds the result of loading the options file and rc the result codes of the create
        ' calls; non-zero rc values are logged.
        Dim loc1, rc As Integer
        Try
            ' Handles are reset to 0, which equals Nothing for a number, so the engine and
            ' configuration block runs on every call.
            ModuleExtractnSplit.CfgObj = 0
            ModuleExtractnSplit.ImgObj = 0

            'Create NSOCR.dll CO-object instance
            If ModuleExtractnSplit.CfgObj = Nothing Then
                Dim CsClass As Guid = New Guid("C428DD94-A519-4FDB-BD43-10E1B86CE59C")
                ' Engine_Initialize must come before any Cfg, Ocr or Img call. The options file
                ' "Config.dat" is a relative path and so resolves against the current working
                ' directory.
                ModuleExtractnSplit.NsOCR = New NSOCRLib.NSOCRClass

                ModuleExtractnSplit.NsOCR.Engine_Initialize()

                'Create Configuration Object
                ModuleExtractnSplit.NsOCR.Cfg_Create(ModuleExtractnSplit.CfgObj)

                'Load configuration options from the file
                loc1 = ModuleExtractnSplit.NsOCR.Cfg_LoadOptions(ModuleExtractnSplit.CfgObj, "Config.dat")
            End If
            'Create OCR Object
            rc = ModuleExtractnSplit.NsOCR.ocr_Create(ModuleExtractnSplit.CfgObj, ModuleExtractnSplit.OcrObj)
            ' The OCR object is built from the configuration handle and the image object from the
            ' OCR handle, so a failure here also makes the image step fail.
            If rc <> 0 Then WriteExceptionLog("InitializeNicomSoft", "Error creating OCR Object")

            'Create Image Object
            rc = ModuleExtractnSplit.NsOCR.Img_Create(ModuleExtractnSplit.OcrObj, ModuleExtractnSplit.ImgObj)
            If rc <> 0 Then WriteExceptionLog("InitializeNicomSoft", "Error creating Image Object")

        Catch ex As Exception
            ' Any exception during COM creation is shown to the user with likely causes, followed
            ' by the exception text.
            Dim str As String = vbCrLf
            Dim message As String = "Cannot create NSOCR COM object instance. Possible reasons:" + str + _
                                    " -NsOCR.dll is missing." + str + _
                                    " -NsOCR.dll was not registered with Regsvr32." + str + _
                                    " -NsOCR.dll is x32 but this application is x64." + str
            message = message + str + " Exception message:" + str + str + ex.Message
            MessageBox.Show(message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the NsOcr object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseNicomSoft()
        Try
            ' Handles are destroyed in the reverse order of creation, skipping any that are 0,
            ' before the engine is uninitialised; errors are ignored.
            If ModuleExtractnSplit.ImgObj <> 0 Then ModuleExtractnSplit.NsOCR.Img_Destroy(ModuleExtractnSplit.ImgObj)
            If ModuleExtractnSplit.OcrObj <> 0 Then ModuleExtractnSplit.NsOCR.ocr_Destroy(ModuleExtractnSplit.OcrObj)
            If ModuleExtractnSplit.CfgObj <> 0 Then ModuleExtractnSplit.NsOCR.Cfg_Destroy(ModuleExtractnSplit.CfgObj)
            'Close NSOCR.dll CO-object instance
            ModuleExtractnSplit.NsOCR.Engine_Uninitialize()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
