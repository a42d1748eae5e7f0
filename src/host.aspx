<%@ Page Language="VB" AutoEventWireup="false" CodeFile="host.aspx.vb" Inherits="hosts_host" ViewStateEncryptionMode="Always" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server" id="Head1">
    <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
    <link href="~/App_Themes/Menu.Metro.css" rel="stylesheet" type="text/css" />
    <title></title>
    <asp:Literal runat="server" ID="litHead" />
    <telerik:RadCodeBlock runat="server">
        <style>
        .RadGrid_Metro .rgFilterRow input[type=text], .RadGrid_Metro .rgFilterRow.rgHoveredRow input[type=text], .RadGrid_Metro .rgFilterRow span input[type=text], .RadGrid_Metro .rgFilterRow span.rgHoveredRow input[type=text] {
            height: 13px;
            background: url('<%= Telerik.Web.SkinRegistrar.GetWebResourceUrl(Page, GetType(Telerik.Web.UI.RadGrid), "Telerik.Web.UI.Skins.Metro.Common.radActionsSprite.png") %>') -344px -428px no-repeat;
            font-size: 10px;
            padding-left: 2px;
            padding-right: 1px;
            border: 1px solid #cccccc;
            background-color: #ffffff;
            padding-top: 1px;
            text-align: center;
            padding-bottom: 1px;
        }

        .RadGrid_Metro .rgChildGrid .rgRow td, .RadGrid_Metro .rgChildGrid .rgAltRow td {
            padding-left: 10px;
        }

        #ProvideReason
        {
            -webkit-animation: blink-animation 1s steps(5, start) infinite;
            -moz-animation: blink-animation 1s steps(5, start) infinite;
            -ms-animation: blink-animation 1s steps(5, start) infinite;
            -o-animation: blink-animation 1s steps(5, start) infinite;
            animation: blink-animation 1s steps(5, start) infinite;
        }

        @-webkit-keyframes blink-animation {
            to {
                visibility: hidden;
            }
        }

        @keyframes blink-animation {
            to {
                visibility: hidden;
            }
        }

        @-moz-keyframes blink-animation {
            to {
                visibility: hidden;
            }
        }
        </style>
    </telerik:RadCodeBlock>
    <telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
        <script type="text/javascript">

    function grabReason() {
        $("#<%= Reason.ClientID %>").val("");

        var ProvideReason = '#' + '<%= ProvideReason.ClientID %>';
        $(ProvideReason).hide();
    }

    function highlightReason() {
        var reason = '#' + '<%= ProvideReason.ClientID %>';
        $(reason).show();

        var reason = '#' + '<%= Reason.ClientID %>';
        $(reason).focus();
    }

        </script>
    </telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
         <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
        <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
            <AjaxSettings>
                <telerik:AjaxSetting AjaxControlID="RadAjaxManager1">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RadGrid1" UpdatePanelRenderMode="Inline" />
                        <telerik:AjaxUpdatedControl ControlID="RadGrid2" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
                <telerik:AjaxSetting AjaxControlID="RadGrid1">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RadGrid1" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
                <telerik:AjaxSetting AjaxControlID="RadGrid2">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RadGrid2" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
                <telerik:AjaxSetting AjaxControlID="OpenDocumentButton">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="OpenDocumentButton" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
                <telerik:AjaxSetting AjaxControlID="RemoteSessionButton">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="RemoteSessionButton" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
                <telerik:AjaxSetting AjaxControlID="ManualRemoteSessionButton">
                    <UpdatedControls>
                        <telerik:AjaxUpdatedControl ControlID="ManualRemoteSessionButton" UpdatePanelRenderMode="Inline" />
                    </UpdatedControls>
                </telerik:AjaxSetting>
            </AjaxSettings>
        </telerik:RadAjaxManager>
        <div id="d_clip_container3"></div>
    <div id="outerPageContainer" runat="server" class="outerPageContainer" style="width: 100%; height: 100%;">
        <telerik:RadAjaxPanel runat="server" ID="MainPanel" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
            <div id="paddingContainer" class="paddingContainer">

            <table id="homePageTitle" runat="server" style="border: 0px;">
                <tr>
                    <td><div class="homePageTitle" style="padding-right: 15px;"><asp:Label runat="server" ID="TitleLabel" CssClass="homePageTitle"></asp:Label></div></td>
                </tr>
            </table>
           
            <div id="titleLine" runat="server" class="line" style="width: 100%; margin-top: -5px;"></div> 
                           
            <div id="SubscriptionAlert" runat="server" visible="false" style="padding-left: 20px; float: left;">
                <br />
                <asp:Image runat="server" ID="Image5" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />
                &nbsp;Your license subscription for Remote Site Locations has expired prevent access to multiple features on this page.
            </div>

                <telerik:RadDockLayout ID="RadDockLayout1" runat="server" Skin="Metro" RenderingMode="Native">
                    <table style="width: 100%;">
                        <tr>
                            <td runat="server" id="RadDockColumn1" style="vertical-align: top;">
                                <telerik:RadDockZone runat="server" ID="Zone1" Orientation="Vertical" EnableAnimation="true" BorderStyle="None" style="z-index: 30 !important;">
                                    <telerik:RadDock runat="server" ID="RemoteSessionsDock" Width="100%" DockMode="Docked" DockHandle="None" DefaultCommands="None" AllowedZones="Zone1,Zone2,Zone3,Zone4" CssClass="rdDisabled" style="border: 0px;">
                                        <ContentTemplate>
                                            <div id="RemoteSessions_Div" runat="server" style="word-break: break-all;">
                                                <table style="width: 90%;">
                                                    <tbody>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: top; width: 175px;">
                                                                <asp:Label runat="server" ID="Label2" Text="Site Location" ForeColor="Black"></asp:Label> : </td>
                                                            <td style="height: 20px;">
                                                                    <asp:ImageButton runat="server" ID="ImageButton1" ImageUrl="~/images/black-building-16.png" CausesValidation="false" style="margin-top: 3px;" />&nbsp;
                                                                    <asp:Label runat="server" ID="SiteLocation2" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: top; width: 175px;">
                                                                <asp:Label runat="server" ID="Label26" Text="Session Type" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="RemoteConnectionTypeLabel" Text="" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="LinkedCredentialsLabel" Text="Linked Credential(s)" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Image runat="server" ID="CredentialsNodeImage" ImageAlign="AbsMiddle" Visible="false" />
                                                                <telerik:RadComboBox runat="server" ID="Credentials" Skin="Metro" AutoPostBack="true" Width="350px" MaxHeight="220px" CausesValidation="False" Filter="Contains" AllowCustomText="False" MarkFirstMatch="false"></telerik:RadComboBox>
                                                            </td>
                                                        </tr> 
                                                        <tr id="SQLServerCredentials" runat="server" visible="false">
                                                            <td style="height: 20px; vertical-align: top;">
                                                                <asp:Label runat="server" ID="SQLLinkedCredentialsLabel" Text="SQL Linked Credential(s)" ForeColor="Black"></asp:Label>
                                                                : 
                                                            </td>
                                                            <td style="height: 20px; vertical-align: top;">
                                                                <asp:Image runat="server" ID="SQLCredentialsNodeImage" ImageAlign="AbsMiddle" Visible="false" />
                                                                <telerik:RadComboBox runat="server" ID="SQLCredentials" Skin="Metro" Width="350px" AutoPostBack="true" MaxHeight="220px" CausesValidation="False" Filter="Contains" AllowCustomText="False" MarkFirstMatch="false"></telerik:RadComboBox>
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label28" Text="Total Remote Sessions" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="TotalSessions" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="width: 175px;"></td>
                                                            <td style="height: 20px;">
                                                            <span runat="server" id="BrowserBasedNotSupported" visible="false">
                                                                <b>NOTE: HTML5 Browser based Remote Sessions disabled as the Host Type selected is not supported at this time.<br /><br />Passwordstate is using IIDS (Internet Information Services) to host these sessions and currently only supports RDP sessions.<br /><br />Instead, please use the RDP Client which has been previously downloaded to your Workstation to connect outside of Passwordstate.</b><br /><br />
                                                            </span>   
                                                            <asp:LinkButton runat="server" ID="RemoteSessionButton" CssClass="stLink2" CausesValidation="false" Height="28px"><img id="LaunchImage" runat="server" src="/images/rsl_rdp_bw.png" alt="" style="vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;" />Auto Launch</asp:LinkButton>                                                            
                                                            <asp:LinkButton runat="server" ID="ManualRemoteSessionButton" CssClass="stLink2" CausesValidation="false" Height="28px"><img id="ManualLaunchImage" runat="server" src="/images/rsl_manual.png" alt="" style="vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;" />Manual Launch</asp:LinkButton>  
                                                            <asp:LinkButton runat="server" ID="RemoteSessionSQLButton" CssClass="stLink2" CausesValidation="false" Height="28px"><img id="SQLLaunchImage" runat="server" src="/images/rsl_sql_bw.png" alt="" style="vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;" />Auto Launch</asp:LinkButton>
                                                            <asp:LinkButton runat="server" ID="ManualRemoteSessionSQLButton" CssClass="stLink2" CausesValidation="false" Height="28px"><img id="SQLManualLaunchImage" runat="server" src="/images/rsl_sql.png" alt="" style="vertical-align: text-bottom; padding-right: 8px; margin-top: 2px; border-style: none;" />Manual Launch</asp:LinkButton>

                                                            <div runat="server" id="ProvideReason" style="display: none;">
                                                                <div style="width: 95%; background-color: #ffcc99; padding-top: 8px; padding-bottom: 8px; color: #990000; margin-top: 15px;">Provide a reason for requesting these credentials, and check that the "Grid Layout Action" has not expired (can be extended to 15 days for Approved requests)
                                                                    <img alt="icon" src="../images/red-caution-16.png" style="vertical-align: bottom;" />
                                                                    <img alt="icon" src="../images/red-caution-16.png" style="vertical-align: bottom;" />
                                                                    <img alt="icon" src="../images/red-caution-16.png" style="vertical-align: bottom;" />

                                                                    <br /><br /><asp:Label runat="server" ID="Label6" Text="Provide a Reason" ForeColor="Black"></asp:Label>: <br /><br />
                                                                    <asp:TextBox runat="server" ID="Reason" Width="347px" TextMode="SingleLine" MaxLength="100"></asp:TextBox>
                                                                </div>
                                                            </div>
                                                            </td>
                                                        </tr>
                                                    </tbody>
                                                </table>
                                            </div>
                                        </ContentTemplate>
                                    </telerik:RadDock>
                                </telerik:RadDockZone>
                                
                                <br /><br />

                                <telerik:RadDockZone runat="server" ID="Zone3" Orientation="Vertical" EnableAnimation="true" BorderStyle="None" style="z-index: 30 !important;">
                                    <telerik:RadDock runat="server" ID="DocumentsDock" Title="Recent Passwords" Width="100%" DockMode="Docked" DockHandle="None" DefaultCommands="None" AllowedZones="Zone1,Zone2,Zone3,Zone4" CssClass="rdDisabled" style="border: 0px;">
                                        <ContentTemplate>
                                            <div id="Documents_Div" runat="server" style="word-break: break-all;">
                                                <div style="margin-top: 9px; margin-bottom: 5px;">
                                                    <div>
                                                    <asp:Image runat="server" ID="Image2" ImageUrl="~/images/black-copy-16.png" ImageAlign="Baseline" style="padding-left: 3px;" />&nbsp;Documents
                                                    </div>
                                                </div>

                                            <telerik:RadAjaxPanel runat="server" ID="DocumentsPanel">

                                                 <telerik:RadGrid ID="RadGrid1" runat="server" AllowPaging="True" AllowSorting="True" Skin="Metro" AutoGenerateColumns="False" AllowColumnResize="True" PageSize="10" ShowStatusBar="true" EnableLinqExpressions="false">
                                                    <MasterTableView DataKeyNames="DocumentID, DocumentName, HostID" ClientDataKeyNames="DocumentID, DocumentName, HostID" PagerStyle-Mode="NextPrev">
                                                        <Columns>
                                                            <telerik:GridTemplateColumn UniqueName="ActionsColumn" HeaderText="Actions" AllowFiltering="false" HeaderStyle-HorizontalAlign="Center" ItemStyle-HorizontalAlign="Left" HeaderStyle-Width="60px" ItemStyle-Width="60px">
                                                                <ItemTemplate>
                                                                    <telerik:RadMenu ID="RadMenu1" runat="server" Skin="Metro" style="padding-left: 15px; z-index: 10;" OnClientItemClicking="onGridMenuClicked" BorderColor="Transparent" BackColor="Transparent" ForeColor="Transparent" ClickToOpen="true" ExpandAnimation-Duration="1" CollapseAnimation-Duration="1" OnItemClick="RadMenu1_ItemClick">
                                                                        <Items>
                                                                            <telerik:RadMenuItem GroupSettings-OffsetY="2" GroupSettings-OffsetX="1" PostBack="false" Style="height: 18px; margin-top: -2px; cursor: pointer;" ImageUrl="~/images/action3.png" HoveredImageUrl="~/images/action3_hover.png" ExpandedImageUrl="~/images/action3_expanded.png" Value="RootMenu">
                                                                                <Items>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Delete" ImageUrl="~/images/black-delete-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Download Document" ImageUrl="~/images/black-download-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Edit Properties" ImageUrl="~/images/black-edit-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Upload Updated Document" ImageUrl="~/images/black-upload-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                </Items>
                                                                            </telerik:RadMenuItem>
                                                                        </Items>
                                                                    </telerik:RadMenu>
                                                                </ItemTemplate>
                                                            </telerik:GridTemplateColumn>

                                                            <telerik:GridTemplateColumn DataField="DocumentID" UniqueName="DocumentID" SortExpression="DocumentID" HeaderText="DocumentID" DataType="System.Int32" HeaderStyle-Width="90px" ItemStyle-Width="90px" HeaderStyle-HorizontalAlign="Center" ItemStyle-HorizontalAlign="Center" HeaderStyle-ForeColor="#FF3333" ItemStyle-ForeColor="#FF3333" Visible="False">
                                                                <ItemTemplate><%#Eval("DocumentID")%></ItemTemplate>
                                                                <ItemStyle></ItemStyle>
                                                            </telerik:GridTemplateColumn>

                                                            <telerik:GridTemplateColumn DataField="DocumentName" UniqueName="DocumentName" SortExpression="DocumentName" HeaderText="Document Name" DataType="System.String" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                <ItemTemplate>
                                                                <asp:Image ID="DocumentImage" runat="server" BorderWidth="0px" ImageUrl='<%#Passwordstate.Common.ReturnFileTypeImage(Eval("DocumentName")) %>' style="margin-bottom: -1px; width: 14px; height: 14px;" />
                                                                <asp:LinkButton runat="server" ID="LinkButton1" CssClass="GridHyperlink" OnClientClick="initiateOpenDocument(this.id); return false;" hiddenValues='<%#String.Format("{0}¿{1}", Eval("DocumentID"), "")%>'><%#HttpUtility.HtmlEncode(Eval("DocumentName"))%></asp:LinkButton>
                                        
                                                                </ItemTemplate>
                                                            </telerik:GridTemplateColumn>

                                                            <telerik:GridTemplateColumn UniqueName="DocumentDescription" DataField="DocumentDescription" SortExpression="DocumentDescription" HeaderText="Description" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                <ItemTemplate>
                                                                    <%#IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "DocumentDescription").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("DocumentDescription").ToString))%>
                                                                </ItemTemplate>
                                                            </telerik:GridTemplateColumn>

                                                            <telerik:GridDateTimeColumn DataField="Modified" HeaderText="Modified" SortExpression="Modified" UniqueName="Modified" DataType="System.DateTime" ItemStyle-Width="130px" HeaderStyle-Width="130px" FilterControlWidth="100px" AllowFiltering="True">
                                                            </telerik:GridDateTimeColumn>

                                                            <telerik:GridTemplateColumn DataField="ModifiedBy" UniqueName="ModifiedBy" SortExpression="ModifiedBy" HeaderText="Modified By" DataType="System.String" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                <ItemTemplate>
                                                                    <%#IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ModifiedBy").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("ModifiedBy")))%>                                            
                                                                </ItemTemplate>
                                                            </telerik:GridTemplateColumn>

                                                            <telerik:GridTemplateColumn DataField="FileSize" UniqueName="FileSize" SortExpression="FileSize" HeaderText="File Size" DataType="System.String" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                <ItemTemplate>
                                                                    <%#IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "FileSize").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("FileSize").ToString))%>
                                                                </ItemTemplate>
                                                            </telerik:GridTemplateColumn>
                                                        </Columns>
                                                    </MasterTableView>
                                                    <GroupingSettings CaseSensitive="false" />
                                                    <ClientSettings AllowColumnsReorder="true" ReorderColumnsOnClient="false" ColumnsReorderMethod="Reorder" EnableRowHoverStyle="true">
                                                        <Selecting AllowRowSelect="false" />
                                                        <Resizing AllowResizeToFit="true" AllowColumnResize="true" AllowRowResize="false" ResizeGridOnColumnResize="false" ClipCellContentOnResize="false" EnableRealTimeResize="false" />
                                                    </ClientSettings>
                                                    <FilterMenu Skin="Metro" EnableTheming="True">
                                                        <CollapseAnimation Type="OutQuint" Duration="200" />
                                                    </FilterMenu>
                                                 </telerik:RadGrid>
                                                    
                                            </telerik:RadAjaxPanel>     
                                               
                                                <div style="margin-top: 8px; margin-bottom: 10px;">
                                                    <asp:LinkButton runat="server" ID="AddButton" CssClass="stLink" CausesValidation="false" OnClientClick="AddNewDocument(); return false;">Add Document</asp:LinkButton>
                                                    <div id="GridActions" runat="server" style="display:inline;">
                                                        <telerik:RadComboBox ID="GridActionsComboBox" runat="server" Skin="Metro" Width="160px" OnClientSelectedIndexChanging="GridActionsIndexChanging" AutoPostBack="true">
                                                            <Items>
                                                                <telerik:RadComboBoxItem Text="Grid Layout Actions..." Font-Italic="true" />
                                                                <telerik:RadComboBoxItem Text="Save Grid Layout" Value="Save" ImageUrl="/images/black-save-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 10 Records" Value="10" ImageUrl="/images/black-bars-10-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 20 Records" Value="20" ImageUrl="/images/black-bars-20-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 30 Records" Value="30" ImageUrl="/images/black-bars-30-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 40 Records" Value="40" ImageUrl="/images/black-bars-40-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 50 Records" Value="50" ImageUrl="/images/black-bars-50-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to All Records" Value="0" ImageUrl="/images/black-bars-all-16.png" />
                                                            </Items>
                                                        </telerik:RadComboBox>
                                                    </div>
                                                </div>
                                            </div>
                                        </ContentTemplate>
                                    </telerik:RadDock>
                                </telerik:RadDockZone>
                            </td>

                            <td runat="server" id="RadDockColumn2" style="vertical-align: top;">
                                <telerik:RadDockZone runat="server" ID="Zone2" Orientation="Vertical" EnableAnimation="true" BorderStyle="None" style="z-index: 30 !important;">
                                    <telerik:RadDock runat="server" ID="HostPropertiessDock" Width="100%" DockMode="Docked" DockHandle="None" DefaultCommands="None" AllowedZones="Zone1,Zone2,Zone3,Zone4" CssClass="rdDisabled" style="border: 0px;">
                                        <ContentTemplate>
                                            <div id="HostProperties_Div" runat="server" style="word-break: break-all;">
                                                <div style="margin-top: 9px; margin-bottom: 5px;">
                                                    <table>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: top; width: 175px;">
                                                                <asp:Label runat="server" ID="Label12" Text="Site Location" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:ImageButton runat="server" ID="SitesImage" ImageUrl="~/images/black-building-16.png" CausesValidation="false" Style="margin-top: 3px;" />&nbsp;
                                                                             <asp:Label runat="server" ID="SiteLocation" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: top; width: 175px;">
                                                                <asp:Label runat="server" ID="Label1" Text="Host Name" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="HostName" />
                                                                                <asp:Image runat="server" ID="NotesImage" BorderWidth="0" ImageUrl="~/images/black-alert-16.png" Width="14px" Height="14px" Style="vertical-align: middle;" />
                                                                                <telerik:RadToolTip runat="server" ID="RadToolTip1" TargetControlID="NotesImage" CssClass="NotesRadToolTip" RelativeTo="Element" Position="BottomCenter" Skin="Silk" Sticky="true"></telerik:RadToolTip>
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: top; width: 175px;">
                                                                <asp:Label runat="server" ID="Label3" Text="Permalink" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="Permalink" /></td>
                                                                                        <td><div style="margin-left: 20px; margin-top: 3px;"><div class="multiple" runat="server" id="d_clip_button"></div></div></td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label14" Text="Host Type" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="HostType" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label5" Text="Operating System" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="OperatingSystem" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label16" Text="Virtual Machine" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="VirtualMachine" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label19" Text="Virtual Machine Type" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="VirtualMachineType" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label20" Text="Internal IP" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="InternalIP" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label121" Text="External IP" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="ExternalIP" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label22" Text="MAC Address" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="MACAddress" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label23" Text="Database Server" ForeColor="Black"></asp:Label> : </td>
                                                                                <td style="height: 20px;">
                                                                                 <asp:Label runat="server" ID="DatabaseServer" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label24" Text="Database Instance" ForeColor="Black" />
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="SQLInstanceName" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label4" Text="Database Port" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="DatabasePortNumber" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:Label runat="server" ID="Label25" Text="Remote Connection Port" ForeColor="Black"></asp:Label>
                                                                : </td>
                                                            <td style="height: 20px;">
                                                                <asp:Label runat="server" ID="RemoteConnectionPortNumber" />
                                                            </td>
                                                        </tr>
                                                        <tr>
                                                            <td style="height: 20px; vertical-align: text-bottom; width: 175px;">
                                                                <asp:LinkButton runat="server" ID="EditHostButton" CssClass="stLink" CausesValidation="false">Edit Host Properties</asp:LinkButton>
                                                            </td>
                                                        </tr>
                                                    </table>
                                                </div>
                                            </div>
                                        </ContentTemplate>
                                    </telerik:RadDock>
                                </telerik:RadDockZone>
                                
                                <telerik:RadDockZone runat="server" ID="Zone4" Orientation="Vertical" EnableAnimation="true" BorderStyle="None" style="z-index: 30 !important;">
                                    <telerik:RadDock runat="server" ID="ExternalLinksDock" Title="Recent Hosts" Width="100%" DockMode="Docked" DockHandle="None" DefaultCommands="None" AllowedZones="Zone1,Zone2,Zone3,Zone4" CssClass="rdDisabled" style="border: 0px;">
                                        <ContentTemplate>
                                            <div id="ExternalLinks_Div" runat="server" style="word-break: break-all;">
                                                <div style="margin-top: 9px; margin-bottom: 5px;">
                                                    <div>
                                                    <asp:Image runat="server" ID="Image1" ImageUrl="~/images/black-internet-16.png" ImageAlign="Baseline" Style="padding-left: 3px;" />&nbsp;External Links
                                                    </div>
                                                </div>

                                                <telerik:RadAjaxPanel runat="server" ID="ExternalLinksPanel">
                                                    <telerik:RadGrid ID="RadGrid2" runat="server" AllowPaging="True" AllowSorting="True" Skin="Metro" AutoGenerateColumns="False" AllowColumnResize="True" PageSize="10" ShowStatusBar="true" EnableLinqExpressions="false">
                                                        <MasterTableView DataKeyNames="LinkID, Description" ClientDataKeyNames="LinkID, Description" PagerStyle-Mode="NextPrev">
                                                            <Columns>
                                                                <telerik:GridTemplateColumn UniqueName="ActionsColumn" HeaderText="Actions" AllowFiltering="false" HeaderStyle-HorizontalAlign="Center" ItemStyle-HorizontalAlign="Left" HeaderStyle-Width="60px" ItemStyle-Width="60px">
                                                                    <ItemTemplate>
                                                                    <telerik:RadMenu ID="RadMenu2" runat="server" Skin="Metro" style="padding-left: 15px; z-index: 10;" OnClientItemClicking="onGridMenuClicked" BorderColor="Transparent" BackColor="Transparent" ForeColor="Transparent" ClickToOpen="true" ExpandAnimation-Duration="1" CollapseAnimation-Duration="1" OnItemClick="RadMenu2_ItemClick">
                                                                        <Items>
                                                                            <telerik:RadMenuItem GroupSettings-OffsetY="2" GroupSettings-OffsetX="1" PostBack="false" Style="height: 18px; margin-top: -2px; cursor: pointer;" ImageUrl="~/images/action3.png" HoveredImageUrl="~/images/action3_hover.png" ExpandedImageUrl="~/images/action3_expanded.png" Value="RootMenu">
                                                                                <Items>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Delete" ImageUrl="~/images/black-delete-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                    <telerik:RadMenuItem FocusedCssClass="BaseColor" Text="Edit Properties" ImageUrl="~/images/black-edit-16.png" style="cursor: pointer;"></telerik:RadMenuItem>
                                                                                </Items>
                                                                            </telerik:RadMenuItem>
                                                                        </Items>
                                                                    </telerik:RadMenu>
                                                                    </ItemTemplate>
                                                                </telerik:GridTemplateColumn>

                                                                <telerik:GridTemplateColumn DataField="LinkID" UniqueName="LinkID" SortExpression="LinkID" HeaderText="LinkID" DataType="System.Int32" HeaderStyle-Width="90px" ItemStyle-Width="90px" HeaderStyle-HorizontalAlign="Center" ItemStyle-HorizontalAlign="Center" Visible="False">
                                                                    <ItemTemplate><%#Eval("LinkID")%></ItemTemplate>
                                                                    <ItemStyle></ItemStyle>
                                                                </telerik:GridTemplateColumn>

                                                                <telerik:GridTemplateColumn UniqueName="URL" DataField="URL" SortExpression="URL" HeaderText="URL" HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                    <ItemTemplate>
                                                                    <a href="#" onclick="MM_openBrWindow('<%#HttpUtility.HtmlEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(Eval("URL")))) %>'); return false;" class="GridHyperlink" onmouseover="status=''; return true;">
                                                                        <%#IIf(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) Is DBNull.Value Or HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "URL").ToString) = "", "&nbsp;", HttpUtility.HtmlEncode(Eval("URL")))%></a>
                                                                    </ItemTemplate>
                                                                </telerik:GridTemplateColumn>

                                                                <telerik:GridTemplateColumn DataField="Description" UniqueName="Description" SortExpression="Description" HeaderText="Description" DataType="System.String" AutoPostBackOnFilter="True" CurrentFilterFunction="Contains">
                                                                    <ItemTemplate>
                                                                <asp:LinkButton runat="server" ID="LinkButton1" CssClass="GridHyperlink" OnClientClick="initiateOpenDocument(this.id); return false;" hiddenValues='<%#String.Format("{0}¿{1}", Eval("LinkID"), "")%>'><%#HttpUtility.HtmlEncode(Eval("Description"))%></asp:LinkButton>                                        
                                                                    </ItemTemplate>
                                                                </telerik:GridTemplateColumn>
                                                            </Columns>
                                                        </MasterTableView>
                                                        <GroupingSettings CaseSensitive="false" />
                                                        <ClientSettings AllowColumnsReorder="true" ReorderColumnsOnClient="false" ColumnsReorderMethod="Reorder" EnableRowHoverStyle="true">
                                                            <Selecting AllowRowSelect="false" />
                                                            <Resizing AllowResizeToFit="true" AllowColumnResize="true" AllowRowResize="false" ResizeGridOnColumnResize="false" ClipCellContentOnResize="false" EnableRealTimeResize="false" />
                                                        </ClientSettings>
                                                        <FilterMenu Skin="Metro" EnableTheming="True">
                                                            <CollapseAnimation Type="OutQuint" Duration="200" />
                                                        </FilterMenu>
                                                    </telerik:RadGrid>
                                                </telerik:RadAjaxPanel>

                                                 <div style="margin-top: 8px; margin-bottom: 10px;">
                                                    <asp:LinkButton runat="server" ID="AddLinkButton" CssClass="stLink" CausesValidation="false" OnClientClick="AddNewExternalLink(); return false;">Add Link</asp:LinkButton>&nbsp;|&nbsp;
                                                    <div id="GridActions2" runat="server" style="display:inline;">
                                                        <telerik:RadComboBox ID="GridActionsComboBox2" runat="server" Skin="Metro" Width="160px" OnClientSelectedIndexChanging="GridActionsIndexChanging" AutoPostBack="true">
                                                            <Items>
                                                                <telerik:RadComboBoxItem Text="Grid Layout Actions..." Font-Italic="true" />
                                                                <telerik:RadComboBoxItem Text="Save Grid Layout" Value="Save" ImageUrl="/images/black-save-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 10 Records" Value="10" ImageUrl="/images/black-bars-10-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 20 Records" Value="20" ImageUrl="/images/black-bars-20-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 30 Records" Value="30" ImageUrl="/images/black-bars-30-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 40 Records" Value="40" ImageUrl="/images/black-bars-40-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to 50 Records" Value="50" ImageUrl="/images/black-bars-50-16.png" />
                                                                <telerik:RadComboBoxItem Text="Reset to All Records" Value="0" ImageUrl="/images/black-bars-all-16.png" />
                                                            </Items>
                                                        </telerik:RadComboBox>
                                                    </div>
                                                </div>
                                            </div>
                                            </div>
                                        </ContentTemplate>
                                    </telerik:RadDock>
                                </telerik:RadDockZone>
                            </td>
                        </tr>
                    </table>
                </telerik:RadDockLayout>
   
            <br />
        </div>       
            </div>
        </telerik:RadAjaxPanel>
                
    </div>
        <input type="hidden" id="hiddenDocumentProperties" runat="server" />
        <asp:Label runat="server" ID="RemoteConnectionType" Text="" Visible="false" />
        <a id="OpenDocumentButton" runat="server" href="#" onserverclick="OpenDocument"></a>
        <a id="DownloadDocumentButton" runat="server" href="#" onserverclick="DownloadDocument"></a>
    </form>
</body>
</html>
