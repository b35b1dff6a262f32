Imports cwOPTDEF
Imports swCADFunc
Imports cwLanguage.clsLanguage

''' <summary>The jobs J12-J21 of the dialog, each through frmOptions as the example opens it.</summary>
Public Class PageJobTests

    ''' <summary>Raises a control's protected On* event method, as the user's action would.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        ' The method name must match one of Control's protected On* methods exactly. When no event
        ' arguments are given, EventArgs.Empty is passed.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Clicks a left-bar button.</summary>
    Private Shared Sub Page(ByVal f As cwOptions.frmOptions, ByVal name As String)
        ' The button is found by name among ItemPanel1's direct children only.
        CType(f.ItemPanel1.Controls(name), Button).PerformClick()
    End Sub

    ''' <summary>An answer for a common dialog (colour, folder): sets its choice, then presses OK.</summary>
    Private Shared Function Choose(Of T)(ByVal choice As Action(Of T)) As Action(Of Form)
        Return Sub(d)
                   ' The dialog form's private "owner" field holds the component that opened it.
                   ' Casting that to T lets the answer set the choice before OK is pressed by its
                   ' text.
                   choice(CType(d.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), T))
                   Dialogs.Click(d, Function(b) b.Text = "OK")
               End Sub
    End Function

    <Fact>
    Public Sub J12_FolderSchemesAddSelectDeleteAndLibraryFolders()
        Using s As New JobSandbox()
            ' The folder name is longer than its box, so the test checks the Tag and the tooltip,
            ' which hold the full path.
            Dim f = s.Open(), folder = Path.Combine(s.Dir, "a library folder whose name is far too long to fit in its box")
            Directory.CreateDirectory(folder)
            Page(f, "btnModels")
            ' The two answers are used in order: the first types the new scheme's name into its
            ' prompt, and the second is the folder browser that btnOpenDatabase opens.
            Dialogs.Expect(Sub(d)
                               Dialogs.AllControls(d).OfType(Of TextBox)().First().Text = "Mine"
                               Dialogs.Click(d, Function(b) b.DialogResult = DialogResult.OK)
                           End Sub, Choose(Of FolderBrowserDialog)(Sub(d) d.SelectedPath = folder))
            f.btnAdd.PerformClick()
            ' The new scheme is selected, and Delete is enabled for it.
            Assert.Equal({"Mine", "True"}, {f.cboFolderScheme.Text, f.btnDelete.Enabled.ToString()})
            f.btnOpenDatabase.PerformClick()
            ' The chosen folder gains a trailing backslash in both the Tag and the tooltip.
            Assert.Equal({folder & "\", folder & "\"}, {f.txtDatabasePath.Tag, f.ToolTip1.GetToolTip(f.txtDatabasePath)})
            f.txtBoardPath.Text = folder
            ' Losing focus commits the typed board path to the selected scheme.
            Raise(f.txtBoardPath, "OnLostFocus")
            ' Index 0 is the default scheme: Delete turns off and that scheme's own board path
            ' shows. Going back to index 1 shows "Mine"'s path again.
            f.cboFolderScheme.SelectedIndex = 0
            Assert.False(f.btnDelete.Enabled)
            Assert.NotEqual(folder & "\", f.txtBoardPath.Tag)
            f.cboFolderScheme.SelectedIndex = 1
            Assert.Equal(folder & "\", f.txtBoardPath.Tag)
            ' Yes confirms the deletion, after which only the langStr(1006) entry is left in the
            ' list.
            Dialogs.Answer(DialogResult.Yes)
            f.btnDelete.PerformClick()
            Assert.Equal({langStr(1006)}, f.cboFolderScheme.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub J13_TypedAdminFileMakesItsAdministratorAndLoadsIt()
        Using s As New JobSandbox(Sub(o) o.FixComponents = True)
            ' a user who is not the administrator, with no admin options file named yet
            clsSWFunc.Instance.SetRegistryKey("AdminFileName", "")
            ' A non-administrator with no admin file named sees the setting disabled and
            ' unchecked.
            clsOptions.Instance.SetAsAdminUser(False)
            clsOptions.Instance.FixComponents = False
            Dim f = s.Open()
            Assert.False(f.chkFixComponents.Enabled Or f.chkFixComponents.Checked)
            f.txtAdminlocation.Text = s.AdminFile
            ' Losing focus on a typed existing admin file makes the user its administrator. The
            ' file's FixComponents value is loaded, and the registry names the file.
            Raise(f.txtAdminlocation, "OnLostFocus")
            Assert.True(f.chkFixComponents.Enabled And f.chkFixComponents.Checked)
            Assert.Equal(s.AdminFile, clsSWFunc.Instance.GetRegistryKey("AdminFileName"))
            ' a file that does not exist: Yes takes the per-user default admin file
            Dialogs.Expect(Sub(d) Dialogs.Click(d, Function(b) b.Text = "Yes"))
            ' For a path that does not exist, the Yes answer switches to a per-user file ending in
            ' ecadoptAdmin.xml, and the box shows that same path.
            f.txtAdminlocation.Text = s.AdminFile & ".missing"
            Raise(f.txtAdminlocation, "OnLostFocus")
            Assert.EndsWith("ecadoptAdmin.xml", clsSWFunc.Instance.GetRegistryKey("AdminFileName"))
            Assert.Equal(f.txtAdminlocation.Text, clsSWFunc.Instance.GetRegistryKey("AdminFileName"))
        End Using
    End Sub

    <Fact>
    Public Sub J14_FeatureColoursTransparencyAndNameAreSaved()
        ' The extra feature is never listed: the list still ends with "Soldermask Keep-Out Area".
        ' Each item's Tag is its index into Features.
        Using s As New JobSandbox(Sub(o) o.Features.Add(New clsFeature With {.Name = "not listed"}))
            Dim f = s.Open()
            Page(f, "btnFeatures")
            Dim last = f.lvColours.Items(f.lvColours.Items.Count - 1)
            Assert.Equal("Soldermask Keep-Out Area", clsOptions.Instance.Features(CInt(last.Tag)).Name)
            Dim item = f.lvColours.Items.Cast(Of ListViewItem)().First(Function(i) clsOptions.Instance.Features(CInt(i.Tag)).Name = "Trace")
            Dim id = CInt(item.Tag)
            item.Selected = True
            Assert.Equal("Trace", f.txtFeatureName.Text)
            ' The two colour answers are used in order: model colour first, then preview colour.
            Dialogs.Expect(Choose(Of ColorDialog)(Sub(d) d.Color = Color.FromArgb(1, 2, 3)), Choose(Of ColorDialog)(Sub(d) d.Color = Color.FromArgb(4, 5, 6)))
            Raise(f.pbModelColour, "OnClick")
            Raise(f.pbPreviewColour, "OnClick")
            Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), f.pbModelColour.BackColor.ToArgb())
            f.tbMTransparency.Value = 40
            f.tbPTransparency.Value = 60
            f.txtFeatureName.Text = "Route"
            f.btnOK.PerformClick()
            ' The index taken from the Tag still finds the same feature in the saved file.
            Dim ft = s.Saved().Features(id), m = ft.ComponentColour, p = ft.PreviewColour
            ' The edited name is saved as CADFeatureName, and each track bar value is saved as
            ' that colour's Tval.
            Assert.Equal("Route 1 2 3 40 4 5 6 60", String.Join(" ", ft.CADFeatureName, m.Rval, m.Gval, m.Bval, m.Tval, p.Rval, p.Gval, p.Bval, p.Tval))
        End Using
    End Sub

    <Fact>
    Public Sub J15_TemplatesFiltersPropertiesToggleAndBrowse()
        Using s As New JobSandbox()
            Dim f = s.Open(), part = Path.Combine(s.Dir, "p.prtdot"), filter = Path.Combine(s.Dir, "f.cwf")
            File.WriteAllText(part, "")
            File.WriteAllText(filter, "")
            f.TabControl.SelectedTabIndex = 4 ' the CAD import page
            f.chkUseTemplates.Checked = True
            f.chkApplyFilters.Checked = True
            f.chkSaveProperties.Checked = True
            Assert.True(f.txtPartTemplate.Enabled And f.txtFiltersFileLocation.Enabled And f.txtPropPartNumber.Enabled)
            ' The two file answers are used in order. The filters browse is pressed after
            ' switching to the General page.
            Dialogs.Expect(Dialogs.ChooseFile(part), Dialogs.ChooseFile(filter))
            f.btnPartTempBrowse.PerformClick()
            Page(f, "btnGeneral")
            f.btnBrowseFiltersFile.PerformClick()
            f.btnOK.PerformClick()
            ' A second form reads what OK saved, so the paths are checked as a reopened dialog
            ' shows them.
            Dim g = s.Open()
            Assert.Equal({part, filter}, {g.txtPartTemplate.Text, g.txtFiltersFileLocation.Text})
            g.chkUseTemplates.Checked = False
            g.chkApplyFilters.Checked = False
            g.chkSaveProperties.Checked = False
            Assert.False(g.txtPartTemplate.Enabled Or g.txtFiltersFileLocation.Enabled Or g.txtPropPartNumber.Enabled)
            ' Turning templates off also clears the template path.
            Assert.Equal("", g.txtPartTemplate.Text)
        End Using
    End Sub

    <Fact>
    Public Sub J16_FinishedWizardReloadsAdminFileAndFolders()
        Using s As New JobSandbox()
            Dim other = Path.Combine(s.Dir, "other.xml"), root = Path.Combine(s.Dir, "lib")
            ' This admin file has FixComponents set, so the test can see that the wizard loaded
            ' it.
            Call New clsOptions With {.FixComponents = True}.Save(other)
            Dim f = s.Open()
            ' The wizard's boxes are found by name anywhere in its control tree before Finish is
            ' pressed.
            Dialogs.Expect(Sub(w)
                               Dialogs.AllControls(w).First(Function(c) c.Name = "txtAdminFile").Text = other
                               Dialogs.AllControls(w).First(Function(c) c.Name = "txtLibraryRoot").Text = root
                               Dialogs.Click(w, Function(b) b.Name = "btnFinish")
                           End Sub)
            f.btnShowWizard.PerformClick()
            Assert.Equal(other, f.txtAdminlocation.Text)
            Assert.True(f.chkFixComponents.Checked)
            ' The database folder is the library root plus "Database\", and the wizard creates it.
            Assert.Equal(root & "\Database\", f.txtDatabasePath.Tag)
            Assert.True(Directory.Exists(Path.Combine(root, "Database")))
        End Using
    End Sub

    <Fact>
    Public Sub J17_EdmdOptionsFollowUseEdmdAndSharedFolderIsSaved()
        Using s As New JobSandbox()
            Dim f = s.Open(), typed = Path.Combine(s.Dir, "shared")
            Page(f, "btnProStep")
            f.chkUseEDMD.Checked = False
            ' With EDMD off, the version and email options are disabled.
            Assert.False(f.cboProStepVersion.Enabled Or f.chkEmailBased.Enabled)
            f.chkUseEDMD.Checked = True
            f.chkEmailBased.Checked = True
            ' Email-based communication enables only the receiver box, and turning it off enables
            ' the shared folder and its browse button instead.
            Assert.Equal({True, False, False}, {f.txtReceiverEmail.Enabled, f.txtSharedfolder.Enabled, f.btnBrowse.Enabled})
            f.chkEmailBased.Checked = False
            Assert.Equal({False, True, True}, {f.txtReceiverEmail.Enabled, f.txtSharedfolder.Enabled, f.btnBrowse.Enabled})
            Dialogs.Expect(Choose(Of FolderBrowserDialog)(Sub(d) d.SelectedPath = s.Dir))
            f.btnBrowse.PerformClick()
            ' A browsed folder gains a trailing backslash.
            Assert.Equal(s.Dir & "\", f.txtSharedfolder.Text)
            f.txtSharedfolder.Text = typed
            f.cboProStepVersion.SelectedIndex = 0
            f.rbAddtoFile.Checked = True
            f.btnOK.PerformClick()
            Dim o = s.Saved()
            ' The typed folder is saved as typed, with no backslash added, and is created on OK.
            ' The email box is unchecked, so EDMDCommunication is 0, and "add to file" gives
            ' EDMDChangeFiles 1.
            Assert.Equal(Tuple.Create(True, 0, typed, 0, 1), Tuple.Create(o.UseEDMD, o.EDMDCommunication, o.EDMDSharedFolder, o.EDMDExportVersion, o.EDMDChangeFiles))
            Assert.True(Directory.Exists(typed))
        End Using
    End Sub

    <Fact>
    Public Sub J18_SqlServerFieldsTestAndCreateOnOkFailWithoutServer()
        Using s As New JobSandbox()
            ' True opens the dialog with only the database tab.
            Dim f = s.Open(True)
            f.rdUseSQLServer.Checked = True
            f.chkSQLWinAuth.Checked = True
            ' Choosing SQL Server disables the local database path, and Windows authentication
            ' disables the user name.
            Assert.Equal({False, True, False}, {f.txtDatabasePath.Enabled, f.txtSQLServerName.Enabled, f.txtSQLUserName.Enabled})
            f.chkSQLWinAuth.Checked = False
            Assert.True(f.txtSQLUserName.Enabled And f.btnSQLTest.Enabled)
            f.txtSQLServerName.Text = "localhost"
            f.txtSQLUserName.Text = "sa"
            ' One OK answers the failed connection test and the other answers the failure when OK
            ' tries to create the database. Each message is matched by its start, taken from
            ' langStr with an empty insert.
            Dialogs.Answer(DialogResult.OK, DialogResult.OK)
            f.btnSQLTest.PerformClick()
            f.btnOK.PerformClick()
            Assert.StartsWith(langStr(5022, ""), Dialogs.Seen(0))
            Assert.StartsWith(langStr(5023, ""), Dialogs.Seen(1))
            Dim o = s.Saved()
            ' The settings are saved even though no server answered.
            Assert.Equal(Tuple.Create(True, False, "localhost", "sa"), Tuple.Create(o.UseSQLServer, o.UseWindowsAuthentication, o.SQLServerName, o.SQLUser))
        End Using
    End Sub

    <Fact>
    Public Sub J19_VaultNameFollowsUseEnterpriseAndMissingVaultWarns()
        ' A random name ensures that no vault with this name exists.
        Dim missing = "vault-" & Guid.NewGuid().ToString("N")
        Using s As New JobSandbox(Sub(o)
                                      o.UseEnterprisePDM = True
                                      o.ENTVaultViewName = missing
                                      o.PDMLocalFolder = Path.GetTempPath()
                                  End Sub)
            Dim f = s.Open()
            Assert.True(f.txtEnterpriseVault.Enabled)
            Dialogs.Answer(DialogResult.OK)
            ' Visiting the PDM page with the enterprise option on and a missing vault gives
            ' exactly one warning, and it names the vault.
            Page(f, "btnPDM")
            Assert.Contains(missing, Dialogs.Seen.Single())
            ' s.Dir sits directly under PDMLocalFolder, the temp path, so its name refers to a
            ' folder that exists.
            f.txtEnterpriseVault.Text = Path.GetFileName(s.Dir)
            Page(f, "btnPDM")
            f.chkUseEnterprise.Checked = False
            Assert.False(f.txtEnterpriseVault.Enabled)
            Page(f, "btnPDM")
            ' Neither the existing vault nor the disabled option adds a warning.
            Assert.Single(Dialogs.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub J20_WarningBoxesAcceptDigitsOnly()
        Using s As New JobSandbox()
            Dim f = s.Open()
            For Each box In {f.txtComponentWarning, f.txtHoleWarning, f.txtOutlineWarning, f.txtTraceWarning, f.txtPadWarning, f.txtAreaWarning, f.txtNoteWarning}
                ' New event arguments are made for each box because the handler sets Handled on
                ' them.
                Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("7"c)
                Raise(box, "OnKeyPress", letter)
                Raise(box, "OnKeyPress", digit)
                ' The box name is the assertion's message, so a failure shows which box let the
                ' letter through.
                Assert.True(letter.Handled And Not digit.Handled, box.Name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub J21_MessageBoxButtonsAreLocalised()
        Using s As New JobSandbox()
            Dim f = s.Open(), captions As String() = Nothing
            Dialogs.Expect(Sub(d)
                               ' The captions are recorded before Cancel closes the message box.
                               captions = Dialogs.AllControls(d).OfType(Of Button)().Select(Function(b) b.Text).ToArray()
                               Dialogs.Click(d, Function(b) b.DialogResult = DialogResult.Cancel)
                           End Sub)
            ' The split button's menu is opened, and the item is found by the text of
            ' btnResetThermalProperties.
            f.btnResetAll.Expanded = True
            f.btnResetAll.ContextMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = f.btnResetThermalProperties.Text).PerformClick()
            ' The captions come from langStr in the order 732, 734, 719.
            Assert.Equal({langStr(732), langStr(734), langStr(719)}, captions)
        End Using
    End Sub

End Class
