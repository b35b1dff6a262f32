Imports swCADFunc
Imports cwCustomControls

Public Class HelpersTests

    <Fact>
    Public Sub CustomPropertiesRoundTripThroughDelimitedString()
        ' The control is created in a Using block so it is disposed even when an assertion fails.
        Using ctl As New ctlCustomProperties
            ' The columns are filled from their defaults before any rows are loaded, and the next
            ' test does the same.
            ctl.PopulateTableColumnsFromDefaults()
            ' Rows are split on ";" and fields on "|". The second row, "Note||", has an empty
            ' value and an empty unit. The exact round trip therefore shows that empty fields
            ' survive, and that no separator is added or dropped.
            ctl.PopulateTableByDelimitedString("Power|2.5|W;Note||", "|", ";")
            Assert.Equal("Power|2.5|W;Note||", ctl.GetDelimitedStringFromContents("|", ";"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomPropertiesDefaultsDifferForBoardAndComponent()
        Using ctl As New ctlCustomProperties
            ctl.PopulateTableColumnsFromDefaults()
            ' True loads the board defaults and sets IsBoard.
            ctl.PopulateTableContentsFromDefaults(True)
            Assert.True(ctl.IsBoard)
            Assert.Contains("Density|1850|kg/m^3", ctl.GetDelimitedStringFromContents("|", ";"))
            ' False replaces the board rows instead of adding to them: Equal finds exactly the two
            ' component rows.
            ctl.PopulateTableContentsFromDefaults(False)
            Assert.False(ctl.IsBoard)
            Assert.Equal("Power|0|W;Conductivity|0.2|W/m.K", ctl.GetDelimitedStringFromContents("|", ";"))
        End Using
    End Sub

    <Fact>
    Public Sub AddBackSlashEndsPathWithOneBackslash()
        Assert.Equal("C:\lib\", clsSWFunc.AddBackSlash("C:\lib"))
        ' A path that already ends in a backslash gets no second one.
        Assert.Equal("C:\lib\", clsSWFunc.AddBackSlash("C:\lib\"))
    End Sub

    <Fact>
    Public Sub RegistryValueRoundTrips()
        ' A fresh GUID each run means a value left in the registry by an earlier run cannot make
        ' the test pass.
        Dim value As String = Guid.NewGuid().ToString()
        clsSWFunc.Instance.SetRegistryKey("HelpersTestValue", value)
        Assert.Equal(value, clsSWFunc.Instance.GetRegistryKey("HelpersTestValue"))
        ' A name that was never set reads back as an empty string.
        Assert.Equal("", clsSWFunc.Instance.GetRegistryKey("HelpersTestMissing"))
    End Sub

    <Theory>
    <InlineData("<Options><A>1</A></Options>", True)>
    <InlineData("<Other><A>1</A></Other>", False)>
    <InlineData("not an options file", False)>
    Public Sub BrowsedFileIsValidOnlyWhenItIsAnOptionsFile(content As String, expected As Boolean)
        ' GetTempFileName creates the file, so only its content varies across the cases. The cases
        ' show that only an Options root element is accepted, and that text which is not XML gives
        ' False rather than an exception.
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, content)
        Assert.Equal(expected, clsSWFunc.Instance.IsBrowsedFileValid(file, file & ".default", False))
        IO.File.Delete(file)
    End Sub

    <Theory>
    <InlineData("btnKeepLocal", eChangeOptions.eUpdateLibraryLocation)>
    <InlineData("btnUseFile", eChangeOptions.eWriteAllOptions)>
    <InlineData("btnCancel", eChangeOptions.eCancel)>
    Public Sub LibraryLocationPromptReturnsTheAnswer(button As String, expected As eChangeOptions)
        Using f As New frmUpdateLibraryLocation
            ' The Shown handler presses the named button once the form is up, so ShowDialog
            ' returns with no user. Controls(button) finds the button by name among the form's
            ' direct children.
            AddHandler f.Shown, Sub() CType(f.Controls(button), Button).PerformClick()
            f.ShowDialog()
            Assert.Equal(expected, f.UpdateStatus)
        End Using
    End Sub

End Class
