' Opens the active image in the form's GdPicture viewer, shows the index, delete and OCR buttons
' according to whether it displayed, then loads index settings for the selected profile and builds
' the UI through LoadUI. LoadFirstFile reads ActiveFile.ActiveImage and sets m_CurrentImage and
' mvarPagecount, which the rest of the form shares. GDOpenFile uses the same m_CurrentImage handle
' and creates an image only when none is held. Errors are logged rather than raised, and the
' cursor is returned to default.
Imports TalnoVel.ModuleComm
Imports TalnoVel.Module1

Imports GdPicture11
Imports System.IO
Imports DevComponents.DotNetBar
Imports KellermanSoftware.NetFtpClient
Imports KellermanSoftware.NetSftpClient


Partial Public Class frmIndexDesktop
    Inherits System.Windows.Forms.Form

    'http://www.gdpicture.com/onlineDocumentation/

    Private Sub LoadFirstFile()


        Try
            Dim fileonly As String
            Dim newName As String
            If True = False Then
                eFiles = New FileItems
                docCount = 0
                eFiles = New FileItems
                eFiles = ModuleComm.OpenFolderToCollection(ButtonProps.SourceFolder)



                If eFiles.Count = 0 Then
                    strMsgboxTemp = "No documents were found in " & ButtonProps.SourceFolder
                    ModuleComm.ShowMessage(strMsgboxTemp, False, False, True)

                    Exit Sub
                End If
                ActiveFile.SplitNumber = 1
                ActiveFile.OriginalFile = eFiles.Item(1).FullPath
                ActiveFile.ActiveImage = SplitFiles(1).FileName
                fileonly = System.IO.Path.GetExtension(ActiveFile.OriginalFile).ToLower
                ActiveFile.SourcePDF = ""

                newName = ""
                newName = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\[date]-[Time]"
                newName = GetOutputString(newName, "", "", False, "1")
                newName = Replace(newName, "/", "")
                If fileonly = ".pdf" Then
                    ActiveFile.SourcePDF = newName & ".pdf"
                    ActiveFile.ISPDF = True
                    File.Move(ActiveFile.OriginalFile, ActiveFile.SourcePDF)
                Else
                    If fileonly = ".tif" Or fileonly = ".tiff" Then
                        ActiveFile.ActiveImage = newName & ".tif"
                        ActiveFile.ISPDF = False
                        File.Move(ActiveFile.OriginalFile, ActiveFile.ActiveImage)

                    Else
                        If fileonly = ".jpg" Or fileonly = ".jpeg" Then
                            ActiveFile.ActiveImage = newName & ".jpg"
                            File.Move(ActiveFile.OriginalFile, ActiveFile.ActiveImage)
                            ActiveFile.ISPDF = False
                        End If

                    End If
                End If
            End If
            ActiveFile.SplitNumber = 1
            ' Opens the active image as a multipage TIFF and keeps the returned handle in
            ' m_CurrentImage, where other form code and GDOpenFile see it.
            m_CurrentImage = GDImaging.TiffCreateMultiPageFromFile(ActiveFile.ActiveImage)
            Dim gdstatus As GdPictureStatus = GdViewer1.DisplayFromGdPictureImage(m_CurrentImage)

            ' The page count comes from the image handle, not the viewer, so it is set even when
            ' the display below fails.
            mvarPagecount = GDImaging.TiffGetPageCount(m_CurrentImage)


            ' Only the display status is tested. On failure the document can still be deleted, but
            ' the index and OCR buttons are hidden.
            If Not gdstatus = GdPictureStatus.OK Then
                ModuleComm.WriteExceptionLog("   LoadFirstFile", gdstatus.ToString & "(" & ActiveFile.ActiveImage & ")")
                btnIndexDoc.Visible = False
                btnDeleteDoc.Visible = True
                btnOCRField.Visible = False
            Else


                GdViewer1.DisplayFirstPage()
                GdViewer1.ZoomMode = ViewerZoomMode.ZoomModeFitToViewer

                btnIndexDoc.Visible = True
                btnDeleteDoc.Visible = True
                btnOCRField.Visible = True
                ' DoEvents lets pending UI messages, such as repainting the viewer and buttons,
                ' run before the index settings are loaded.
                Application.DoEvents()
            End If
            lblMouse.Visible = False
            ' A current page of zero means the viewer holds no page, so the user is asked about
            ' the file.
            If GdViewer1.CurrentPage = 0 Then

                Dim j As MsgBoxResult = ModuleComm.ShowMessage("This file could not be displayed.  Would you like to reject it?", True, True, False)

                If j = MsgBoxResult.Yes Then
                    Dim e As New System.EventArgs
                End If

            End If

            ' The Finally block restores the default cursor, so an exception never leaves the wait
            ' cursor showing.
            Me.Cursor = Cursors.WaitCursor
            If pubSelectedProfile <> "" Then
                ' LCase makes the test case-insensitive, so "SQL" or "Odbc" take this branch. It
                ' loads settings only when the profile, server, database and login are all filled
                ' in.
                If LCase(ButtonProps.IndexDBType) = "sql" Or LCase(ButtonProps.IndexDBType) = "cabinet" Or LCase(ButtonProps.IndexDBType) = "odbc" Then

                    If ButtonProps.IndexProfileName <> "" And ButtonProps.indexSQLServer <> "" And ButtonProps.indexSQLDBName <> "" And ButtonProps.indexSQLLoginName <> "" Then
                        mIndexFile.LoadIndexSettings()
                    End If
                Else
                    If ButtonProps.IndexProfileName <> "" And ButtonProps.IndexDBName <> "" Then
                        mIndexFile.IndexDBName = ButtonProps.IndexDBName
                        ' InStr returns 0 when there is no backslash. A bare name like "index.mdb"
                        ' becomes App_Path & "\index.mdb", while "C:\data\index.mdb" is kept as
                        ' given.
                        If InStr(mIndexFile.IndexDBName, "\") <= 0 Then
                            mIndexFile.IndexDBName = ModuleComm.App_Path & "\" & mIndexFile.IndexDBName
                        End If
                        mIndexFile.LoadIndexSettings()
                    Else
                        ' With a profile but no database name, settings are still loaded, and
                        ' mIndexFile.IndexDBName is left unchanged.
                        If ButtonProps.IndexProfileName <> "" Then
                            mIndexFile.LoadIndexSettings()

                        End If


                    End If
                End If
            Else
                ModuleComm.WriteLog("No index profile selected " & pubSelectedProfile)
            End If

            If ButtonProps.UploadToHttp Then
            End If
            LoadUI()
        Catch ex As Exception
            ' LoadUI is skipped whenever an earlier step throws; only Err.Description is logged.
            WriteExceptionLog("LoadFirstFile", Err.Description)
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub GDOpenFile(ByVal Infile As String, ByVal inPage As Integer)
        ' An image is created from Infile only when no handle is held; if m_CurrentImage is
        ' already set, it is kept and Infile is not opened.
        If m_CurrentImage = 0 Then

            m_CurrentImage = GDImaging.CreateGdPictureImageFromFile(Infile)

        End If

    End Sub
End Class
