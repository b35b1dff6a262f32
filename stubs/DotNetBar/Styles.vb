' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar

    ''' <summary>Look of a panel or control background as the designer sets it; the values are only stored.</summary>
    Public Class ElementStyle
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public Property BackColor As Color
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property [Class] As String
        Public Property CornerType As eCornerType
    End Class

    ''' <summary>A colour held by a style.</summary>
    Public Class ColorEx
        Public Property Color As Color
    End Class

    ''' <summary>
    ''' Only SingleLine is defined here, where DotNetBar's eBorderType offers further border kinds.
    ''' </summary>
    Public Enum eBorderType
        SingleLine
    End Enum

    <Flags>
    Public Enum eBorderSide
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
    End Enum

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eColorSchemePart
        PanelBorder
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eOrientation
        Vertical
    End Enum

    Public Enum eTabStripStyle
        Office2010
    End Enum

    Public Enum eTabStripAlignment
        Right
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox
    End Enum

    Public Enum eSliderLabelPosition
        Right
    End Enum

    Public Enum eTooltipColor
        Office2003
        Gray
        Yellow
    End Enum

End Namespace
