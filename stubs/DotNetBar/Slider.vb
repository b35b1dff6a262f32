' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar.Controls

    ''' <summary>A slider (0 to 100) with its Text shown as a label on the right.</summary>
    Public Class Slider
        Inherits UserControl
        ''' <summary>
        ''' Range fixed at 0 to 100 with no Minimum or Maximum, unlike DotNetBar's Slider; a Value
        ''' outside it throws, as TrackBar does.
        ''' </summary>
        Private ReadOnly bar As New TrackBar With {.Dock = DockStyle.Fill, .AutoSize = False, .Maximum = 100,
                                                   .TickStyle = TickStyle.None}
        Private ReadOnly lbl As New Label With {.Dock = DockStyle.Right, .AutoSize = True,
                                                .TextAlign = ContentAlignment.MiddleLeft}

        Public Event ValueChanged As EventHandler

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property CallBasePaintBackground As Boolean
        Public Property LabelPosition As eSliderLabelPosition

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Controls.Add(bar)
            Controls.Add(lbl)
            AddHandler bar.ValueChanged, Sub(s, e) RaiseEvent ValueChanged(Me, e)
        End Sub

        Public Property Value As Integer
            Get
                Return bar.Value
            End Get
            Set(ByVal value As Integer)
                bar.Value = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return lbl.Text
            End Get
            Set(ByVal value As String)
                lbl.Text = value
            End Set
        End Property
    End Class

End Namespace
