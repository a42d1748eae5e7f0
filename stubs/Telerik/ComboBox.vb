' Stand-in for Telerik UI for ASP.NET AJAX (no registry serves it), written from the host page's
' calls. This file: RadComboBox and its items, rendered as a <select> whose options post the item
' index, so that items sharing a Value stay apart.
Imports System.Collections
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Linq
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum RadComboBoxFilter
        None
        ''' <summary>
        ''' Telerik's RadComboBoxFilter also has StartsWith; this stub has only None and Contains.
        ''' </summary>
        Contains
    End Enum

    Public Class RadComboBoxItem
        Inherits WebControl

        Public Property Text As String = ""
        Public Property Value As String = ""
        Public Property ImageUrl As String = ""
    End Class

    Public Class RadComboBoxItemCollection
        Inherits Collection(Of RadComboBoxItem)
    End Class

    ''' <summary>
    ''' These arguments carry nothing in this stub, while Telerik's give the new and old Text and
    ''' Value.
    ''' </summary>
    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Items added in code are kept in view state. With no item chosen the first one counts as
    ''' selected, as a select element shows it. With AutoPostBack a change posts back and raises
    ''' SelectedIndexChanged; OnClientSelectedIndexChanging names a page function that can cancel it.
    ''' </summary>
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Select)
        End Sub

        Public ReadOnly Property Items As New RadComboBoxItemCollection
        Public Property Skin As String = ""
        Public Property AutoPostBack As Boolean
        ''' <summary>
        ''' CausesValidation is never read, so a change posts back without page validation, unlike
        ''' Telerik.
        ''' </summary>
        Public Property CausesValidation As Boolean = True
        Public Property MaxHeight As Unit
        ''' <summary>
        ''' Filter, AllowCustomText and MarkFirstMatch are ignored, as a select takes no typed text,
        ''' whereas Telerik's box lets the user type to filter, enter custom text or jump to the
        ''' first match.
        ''' </summary>
        Public Property Filter As RadComboBoxFilter
        Public Property AllowCustomText As Boolean
        Public Property MarkFirstMatch As Boolean
        Public Property OnClientSelectedIndexChanging As String = ""

        Public Event SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)

        ''' <summary>
        ''' Private here, while Telerik's SelectedIndex is public.
        ''' </summary>
        Private ReadOnly Property SelectedIndex As Integer
            Get
                Dim index As Integer = CInt(If(ViewState("Index"), -1))
                If index >= 0 AndAlso index < Items.Count Then Return index
                Return If(Items.Count > 0, 0, -1)
            End Get
        End Property

        Public ReadOnly Property SelectedItem As RadComboBoxItem
            Get
                Return If(SelectedIndex < 0, Nothing, Items(SelectedIndex))
            End Get
        End Property

        ''' <summary>Setting a value that no item has leaves no item chosen, so the first one shows.</summary>
        Public Property SelectedValue As String
            Get
                Return If(SelectedItem Is Nothing, "", SelectedItem.Value)
            End Get
            Set(value As String)
                ViewState("Index") = Items.IndexOf(Items.FirstOrDefault(Function(item) item.Value = value))
            End Set
        End Property

        Protected Overrides Function SaveViewState() As Object
            Dim list As New ArrayList
            For Each item As RadComboBoxItem In Items
                list.AddRange(New String() {item.Text, item.Value, item.ToolTip, item.ImageUrl, If(item.Font.Italic, "i", "")})
            Next
            Return New Pair(MyBase.SaveViewState(), list)
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim state As Pair = DirectCast(savedState, Pair)
            MyBase.LoadViewState(state.First)
            Dim list As ArrayList = DirectCast(state.Second, ArrayList)
            Items.Clear()
            For i As Integer = 0 To list.Count - 1 Step 5
                Dim item As New RadComboBoxItem With {.Text = CStr(list(i)), .Value = CStr(list(i + 1)), .ToolTip = CStr(list(i + 2)), .ImageUrl = CStr(list(i + 3))}
                If CStr(list(i + 4)) <> "" Then item.Font.Italic = True
                Items.Add(item)
            Next
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If AutoPostBack AndAlso OnClientSelectedIndexChanging <> "" Then ClientHelpers.Register(Page)
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If Not AutoPostBack Then Return
            Dim postBack As String = Page.ClientScript.GetPostBackEventReference(Me, "") & ";"
            If OnClientSelectedIndexChanging <> "" Then
                ' A cancelled change puts the rendered selection back and does not post.
                postBack = "var o=this.options[this.selectedIndex];if(tkFire(" & Literal(OnClientSelectedIndexChanging) &
                    ",this,o.text,o.getAttribute('data-value'))){" & postBack & "}else{this.selectedIndex=" & SelectedIndex & ";}"
            End If
            writer.AddAttribute(HtmlTextWriterAttribute.Onchange, postBack, True)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For i As Integer = 0 To Items.Count - 1
                Dim item As RadComboBoxItem = Items(i)
                writer.AddAttribute(HtmlTextWriterAttribute.Value, i.ToString())
                writer.AddAttribute("data-value", item.Value, True)
                If item.ToolTip <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Title, item.ToolTip, True)
                If i = SelectedIndex Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
                item.ControlStyle.AddAttributesToRender(writer)
                writer.RenderBeginTag(HtmlTextWriterTag.Option)
                writer.WriteEncodedText(item.Text)
                writer.RenderEndTag()
            Next
        End Sub

        Private Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim index As Integer
            If Not Integer.TryParse(postCollection(postDataKey), index) OrElse index < 0 OrElse index >= Items.Count OrElse index = SelectedIndex Then Return False
            ViewState("Index") = index
            Return True
        End Function

        Private Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub
    End Class

End Namespace
