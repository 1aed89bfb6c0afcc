Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    Private WithEvents btnPrivateKeyFile As System.Windows.Forms.Button
    Private WithEvents Label46 As System.Windows.Forms.Label
    Private WithEvents txtPassphrase As System.Windows.Forms.TextBox
    Private WithEvents txtPrivateKeyFile As System.Windows.Forms.TextBox
    Private WithEvents Label47 As System.Windows.Forms.Label
End Class
