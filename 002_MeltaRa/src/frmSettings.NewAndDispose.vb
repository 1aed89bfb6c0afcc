Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports QlmLicenseLib


Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Trailing backslash lets file names be appended directly.
    ''' </summary>
    Private FilesFolder As String = App_Path() & "Files\"
    Private settingSteps As Integer = 1
    Public StartupTab As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when finalizing, and when the designer created no components, leaving the field
        ' Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
