' Stand-in for DevComponents DotNetBar: its input controls (Slider, TextBoxX, IntegerInput) as plain WinForms controls.
Imports DevComponents.DotNetBar

Namespace Global.DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
        ''' <summary>
        ''' The Border style is kept but never drawn in this stub, unlike DotNetBar's TextBoxX,
        ''' which paints its border from it.
        ''' </summary>
        Public ReadOnly Property Border As New ElementStyle
    End Class

    ''' <summary>A TrackBar with a caption (Text) in a LabelWidth-wide label on its left.</summary>
    Public Class Slider
        Inherits UserControl
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft, .AutoSize = False}
        Private ReadOnly _bar As New TrackBar With {.Dock = DockStyle.Fill, .AutoSize = False, .TickStyle = TickStyle.None, .Maximum = 100}
        Public Event ValueChanged As EventHandler

        Public Sub New()
            Controls.Add(_bar)
            Controls.Add(_label)
            AddHandler _bar.ValueChanged, Sub(s, e) RaiseEvent ValueChanged(Me, e)
            AddHandler _bar.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        <System.ComponentModel.Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
            End Set
        End Property

        Public Property LabelWidth As Integer
            Get
                Return _label.Width
            End Get
            Set(value As Integer)
                _label.Width = value
            End Set
        End Property

        Public Property Minimum As Integer
            Get
                Return _bar.Minimum
            End Get
            Set(value As Integer)
                _bar.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(value As Integer)
                _bar.Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(value As Integer)
                _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, value))
            End Set
        End Property
    End Class

End Namespace

Namespace Global.DevComponents.Editors

    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut
    End Class

    ''' <summary>A NumericUpDown with Integer Value/MinValue/MaxValue; values outside the range are clamped.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        ''' <summary>
        ''' ShowUpDown is stored but ignored here, so the NumericUpDown base always shows its spin
        ''' buttons, whereas DotNetBar's IntegerInput shows them only when this is True.
        ''' </summary>
        Public Property ShowUpDown As Boolean

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, CDec(value)))
            End Set
        End Property
    End Class

End Namespace
