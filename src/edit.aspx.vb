Imports System.Data.SqlClient
Imports System.Web.Configuration
Imports Telerik.Web.UI

Partial Class admin_passwordgenerator_edit
    Inherits System.Web.UI.Page

    ' The policy's fields on the tabs; each is stored in the column of its ID.
    Private ReadOnly Property Fields As WebControl()
        Get
            Return {GeneratorName, GeneratorDescription, NoPasswords, IncludeAlphaSpecial, MinLength, MaxLength, LowerCaseChars,
                    UpperCaseChars, NumberChars, IncludeHigherAlphaRatio, IncludeAmbiguousChars, PG_ExcludeChars, IncludeSpecialChars,
                    SpecialChars, IncludeBrackets, BracketChars, GeneratePattern, Pattern, IncludeWordPhrases, NumberOfWords,
                    MaxWordLength, PrefixAppend, SeparateWords}
        End Get
    End Property

    ' The text boxes that hold whole numbers.
    Private ReadOnly Property NumberFields As TextBox()
        Get
            Return {NoPasswords, MinLength, MaxLength, NumberOfWords, MaxWordLength}
        End Get
    End Property

    Private Function OpenConnection() As SqlConnection
        Dim connection As New SqlConnection(WebConfigurationManager.ConnectionStrings("PasswordGenerator").ConnectionString)
        connection.Open()
        Return connection
    End Function

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not IsPostBack Then LoadPolicy()
    End Sub

    ' Shows the policy named by the query string's GeneratorID as it is stored.
    Private Sub LoadPolicy()
        Using connection = OpenConnection(), command As New SqlCommand("SELECT * FROM PasswordGenerators WHERE GeneratorID = @GeneratorID", connection)
            command.Parameters.AddWithValue("@GeneratorID", CInt(Request.QueryString("GeneratorID")))
            Using reader = command.ExecuteReader()
                If reader.Read() Then
                    For Each field In Fields
                        Dim value = reader(field.ID)
                        If TypeOf field Is CheckBox Then
                            DirectCast(field, CheckBox).Checked = CBool(value)
                        ElseIf TypeOf field Is RadioButtonList Then
                            Dim list = DirectCast(field, RadioButtonList)
                            list.ClearSelection()
                            Dim item = list.Items.FindByValue(value.ToString())
                            If item IsNot Nothing Then item.Selected = True
                        Else
                            DirectCast(field, TextBox).Text = value.ToString()
                        End If
                    Next
                    GeneratorLabel.Text = Server.HtmlEncode(GeneratorName.Text)
                End If
            End Using
        End Using
        ApplyIncludes()
    End Sub

    ' Each Include check box enables or disables its tab's fields and validators, as the client script does.
    Private Sub ApplyIncludes()
        For Each field As WebControl In {MinLength, MaxLength, LowerCaseChars, UpperCaseChars, NumberChars, IncludeHigherAlphaRatio,
                                         IncludeAmbiguousChars, PG_ExcludeChars, IncludeSpecialChars, SpecialChars, IncludeBrackets,
                                         BracketChars, GeneratePattern, AS_MinLength_ExpressionsValidator, AS_MaxLength_ExpressionValidator,
                                         AS_MinLength_RequiredFieldValidator, AS_MaxLength_RequiredFieldValidator}
            field.Enabled = IncludeAlphaSpecial.Checked
        Next
        Pattern.Enabled = IncludeAlphaSpecial.Checked AndAlso GeneratePattern.Checked
        For Each field As WebControl In {NumberOfWords, MaxWordLength, PrefixAppend, SeparateWords, WP_NumberWords_RegularExpressionValidator,
                                         WP_MaximumWords_RegularExpressionValidator, WP_NumberWords_RequiredFieldValidator,
                                         WP_MaximumWords_RequiredFieldValidator}
            field.Enabled = IncludeWordPhrases.Checked
        Next
    End Sub

    Protected Sub Include_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeAlphaSpecial.CheckedChanged, IncludeWordPhrases.CheckedChanged, GeneratePattern.CheckedChanged
        ApplyIncludes()
    End Sub

    ' Stores every field of the policy, then shows it as stored.
    Protected Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Not IsValid Then Return
        Dim columns = String.Join(", ", Fields.Select(Function(field) field.ID & " = @" & field.ID))
        Using connection = OpenConnection(), command As New SqlCommand("UPDATE PasswordGenerators SET " & columns & " WHERE GeneratorID = @GeneratorID", connection)
            command.Parameters.AddWithValue("@GeneratorID", CInt(Request.QueryString("GeneratorID")))
            For Each field In Fields
                Dim value As Object
                Dim number As Integer
                If TypeOf field Is CheckBox Then
                    value = DirectCast(field, CheckBox).Checked
                ElseIf TypeOf field Is RadioButtonList Then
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
        LoadPolicy()
    End Sub

    ' Drops the edits: the policy is shown as stored.
    Protected Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        LoadPolicy()
    End Sub

End Class
