Imports System.Data.SqlClient
Imports System.Web.Configuration
Imports Telerik.Web.UI

Partial Class admin_passwordgenerator_edit
    Inherits System.Web.UI.Page

    ' The policy's fields on the tabs; each is stored in the column of its ID.
    Private ReadOnly Property Fields As WebControl()
        Get
            ' The order here is the order of the UPDATE's SET list and its parameters, and the
            ' order in which the controls are filled on load. Each entry must be a CheckBox, a
            ' RadioButtonList or a TextBox, because both loops cast anything else to TextBox.
            Return {GeneratorName, GeneratorDescription, NoPasswords, IncludeAlphaSpecial, MinLength, MaxLength, LowerCaseChars,
                    UpperCaseChars, NumberChars, IncludeHigherAlphaRatio, IncludeAmbiguousChars, PG_ExcludeChars, IncludeSpecialChars,
                    SpecialChars, IncludeBrackets, BracketChars, GeneratePattern, Pattern, IncludeWordPhrases, NumberOfWords,
                    MaxWordLength, PrefixAppend, SeparateWords}
        End Get
    End Property

    ' The text boxes that hold whole numbers.
    Private ReadOnly Property NumberFields As TextBox()
        Get
            ' On save, these are matched by reference against Fields, so each one must also appear
            ' in Fields for its text to be parsed.
            Return {NoPasswords, MinLength, MaxLength, NumberOfWords, MaxWordLength}
        End Get
    End Property

    Private Function OpenConnection() As SqlConnection
        ' The caller owns the opened connection, and every caller wraps it in Using so it is
        ' closed.
        Dim connection As New SqlConnection(WebConfigurationManager.ConnectionStrings("PasswordGenerator").ConnectionString)
        connection.Open()
        Return connection
    End Function

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Loading only on the first request lets posted edits survive the Include and Generate
        ' postbacks; otherwise they would be overwritten from the database.
        If Not IsPostBack Then LoadPolicy()
    End Sub

    ' Shows the policy named by the query string's GeneratorID as it is stored.
    Private Sub LoadPolicy()
        Using connection = OpenConnection(), command As New SqlCommand("SELECT * FROM PasswordGenerators WHERE GeneratorID = @GeneratorID", connection)
            ' CInt throws if GeneratorID is missing or not numeric. If no row matches, Read
            ' returns False and the controls keep their current values.
            command.Parameters.AddWithValue("@GeneratorID", CInt(Request.QueryString("GeneratorID")))
            Using reader = command.ExecuteReader()
                If reader.Read() Then
                    For Each field In Fields
                        ' A NULL column comes back as DBNull, whose ToString is empty, so a text
                        ' box shows it blank.
                        Dim value = reader(field.ID)
                        If TypeOf field Is CheckBox Then
                            DirectCast(field, CheckBox).Checked = CBool(value)
                        ElseIf TypeOf field Is RadioButtonList Then
                            Dim list = DirectCast(field, RadioButtonList)
                            ' Clearing first means a stored value that matches no item leaves
                            ' nothing selected, rather than leaving the earlier selection.
                            list.ClearSelection()
                            Dim item = list.Items.FindByValue(value.ToString())
                            If item IsNot Nothing Then item.Selected = True
                        Else
                            DirectCast(field, TextBox).Text = value.ToString()
                        End If
                    Next
                    ' The Label renders its Text as markup, so the stored name is encoded before
                    ' it is shown.
                    GeneratorLabel.Text = Server.HtmlEncode(GeneratorName.Text)
                End If
            End Using
        End Using
        ' This runs after the fields are filled, so the Enabled states follow the stored Include
        ' boxes.
        ApplyIncludes()
    End Sub

    ' Each Include check box enables or disables its tab's fields and validators, as the client script does.
    Private Sub ApplyIncludes()
        ' Disabled validators are skipped by page validation, so an unchecked tab's empty length
        ' fields cannot block a save. The Include boxes are left out of the list so they stay
        ' clickable.
        For Each field As WebControl In {MinLength, MaxLength, LowerCaseChars, UpperCaseChars, NumberChars, IncludeHigherAlphaRatio,
                                         IncludeAmbiguousChars, PG_ExcludeChars, IncludeSpecialChars, SpecialChars, IncludeBrackets,
                                         BracketChars, GeneratePattern, AS_MinLength_ExpressionsValidator, AS_MaxLength_ExpressionValidator,
                                         AS_MinLength_RequiredFieldValidator, AS_MaxLength_RequiredFieldValidator}
            field.Enabled = IncludeAlphaSpecial.Checked
        Next
        ' Pattern depends on both boxes. For example, with alphanumerics included but
        ' GeneratePattern unchecked, it stays disabled.
        Pattern.Enabled = IncludeAlphaSpecial.Checked AndAlso GeneratePattern.Checked
        For Each field As WebControl In {NumberOfWords, MaxWordLength, PrefixAppend, SeparateWords, WP_NumberWords_RegularExpressionValidator,
                                         WP_MaximumWords_RegularExpressionValidator, WP_NumberWords_RequiredFieldValidator,
                                         WP_MaximumWords_RequiredFieldValidator}
            field.Enabled = IncludeWordPhrases.Checked
        Next
    End Sub

    Protected Sub Include_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeAlphaSpecial.CheckedChanged, IncludeWordPhrases.CheckedChanged, GeneratePattern.CheckedChanged
        ' This runs after the posted values are loaded, so it reflects the box's new state.
        ApplyIncludes()
    End Sub

    ' Stores every field of the policy, then shows it as stored.
    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The validators switched off by ApplyIncludes take no part in this result.
        If Not IsValid Then Return
        ' This yields "GeneratorName = @GeneratorName, GeneratorDescription =
        ' @GeneratorDescription, …". Only control IDs go into the SQL text; the values go in as
        ' parameters.
        Dim columns = String.Join(", ", Fields.Select(Function(field) field.ID & " = @" & field.ID))
        Using connection = OpenConnection(), command As New SqlCommand("UPDATE PasswordGenerators SET " & columns & " WHERE GeneratorID = @GeneratorID", connection)
            command.Parameters.AddWithValue("@GeneratorID", CInt(Request.QueryString("GeneratorID")))
            For Each field In Fields
                Dim value As Object
                Dim number As Integer
                If TypeOf field Is CheckBox Then
                    value = DirectCast(field, CheckBox).Checked
                ElseIf TypeOf field Is RadioButtonList Then
                    ' SelectedValue is an empty string when nothing is selected.
                    value = DirectCast(field, RadioButtonList).SelectedValue
                ElseIf Not NumberFields.Contains(field) Then
                    value = DirectCast(field, TextBox).Text
                ElseIf Integer.TryParse(DirectCast(field, TextBox).Text, number) Then
                    value = number
                Else
                    value = DBNull.Value
                End If
                command.Parameters.AddWithValue("@" & field.ID, value)
            Next
            command.ExecuteNonQuery()
        End Using
        ' Reloading shows what was actually stored; for example, a number saved as NULL comes back
        ' blank.
        LoadPolicy()
    End Sub

    ' Drops the edits: the policy is shown as stored.
    Protected Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Reading the row again replaces the posted edits.
        LoadPolicy()
    End Sub

    ''' <summary>
    ''' These characters are added to the excluded set unless IncludeAmbiguousChars is checked.
    ''' </summary>
    Private Const Ambiguous As String = "Ilo01"
    ''' <summary>
    ''' This is indexed by the letter's offset from 'a' or 'A'; for example, 'c' is 2, which gives
    ''' "Charlie".
    ''' </summary>
    Private Shared ReadOnly Phonetic As String() = {"Alpha", "Bravo", "Charlie", "Delta", "Echo", "Foxtrot", "Golf", "Hotel", "India", "Juliett",
        "Kilo", "Lima", "Mike", "November", "Oscar", "Papa", "Quebec", "Romeo", "Sierra", "Tango", "Uniform", "Victor", "Whiskey", "X-ray",
        "Yankee", "Zulu"}
    Private Shared ReadOnly Digits As String() = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
    ''' <summary>
    ''' Symbols and SymbolNames are parallel, 33 each; for example, '#' is at index 3, which gives
    ''' "Hash".
    ''' </summary>
    Private Const Symbols As String = " !""#$%&'()*+,-./:;<=>?@[\]^_`{|}~"
    Private Shared ReadOnly SymbolNames As String() = {"Space", "Exclamation", "Quote", "Hash", "Dollar", "Percent", "Ampersand", "Apostrophe",
        "Left-Parenthesis", "Right-Parenthesis", "Asterisk", "Plus", "Comma", "Dash", "Period", "Slash", "Colon", "Semicolon", "Less-Than",
        "Equals", "Greater-Than", "Question", "At", "Left-Bracket", "Backslash", "Right-Bracket", "Caret", "Underscore", "Backtick",
        "Left-Brace", "Pipe", "Right-Brace", "Tilde"}
    ''' <summary>
    ''' One shared cryptographic generator serves every request and every call of RandomNumber.
    ''' </summary>
    Private Shared ReadOnly Generator As New System.Security.Cryptography.RNGCryptoServiceProvider()

    ' A random whole number from 0 to below maximum.
    Private Shared Function RandomNumber(maximum As Integer) As Integer
        ' maximum must be at least 1: zero divides by zero and a negative value fails CUInt. Every
        ' caller passes a count or length already checked to be positive.
        Dim bytes(3) As Byte
        Generator.GetBytes(bytes)
        ' Four random bytes form an unsigned 32-bit number, reduced modulo maximum; with 26, the
        ' result is 0 to 25.
        Return CInt(BitConverter.ToUInt32(bytes, 0) Mod CUInt(maximum))
    End Function

    ' Fills the passwords box with Number of Passwords passwords made by the options on the tabs, edited or
    ' not; Generate & Spell follows each with its spelling. Nothing is stored.
    Protected Sub GenerateButton_Click(sender As Object, e As EventArgs) Handles GenerateButton.Click, SpellButton.Click
        ' Only the two password-count validators are checked, so passwords can be generated while
        ' other fields are invalid. The first failing message replaces the list.
        For Each validator As BaseValidator In {NumberPasswords_RequiredFieldValidator, NumberPasswords_ExpressionValidator}
            validator.Validate()
            If Not validator.IsValid Then
                RandomPasswords.Text = validator.ErrorMessage
                Return
            End If
        Next
        Dim words As New List(Of String)
        If IncludeWordPhrases.Checked Then
            Using connection = OpenConnection(), command As New SqlCommand("SELECT Word FROM Words", connection), reader = command.ExecuteReader()
                While reader.Read()
                    ' Val reads the leading number, so "8abc" gives 8 and a blank gives 0. A blank
                    ' therefore leaves no words, and so no phrase.
                    If reader.GetString(0).Length <= Val(MaxWordLength.Text) Then words.Add(reader.GetString(0))
                End While
            End Using
        End If
        Dim passwords As New List(Of String)
        ' The validators above ensure this text converts.
        For index = 1 To CInt(NoPasswords.Text)
            Dim password = MakePassword(words)
            ' Generate & Spell writes the password, a tab, then the spellings; for example, "aB3"
            ' gives "aB3", a tab, then "alpha BRAVO Three".
            passwords.Add(If(sender Is SpellButton, password & vbTab & String.Join(" ", password.Select(AddressOf SpellCharacter)), password))
        Next
        RandomPasswords.Text = String.Join(vbCrLf, passwords)
    End Sub

    ' The alphanumerics & special characters with a word phrase put before, after or inside them.
    Private Function MakePassword(words As List(Of String)) As String
        ' With alphanumerics off, the password is the phrase alone.
        Dim password = If(IncludeAlphaSpecial.Checked, AlphaSpecialPart(), "")
        If IncludeWordPhrases.Checked AndAlso words.Count > 0 Then
            ' "D" separates the words with a dash, "S" with a space, and any other value joins
            ' them with nothing.
            Dim separator = If(SeparateWords.SelectedValue = "D", "-", If(SeparateWords.SelectedValue = "S", " ", ""))
            ' Words are drawn with replacement, so a phrase can repeat a word; a word count of 0
            ' gives an empty phrase.
            Dim phrase = String.Join(separator, Enumerable.Range(0, CInt(Val(NumberOfWords.Text))).Select(Function(word) words(RandomNumber(words.Count))))
            Select Case PrefixAppend.SelectedValue
                Case "P"
                    password = phrase & password
                Case "I"
                    ' The insert position is 1 to Length-1, so the phrase always goes strictly
                    ' inside. For example, with 5 characters, RandomNumber(4)+1 gives 1 to 4.
                    ' Shorter passwords get the phrase at the end.
                    password = password.Insert(If(password.Length < 2, password.Length, 1 + RandomNumber(password.Length - 1)), phrase)
                Case Else
                    password &= phrase
            End Select
        End If
        Return password
    End Function

    ' Characters of the checked sets, or of the pattern, never an excluded one nor, unless allowed, an ambiguous one.
    Private Function AlphaSpecialPart() As String
        Dim excluded = PG_ExcludeChars.Text & If(IncludeAmbiguousChars.Checked, "", Ambiguous)
        ' This returns the given characters minus the excluded ones, keeping their order.
        Dim allowed = Function(chars As String) New String(chars.Where(Function(c) Not excluded.Contains(c)).ToArray())
        Dim lower = allowed("abcdefghijklmnopqrstuvwxyz"), upper = allowed("ABCDEFGHIJKLMNOPQRSTUVWXYZ"), numbers = allowed("0123456789")
        Dim specials = allowed(SpecialChars.Text)
        Dim part As New System.Text.StringBuilder()
        If GeneratePattern.Checked Then
            For Each letter In Pattern.Text
                ' The pattern letters l, u, n and s pick from their sets, and any other character
                ' is copied as is. For example, "ulnn-" could give "Kd47-". A set emptied by
                ' exclusions skips its position.
                Dim chars = If(letter = "l"c, lower, If(letter = "u"c, upper, If(letter = "n"c, numbers, If(letter = "s"c, specials, letter.ToString()))))
                If chars <> "" Then part.Append(chars(RandomNumber(chars.Length)))
            Next
            Return part.ToString()
        End If
        ' Each character comes from a checked set chosen at random; with a higher ratio, letters and numbers three times as often.
        Dim sets As New List(Of String)
        ' With lower case, numbers and special characters checked and a higher ratio, the list
        ' holds 7 entries, so each character is special with probability 1/7.
        Dim weight = If(IncludeHigherAlphaRatio.Checked, 3, 1)
        If LowerCaseChars.Checked Then sets.AddRange(Enumerable.Repeat(lower, weight))
        If UpperCaseChars.Checked Then sets.AddRange(Enumerable.Repeat(upper, weight))
        If NumberChars.Checked Then sets.AddRange(Enumerable.Repeat(numbers, weight))
        If IncludeSpecialChars.Checked Then sets.Add(specials)
        If IncludeBrackets.Checked Then sets.Add(allowed(BracketChars.Text))
        ' Dropping emptied sets keeps RandomNumber from ever being called with a length of 0.
        sets.RemoveAll(Function(chars) chars = "")
        Dim minimum = CInt(Val(MinLength.Text)), maximum = CInt(Val(MaxLength.Text))
        ' The bounds can be given in either order: 8 and 12, or 12 and 8, both give 8 plus 0 to 4.
        Dim length = Math.Min(minimum, maximum) + RandomNumber(Math.Abs(maximum - minimum) + 1)
        ' With no usable set, the part stays empty.
        While sets.Count > 0 AndAlso part.Length < length
            Dim chars = sets(RandomNumber(sets.Count))
            part.Append(chars(RandomNumber(chars.Length)))
        End While
        Return part.ToString()
    End Function

    ' A character as a word: letters by the phonetic alphabet, in capitals for upper-case ones; digits and symbols by their names.
    Private Shared Function SpellCharacter(character As Char) As String
        ' For example, 'c' gives "charlie" and 'x' gives "x-ray".
        If character >= "a"c AndAlso character <= "z"c Then Return Phonetic(AscW(character) - AscW("a"c)).ToLower()
        If character >= "A"c AndAlso character <= "Z"c Then Return Phonetic(AscW(character) - AscW("A"c)).ToUpper()
        If character >= "0"c AndAlso character <= "9"c Then Return Digits(AscW(character) - AscW("0"c))
        ' Characters outside all the tables, such as accented letters, are returned as themselves.
        Return If(Symbols.Contains(character), SymbolNames(Symbols.IndexOf(character)), character.ToString())
    End Function

End Class
