Imports cwOPTDEF
Imports cwLanguage.clsLanguage
Imports swCADFunc
Imports DevComponents.DotNetBar

''' <summary>Job tests J2, J3 and J5 to J11, each through frmOptions as the example opens it.</summary>
Public Class ButtonJobTests

    ''' <summary>Drops down <paramref name="menu"/> and chooses <paramref name="item"/> in it.</summary>
    Private Shared Sub Choose(ByVal menu As ButtonX, ByVal item As BaseItem)
        ' The click is relied on to drop the menu down. Its entries are built only from visible
        ' sub items, so choosing a hidden item finds no entry and First throws. Two entries with
        ' the same caption always give the first.
        menu.PerformClick()
        menu.ContextMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = item.Text).PerformClick()
    End Sub

    <Fact>
    Public Sub J2_DatabaseTabOnlyShowsTheDatabasePageAlone()
        Using s As New JobSandbox()
            Dim f = s.Open(True)
            ' Opening with True starts on page 9, the database page that btnDatabase selects in
            ' J3.
            Assert.Equal(9, f.TabControl.SelectedTabIndex)
            Assert.True(f.pnlSQLInstructions.Visible)
            ' Every other left bar item is hidden, so only the database page can be reached.
            Assert.Equal({"btnDatabase"}, f.ItemPanel1.Items.Where(Function(i) i.Visible).Select(Function(i) i.Name))
            Assert.False(f.btnResetAll.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub J3_LeftBarButtonsSwitchPagesAndSetTheHelpTopic()
        Using s As New JobSandbox()
            Dim f = s.Open()
            ' HelpID is a non-public instance field, so it is read through reflection after each
            ' click.
            Dim helpID = GetType(cwOptions.frmOptions).GetField("HelpID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            CType(f.ItemPanel1.Controls("btnDatabase"), Button).PerformClick()
            ' The database button sets both the page, 9, and the help topic, 345, which the
            ' thermal click below then keeps.
            Assert.Equal({9, 345}, {f.TabControl.SelectedTabIndex, CInt(helpID.GetValue(f))})
            CType(f.ItemPanel1.Controls("btnThermal"), Button).PerformClick() ' sets no topic of its own
            Assert.Equal({16, 345}, {f.TabControl.SelectedTabIndex, CInt(helpID.GetValue(f))})
            ' F1 and the caption help button (Help.ShowHelp does nothing under Mono): no failure, no message
            Dim raise = Sub(name As String, e As EventArgs) GetType(Form).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {e})
            ' OnHelpRequested and OnHelpButtonClicked are Protected on Form, so they are invoked
            ' through reflection.
            raise("OnHelpRequested", New HelpEventArgs(Point.Empty))
            raise("OnHelpButtonClicked", New ComponentModel.CancelEventArgs())
            ' An empty Dialogs.Seen means neither help path showed a message.
            Assert.Empty(Dialogs.Seen)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub J5_CancelOrClosingDropsTheEditsAndReloadsTheFiles(ByVal viaCancel As Boolean)
        Using s As New JobSandbox()
            Dim f = s.Open()
            f.chkFixComponents.Checked = True
            ' Assert 701 shows that saving first copies the pages into clsOptions.Instance. This
            ' is what lets the later asserts prove that the edit is dropped and not merely left on
            ' the page.
            Choose(f.btnSettings, f.btnSaveSettings) ' takes the pages into the options; its file dialog is cancelled
            Assert.True(clsOptions.Instance.FixComponents)
            If viaCancel Then f.btnCancel.PerformClick() Else f.Close()
            Assert.True(f.IsDisposed)
            ' After closing, the live options, the saved file and a freshly opened dialog must all
            ' hold False again.
            Assert.False(clsOptions.Instance.FixComponents)
            Assert.False(s.Saved().FixComponents)
            Assert.False(s.Open().chkFixComponents.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub J6_ResetAllReturnsTheDefaultsOnYesOnly()
        ' The sandbox starts from saved options with FixComponents True, so a reset is visible as
        ' the checkbox turning False.
        Using s As New JobSandbox(Sub(o) o.FixComponents = True)
            Dim f = s.Open()
            ' The answers are queued in order. The first reset gets No and changes nothing, and
            ' the second gets Yes and resets.
            Dialogs.Answer(DialogResult.No, DialogResult.Yes)
            Choose(f.btnResetAll, f.btnReset)
            Assert.True(f.chkFixComponents.Checked)
            Choose(f.btnResetAll, f.btnReset)
            Assert.False(f.chkFixComponents.Checked)
            ' The reset also points the AdminFileName registry value back at the default admin
            ' file.
            Assert.EndsWith("ecadoptAdmin.xml", clsSWFunc.Instance.GetRegistryKey("AdminFileName")) ' back to the default admin file
            Assert.True(s.Saved().FixComponents) ' nothing saved before OK
        End Using
    End Sub

    <Fact>
    Public Sub J7_ResetFolderSchemesLeavesTheDefaultSchemeAlone()
        Using s As New JobSandbox()
            ' A second scheme and a local database folder are set before opening, so the reset has
            ' something to remove.
            clsLocalOptions.Instance.AddScheme().Name = "Site"
            clsLocalOptions.Instance.DatabasePath = s.Dir
            Dim f = s.Open()
            Assert.Equal(s.Dir, f.txtDatabasePath.Tag)
            Dialogs.Answer(DialogResult.Yes)
            Choose(f.btnResetAll, f.btnResetFolders)
            ' Only the Default scheme survives the reset. The database path then ends in
            ' \Database\, not the sandbox folder.
            Assert.Equal({"Default"}, f.cboFolderScheme.Items.Cast(Of String)())
            Assert.EndsWith("\Database\", CStr(f.txtDatabasePath.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub J8_ResetFeaturesRestoresTheirNamesAndColours()
        Using s As New JobSandbox(Sub(o)
                                      ' Feature 2 is renamed from Board to PCB and its green is
                                      ' set to 0. The reset must bring back Board and a green of
                                      ' 128.
                                      o.Features(2).CADFeatureName = "PCB"
                                      o.Features(2).PreviewColour.Gval = 0
                                  End Sub)
            Dim f = s.Open()
            Assert.Equal("PCB", f.lvColours.Items(2).SubItems(1).Text)
            Dialogs.Answer(DialogResult.Yes)
            Choose(f.btnResetAll, f.btnResetFeatures)
            Assert.Equal("Board", f.lvColours.Items(2).SubItems(1).Text)
            Assert.Equal(128, f.lvColours.Items(2).SubItems(2).BackColor.G)
        End Using
    End Sub

    <Fact>
    Public Sub J9_ResetThermalPropertiesRefillsTheDefaults()
        Using s As New JobSandbox(Sub(o)
                                      ' Board properties are switched on with one custom row,
                                      ' Mass|2|kg. The reset unchecks them and refills the list,
                                      ' which then starts with a Conductivity row.
                                      o.ThermalSetBoardProperties = True
                                      o.ThermalBoardProperties = "Mass|2|kg"
                                  End Sub)
            Dim f = s.Open()
            Assert.Equal("Mass|2|kg", f.CtlCustomProperties1.GetDelimitedStringFromContents("|", ";"))
            Dialogs.Answer(DialogResult.Yes)
            Choose(f.btnResetAll, f.btnResetThermalProperties)
            Assert.False(f.chkBoardProperties.Checked)
            Assert.StartsWith("Conductivity|0.3|", f.CtlCustomProperties1.GetDelimitedStringFromContents("|", ";"))
        End Using
    End Sub

    <Fact>
    Public Sub J10_SaveSettingsWritesThePagesAndLocalOptionsToTheChosenFile()
        Using s As New JobSandbox()
            Dim f = s.Open()
            Dim file = Path.Combine(s.Dir, "settings.xml")
            f.chkFixComponents.Checked = True
            ' The file dialog is answered with a path inside the sandbox folder.
            Dialogs.Expect(Dialogs.ChooseFile(file))
            Choose(f.btnSettings, f.btnSaveSettings)
            Dim doc As New Xml.XmlDocument
            doc.Load(file)
            Assert.Equal("True", doc.SelectSingleNode("/Options/FixComponents").InnerText)
            ' The saved file nests the local options, so DatabasePath is looked for anywhere below
            ' LocalOptions.
            Assert.Equal(CStr(f.txtDatabasePath.Tag), doc.SelectSingleNode("/Options/LocalOptions//DatabasePath").InnerText)
            Assert.False(s.Saved().FixComponents) ' the admin file waits for OK
        End Using
    End Sub

    ''' <param name="find">Changed in the settings file (to <paramref name="replace"/>) before it is loaded.</param>
    <Theory>
    <InlineData("", "", False, True)>
    <InlineData("<DatabasePath>", "<DatabasePath>x", True, True)>
    <InlineData("<ComponentType>ct", "<ComponentType>gt", False, True)>
    <InlineData("<ReverseMouseWheelZoom>False", "<ReverseMouseWheelZoom>maybe", False, True)>
    <InlineData("<FixComponents>True", "<FixComponents>maybe", False, False)>
    Public Sub J11_LoadSettings(ByVal find As String, ByVal replace As String, ByVal otherFolders As Boolean, ByVal loads As Boolean)
        ' Saved options have AddOnExport True, while the file written below uses a new clsOptions.
        ' A successful load is therefore shown by AddOnExport turning False.
        Using s As New JobSandbox(Sub(o) o.AddOnExport = True)
            Dim f = s.Open()
            ' the file lies in the temp folder, where an older file's conversion makes its copy
            Dim file = Path.Combine(Path.GetTempPath(), Path.GetFileName(s.Dir) & ".xml"), folder = f.txtDatabasePath.Tag
            Dim o As New clsOptions With {.FixComponents = True}
            ' The file gets this machine's folders, so only the DatabasePath row makes them differ
            ' and brings up the folder question.
            clsLocalOptions.Instance.CopyLocalToHybridOptions(o)
            o.SaveHybridObject(o, file)
            ' Each row edits the saved text. For example, FixComponents set to maybe makes the
            ' load fail, while a bad ComponentType or zoom value still loads.
            If find <> "" Then IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace(find, replace))
            Dim content = IO.File.ReadAllText(file)
            Dialogs.Expect(Dialogs.ChooseFile(file))
            ' Keeping the local folders is why the database path stays unchanged at 805.
            If otherFolders Then Dialogs.Expect(Sub(d) Dialogs.Click(d, Function(b) b.Name = "btnKeepLocal"))
            Choose(f.btnSettings, f.btnLoadSettings)
            Assert.Equal(loads, f.chkFixComponents.Checked)
            Assert.Equal(folder, f.txtDatabasePath.Tag)
            ' A failed load ends with message 2102 as the last dialog seen. Any successful row
            ' ends with some other text.
            Assert.Equal(loads, Dialogs.Seen.Last() <> langStr(2102))
            Assert.Equal(Not loads, clsOptions.Instance.AddOnExport) ' a failed load leaves the options as they were
            ' Cancelling reloads the saved options, so FixComponents falls back to the saved value
            ' whatever the load did.
            f.btnCancel.PerformClick() ' goes back to the options file the dialog was opened on
            Assert.Equal(s.Saved().FixComponents, clsOptions.Instance.FixComponents)
            ' Loading, and the cancel after it, must leave the chosen file byte for byte as
            ' written.
            Assert.Equal(content, IO.File.ReadAllText(file)) ' the chosen file is never changed
            IO.File.Delete(file)
        End Using
    End Sub

End Class
