Imports cwOPTDEF

''' <summary>One test a job of the dialog, each through frmOptions as the example opens it.</summary>
Public Class JobTests

    <Fact>
    Public Sub J1_OpensForTheInstalledEdition()
        Using s As New JobSandbox(Sub(o)
                                      o.AppType = clsOptions.eAppType.IDF
                                      o.DisplayUnits = 2 ' more than the two units the page offers
                                      o.MoveComponents = True
                                  End Sub)
            Dim f = s.Open()
            Assert.False(f.btnModels.Visible)
            Assert.True(f.btnGeneral.Visible)
            Assert.Equal("General", f.btnGeneral.Text)
            Assert.Equal(2, f.cboUnits.Items.Count)
            Assert.True(f.chkMoveHoles.Checked) ' the general settings after the units still load
        End Using
    End Sub

    <Fact>
    Public Sub J4_OkSavesEveryPageAndReopenShowsIt()
        Using s As New JobSandbox()
            Dim f = s.Open()
            f.chkFixComponents.Checked = Not f.chkFixComponents.Checked
            Dim fixComponents = f.chkFixComponents.Checked
            f.btnOK.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.Empty(Dialogs.Seen)
            Assert.Equal(fixComponents, s.Saved().FixComponents)
            Assert.Equal(fixComponents, s.Open().chkFixComponents.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub J4_OkWithAnEmptyWarningBoxSavesNothingAndStaysOpen()
        Using s As New JobSandbox()
            Dim f = s.Open()
            f.chkFixComponents.Checked = True
            f.txtComponentWarning.Text = ""
            f.btnOK.PerformClick()
            Assert.False(f.IsDisposed)
            Assert.False(s.Saved().FixComponents)
            Assert.True(f.chkFixComponents.Checked) ' the edits stay on screen
        End Using
    End Sub

End Class
