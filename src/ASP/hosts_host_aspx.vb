Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP

    ''' <summary>
    ''' Builds the control tree of host.aspx on top of hosts_host. Every field assigned below, such
    ''' as Me.Reason, Me.Credentials and Me.RadGrid1, is declared in the inherited type, so handler
    ''' code there works on these same instances.
    ''' </summary>
    Public Class hosts_host_aspx
        Inherits Global.hosts_host
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances, so the work in the constructor runs once per type, not once
        ''' per request.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Shared holder for the page's static text resource. The first constructor call fills it,
        ''' and FrameworkInitialize passes it to SetStringResourcePointer. Every offset and length
        ''' given to CreateResourceBasedLiteralControl and WriteUTF8ResourceString indexes into this
        ''' one object, so the offsets in this class only line up with the resource read here.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Shared holder for the wrapped dependency list built from the two page paths. The
        ''' constructor computes it once, and FrameworkInitialize reuses it for every instance, so
        ''' each response adds the same object instead of rebuilding the list.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request, for each new page instance. The base constructor runs first. The
        ''' shared block below runs only while __initialized is False, so from the second instance
        ''' on, construction only assigns the virtual path.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The page's app-relative path is fixed before any control exists. Later resolution of
            ' "~" URLs, such as "~/images/red-info-16.png" and "~/App_Themes/stylesheet-8000.css",
            ' is then made relative to this page's location under ~/hosts/.
            Me.AppRelativeVirtualPath = "~/hosts/host.aspx"
            ' The first instance loads the string resource and the dependency list into shared
            ' fields. Later instances reuse them.
            If (hosts_host_aspx.__initialized = False) Then
                ' The resource must be read before __initialized becomes True further down. Later
                ' instances skip this whole block and rely on the shared field already holding it.
                hosts_host_aspx.__stringResource = Me.ReadStringResource()
                ' dependencies(1) declares two slots, indexes 0 and 1, one for each file below.
                Dim dependencies(1) As String
                ' Slot 0 names the page markup itself.
                dependencies(0) = "~/hosts/host.aspx"
                ' Slot 1 names the file with the page path plus ".vb".
                dependencies(1) = "~/hosts/host.aspx.vb"
                ' The wrapped list is added to every response in FrameworkInitialize, so both
                ' files are tracked as dependencies of this page.
                hosts_host_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set last in the block, after both shared fields have values. An instance that
                ' finds True here therefore reads fields already assigned by an earlier instance.
                hosts_host_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' False matches AutoEventWireup="false". Methods such as Page_Load are not hooked by name,
        ''' so any lifecycle or control handler must be attached with Handles or AddHandler, as the
        ''' grid menus and anchors are here.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the first stylesheet link in the head. HtmlLink resolves the "~" in Href against
        ''' the application root when it renders, so the link stays correct whether the site runs at
        ''' the root or under a virtual directory.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            ' HtmlLink has no typed properties for rel or type, so both are written through the
            ' attribute accessor and render exactly as given.
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the second stylesheet link. It is added to the head after the first one, so where
        ''' both sheets set the same property with equal specificity, the rules in Menu.Metro.css
        ''' win.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "~/App_Themes/Menu.Metro.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' An empty title element. Because it sits inside the server-side head, Page.Title writes
        ''' into it, so server code can set the browser title at runtime without changing markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim __ctrl As HtmlTitle
            __ctrl = New HtmlTitle()
            Return __ctrl
        End Function

        ''' <summary>
        ''' A Literal kept in Me.litHead with no text of its own. It renders only what server code
        ''' puts into Text. In its default mode that text goes into the head as markup, so content
        ''' assigned there must already be encoded where needed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim __ctrl As Literal
            __ctrl = New Literal()
            Me.litHead = __ctrl
            __ctrl.ID = "litHead"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds an unnamed code block for the head. No field refers to it and it has no ID, so
        ''' server code can only reach it by walking Head1.Controls. Its whole output comes from
        ''' __Render__control5.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As RadCodeBlock
            Dim __ctrl As RadCodeBlock
            __ctrl = New RadCodeBlock()
            ' RadCodeBlock renders through a delegate, so the inline expressions run at render
            ' time. No code blocks are added to the head's Controls collection, and that
            ' collection stays open to controls added at runtime.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control5))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Render delegate for the unnamed code block. It receives the writer used for the head.
        ''' parameterContainer is the code block itself and is not read here.
        ''' </summary>
        Private Sub __Render__control5(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Writes the resource in two slices around the skin URL: 349 bytes from offset 0, then
            ' 440 bytes from 349, ending at 789. The script block below starts at exactly 789, so
            ' the slices only make sense together with the resource loaded in the constructor.
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            ' The sprite URL is resolved from the Telerik assembly at render time. It lands inside
            ' the CSS url('...') between the two slices, so the order of these three writes cannot
            ' change.
            __w.Write(Telerik.Web.SkinRegistrar.GetWebResourceUrl(Me.Page, GetType(RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png"))
            Me.WriteUTF8ResourceString(__w, 349, 440, True)
        End Sub

        ''' <summary>
        ''' Builds the named code block that emits the page script. Unlike the unnamed block, it is
        ''' kept in Me.RadCodeBlock1 and has an ID, so server code can find it or change its Visible
        ''' state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
            Dim __ctrl As RadCodeBlock
            __ctrl = New RadCodeBlock()
            Me.RadCodeBlock1 = __ctrl
            __ctrl.ID = "RadCodeBlock1"
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Render delegate for RadCodeBlock1. Each ClientID read below goes through a field that is
        ''' assigned only when its control is built. Permalink, Reason and ProvideReason live inside
        ''' dock templates, so if any of them were still Nothing at render time, reading ClientID
        ''' would throw NullReferenceException.
        ''' </summary>
        Private Sub __RenderRadCodeBlock1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' The script slices run on from the style block: 789+716=1505, then 3307 bytes to
            ' 4812, then 5421 bytes to 10233. Each ClientID is written between two slices, so the
            ' script text and the inserted IDs must stay in this order.
            Me.WriteUTF8ResourceString(__w, 789, 716, True)
            ' Real ClientIDs are written rather than fixed strings. Controls inside docks and
            ' grids get prefixed client IDs, and the script always targets the ID the control
            ' actually received.
            __w.Write(Me.Permalink.ClientID)
            Me.WriteUTF8ResourceString(__w, 1505, 3307, False)
            ' RadAjaxManager1 sits directly in form1, not in a dock template, so this field is
            ' assigned as soon as form1 is built.
            __w.Write(Me.RadAjaxManager1.ClientID)
            Me.WriteUTF8ResourceString(__w, 4812, 5421, True)
            __w.Write(Me.Reason.ClientID)
            ' Closes the selector for Reason and empties its value. The rest of grabReason hides
            ' ProvideReason, so a fresh reason has to be typed after each call.
            __w.Write(""").val("""");" & vbCrLf & vbCrLf & "        var ProvideReason = '#' + '")
            __w.Write(Me.ProvideReason.ClientID)
            ' highlightReason shows ProvideReason and then focuses Reason. It is the client-side
            ' way to reveal the div that is rendered with display: none.
            __w.Write("';" & vbCrLf & "        $(ProvideReason).hide();" & vbCrLf & "    }" & vbCrLf & vbCrLf & "    function highlightReason() {" & vbCrLf & "        var reason = '#' + '")
            __w.Write(Me.ProvideReason.ClientID)
            __w.Write("';" & vbCrLf & "        $(reason).show();" & vbCrLf & vbCrLf & "        var reason = '#' + '")
            __w.Write(Me.Reason.ClientID)
            ' The last 508 bytes end at 10741, which is where the next head literal starts.
            Me.WriteUTF8ResourceString(__w, 10233, 508, True)
        End Sub

        ''' <summary>
        ''' Builds the server-side head. Once on the page it becomes Page.Header. It holds the two
        ''' stylesheets, the resource-based literals, the title, litHead and both code blocks, in
        ''' the order they are added below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim __ctrl As HtmlHead
            ' The "head" tag name passed to the constructor is the element name that renders.
            __ctrl = New HtmlHead("head")
            Me.Head1 = __ctrl
            __ctrl.ID = "Head1"
            ' The first stylesheet is built before the other locals are filled, and it is also
            ' added first, ahead of the second stylesheet.
            Dim __ctrl1 As HtmlLink = Me.__BuildControl__control2()
            Dim __ctrl2 As HtmlLink
            Dim __ctrl3 As HtmlTitle
            Dim __ctrl4 As Literal
            Dim __ctrl5 As RadCodeBlock
            Dim __ctrl6 As RadCodeBlock
            ' The order of AddParsedSubObject is the head's render order. Anything written into
            ' litHead at runtime lands after the stylesheets and title and before both code
            ' blocks.
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control3()
            __parser.AddParsedSubObject(__ctrl2)
            ' 327 bytes from 10741, ending at 11068. The next literal runs 869 bytes to 11937,
            ' where the BrowserBasedNotSupported span picks up.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10741, 327, True))
            ' The title is added after the first resource slice, so whatever head markup that
            ' slice holds renders before the title element.
            __ctrl3 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControllitHead()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11068, 869, True))
            __ctrl6 = Me.__BuildControlRadCodeBlock1()
            __parser.AddParsedSubObject(__ctrl6)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the script manager that the AJAX controls on this page rely on. It is added to
        ''' form1 ahead of RadAjaxManager1, so it is already on the page when the AJAX manager looks
        ''' for it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As RadScriptManager
            Dim __ctrl As RadScriptManager
            __ctrl = New RadScriptManager()
            Me.RadScriptManager1 = __ctrl
            __ctrl.ID = "RadScriptManager1"
            ' 3600 seconds, one hour, allowed for a partial postback before the client stops
            ' waiting.
            __ctrl.AsyncPostBackTimeout = 3600
            Return __ctrl
        End Function

        ''' <summary>
        ''' First update target of the setting raised through the manager. The string is matched
        ''' against the ID "RadGrid1" given in __BuildControlRadGrid1. A rename there must be
        ''' repeated here and in every other setting that names that grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid1"
            ' Inline renders the update wrapper as a span instead of a div, so the grid gains no
            ' extra block-level element in the layout.
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second target of the same setting. With both grids listed, one request raised through
        ''' RadAjaxManager1 returns fresh markup for the documents grid and the external links grid
        ''' in a single response.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid2"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the UpdatedControls collection of the manager's own setting with both grids,
        ''' documents grid first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control9()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AjaxUpdatedControl = Me.__BuildControl__control10()
            __ctrl.Add(__ctrl2)
        End Sub

        ''' <summary>
        ''' Builds the setting whose initiator is RadAjaxManager1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            ' Requests raised through the manager itself refresh both grids in one response.
            __ctrl.AjaxControlID = "RadAjaxManager1"
            ' The setting already owns its UpdatedControls collection, so the helper fills it in
            ' place instead of returning a new one.
            Me.__BuildControl__control8(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Target of the documents grid's own setting. Paging, sorting and filtering in that grid
        ''' come back as an AJAX update of just this grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid1"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control13()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' RadGrid1 is both the initiator and the only target. A page change or sort in the
        ''' documents grid therefore does not redraw RadGrid2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            __ctrl.AjaxControlID = "RadGrid1"
            Me.__BuildControl__control12(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Target of the links grid's own setting, also rendered inline.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            __ctrl.ControlID = "RadGrid2"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control16()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' RadGrid2 updates only itself, mirroring the RadGrid1 setting above, so the two grids
        ''' page and sort independently.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            __ctrl.AjaxControlID = "RadGrid2"
            Me.__BuildControl__control15(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            ' No render mode is set, so this wrapper keeps the default block mode, unlike the
            ' other settings.
            __ctrl.ControlID = "OpenDocumentButton"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control19()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Makes the OpenDocumentButton anchor an AJAX initiator. Its ServerClick, wired to
        ''' OpenDocument in __BuildControlOpenDocumentButton, runs in a partial postback. The anchor
        ''' is the only control this setting lists for update.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            __ctrl.AjaxControlID = "OpenDocumentButton"
            Me.__BuildControl__control18(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            ' Auto Launch refreshes only itself. Other parts of the page, Reason included, are not
            ' re-rendered by its AJAX response.
            __ctrl.ControlID = "RemoteSessionButton"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control22()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Makes the Auto Launch link an AJAX initiator, so its postback runs as a partial request
        ''' instead of a full page reload.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            __ctrl.AjaxControlID = "RemoteSessionButton"
            Me.__BuildControl__control21(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As AjaxUpdatedControl
            Dim __ctrl As AjaxUpdatedControl
            __ctrl = New AjaxUpdatedControl()
            ' Manual Launch likewise refreshes only itself. The SQL launch buttons have no setting
            ' of their own in this list.
            __ctrl.ControlID = "ManualRemoteSessionButton"
            __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As AjaxUpdatedControlsCollection)
            Dim __ctrl1 As AjaxUpdatedControl = Me.__BuildControl__control25()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Setting for the Manual Launch link. As with Auto Launch, the initiator and the target
        ''' are the same control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As AjaxSetting
            Dim __ctrl As AjaxSetting
            __ctrl = New AjaxSetting()
            __ctrl.AjaxControlID = "ManualRemoteSessionButton"
            Me.__BuildControl__control24(__ctrl.UpdatedControls)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As AjaxSettingsCollection)
            ' Six settings, each naming a control whose AJAX requests refresh the listed controls.
            ' Both sides are resolved by string ID and must match the control IDs exactly.
            Dim __ctrl1 As AjaxSetting = Me.__BuildControl__control7()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AjaxSetting = Me.__BuildControl__control11()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As AjaxSetting = Me.__BuildControl__control14()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As AjaxSetting = Me.__BuildControl__control17()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As AjaxSetting = Me.__BuildControl__control20()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As AjaxSetting = Me.__BuildControl__control23()
            __ctrl.Add(__ctrl6)
        End Sub

        ''' <summary>
        ''' Builds the page's single AJAX manager. Its AjaxSettings decide which postbacks are sent
        ''' as AJAX requests and which controls each one redraws. __BuildControl__control6 adds the
        ''' six settings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As RadAjaxManager
            Dim __ctrl As RadAjaxManager
            __ctrl = New RadAjaxManager()
            Me.RadAjaxManager1 = __ctrl
            ' ApplyStyleSheetSkin applies any StyleSheetTheme skin for this control type first, so
            ' the ID and the explicit values set afterwards override the skin. Most web controls
            ' in this class make the same call before their properties are set.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadAjaxManager1"
            ' Set through the attribute accessor, not a typed property. The timeout that governs
            ' partial postbacks is the 3600 on RadScriptManager1.
            CType(__ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            ' Settings are added after the ID is set, so the manager is fully identified before
            ' its list is filled.
            Me.__BuildControl__control6(__ctrl.AjaxSettings)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the heading label. Its text is not set here, so the heading stays empty until
        ''' server code assigns TitleLabel.Text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTitleLabel() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.TitleLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TitleLabel"
            ' The same class name is on the div that wraps this label in
            ' __BuildControl__control29, so homePageTitle rules apply at both levels.
            __ctrl.CssClass = "homePageTitle"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the only cell of the title table. It wraps TitleLabel in a div with 15 px of
        ''' right padding, and the opening and closing div tags are separate literals on either side
        ''' of the label.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Dim __ctrl1 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("<div class=""homePageTitle"" style=""padding-right: 15px;"">"))
            __ctrl1 = Me.__BuildControlTitleLabel()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("</div>"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the one cell to the row's Cells collection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control29()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the only row of the title table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.__BuildControl__control28(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the one row to the table's Rows collection.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As HtmlTableRowCollection)
            Dim __ctrl1 As HtmlTableRow = Me.__BuildControl__control27()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the server-side title table kept in Me.homePageTitle. Its one row and one cell
        ''' are added through the Rows and Cells collections rather than as literal markup, so
        ''' server code can reach each level.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhomePageTitle() As HtmlTable
            Dim __ctrl As HtmlTable
            __ctrl = New HtmlTable()
            Me.homePageTitle = __ctrl
            __ctrl.ID = "homePageTitle"
            ' The style attribute removes the table border.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Me.__BuildControl__control26(__ctrl.Rows)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the rule under the title. It is an empty div with class "line" at full width, and
        ''' its negative top margin pulls it 5 px up against the table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltitleLine() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.titleLine = __ctrl
            __ctrl.ID = "titleLine"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "line")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; margin-top: -5px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the red information icon inside SubscriptionAlert. It renders only when its
        ''' parent alert is made visible.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage5() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.Image5 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image5"
            __ctrl.ImageUrl = "~/images/red-info-16.png"
            ' AbsBottom aligns the icon's bottom with the bottom of the text line it sits in.
            __ctrl.ImageAlign = WebControls.ImageAlign.AbsBottom
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSubscriptionAlert() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.SubscriptionAlert = __ctrl
            __ctrl.ID = "SubscriptionAlert"
            ' An invisible control renders nothing. The alert only reaches the browser once the
            ' server sets Visible to True for the request.
            __ctrl.Visible = False
            ' Floats left with 20 px padding, so when shown the alert sits beside whatever follows
            ' it in the flow.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 20px; float: left;")
            Dim __ctrl1 As WebControls.Image
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                "))
            __ctrl1 = Me.__BuildControlImage5()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                &nbsp;Your license subscription for Remote Site Locations has expired prevent access to multiple features on this page." & vbCrLf & "            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the "Site Location" caption for the sessions dock. Captions on this page carry
        ''' fixed text, while the value labels beside them are left empty for server code to fill.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel2() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label2"
            __ctrl.Text = "Site Location"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the building icon next to the site location. As an ImageButton it submits the
        ''' form when clicked, and with CausesValidation False no validators run first. This builder
        ''' attaches no Click handler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton1() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            Me.ImageButton1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ImageButton1"
            __ctrl.ImageUrl = "~/images/black-building-16.png"
            __ctrl.CausesValidation = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value label for the site location in the sessions dock. No text is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSiteLocation2() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.SiteLocation2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SiteLocation2"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption for the session type value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel26() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label26 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label26"
            __ctrl.Text = "Session Type"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Visible value label for the session type, starting with empty text. The hidden
        ''' RemoteConnectionType label in form1 is a separate control with its own text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteConnectionTypeLabel() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.RemoteConnectionTypeLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RemoteConnectionTypeLabel"
            __ctrl.Text = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption for the credential picker below it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkedCredentialsLabel() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.LinkedCredentialsLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkedCredentialsLabel"
            __ctrl.Text = "Linked Credential(s)"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon shown beside the credential picker. It has no ImageUrl and starts hidden, so
        ''' nothing renders until server code sets both.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCredentialsNodeImage() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.CredentialsNodeImage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CredentialsNodeImage"
            __ctrl.ImageAlign = WebControls.ImageAlign.AbsMiddle
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the credential picker kept in Me.Credentials. It sits inside RemoteSessions_Div,
        ''' which is built only when RemoteSessionsDock instantiates its template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCredentials() As RadComboBox
            Dim __ctrl As RadComboBox
            __ctrl = New RadComboBox()
            Me.Credentials = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Credentials"
            ' The skin name must match a skin known to the Telerik library. Every control in this
            ' class that sets Skin uses Metro, except RadToolTip1, which uses Silk.
            __ctrl.Skin = "Metro"
            ' Picking a credential posts back at once, and with CausesValidation False no
            ' validators run first.
            __ctrl.AutoPostBack = True
            ' 350 px wide; the drop-down scrolls once its list passes 220 px.
            __ctrl.Width = New WebControls.Unit(350.0R, UnitType.Pixel)
            ' MaxHeight caps the open drop-down at 220 px. A longer list scrolls inside the
            ' drop-down instead of making it taller.
            __ctrl.MaxHeight = New WebControls.Unit(220.0R, UnitType.Pixel)
            __ctrl.CausesValidation = False
            __ctrl.Filter = RadComboBoxFilter.Contains
            ' AllowCustomText False limits the value to listed items. Filter Contains matches
            ' typed text anywhere in an item, and MarkFirstMatch False stops the first match from
            ' being auto-completed.
            __ctrl.AllowCustomText = False
            __ctrl.MarkFirstMatch = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption for the SQL credential picker.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLLinkedCredentialsLabel() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.SQLLinkedCredentialsLabel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SQLLinkedCredentialsLabel"
            __ctrl.Text = "SQL Linked Credential(s)"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the caption cell of the SQL credentials row: the caption label, then a literal
        ''' carrying the colon. The cell is 20 px high and top-aligned.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 20px; vertical-align: top;")
            Dim __ctrl1 As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControlSQLLinkedCredentialsLabel()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                : " & vbCrLf & "                                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' SQL counterpart of CredentialsNodeImage. It is also hidden and has no image until server
        ''' code sets both.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLCredentialsNodeImage() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.SQLCredentialsNodeImage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SQLCredentialsNodeImage"
            __ctrl.ImageAlign = WebControls.ImageAlign.AbsMiddle
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the SQL credential picker kept in Me.SQLCredentials. It sits in the
        ''' SQLServerCredentials row, so it renders only when that row is made visible.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLCredentials() As RadComboBox
            Dim __ctrl As RadComboBox
            __ctrl = New RadComboBox()
            Me.SQLCredentials = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SQLCredentials"
            __ctrl.Skin = "Metro"
            __ctrl.Width = New WebControls.Unit(350.0R, UnitType.Pixel)
            ' Same behaviour as Credentials: each SQL credential choice posts back immediately
            ' without validation.
            __ctrl.AutoPostBack = True
            __ctrl.MaxHeight = New WebControls.Unit(220.0R, UnitType.Pixel)
            __ctrl.CausesValidation = False
            __ctrl.Filter = RadComboBoxFilter.Contains
            __ctrl.AllowCustomText = False
            __ctrl.MarkFirstMatch = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the picker cell of the SQL credentials row: the node icon first, then the combo,
        ''' separated by whitespace literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 20px; vertical-align: top;")
            Dim __ctrl1 As WebControls.Image
            Dim __ctrl2 As RadComboBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControlSQLCredentialsNodeImage()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl2 = Me.__BuildControlSQLCredentials()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the two cells in order: caption cell, then picker cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As HtmlTableCellCollection)
            Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control33()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As HtmlTableCell = Me.__BuildControl__control34()
            __ctrl.Add(__ctrl2)
        End Sub

        ''' <summary>
        ''' Builds the SQL credentials row as a server-side HtmlTableRow. Literal markup in
        ''' RemoteSessions_Div opens and closes the table around it, and the row is added between
        ''' those literals, so its tr element renders inside that table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLServerCredentials() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            Me.SQLServerCredentials = __ctrl
            __ctrl.ID = "SQLServerCredentials"
            ' The hidden row skips both cells at render, SQL combo included. The combo still
            ' exists on the server and keeps its view state.
            __ctrl.Visible = False
            Me.__BuildControl__control32(__ctrl.Cells)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption for the session count.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel28() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label28 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label28"
            __ctrl.Text = "Total Remote Sessions"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value label for the session count. No text is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTotalSessions() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.TotalSessions = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "TotalSessions"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the browser-based notice as a span kept in Me.BrowserBasedNotSupported. Its whole
        ''' content is one resource slice.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlBrowserBasedNotSupported() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("span")
            Me.BrowserBasedNotSupported = __ctrl
            __ctrl.ID = "BrowserBasedNotSupported"
            ' Hidden through Visible, not CSS. The notice's markup is left out of the response
            ' entirely and client script cannot reveal it; only server code setting Visible to
            ' True brings it back.
            __ctrl.Visible = False
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' 983 bytes from 11937 hold the notice text, ending at 12920, where ProvideReason's
            ' first slice starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11937, 983, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Auto Launch icon as a plain HtmlImage kept in Me.LaunchImage, so server code
        ''' can swap its Src.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLaunchImage() As HtmlImage
            Dim __ctrl As HtmlImage
            __ctrl = New HtmlImage()
            Me.LaunchImage = __ctrl
            __ctrl.ID = "LaunchImage"
            ' A root-relative path, not "~". It is not resolved against the application path, so
            ' under a virtual directory it still points at the site root.
            __ctrl.Src = "/images/rsl_rdp_bw.png"
            __ctrl.Alt = ""
            ' No border and 8 px of right padding separate the icon from the link text that
            ' follows it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Auto Launch link. A LinkButton renders an anchor that posts back through
        ''' __doPostBack. Because RemoteSessionButton is named as an AJAX initiator, that postback
        ''' is sent as an AJAX request.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteSessionButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.RemoteSessionButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RemoteSessionButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As HtmlImage
            Dim __parser As IParserAccessor
            ' All four launch links share the 28 px height and the stLink2 class, so they line up
            ' the same whatever icon they carry.
            __ctrl.Height = New WebControls.Unit(28.0R, UnitType.Pixel)
            __ctrl1 = Me.__BuildControlLaunchImage()
            __parser = CType(__ctrl, IParserAccessor)
            ' The icon is the link's first child, so it renders inside the anchor ahead of the
            ' text.
            __parser.AddParsedSubObject(__ctrl1)
            ' The text follows the image inside the same link, so both are one click target.
            __parser.AddParsedSubObject(New LiteralControl("Auto Launch"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Manual Launch icon, kept in Me.ManualLaunchImage, styled like the Auto Launch icon.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlManualLaunchImage() As HtmlImage
            Dim __ctrl As HtmlImage
            __ctrl = New HtmlImage()
            Me.ManualLaunchImage = __ctrl
            __ctrl.ID = "ManualLaunchImage"
            __ctrl.Src = "/images/rsl_manual.png"
            __ctrl.Alt = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Manual Launch link. It has the same structure as the Auto Launch link and
        ''' differs only in ID, icon and text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlManualRemoteSessionButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.ManualRemoteSessionButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ManualRemoteSessionButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As HtmlImage
            Dim __parser As IParserAccessor
            __ctrl.Height = New WebControls.Unit(28.0R, UnitType.Pixel)
            __ctrl1 = Me.__BuildControlManualLaunchImage()
            __parser = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("Manual Launch"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon for the SQL Auto Launch link, kept in Me.SQLLaunchImage.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLLaunchImage() As HtmlImage
            Dim __ctrl As HtmlImage
            __ctrl = New HtmlImage()
            Me.SQLLaunchImage = __ctrl
            __ctrl.ID = "SQLLaunchImage"
            __ctrl.Src = "/images/rsl_sql_bw.png"
            __ctrl.Alt = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the SQL Auto Launch link. Its text is also "Auto Launch", so it differs from
        ''' RemoteSessionButton only by ID and icon.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteSessionSQLButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.RemoteSessionSQLButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RemoteSessionSQLButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As HtmlImage
            Dim __parser As IParserAccessor
            __ctrl.Height = New WebControls.Unit(28.0R, UnitType.Pixel)
            __ctrl1 = Me.__BuildControlSQLLaunchImage()
            __parser = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("Auto Launch"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon for the SQL Manual Launch link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLManualLaunchImage() As HtmlImage
            Dim __ctrl As HtmlImage
            __ctrl = New HtmlImage()
            Me.SQLManualLaunchImage = __ctrl
            __ctrl.ID = "SQLManualLaunchImage"
            __ctrl.Src = "/images/rsl_sql.png"
            __ctrl.Alt = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the SQL Manual Launch link. It shares the text "Manual Launch" with
        ''' ManualRemoteSessionButton, and only the ID and icon tell them apart.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlManualRemoteSessionSQLButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.ManualRemoteSessionSQLButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ManualRemoteSessionSQLButton"
            __ctrl.CssClass = "stLink2"
            __ctrl.CausesValidation = False
            Dim __ctrl1 As HtmlImage
            Dim __parser As IParserAccessor
            __ctrl.Height = New WebControls.Unit(28.0R, UnitType.Pixel)
            __ctrl1 = Me.__BuildControlSQLManualLaunchImage()
            __parser = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("Manual Launch"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Caption shown above the reason box inside ProvideReason.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel6() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label6 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label6"
            __ctrl.Text = "Provide a Reason"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the reason text box kept in Me.Reason. It is built inside ProvideReason, so it is
        ''' in the page markup even while that div is hidden by CSS.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlReason() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.Reason = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Reason"
            ' 347 px, close to the 350 px width of the credential combos above it.
            __ctrl.Width = New WebControls.Unit(347.0R, UnitType.Pixel)
            __ctrl.TextMode = TextBoxMode.SingleLine
            ' MaxLength only emits the input's maxlength attribute of 100. The posted Text is not
            ' truncated by the control, so server code cannot rely on it being 100 characters or
            ' fewer.
            __ctrl.MaxLength = 100
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the div that wraps the reason caption and text box. The head script looks it up
        ''' by its ClientID to show and hide it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlProvideReason() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.ProvideReason = __ctrl
            __ctrl.ID = "ProvideReason"
            ' Hidden by inline style rather than by Visible. The div and Reason are therefore
            ' always rendered, and client script can reveal them without a postback.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim __ctrl1 As Label
            Dim __ctrl2 As TextBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Slices continue 12920, 13371, 13729 and end at 14258, where RemoteSessions_Div
            ' begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12920, 451, True))
            __ctrl1 = Me.__BuildControlLabel6()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13371, 358, True))
            __ctrl2 = Me.__BuildControlReason()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13729, 529, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the div that holds every control of the sessions dock. Resource slices and text
        ''' literals write the table that lays them out; the only server-side table part is the
        ''' SQLServerCredentials row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteSessions_Div() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.RemoteSessions_Div = __ctrl
            ' TemplateControl is set so expressions inside the dock template resolve against this
            ' page.
            __ctrl.TemplateControl = Me
            __ctrl.ID = "RemoteSessions_Div"
            ' break-all lets long values, such as host or credential names, wrap at any character
            ' instead of widening the dock.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
            Dim __ctrl1 As Label
            Dim __ctrl2 As ImageButton
            Dim __ctrl3 As Label
            Dim __ctrl4 As Label
            Dim __ctrl5 As Label
            Dim __ctrl6 As Label
            Dim __ctrl7 As WebControls.Image
            Dim __ctrl8 As RadComboBox
            Dim __ctrl9 As HtmlTableRow
            Dim __ctrl10 As Label
            Dim __ctrl11 As Label
            Dim __ctrl12 As HtmlGenericControl
            Dim __ctrl13 As LinkButton
            Dim __ctrl14 As LinkButton
            Dim __ctrl15 As LinkButton
            Dim __ctrl16 As LinkButton
            Dim __ctrl17 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Static markup between controls is read as slices in document order: 14258+648=14906,
            ' then 15252, 15674, 15984, 16291, 16601 and 17157.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14258, 648, True))
            __ctrl1 = Me.__BuildControlLabel2()
            __parser.AddParsedSubObject(__ctrl1)
            ' Text literals like this one hold short runs of markup between two controls. The
            ' longer runs come from the resource slices.
            __parser.AddParsedSubObject(New LiteralControl(" : </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                    "))
            __ctrl2 = Me.__BuildControlImageButton1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                                                    "))
            __ctrl3 = Me.__BuildControlSiteLocation2()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14906, 346, True))
            __ctrl4 = Me.__BuildControlLabel26()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                : </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                "))
            __ctrl5 = Me.__BuildControlRemoteConnectionTypeLabel()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15252, 422, True))
            __ctrl6 = Me.__BuildControlLinkedCredentialsLabel()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15674, 310, True))
            __ctrl7 = Me.__BuildControlCredentialsNodeImage()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl8 = Me.__BuildControlCredentials()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr> " & vbCrLf & "                                                        "))
            ' The SQL row goes between the literal that closes the previous row and the next
            ' resource slice.
            __ctrl9 = Me.__BuildControlSQLServerCredentials()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15984, 307, True))
            __ctrl10 = Me.__BuildControlLabel28()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16291, 310, True))
            __ctrl11 = Me.__BuildControlTotalSessions()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16601, 556, True))
            ' The notice is added just before the four launch links, so when shown it renders
            ' directly ahead of them.
            __ctrl12 = Me.__BuildControlBrowserBasedNotSupported()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl("   " & vbCrLf & "                                                            "))
            __ctrl13 = Me.__BuildControlRemoteSessionButton()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl("                                                            " & vbCrLf & "                                                            "))
            __ctrl14 = Me.__BuildControlManualRemoteSessionButton()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                                                            "))
            __ctrl15 = Me.__BuildControlRemoteSessionSQLButton()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            __ctrl16 = Me.__BuildControlManualRemoteSessionSQLButton()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                            "))
            ' ProvideReason follows the four launch links in render order.
            __ctrl17 = Me.__BuildControlProvideReason()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17157, 399, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content template for RemoteSessionsDock. It runs when the dock instantiates its
        ''' ContentTemplate and adds RemoteSessions_Div, between two whitespace literals, to the
        ''' container passed in.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlRemoteSessions_Div()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteSessionsDock() As RadDock
            Dim __ctrl As RadDock
            __ctrl = New RadDock()
            Me.RemoteSessionsDock = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            ' The dock's content comes from a template. The controls inside it, and fields such as
            ' Me.Reason and Me.Credentials, are only assigned once the dock instantiates that
            ' template, not when this function returns.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
            __ctrl.ID = "RemoteSessionsDock"
            ' Takes the full width of the zone that holds it.
            __ctrl.Width = New WebControls.Unit(100.0R, UnitType.Percentage)
            ' Docked mode places the dock inside a zone instead of floating over the page. Zone1
            ' is the zone that adds it.
            __ctrl.DockMode = DockMode.Docked
            ' With no handle and no default commands, the user cannot drag, collapse or close the
            ' dock.
            __ctrl.DockHandle = DockHandle.None
            __ctrl.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
            ' zones(3) holds four names, one for each RadDockZone ID on the page. Renaming a zone
            ' means renaming it in every dock's list.
            Dim zones(3) As String
            zones(0) = "Zone1"
            zones(1) = "Zone2"
            zones(2) = "Zone3"
            zones(3) = "Zone4"
            ' All four zone IDs are listed, so the dock is allowed in any zone on the page.
            __ctrl.AllowedZones = zones
            __ctrl.CssClass = "rdDisabled"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the sessions dock to Zone1's Controls. It is the only dock placed in that zone.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As ControlCollection)
            Dim __ctrl1 As RadDock = Me.__BuildControlRemoteSessionsDock()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the first zone of the left column. It is vertical, so docks placed in it stack
        ''' top to bottom.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlZone1() As RadDockZone
            Dim __ctrl As RadDockZone
            __ctrl = New RadDockZone()
            Me.Zone1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Zone1"
            __ctrl.Orientation = WebControls.Orientation.Vertical
            ' Set as an attribute, so it renders as a plain HTML attribute on the zone.
            CType(__ctrl, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
            __ctrl.BorderStyle = WebControls.BorderStyle.None
            ' z-index 30 with !important. The row menus further down use z-index 10.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 30 !important;")
            Me.__BuildControl__control30(__ctrl.Controls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon before the "Documents" heading text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.Image2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image2"
            __ctrl.ImageUrl = "~/images/black-copy-16.png"
            __ctrl.ImageAlign = WebControls.ImageAlign.Baseline
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 3px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Delete item of the documents row menu. It sets no Value, so Text is the only string on
        ''' it that sets it apart from its siblings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Delete"
            __ctrl.ImageUrl = "~/images/black-delete-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Download item of the documents row menu, also without a Value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Download Document"
            __ctrl.ImageUrl = "~/images/black-download-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Edit Properties item of the documents row menu.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Edit Properties"
            __ctrl.ImageUrl = "~/images/black-edit-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Upload item of the documents row menu.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Upload Updated Document"
            __ctrl.ImageUrl = "~/images/black-upload-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the four child items in display order: Delete, Download Document, Edit Properties,
        ''' Upload Updated Document. The menu sits in an item template, so these items are built
        ''' again for every grid row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control44(ByVal __ctrl As RadMenuItemCollection)
            Dim __ctrl1 As RadMenuItem = Me.__BuildControl__control45()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As RadMenuItem = Me.__BuildControl__control46()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As RadMenuItem = Me.__BuildControl__control47()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As RadMenuItem = Me.__BuildControl__control48()
            __ctrl.Add(__ctrl4)
        End Sub

        ''' <summary>
        ''' Builds the root item of the documents row menu. It shows only an action icon, with hover
        ''' and expanded variants, and holds the four children.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Moves the opened submenu 2 px down and 1 px right from its default position.
            __ctrl.GroupSettings.OffsetY = 2
            __ctrl.GroupSettings.OffsetX = 1
            ' The root item does not post back, so clicking the action icon only opens the
            ' submenu. The four child items do post back and reach RadMenu1_ItemClick.
            __ctrl.PostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 18px; margin-top: -2px; cursor: pointer;")
            __ctrl.ImageUrl = "~/images/action3.png"
            __ctrl.HoveredImageUrl = "~/images/action3_hover.png"
            __ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
            ' "RootMenu" is the only Value set in this menu, so code can tell the root item from
            ' its children by Value.
            __ctrl.Value = "RootMenu"
            Me.__BuildControl__control44(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the single root item to the menu.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As RadMenuItemCollection)
            Dim __ctrl1 As RadMenuItem = Me.__BuildControl__control43()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds one row's documents menu, with ID RadMenu1. The Actions column template creates a
        ''' new instance for each grid row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As RadMenu
            Dim __ctrl As RadMenu
            __ctrl = New RadMenu()
            ' TemplateControl is set to the page, so the menu resolves relative URLs against this
            ' page even though it is built inside a row template.
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadMenu1"
            __ctrl.Skin = "Metro"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
            ' The client handler runs before a child item's postback and can cancel it.
            __ctrl.OnClientItemClicking = "onGridMenuClicked"
            ' Transparent border, background and text colours leave only the action icon visible
            ' in the cell.
            __ctrl.BorderColor = System.Drawing.Color.Transparent
            __ctrl.BackColor = System.Drawing.Color.Transparent
            __ctrl.ForeColor = System.Drawing.Color.Transparent
            ' The submenu opens on click, and with 1 ms animations it opens and closes effectively
            ' without animation.
            __ctrl.ClickToOpen = True
            __ctrl.ExpandAnimation.Duration = 1
            __ctrl.CollapseAnimation.Duration = 1
            Me.__BuildControl__control42(__ctrl.Items)
            ' Attached explicitly because auto event wiring is off. Each row has its own RadMenu1
            ' instance, and all of them share this one handler.
            AddHandler __ctrl.ItemClick, AddressOf Me.RadMenu1_ItemClick
            Return __ctrl
        End Function

        ''' <summary>
        ''' Item template body of the documents Actions column. It runs once per row and adds a new
        ''' RadMenu1 between two whitespace literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            Dim __ctrl1 As RadMenu
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            __ctrl1 = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        ''' <summary>
        ''' Builds the Actions column of the documents grid: a template column with no data field,
        ''' no filter and a fixed width of 60 px.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            ' A bindable template creates the column's controls once per grid row, under that
            ' row's naming container. This is what keeps the repeated IDs RadMenu1 and LinkButton1
            ' unique on the client.
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control40), Nothing)
            ' UniqueName is how server code finds a column in the grid's column collection. The
            ' links grid uses the same name in its own collection.
            __ctrl.UniqueName = "ActionsColumn"
            __ctrl.HeaderText = "Actions"
            __ctrl.AllowFiltering = False
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.HeaderStyle.Width = New WebControls.Unit(60.0R, UnitType.Pixel)
            __ctrl.ItemStyle.Width = New WebControls.Unit(60.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the literal for the hidden DocumentID column. It has one static slot and one
        ''' bound slot, and with no static string set it writes only the bound id.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.TemplateControl = Me
            ' DataBinding fires when the row is bound, and the handler fills the bound slot at
            ' that point.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control51
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the DocumentID literal. Convert.ToString with the current culture
        ''' turns the id into text; a DBNull id becomes an empty string.
        ''' </summary>
        Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The CType throws InvalidCastException if this control is ever bound with a binding
            ' container that is not a grid item.
            Container = CType(target.BindingContainer, GridItem)
            ' Eval on the page reads the data item of the row currently being bound. Container is
            ' cast here but not used for the value.
            target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("DocumentID"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body for the DocumentID column, holding just the one literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control50(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control51()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        ''' <summary>
        ''' Receives the column's ItemStyle. It is empty because the ItemStyle element sets nothing
        ''' beyond the column attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As TableItemStyle)
        End Sub

        ''' <summary>
        ''' Builds the hidden DocumentID column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control50), Nothing)
            ' On a template column, DataField is what filtering uses. What the cell shows comes
            ' only from the item template.
            __ctrl.DataField = "DocumentID"
            __ctrl.UniqueName = "DocumentID"
            __ctrl.SortExpression = "DocumentID"
            __ctrl.HeaderText = "DocumentID"
            ' DataType Integer makes filtering on DocumentID compare numbers, so 9 comes before
            ' 10.
            __ctrl.DataType = GetType(Integer)
            __ctrl.HeaderStyle.Width = New WebControls.Unit(90.0R, UnitType.Pixel)
            __ctrl.ItemStyle.Width = New WebControls.Unit(90.0R, UnitType.Pixel)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            ' FromArgb(255, 51, 51) is the #FF3333 of the markup: FF is 255 and 33 is 51.
            __ctrl.HeaderStyle.ForeColor = System.Drawing.Color.FromArgb(255, 51, 51)
            __ctrl.ItemStyle.ForeColor = System.Drawing.Color.FromArgb(255, 51, 51)
            ' The hidden column still exists for sort and filter expressions. The id reaches
            ' handlers through the data keys.
            __ctrl.Visible = False
            ' Called after the item style's width, alignment and colour are set. The method it
            ' calls has an empty body.
            Me.__BuildControl__control52(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the per-row document type icon. Its ImageUrl is not set here; binding fills it
        ''' from the document name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DocumentImage"
            __ctrl.BorderWidth = New WebControls.Unit(0.0R, UnitType.Pixel)
            ' The inline style fixes the icon at 14 by 14 px and pulls it down 1 px to line up
            ' with the link text.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: -1px; width: 14px; height: 14px;")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the document icon. The document name goes to ReturnFileTypeImage,
        ''' and that result, converted to a string with the current culture, becomes the icon URL.
        ''' </summary>
        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As WebControls.Image = CType(sender, WebControls.Image)
            Container = CType(target.BindingContainer, GridItem)
            ' CStr on a DBNull DocumentName throws InvalidCastException, so every bound document
            ' row needs a non-null name for its icon.
            target.ImageUrl = System.Convert.ToString(Passwordstate.Common.ReturnFileTypeImage(CStr(Me.Eval("DocumentName"))), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the literal inside the document link. It is the link's only child, so the link
        ''' text is exactly the encoded document name.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control57
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the document link text. The encoded name is stored in the single
        ''' bound slot.
        ''' </summary>
        Public Sub __DataBind__control57(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            ' HtmlEncode makes a name like a<b.txt show as text inside the link instead of being
            ' parsed as markup.
            target.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("DocumentName")), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the per-row document link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton1"
            __ctrl.CssClass = "GridHyperlink"
            ' Returns false, so the link never posts back. Opening is left to the client function,
            ' which receives the link's client ID.
            __ctrl.OnClientClick = "initiateOpenDocument(this.id); return false;"
            ' The text literal is built and added as the link's child before the binding handler
            ' is attached.
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control57()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler that sets the document link's hiddenValues attribute.
        ''' </summary>
        Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As LinkButton = CType(sender, LinkButton)
            Container = CType(target.BindingContainer, GridItem)
            ' The format gives the id, the ¿ separator and an empty second field: DocumentID 42
            ' becomes "42¿". Anything splitting on ¿ sees two fields, with the second one empty.
            CType(target, IAttributeAccessor).SetAttribute("hiddenValues", System.Convert.ToString(String.Format("{0}¿{1}", Me.Eval("DocumentID"), ""), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body of the DocumentName column: the type icon first, then the link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control54(ByVal __ctrl As Control)
            Dim __ctrl1 As WebControls.Image
            Dim __ctrl2 As LinkButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl2 = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                                                "))
        End Sub

        ''' <summary>
        ''' Builds the DocumentName column. It sorts and filters on DocumentName, while its cells
        ''' come from the icon-and-link template.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control54), Nothing)
            __ctrl.DataField = "DocumentName"
            __ctrl.UniqueName = "DocumentName"
            __ctrl.SortExpression = "DocumentName"
            __ctrl.HeaderText = "Document Name"
            __ctrl.DataType = GetType(String)
            ' With AutoPostBackOnFilter, leaving the filter box or pressing Enter posts back and
            ' filters at once with the current function, here Contains, without opening the filter
            ' menu.
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the description literal: whitespace, the bound description, then more whitespace.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control60
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the description cell. The test reads Container.DataItem through
        ''' DataBinder.Eval and the value comes from Me.Eval, and both read the same row.
        ''' </summary>
        Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            ' VB IIf evaluates both branches, so DocumentDescription is read and encoded twice per
            ' row. A DBNull description yields "" from ToString and renders &nbsp;, which keeps
            ' the cell from collapsing.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "DocumentDescription").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("DocumentDescription").ToString)), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body for the description column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control60()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the description column, filtered with Contains on postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control59), Nothing)
            __ctrl.UniqueName = "DocumentDescription"
            __ctrl.DataField = "DocumentDescription"
            __ctrl.SortExpression = "DocumentDescription"
            __ctrl.HeaderText = "Description"
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Modified column as a bound date column rather than a template, so the grid
        ''' formats the value itself and supplies a date filter.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As GridDateTimeColumn
            Dim __ctrl As GridDateTimeColumn
            __ctrl = New GridDateTimeColumn()
            __ctrl.DataField = "Modified"
            __ctrl.HeaderText = "Modified"
            __ctrl.SortExpression = "Modified"
            __ctrl.UniqueName = "Modified"
            __ctrl.DataType = GetType(DateTime)
            __ctrl.ItemStyle.Width = New WebControls.Unit(130.0R, UnitType.Pixel)
            __ctrl.HeaderStyle.Width = New WebControls.Unit(130.0R, UnitType.Pixel)
            ' A 100 px filter box inside a 130 px column.
            __ctrl.FilterControlWidth = New WebControls.Unit(100.0R, UnitType.Pixel)
            __ctrl.AllowFiltering = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Literal for the ModifiedBy cell. Its second static string has extra spaces before the
        ''' line break.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                                                    ")
            __ctrl.SetStaticString(1, "                                            " & vbCrLf & "                                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control64
            Return __ctrl
        End Function

        Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            ' Empty and DBNull ModifiedBy values both become "" after ToString, so both render
            ' &nbsp;.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("ModifiedBy"))), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body for the ModifiedBy column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control64()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the ModifiedBy column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control63), Nothing)
            __ctrl.DataField = "ModifiedBy"
            __ctrl.UniqueName = "ModifiedBy"
            __ctrl.SortExpression = "ModifiedBy"
            __ctrl.HeaderText = "Modified By"
            __ctrl.DataType = GetType(String)
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Literal for the FileSize cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control67
            Return __ctrl
        End Function

        Public Sub __DataBind__control67(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            ' FileSize is text here, so the Contains filter matches characters of the shown value,
            ' such as "KB".
            target.SetDataBoundString(0, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "FileSize").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("FileSize").ToString)), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body for the FileSize column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control66(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control67()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the FileSize column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control66), Nothing)
            __ctrl.DataField = "FileSize"
            __ctrl.UniqueName = "FileSize"
            __ctrl.SortExpression = "FileSize"
            __ctrl.HeaderText = "File Size"
            __ctrl.DataType = GetType(String)
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the documents grid's seven columns in their starting order: Actions, DocumentID
        ''' (hidden), DocumentName, DocumentDescription, Modified, ModifiedBy, FileSize. Users can
        ''' change that order, since column reordering is allowed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As GridColumnCollection)
            Dim __ctrl1 As GridTemplateColumn = Me.__BuildControl__control39()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As GridTemplateColumn = Me.__BuildControl__control49()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As GridTemplateColumn = Me.__BuildControl__control53()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As GridTemplateColumn = Me.__BuildControl__control58()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As GridDateTimeColumn = Me.__BuildControl__control61()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As GridTemplateColumn = Me.__BuildControl__control62()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As GridTemplateColumn = Me.__BuildControl__control65()
            __ctrl.Add(__ctrl7)
        End Sub

        ''' <summary>
        ''' Configures the documents grid's master table: data keys, pager mode and columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As GridTableView)
            ' DataKeyNames makes DocumentID, DocumentName and HostID available to server handlers
            ' per row, even though DocumentID's column is hidden.
            Dim keyNames(2) As String
            keyNames(0) = "DocumentID"
            keyNames(1) = "DocumentName"
            keyNames(2) = "HostID"
            __ctrl.DataKeyNames = keyNames
            ' A new array is used so DataKeyNames and ClientDataKeyNames never share one instance.
            ' ClientDataKeyNames exposes the same three keys to client row objects.
            keyNames = New String(2) {}
            keyNames(0) = "DocumentID"
            keyNames(1) = "DocumentName"
            keyNames(2) = "HostID"
            __ctrl.ClientDataKeyNames = keyNames
            ' The NextPrev pager shows only previous and next buttons, with no page numbers.
            __ctrl.PagerStyle.Mode = GridPagerMode.NextPrev
            Me.__BuildControl__control38(__ctrl.Columns)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As GridGroupingSettings)
            ' With CaseSensitive False, RadGrid filtering also ignores case, so a Contains filter
            ' for "abc" matches "ABC".
            __ctrl.CaseSensitive = False
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control70(ByVal __ctrl As GridSelecting)
            ' Rows cannot be selected. Actions on a row go through its menu or its link.
            __ctrl.AllowRowSelect = False
        End Sub

        ''' <summary>
        ''' Column resizing for the documents grid. Columns can be dragged wider or narrower and
        ''' fitted to their content, but rows cannot be resized. The grid keeps its width when a
        ''' column changes and cell content is not clipped. With real-time resize off, the new width
        ''' is applied when the drag ends.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control71(ByVal __ctrl As GridResizing)
            __ctrl.AllowResizeToFit = True
            __ctrl.AllowColumnResize = True
            __ctrl.AllowRowResize = False
            __ctrl.ResizeGridOnColumnResize = False
            __ctrl.ClipCellContentOnResize = False
            __ctrl.EnableRealTimeResize = False
        End Sub

        ''' <summary>
        ''' Client settings for the documents grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As GridClientSettings)
            __ctrl.AllowColumnsReorder = True
            ' Columns can be reordered, but not on the client alone: a dropped column is applied
            ' on the server. Reorder shifts the columns in between rather than swapping the two.
            __ctrl.ReorderColumnsOnClient = False
            __ctrl.ColumnsReorderMethod = GridClientSettings.GridColumnsReorderMethod.Reorder
            ' Highlights the row under the pointer.
            __ctrl.EnableRowHoverStyle = True
            Me.__BuildControl__control70(__ctrl.Selecting)
            Me.__BuildControl__control71(__ctrl.Resizing)
        End Sub

        ''' <summary>
        ''' Collapse animation of the filter menu. OutQuint starts fast and slows toward the end.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As AnimationSettings)
            __ctrl.Type = AnimationType.OutQuint
            ' The filter menu collapses over 200 ms.
            __ctrl.Duration = 200
        End Sub

        ''' <summary>
        ''' Filter menu of the documents grid, with the same skin as the grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control72(ByVal __ctrl As GridFilterMenu)
            __ctrl.Skin = "Metro"
            ' EnableTheming lets a page theme's skin apply to the filter menu as well.
            __ctrl.EnableTheming = True
            Me.__BuildControl__control73(__ctrl.CollapseAnimation)
        End Sub

        ''' <summary>
        ''' Builds the documents grid kept in Me.RadGrid1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadGrid1() As RadGrid
            Dim __ctrl As RadGrid
            __ctrl = New RadGrid()
            Me.RadGrid1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadGrid1"
            ' With paging and sorting on, page, sort and filter changes are postbacks from
            ' RadGrid1, which the RadGrid1 AJAX setting sends as AJAX requests.
            __ctrl.AllowPaging = True
            __ctrl.AllowSorting = True
            __ctrl.Skin = "Metro"
            ' With AutoGenerateColumns False, only the columns built in __BuildControl__control38
            ' appear. Data fields without a column are not shown.
            __ctrl.AutoGenerateColumns = False
            ' AllowColumnResize is set here as an attribute. Resizing behaviour comes from
            ' ClientSettings.Resizing below.
            CType(__ctrl, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
            ' 10 is the starting page size. The Grid Layout Actions combo offers 10 to 50, or All
            ' as value 0.
            __ctrl.PageSize = 10
            ' Adds the status bar under the grid.
            __ctrl.ShowStatusBar = True
            ' With LINQ expressions off, filters are built as string expressions over the data
            ' source rather than as LINQ queries.
            __ctrl.EnableLinqExpressions = False
            ' The master table is configured first, then grouping, client and filter menu
            ' settings.
            Me.__BuildControl__control37(__ctrl.MasterTableView)
            Me.__BuildControl__control68(__ctrl.GroupingSettings)
            Me.__BuildControl__control69(__ctrl.ClientSettings)
            Me.__BuildControl__control72(__ctrl.FilterMenu)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the AJAX panel around the documents grid. Postbacks from controls inside it are
        ''' sent as AJAX requests that refresh the panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDocumentsPanel() As RadAjaxPanel
            Dim __ctrl As RadAjaxPanel
            __ctrl = New RadAjaxPanel()
            Me.DocumentsPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DocumentsPanel"
            Dim __ctrl1 As RadGrid
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                 "))
            __ctrl1 = Me.__BuildControlRadGrid1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    " & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Add Document link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAddButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.AddButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AddButton"
            __ctrl.CssClass = "stLink"
            __ctrl.CausesValidation = False
            ' Returns false, so Add Document never posts back. The client function handles it.
            __ctrl.OnClientClick = "AddNewDocument(); return false;"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Add Document"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            ' Placeholder item with no Value. Selecting it yields an empty value rather than a
            ' page size.
            __ctrl.Text = "Grid Layout Actions..."
            __ctrl.Font.Italic = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Save Grid Layout"
            ' "Save" is the one non-numeric value apart from the placeholder's empty one, so code
            ' reading the value must check for it before parsing a page size.
            __ctrl.Value = "Save"
            ' Also root-relative, unlike the "~" paths used by the grid menus.
            __ctrl.ImageUrl = "/images/black-save-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 10 Records"
            ' Each reset item stores its page size as text, here "10". The values run "10", "20",
            ' "30", "40", "50", then "0" for all records.
            __ctrl.Value = "10"
            __ctrl.ImageUrl = "/images/black-bars-10-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 20 Records"
            __ctrl.Value = "20"
            __ctrl.ImageUrl = "/images/black-bars-20-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 30 Records"
            __ctrl.Value = "30"
            __ctrl.ImageUrl = "/images/black-bars-30-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 40 Records"
            __ctrl.Value = "40"
            __ctrl.ImageUrl = "/images/black-bars-40-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control81() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 50 Records"
            __ctrl.Value = "50"
            __ctrl.ImageUrl = "/images/black-bars-50-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to All Records"
            ' "0" stands for All Records, not for a page size of zero.
            __ctrl.Value = "0"
            __ctrl.ImageUrl = "/images/black-bars-all-16.png"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the eight items in order: placeholder, Save, then the six reset sizes. The
        ''' placeholder comes first, so the combo shows it until another item is chosen.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As RadComboBoxItemCollection)
            Dim __ctrl1 As RadComboBoxItem = Me.__BuildControl__control75()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As RadComboBoxItem = Me.__BuildControl__control76()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As RadComboBoxItem = Me.__BuildControl__control77()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As RadComboBoxItem = Me.__BuildControl__control78()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As RadComboBoxItem = Me.__BuildControl__control79()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As RadComboBoxItem = Me.__BuildControl__control80()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As RadComboBoxItem = Me.__BuildControl__control81()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As RadComboBoxItem = Me.__BuildControl__control82()
            __ctrl.Add(__ctrl8)
        End Sub

        ''' <summary>
        ''' Builds the layout actions combo for the documents grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActionsComboBox() As RadComboBox
            Dim __ctrl As RadComboBox
            __ctrl = New RadComboBox()
            Me.GridActionsComboBox = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "GridActionsComboBox"
            __ctrl.Skin = "Metro"
            __ctrl.Width = New WebControls.Unit(160.0R, UnitType.Pixel)
            ' The client handler runs before the index changes and can cancel it. Otherwise a
            ' selection posts back at once.
            __ctrl.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control74(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the inline div around the documents layout combo, so the combo sits on the same
        ''' line as the Add Document link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActions() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.GridActions = __ctrl
            __ctrl.ID = "GridActions"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:inline;")
            Dim __ctrl1 As RadComboBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            __ctrl1 = Me.__BuildControlGridActionsComboBox()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the content div of the documents dock: the heading, the AJAX panel with the grid,
        ''' then the Add Document link and the layout combo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDocuments_Div() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.Documents_Div = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Documents_Div"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
            Dim __ctrl1 As WebControls.Image
            Dim __ctrl2 As RadAjaxPanel
            Dim __ctrl3 As LinkButton
            Dim __ctrl4 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' 286 bytes from 17556, ending at 17842, where HostProperties_Div starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17556, 286, True))
            __ctrl1 = Me.__BuildControlImage2()
            __parser.AddParsedSubObject(__ctrl1)
            ' Ends the heading with the text "Documents" after the icon, then closes two divs.
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;Documents" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                </div>" & vbCrLf & vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControlDocumentsPanel()
            __parser.AddParsedSubObject(__ctrl2)
            ' Opens the div that holds the Add Document link and the layout combo, with 8 px of
            ' margin above and 10 px below.
            __parser.AddParsedSubObject(New LiteralControl("     " & vbCrLf & "                                               " & vbCrLf & "                                                <div style=""margin-top: 8px; margin-bottom: 10px;"">" & vbCrLf & "                                                    "))
            __ctrl3 = Me.__BuildControlAddButton()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            __ctrl4 = Me.__BuildControlGridActions()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content template for DocumentsDock. It adds Documents_Div between whitespace literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlDocuments_Div()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Builds the documents dock, which is placed in Zone3. Like the sessions dock, it cannot
        ''' be dragged, collapsed or closed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDocumentsDock() As RadDock
            Dim __ctrl As RadDock
            __ctrl = New RadDock()
            Me.DocumentsDock = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36))
            __ctrl.ID = "DocumentsDock"
            __ctrl.Title = "Recent Passwords"
            __ctrl.Width = New WebControls.Unit(100.0R, UnitType.Percentage)
            __ctrl.DockMode = DockMode.Docked
            __ctrl.DockHandle = DockHandle.None
            __ctrl.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
            ' The same four zone names as the sessions dock.
            Dim zones(3) As String
            zones(0) = "Zone1"
            zones(1) = "Zone2"
            zones(2) = "Zone3"
            zones(3) = "Zone4"
            __ctrl.AllowedZones = zones
            __ctrl.CssClass = "rdDisabled"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the documents dock to Zone3. It is the only dock in that zone.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As ControlCollection)
            Dim __ctrl1 As RadDock = Me.__BuildControlDocumentsDock()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the second zone of the left column, below Zone1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlZone3() As RadDockZone
            Dim __ctrl As RadDockZone
            __ctrl = New RadDockZone()
            Me.Zone3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Zone3"
            __ctrl.Orientation = WebControls.Orientation.Vertical
            CType(__ctrl, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
            __ctrl.BorderStyle = WebControls.BorderStyle.None
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 30 !important;")
            Me.__BuildControl__control35(__ctrl.Controls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the left cell of the layout table: Zone1, two line breaks, then Zone3.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadDockColumn1() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Me.RadDockColumn1 = __ctrl
            __ctrl.ID = "RadDockColumn1"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: top;")
            Dim __ctrl1 As RadDockZone
            Dim __ctrl2 As RadDockZone
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl1 = Me.__BuildControlZone1()
            __parser.AddParsedSubObject(__ctrl1)
            ' Two line breaks separate the session dock zone from the documents zone in the first
            ' column.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                <br /><br />" & vbCrLf & vbCrLf & "                                "))
            __ctrl2 = Me.__BuildControlZone3()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' "Site Location" caption for the host properties dock. It has the same text as Label2 in
        ''' the sessions dock but is a separate control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel12() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label12 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label12"
            __ctrl.Text = "Site Location"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Building icon in the host properties dock. It submits the form on click without
        ''' validation, and this builder attaches no Click handler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSitesImage() As ImageButton
            Dim __ctrl As ImageButton
            __ctrl = New ImageButton()
            Me.SitesImage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SitesImage"
            __ctrl.ImageUrl = "~/images/black-building-16.png"
            __ctrl.CausesValidation = False
            ' Attribute names are matched without regard to case, so "Style" still renders as the
            ' element's style attribute.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 3px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value label for the site location in the host properties dock. SiteLocation2 is the one
        ''' in the sessions dock.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlSiteLocation() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.SiteLocation = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SiteLocation"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label1"
            __ctrl.Text = "Host Name"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value label for the host name. No text is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHostName() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.HostName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "HostName"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the alert icon beside the host name. RadToolTip1 attaches to it by ID.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlNotesImage() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.NotesImage = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "NotesImage"
            __ctrl.BorderWidth = New WebControls.Unit(0.0R, UnitType.Pixel)
            __ctrl.ImageUrl = "~/images/black-alert-16.png"
            ' Width and Height are fixed at 14 px, the same size as the document icons in the
            ' grid.
            __ctrl.Width = New WebControls.Unit(14.0R, UnitType.Pixel)
            __ctrl.Height = New WebControls.Unit(14.0R, UnitType.Pixel)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "vertical-align: middle;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the tooltip for the notes icon. No text or content is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadToolTip1() As RadToolTip
            Dim __ctrl As RadToolTip
            __ctrl = New RadToolTip()
            Me.RadToolTip1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadToolTip1"
            ' TargetControlID is found by ID, so NotesImage has to stay in the same naming
            ' container as the tooltip.
            __ctrl.TargetControlID = "NotesImage"
            __ctrl.CssClass = "NotesRadToolTip"
            __ctrl.RelativeTo = ToolTipRelativeDisplay.Element
            ' Shown centred below the icon.
            __ctrl.Position = ToolTipPosition.BottomCenter
            __ctrl.Skin = "Silk"
            ' Sticky keeps the tooltip open while the pointer is over it.
            __ctrl.Sticky = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel3() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label3 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label3"
            __ctrl.Text = "Permalink"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        ''' <summary>
        ''' Value label that holds the permalink text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPermalink() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Permalink = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Permalink"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the empty div placed beside the permalink, with class "multiple". This builder
        ''' gives it no content or handler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControld_clip_button() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.d_clip_button = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "multiple")
            __ctrl.ID = "d_clip_button"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel14() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label14 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label14"
            __ctrl.Text = "Host Type"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHostType() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.HostType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "HostType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel5() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label5 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label5"
            __ctrl.Text = "Operating System"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOperatingSystem() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.OperatingSystem = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "OperatingSystem"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel16() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label16 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label16"
            __ctrl.Text = "Virtual Machine"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlVirtualMachine() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.VirtualMachine = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "VirtualMachine"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel19() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label19 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label19"
            __ctrl.Text = "Virtual Machine Type"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlVirtualMachineType() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.VirtualMachineType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "VirtualMachineType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel20() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label20 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label20"
            __ctrl.Text = "Internal IP"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlInternalIP() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.InternalIP = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "InternalIP"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel121() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label121 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label121"
            __ctrl.Text = "External IP"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlExternalIP() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.ExternalIP = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ExternalIP"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel22() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label22 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label22"
            __ctrl.Text = "MAC Address"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMACAddress() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.MACAddress = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MACAddress"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel23() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label23 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label23"
            __ctrl.Text = "Database Server"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDatabaseServer() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.DatabaseServer = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DatabaseServer"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel24() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label24 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label24"
            __ctrl.Text = "Database Instance"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSQLInstanceName() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.SQLInstanceName = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "SQLInstanceName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel4() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label4 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label4"
            __ctrl.Text = "Database Port"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDatabasePortNumber() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.DatabasePortNumber = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "DatabasePortNumber"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel25() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.Label25 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Label25"
            __ctrl.Text = "Remote Connection Port"
            __ctrl.ForeColor = System.Drawing.Color.Black
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteConnectionPortNumber() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.RemoteConnectionPortNumber = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RemoteConnectionPortNumber"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Edit Host Properties link. Unlike Add Document and Add Link, it has no
        ''' OnClientClick, so it posts back. It sits inside MainPanel, so that postback goes out as
        ''' an AJAX request of the panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlEditHostButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.EditHostButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "EditHostButton"
            __ctrl.CssClass = "stLink"
            __ctrl.CausesValidation = False
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Edit Host Properties"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the content div of the host properties dock. Label pairs come in this order:
        ''' site, host name with notes icon and tooltip, permalink with the div beside it, host
        ''' type, operating system, virtual machine, its type, internal IP, external IP, MAC,
        ''' database server, instance, database port and remote connection port, then the edit link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHostProperties_Div() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.HostProperties_Div = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "HostProperties_Div"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
            Dim __ctrl1 As Label
            Dim __ctrl2 As ImageButton
            Dim __ctrl3 As Label
            Dim __ctrl4 As Label
            Dim __ctrl5 As Label
            Dim __ctrl6 As WebControls.Image
            Dim __ctrl7 As RadToolTip
            Dim __ctrl8 As Label
            Dim __ctrl9 As Label
            Dim __ctrl10 As HtmlGenericControl
            Dim __ctrl11 As Label
            Dim __ctrl12 As Label
            Dim __ctrl13 As Label
            Dim __ctrl14 As Label
            Dim __ctrl15 As Label
            Dim __ctrl16 As Label
            Dim __ctrl17 As Label
            Dim __ctrl18 As Label
            Dim __ctrl19 As Label
            Dim __ctrl20 As Label
            Dim __ctrl21 As Label
            Dim __ctrl22 As Label
            Dim __ctrl23 As Label
            Dim __ctrl24 As Label
            Dim __ctrl25 As Label
            Dim __ctrl26 As Label
            Dim __ctrl27 As Label
            Dim __ctrl28 As Label
            Dim __ctrl29 As Label
            Dim __ctrl30 As Label
            Dim __ctrl31 As Label
            Dim __ctrl32 As Label
            Dim __ctrl33 As LinkButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Each slice is the static markup between two labels. The chain runs 17842+1051=18893
            ' and on to 30441+799=31240, where ExternalLinks_Div's first slice starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17842, 1051, True))
            __ctrl1 = Me.__BuildControlLabel12()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18893, 275, True))
            __ctrl2 = Me.__BuildControlSitesImage()
            __parser.AddParsedSubObject(__ctrl2)
            ' A non-breaking space separates the building icon from the site value.
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                                                             "))
            __ctrl3 = Me.__BuildControlSiteLocation()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19168, 465, True))
            __ctrl4 = Me.__BuildControlLabel1()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19633, 374, True))
            __ctrl5 = Me.__BuildControlHostName()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                "))
            __ctrl6 = Me.__BuildControlNotesImage()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                                "))
            __ctrl7 = Me.__BuildControlRadToolTip1()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20007, 383, True))
            __ctrl8 = Me.__BuildControlLabel3()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20390, 516, True))
            __ctrl9 = Me.__BuildControlPermalink()
            __parser.AddParsedSubObject(__ctrl9)
            ' Closes the permalink cell and opens the next one, whose div, with a 20 px left
            ' margin, holds d_clip_button.
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                                                                        <td><div style=""margin-left: 20px; margin-top: 3px;"">"))
            __ctrl10 = Me.__BuildControld_clip_button()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20906, 653, True))
            __ctrl11 = Me.__BuildControlLabel14()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21559, 374, True))
            __ctrl12 = Me.__BuildControlHostType()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21933, 461, True))
            __ctrl13 = Me.__BuildControlLabel5()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22394, 374, True))
            __ctrl14 = Me.__BuildControlOperatingSystem()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22768, 440, True))
            __ctrl15 = Me.__BuildControlLabel16()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23208, 353, True))
            __ctrl16 = Me.__BuildControlVirtualMachine()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23561, 440, True))
            __ctrl17 = Me.__BuildControlLabel19()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24001, 353, True))
            __ctrl18 = Me.__BuildControlVirtualMachineType()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24354, 949, True))
            __ctrl19 = Me.__BuildControlLabel20()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25303, 390, True))
            __ctrl20 = Me.__BuildControlInternalIP()
            __parser.AddParsedSubObject(__ctrl20)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25693, 467, True))
            __ctrl21 = Me.__BuildControlLabel121()
            __parser.AddParsedSubObject(__ctrl21)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26160, 390, True))
            __ctrl22 = Me.__BuildControlExternalIP()
            __parser.AddParsedSubObject(__ctrl22)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26550, 467, True))
            __ctrl23 = Me.__BuildControlLabel22()
            __parser.AddParsedSubObject(__ctrl23)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27017, 390, True))
            __ctrl24 = Me.__BuildControlMACAddress()
            __parser.AddParsedSubObject(__ctrl24)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27407, 587, True))
            __ctrl25 = Me.__BuildControlLabel23()
            __parser.AddParsedSubObject(__ctrl25)
            ' For the database server, the markup between caption and value is a text literal
            ' rather than a resource slice.
            __parser.AddParsedSubObject(New LiteralControl(" : </td>" & vbCrLf & "                                                                                <td style=""height: 20px;"">" & vbCrLf & "                                                                                 "))
            __ctrl26 = Me.__BuildControlDatabaseServer()
            __parser.AddParsedSubObject(__ctrl26)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27994, 446, True))
            __ctrl27 = Me.__BuildControlLabel24()
            __parser.AddParsedSubObject(__ctrl27)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28440, 369, True))
            __ctrl28 = Me.__BuildControlSQLInstanceName()
            __parser.AddParsedSubObject(__ctrl28)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28809, 447, True))
            __ctrl29 = Me.__BuildControlLabel4()
            __parser.AddParsedSubObject(__ctrl29)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29256, 369, True))
            __ctrl30 = Me.__BuildControlDatabasePortNumber()
            __parser.AddParsedSubObject(__ctrl30)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29625, 447, True))
            __ctrl31 = Me.__BuildControlLabel25()
            __parser.AddParsedSubObject(__ctrl31)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30072, 369, True))
            __ctrl32 = Me.__BuildControlRemoteConnectionPortNumber()
            __parser.AddParsedSubObject(__ctrl32)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30441, 799, True))
            __ctrl33 = Me.__BuildControlEditHostButton()
            __parser.AddParsedSubObject(__ctrl33)
            ' Closes the host properties markup after the edit link.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content template for HostPropertiessDock.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control84(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlHostProperties_Div()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Builds the host properties dock, which is placed in Zone2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHostPropertiessDock() As RadDock
            Dim __ctrl As RadDock
            __ctrl = New RadDock()
            Me.HostPropertiessDock = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control84))
            __ctrl.ID = "HostPropertiessDock"
            __ctrl.Width = New WebControls.Unit(100.0R, UnitType.Percentage)
            __ctrl.DockMode = DockMode.Docked
            __ctrl.DockHandle = DockHandle.None
            __ctrl.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
            Dim zones(3) As String
            zones(0) = "Zone1"
            zones(1) = "Zone2"
            zones(2) = "Zone3"
            zones(3) = "Zone4"
            __ctrl.AllowedZones = zones
            __ctrl.CssClass = "rdDisabled"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the host properties dock to Zone2. It is the only dock in that zone.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control83(ByVal __ctrl As ControlCollection)
            Dim __ctrl1 As RadDock = Me.__BuildControlHostPropertiessDock()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the first zone of the right column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlZone2() As RadDockZone
            Dim __ctrl As RadDockZone
            __ctrl = New RadDockZone()
            Me.Zone2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Zone2"
            __ctrl.Orientation = WebControls.Orientation.Vertical
            CType(__ctrl, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
            __ctrl.BorderStyle = WebControls.BorderStyle.None
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 30 !important;")
            Me.__BuildControl__control83(__ctrl.Controls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Icon before the "External Links" heading.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As WebControls.Image
            Dim __ctrl As WebControls.Image
            __ctrl = New WebControls.Image()
            Me.Image1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Image1"
            __ctrl.ImageUrl = "~/images/black-internet-16.png"
            __ctrl.ImageAlign = WebControls.ImageAlign.Baseline
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding-left: 3px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Delete item of the links row menu, without a Value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Delete"
            __ctrl.ImageUrl = "~/images/black-delete-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Edit Properties item of the links row menu.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.FocusedCssClass = "BaseColor"
            __ctrl.Text = "Edit Properties"
            __ctrl.ImageUrl = "~/images/black-edit-16.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the two items, Delete then Edit Properties. The links menu has no download or
        ''' upload items.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control94(ByVal __ctrl As RadMenuItemCollection)
            Dim __ctrl1 As RadMenuItem = Me.__BuildControl__control95()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As RadMenuItem = Me.__BuildControl__control96()
            __ctrl.Add(__ctrl2)
        End Sub

        ''' <summary>
        ''' Root item of the links row menu. It is set up like the documents one, with Value
        ''' "RootMenu".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As RadMenuItem
            Dim __ctrl As RadMenuItem
            __ctrl = New RadMenuItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.GroupSettings.OffsetY = 2
            __ctrl.GroupSettings.OffsetX = 1
            __ctrl.PostBack = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 18px; margin-top: -2px; cursor: pointer;")
            __ctrl.ImageUrl = "~/images/action3.png"
            __ctrl.HoveredImageUrl = "~/images/action3_hover.png"
            __ctrl.ExpandedImageUrl = "~/images/action3_expanded.png"
            __ctrl.Value = "RootMenu"
            Me.__BuildControl__control94(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(ByVal __ctrl As RadMenuItemCollection)
            Dim __ctrl1 As RadMenuItem = Me.__BuildControl__control93()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds one row's links menu, with ID RadMenu2. A new one is built for each grid row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As RadMenu
            Dim __ctrl As RadMenu
            __ctrl = New RadMenu()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadMenu2"
            __ctrl.Skin = "Metro"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "padding-left: 15px; z-index: 10;")
            ' Uses the same client function as RadMenu1, so onGridMenuClicked receives clicks from
            ' both menus.
            __ctrl.OnClientItemClicking = "onGridMenuClicked"
            __ctrl.BorderColor = System.Drawing.Color.Transparent
            __ctrl.BackColor = System.Drawing.Color.Transparent
            __ctrl.ForeColor = System.Drawing.Color.Transparent
            __ctrl.ClickToOpen = True
            __ctrl.ExpandAnimation.Duration = 1
            __ctrl.CollapseAnimation.Duration = 1
            Me.__BuildControl__control92(__ctrl.Items)
            ' As with the documents menu, every row's RadMenu2 shares RadMenu2_ItemClick. The menu
            ' offers Delete and Edit Properties only.
            AddHandler __ctrl.ItemClick, AddressOf Me.RadMenu2_ItemClick
            Return __ctrl
        End Function

        ''' <summary>
        ''' Item template body of the links Actions column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control90(ByVal __ctrl As Control)
            Dim __ctrl1 As RadMenu
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    "))
            __ctrl1 = Me.__BuildControl__control91()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        End Sub

        ''' <summary>
        ''' Builds the Actions column of the links grid, matching the documents one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control90), Nothing)
            __ctrl.UniqueName = "ActionsColumn"
            __ctrl.HeaderText = "Actions"
            __ctrl.AllowFiltering = False
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.HeaderStyle.Width = New WebControls.Unit(60.0R, UnitType.Pixel)
            __ctrl.ItemStyle.Width = New WebControls.Unit(60.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Literal for the hidden LinkID column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.TemplateControl = Me
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control99
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler that writes LinkID as text. A DBNull id gives an empty string.
        ''' </summary>
        Public Sub __DataBind__control99(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("LinkID"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control98(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control99()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(ByVal __ctrl As TableItemStyle)
        End Sub

        ''' <summary>
        ''' Builds the hidden LinkID column. Unlike DocumentID, its header and item colours are not
        ''' set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control98), Nothing)
            __ctrl.DataField = "LinkID"
            __ctrl.UniqueName = "LinkID"
            __ctrl.SortExpression = "LinkID"
            __ctrl.HeaderText = "LinkID"
            __ctrl.DataType = GetType(Integer)
            __ctrl.HeaderStyle.Width = New WebControls.Unit(90.0R, UnitType.Pixel)
            __ctrl.ItemStyle.Width = New WebControls.Unit(90.0R, UnitType.Pixel)
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Center
            __ctrl.Visible = False
            Me.__BuildControl__control100(__ctrl.ItemStyle)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the literal for the URL cell, which is an anchor written as text rather than a
        ''' server control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            ' Three static strings and two bound values interleave in this order: static 0, the
            ' URL as the script argument, static 1, the URL as link text, static 2.
            __ctrl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            ' The href is "#" and the onclick returns false, so the browser stays on the page and
            ' only MM_openBrWindow runs.
            __ctrl.SetStaticString(0, vbCrLf & "                                                                    <a href=""#"" onclick=""MM_openBrWindow('")
            __ctrl.SetStaticString(1, "'); return false;"" class=""GridHyperlink"" onmouseover=""status=''; return true;"">" & vbCrLf & "                                                                        ")
            __ctrl.SetStaticString(2, "</a>" & vbCrLf & "                                                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control103
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the URL cell. Both bound slots are filled from the same row's URL.
        ''' </summary>
        Public Sub __DataBind__control103(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            ' The URL sits inside a JavaScript string inside an onclick attribute. It is
            ' JavaScript-escaped first and HTML-escaped second, which matches the order the
            ' browser undoes them: attribute decoding, then script parsing. Example: c:\dir
            ' becomes c:\\dir, and HtmlEncode leaves that unchanged.
            target.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(HttpUtility.JavaScriptStringEncode(System.Convert.ToString(Me.Eval("URL"), CultureInfo.CurrentCulture))), CultureInfo.CurrentCulture))
            ' The link text is encoded separately from the script argument. DBNull and empty URLs
            ' both give "" after ToString, so they render &nbsp; and the anchor still has visible
            ' content. The &nbsp; itself is written unencoded.
            target.SetDataBoundString(1, System.Convert.ToString(IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Me.Eval("URL"))), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control102(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control103()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the URL column. No DataType is set here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control102), Nothing)
            __ctrl.UniqueName = "URL"
            __ctrl.DataField = "URL"
            __ctrl.SortExpression = "URL"
            __ctrl.HeaderText = "URL"
            __ctrl.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.ItemStyle.HorizontalAlign = HorizontalAlign.Left
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Literal that holds the link description text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control107
            Return __ctrl
        End Function

        ''' <summary>
        ''' Binding handler for the links description. A DBNull description encodes to an empty
        ''' string, leaving the link with no text.
        ''' </summary>
        Public Sub __DataBind__control107(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, GridItem)
            target.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("Description")), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the per-row link in the links grid, with the same ID and class as the documents
        ''' link. Each row's naming container keeps the client IDs apart.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "LinkButton1"
            __ctrl.CssClass = "GridHyperlink"
            ' This calls the same client function as the documents grid link. The id it passes is
            ' a LinkID, not a DocumentID.
            __ctrl.OnClientClick = "initiateOpenDocument(this.id); return false;"
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control107()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control106
            Return __ctrl
        End Function

        Public Sub __DataBinding__control106(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As GridItem
            Dim target As LinkButton = CType(sender, LinkButton)
            Container = CType(target.BindingContainer, GridItem)
            ' This uses the same hiddenValues format as the documents grid, but carries LinkID:
            ' link 7 becomes "7¿".
            CType(target, IAttributeAccessor).SetAttribute("hiddenValues", System.Convert.ToString(String.Format("{0}¿{1}", Me.Eval("LinkID"), ""), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template body for the links Description column.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control105(ByVal __ctrl As Control)
            Dim __ctrl1 As LinkButton
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            __ctrl1 = Me.__BuildControl__control106()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("                                        " & vbCrLf & "                                                                "))
        End Sub

        ''' <summary>
        ''' Builds the Description column of the links grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As GridTemplateColumn
            Dim __ctrl As GridTemplateColumn
            __ctrl = New GridTemplateColumn()
            __ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control105), Nothing)
            __ctrl.DataField = "Description"
            __ctrl.UniqueName = "Description"
            __ctrl.SortExpression = "Description"
            __ctrl.HeaderText = "Description"
            __ctrl.DataType = GetType(String)
            __ctrl.AutoPostBackOnFilter = True
            __ctrl.CurrentFilterFunction = GridKnownFunction.Contains
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the four columns in their starting order: Actions, LinkID (hidden), URL,
        ''' Description.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control88(ByVal __ctrl As GridColumnCollection)
            Dim __ctrl1 As GridTemplateColumn = Me.__BuildControl__control89()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As GridTemplateColumn = Me.__BuildControl__control97()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As GridTemplateColumn = Me.__BuildControl__control101()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As GridTemplateColumn = Me.__BuildControl__control104()
            __ctrl.Add(__ctrl4)
        End Sub

        ''' <summary>
        ''' Configures the links grid's master table: two data keys, the pager and the columns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control87(ByVal __ctrl As GridTableView)
            Dim keyNames(1) As String
            keyNames(0) = "LinkID"
            keyNames(1) = "Description"
            __ctrl.DataKeyNames = keyNames
            ' Again a separate array for the client keys. VB's New String(1) {} holds two slots,
            ' LinkID and Description.
            keyNames = New String(1) {}
            keyNames(0) = "LinkID"
            keyNames(1) = "Description"
            __ctrl.ClientDataKeyNames = keyNames
            ' NextPrev pager, the same as the documents grid.
            __ctrl.PagerStyle.Mode = GridPagerMode.NextPrev
            Me.__BuildControl__control88(__ctrl.Columns)
        End Sub

        ''' <summary>
        ''' Case-insensitive grouping and filtering, as in the documents grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control108(ByVal __ctrl As GridGroupingSettings)
            __ctrl.CaseSensitive = False
        End Sub

        ''' <summary>
        ''' Row selection is off in the links grid too.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control110(ByVal __ctrl As GridSelecting)
            __ctrl.AllowRowSelect = False
        End Sub

        ''' <summary>
        ''' Resizing settings, identical to the documents grid's.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(ByVal __ctrl As GridResizing)
            __ctrl.AllowResizeToFit = True
            __ctrl.AllowColumnResize = True
            __ctrl.AllowRowResize = False
            __ctrl.ResizeGridOnColumnResize = False
            __ctrl.ClipCellContentOnResize = False
            __ctrl.EnableRealTimeResize = False
        End Sub

        ''' <summary>
        ''' Client settings, identical to the documents grid's.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control109(ByVal __ctrl As GridClientSettings)
            __ctrl.AllowColumnsReorder = True
            __ctrl.ReorderColumnsOnClient = False
            __ctrl.ColumnsReorderMethod = GridClientSettings.GridColumnsReorderMethod.Reorder
            __ctrl.EnableRowHoverStyle = True
            Me.__BuildControl__control110(__ctrl.Selecting)
            Me.__BuildControl__control111(__ctrl.Resizing)
        End Sub

        ''' <summary>
        ''' The same 200 ms OutQuint collapse as the documents filter menu.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control113(ByVal __ctrl As AnimationSettings)
            __ctrl.Type = AnimationType.OutQuint
            __ctrl.Duration = 200
        End Sub

        ''' <summary>
        ''' Filter menu of the links grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control112(ByVal __ctrl As GridFilterMenu)
            __ctrl.Skin = "Metro"
            __ctrl.EnableTheming = True
            Me.__BuildControl__control113(__ctrl.CollapseAnimation)
        End Sub

        ''' <summary>
        ''' Builds the links grid kept in Me.RadGrid2. It is configured like RadGrid1 apart from its
        ''' table view.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadGrid2() As RadGrid
            Dim __ctrl As RadGrid
            __ctrl = New RadGrid()
            Me.RadGrid2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RadGrid2"
            __ctrl.AllowPaging = True
            __ctrl.AllowSorting = True
            __ctrl.Skin = "Metro"
            __ctrl.AutoGenerateColumns = False
            CType(__ctrl, IAttributeAccessor).SetAttribute("AllowColumnResize", "True")
            __ctrl.PageSize = 10
            __ctrl.ShowStatusBar = True
            __ctrl.EnableLinqExpressions = False
            Me.__BuildControl__control87(__ctrl.MasterTableView)
            Me.__BuildControl__control108(__ctrl.GroupingSettings)
            Me.__BuildControl__control109(__ctrl.ClientSettings)
            Me.__BuildControl__control112(__ctrl.FilterMenu)
            Return __ctrl
        End Function

        ''' <summary>
        ''' AJAX panel around the links grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlExternalLinksPanel() As RadAjaxPanel
            Dim __ctrl As RadAjaxPanel
            __ctrl = New RadAjaxPanel()
            Me.ExternalLinksPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ExternalLinksPanel"
            Dim __ctrl1 As RadGrid
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            __ctrl1 = Me.__BuildControlRadGrid2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the Add Link link.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAddLinkButton() As LinkButton
            Dim __ctrl As LinkButton
            __ctrl = New LinkButton()
            Me.AddLinkButton = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "AddLinkButton"
            __ctrl.CssClass = "stLink"
            __ctrl.CausesValidation = False
            ' Returns false, so Add Link never posts back either.
            __ctrl.OnClientClick = "AddNewExternalLink(); return false;"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Add Link"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Placeholder of the links layout combo, without a Value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Grid Layout Actions..."
            __ctrl.Font.Italic = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Save item, with the same Value as in the documents combo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Save Grid Layout"
            __ctrl.Value = "Save"
            __ctrl.ImageUrl = "/images/black-save-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 10 Records"
            __ctrl.Value = "10"
            __ctrl.ImageUrl = "/images/black-bars-10-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 20 Records"
            __ctrl.Value = "20"
            __ctrl.ImageUrl = "/images/black-bars-20-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 30 Records"
            __ctrl.Value = "30"
            __ctrl.ImageUrl = "/images/black-bars-30-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control120() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 40 Records"
            __ctrl.Value = "40"
            __ctrl.ImageUrl = "/images/black-bars-40-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to 50 Records"
            __ctrl.Value = "50"
            __ctrl.ImageUrl = "/images/black-bars-50-16.png"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As RadComboBoxItem
            Dim __ctrl As RadComboBoxItem
            __ctrl = New RadComboBoxItem()
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.Text = "Reset to All Records"
            __ctrl.Value = "0"
            __ctrl.ImageUrl = "/images/black-bars-all-16.png"
            Return __ctrl
        End Function

        ''' <summary>
        ''' The same eight items in the same order as the documents combo, built as separate
        ''' objects.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control114(ByVal __ctrl As RadComboBoxItemCollection)
            Dim __ctrl1 As RadComboBoxItem = Me.__BuildControl__control115()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As RadComboBoxItem = Me.__BuildControl__control116()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As RadComboBoxItem = Me.__BuildControl__control117()
            __ctrl.Add(__ctrl3)
            Dim __ctrl4 As RadComboBoxItem = Me.__BuildControl__control118()
            __ctrl.Add(__ctrl4)
            Dim __ctrl5 As RadComboBoxItem = Me.__BuildControl__control119()
            __ctrl.Add(__ctrl5)
            Dim __ctrl6 As RadComboBoxItem = Me.__BuildControl__control120()
            __ctrl.Add(__ctrl6)
            Dim __ctrl7 As RadComboBoxItem = Me.__BuildControl__control121()
            __ctrl.Add(__ctrl7)
            Dim __ctrl8 As RadComboBoxItem = Me.__BuildControl__control122()
            __ctrl.Add(__ctrl8)
        End Sub

        ''' <summary>
        ''' Builds the layout combo for the links grid.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActionsComboBox2() As RadComboBox
            Dim __ctrl As RadComboBox
            __ctrl = New RadComboBox()
            Me.GridActionsComboBox2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "GridActionsComboBox2"
            __ctrl.Skin = "Metro"
            __ctrl.Width = New WebControls.Unit(160.0R, UnitType.Pixel)
            ' Uses the same client function as GridActionsComboBox, so GridActionsIndexChanging
            ' handles both combos.
            __ctrl.OnClientSelectedIndexChanging = "GridActionsIndexChanging"
            __ctrl.AutoPostBack = True
            Me.__BuildControl__control114(__ctrl.Items)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Inline div around the links layout combo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlGridActions2() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.GridActions2 = __ctrl
            __ctrl.ID = "GridActions2"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:inline;")
            Dim __ctrl1 As RadComboBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            __ctrl1 = Me.__BuildControlGridActionsComboBox2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the content div of the links dock: the heading, the AJAX panel with RadGrid2, Add
        ''' Link, then the layout combo.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlExternalLinks_Div() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.ExternalLinks_Div = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "ExternalLinks_Div"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "word-break: break-all;")
            Dim __ctrl1 As WebControls.Image
            Dim __ctrl2 As RadAjaxPanel
            Dim __ctrl3 As LinkButton
            Dim __ctrl4 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' 292 bytes from 31240 cover the heading markup before Image1.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31240, 292, True))
            __ctrl1 = Me.__BuildControlImage1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;External Links" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                </div>" & vbCrLf & vbCrLf & "                                                "))
            __ctrl2 = Me.__BuildControlExternalLinksPanel()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                 <div style=""margin-top: 8px; margin-bottom: 10px;"">" & vbCrLf & "                                                    "))
            __ctrl3 = Me.__BuildControlAddLinkButton()
            __parser.AddParsedSubObject(__ctrl3)
            ' The links section puts a "|" separator between Add Link and the layout combo. The
            ' documents section has none.
            __parser.AddParsedSubObject(New LiteralControl("&nbsp;|&nbsp;" & vbCrLf & "                                                    "))
            __ctrl4 = Me.__BuildControlGridActions2()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </div>" & vbCrLf & "                                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content template for ExternalLinksDock.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control86(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControlExternalLinks_Div()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Builds the links dock, which is placed in Zone4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlExternalLinksDock() As RadDock
            Dim __ctrl As RadDock
            __ctrl = New RadDock()
            Me.ExternalLinksDock = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control86))
            __ctrl.ID = "ExternalLinksDock"
            __ctrl.Title = "Recent Hosts"
            __ctrl.Width = New WebControls.Unit(100.0R, UnitType.Percentage)
            __ctrl.DockMode = DockMode.Docked
            __ctrl.DockHandle = DockHandle.None
            __ctrl.DefaultCommands = Telerik.Web.UI.Dock.DefaultCommands.None
            Dim zones(3) As String
            zones(0) = "Zone1"
            zones(1) = "Zone2"
            zones(2) = "Zone3"
            zones(3) = "Zone4"
            __ctrl.AllowedZones = zones
            __ctrl.CssClass = "rdDisabled"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "border: 0px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds the links dock to Zone4. It is the only dock in that zone.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control85(ByVal __ctrl As ControlCollection)
            Dim __ctrl1 As RadDock = Me.__BuildControlExternalLinksDock()
            __ctrl.Add(__ctrl1)
        End Sub

        ''' <summary>
        ''' Builds the second zone of the right column, below Zone2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlZone4() As RadDockZone
            Dim __ctrl As RadDockZone
            __ctrl = New RadDockZone()
            Me.Zone4 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "Zone4"
            __ctrl.Orientation = WebControls.Orientation.Vertical
            CType(__ctrl, IAttributeAccessor).SetAttribute("EnableAnimation", "true")
            __ctrl.BorderStyle = WebControls.BorderStyle.None
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "z-index: 30 !important;")
            Me.__BuildControl__control85(__ctrl.Controls)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the right cell of the layout table: Zone2, then Zone4, with only whitespace
        ''' between them instead of the two line breaks in the left cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadDockColumn2() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            Me.RadDockColumn2 = __ctrl
            __ctrl.ID = "RadDockColumn2"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align: top;")
            Dim __ctrl1 As RadDockZone
            Dim __ctrl2 As RadDockZone
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl1 = Me.__BuildControlZone2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            __ctrl2 = Me.__BuildControlZone4()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the dock layout that holds the two-column table and, through it, all four zones.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadDockLayout1() As RadDockLayout
            Dim __ctrl As RadDockLayout
            __ctrl = New RadDockLayout()
            Me.RadDockLayout1 = __ctrl
            __ctrl.ID = "RadDockLayout1"
            __ctrl.Skin = "Metro"
            __ctrl.RenderingMode = RenderMode.Native
            Dim __ctrl1 As HtmlTableCell
            Dim __ctrl2 As HtmlTableCell
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' A two-column table: Zone1 and Zone3 on the left, Zone2 and Zone4 on the right.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""width: 100%;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            "))
            __ctrl1 = Me.__BuildControlRadDockColumn1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
            __ctrl2 = Me.__BuildControlRadDockColumn2()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Postbacks from controls inside this panel, such as the credential combos, go out as AJAX
        ''' requests and refresh the panel's content rather than the whole page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As RadAjaxPanel
            ' Kept in Me.MainPanel. It wraps, in this order, the title table, the title rule, the
            ' subscription alert and the dock layout.
            Dim __ctrl As RadAjaxPanel
            __ctrl = New RadAjaxPanel()
            Me.MainPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainPanel"
            Dim __ctrl1 As HtmlTable
            Dim __ctrl2 As HtmlGenericControl
            Dim __ctrl3 As HtmlGenericControl
            Dim __ctrl4 As RadDockLayout
            Dim __parser As IParserAccessor
            ' 100% width and height, so the panel fills outerPageContainer.
            __ctrl.Width = New WebControls.Unit(100.0R, UnitType.Percentage)
            __ctrl.Height = New WebControls.Unit(100.0R, UnitType.Percentage)
            __ctrl.CssClass = "mainPanel"
            __parser = CType(__ctrl, IParserAccessor)
            ' innerPageContainer and paddingContainer are plain HTML divs, not server controls, so
            ' server code cannot reach them.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & vbCrLf & "            "))
            __ctrl1 = Me.__BuildControlhomePageTitle()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "            "))
            __ctrl2 = Me.__BuildControltitleLine()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                           " & vbCrLf & "            "))
            ' The subscription alert sits between the title rule and the dock layout.
            __ctrl3 = Me.__BuildControlSubscriptionAlert()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            __ctrl4 = Me.__BuildControlRadDockLayout1()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   " & vbCrLf & "            <br />" & vbCrLf & "        </div>       " & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the outermost page div, at full width and height, which holds MainPanel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlouterPageContainer() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.outerPageContainer = __ctrl
            __ctrl.ID = "outerPageContainer"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "outerPageContainer")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%;")
            Dim __ctrl1 As RadAjaxPanel
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl1 = Me.__BuildControlMainPanel()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the hidden input kept in Me.hiddenDocumentProperties.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhiddenDocumentProperties() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hiddenDocumentProperties = __ctrl
            __ctrl.ID = "hiddenDocumentProperties"
            ' A hidden input's value is posted with every submit and is readable on the server as
            ' Value. Client script can fill it just before triggering a postback.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRemoteConnectionType() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            Me.RemoteConnectionType = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RemoteConnectionType"
            __ctrl.Text = ""
            ' This Label never renders, but its Text still round-trips in view state, which this
            ' page always encrypts. The connection type it holds does not appear in the rendered
            ' HTML.
            __ctrl.Visible = False
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the open-document anchor.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlOpenDocumentButton() As HtmlAnchor
            Dim __ctrl As HtmlAnchor
            __ctrl = New HtmlAnchor()
            Me.OpenDocumentButton = __ctrl
            __ctrl.ID = "OpenDocumentButton"
            ' With a ServerClick handler attached, the anchor renders a postback reference in
            ' place of "#". Clicking it, by user or by script, posts back and raises OpenDocument.
            __ctrl.HRef = "#"
            AddHandler __ctrl.ServerClick, AddressOf Me.OpenDocument
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the download anchor. It lies outside MainPanel and no AJAX setting in this class
        ''' names it, so as built here its click posts back the whole page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDownloadDocumentButton() As HtmlAnchor
            Dim __ctrl As HtmlAnchor
            __ctrl = New HtmlAnchor()
            Me.DownloadDocumentButton = __ctrl
            __ctrl.ID = "DownloadDocumentButton"
            __ctrl.HRef = "#"
            ' Same mechanism as OpenDocumentButton, raising DownloadDocument on the server.
            AddHandler __ctrl.ServerClick, AddressOf Me.DownloadDocument
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the form that holds every server control below the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __ctrl1 As RadScriptManager
            Dim __ctrl2 As RadAjaxManager
            Dim __ctrl3 As HtmlGenericControl
            Dim __ctrl4 As HtmlInputHidden
            Dim __ctrl5 As Label
            Dim __ctrl6 As HtmlAnchor
            Dim __ctrl7 As HtmlAnchor
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         "))
            __ctrl1 = Me.__BuildControlRadScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl2 = Me.__BuildControlRadAjaxManager1()
            __parser.AddParsedSubObject(__ctrl2)
            ' d_clip_container3 is a plain div with no server control behind it.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""d_clip_container3""></div>" & vbCrLf & "    "))
            __ctrl3 = Me.__BuildControlouterPageContainer()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The hidden input, the hidden label and the two anchors come after the page
            ' container, outside MainPanel. The anchors have no content, so they take up no
            ' visible space.
            __ctrl4 = Me.__BuildControlhiddenDocumentProperties()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl5 = Me.__BuildControlRemoteConnectionType()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl6 = Me.__BuildControlOpenDocumentButton()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl7 = Me.__BuildControlDownloadDocumentButton()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the whole page into __ctrl, which FrameworkInitialize passes as this page
        ''' instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As hosts_host_aspx)
            ' Set before any control is built, so every view-state payload this page produces is
            ' encrypted, including the state of hidden labels and combos.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' Runs before the tree is built. A culture chosen there applies to the CurrentCulture
            ' formatting used in every binding below.
            Me.InitializeCulture()
            Dim __ctrl1 As HtmlHead
            Dim __ctrl2 As HtmlForm
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Render order: doctype, html element, head, body, then the form holding every server
            ' control.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            ' The head is built and added before form1, so its code blocks precede the body in the
            ' output.
            __ctrl1 = Me.__BuildControlHead1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            __ctrl2 = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf))
        End Sub

        ''' <summary>
        ''' Called once per request while the page is processed, before Init. Every control in the
        ''' tree exists as soon as it returns.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before the tree is built. Every
            ' CreateResourceBasedLiteralControl and WriteUTF8ResourceString call slices this one
            ' resource by offset and length.
            Me.SetStringResourcePointer(hosts_host_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Adds the shared list made in the constructor, so every response lists the same two
            ' files.
            Me.AddWrappedFileDependencies(hosts_host_aspx.__fileDependencies)
            ' Turns on request validation for this request. Later reads of Form, QueryString or
            ' Cookies that hold markup-like text throw HttpRequestValidationException, so a Reason
            ' typed as "<b>x" fails the postback before any handler sees it.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed hash for this page type. ASP.NET uses it when protecting this page's
        ''' view state, so it must stay the same across instances.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -766216871
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Delegates unchanged to the base request handling.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
