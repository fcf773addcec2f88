' Stand-in for Telerik's Telerik.Web.UI controls, which no package registry serves: only the types
' and members that the edit page calls. A tab strip posts back the tab clicked and selects its page
' view in the multipage named by MultiPageID; the multipage renders every page view and shows only
' the selected one. Full postbacks stand in for the AJAX partial updates.
Namespace Telerik.Web.UI

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadScriptManager
        Inherits Control

        ''' <summary>
        ''' The timeout is only stored: this stub makes no asynchronous postbacks, so it never
        ''' applies.
        ''' </summary>
        Public Property AsyncPostBackTimeout As Integer
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection()
    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    Public Class RadAjaxManager
        Inherits Control
        Implements IAttributeAccessor

        Private ReadOnly attributes As New Dictionary(Of String, String)
        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

        Public Function GetAttribute(key As String) As String Implements IAttributeAccessor.GetAttribute
            Dim value As String = Nothing
            attributes.TryGetValue(key, value)
            Return value
        End Function

        Public Sub SetAttribute(key As String, value As String) Implements IAttributeAccessor.SetAttribute
            attributes(key) = value
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class RadTab
        Inherits Control

        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits List(Of RadTab)
    End Class

    Public Class RadTabStrip
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property Orientation As TabStripOrientation
        Public Property MultiPageID As String
        ''' <summary>
        ''' Skin and Orientation are only stored. The tab strip renders the same plain list whatever
        ''' they hold, where Telerik's control styles and lays itself out by them.
        ''' </summary>
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New RadTabCollection()

        Public Property SelectedIndex As Integer
            Get
                Return CInt(If(ViewState("SelectedIndex"), 0))
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            If CausesValidation Then Page.Validate()
            SelectedIndex = CInt(eventArgument)
            DirectCast(NamingContainer.FindControl(MultiPageID), RadMultiPage).SelectedIndex = SelectedIndex
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For index = 0 To Tabs.Count - 1
                If index = SelectedIndex Then writer.AddAttribute(HtmlTextWriterAttribute.Class, "rtsSelected")
                writer.RenderBeginTag(HtmlTextWriterTag.Li)
                writer.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(Me, index.ToString(), True))
                writer.RenderBeginTag(HtmlTextWriterTag.A)
                writer.WriteEncodedText(Tabs(index).Text)
                writer.RenderEndTag()
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub
    End Class

    Public Class RadMultiPage
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return CInt(If(ViewState("SelectedIndex"), 0))
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property
    End Class

    Public Class RadPageView
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            Dim multiPage = DirectCast(Parent, RadMultiPage)
            If multiPage.Controls.OfType(Of RadPageView)().ToList().IndexOf(Me) <> multiPage.SelectedIndex Then
                writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
            End If
        End Sub

        ' The content keeps its own layout: Mono's text areas would begin with the writer's indent.
        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim indent = writer.Indent
            writer.Indent = 0
            MyBase.RenderContents(writer)
            writer.Indent = indent
        End Sub
    End Class

End Namespace
