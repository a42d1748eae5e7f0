' Stand-in for Telerik UI for ASP.NET AJAX (no registry serves it), written from the host page's
' calls. This file: RadAjaxManager, RadAjaxPanel, RadCodeBlock, RadScriptManager, RadDockLayout,
' RadDockZone, RadDock, RadToolTip, SkinRegistrar and the small client script the controls share.
' Everything posts back in full through ASP.NET's own __doPostBack; there is no client framework.
Imports System.Collections.ObjectModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web

    Public NotInheritable Class SkinRegistrar

        Private Sub New()
        End Sub

        Public Shared Function GetWebResourceUrl(page As Page, type As Type, resourceName As String) As String
            Return page.ClientScript.GetWebResourceUrl(type, resourceName)
        End Function

    End Class

End Namespace

Namespace Telerik.Web.UI.Dock

    Public Enum DefaultCommands
        None
        All
    End Enum

End Namespace

Namespace Telerik.Web.UI

    ''' <summary>The client helpers behind the menus, combos and tooltips, registered once a page.</summary>
    Friend Module ClientHelpers

        ' tkFire calls a page handler as handler(sender, eventArgs) and tells whether it let the
        ' action go on; tkToggle opens or closes a menu item's group; tkTip shows a tooltip while
        ' the pointer is over its target or over the tooltip itself.
        Private Const Script As String =
            "function tkFire(h,s,t,v){var c=false,f=window[h],a={get_item:function(){return {get_text:function(){return t;},get_value:function(){return v;}};},set_cancel:function(x){c=x;}};" &
            "if(typeof f=='function')f(s,a);return !c;}" & vbLf &
            "function tkToggle(a){var g=a.parentNode.getElementsByTagName('ul')[0];g.style.display=g.style.display=='none'?'block':'none';return false;}" & vbLf &
            "function tkTip(tid,pid){var t=document.getElementById(tid),p=document.getElementById(pid),h;if(!t||!p)return;document.body.appendChild(p);" &
            "function show(){clearTimeout(h);var r=t.getBoundingClientRect();p.style.left=(r.left+window.pageXOffset)+'px';p.style.top=(r.bottom+window.pageYOffset+4)+'px';p.style.display='block';}" &
            "function hide(){h=setTimeout(function(){p.style.display='none';},300);}" &
            "t.onmouseover=show;t.onmouseout=hide;p.onmouseover=show;p.onmouseout=hide;}" & vbLf

        Friend Sub Register(page As Page)
            page.ClientScript.RegisterClientScriptBlock(GetType(ClientHelpers), "tk", Script, True)
        End Sub

        ''' <summary>A single-quoted JavaScript string literal; the attribute that holds it is HTML-encoded.</summary>
        Friend Function Literal(value As String) As String
            Return "'" & HttpUtility.JavaScriptStringEncode(value) & "'"
        End Function

    End Module

    Public Enum RenderMode
        Classic
        Native
    End Enum

    Public Enum DockMode
        [Default]
        Docked
    End Enum

    Public Enum DockHandle
        TitleBar
        None
    End Enum

    Public Enum ToolTipRelativeDisplay
        Mouse
        Element
    End Enum

    Public Enum ToolTipPosition
        BottomCenter
    End Enum

    Public Class AjaxRequestEventArgs
        Inherits EventArgs

        Public Sub New(argument As String)
            Me.Argument = argument
        End Sub

        Public ReadOnly Property Argument As String
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String = ""
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits Collection(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String = ""
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxSettingsCollection
        Inherits Collection(Of AjaxSetting)
    End Class

    ''' <summary>
    ''' Renders nothing. A postback aimed at its UniqueID (__doPostBack('RadAjaxManager1', arg))
    ''' raises AjaxRequest with that argument. The settings are kept; every request is a full postback.
    ''' </summary>
    Public Class RadAjaxManager
        Inherits WebControl
        Implements IPostBackEventHandler

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        Public Event AjaxRequest(sender As Object, e As AjaxRequestEventArgs)

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ' Makes sure the page carries __doPostBack for the page script that calls the manager.
            Page.ClientScript.GetPostBackEventReference(Me, "")
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub

        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent AjaxRequest(Me, New AjaxRequestEventArgs(eventArgument))
        End Sub
    End Class

    ''' <summary>A plain panel: its content posts back in full like the rest of the page.</summary>
    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ''' <summary>Renders its content and code blocks where it stands, head included.</summary>
    Public Class RadCodeBlock
        Inherits Control
    End Class

    ''' <summary>
    ''' A ScriptManager, so that ScriptManager.RegisterStartupScript finds one on the page and, with
    ''' no asynchronous postback, hands the script to Page.ClientScript. Partial rendering is off and
    ''' the Microsoft Ajax scripts are not registered: every postback is a full one.
    ''' </summary>
    Public Class RadScriptManager
        Inherits ScriptManager

        Public Sub New()
            EnablePartialRendering = False
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            ' The base class would register the Microsoft Ajax client library here.
        End Sub
    End Class

    Public Class RadDockLayout
        Inherits Control

        Public Property Skin As String = ""
        Public Property RenderingMode As RenderMode
    End Class

    Public Class RadDockZone
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property Orientation As Orientation
    End Class

    ''' <summary>
    ''' A naming container whose ContentTemplate is instantiated into it the moment it is set, so
    ''' the fields that the template assigns exist before any Init and before Page_Load.
    ''' </summary>
    Public Class RadDock
        Inherits WebControl
        Implements INamingContainer

        Private _contentTemplate As ITemplate

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property Title As String = ""
        Public Property DockMode As DockMode
        Public Property DockHandle As DockHandle
        Public Property DefaultCommands As Dock.DefaultCommands
        Public Property AllowedZones As String() = New String() {}

        Public Property ContentTemplate As ITemplate
            Get
                Return _contentTemplate
            End Get
            Set(value As ITemplate)
                _contentTemplate = value
                Controls.Clear()
                If value IsNot Nothing Then value.InstantiateIn(Me)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Renders Text (HTML) hidden, and shows it under the control named by TargetControlID (looked
    ''' up in the tooltip's naming container) while the pointer is over either. Nothing renders
    ''' while Text is empty.
    ''' </summary>
    Public Class RadToolTip
        Inherits WebControl

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public Property TargetControlID As String = ""
        Public Property RelativeTo As ToolTipRelativeDisplay
        Public Property Position As ToolTipPosition
        Public Property Skin As String = ""
        Public Property Sticky As Boolean

        Public Property Text As String
            Get
                Return If(CStr(ViewState("Text")), "")
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If Text = "" Then Return
            Dim target As Control = NamingContainer.FindControl(TargetControlID)
            Dim targetId As String = If(target Is Nothing, TargetControlID, target.ClientID)
            ClientHelpers.Register(Page)
            Page.ClientScript.RegisterStartupScript(GetType(RadToolTip), ClientID,
                "tkTip(" & Literal(targetId) & "," & Literal(ClientID) & ");", True)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddStyleAttribute("display", "none")
            writer.AddStyleAttribute("position", "absolute")
            writer.AddStyleAttribute("z-index", "10000")
            writer.AddStyleAttribute("background-color", "#fff")
            writer.AddStyleAttribute("border", "1px solid #999")
            writer.AddStyleAttribute("padding", "6px")
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            If Text <> "" Then MyBase.Render(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.Write(Text)
        End Sub
    End Class

End Namespace
