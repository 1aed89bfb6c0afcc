''' <summary>
''' The modal "please wait" window shown while the OCR engine works in its own thread. It polls the
''' engine as CheckDone does and closes with the engine's result in res.
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>The engine's result once it is no longer pending (&amp;H7000001B).</summary>
    Public res As Integer
    ''' <summary>0 polls Img_OCR, 1 polls Ocr_ProcessPages.</summary>
    Public OCRmode As Integer
    Public fmMain As Form
    Private WithEvents TimerPoll As New Timer With {.Interval = 100}

    Public Sub New()
        Me.Text = "Please wait"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(260, 60)
        Me.Controls.Add(New Label With {.Text = "Reading text, please wait...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    ' Shown comes only the first time; frmProcessFolder shows the same Form3 for every wait.
    Private Sub Form3_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then TimerPoll.Start()
    End Sub

    Private Sub TimerPoll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPoll.Tick
        If OCRmode = 1 Then
            res = NsOCR.Ocr_ProcessPages(ImgObj, 0, 0, 0, 0, 2)
        Else
            res = NsOCR.Img_OCR(ImgObj, 0, 0, 2)
        End If
        If res <> &H7000001B Then
            TimerPoll.Stop()
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
