' Stand-in for DevComponents DotNetBar: the enums, style objects, items and controls TalnoVel/MeltaRa use, as plain WinForms.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Global.DevComponents.DotNetBar

    Public Enum eImagePosition
        Left
        Top
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eDotNetBarStyle
        [Default]
        Office2007
    End Enum

    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelText
        PanelBorder
        ItemText
        BarDockedBorder
    End Enum

    Public Enum eShortcut
        None
        F2
    End Enum

    Public Enum eCollapseDirection
        BottomToTop
        TopToBottom
    End Enum

    Public Enum eBorderType
        None
        SingleLine
        RaisedInner
        RoundedWithBottomLine
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eButtonColor
        [Default]
        BlueWithBackground
        BlueOrb
        LightBlue
        OrangeWithBackground
    End Enum

    Public Enum eBallonStyle
        Balloon
        Office2007Alert
    End Enum

    Public Enum eAlertAnimation
        None
        BottomToTop
    End Enum

    ''' <summary>A colour given as a part of the colour scheme.</summary>
    Public Class ElementColor
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>Look settings the designers set; kept, not drawn (ExpandablePanel uses TitleStyle.Alignment).</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property Alignment As StringAlignment
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
        Public ReadOnly Property BackColor1 As New ElementColor
        Public ReadOnly Property BackColor2 As New ElementColor
        Public ReadOnly Property BorderColor As New ElementColor
        Public ReadOnly Property ForeColor As New ElementColor
    End Class

    Public Class EllipticalShapeDescriptor
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class ButtonX
        Inherits Button
        Private _imagePosition As eImagePosition
        Public Property ColorTable As eButtonColor
        Public Property Shape As EllipticalShapeDescriptor

        Public Property ImagePosition As eImagePosition
            Get
                Return _imagePosition
            End Get
            Set(value As eImagePosition)
                _imagePosition = value
                TextImageRelation = If(value = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            End Set
        End Property
    End Class

    Public Class LabelX
        Inherits Label
    End Class

    ''' <summary>Items of a bar or of a button's drop-down; tells its owner of each one added.</summary>
    Public Class ItemCollection
        Inherits Collection(Of BaseItem)
        Friend Added As Action(Of BaseItem)

        Public Sub AddRange(items As BaseItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component
        Public Property Name As String
        Public ReadOnly Property SubItems As New ItemCollection
    End Class

    Public Class ItemContainer
        Inherits BaseItem
        Public Property LayoutOrientation As eOrientation
    End Class

    ''' <summary>A command item; a RibbonBar shows it as a Button whose clicks raise Click, and its
    ''' ButtonItem sub-items as a drop-down menu.</summary>
    Public Class ButtonItem
        Inherits BaseItem
        Private _text As String = "", _image As Image, _imagePosition As eImagePosition
        Private _visible As Boolean = True, _enabled As Boolean = True
        Private _host As Button, _menu As ContextMenuStrip
        Public Event Click As EventHandler
        Public Property Tooltip As String
        Public Property ButtonStyle As eButtonStyle
        Public Property Checked As Boolean
        ''' <summary>
        ''' OptionGroup and Checked are only stored here: checking one item neither unchecks the
        ''' others in its group nor shows on the hosted Button, unlike DotNetBar, where items
        ''' sharing an OptionGroup are checked one at a time and the checked one is drawn pressed.
        ''' </summary>
        Public Property OptionGroup As String
        Public Property RibbonWordWrap As Boolean = True
        ''' <summary>
        ''' ImageFixedSize, ImagePaddingVertical and RibbonWordWrap never reach the hosted Button,
        ''' so the image is drawn at its own size, whereas DotNetBar applies them when it lays out
        ''' the item.
        ''' </summary>
        Public Property ImageFixedSize As Size
        Public Property ImagePaddingVertical As Integer

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value : Sync()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Sync()
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                Return _imagePosition
            End Get
            Set(value As eImagePosition)
                _imagePosition = value : Sync()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Sync()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Sync()
            End Set
        End Property

        Friend Function CreateButton(tip As ToolTip) As Button
            _host = New Button With {.AutoSize = True, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(1)}
            _host.FlatAppearance.BorderSize = 0
            AddHandler _host.Click, AddressOf HostClick
            Sync()
            tip.SetToolTip(_host, Tooltip)
            Return _host
        End Function

        Private Sub Sync()
            If _host Is Nothing Then Return
            _host.Text = _text
            _host.Image = _image
            _host.TextImageRelation = If(_imagePosition = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            _host.Visible = _visible
            _host.Enabled = _enabled
        End Sub

        Private Sub HostClick(sender As Object, e As EventArgs)
            RaiseEvent Click(Me, EventArgs.Empty)
            If _menu Is Nothing Then _menu = New ContextMenuStrip
            _menu.Items.Clear()
            AddMenuItems(SubItems)
            If _menu.Items.Count > 0 Then _menu.Show(_host, New Point(0, _host.Height))
        End Sub

        Private Sub AddMenuItems(items As ItemCollection)
            For Each it In items
                Dim b = TryCast(it, ButtonItem)
                If b Is Nothing Then
                    AddMenuItems(it.SubItems)
                ElseIf b.Visible Then
                    ' Sub-items of this sub-item are not added as a submenu, so only one level of
                    ' menu appears, unlike DotNetBar, which opens nested ButtonItems as cascading
                    ' popups.
                    Dim mi = New ToolStripMenuItem(b.Text, b.Image, Sub() b.PerformClick()) With {.Enabled = b.Enabled, .ToolTipText = b.Tooltip}
                    _menu.Items.Add(mi)
                End If
            Next
        End Sub

        Friend Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _menu IsNot Nothing Then _menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A titled group of item buttons: one Button per ButtonItem, the title along the bottom.</summary>
    Public Class RibbonBar
        Inherits Panel
        Private ReadOnly _flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        Private ReadOnly _title As New Label With {.Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter}
        Private ReadOnly _tip As New ToolTip
        Public ReadOnly Property Items As New ItemCollection
        Public Property AntiAlias As Boolean
        Public Property AutoOverflowEnabled As Boolean
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property LicenseKey As String
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            Controls.Add(_flow)
            Controls.Add(_title)
            ' Only additions are mirrored: removing, replacing or clearing Items leaves the
            ' Buttons already made in place, unlike DotNetBar's RibbonBar, whose display follows
            ' its Items collection.
            Items.Added = Sub(it)
                              Dim b = TryCast(it, ButtonItem)
                              If b IsNot Nothing Then _flow.Controls.Add(b.CreateButton(_tip))
                          End Sub
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            _title.Text = Text
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A panel with a title strip; a press on the strip (with ExpandOnTitleClick) folds the
    ''' content away or back and raises ExpandedChanged, as does setting Expanded.</summary>
    Public Class ExpandablePanel
        Inherits Panel
        Private Const TitleHeight As Integer = 26
        Private _expanded As Boolean = True, _titleText As String = ""
        Public Event ExpandedChanged(sender As Object, e As ExpandedChangeEventArgs)
        Public ReadOnly Property Style As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public Property CanvasColor As Color
        ''' <summary>
        ''' CollapseDirection and ExpandedBounds are ignored: collapsing only hides the child
        ''' controls and keeps the panel's size, whereas DotNetBar's ExpandablePanel shrinks to its
        ''' title bar in the given direction.
        ''' </summary>
        Public Property CollapseDirection As eCollapseDirection
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property ExpandOnTitleClick As Boolean
        Public Property ExpandedBounds As Rectangle

        Public Sub New()
            Padding = New Padding(0, TitleHeight, 0, 0)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property TitleText As String
            Get
                Return _titleText
            End Get
            Set(value As String)
                _titleText = value : Invalidate()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                If value = _expanded Then Return
                _expanded = value
                For Each c As Control In Controls
                    c.Visible = value
                Next
                Invalidate()
                RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            If Not _expanded Then e.Control.Visible = False
            MyBase.OnControlAdded(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If ExpandOnTitleClick AndAlso e.Button = MouseButtons.Left AndAlso e.Y < TitleHeight Then Expanded = Not _expanded
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r = New Rectangle(0, 0, Width - 1, TitleHeight - 1)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, r)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            Using sf As New StringFormat With {.Alignment = TitleStyle.Alignment, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                e.Graphics.DrawString(If(_expanded, "- ", "+ ") & _titleText, Font, SystemBrushes.ActiveCaptionText, r, sf)
            End Using
        End Sub
    End Class

    ''' <summary>Balloon help for controls, shown with WinForms ToolTips: on hover, or at once by ShowBalloon.</summary>
    Public Class BalloonTip
        Inherits Component
        Private ReadOnly _hover As New ToolTip With {.IsBalloon = True}
        Private ReadOnly _shown As New ToolTip With {.IsBalloon = True}
        Private ReadOnly _captions As New Dictionary(Of Control, String)
        Private ReadOnly _texts As New Dictionary(Of Control, String)
        Public Property Style As eBallonStyle
        ''' <summary>
        ''' AlertAnimationDuration, DefaultBalloonWidth and InitialDelay are stored but never passed
        ''' to the ToolTips, so hover timing and width are the WinForms defaults, whereas
        ''' DotNetBar's BalloonTip applies them.
        ''' </summary>
        Public Property AlertAnimationDuration As Integer
        Public Property DefaultBalloonWidth As Integer
        Public Property InitialDelay As Integer

        Public Sub New()
            AddHandler _hover.Popup, Sub(s, e) _hover.ToolTipTitle = Lookup(_captions, e.AssociatedControl)
        End Sub

        Private Shared Function Lookup(d As Dictionary(Of Control, String), c As Control) As String
            Dim v As String = Nothing
            If c IsNot Nothing Then d.TryGetValue(c, v)
            Return If(v, "")
        End Function

        Public Sub SetBalloonCaption(c As Control, caption As String)
            _captions(c) = caption
        End Sub

        Public Sub SetBalloonText(c As Control, text As String)
            _texts(c) = text
            _hover.SetToolTip(c, text)
        End Sub

        ''' <summary>Shows the control's balloon for five seconds; for a hidden control, at its place in its parent.</summary>
        Public Sub ShowBalloon(c As Control)
            _shown.ToolTipTitle = Lookup(_captions, c)
            Dim text = Lookup(_texts, c)
            If c.Visible Then
                _shown.Show(text, c, 0, c.Height, 5000)
            ElseIf c.Parent IsNot Nothing Then
                _shown.Show(text, c.Parent, c.Left, c.Top, 5000)
            End If
        End Sub

        Public Sub Remove(c As Control)
            _captions.Remove(c)
            _texts.Remove(c)
            _hover.SetToolTip(c, Nothing)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _hover.Dispose() : _shown.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
