' Stand-in for DevComponents.DotNetBar (third-party control suite, not served by any registry here).
Namespace Global.DevComponents.DotNetBar
    Public Class Office2007Form
        Inherits Form
    End Class
End Namespace
