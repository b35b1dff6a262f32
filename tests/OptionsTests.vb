Imports cwOPTDEF
Imports cwUDTDEF

''' <summary>The options model: its files, the settings file, the admin rule, resets and folder schemes.</summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "OptionsTests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The value is kept here so Dispose can restore it.
    ''' </summary>
    Private ReadOnly oldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    ' ApplicationData (where the per-user options file lives) points at a temp folder during each test.
    Public Sub New()
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir)
        ' clsLocalOptions.Instance is shared by every test, so it is reset before each test
        ' starts.
        clsLocalOptions.Instance.ResetOptions()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The second reset keeps local options edited by this test out of the next one.
        clsLocalOptions.Instance.ResetOptions()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig)
        Directory.Delete(dir, True)
    End Sub

    Private Function F(name As String) As String
        Return Path.Combine(dir, name)
    End Function

    <Fact>
    Public Sub OptionsFileRoundTrips()
        ' An empty PADSMountingHolePrefix is included to check that "" comes back as "".
        Dim o As New clsOptions With {.LinearPrecision = 8, .UCSName = "ucs", .UseSQLServer = True, .AppType = clsOptions.eAppType.IDF, .PADSMountingHolePrefix = ""}
        o.Features(3).ComponentColour.Tval = 40
        o.Features(0).CADFeatureName = "X"
        o.Save(F("a.xml"))
        Dim p As New clsOptions
        Assert.True(p.Load(F("a.xml")))
        Assert.Equal(Tuple.Create(8, "ucs", True, clsOptions.eAppType.IDF, ""), Tuple.Create(p.LinearPrecision, p.UCSName, p.UseSQLServer, p.AppType, p.PADSMountingHolePrefix))
        ' ComponentType was never set, yet Features(3) comes back as Layer: the default built into
        ' the feature list survives the round trip.
        Assert.Equal(Tuple.Create(CByte(40), "X", clsBaseComponent.ComponentType.Layer), Tuple.Create(p.Features(3).ComponentColour.Tval, p.Features(0).CADFeatureName, p.Features(3).ComponentType))
    End Sub

    <Fact>
    Public Sub LoadWithoutFileRereadsTheFileLastSaved()
        Dim o As New clsOptions With {.UCSName = "saved"}
        o.Save(F("a.xml"))
        o.UCSName = "edited"
        ' Load with no argument reads the path most recently given to Save, so the unsaved edit is
        ' lost.
        Assert.True(o.Load())
        Assert.Equal("saved", o.UCSName)
    End Sub

    <Fact>
    Public Sub LoadWithoutAnyFileGoesBackToTheCopy()
        Dim o As New clsOptions With {.UCSName = "kept"}
        ' Copy takes a snapshot. When no file has been saved, Load returns False and restores that
        ' snapshot.
        o.Copy()
        o.UCSName = "edited"
        Assert.False(o.Load())
        Assert.Equal("kept", o.UCSName)
    End Sub

    <Fact>
    Public Sub UnreadableFileIsNotLoaded()
        File.WriteAllText(F("bad.xml"), "not xml")
        Dim o As New clsOptions With {.UCSName = "mine"}
        Assert.False(o.Load(F("bad.xml")))
        ' Both loaders return False on a file that is not XML and leave the object's values alone.
        Assert.False(o.LoadHybridObject(o, F("bad.xml")))
        Assert.Equal("mine", o.UCSName)
    End Sub

    <Fact>
    Public Sub SettingsFileCarriesLocalOptionsAndPaths()
        Dim local As clsLocalOptions = clsLocalOptions.Instance
        local.AddScheme().Name = "Lab"
        local.DatabasePath = "C:\db\"
        local.FiltersPath = "C:\filters\"
        local.ApplyFilters = True
        Dim h As New clsOptions With {.UCSName = "shared"}
        ' The local options are copied into the shared object before saving, so one file carries
        ' both sets, as the DatabasePath element shows.
        local.CopyLocalToHybridOptions(h)
        h.SaveHybridObject(h, F("s.xml"))
        Dim doc As New Xml.XmlDocument
        doc.Load(F("s.xml"))
        Assert.Equal("C:\db\", doc.GetElementsByTagName("DatabasePath")(0).FirstChild.Value)
        local.ResetOptions()
        Dim r As New clsOptions
        Assert.True(r.LoadHybridObject(r, F("s.xml")))
        local.CopyHybridToLocalOptions(r)
        ' The paths and ApplyFilters come back from the file, but the current scheme after the
        ' round trip is Default, not the "Lab" scheme added before saving.
        Assert.Equal(Tuple.Create("shared", "C:\db\", "C:\filters\", True, "Default"), Tuple.Create(r.UCSName, local.DatabasePath, local.FiltersPath, local.ApplyFilters, local.CurrentSchemeName))
    End Sub

    <Fact>
    Public Sub OlderSettingsFileFailsUntilConverted()
        Dim h As New clsOptions
        clsLocalOptions.Instance.DatabasePath = "C:\db\"
        clsLocalOptions.Instance.CopyLocalToHybridOptions(h)
        h.SaveHybridObject(h, F("s.xml"))
        ' Changing the prefix of the ComponentType values makes LoadHybridObject return False. The
        ' local paths still come through CopyHybridToLocalOptions, and Load accepts the file once
        ' the prefix is put back.
        Dim older As String = File.ReadAllText(F("s.xml")).Replace("<ComponentType>ct", "<ComponentType>gt")
        File.WriteAllText(F("old.xml"), older)
        Dim r As New clsOptions
        Assert.False(r.LoadHybridObject(r, F("old.xml")))
        clsLocalOptions.Instance.ResetOptions()
        clsLocalOptions.Instance.CopyHybridToLocalOptions(r)
        Assert.Equal("C:\db\", clsLocalOptions.Instance.DatabasePath)
        File.WriteAllText(F("old.xml"), older.Replace(">gt", ">ct"))
        Assert.True(r.Load(F("old.xml")))
    End Sub

    <Fact>
    Public Sub AdministratorIsWhoeverCanWriteOrCreateTheAdminFile()
        ' "Call New ... .Save" runs Save on a new object without needing a variable.
        Call New clsOptions With {.UCSName = "admin"}.Save(F("admin.xml"))
        Dim user As New clsOptions
        ' The admin file exists and can be written, so the copy succeeds and the user becomes
        ' administrator.
        Assert.True(user.CopyAdminFileToUserLocation(F("admin.xml"), dir & "\user\copy.xml"))
        Assert.Equal(Tuple.Create(True, "admin"), Tuple.Create(user.IsAdminUser, user.UCSName))
        ' An admin file in a folder that does not exist yet gives False, but the user stays
        ' administrator because the file could be created there.
        Assert.False(user.CopyAdminFileToUserLocation(F("new\admin.xml"), dir & "\user\copy.xml"))
        Assert.True(user.IsAdminUser)
        ' Here the path runs through an existing file as if it were a folder, so nothing can be
        ' created. The user stops being administrator, and the registry records "False".
        Assert.False(user.CopyAdminFileToUserLocation(Path.Combine(F("admin.xml"), "x", "admin.xml"), dir & "\user\copy.xml"))
        Assert.False(user.IsAdminUser)
        Assert.Equal("False", swCADFunc.clsSWFunc.Instance.GetRegistryKey("IsAdministrator"))
    End Sub

    <Fact>
    Public Sub ResetsPutDefaultsBack()
        Dim o As New clsOptions With {.UCSName = "x", .UseWindowsAuthentication = False}
        o.Features.RemoveAt(0)
        o.ResetOptions()
        ' A full reset restores all 54 features, starting with "Preview Highlight", and turns
        ' Windows authentication back on.
        Assert.Equal(Tuple.Create("", True, 54, "Preview Highlight"), Tuple.Create(o.UCSName, o.UseWindowsAuthentication, o.nFeatures, o.Features(0).Name))
        o.UCSName = "kept"
        o.Features(2).PreviewColour.Rval = 1
        ' ResetAllFeatures resets only the features: UCSName keeps its edit, while the preview red
        ' returns to 0.
        o.ResetAllFeatures()
        Assert.Equal(Tuple.Create("kept", CByte(0)), Tuple.Create(o.UCSName, o.Features(2).PreviewColour.Rval))
        Dim l As clsLocalOptions = clsLocalOptions.Instance
        l.AddScheme()
        l.ApplyFilters = True
        l.ResetOptions()
        ' A local reset leaves a single scheme, "Default", and clears ApplyFilters.
        Assert.Equal(Tuple.Create(1, "Default", False), Tuple.Create(l.nSchemes, l.CurrentSchemeName, l.ApplyFilters))
    End Sub

    <Fact>
    Public Sub SchemesAddDeleteAndDefault()
        Dim l As clsLocalOptions = clsLocalOptions.Instance
        ' AddScheme selects the scheme it adds.
        l.AddScheme().Name = "Lab"
        Assert.Equal("Lab", l.CurrentSchemeName)
        ' An index of -1 leaves the current scheme as it is.
        l.CurrentSchemeNo = -1
        Assert.Equal("Lab", l.CurrentSchemeName)
        ' Deleting index 0, the Default scheme, leaves the count at 2.
        l.DeleteScheme(0)
        Assert.Equal(2, l.nSchemes)
        ' Deleting the added scheme leaves only Default, and that scheme cannot be deleted.
        l.DeleteScheme(1)
        Assert.Equal(Tuple.Create(1, "Default", False), Tuple.Create(l.nSchemes, l.CurrentSchemeName, l.SchemeAllowDelete))
    End Sub

    <Fact>
    Public Sub LocalOptionsFileKeepsSchemesAndSelection()
        Dim l As clsLocalOptions = clsLocalOptions.Instance
        l.AddScheme().Name = "Lab"
        l.BoardPath = "C:\boards\"
        l.TreeSortOrder = 2
        l.Save()
        l.ResetOptions()
        Assert.True(l.Load())
        ' BoardPath went to the selected "Lab" scheme, so Schemes(0), the Default scheme, still
        ' has none. Both the scheme list and the selection survive Save and Load.
        Assert.Equal(Tuple.Create(2, "Lab", "C:\boards\", 2, CStr(Nothing)), Tuple.Create(l.nSchemes, l.CurrentSchemeName, l.BoardPath, l.TreeSortOrder, l.Schemes(0).BoardPath))
    End Sub

End Class
