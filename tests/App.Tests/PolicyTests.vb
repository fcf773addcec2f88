<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The page loads, toggles and saves the sample policy of the schema; each test leaves it as it was.
Public Class PolicyTests
    Implements IDisposable

    ' The sample policy as its form posts it: Nothing for an unchecked box.
    Public Shared ReadOnly Sample As New Dictionary(Of String, String) From {
        {"GeneratorName", "Staff Passwords"}, {"GeneratorDescription", "Passwords for new staff accounts"}, {"NoPasswords", "10"},
        {"IncludeAlphaSpecial", "on"}, {"MinLength", "8"}, {"MaxLength", "12"}, {"LowerCaseChars", "on"}, {"UpperCaseChars", "on"},
        {"NumberChars", "on"}, {"IncludeHigherAlphaRatio", "on"}, {"IncludeAmbiguousChars", Nothing}, {"PG_ExcludeChars", "xX"},
        {"IncludeSpecialChars", "on"}, {"SpecialChars", "!@#$%&*?"}, {"IncludeBrackets", "on"}, {"BracketChars", "()[]{}"},
        {"GeneratePattern", Nothing}, {"Pattern", "ullllnnss"}, {"IncludeWordPhrases", "on"}, {"NumberOfWords", "2"},
        {"MaxWordLength", "6"}, {"PrefixAppend", "A"}, {"SeparateWords", "D"}}

    ''' <summary>
    ''' A field the form lacks counts as Nothing. VB string equality treats Nothing and an empty
    ''' string alike, so an expected unchecked box or empty text passes whether the field is absent
    ''' or empty.
    ''' </summary>
    Private Shared Sub AssertShows(html As String, expected As Dictionary(Of String, String))
        Dim shown = Site.FormFields(html, disabledToo:=True)
        For Each field In expected
            Assert.True(field.Value = If(shown.ContainsKey(field.Key), shown(field.Key), Nothing), field.Key & " shows " & If(shown.ContainsKey(field.Key), shown(field.Key), "nothing"))
        Next
    End Sub

    Private Shared Function Label(html As String) As String
        ' The label is HTML-decoded so that a name containing < or & compares as typed. In the raw
        ' HTML those characters are encoded, which lets [^<]* reach the closing tag.
        Return WebUtility.HtmlDecode(Regex.Match(html, "<span id=""GeneratorLabel"">([^<]*)</span>").Groups(1).Value)
    End Function

    ' Stores the sample again: its tabs are included first, so that all of its fields post back.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance after the test runs, so every test begins from the
        ' stored sample, and the label check asserts that the restore was saved. The assembly
        ' attribute runs the tests one at a time, since they all share this one stored policy.
        Dim html = Site.PostBack(Site.PostBack(Site.Open(), "IncludeAlphaSpecial", Sample), "SaveButton", Sample)
        Assert.Equal("Staff Passwords", Label(html))
    End Sub

    <Fact>
    Public Sub ShowsTheStoredPolicy()
        Dim html = Site.Open()
        Assert.Equal("Staff Passwords", Label(html))
        AssertShows(html, Sample)
        ' GeneratePattern is unchecked in the sample, so the Pattern box comes disabled.
        Assert.Contains("disabled=", Site.Element(html, "Pattern"))
    End Sub

    <Fact>
    Public Sub SaveStoresEveryChangedField()
        ' The markup characters in the name and the special characters check that both survive
        ' saving and rendering. Nothing unchecks upper case, and the description is saved empty.
        Dim changes As New Dictionary(Of String, String) From {
            {"GeneratorName", "Admin <Passwords> & Keys"}, {"GeneratorDescription", ""}, {"NoPasswords", "25"}, {"MinLength", "10"},
            {"UpperCaseChars", Nothing}, {"IncludeAmbiguousChars", "on"}, {"SpecialChars", "<>&'"""}, {"NumberOfWords", "3"},
            {"PrefixAppend", "I"}, {"SeparateWords", "N"}}
        Dim html = Site.PostBack(Site.Open(), "SaveButton", changes)
        Assert.Equal("Admin <Passwords> & Keys", Label(html))
        html = Site.Open()
        Assert.Equal("Admin <Passwords> & Keys", Label(html))
        AssertShows(html, changes)
        ' The pattern is stored once its check box has enabled it.
        html = Site.PostBack(Site.PostBack(html, "GeneratePattern", "GeneratePattern", "on"), "SaveButton", "Pattern", "nnnuuu")
        AssertShows(Site.Open(), New Dictionary(Of String, String) From {{"GeneratePattern", "on"}, {"Pattern", "nnnuuu"}})
    End Sub

    <Fact>
    Public Sub InvalidFieldsAreRefusedAndNothingIsStored()
        ' Each attempt starts from a fresh page with one invalid field and a changed description.
        ' The final check therefore shows that a refused save stored neither of them.
        Dim html = Site.PostBack(Site.Open(), "SaveButton", "GeneratorName", "", "GeneratorDescription", "not stored")
        Assert.Contains("RequiredFieldValidator10.isvalid = ""False""", html)
        html = Site.PostBack(Site.Open(), "SaveButton", "MinLength", "eight", "GeneratorDescription", "not stored")
        Assert.Contains("AS_MinLength_ExpressionsValidator.isvalid = ""False""", html)
        AssertShows(Site.Open(), Sample)
    End Sub

    <Fact>
    Public Sub CancelShowsTheStoredPolicy()
        ' Cancel drops the posted name, box and separation, and the page shows the stored values
        ' again.
        Dim html = Site.PostBack(Site.Open(), "CancelButton", "GeneratorName", "Dropped", "LowerCaseChars", Nothing, "SeparateWords", "S")
        Assert.Equal("Staff Passwords", Label(html))
        AssertShows(html, Sample)
    End Sub

    <Fact>
    Public Sub UncheckedIncludeDisablesItsTabSoThatSaveStoresWithoutIt()
        ' The unchecked box is posted with MinLength emptied. That empty value would fail its
        ' required validator, which the disabling switches off.
        Dim html = Site.PostBack(Site.Open(), "IncludeAlphaSpecial", "IncludeAlphaSpecial", Nothing, "MinLength", "")
        For Each field In {"MinLength", "MaxLength", "LowerCaseChars", "PG_ExcludeChars", "SpecialChars", "BracketChars", "GeneratePattern", "Pattern"}
            Assert.Contains("disabled=", Site.Element(html, field))
        Next
        Assert.Contains("AS_MinLength_RequiredFieldValidator.enabled = ""False""", html)
        Assert.DoesNotContain("NumberOfWords"" disabled=", html)
        html = Site.PostBack(html, "IncludeWordPhrases", "IncludeWordPhrases", Nothing, "NumberOfWords", "many")
        Assert.Contains("disabled=", Site.Element(html, "NumberOfWords"))
        Assert.Contains("WP_NumberWords_RegularExpressionValidator.enabled = ""False""", html)
        ' Save goes through with an empty MinLength and a non-numeric NumberOfWords, because the
        ' validators of both fields are disabled.
        Site.PostBack(html, "SaveButton")
        html = Site.Open()
        ' NumberOfWords, posted as many, shows as empty after reopening, while MaxLength keeps 12
        ' and stays disabled.
        AssertShows(html, New Dictionary(Of String, String) From {{"IncludeAlphaSpecial", Nothing}, {"MinLength", ""}, {"MaxLength", "12"},
                                                                  {"IncludeWordPhrases", Nothing}, {"NumberOfWords", ""}})
        Assert.Contains("disabled=", Site.Element(html, "MaxLength"))
    End Sub
End Class
