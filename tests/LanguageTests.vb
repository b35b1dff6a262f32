Imports cwLanguage

Public Class LanguageTests

    <Fact>
    Public Sub InsertsArePlaced()
        ' With the second argument left out, the remaining arguments are inserts, placed into the
        ' text in order.
        Assert.Equal("Ab - IDF and PCB ASCII file translator for Cd.", clsLanguage.langStr(373, , "Ab", "Cd"))
    End Sub

    <Fact>
    Public Sub StringSecondArgumentIsFirstInsertBooleanInsertsNothing()
        ' A String in the second position acts as the first insert, so both calls give the same
        ' text. A Boolean in that position adds no insert.
        Assert.Equal(clsLanguage.langStr(399, , "Ab"), clsLanguage.langStr(399, "Ab"))
        Assert.Contains("Ab", clsLanguage.langStr(399, "Ab"))
        Assert.Equal("All rights reserved.", clsLanguage.langStr(2166, False))
    End Sub

    <Fact>
    Public Sub LanguageWithoutFileFallsBackToEnglish()
        Try
            ' The Finally puts English back, so a failure here cannot change the text that later
            ' tests read.
            clsLanguage.CurrentLanguage = "no-such-language"
            Assert.Equal("&OK", clsLanguage.langStr(724))
        Finally
            clsLanguage.CurrentLanguage = "english"
        End Try
    End Sub

    <Fact>
    Public Sub UnknownIdGivesEmptyText()
        ' An id with no text, such as -1, gives an empty string rather than an error.
        Assert.Equal("", clsLanguage.langStr(-1))
    End Sub

    <Fact>
    Public Sub EveryIdUsedInSrcHasEnglishText()
        ' The path climbs four folders from the test assembly to the source tree. The regex only
        ' finds literal integer ids, and requiring more than 300 of them stops the test from
        ' passing when no files are found.
        Dim src As String = Path.Combine(Path.GetDirectoryName(GetType(LanguageTests).Assembly.Location), "..", "..", "..", "..", "src")
        Dim ids = Directory.GetFiles(src, "*.vb", SearchOption.AllDirectories).
            SelectMany(Function(f) Text.RegularExpressions.Regex.Matches(File.ReadAllText(f), "langStr\((\d+)").Cast(Of Text.RegularExpressions.Match)()).
            Select(Function(m) CInt(m.Groups(1).Value)).Distinct().ToList()
        Assert.True(ids.Count > 300)
        Assert.Empty(ids.Where(Function(id) clsLanguage.langStr(id) = ""))
    End Sub

    <Fact>
    Public Sub EnglishLicenceLinkSitsWhereTheDialogLinksIt()
        ' TranslateForm links characters 48 to 73 of string 899 for English.
        Assert.Equal("End User License Agreement", clsLanguage.langStr(899).Substring(48, 26))
    End Sub

End Class
