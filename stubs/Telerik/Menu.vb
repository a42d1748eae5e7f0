' Stand-in for Telerik UI for ASP.NET AJAX (no registry serves it), written from the host page's
' calls. This file: RadMenu and its items, as used for the grid rows' action menus: an item with
' children opens its group on click; any other enabled item calls the page's OnClientItemClicking
' function and, unless that cancels, posts back and raises ItemClick with that item.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Linq
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum AnimationType
        None
        OutQuint
    End Enum

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    Public Class MenuItemGroupSettings
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
    End Class

    Public Class RadMenuItem
        Inherits WebControl

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String = ""
        ''' <summary>
        ''' HoveredImageUrl, ExpandedImageUrl and FocusedCssClass are never rendered here, while
        ''' Telerik swaps the image on hover or expand and applies the class on focus.
        ''' </summary>
        Public Property HoveredImageUrl As String = ""
        Public Property ExpandedImageUrl As String = ""
        Public Property FocusedCssClass As String = ""
        Public Property PostBack As Boolean = True
        Public ReadOnly Property GroupSettings As New MenuItemGroupSettings
        Public ReadOnly Property Items As New RadMenuItemCollection
    End Class

    Public Class RadMenuItemCollection
        Inherits Collection(Of RadMenuItem)
    End Class

    Public Class RadMenuEventArgs
        Inherits EventArgs

        Public Sub New(item As RadMenuItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As RadMenuItem
    End Class

    ''' <summary>
    ''' Renders nested lists. The postback argument is the clicked item's path of indexes ("0:2");
    ''' the items themselves are not kept in view state, so the owner rebuilds them (the grid binds
    ''' its rows again on every postback) before the event is raised.
    ''' </summary>
    Public Class RadMenu
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Public ReadOnly Property Items As New RadMenuItemCollection
        Public Property Skin As String = ""
        Public Property OnClientItemClicking As String = ""
        ''' <summary>
        ''' ClickToOpen is ignored: a group opens only on click here, while Telerik opens it on
        ''' hover unless ClickToOpen is true.
        ''' </summary>
        Public Property ClickToOpen As Boolean
        ''' <summary>
        ''' ExpandAnimation and CollapseAnimation are never read, so groups show and hide at once,
        ''' where Telerik animates them by Type and Duration.
        ''' </summary>
        Public ReadOnly Property ExpandAnimation As New AnimationSettings
        Public ReadOnly Property CollapseAnimation As New AnimationSettings

        Public Event ItemClick(sender As Object, e As RadMenuEventArgs)

        Public Function FindItemByText(text As String) As RadMenuItem
            Return AllItems(Items).FirstOrDefault(Function(item) item.Text = text)
        End Function

        Private Shared Iterator Function AllItems(list As RadMenuItemCollection) As IEnumerable(Of RadMenuItem)
            For Each item As RadMenuItem In list
                Yield item
                For Each child As RadMenuItem In AllItems(item.Items)
                    Yield child
                Next
            Next
        End Function

        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim item As RadMenuItem = Nothing
            Dim list As RadMenuItemCollection = Items
            For Each part As String In eventArgument.Split(":"c)
                Dim index As Integer
                If Not Integer.TryParse(part, index) OrElse index < 0 OrElse index >= list.Count Then Return
                item = list(index)
                list = item.Items
            Next
            If item IsNot Nothing AndAlso item.Enabled Then RaiseEvent ItemClick(Me, New RadMenuEventArgs(item))
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ClientHelpers.Register(Page)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadMenu RadMenu_" & Skin)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            RenderGroup(writer, Items, "", "rmRootGroup", "")
        End Sub

        Private Sub RenderGroup(writer As HtmlTextWriter, list As RadMenuItemCollection, path As String, cssClass As String, style As String)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, cssClass)
            writer.AddAttribute(HtmlTextWriterAttribute.Style, "list-style:none;margin:0;padding:0;" & style)
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For i As Integer = 0 To list.Count - 1
                Dim item As RadMenuItem = list(i)
                Dim itemPath As String = path & i
                item.Attributes.AddAttributes(writer)
                writer.AddStyleAttribute("position", "relative")
                If item.ToolTip <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Title, item.ToolTip, True)
                writer.AddAttribute(HtmlTextWriterAttribute.Class, If(item.Enabled, "rmItem", "rmItem rmDisabled"))
                writer.RenderBeginTag(HtmlTextWriterTag.Li)
                writer.AddAttribute(HtmlTextWriterAttribute.Href, "#")
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rmLink")
                writer.AddAttribute(HtmlTextWriterAttribute.Onclick, ClickScript(item, itemPath), True)
                If Not item.Enabled Then writer.AddStyleAttribute("opacity", "0.5")
                writer.RenderBeginTag(HtmlTextWriterTag.A)
                If item.ImageUrl <> "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, ResolveUrl(item.ImageUrl))
                    writer.AddAttribute(HtmlTextWriterAttribute.Alt, "")
                    writer.AddAttribute(HtmlTextWriterAttribute.Class, "rmLeftImage")
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.RenderEndTag()
                End If
                If item.Text <> "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Class, "rmText")
                    writer.RenderBeginTag(HtmlTextWriterTag.Span)
                    writer.WriteEncodedText(item.Text)
                    writer.RenderEndTag()
                End If
                writer.RenderEndTag()
                If item.Items.Count > 0 Then
                    RenderGroup(writer, item.Items, itemPath & ":", "rmGroup", String.Format(
                        "display:none;position:absolute;left:0;top:100%;margin:{1}px 0 0 {0}px;z-index:10000;padding:2px;background-color:#fff;color:#000;border:1px solid #ccc;white-space:nowrap;",
                        item.GroupSettings.OffsetX, item.GroupSettings.OffsetY))
                End If
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub

        Private Function ClickScript(item As RadMenuItem, itemPath As String) As String
            If item.Items.Count > 0 Then Return "return tkToggle(this);"
            If Not item.Enabled Then Return "return false;"
            Dim postBack As String = If(item.PostBack, Page.ClientScript.GetPostBackEventReference(Me, itemPath) & ";", "")
            Return "if(tkFire(" & Literal(OnClientItemClicking) & ",document.getElementById(" & Literal(ClientID) & ")," &
                Literal(item.Text) & "," & Literal(item.Value) & ")){" & postBack & "}return false;"
        End Function
    End Class

End Namespace
