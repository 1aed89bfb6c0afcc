''' <summary>
''' Licence entry: the key is sent to the licence validator, and the session takes the features
''' the validator grants. LoadLicense does the same at the start with the stored key.
''' </summary>
Public Class frmLicense
    Inherits System.Windows.Forms.Form

    Friend txtKey As New TextBox With {.Location = New Point(12, 30), .Width = 360}
    Friend WithEvents cmdActivate As New Button With {.Text = "Activate", .Location = New Point(12, 62), .Width = 100}
    Friend lblResult As New Label With {.Location = New Point(12, 96), .Size = New Size(360, 40)}

    Public Sub New()
        Me.Text = "License"
        Me.ClientSize = New Size(390, 145)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.Add(New Label With {.Text = "License key:", .Location = New Point(12, 10), .AutoSize = True})
        Me.Controls.AddRange({txtKey, cmdActivate, lblResult})
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Dim message As String = ""
        If ValidateKey(txtKey.Text, message) Then
            MyLicense = txtKey.Text
            SaveINISetting(iniFile, "General", "LicenseKey", MyLicense)
            lblResult.Text = "License activated."
        Else
            lblResult.Text = message
        End If
    End Sub

    ''' <summary>
    ''' Asks the licence validator about inKey and sets LanmeRixSession from its answer: the
    ''' Feat* bits of an accepted key, or the unlicensed session when it is refused: the trial,
    ''' which watches one folder, three files a pass.
    ''' </summary>
    Public Shared Function ValidateKey(ByVal inKey As String, ByRef message As String) As Boolean
        Dim validator As New QLM.LicenseValidator
        Dim features As Integer = 0
        LanmeRixSession = New LanmeRixSessionDef
        LanmeRixSession.Authorized = validator.ValidateLicense(inKey, message)
        If LanmeRixSession.Authorized Then features = validator.Features
        LanmeRixSession.isStandardEdition = (features And FeatStandardVersion) <> 0
        LanmeRixSession.IsProEdition = (features And FeatProEdition) <> 0
        LanmeRixSession.isDataMining = (features And FeatDataMining) <> 0
        LanmeRixSession.isFolderWatching = (features And FeatWatch) <> 0 Or Not LanmeRixSession.Authorized
        LanmeRixSession.RunAsService = (features And FeatRUNASService) <> 0
        LanmeRixSession.AdvancedServices = (features And FeatAdvancedServices) <> 0
        LanmeRixSession.is2DBarcode = (features And Feat2DBarcodes) <> 0
        LanmeRixSession.isIndexing = (features And FeatIndexing) <> 0
        Return LanmeRixSession.Authorized
    End Function

    Public Shared Sub LoadLicense()
        MyLicense = GetINISetting(iniFile, "General", "LicenseKey")
        ValidateKey(MyLicense, "")
    End Sub
End Class
