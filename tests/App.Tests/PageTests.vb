''' <summary>
''' Checks the edit page as first rendered: the tab strip's link texts in order, the presence of
''' each form field and client function, and which page view is shown. Only the first tab's page
''' view shows at first. A tab click shows its own page view and keeps the posted field values, and
''' the selection survives a later postback from another button.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' These are matched against raw HTML, where the tab strip writes its text encoded, so the
    ''' ampersand appears as &amp;amp;.
    ''' </summary>
    Private Shared ReadOnly Tabs As String() = {"Passwords Generator Details", "Generate Passwords", "Alphanumerics &amp; Special Characters", "Word Phrases"}
    Private Shared ReadOnly PageViews As String() = {"PasswordGeneratorDetailsPage", "GeneratePasswordsPage", "AlphaSpecPage", "WordPhrasePage"}

    <Fact>
    Public Sub PageOpensWithItsTabsAndTheirFields()
        Dim html = Site.Open()
        Assert.Contains("Edit Password Generator Policy", html)
        ' The lazy match stops at the strip's first closing ul, which encloses all of its tab
        ' links.
        Dim tabStrip = Regex.Match(html, "<div id=""RadTabStrip1""[\s\S]*?</ul>").Value
        Assert.Equal(Tabs, Regex.Matches(tabStrip, "<a [^>]*>([^<]*)</a>").Select(Function(tab) tab.Groups(1).Value))
        For Each field In {"GeneratorName", "GeneratorDescription", "NoPasswords", "GenerateButton", "SpellButton", "SelectAllButton", "RandomPasswords",
                           "IncludeAlphaSpecial", "MinLength", "MaxLength", "LowerCaseChars", "UpperCaseChars", "NumberChars", "IncludeHigherAlphaRatio",
                           "IncludeAmbiguousChars", "PG_ExcludeChars", "IncludeSpecialChars", "SpecialChars", "IncludeBrackets", "BracketChars",
                           "GeneratePattern", "Pattern", "IncludeWordPhrases", "NumberOfWords", "MaxWordLength", "PrefixAppend", "SeparateWords",
                           "SaveButton", "CancelButton"}
            Assert.NotEmpty(Site.Element(html, field))
        Next
        Assert.Equal({True, False, False, False}, PageViews.Select(Function(view) Site.Shown(html, view)))
        ' The client script that the page calls is defined in its head.
        For Each script In {"function selectAll(", "function ToggleAlphaSpecialValidation(", "function ToggleWordPhraseValidation(", "function checkPageValid("}
            Assert.Contains(script, html)
        Next
    End Sub

    <Fact>
    Public Sub TabClickShowsItsPageViewAndKeepsTheFields()
        ' The argument 2 selects the third tab, whose page view is AlphaSpecPage. The description
        ' holds markup characters to check that they come back unchanged.
        Dim html = Site.PostBack(Site.Open(), "RadTabStrip1", New Dictionary(Of String, String) From {{"GeneratorDescription", "<kept & posted>"}}, "2")
        Assert.Equal({False, False, True, False}, PageViews.Select(Function(view) Site.Shown(html, view)))
        Assert.Equal("<kept & posted>", Site.Attribute(Site.Element(html, "GeneratorDescription"), "value"))
        ' The choice is kept across the next postback.
        html = Site.PostBack(html, "GenerateButton")
        Assert.True(Site.Shown(html, "AlphaSpecPage"))
    End Sub
End Class
