' Shows an About dialog. On load it picks a title from the session's authorization and data-mining
' flags, shows the running assembly's version, and appends OCR and imaging engine versions. Link
' labels open web pages. One button asks for Yes/No confirmation, then deletes the stored license
' keys, clears the session's authorization, closes this form and shows the license form.
Imports System.Reflection
Imports GdPicture11
Imports System.Net.Http

Public Class frmHelpAbout
    ''' <summary>
    ''' Only the delete-keys handler uses this validator.
    ''' </summary>
    Dim licensetemp As New QLM.LicenseValidator

    Private Sub frmHelpAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "About ImageRamp Batch"
        lblTitle.Text = "ImageRamp Batch"

        ' The data-mining flag is read only when authorized; an unauthorized session always gets
        ' the trial title.
        If LanmeRixSession.Authorized Then
            If LanmeRixSession.isDataMining Then
                lblTitle.Text = "ImageRamp Batch - Data Mining Edition"
            Else
                lblTitle.Text = "ImageRamp Batch Standard Edition"
            End If
        Else

            lblTitle.Text = "ImageRamp Batch Trial Version"
        End If

        lblDesc.Text = "ImageRamp Batch is a subset of the ImageRamp product family of document processing tools.  Batch offers folder based document services to improve document quality, provide file conversions, automate splitting and file naming and much more."

        ' Assembly metadata gives four dot-separated parts, for example 1.2.0.0.
        lblVersion.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString

        Dim outvers As String = ""

        ' Both engine queries share one Try. If the imaging call throws, the OCR part already
        ' written stays alone in the label. Errors are swallowed, so the dialog still opens.
        Try
            NsOCR.Engine_GetVersion(outvers)

            lblEngines.Text = " [ OCR: " & outvers & " ] "

            outvers = GDImaging.GetVersion()
            lblEngines.Text = lblEngines.Text & " [ ImageLibs: " & outvers & " ] "

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("Http://www.lanmerix.com")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.lanmerix.com/products/imageramp-document-onramp/free-batch-separation-tool")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim result As MsgBoxResult = MsgBox("Are you sure you want to delete your license keys?", MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then

            ' Keys and the session flag are cleared before the license form is shown, so it opens
            ' with the session unauthorized.
            licensetemp.DeleteKeys()
            LanmeRixSession.Authorized = False
            Me.Close()
            frmLicense.Show()
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
