''' <summary>
''' The on-screen keyboard of frmKeyBoard: a button per key; the form types what the events hand
''' out into its text box.
''' </summary>
Public Class AlphaKbdCtrll1
    Inherits System.Windows.Forms.UserControl

    Public Event AlphaKeyPressed(ByVal OutString As String)
    Public Event BackspacePress()
    Public Event LeftPress()
    Public Event RightPress()

    ''' <summary>
    ''' Four rows of keys, one per string and one key per character: three rows of 11 and a last row
    ''' of 9.
    ''' </summary>
    Private Shared ReadOnly KeyRows() As String = {"1234567890-", "QWERTYUIOP/", "ASDFGHJKL@_", "ZXCVBNM.,"}

    Public Sub New()
        Dim y As Integer = 4
        For Each row As String In KeyRows
            Dim x As Integer = 4
            For Each c As Char In row
                AddKey(c.ToString, x, y, 56, Sub() RaiseEvent AlphaKeyPressed(c.ToString))
                ' Keys are 56 pixels wide on a 60-pixel step, which leaves a 4-pixel gap; rows are
                ' 60 pixels apart in the same way.
                x += 60
            Next
            y += 60
        Next
        ' The bottom row starts at y = 4 + 4 × 60 = 244. Space is five keys wide (5 × 60 − 4 =
        ' 296) and Back is two (116).
        AddKey("Space", 4, y, 296, Sub() RaiseEvent AlphaKeyPressed(" "))
        AddKey("<", 304, y, 56, Sub() RaiseEvent LeftPress())
        AddKey(">", 364, y, 56, Sub() RaiseEvent RightPress())
        AddKey("Back", 424, y, 116, Sub() RaiseEvent BackspacePress())
    End Sub

    Private Sub AddKey(ByVal caption As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal pressed As Action)
        ' Setting TabStop to False means the Tab key never moves onto a key.
        Dim key As New Button With {.Text = caption, .Location = New Point(x, y), .Size = New Size(width, 56), .TabStop = False}
        AddHandler key.Click, Sub() pressed()
        Me.Controls.Add(key)
    End Sub
End Class
