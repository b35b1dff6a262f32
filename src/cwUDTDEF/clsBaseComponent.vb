Namespace Global.cwUDTDEF

    ''' <summary>
    ''' The base of the add-in's board components; the options use its component kinds to tell what a
    ''' colour feature applies to.
    ''' </summary>
    Public Class clsBaseComponent

        ''' <summary>
        ''' The kinds of component a colour feature applies to. The options files write each value with a
        ''' "ct" prefix (for example "ctLayer").
        ''' </summary>
        Public Enum ComponentType
            Preview
            Board
            Panel
            Layer
            Component
            Mechanical
            PlatedHole
            Hole
            Trace
            Pad
            FilledArea
            Via
            Annotation
            Pin
            OtherArea
            RoutingKeepin
            ComponentKeepin
            RoutingKeepout
            ComponentKeepout
            ViaKeepout
            TraceKeepout
            TestpointKeepout
            SilkscreenKeepout
            HoleKeepout
            PlacementGroup
            SoldermaskKeepout
        End Enum

    End Class

End Namespace
