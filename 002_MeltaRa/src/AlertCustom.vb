''' <summary>
''' The alert window of ShowPopup/HidePopup, in the manner of DotNetBar's alert: shows BalloonTitle
''' (its &lt;B&gt; markup as bold) over BalloonTExt and closes itself AutoCloseTimeOut seconds after
''' Show when AutoClose is on. AlertAnimation and AlertAnimationDuration are kept; it appears at once.
''' </summary>
Public Class AlertCustom
    Inherits Form
    Public AutoClose As Boolean
    Public AutoCloseTimeOut As Integer
    Public AlertAnimation As DevComponents.DotNetBar.eAlertAnimation
    Public AlertAnimationDuration As Integer
    Private WithEvents CloseTimer As New Timer
    Friend lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font("Arial", 10, FontStyle.Bold)}
    Friend lblText As New Label With {.Dock = DockStyle.Fill, .Font = New Font("Arial", 10)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        Size = New Size(300, 110)
        Controls.AddRange({lblText, lblTitle})
    End Sub

    Public Overloads Sub Show(ByVal modal As Boolean)
        lblTitle.Text = Replace(Replace(BalloonTitle, "<B>", "", , , CompareMethod.Text), "</B>", "", , , CompareMethod.Text)
        lblText.Text = BalloonTExt
        If AutoClose AndAlso AutoCloseTimeOut > 0 Then
            CloseTimer.Interval = AutoCloseTimeOut * 1000
            CloseTimer.Start()
        End If
        MyBase.Show()
    End Sub

    Private Sub CloseTimer_Tick(sender As Object, e As EventArgs) Handles CloseTimer.Tick
        CloseTimer.Stop()
        Close()
    End Sub
End Class
