' Generate and Generate & Spell on the sample policy, with the options changed as a user would, unsaved.
Public Class GenerateTests
    Private Const Lower = "abcdefghijklmnopqrstuvwxyz", Upper = "ABCDEFGHIJKLMNOPQRSTUVWXYZ", Numbers = "0123456789"

    ' The passwords box after a click on button, with the changes posted; with a pattern, a first postback
    ' checks GeneratePattern, which enables the Pattern box.
    Private Shared Function Generate(changes As Dictionary(Of String, String), Optional button As String = "GenerateButton") As String()
        Dim html = Site.Open()
        If changes.ContainsKey("Pattern") Then html = Site.PostBack(html, "GeneratePattern", "GeneratePattern", "on")
        html = Site.PostBack(html, button, changes)
        Return Site.FormFields(html)("RandomPasswords").Split(vbCrLf)
    End Function

    Private Shared Function Options(ParamArray fields As String()) As Dictionary(Of String, String)
        ' Every call starts from 200 passwords, so that each allowed character almost surely turns
        ' up. Word phrases start unchecked (Nothing, as the form posts an unchecked box), so only
        ' single characters come out. The fields passed in then override these defaults.
        Dim changes As New Dictionary(Of String, String) From {{"NoPasswords", "200"}, {"IncludeWordPhrases", Nothing}}
        ' Fields alternate name and value; an odd count throws IndexOutOfRangeException at
        ' fields(index + 1).
        For index = 0 To fields.Length - 1 Step 2
            changes(fields(index)) = fields(index + 1)
        Next
        Return changes
    End Function

    <Fact>
    Public Sub GeneratesTheNumberAskedOnTheGenerateTab()
        ' The argument 1 selects the second tab, Generate Passwords, before generating. Its page
        ' view must still be the one shown after the Generate postback.
        Dim html = Site.PostBack(Site.Open(), "RadTabStrip1", New Dictionary(Of String, String), "1")
        html = Site.PostBack(html, "GenerateButton", "NoPasswords", "17", "MinLength", "5")
        Assert.Equal(17, Site.FormFields(html)("RandomPasswords").Split(vbCrLf).Length)
        Assert.True(Site.Shown(html, "GeneratePasswordsPage"))
        ' Nothing is stored.
        Assert.Equal(PolicyTests.Sample("MinLength"), Site.FormFields(Site.Open())("MinLength"))
    End Sub

    <Fact>
    Public Sub CharactersComeFromTheCheckedSetsLessTheExcludedOnes()
        ' Lower case and numbers stay checked from the sample; upper case, specials and brackets
        ' are unchecked, and abc is excluded. The sample also leaves ambiguous characters out,
        ' which is why l, o, 0 and 1 must be missing too.
        Dim passwords = Generate(Options("MinLength", "6", "MaxLength", "9", "UpperCaseChars", Nothing, "IncludeSpecialChars", Nothing,
                                         "IncludeBrackets", Nothing, "PG_ExcludeChars", "abc"))
        Assert.Equal(200, passwords.Length)
        Assert.All(passwords, Sub(password) Assert.InRange(password.Length, 6, 9))
        Dim used = String.Concat(passwords)
        Assert.All(used, Sub(character) Assert.Contains(character.ToString(), Lower & Numbers))
        Assert.All("abcIlo01", Sub(character) Assert.DoesNotContain(character.ToString(), used))
        ' Ambiguous characters come back when allowed; specials and brackets come from their boxes.
        used = String.Concat(Generate(Options("LowerCaseChars", Nothing, "IncludeAmbiguousChars", "on", "SpecialChars", "#%",
                                              "BracketChars", "<>", "PG_ExcludeChars", "%")))
        Assert.All(used, Sub(character) Assert.Contains(character.ToString(), Upper & Numbers & "#<>"))
        ' This asserts presence, not just permission, so it relies on 200 passwords being enough
        ' for each of these six characters to be drawn at least once.
        Assert.All("I01#<>", Sub(character) Assert.Contains(character.ToString(), used))
    End Sub

    <Fact>
    Public Sub HigherRatioMakesLettersAndNumbersClearlyCommoner()
        For Each higher In {Nothing, "on"}
            Dim used = String.Concat(Generate(Options("IncludeHigherAlphaRatio", higher, "SpecialChars", "#%", "BracketChars", "[]")))
            Dim symbols = used.Count(Function(character) "#%[]".Contains(character))
            ' The inequality must hold with the ratio checked and fail with it unchecked. The
            ' option therefore has to make letters and digits outnumber the four symbols by more
            ' than three to one, and only when it is on.
            Assert.Equal(higher IsNot Nothing, used.Length - symbols > 3 * symbols)
        Next
    End Sub

    <Fact>
    Public Sub PatternIsFollowedLetterByLetter()
        Dim passwords = Generate(Options("Pattern", "ulnsnl", "SpecialChars", "*!", "PG_ExcludeChars", "AB!", "MinLength", "20"))
        ' The regex reads u as upper, l as lower, n as digit and s as special. The ranges drop the
        ' excluded A and B, the ambiguous I, l, o, 0 and 1, and the excluded !, which leaves * as
        ' the only special. The pattern's six characters win over MinLength 20.
        Assert.All(passwords, Sub(password) Assert.Matches("^[C-HJ-Z][a-km-np-z][2-9]\*[2-9][a-km-np-z]$", password))
    End Sub

    <Fact>
    Public Sub WordsAreSeparatedAndPlacedAsChosen()
        Dim word = "[a-z]{3,5}"
        Assert.All(Generate(Options("IncludeAlphaSpecial", Nothing, "IncludeWordPhrases", "on", "NumberOfWords", "3", "MaxWordLength", "5",
                                    "SeparateWords", "D")), Sub(password) Assert.Matches($"^{word}-{word}-{word}$", password))
        For Each placement In {"P", "A", "I"}
            For Each separation In {"S", "N"}
                ' With words joined (N), two words of 3 to 5 letters make one run of 6 to 10
                ' letters; with S, a space separates them.
                Dim phrase = If(separation = "S", $"{word} {word}", "[a-z]{6,10}")
                Dim expected = If(placement = "P", $"^{phrase}\d{{4}}$", If(placement = "A", $"^\d{{4}}{phrase}$", $"^(?=(\D*\d){{4}}\D*$)\d+{phrase}\d+$"))
                Assert.All(Generate(Options("Pattern", "nnnn", "IncludeWordPhrases", "on", "NumberOfWords", "2", "MaxWordLength", "5",
                                            "PrefixAppend", placement, "SeparateWords", separation)), Sub(password) Assert.Matches(expected, password))
            Next
        Next
    End Sub

    <Fact>
    Public Sub GenerateAndSpellSpellsEachPassword()
        Dim digits = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
        For Each line In Generate(Options("Pattern", "ulns", "SpecialChars", "#"), "SpellButton")
            ' Each line of the box holds the password, a tab, then the spoken name of each of its
            ' characters, separated by spaces.
            Dim password = line.Split(vbTab)(0), spelling = line.Split(vbTab)(1).Split(" ")
            Assert.Equal(4, spelling.Length)
            Assert.Equal(spelling(0).ToUpper(), spelling(0))
            Assert.Equal(password(0), spelling(0)(0))
            Assert.Equal(spelling(1).ToLower(), spelling(1))
            Assert.Equal(password(1), spelling(1)(0))
            ' Digit names are indexed by character code. For the digit 7, AscW gives 55, less 48
            ' for "0", so the index is 7 and the name is Seven.
            Assert.Equal(digits(AscW(password(2)) - AscW("0"c)), spelling(2))
            Assert.Equal("Hash", spelling(3))
        Next
    End Sub

    <Fact>
    Public Sub BadNumberOfPasswordsMakesNoneAndSaysWhy()
        ' Either bad value yields no passwords; the box holds only the validation message.
        Assert.Equal({"Number of Passwords is a required field - Generate Passwords Tab"}, Generate(Options("NoPasswords", "")))
        Assert.Equal({"Please enter a positive integer value for Number of Passwords - Generate Passwords Tab"}, Generate(Options("NoPasswords", "2x")))
    End Sub
End Class
