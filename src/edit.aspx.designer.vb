' The control declarations that ASP.NET generates for the CodeFile page edit.aspx: one field a control
' that the page class in ASP/edit.aspx.designer.vb builds.
Partial Public Class admin_passwordgenerator_edit

    Protected WithEvents litHead As Literal
    Protected WithEvents RadCodeBlock As Telerik.Web.UI.RadCodeBlock
    Protected WithEvents Head1 As HtmlHead
    Protected WithEvents RadScriptManager1 As Telerik.Web.UI.RadScriptManager
    Protected WithEvents RadAjaxManager1 As Telerik.Web.UI.RadAjaxManager
    Protected WithEvents Image2 As WebControls.Image
    Protected WithEvents GeneratorLabel As Label
    Protected WithEvents RadTabStrip1 As Telerik.Web.UI.RadTabStrip
    Protected WithEvents GeneratorName As TextBox
    Protected WithEvents GeneratorDescription As TextBox
    Protected WithEvents PasswordGeneratorDetailsPage As Telerik.Web.UI.RadPageView
    Protected WithEvents NoPasswords As TextBox
    Protected WithEvents GenerateButton As LinkButton
    Protected WithEvents SpellButton As LinkButton
    Protected WithEvents SelectAllButton As LinkButton
    Protected WithEvents RandomPasswords As TextBox
    Protected WithEvents GeneratePasswordsPage As Telerik.Web.UI.RadPageView
    Protected WithEvents IncludeAlphaSpecial As CheckBox
    Protected WithEvents MinLength As TextBox
    Protected WithEvents MaxLength As TextBox
    Protected WithEvents LowerCaseChars As CheckBox
    Protected WithEvents UpperCaseChars As CheckBox
    Protected WithEvents NumberChars As CheckBox
    Protected WithEvents IncludeHigherAlphaRatio As CheckBox
    Protected WithEvents IncludeAmbiguousChars As CheckBox
    Protected WithEvents PG_ExcludeChars As TextBox
    Protected WithEvents IncludeSpecialChars As CheckBox
    Protected WithEvents SpecialChars As TextBox
    Protected WithEvents IncludeBrackets As CheckBox
    Protected WithEvents BracketChars As TextBox
    Protected WithEvents GeneratePattern As CheckBox
    Protected WithEvents Pattern As TextBox
    Protected WithEvents AlphaSpecPage As Telerik.Web.UI.RadPageView
    Protected WithEvents IncludeWordPhrases As CheckBox
    Protected WithEvents NumberOfWords As TextBox
    Protected WithEvents MaxWordLength As TextBox
    Protected WithEvents PrefixAppend As RadioButtonList
    Protected WithEvents SeparateWords As RadioButtonList
    Protected WithEvents WordPhrasePage As Telerik.Web.UI.RadPageView
    Protected WithEvents RadMultiPage1 As Telerik.Web.UI.RadMultiPage
    Protected WithEvents SaveButton As LinkButton
    Protected WithEvents CancelButton As LinkButton
    Protected WithEvents ButtonDiv As HtmlGenericControl
    Protected WithEvents MainPanel As Telerik.Web.UI.RadAjaxPanel
    Protected WithEvents NumberPasswords_ExpressionValidator As RegularExpressionValidator
    Protected WithEvents NumberPasswords_RequiredFieldValidator As RequiredFieldValidator
    Protected WithEvents AS_MinLength_ExpressionsValidator As RegularExpressionValidator
    Protected WithEvents AS_MaxLength_ExpressionValidator As RegularExpressionValidator
    Protected WithEvents AS_MinLength_RequiredFieldValidator As RequiredFieldValidator
    Protected WithEvents AS_MaxLength_RequiredFieldValidator As RequiredFieldValidator
    Protected WithEvents WP_NumberWords_RegularExpressionValidator As RegularExpressionValidator
    Protected WithEvents WP_MaximumWords_RegularExpressionValidator As RegularExpressionValidator
    Protected WithEvents WP_NumberWords_RequiredFieldValidator As RequiredFieldValidator
    Protected WithEvents WP_MaximumWords_RequiredFieldValidator As RequiredFieldValidator
    Protected WithEvents RequiredFieldValidator10 As RequiredFieldValidator
    Protected WithEvents ValidationSummary1 As ValidationSummary
    Protected WithEvents form1 As HtmlForm

    ' Mono's Control has no ValidateRequestMode, which the page class sets in FrameworkInitialize.
    Public Shadows Property ValidateRequestMode As ValidateRequestMode

End Class
