<%@ Page Language="VB" AutoEventWireup="false" CodeFile="edit.aspx.vb" Inherits="admin_passwordgenerator_edit" validateRequest="false" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server" id="Head1">
    <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8000.min.js"></script>
    <title runat="server"></title>
    <asp:Literal runat="server" ID="litHead"></asp:Literal>
    <telerik:RadCodeBlock ID="RadCodeBlock" runat="server">
    <script type="text/javascript">
        // Select All: selects the generated passwords, ready to be copied.
        function selectAll() {
            var passwords = document.getElementById("RandomPasswords");
            passwords.focus();
            passwords.select();
        }

        // Enables or disables the validators whose ID starts with the prefix of a tab
        // (ASP.NET's validation script reads enabled, Mono's _enabled).
        function ToggleValidators(prefix, enabled) {
            if (typeof (Page_Validators) == "undefined")
                return;
            for (var i = 0; i < Page_Validators.length; i++) {
                if (Page_Validators[i].id.indexOf(prefix) == 0)
                    Page_Validators[i].enabled = Page_Validators[i]._enabled = enabled;
            }
        }

        // Include Alphanumerics & Special Characters: its tab's validators follow the check box.
        function ToggleAlphaSpecialValidation(checkBox) {
            ToggleValidators("AS_", checkBox.checked);
        }

        // Include Word Phrases: its tab's validators follow the check box.
        function ToggleWordPhraseValidation(checkBox) {
            ToggleValidators("WP_", checkBox.checked);
        }

        // Save: runs the page's client validation, whose summary shows what is wrong, and lets
        // the next postback through (ASP.NET blocks it by Page_BlockSubmit, Mono by validation_result).
        function checkPageValid() {
            if (typeof (Page_ClientValidate) != "function")
                return true;
            var valid = Page_ClientValidate();
            Page_BlockSubmit = false;
            validation_result = true;
            return valid;
        }
    </script>
    </telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
     <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600">
    </telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
                        <AjaxSettings>
                            <telerik:AjaxSetting AjaxControlID="IncludeAlphaSpecial">
                                <UpdatedControls>
                                    <telerik:AjaxUpdatedControl ControlID="MainPanel" UpdatePanelRenderMode="Inline"></telerik:AjaxUpdatedControl>
                                </UpdatedControls>
                            </telerik:AjaxSetting>
                            <telerik:AjaxSetting AjaxControlID="IncludeWordPhrases">
                                <UpdatedControls>
                                    <telerik:AjaxUpdatedControl ControlID="MainPanel" UpdatePanelRenderMode="Inline"></telerik:AjaxUpdatedControl>
                                </UpdatedControls>
                            </telerik:AjaxSetting>
                        </AjaxSettings>
                    </telerik:RadAjaxManager>

   <div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image ID="Image2" runat="server" 
                ImageUrl="~/images/black-password-generators-16.png" 
                ImageAlign="Baseline" />&nbsp;Edit Password Generator Policy</div> 
    <div class="line" style="width: 300px;"></div> 
    
    Please use the various tabs below to specify options for the Password Generator Policy <strong>'<asp:Label runat="server" ID="GeneratorLabel" />'</strong>.
    
    <br /><br /><br />
    
    <telerik:RadTabStrip runat="server" ID="RadTabStrip1" 
            Orientation="HorizontalTop" Width="757px" 
            SelectedIndex="0" MultiPageID="RadMultiPage1" Skin="Metro" 
            CausesValidation="False">
        <Tabs>
            <telerik:RadTab Text="Passwords Generator Details"></telerik:RadTab>

            <telerik:RadTab Text="Generate Passwords"></telerik:RadTab>

            <telerik:RadTab Text="Alphanumerics & Special Characters"></telerik:RadTab>
            
            <telerik:RadTab Text="Word Phrases"></telerik:RadTab>
        </Tabs>

    </telerik:RadTabStrip>
    <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->
    <telerik:RadMultiPage runat="server" ID="RadMultiPage1" 
            SelectedIndex="0" Width="755px" CssClass="multiPage">

     <!-- Beginning of Passwords Generator Details Tab -->

         <telerik:RadPageView runat="server" ID="PasswordGeneratorDetailsPage">
            <div style="padding: 15px;">
                        <table style="width: 100%;">
                            <tr>
                                <td style="width: 130px;">Password Generator Name </td>
                                <td>:</td>
                                <td>
                                    <asp:TextBox runat="server" ID="GeneratorName" Width="520px" MaxLength="50" AutoPostBack="False" />
                                </td>
                            </tr>
                            <tr>
                                <td style="width: 130px;">Password Generator Description </td>
                                <td>:</td>
                                <td>
                                    <asp:TextBox runat="server" ID="GeneratorDescription" Width="520px" MaxLength="255" AutoPostBack="False" />
                                </td>
                            </tr>                           
                        </table>                 
            </div>
        </telerik:RadPageView>

     <!-- End of Passwords Generator Details Tab -->


    <!-- Beginning of Generate Passwords Tab -->

        <telerik:RadPageView runat="server" ID="GeneratePasswordsPage">
            <div style="padding: 15px;">
                <table>
                    <tr>
                        <td style="width: 130px; height: 25px;">Number of Passwords</td>
                        <td>:</td>
                        <td><asp:TextBox runat="server" ID="NoPasswords" 
                                Width="50px" /></td>
                        <td style="padding-left: 10px;">
                            <asp:LinkButton runat="server" ID="GenerateButton" 
                                CssClass="stLink2" Text="Generate" 
                                CausesValidation="False" />
                            <asp:LinkButton runat="server" ID="SpellButton" 
                                CssClass="stLink2" Text="Generate & Spell" 
                                CausesValidation="False" />
                            <asp:LinkButton runat="server" ID="SelectAllButton" 
                                CssClass="stLink2" Text="Select All" 
                                CausesValidation="False" OnClientclick="selectAll(); return false;" />                            
                        </td>
                    </tr>
                </table>                   
                <br />
                <asp:TextBox runat="server" ID="RandomPasswords" 
                    TextMode="MultiLine" Wrap="false" 
                    style="width: 100%; height: 335px; font-size: 13px;" />                    
            </div>
        </telerik:RadPageView>

    <!-- End of Generate Passwords Tab -->

    <!-- Beginning of Alphanumerics & Special Characters Tab -->
        <telerik:RadPageView runat="server" ID="AlphaSpecPage">
                                
            <div style="padding: 15px;">
                
                <asp:CheckBox runat="server" ID="IncludeAlphaSpecial" text="Include Alphanumerics & Special Characters" AutoPostBack="true" onclick="ToggleAlphaSpecialValidation(this);" />
                <br />
                <table >
                    <tr>
                        <td style="width: 150px;">Min Length</td>
                        <td>:</td>
                        <td>
                            <asp:TextBox runat="server" ID="MinLength" 
                                Width="50px" /> Max Length: <asp:TextBox runat="server" ID="MaxLength" 
                                Width="50px" />
                        </td>
                        
                    </tr>
                </table>
                <break />
                <table style="width: 100%;">
                    <tr>
                        <td>Include character sets:</td>
                        <td><asp:CheckBox runat="server" ID="LowerCaseChars" text="Lower-case" /></td>
                            <td style="width: 10px;"></td>
                            <td><asp:CheckBox runat="server" ID="UpperCaseChars" text="Upper-case" /></td>
                            <td style="width: 10px;"></td>
                            <td><asp:CheckBox runat="server" ID="NumberChars" text="Numbers" /></td>
                        </tr>
                    </table>

                     <table>
                        <tr>
                            <td><asp:CheckBox runat="server" ID="IncludeHigherAlphaRatio" text="Include higher ratio of alphanumerics vs special characters" /></td>
                        </tr>
                    </table>
                    <table>
                        <tr>
                            <td><asp:CheckBox runat="server" ID="IncludeAmbiguousChars" text="Include ambiguous alphanumerics (I, l, o, 0 and 1)" /></td>
                        </tr>
                    </table>
                     <br />
                    Exclude the following characters and numerics<br />
                    <asp:TextBox runat="server" ID="PG_ExcludeChars" Width="250px" MaxLength="30" />

                <br />
                
                <table>
                    <tr>
                    
                        <td><asp:CheckBox runat="server" ID="IncludeSpecialChars" text="Include the following special characters" /></td>
                        </tr>
                        <tr>
                            <td><asp:TextBox runat="server" ID="SpecialChars" 
                                Width="250px" MaxLength="30" /></td>
                        </tr>
                        <tr>
                            <td><br /><asp:CheckBox runat="server" ID="IncludeBrackets" text="Include the following brackets" /></td>
                        </tr>
                        <tr>
                            <td><asp:TextBox runat="server" ID="BracketChars" 
                                Width="250px" MaxLength="15" />
                                </td>
                    </tr>
                </table>
              
                <asp:CheckBox runat="server" ID="GeneratePattern" text="Generate based on a pattern of upper and lowercase letters, and numbers" AutoPostBack="true" /><br />
                    <asp:TextBox runat="server" ID="Pattern" 
                        Width="250px" MaxLength="30" /><br />
                    l for Lowercase, u for uppercase, n for numbers and s for special characters i.e. ullllnnnnssss
                </fieldset>                    
            </div>

        </telerik:RadPageView>

    <!-- End of Alphanumerics & Special Characters Tab -->

    <!-- Beginning of Word Phrases Tab -->
        <telerik:RadPageView runat="server" ID="WordPhrasePage">
        <div style="padding: 15px;">
        
            <asp:CheckBox runat="server" ID="IncludeWordPhrases" text="Include Word Phrases" AutoPostBack="true" onclick="ToggleWordPhraseValidation(this);" />
            
            <table>
                        <tr>
                            <td style="width: 150px;">Number of Words in Phrase : </td>
                            <td><asp:TextBox runat="server" ID="NumberOfWords" 
                                    Width="50px" /></td>
                        </tr>
                        <tr>
                            <td style="width: 150px;">Maximum Word Length : </td>
                            <td><asp:TextBox runat="server" ID="MaxWordLength" 
                                    Width="50px" /></td>
                        </tr>
            </table>
                    
                     
             
                <table style="width: 100%;">
                    <tr>
                        <td colspan="2">
                            Add words randomly into Passwords</td>
                    </tr>
                </table>

            <table>
                             
                    <tr>
                        <td>
                       
                            <asp:RadioButtonList runat="server" ID="PrefixAppend" 
                                RepeatDirection="Vertical" AutoPostBack="false">
                                <Items>
                                    <asp:ListItem Text="Prefix Words to Alphanumerics & Special Characters" Value="P"></asp:ListItem>
                                    <asp:ListItem Text="Append Words to Alphanumerics & Special Characters" Value="A"></asp:ListItem>
                                    <asp:ListItem Text="Insert Randomly into Alphanumerics & Special Characters" Value="I"></asp:ListItem>
                                </Items>
                            </asp:RadioButtonList>

                        </td>                        
                    </tr>
                     </table>
                    <br />
                        <table style="width: 100%;">        
                    <tr>
                        <td colspan="2">
                            If multiple words - How do we want them to be separated?</td>
                    </tr>
                </table>
                <table width="100%">        
                    <tr>
                        <td>
                       
                            <asp:RadioButtonList runat="server" ID="SeparateWords" 
                                RepeatDirection="Vertical" AutoPostBack="false">
                               <Items>
                                    <asp:ListItem Text="Separate Words with Dashes" Value="D"></asp:ListItem>
                                    <asp:ListItem Text="Separate Words with Spaces" Value="S"></asp:ListItem>
                                    <asp:ListItem Text="No Separation" Value="N"></asp:ListItem>
                                </Items>
                            </asp:RadioButtonList>
                </fieldset>
                </td>               
            </tr>
            </table>  
                                          
        </div>                                                        
        </telerik:RadPageView>

    <!-- End of Word Phrases Tab -->
    </telerik:RadMultiPage> 
        <div runat="server" id="ButtonDiv" style="width: 757px; text-align: right; float: left; padding-top: 8px;">
            <asp:LinkButton runat="server" ID="SaveButton" CssClass="stLink2" CausesValidation="True" 
                ToolTip="Save the password generation options" OnClientClick="return checkPageValid()" Text="Save" />
            <asp:LinkButton runat="server" ID="CancelButton" CssClass="stLink2" CausesValidation="False" Text="Cancel" />
        </div>
        <div style="width: 321px; text-align: right; float: left;"></div>
        </div>
        </div>
    </telerik:RadAjaxPanel>

    </div>
    <asp:RegularExpressionValidator ID="NumberPasswords_ExpressionValidator" 
            runat="server" 
            ControlToValidate="NoPasswords" Display="None" 
            ValidationExpression="\b\d+\b" 
            ErrorMessage="Please enter a positive integer value for Number of Passwords - Generate Passwords Tab" />
    <asp:RequiredFieldValidator ID="NumberPasswords_RequiredFieldValidator" 
            runat="server" ControlToValidate="NoPasswords" 
            Display="None" ErrorMessage="Number of Passwords is a required field - Generate Passwords Tab" />
    
    <asp:RegularExpressionValidator ID="AS_MinLength_ExpressionsValidator" runat="server" ControlToValidate="MinLength" Display="none" ValidationExpression="\b\d+\b" ErrorMessage="Please enter a positive integer value for Min Length - Alpha & Numerics Tab" />
    <asp:RegularExpressionValidator ID="AS_MaxLength_ExpressionValidator" runat="server" ControlToValidate="MaxLength" Display="none" ValidationExpression="\b\d+\b" ErrorMessage="Please enter a positive integer value for Max Length - Alpha & Numerics Tab" />
    <asp:RequiredFieldValidator ID="AS_MinLength_RequiredFieldValidator" runat="server" ControlToValidate="MinLength" Display="none" ErrorMessage="Min Length is a required field - Alpha & Numerics Tab" />
    <asp:RequiredFieldValidator ID="AS_MaxLength_RequiredFieldValidator" runat="server" ControlToValidate="MaxLength" Display="none" ErrorMessage="Max Length is a required field - Alpha & Numerics Tab" />

    <asp:RegularExpressionValidator ID="WP_NumberWords_RegularExpressionValidator" 
            runat="server" 
            ControlToValidate="NumberOfWords" Display="None" 
            ValidationExpression="\b\d+\b" 
            ErrorMessage="Please enter a positive integer value for Number Of Words - Word Phrases Tab" />
    <asp:RegularExpressionValidator ID="WP_MaximumWords_RegularExpressionValidator" 
            runat="server" 
            ControlToValidate="MaxWordLength" Display="None" 
            ValidationExpression="\b\d+\b" 
            ErrorMessage="Please enter a positive integer value for Maximum Word Length - Word Phrases Tab" />
    <asp:RequiredFieldValidator ID="WP_NumberWords_RequiredFieldValidator" 
            runat="server" ControlToValidate="NumberOfWords" 
            Display="None" 
            ErrorMessage="Number Of Words is a required field - Word Phrases Tab" />
    <asp:RequiredFieldValidator ID="WP_MaximumWords_RequiredFieldValidator" 
            runat="server" ControlToValidate="MaxWordLength" 
            Display="None" 
            ErrorMessage="Maximum Word Length is a required field - Word Phrases Tab" />
    
    <asp:RequiredFieldValidator ID="RequiredFieldValidator10" runat="server" ControlToValidate="GeneratorName" Display="none" 
        ErrorMessage="Password Generator Name is a required field" />    
    <asp:ValidationSummary ID="ValidationSummary1" runat="server" 
        ShowMessageBox="true" ShowSummary="False" />

    
 </form>
</body>
</html>
