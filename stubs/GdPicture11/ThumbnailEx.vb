' Stands in for GdPicture.NET 11: ThumbnailEx, a plain control listing page thumbnails of a GdViewer
' with text, check box and selection; a click raises ItemClicked and shows that page in the viewer.
Namespace Global.GdPicture11
    Partial Public Class ThumbnailEx
        Inherits UserControl
        Private Class Item
            Friend Thumb As Bitmap, Text As String, Checked, Selected As Boolean
        End Class
        Private Items As New List(Of Item)
        Private Viewer As GdViewer

        Public Event ItemClicked(ByVal Idx As Integer, ByVal Button As MouseButton)

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
        End Sub

        ' Settings kept for the designer; the plain control does not act on them.
        Public Property AllowDropFiles As Boolean
        Public Property AllowMoveItems As Boolean
        Public Property CheckBoxesMarginLeft As Integer
        Public Property CheckBoxesMarginTop As Integer
        Public Property DisplayAnnotations As Boolean
        Public Property HorizontalTextAlignment As TextAlignment
        Public Property VerticalTextAlignment As TextAlignment
        Public Property HotTracking As Boolean
        Public Property OwnDrop As Boolean
        Public Property PauseThumbsLoading As Boolean
        Public Property PreloadAllItems As Boolean
        Public Property RotateExif As Boolean
        Public Property TextMarginLeft As Integer
        Public Property TextMarginTop As Integer
        ' Settings the control uses.
        Public Property CheckBoxes As Boolean
        Public Property LockGdViewerEvents As Boolean
        Public Property MultiSelect As Boolean
        Public Property ShowText As Boolean = True
        Public Property SelectedThumbnailBackColor As Color = Color.LightBlue
        Public Property ThumbnailBackColor As Color = Color.Gray
        Public Property ThumbnailBorder As Boolean
        Public Property ThumbnailAlignment As ThumbnailAlignment = ThumbnailAlignment.ThumbnailAlignmentVertical
        Public Property ThumbnailSize As Size = New Size(64, 64)
        Public Property ThumbnailSpacing As Size

        ''' <summary>One thumbnail per page of the viewer's document, titled "Page n".</summary>
        Public Sub LoadFromGdViewer(ByVal GdViewer As GdViewer)
            ClearAllItems()
            Viewer = GdViewer
            ' Every thumbnail is drawn here at once, on the calling thread, so PauseThumbsLoading
            ' and PreloadAllItems change nothing in this stub, unlike the library, which loads
            ' thumbnails in the background.
            For n = 1 To GdViewer.Pages.Count
                Dim p = GdViewer.Pages(n - 1), s = Math.Min(ThumbnailSize.Width / p.Width, ThumbnailSize.Height / p.Height)
                Dim t As New Bitmap(Math.Max(1, CInt(p.Width * s)), Math.Max(1, CInt(p.Height * s)))
                Using g = Graphics.FromImage(t)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
                    g.DrawImage(p, New Rectangle(0, 0, t.Width, t.Height))
                End Using
                Items.Add(New Item With {.Thumb = t, .Text = "Page " & n})
            Next
            Relayout()
        End Sub

        Public Sub ClearAllItems()
            For Each i In Items : i.Thumb.Dispose() : Next
            Items.Clear() : Relayout()
        End Sub

        Public Sub SetItemCheckState(ByVal Idx As Integer, ByVal Checked As Boolean)
            If Idx >= 0 AndAlso Idx < Items.Count Then Items(Idx).Checked = Checked : Invalidate()
        End Sub

        Public Sub SetItemSelectState(ByVal Idx As Integer, ByVal Selected As Boolean)
            If Idx < 0 OrElse Idx >= Items.Count Then Return
            If Selected AndAlso Not MultiSelect Then Items.ForEach(Sub(i) i.Selected = False)
            Items(Idx).Selected = Selected : Invalidate()
        End Sub

        Public Sub SetItemText(ByVal Idx As Integer, ByVal Text As String)
            If Idx >= 0 AndAlso Idx < Items.Count Then Items(Idx).Text = Text : Invalidate()
        End Sub

        ' ---- layout: a column (vertical) or a row of cells ----
        Private Function Cell() As Size
            Return New Size(ThumbnailSize.Width + ThumbnailSpacing.Width + 8, ThumbnailSize.Height + ThumbnailSpacing.Height + If(ShowText, 18, 0) + 8)
        End Function

        Private ReadOnly Property Vertical As Boolean
            Get
                Return ThumbnailAlignment = ThumbnailAlignment.ThumbnailAlignmentVertical
            End Get
        End Property

        Private Function CellRect(ByVal i As Integer) As Rectangle
            Dim c = Cell(), p = AutoScrollPosition
            Return If(Vertical, New Rectangle(p.X, p.Y + i * c.Height, Math.Max(c.Width, ClientSize.Width), c.Height), New Rectangle(p.X + i * c.Width, p.Y, c.Width, c.Height))
        End Function

        Private Sub Relayout()
            Dim c = Cell()
            AutoScrollMinSize = If(Vertical, New Size(c.Width, c.Height * Items.Count), New Size(c.Width * Items.Count, c.Height))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i = 0 To Items.Count - 1
                Dim r = CellRect(i), it = Items(i)
                If Not r.IntersectsWith(ClientRectangle) Then Continue For
                Using bg As New SolidBrush(If(it.Selected, SelectedThumbnailBackColor, ThumbnailBackColor))
                    e.Graphics.FillRectangle(bg, Rectangle.Inflate(r, -2, -2))
                End Using
                Dim tx = r.X + (r.Width - it.Thumb.Width) \ 2, ty = r.Y + 4 + (ThumbnailSize.Height - it.Thumb.Height) \ 2
                e.Graphics.DrawImage(it.Thumb, tx, ty, it.Thumb.Width, it.Thumb.Height)
                If ThumbnailBorder Then e.Graphics.DrawRectangle(Pens.Black, tx, ty, it.Thumb.Width - 1, it.Thumb.Height - 1)
                If CheckBoxes Then ControlPaint.DrawCheckBox(e.Graphics, r.X + 3, r.Y + 3, 13, 13, If(it.Checked, ButtonState.Checked, ButtonState.Normal))
                If ShowText Then
                    TextRenderer.DrawText(e.Graphics, it.Text, Font, New Rectangle(r.X, r.Bottom - 22, r.Width, 18), ForeColor,
                                          TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For i = 0 To Items.Count - 1
                Dim r = CellRect(i)
                If Not r.Contains(e.Location) Then Continue For
                If CheckBoxes AndAlso New Rectangle(r.X + 3, r.Y + 3, 13, 13).Contains(e.Location) Then
                    SetItemCheckState(i, Not Items(i).Checked)
                Else
                    SetItemSelectState(i, If(MultiSelect, Not Items(i).Selected, True))
                End If
                If Viewer IsNot Nothing AndAlso Not LockGdViewerEvents Then Viewer.DisplayPage(i + 1)
                RaiseEvent ItemClicked(i, If(e.Button = MouseButtons.Right, MouseButton.MouseButtonRight, MouseButton.MouseButtonLeft))
                Exit For
            Next
        End Sub
    End Class
End Namespace
