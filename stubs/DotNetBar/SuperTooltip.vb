' Stand-in for the DevComponents.DotNetBar control suite (not served by any registry here): plain Windows Forms.
Namespace Global.DevComponents.DotNetBar

    ''' <summary>Shows each item's or control's tooltip info (header, then body) as a plain ToolTip.</summary>
    Public Class SuperTooltip
        Inherits Component
        Private ReadOnly tip As New ToolTip

        ''' <summary>Stored only; no licence is checked.</summary>
        Public Property LicenseKey As String
        Public Property PositionBelowControl As Boolean

        ''' <summary>Sets the tooltip of a Control or of an item (shown on the item's button).</summary>
        Public Sub SetSuperTooltip(ByVal target As Object, ByVal info As SuperTooltipInfo)
            Dim c = If(TryCast(target, Control), TryCast(target, BaseItem)?.View)
            tip.SetToolTip(c, info.HeaderText & vbCrLf & info.BodyText)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The texts and images of one tooltip.</summary>
    Public Class SuperTooltipInfo
        Public Property HeaderText As String
        Public Property FooterText As String
        Public Property BodyText As String
        Public Property BodyImage As Image
        Public Property FooterImage As Image
        Public Property Color As eTooltipColor

        Public Sub New()
        End Sub

        Public Sub New(ByVal headerText As String, ByVal footerText As String, ByVal bodyText As String,
                       ByVal bodyImage As Image, ByVal footerImage As Image, ByVal color As eTooltipColor)
            Me.HeaderText = headerText
            Me.FooterText = footerText
            Me.BodyText = bodyText
            Me.BodyImage = bodyImage
            Me.FooterImage = footerImage
            Me.Color = color
        End Sub
    End Class

End Namespace
