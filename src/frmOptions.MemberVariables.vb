Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Member Variables"

#End Region

End Class
