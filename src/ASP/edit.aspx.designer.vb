Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class admin_passwordgenerator_edit_aspx
        Inherits Global.admin_passwordgenerator_edit

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/admin/passwordgenerator/edit.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/admin/passwordgenerator/edit.aspx"
                dependencies(1) = "~/admin/passwordgenerator/edit.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlStyleSheetLink() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            litHead = ctrl
            ctrl.ID = "litHead"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock() As Telerik.Web.UI.RadCodeBlock
            Dim ctrl As New Telerik.Web.UI.RadCodeBlock()
            RadCodeBlock = ctrl
            ctrl.ID = "RadCodeBlock"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 2622, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(__BuildControlStyleSheetLink())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.9.1.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8000.min.js""></script>" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlTitle())
            parser.AddParsedSubObject(__BuildControllitHead())
            parser.AddParsedSubObject(__BuildControlRadCodeBlock())
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAlphaSpecialUpdatedControl() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "MainPanel"
            ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlAlphaSpecialUpdatedControls(collection As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            collection.Add(__BuildControlAlphaSpecialUpdatedControl())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlAlphaSpecialAjaxSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "IncludeAlphaSpecial"
            __BuildControlAlphaSpecialUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWordPhrasesUpdatedControl() As Telerik.Web.UI.AjaxUpdatedControl
            Dim ctrl As New Telerik.Web.UI.AjaxUpdatedControl()
            ctrl.ControlID = "MainPanel"
            ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlWordPhrasesUpdatedControls(collection As Telerik.Web.UI.AjaxUpdatedControlsCollection)
            collection.Add(__BuildControlWordPhrasesUpdatedControl())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlWordPhrasesAjaxSetting() As Telerik.Web.UI.AjaxSetting
            Dim setting As New Telerik.Web.UI.AjaxSetting()
            setting.AjaxControlID = "IncludeWordPhrases"
            __BuildControlWordPhrasesUpdatedControls(setting.UpdatedControls)
            Return setting
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlAjaxSettings(collection As Telerik.Web.UI.AjaxSettingsCollection)
            collection.Add(__BuildControlAlphaSpecialAjaxSetting())
            collection.Add(__BuildControlWordPhrasesAjaxSetting())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            __BuildControlAjaxSettings(ctrl.AjaxSettings)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As WebControls.Image
            Dim ctrl As New WebControls.Image()
            Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-password-generators-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGeneratorLabel() As Label
            Dim ctrl As New Label()
            GeneratorLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GeneratorLabel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDetailsTab() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Passwords Generator Details"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGenerateTab() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Generate Passwords"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAlphaSpecialTab() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Alphanumerics & Special Characters"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWordPhrasesTab() As Telerik.Web.UI.RadTab
            Dim tab As New Telerik.Web.UI.RadTab()
            tab.ApplyStyleSheetSkin(Me)
            tab.Text = "Word Phrases"
            Return tab
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTabs(collection As Telerik.Web.UI.RadTabCollection)
            collection.Add(__BuildControlDetailsTab())
            collection.Add(__BuildControlGenerateTab())
            collection.Add(__BuildControlAlphaSpecialTab())
            collection.Add(__BuildControlWordPhrasesTab())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadTabStrip1() As Telerik.Web.UI.RadTabStrip
            Dim ctrl As New Telerik.Web.UI.RadTabStrip()
            RadTabStrip1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadTabStrip1"
            ctrl.Orientation = Telerik.Web.UI.TabStripOrientation.HorizontalTop
            ctrl.Width = New Unit(757, UnitType.Pixel)
            ctrl.SelectedIndex = 0
            ctrl.MultiPageID = "RadMultiPage1"
            ctrl.Skin = "Metro"
            ctrl.CausesValidation = False
            __BuildControlTabs(ctrl.Tabs)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGeneratorName() As TextBox
            Dim ctrl As New TextBox()
            GeneratorName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GeneratorName"
            ctrl.Width = New Unit(520, UnitType.Pixel)
            ctrl.MaxLength = 50
            ctrl.AutoPostBack = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGeneratorDescription() As TextBox
            Dim ctrl As New TextBox()
            GeneratorDescription = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GeneratorDescription"
            ctrl.Width = New Unit(520, UnitType.Pixel)
            ctrl.MaxLength = 255
            ctrl.AutoPostBack = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPasswordGeneratorDetailsPage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            PasswordGeneratorDetailsPage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PasswordGeneratorDetailsPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2622, 586, True))
            parser.AddParsedSubObject(__BuildControlGeneratorName())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3208, 561, True))
            parser.AddParsedSubObject(__BuildControlGeneratorDescription())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>                           " & vbCrLf & "                        </table>                 " & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNoPasswords() As TextBox
            Dim ctrl As New TextBox()
            NoPasswords = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NoPasswords"
            ctrl.Width = New Unit(50, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGenerateButton() As LinkButton
            Dim ctrl As New LinkButton()
            GenerateButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GenerateButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Generate"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpellButton() As LinkButton
            Dim ctrl As New LinkButton()
            SpellButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SpellButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Generate & Spell"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSelectAllButton() As LinkButton
            Dim ctrl As New LinkButton()
            SelectAllButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SelectAllButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            ctrl.OnClientClick = "selectAll(); return false;"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Select All"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRandomPasswords() As TextBox
            Dim ctrl As New TextBox()
            RandomPasswords = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RandomPasswords"
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.Wrap = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 335px; font-size: 13px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGeneratePasswordsPage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            GeneratePasswordsPage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GeneratePasswordsPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""padding: 15px;"">" & vbCrLf & "                <table>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td style=""width: 130px; height: 25px;"">Number of Passwords</td>" & vbCrLf & "                        <td>:</td>" & vbCrLf & "                        <td>"))
            parser.AddParsedSubObject(__BuildControlNoPasswords())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        <td style=""padding-left: 10px;"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(__BuildControlGenerateButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            parser.AddParsedSubObject(__BuildControlSpellButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            parser.AddParsedSubObject(__BuildControlSelectAllButton())
            parser.AddParsedSubObject(New LiteralControl("                            " & vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>                   " & vbCrLf & "                <br />" & vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlRandomPasswords())
            parser.AddParsedSubObject(New LiteralControl("                    " & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeAlphaSpecial() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeAlphaSpecial = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeAlphaSpecial"
            ctrl.Text = "Include Alphanumerics & Special Characters"
            ctrl.AutoPostBack = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ToggleAlphaSpecialValidation(this);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMinLength() As TextBox
            Dim ctrl As New TextBox()
            MinLength = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MinLength"
            ctrl.Width = New Unit(50, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMaxLength() As TextBox
            Dim ctrl As New TextBox()
            MaxLength = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MaxLength"
            ctrl.Width = New Unit(50, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLowerCaseChars() As CheckBox
            Dim ctrl As New CheckBox()
            LowerCaseChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LowerCaseChars"
            ctrl.Text = "Lower-case"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpperCaseChars() As CheckBox
            Dim ctrl As New CheckBox()
            UpperCaseChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpperCaseChars"
            ctrl.Text = "Upper-case"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNumberChars() As CheckBox
            Dim ctrl As New CheckBox()
            NumberChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NumberChars"
            ctrl.Text = "Numbers"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeHigherAlphaRatio() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeHigherAlphaRatio = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeHigherAlphaRatio"
            ctrl.Text = "Include higher ratio of alphanumerics vs special characters"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeAmbiguousChars() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeAmbiguousChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeAmbiguousChars"
            ctrl.Text = "Include ambiguous alphanumerics (I, l, o, 0 and 1)"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPG_ExcludeChars() As TextBox
            Dim ctrl As New TextBox()
            PG_ExcludeChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PG_ExcludeChars"
            ctrl.Width = New Unit(250, UnitType.Pixel)
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeSpecialChars() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeSpecialChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeSpecialChars"
            ctrl.Text = "Include the following special characters"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpecialChars() As TextBox
            Dim ctrl As New TextBox()
            SpecialChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SpecialChars"
            ctrl.Width = New Unit(250, UnitType.Pixel)
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeBrackets() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeBrackets = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeBrackets"
            ctrl.Text = "Include the following brackets"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBracketChars() As TextBox
            Dim ctrl As New TextBox()
            BracketChars = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "BracketChars"
            ctrl.Width = New Unit(250, UnitType.Pixel)
            ctrl.MaxLength = 15
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlGeneratePattern() As CheckBox
            Dim ctrl As New CheckBox()
            GeneratePattern = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GeneratePattern"
            ctrl.AutoPostBack = True
            ctrl.Text = "Generate based on a pattern of upper and lowercase letters, and numbers"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPattern() As TextBox
            Dim ctrl As New TextBox()
            Pattern = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Pattern"
            ctrl.Width = New Unit(250, UnitType.Pixel)
            ctrl.MaxLength = 30
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAlphaSpecPage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            AlphaSpecPage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AlphaSpecPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "            <div style=""padding: 15px;"">" & vbCrLf & "                " & vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlIncludeAlphaSpecial())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3769, 262, True))
            parser.AddParsedSubObject(__BuildControlMinLength())
            parser.AddParsedSubObject(New LiteralControl(" Max Length: "))
            parser.AddParsedSubObject(__BuildControlMaxLength())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4031, 345, True))
            parser.AddParsedSubObject(__BuildControlLowerCaseChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                            <td style=""width: 10px;""></td>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlUpperCaseChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                            <td style=""width: 10px;""></td>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlNumberChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & vbCrLf & "                     <table>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlIncludeHigherAlphaRatio())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                    <table>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlIncludeAmbiguousChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                     <br />" & vbCrLf & "                    Exclude the following characters and numerics<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlPG_ExcludeChars())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4376, 286, True))
            parser.AddParsedSubObject(__BuildControlIncludeSpecialChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlSpecialChars())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td><br />"))
            parser.AddParsedSubObject(__BuildControlIncludeBrackets())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlBracketChars())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4662, 336, True))
            parser.AddParsedSubObject(__BuildControlGeneratePattern())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlPattern())
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                    l for Lowercase, u for uppercase, n for numbers and s for special characters i.e. ullllnnnnssss" & vbCrLf & "                </fieldset>                    " & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlIncludeWordPhrases() As CheckBox
            Dim ctrl As New CheckBox()
            IncludeWordPhrases = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IncludeWordPhrases"
            ctrl.Text = "Include Word Phrases"
            ctrl.AutoPostBack = True
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "ToggleWordPhraseValidation(this);")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNumberOfWords() As TextBox
            Dim ctrl As New TextBox()
            NumberOfWords = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NumberOfWords"
            ctrl.Width = New Unit(50, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMaxWordLength() As TextBox
            Dim ctrl As New TextBox()
            MaxWordLength = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MaxWordLength"
            ctrl.Width = New Unit(50, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPrefixItem() As ListItem
            Dim item As New ListItem()
            item.Value = "P"
            item.Text = "Prefix Words to Alphanumerics & Special Characters"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAppendItem() As ListItem
            Dim item As New ListItem()
            item.Value = "A"
            item.Text = "Append Words to Alphanumerics & Special Characters"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlInsertItem() As ListItem
            Dim item As New ListItem()
            item.Value = "I"
            item.Text = "Insert Randomly into Alphanumerics & Special Characters"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlPrefixAppendItems(collection As ListItemCollection)
            collection.Add(__BuildControlPrefixItem())
            collection.Add(__BuildControlAppendItem())
            collection.Add(__BuildControlInsertItem())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlPrefixAppend() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            PrefixAppend = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PrefixAppend"
            ctrl.RepeatDirection = RepeatDirection.Vertical
            ctrl.AutoPostBack = False
            __BuildControlPrefixAppendItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDashesItem() As ListItem
            Dim item As New ListItem()
            item.Value = "D"
            item.Text = "Separate Words with Dashes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpacesItem() As ListItem
            Dim item As New ListItem()
            item.Value = "S"
            item.Text = "Separate Words with Spaces"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNoSeparationItem() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No Separation"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlSeparateWordsItems(collection As ListItemCollection)
            collection.Add(__BuildControlDashesItem())
            collection.Add(__BuildControlSpacesItem())
            collection.Add(__BuildControlNoSeparationItem())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlSeparateWords() As RadioButtonList
            Dim ctrl As New RadioButtonList()
            SeparateWords = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SeparateWords"
            ctrl.RepeatDirection = RepeatDirection.Vertical
            ctrl.AutoPostBack = False
            __BuildControlSeparateWordsItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWordPhrasePage() As Telerik.Web.UI.RadPageView
            Dim ctrl As New Telerik.Web.UI.RadPageView()
            WordPhrasePage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WordPhrasePage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding: 15px;"">" & vbCrLf & "        " & vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlIncludeWordPhrases())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4998, 434, True))
            parser.AddParsedSubObject(__BuildControlNumberOfWords())
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style=""width: 150px;"">Maximum Word Length : </td>" & vbCrLf & "                            <td>"))
            parser.AddParsedSubObject(__BuildControlMaxWordLength())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5432, 428, True))
            parser.AddParsedSubObject(__BuildControlPrefixAppend())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5860, 374, True))
            parser.AddParsedSubObject(__BuildControlSeparateWords())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </fieldset>" & vbCrLf & "                </td>               " & vbCrLf & "            </tr>" & vbCrLf & "            </table>  " & vbCrLf & "                                          " & vbCrLf & "        </div>                                                        " & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
            Dim ctrl As New Telerik.Web.UI.RadMultiPage()
            RadMultiPage1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadMultiPage1"
            ctrl.SelectedIndex = 0
            ctrl.Width = New Unit(755, UnitType.Pixel)
            ctrl.CssClass = "multiPage"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "     <!-- Beginning of Passwords Generator Details Tab -->" & vbCrLf & vbCrLf & "         "))
            parser.AddParsedSubObject(__BuildControlPasswordGeneratorDetailsPage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "     <!-- End of Passwords Generator Details Tab -->" & vbCrLf & vbCrLf & vbCrLf & "    <!-- Beginning of Generate Passwords Tab -->" & vbCrLf & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlGeneratePasswordsPage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- End of Generate Passwords Tab -->" & vbCrLf & vbCrLf & "    <!-- Beginning of Alphanumerics & Special Characters Tab -->" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlAlphaSpecPage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- End of Alphanumerics & Special Characters Tab -->" & vbCrLf & vbCrLf & "    <!-- Beginning of Word Phrases Tab -->" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlWordPhrasePage())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- End of Word Phrases Tab -->" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSaveButton() As LinkButton
            Dim ctrl As New LinkButton()
            SaveButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = True
            ctrl.ToolTip = "Save the password generation options"
            ctrl.OnClientClick = "return checkPageValid()"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Save"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCancelButton() As LinkButton
            Dim ctrl As New LinkButton()
            CancelButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CancelButton"
            ctrl.CssClass = "stLink2"
            ctrl.CausesValidation = False
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Cancel"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButtonDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            ButtonDiv = ctrl
            ctrl.ID = "ButtonDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 757px; text-align: right; float: left; padding-top: 8px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlSaveButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlCancelButton())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            ctrl.Width = New Unit(100, UnitType.Percentage)
            ctrl.Height = New Unit(100, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">"))
            parser.AddParsedSubObject(__BuildControlImage2())
            parser.AddParsedSubObject(New LiteralControl("&nbsp;Edit Password Generator Policy</div> " & vbCrLf & "    <div class=""line"" style=""width: 300px;""></div> " & vbCrLf & "    " & vbCrLf & "    Please use the various tabs below to specify options for the Password Generator Policy <strong>'"))
            parser.AddParsedSubObject(__BuildControlGeneratorLabel())
            parser.AddParsedSubObject(New LiteralControl("'</strong>." & vbCrLf & "    " & vbCrLf & "    <br /><br /><br />" & vbCrLf & "    " & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlRadTabStrip1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlRadMultiPage1())
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlButtonDiv())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""width: 321px; text-align: right; float: left;""></div>" & vbCrLf & "        </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNumberPasswords_ExpressionValidator() As RegularExpressionValidator
            Dim ctrl As New RegularExpressionValidator()
            NumberPasswords_ExpressionValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NumberPasswords_ExpressionValidator"
            ctrl.ControlToValidate = "NoPasswords"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ValidationExpression = "\b\d+\b"
            ctrl.ErrorMessage = "Please enter a positive integer value for Number of Passwords - Generate Passwords Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlNumberPasswords_RequiredFieldValidator() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            NumberPasswords_RequiredFieldValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NumberPasswords_RequiredFieldValidator"
            ctrl.ControlToValidate = "NoPasswords"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Number of Passwords is a required field - Generate Passwords Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAS_MinLength_ExpressionsValidator() As RegularExpressionValidator
            Dim ctrl As New RegularExpressionValidator()
            AS_MinLength_ExpressionsValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AS_MinLength_ExpressionsValidator"
            ctrl.ControlToValidate = "MinLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ValidationExpression = "\b\d+\b"
            ctrl.ErrorMessage = "Please enter a positive integer value for Min Length - Alpha & Numerics Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAS_MaxLength_ExpressionValidator() As RegularExpressionValidator
            Dim ctrl As New RegularExpressionValidator()
            AS_MaxLength_ExpressionValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AS_MaxLength_ExpressionValidator"
            ctrl.ControlToValidate = "MaxLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ValidationExpression = "\b\d+\b"
            ctrl.ErrorMessage = "Please enter a positive integer value for Max Length - Alpha & Numerics Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAS_MinLength_RequiredFieldValidator() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            AS_MinLength_RequiredFieldValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AS_MinLength_RequiredFieldValidator"
            ctrl.ControlToValidate = "MinLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Min Length is a required field - Alpha & Numerics Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAS_MaxLength_RequiredFieldValidator() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            AS_MaxLength_RequiredFieldValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AS_MaxLength_RequiredFieldValidator"
            ctrl.ControlToValidate = "MaxLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Max Length is a required field - Alpha & Numerics Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWP_NumberWords_RegularExpressionValidator() As RegularExpressionValidator
            Dim ctrl As New RegularExpressionValidator()
            WP_NumberWords_RegularExpressionValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WP_NumberWords_RegularExpressionValidator"
            ctrl.ControlToValidate = "NumberOfWords"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ValidationExpression = "\b\d+\b"
            ctrl.ErrorMessage = "Please enter a positive integer value for Number Of Words - Word Phrases Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWP_MaximumWords_RegularExpressionValidator() As RegularExpressionValidator
            Dim ctrl As New RegularExpressionValidator()
            WP_MaximumWords_RegularExpressionValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WP_MaximumWords_RegularExpressionValidator"
            ctrl.ControlToValidate = "MaxWordLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ValidationExpression = "\b\d+\b"
            ctrl.ErrorMessage = "Please enter a positive integer value for Maximum Word Length - Word Phrases Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWP_NumberWords_RequiredFieldValidator() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            WP_NumberWords_RequiredFieldValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WP_NumberWords_RequiredFieldValidator"
            ctrl.ControlToValidate = "NumberOfWords"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Number Of Words is a required field - Word Phrases Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlWP_MaximumWords_RequiredFieldValidator() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            WP_MaximumWords_RequiredFieldValidator = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "WP_MaximumWords_RequiredFieldValidator"
            ctrl.ControlToValidate = "MaxWordLength"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Maximum Word Length is a required field - Word Phrases Tab"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator10() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            RequiredFieldValidator10 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RequiredFieldValidator10"
            ctrl.ControlToValidate = "GeneratorName"
            ctrl.Display = ValidatorDisplay.None
            ctrl.ErrorMessage = "Password Generator Name is a required field"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlValidationSummary1() As ValidationSummary
            Dim ctrl As New ValidationSummary()
            ValidationSummary1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ValidationSummary1"
            ctrl.ShowMessageBox = True
            ctrl.ShowSummary = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     "))
            parser.AddParsedSubObject(__BuildControlRadScriptManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlRadAjaxManager1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "   <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlMainPanel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    </div>" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlNumberPasswords_ExpressionValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlNumberPasswords_RequiredFieldValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlAS_MinLength_ExpressionsValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlAS_MaxLength_ExpressionValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlAS_MinLength_RequiredFieldValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlAS_MaxLength_RequiredFieldValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlWP_NumberWords_RegularExpressionValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlWP_MaximumWords_RegularExpressionValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlWP_NumberWords_RequiredFieldValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlWP_MaximumWords_RequiredFieldValidator())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlRequiredFieldValidator10())
            parser.AddParsedSubObject(New LiteralControl("    " & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlValidationSummary1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & " "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(pageControl As admin_passwordgenerator_edit_aspx)
            pageControl.ViewStateEncryptionMode = System.Web.UI.ViewStateEncryptionMode.Always
            InitializeCulture()
            Dim parser As IParserAccessor = pageControl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Me.ValidateRequestMode = System.Web.UI.ValidateRequestMode.Disabled
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 298899611
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
