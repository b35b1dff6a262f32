Public Class SmokeTests
    <Fact>
    Public Sub FormOpens()
        Using f As New DevComponents.DotNetBar.Office2007Form()
            Assert.NotNull(f)
        End Using
    End Sub
End Class
