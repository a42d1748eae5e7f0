Imports System.Data
Imports Telerik.Web.UI
Imports System.Configuration
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class hosts_host
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Runs the page's first-load setup: it fills the host details, lists and credential pickers
    ''' and sets button states from Session flags, then starts any launch queued in
    ''' Session("RSL_PasswordID"). The order matters. PopulateFields sets Session SiteID, HostName
    ''' and RemoteConnectionType and the label texts that the site lookup, credential pickers,
    ''' license check and web-session rules read afterwards. QueryHostFeaturePermissions must run
    ''' before the HostDocLinkPermissions check. Postbacks skip all of this except the clearing of
    ''' the RSL values at the end.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then

            Passwordstate.Common.QuerySessionStatus(Page.Request.Url.AbsolutePath)

            ' The styling text is written into the litHead literal after a line break, so it lands
            ' on its own line in the page head.
            litHead.Text = Environment.NewLine & Passwordstate.Common.ReturnCSSStyling() ' Write Custom CSS Styles


            ' Users flagged to view access requests leave at once; Response.Redirect with its
            ' default ends the response, so none of the setup below runs for them.
            If Session("ViewAccessRequests") = "True" Then
                Response.Redirect("/passwords/shared/viewpendingaccessrequests.aspx")
            End If


            ' When present, the SortSeed query value replaces Session("HostID"), which every
            ' query, grid, audit entry and launch on this page reads; without it the page keeps
            ' whatever HostID an earlier request stored.
            If Not Request.QueryString("SortSeed") = "" Then

                ' The URL value goes through XORDecryption with a fixed key, and the result is
                ' stored as the host identifier.
                Session("HostID") = Passwordstate.Crypto.XORDecryption("9119", Request.QueryString("SortSeed"))

                If HttpContext.Current.Session("PassiveNode") = False Then
                    ' The host is saved as the user's last hosts tree node only on a non-passive
                    ' node, only when host trees are not loaded on demand, and only when no one is
                    ' being impersonated, so viewing as another user does not change that user's
                    ' saved node.
                    If Session("HostsLoadOnDemand") = "False" AndAlso (Session("ImpersonatingUser") Is Nothing Or Session("ImpersonatingUser") = "") Then
                        Passwordstate.User.UpdateLastHostsNavTreeNode(Session("HostID"))
                    End If
                End If
            End If

            ' Grid layouts are restored per screen resolution under the keys "HostDocuments" and
            ' "HostExternalLinks"; the GridActionsComboBox handlers save under the same keys, so
            ' the names must match on both sides.
            Passwordstate.GridSetting.LoadGridSettings("HostDocuments", Session("ScreenResolution"), RadGrid1)
            Passwordstate.GridSetting.LoadGridSettings("HostExternalLinks", Session("ScreenResolution"), RadGrid2)

            ' PopulateFields must come first, because QuerySites reads the Session("SiteID") it
            ' stores and the credential methods read RemoteConnectionType.Text for their labels.
            PopulateFields()
            QuerySites()

            ' CountTotalRemoteSessions fills the TotalSessions label from the audit table;
            ' QueryHostFeaturePermissions resets and refills the Session permission flags checked
            ' further down.
            CountTotalRemoteSessions()
            QueryHostFeaturePermissions()

            ' RSL Credentials must be provided first from the Host record
            If Not Session("RSL_PasswordID") = "" Then

                ' Setting LinkedCredentialsFound to "False" makes LaunchRemoteSession, called
                ' later in this method for the queued launch, look the credential up through
                ' QueryLocalAccountCredentialsForHost, the same source that fills the picker here.
                ' Example: a queued PasswordID of 57 fills Credentials from local accounts, and
                ' the launch then selects 57 and queries local accounts again.
                Session("LinkedCredentialsFound") = "False"

                QueryLocalAccountCredentials()
            Else
                QueryRemoteSessionCredentials()
            End If

            ' DatabaseServer.Text is built by PopulateFields and equals "SQL Server" exactly only
            ' when SQL Server is the host's sole database flag, because several flags read e.g.
            ' "SQL Server, Oracle Server". Only then are the SQL pickers filled and shown;
            ' otherwise every SQL launch control is hidden.
            If DatabaseServer.Text = "SQL Server" Then
                ' RSL Credentials must be provided first from the Host record
                If Not Session("RSL_PasswordID") = "" Then

                    ' This routing matches the non-SQL picker: with a queued launch,
                    ' SQLCredentials is filled from local SQL accounts and
                    ' SQLLinkedCredentialsFound is "False", so LaunchSQLRemoteSession later reads
                    ' that same source.
                    Session("SQLLinkedCredentialsFound") = "False"

                    QueryLocalSQLAccountCredentials()
                Else
                    QuerySQLServerRemoteSessionCredentials()
                End If

                RemoteSessionSQLButton.Visible = True
                ManualRemoteSessionSQLButton.Visible = True
                SQLServerCredentials.Visible = True
            Else
                RemoteSessionSQLButton.Visible = False
                ManualRemoteSessionSQLButton.Visible = False
                SQLServerCredentials.Visible = False
            End If

            ' "False" here blocks adding documents and external links. Each disabling block in
            ' this method clears OnClientClick, disables the control and applies the disabled CSS
            ' class together, so no client script is attached to a dead button.
            If Session("HostDocLinkPermissions") = "False" Then
                AddLinkButton.Enabled = False
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"
                AddLinkButton.ToolTip = "You do not have the correct permissions to access this feature"

                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddButton.ToolTip = "You do not have the correct permissions to access this feature"
            End If


            ' The license block applies only to hosts at a remote site. SiteID "0" is the Internal
            ' site (QuerySites shows "Internal" for it), so internal hosts keep every control even
            ' when remote site licenses have expired.
            If Session("RemoteSiteLicensesExpired") = "True" And Session("SiteID") <> "0" Then
                SubscriptionAlert.Visible = True

                RemoteSessionButton.Enabled = False
                RemoteSessionButton.ToolTip = "Your license subscription for this feature has expired."
                RemoteSessionButton.OnClientClick = Nothing
                RemoteSessionButton.CssClass = "stLink2_Disabled"

                ManualRemoteSessionButton.Enabled = False
                ManualRemoteSessionButton.ToolTip = "Your license subscription for this feature has expired."
                ManualRemoteSessionButton.OnClientClick = Nothing
                ManualRemoteSessionButton.CssClass = "stLink2_Disabled"

                RemoteSessionSQLButton.Enabled = False
                RemoteSessionSQLButton.ToolTip = "Your license subscription for this feature has expired."
                RemoteSessionSQLButton.OnClientClick = Nothing
                RemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                ManualRemoteSessionSQLButton.Enabled = False
                ManualRemoteSessionSQLButton.ToolTip = "Your license subscription for this feature has expired."
                ManualRemoteSessionSQLButton.OnClientClick = Nothing
                ManualRemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                EditHostButton.Enabled = False
                EditHostButton.ToolTip = "Your license subscription for this feature has expired."
                EditHostButton.OnClientClick = Nothing
                EditHostButton.CssClass = "stLink_Disabled"

                AddLinkButton.Enabled = False
                AddLinkButton.ToolTip = "Your license subscription for this feature has expired."
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"

                AddButton.Enabled = False
                AddButton.ToolTip = "Your license subscription for this feature has expired."
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"

            End If


            ' This affects only the add-document button; the per-row document menu is disabled for
            ' the same flag in RadGrid1_ItemDataBound. The blocks run in sequence and later ones
            ' overwrite ToolTip, so when several restrictions apply, the message of the last
            ' matching block is the one shown.
            If Session("AllowDocuments") = "False" Then
                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddButton.ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"

            End If


            ' With web sessions on and non-web controls hidden, only RDP and SSH hosts keep the
            ' standard and manual launch buttons; every other type shows the
            ' BrowserBasedNotSupported notice. The SQL controls stay hidden whatever the database
            ' check above set. Example: a VNC host shows the notice and no buttons; an SSH host
            ' shows both buttons and no notice.
            If Session("WebSessions") = "True" And Session("HideNonWebSessionControls") = "True" Then
                BrowserBasedNotSupported.Visible = True
                RemoteSessionButton.Visible = False
                ManualRemoteSessionButton.Visible = False
                RemoteSessionSQLButton.Visible = False
                ManualRemoteSessionSQLButton.Visible = False
                SQLServerCredentials.Visible = False

                If Session("RemoteConnectionType") = "RDP" Or Session("RemoteConnectionType") = "SSH" Then
                    RemoteSessionButton.Visible = True
                    ManualRemoteSessionButton.Visible = True
                    BrowserBasedNotSupported.Visible = False

                End If

            Else
                ' Outside that mode the standard and manual buttons are shown for every connection
                ' type, while the SQL controls keep the visibility set by the database check.
                BrowserBasedNotSupported.Visible = False
                RemoteSessionButton.Visible = True
                ManualRemoteSessionButton.Visible = True
            End If


            ' Impersonation disables every editing and launch control, including both grid layout
            ' combos. The queued launch in the Else branch therefore never starts while
            ' impersonating, yet it is still cleared at the end of Page_Load.
            If Session("ImpersonatingUser") = "True" Then

                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"
                AddButton.ToolTip = "You cannot use this feature when impersonating another user's account."

                AddLinkButton.Enabled = False
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"
                AddLinkButton.ToolTip = "You cannot use this feature when impersonating another user's account."

                GridActionsComboBox.Enabled = False
                GridActionsComboBox2.Enabled = False

                RemoteSessionButton.Enabled = False
                RemoteSessionButton.ToolTip = "You cannot use this feature when impersonating another user's account."
                RemoteSessionButton.OnClientClick = Nothing
                RemoteSessionButton.CssClass = "stLink2_Disabled"

                RemoteSessionSQLButton.Enabled = False
                RemoteSessionSQLButton.ToolTip = "You cannot use this feature when impersonating another user's account."
                RemoteSessionSQLButton.OnClientClick = Nothing
                RemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                ManualRemoteSessionButton.Enabled = False
                ManualRemoteSessionButton.ToolTip = "You cannot use this feature when impersonating another user's account."
                ManualRemoteSessionButton.OnClientClick = Nothing
                ManualRemoteSessionButton.CssClass = "stLink2_Disabled"

                ManualRemoteSessionSQLButton.Enabled = False
                ManualRemoteSessionSQLButton.ToolTip = "You cannot use this feature when impersonating another user's account."
                ManualRemoteSessionSQLButton.OnClientClick = Nothing
                ManualRemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                EditHostButton.Enabled = False
                EditHostButton.ToolTip = "You cannot use this feature when impersonating another user's account."
                EditHostButton.OnClientClick = Nothing
                EditHostButton.CssClass = "stLink_Disabled"

            Else

                ' A queued launch is routed by account type: "MS SQL Server" credentials go to the
                ' SQL picker and LaunchSQLRemoteSession, and all others go to the standard picker
                ' and LaunchRemoteSession. The picker value is set first because each launch
                ' method tests the picker's SelectedValue, not its PasswordID argument, and
                ' refuses "0".
                If Not Session("RSL_PasswordID") = "" Then

                    If Not Session("RSL_AccountType") = "MS SQL Server" Then
                        Credentials.SelectedValue = Session("RSL_PasswordID")
                        LaunchRemoteSession(Session("RSL_HostID"), Session("RSL_PasswordID"))
                    Else
                        SQLCredentials.SelectedValue = Session("RSL_PasswordID")
                        LaunchSQLRemoteSession(Session("RSL_HostID"), Session("RSL_PasswordID"))
                    End If
                End If
            End If

            ' A passive node disables adding documents and links and both grid layout combos;
            ' unlike the earlier blocks, it sets no ToolTip.
            If Session("PassiveNode") = True Then
                AddButton.Enabled = False
                AddButton.OnClientClick = Nothing
                AddButton.CssClass = "stLink_Disabled"

                AddLinkButton.Enabled = False
                AddLinkButton.OnClientClick = Nothing
                AddLinkButton.CssClass = "stLink_Disabled"

                GridActionsComboBox.Enabled = False
                GridActionsComboBox2.Enabled = False
            End If

        End If

        ' These lines run on every request, postbacks included. A queued launch set elsewhere is
        ' therefore consumed on the first load after it is set and does not fire again on later
        ' postbacks or reloads.
        Session("RSL_PasswordID") = ""
        Session("RSL_HostID") = ""
        Session("RSL_SiteID") = ""

    End Sub

    ''' <summary>
    ''' Counts the Auditing rows for the current host whose Activity is "Remote Session Connection".
    ''' That is the activity text both launch methods write through AddHostAuditing, and the count
    ''' is shown in TotalSessions.
    ''' </summary>
    Sub CountTotalRemoteSessions()

        Dim SqlCmd2 As System.Data.OleDb.OleDbCommand
        Dim objConnection2 As System.Data.OleDb.OleDbConnection

        Dim strSQL2 As String = ""
        Dim strWhere As String = ""
        Dim myReader2 As System.Data.OleDb.OleDbDataReader

        ' The OleDb provider name is prefixed to the configured connection string, so the stored
        ' string must hold only the remaining connection parts without its own Provider entry.
        objConnection2 = New System.Data.OleDb.OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
        Using objConnection2
            objConnection2.Open()

            ' OleDb binds "?" markers by position, so the one parameter added below fills HostID
            ' by order, not by its name.
            strSQL2 = "SELECT COUNT(*) AS TotalSessions FROM [Auditing] " _
                    + "WHERE (Activity = 'Remote Session Connection') AND (HostID = ?)"

            SqlCmd2 = New System.Data.OleDb.OleDbCommand(strSQL2, objConnection2)
            SqlCmd2.Parameters.AddWithValue("HostID", CStr(Session("HostID")) & "")
            myReader2 = SqlCmd2.ExecuteReader()

            ' COUNT(*) returns one row even when nothing matches, so the loop sets the label once,
            ' to "0" for a host with no sessions; the Else branch only handles a reader that
            ' returns no rows at all.
            If myReader2.HasRows Then
                Do While myReader2.Read()
                    TotalSessions.Text = myReader2.Item("TotalSessions")
                Loop
            Else
                TotalSessions.Text = "0"
            End If

            myReader2.Dispose()
            SqlCmd2.Dispose()
            objConnection2.Dispose()
        End Using

    End Sub

    ''' <summary>
    ''' Fills the Credentials picker with the host's linked remote-session credentials. It calls the
    ''' query in listing mode (False and an empty PasswordID); LaunchRemoteSession later calls it
    ''' with True and one PasswordID. If none are linked and RSLMatchingPasswords is "True", it
    ''' hands over to QueryLocalAccountCredentials, which adds its own items. Otherwise it adds a
    ''' placeholder and disables launching. Session("LinkedCredentialsFound") records which source
    ''' filled the picker, so the launch queries that same source.
    ''' </summary>
    Sub QueryRemoteSessionCredentials()

        Dim row As DataRow
        Dim objPasswordListItem As Telerik.Web.UI.RadComboBoxItem
        Dim tempDescription As String
        Dim Counter As Integer
        Dim GridItemCount As Integer
        Dim objDataTable As New DataTable

        Counter = 0

        objDataTable = Passwordstate.RemoteSessionCredential.QueryRemoteSessionCredentialsForHost(Session("HostID"), Session("WebSessions"), False, "")
        GridItemCount = objDataTable.Rows.Count

        If GridItemCount = 0 Then

            ' This is set before handing over, so that LaunchRemoteSession searches local accounts
            ' when QueryLocalAccountCredentials is the method that filled the picker.
            Session("LinkedCredentialsFound") = "False"

            ' Query for any credentials where the password provided to the Local Account matched the password stored against this Host record, provided the user has access
            If Session("RSLMatchingPasswords") = "True" Then
                QueryLocalAccountCredentials()
            Else
                objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                objPasswordListItem.Text = "-- No Linked Credentials Found --"
                objPasswordListItem.Value = ""
                ' The placeholder's value "" makes the final check hide CredentialsNodeImage, and
                ' the disabled button prevents a launch with no credential.
                Credentials.Items.Insert(Counter, objPasswordListItem)

                RemoteSessionButton.Enabled = False
                RemoteSessionButton.OnClientClick = Nothing
                RemoteSessionButton.CssClass = "stLink2_Disabled"

                ' The launch icon switches to its greyed "_bw" variant, replacing the colour icon
                ' PopulateFields chose, and the picker label is set by connection type. A type
                ' outside these five keeps the colour icon and the existing label text.
                Select Case RemoteConnectionType.Text
                    Case "RDP"
                        LaunchImage.Src = "/images/rsl_rdp_bw.png"
                        LinkedCredentialsLabel.Text = "RDP Linked Credential(s)"

                    Case "SSH"
                        LaunchImage.Src = "/images/rsl_putty_bw.png"
                        LinkedCredentialsLabel.Text = "SSH Linked Credential(s)"

                    Case "Teamviewer"
                        LaunchImage.Src = "/images/rsl_teamviewer_bw.png"
                        LinkedCredentialsLabel.Text = "Teamviewer Linked Credential(s)"

                    Case "Telnet"
                        LaunchImage.Src = "/images/rsl_putty_bw.png"
                        LinkedCredentialsLabel.Text = "Telnet Linked Credential(s)"

                    Case "VNC"
                        LaunchImage.Src = "/images/rsl_vnc_bw.png"
                        LinkedCredentialsLabel.Text = "VNC Linked Credential(s)"
                End Select

            End If
        Else

            Session("LinkedCredentialsFound") = "True"

            For Each row In objDataTable.Rows

                ' The label depends only on the connection type, not on the row, so each pass
                ' writes the same text.
                Select Case RemoteConnectionType.Text
                    Case "RDP"
                        LinkedCredentialsLabel.Text = "RDP Linked Credential(s)"

                    Case "SSH"
                        LinkedCredentialsLabel.Text = "SSH Linked Credential(s)"

                    Case "Teamviewer"
                        LinkedCredentialsLabel.Text = "Teamviewer Linked Credential(s)"

                    Case "Telnet"
                        LinkedCredentialsLabel.Text = "Telnet Linked Credential(s)"

                    Case "VNC"
                        LinkedCredentialsLabel.Text = "VNC Linked Credential(s)"
                End Select

                objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                objPasswordListItem.Text = "\" & row("PasswordList").ToString() & "\" & row("UserName").ToString()
                objPasswordListItem.Value = row("PasswordID")

                ' Tooltip lines are separated by vbCr, and the Account Type and Description lines
                ' are added only when non-empty. Example: tree path "Root\IT", list "Servers" and
                ' title "Admin" give "Path: Root\IT\Servers", then "Title: Admin".
                tempDescription = "Path: " & row("TreePath").ToString() & "\" & row("PasswordList").ToString() & vbCr
                tempDescription += "Title: " & row("Title").ToString()

                If row("AccountType").ToString() <> "" Then
                    tempDescription += vbCr & "Account Type: " & row("AccountType").ToString()
                End If

                If row("PasswordDescription").ToString() <> "" Then
                    tempDescription += vbCr & "Description: " & row("PasswordDescription").ToString()
                End If

                objPasswordListItem.ToolTip = tempDescription

                ' Rows without an image name get the default key icon; otherwise the file name is
                ' appended to the LookupImages folder path.
                If row("ImageFileName").ToString() = "" Then
                    objPasswordListItem.ImageUrl = "/images/bullet_key.png"
                Else
                    objPasswordListItem.ImageUrl = "/images/LookupImages/" & row("ImageFileName").ToString()
                End If

                ' Inserting at Counter keeps the rows in query order, since Counter equals the
                ' number of items this loop has added so far.
                Credentials.Items.Insert(Counter, objPasswordListItem)

                Counter += 1
            Next
        End If

        objDataTable.Dispose()

        ' With two or more credentials, a prompt item with value "0" goes on top, and
        ' LaunchRemoteSession refuses "0" until the user picks one; three rows give four items,
        ' prompt first. Otherwise, the icon beside the picker appears only when the selected value
        ' is a real credential. The values "-", "" (the placeholder) and "0" hide it, and showing
        ' it narrows the picker to 392 pixels.
        If Counter > 1 Then
            ' insert default item
            Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
            objPLI.Text = "-- Select Authentication Credential --"
            objPLI.Value = "0"
            Credentials.Items.Insert(0, objPLI)
        ElseIf Credentials.SelectedValue = "-" Or Credentials.SelectedValue = "" Or Credentials.SelectedValue = "0" Then
            CredentialsNodeImage.Visible = False
        Else
            Credentials.Width = "392"
            CredentialsNodeImage.ImageUrl = Credentials.SelectedItem.ImageUrl
            CredentialsNodeImage.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the Credentials picker from local account credentials for the host, either for a
    ''' queued launch or when QueryRemoteSessionCredentials finds nothing linked. It passes the
    ''' session's WebSessions and False as the last argument, whereas
    ''' QueryLocalSQLAccountCredentials passes False and True. It does not set
    ''' LinkedCredentialsFound, because both of its callers have already set it to "False".
    ''' </summary>
    Sub QueryLocalAccountCredentials()

        Dim row As DataRow
        Dim objPasswordListItem As Telerik.Web.UI.RadComboBoxItem
        Dim tempDescription As String
        Dim Counter As Integer
        Dim GridItemCount As Integer
        Dim objDataTable As New DataTable

        Counter = 0

        objDataTable = Passwordstate.RemoteSessionCredential.QueryLocalAccountCredentialsForHost(Session("HostID"), Session("WebSessions"), False, "", False)
        GridItemCount = objDataTable.Rows.Count

        ' An empty result is handled as on the linked-credential path: a placeholder with value
        ' "", a disabled launch button and a greyed icon chosen by connection type.
        If GridItemCount = 0 Then

            objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
            objPasswordListItem.Text = "-- No Linked Credentials Found --"
            objPasswordListItem.Value = ""
            Credentials.Items.Insert(Counter, objPasswordListItem)

            RemoteSessionButton.Enabled = False
            RemoteSessionButton.OnClientClick = Nothing
            RemoteSessionButton.CssClass = "stLink2_Disabled"

            Select Case RemoteConnectionType.Text
                Case "RDP"
                    LaunchImage.Src = "/images/rsl_rdp_bw.png"
                    LinkedCredentialsLabel.Text = "RDP Linked Credential(s)"

                Case "SSH"
                    LaunchImage.Src = "/images/rsl_putty_bw.png"
                    LinkedCredentialsLabel.Text = "SSH Linked Credential(s)"

                Case "Teamviewer"
                    LaunchImage.Src = "/images/rsl_teamviewer_bw.png"
                    LinkedCredentialsLabel.Text = "Teamviewer Linked Credential(s)"

                Case "Telnet"
                    LaunchImage.Src = "/images/rsl_putty_bw.png"
                    LinkedCredentialsLabel.Text = "Telnet Linked Credential(s)"

                Case "VNC"
                    LaunchImage.Src = "/images/rsl_vnc_bw.png"
                    LinkedCredentialsLabel.Text = "VNC Linked Credential(s)"
            End Select

        Else

            For Each row In objDataTable.Rows

                Select Case RemoteConnectionType.Text
                    Case "RDP"
                        LinkedCredentialsLabel.Text = "RDP Linked Credential(s)"

                    Case "SSH"
                        LinkedCredentialsLabel.Text = "SSH Linked Credential(s)"

                    Case "Teamviewer"
                        LinkedCredentialsLabel.Text = "Teamviewer Linked Credential(s)"

                    Case "Telnet"
                        LinkedCredentialsLabel.Text = "Telnet Linked Credential(s)"

                    Case "VNC"
                        LinkedCredentialsLabel.Text = "VNC Linked Credential(s)"
                End Select

                objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                objPasswordListItem.Text = "\" & row("PasswordList").ToString() & "\" & row("UserName").ToString()
                objPasswordListItem.Value = row("PasswordID")

                tempDescription = "Path: " & row("TreePath").ToString() & "\" & row("PasswordList").ToString() & vbCr
                tempDescription += "Title: " & row("Title").ToString()

                If row("AccountType").ToString() <> "" Then
                    tempDescription += vbCr & "Account Type: " & row("AccountType").ToString()
                End If

                If row("PasswordDescription").ToString() <> "" Then
                    tempDescription += vbCr & "Description: " & row("PasswordDescription").ToString()
                End If

                objPasswordListItem.ToolTip = tempDescription

                If row("ImageFileName").ToString() = "" Then
                    objPasswordListItem.ImageUrl = "/images/bullet_key.png"
                Else
                    objPasswordListItem.ImageUrl = "/images/LookupImages/" & row("ImageFileName").ToString()
                End If

                Credentials.Items.Insert(Counter, objPasswordListItem)

                Counter += 1
            Next
        End If

        objDataTable.Dispose()

        ' When this method runs as the handover from QueryRemoteSessionCredentials, this is the
        ' only prompt inserted, because the caller's own Counter stays 0 and its final block then
        ' only adjusts the icon.
        If Counter > 1 Then
            ' insert default item
            Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
            objPLI.Text = "-- Select Authentication Credential --"
            objPLI.Value = "0"
            Credentials.Items.Insert(0, objPLI)
        ElseIf Credentials.SelectedValue = "-" Or Credentials.SelectedValue = "" Or Credentials.SelectedValue = "0" Then
            CredentialsNodeImage.Visible = False
        Else
            Credentials.Width = "392"
            CredentialsNodeImage.ImageUrl = Credentials.SelectedItem.ImageUrl
            CredentialsNodeImage.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The SQL counterpart of QueryRemoteSessionCredentials; it fills SQLCredentials and sets
    ''' SQLLinkedCredentialsFound. It differs in three ways: both SQL launch buttons are disabled
    ''' when nothing is found, the SQL icons are switched between colour and greyed here rather than
    ''' in PopulateFields, and a row with an empty UserName becomes an item for connecting with the
    ''' logged-in AD account.
    ''' </summary>
    Sub QuerySQLServerRemoteSessionCredentials()

        Dim row As DataRow
        Dim objPasswordListItem As Telerik.Web.UI.RadComboBoxItem
        Dim tempDescription As String
        Dim Counter As Integer
        Dim GridItemCount As Integer
        Dim objDataTable As New DataTable

        Counter = 0

        objDataTable = Passwordstate.RemoteSessionCredential.QueryRemoteSessionCredentialsForSQLServerHost(Session("HostID"), "")
        GridItemCount = objDataTable.Rows.Count


        If GridItemCount = 0 Then

            ' As on the non-SQL side, this flag is set before handing over to
            ' QueryLocalSQLAccountCredentials, so that LaunchSQLRemoteSession then queries local
            ' accounts.
            Session("SQLLinkedCredentialsFound") = "False"

            ' Query for any credentials where the password provided to the Local Account matched the password stored against this Host record, provided the user has access
            If Session("RSLMatchingPasswords") = "True" Then
                QueryLocalSQLAccountCredentials()
            Else

                objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                objPasswordListItem.Text = "-- No Linked Credentials Found --"
                objPasswordListItem.Value = ""
                SQLCredentials.Items.Insert(Counter, objPasswordListItem)

                RemoteSessionSQLButton.Enabled = False
                RemoteSessionSQLButton.OnClientClick = Nothing
                RemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                ManualRemoteSessionSQLButton.Enabled = False
                ManualRemoteSessionSQLButton.OnClientClick = Nothing
                ManualRemoteSessionSQLButton.CssClass = "stLink2_Disabled"

                SQLLaunchImage.Src = "/images/rsl_sql_bw.png"
                SQLManualLaunchImage.Src = "/images/rsl_sql_bw.png"

            End If
        Else

            Session("SQLLinkedCredentialsFound") = "True"

            ' The colour icons are set before the loop because PopulateFields never sets
            ' SQLLaunchImage or SQLManualLaunchImage.
            SQLLaunchImage.Src = "/images/rsl_sql.png"
            SQLManualLaunchImage.Src = "/images/rsl_sql.png"


            For Each row In objDataTable.Rows

                ' The AD item always goes to index 0 with value "", but Counter still increases,
                ' so later items land after it. Example: rows [empty user, "sa"] give the AD item
                ' at 0 and "\List\sa" at 1, then Counter 2 adds the prompt on top. Rows in the
                ' reverse order end the same way, because the AD item jumps to the top.
                If row("UserName").ToString = "" Then
                    Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
                    objPLI.Text = "-- Use Currently Logged in AD Account --"
                    objPLI.Value = ""
                    SQLCredentials.Items.Insert(0, objPLI)

                Else

                    objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                    objPasswordListItem.Text = "\" & row("PasswordList").ToString() & "\" & row("UserName").ToString()
                    objPasswordListItem.Value = row("PasswordID")

                    tempDescription = "Path: " & row("TreePath").ToString() & "\" & row("PasswordList").ToString() & vbCr
                    tempDescription += "Title: " & row("Title").ToString()

                    If row("AccountType").ToString() <> "" Then
                        tempDescription += vbCr & "Account Type: " & row("AccountType").ToString()
                    End If

                    If row("PasswordDescription").ToString() <> "" Then
                        tempDescription += vbCr & "Description: " & row("PasswordDescription").ToString()
                    End If

                    objPasswordListItem.ToolTip = tempDescription

                    If row("ImageFileName").ToString() = "" Then
                        objPasswordListItem.ImageUrl = "/images/bullet_key.png"
                    Else
                        objPasswordListItem.ImageUrl = "/images/LookupImages/" & row("ImageFileName").ToString()
                    End If

                    SQLCredentials.Items.Insert(Counter, objPasswordListItem)

                End If

                Counter += 1
            Next
        End If

        objDataTable.Dispose()

        If Counter > 1 Then
            ' insert default item
            Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
            objPLI.Text = "-- Select Authentication Credential --"
            objPLI.Value = "0"
            SQLCredentials.Items.Insert(0, objPLI)
        ElseIf SQLCredentials.SelectedValue = "-" Or SQLCredentials.SelectedValue = "" Or SQLCredentials.SelectedValue = "0" Then
            SQLCredentialsNodeImage.Visible = False
        Else
            SQLCredentials.Width = "392"
            SQLCredentialsNodeImage.ImageUrl = SQLCredentials.SelectedItem.ImageUrl
            SQLCredentialsNodeImage.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The SQL counterpart of QueryLocalAccountCredentials. It calls
    ''' QueryLocalAccountCredentialsForHost with False in the web-sessions position and True as the
    ''' last argument, and fills SQLCredentials the same way QuerySQLServerRemoteSessionCredentials
    ''' does, including the AD-account item for rows with no user name. It relies on its caller
    ''' having set SQLLinkedCredentialsFound to "False".
    ''' </summary>
    Sub QueryLocalSQLAccountCredentials()

        Dim row As DataRow
        Dim objPasswordListItem As Telerik.Web.UI.RadComboBoxItem
        Dim tempDescription As String
        Dim Counter As Integer
        Dim GridItemCount As Integer
        Dim objDataTable As New DataTable

        Counter = 0

        objDataTable = Passwordstate.RemoteSessionCredential.QueryLocalAccountCredentialsForHost(Session("HostID"), False, False, "", True)
        GridItemCount = objDataTable.Rows.Count


        If GridItemCount = 0 Then

            objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
            objPasswordListItem.Text = "-- No Linked Credentials Found --"
            objPasswordListItem.Value = ""
            SQLCredentials.Items.Insert(Counter, objPasswordListItem)

            RemoteSessionSQLButton.Enabled = False
            RemoteSessionSQLButton.OnClientClick = Nothing
            RemoteSessionSQLButton.CssClass = "stLink2_Disabled"

            ManualRemoteSessionSQLButton.Enabled = False
            ManualRemoteSessionSQLButton.OnClientClick = Nothing
            ManualRemoteSessionSQLButton.CssClass = "stLink2_Disabled"

            SQLLaunchImage.Src = "/images/rsl_sql_bw.png"
            SQLManualLaunchImage.Src = "/images/rsl_sql_bw.png"

        Else

            SQLLaunchImage.Src = "/images/rsl_sql.png"
            SQLManualLaunchImage.Src = "/images/rsl_sql.png"

            For Each row In objDataTable.Rows

                If row("UserName").ToString = "" Then
                    Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
                    objPLI.Text = "-- Use Currently Logged in AD Account --"
                    objPLI.Value = ""
                    SQLCredentials.Items.Insert(0, objPLI)
                Else

                    objPasswordListItem = New Telerik.Web.UI.RadComboBoxItem
                    objPasswordListItem.Text = "\" & row("PasswordList").ToString() & "\" & row("UserName").ToString()
                    objPasswordListItem.Value = row("PasswordID")

                    tempDescription = "Path: " & row("TreePath").ToString() & "\" & row("PasswordList").ToString() & vbCr
                    tempDescription += "Title: " & row("Title").ToString()

                    If row("AccountType").ToString() <> "" Then
                        tempDescription += vbCr & "Account Type: " & row("AccountType").ToString()
                    End If

                    If row("PasswordDescription").ToString() <> "" Then
                        tempDescription += vbCr & "Description: " & row("PasswordDescription").ToString()
                    End If

                    objPasswordListItem.ToolTip = tempDescription

                    If row("ImageFileName").ToString() = "" Then
                        objPasswordListItem.ImageUrl = "/images/bullet_key.png"
                    Else
                        objPasswordListItem.ImageUrl = "/images/LookupImages/" & row("ImageFileName").ToString()
                    End If

                    SQLCredentials.Items.Insert(Counter, objPasswordListItem)

                End If

                Counter += 1
            Next
        End If

        objDataTable.Dispose()

        If Counter > 1 Then
            ' insert default item
            Dim objPLI As New Telerik.Web.UI.RadComboBoxItem
            objPLI.Text = "-- Select Authentication Credential --"
            objPLI.Value = "0"
            SQLCredentials.Items.Insert(0, objPLI)
        ElseIf SQLCredentials.SelectedValue = "-" Or SQLCredentials.SelectedValue = "" Or SQLCredentials.SelectedValue = "0" Then
            SQLCredentialsNodeImage.Visible = False
        Else
            SQLCredentials.Width = "392"
            SQLCredentialsNodeImage.ImageUrl = SQLCredentials.SelectedItem.ImageUrl
            SQLCredentialsNodeImage.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Loads the host record, writes its details into labels and stores SiteID, HostName and
    ''' RemoteConnectionType in Session. QuerySites and the license checks read SiteID,
    ''' DeleteDocument and the document grid read HostName, and the web-session rules in Page_Load
    ''' read RemoteConnectionType. Label text is HTML-encoded, while the notes tooltip is sanitized
    ''' instead so that allowed markup in notes still displays.
    ''' </summary>
    Sub PopulateFields()

        Dim strStatus As String = ""
        Dim tempTitle As String

        Dim objDataTable As New DataTable
        objDataTable = Passwordstate.Host.QueryHosts(Session("HostID"), "", "", "", "", "", "", False, "")

        ' Redirect with False does not end the response, so Page_Load carries on with empty fields
        ' after the redirect is issued; FunctionCall stores the page path and this method's name
        ' in Session.
        If objDataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else

            ' Each row overwrites the same labels and Session values, so if more than one row came
            ' back, the last one wins.
            For Each r As DataRow In objDataTable.Rows

                ' Example: HostName "web01" with Title "Mail" gives "web01 (Mail)"; each part is
                ' encoded separately before they are joined.
                tempTitle = Web.HttpUtility.HtmlEncode(r("HostName").ToString())

                If r("Title").ToString() <> "" Then
                    tempTitle += " (" + Web.HttpUtility.HtmlEncode(r("Title").ToString()) + ")"
                End If

                TitleLabel.Text = tempTitle
                HostName.Text = tempTitle

                ' The permalink text is SiteURL followed by "/hid=" and the host ID, encoded for
                ' display.
                Permalink.Text = Web.HttpUtility.HtmlEncode(Session("SiteURL") & "/hid=" & Session("HostID"))

                Session("SiteID") = r("SiteID").ToString()
                Session("HostName") = r("HostName").ToString()
                Session("RemoteConnectionType") = r("RemoteConnectionType").ToString()

                HostType.Text = Web.HttpUtility.HtmlEncode(r("HostType").ToString())
                OperatingSystem.Text = Web.HttpUtility.HtmlEncode(r("OperatingSystem").ToString())
                RemoteConnectionType.Text = Web.HttpUtility.HtmlEncode(r("RemoteConnectionType").ToString())

                ' Example: "RDP" with the SQLServer flag set gives "RDP, SQL Sessions", and
                ' without it "RDP Session". CBool throws if the column text is not a Boolean
                ' string.
                Dim tempConnectionTypeLabel As String = Web.HttpUtility.HtmlEncode(r("RemoteConnectionType").ToString())
                If CBool(r("SQLServer").ToString()) = True Then
                    tempConnectionTypeLabel += ", SQL Sessions"
                Else
                    tempConnectionTypeLabel += " Session"
                End If

                RemoteConnectionTypeLabel.Text = tempConnectionTypeLabel

                ' HtmlSanitizer removes markup it does not allow, such as script, while keeping
                ' allowed formatting, so the notes tooltip can render HTML.
                If Not r("Notes").ToString = "" Then
                    Dim sanitizer As New Ganss.XSS.HtmlSanitizer()
                    RadToolTip1.Text = sanitizer.Sanitize(r("Notes").ToString())

                    NotesImage.Visible = True
                Else
                    NotesImage.Visible = False
                End If

                ' The colour icons set here are replaced by greyed ones in the credential methods
                ' when no credential is found.
                Select Case r("RemoteConnectionType").ToString()
                    Case "RDP"
                        LaunchImage.Src = "/images/rsl_rdp.png"

                    Case "SSH"
                        LaunchImage.Src = "/images/rsl_putty.png"

                    Case "Teamviewer"
                        LaunchImage.Src = "/images/rsl_teamviewer.png"

                    Case "Telnet"
                        LaunchImage.Src = "/images/rsl_putty.png"

                    Case "VNC"
                        LaunchImage.Src = "/images/rsl_vnc.png"
                End Select


                ' Only the exact text "False" counts as not virtual; any other value, empty
                ' included, shows "Yes".
                If r("VirtualMachine").ToString() = "False" Then
                    VirtualMachine.Text = "No"
                    VirtualMachineType.Text = "Not Applicable"
                Else
                    VirtualMachine.Text = "Yes"

                    If r("VirtualMachineType").ToString() = "" Then
                        VirtualMachineType.Text = "Not Applicable"
                    Else
                        VirtualMachineType.Text = Web.HttpUtility.HtmlEncode(r("VirtualMachineType").ToString())
                    End If

                End If

                ' Each set flag appends its name plus ", ", and TrimRightCharacters is then given
                ' 2, the length of that trailing separator. Example: SQLServer and OracleServer
                ' set give "SQL Server, Oracle Server, ", shown as "SQL Server, Oracle Server"; no
                ' flags give "Not Applicable".
                Dim tempDatabaseServer As String = ""

                If r("SQLServer").ToString() = "True" Then tempDatabaseServer += "SQL Server, "
                If r("MySQLServer").ToString() = "True" Then tempDatabaseServer += "My SQLServer, "
                If r("OracleServer").ToString() = "True" Then tempDatabaseServer += "Oracle Server, "


                If tempDatabaseServer = "" Then
                    tempDatabaseServer = "Not Applicable"
                Else
                    tempDatabaseServer = Passwordstate.Common.TrimRightCharacters(tempDatabaseServer, 2)
                End If


                RemoteConnectionPortNumber.Text = Web.HttpUtility.HtmlEncode(r("RemoteConnectionPortNumber").ToString())
                DatabasePortNumber.Text = Web.HttpUtility.HtmlEncode(r("DatabasePortNumber").ToString())
                InternalIP.Text = Web.HttpUtility.HtmlEncode(r("InternalIP").ToString())
                ExternalIP.Text = Web.HttpUtility.HtmlEncode(r("ExternalIP").ToString())
                MACAddress.Text = Web.HttpUtility.HtmlEncode(r("MACAddress").ToString())


                DatabaseServer.Text = tempDatabaseServer

                ' The instance name is filled only when the host has at least one database flag;
                ' otherwise the label keeps its markup text.
                If Not tempDatabaseServer = "Not Applicable" Then SQLInstanceName.Text = Web.HttpUtility.HtmlEncode(r("SQLInstanceName").ToString())

            Next
        End If

        objDataTable.Dispose()

    End Sub


    ''' <summary>
    ''' Clears sorting and grouping on both grids and rebinds them, which raises NeedDataSource and
    ''' reloads the documents and links from the database.
    ''' </summary>
    Protected Sub RadAjaxManager1_AjaxRequest(sender As Object, e As Telerik.Web.UI.AjaxRequestEventArgs) Handles RadAjaxManager1.AjaxRequest

        RadGrid1.MasterTableView.SortExpressions.Clear()
        RadGrid1.MasterTableView.GroupByExpressions.Clear()
        RadGrid1.Rebind()

        RadGrid2.MasterTableView.SortExpressions.Clear()
        RadGrid2.MasterTableView.GroupByExpressions.Clear()
        RadGrid2.Rebind()

    End Sub

    ''' <summary>
    ''' Shows the host's site name in both site labels. SiteID "0" is shown as "Internal" without a
    ''' query. Any other value is compared as a string against every site row, and if none matches,
    ''' the labels keep their markup text. PopulateFields must already have set Session("SiteID").
    ''' </summary>
    Public Sub QuerySites()

        If Session("SiteID") = "0" Then
            SiteLocation.Text = "Internal"
            SiteLocation2.Text = "Internal"
        Else

            Dim objDataTable As DataTable
            Dim strings() As String
            Dim row As DataRow

            ReDim strings(0)
            strings(0) = ""

            objDataTable = Passwordstate.SiteLocation.QuerySiteLocations(strings)

            For Each row In objDataTable.Rows
                If row("SiteID").ToString() = Session("SiteID") Then
                    SiteLocation.Text = row("SiteLocation").ToString()
                    SiteLocation2.Text = row("SiteLocation").ToString()
                End If
            Next
            objDataTable.Dispose()
        End If

    End Sub

    ' documents grid code ' documents grid code ' documents grid code ' documents grid code ' documents grid code 
    ' documents grid code ' documents grid code ' documents grid code ' documents grid code ' documents grid code 
    ' documents grid code ' documents grid code ' documents grid code ' documents grid code ' documents grid code 

    Protected Sub RadGrid1_NeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid1.NeedDataSource
        ' The grid raises NeedDataSource whenever it needs data (first bind, paging, sorting,
        ' Rebind), so the document query runs on each of those.
        Get_RadGrid1_Data()
    End Sub

    ''' <summary>
    ''' Binds the host's documents to RadGrid1 and formats the Modified column with the short date
    ''' pattern of the user's culture, or of the session culture when the user has none. Example:
    ''' "en-US" has ShortDatePattern "M/d/yyyy", giving DataFormatString "{0:M/d/yyyy}". Errors are
    ''' not rethrown: the message and stack trace go to Session and the debug log, and the grid
    ''' renders with whatever was assigned before the failure.
    ''' </summary>
    Protected Sub Get_RadGrid1_Data()
        Try
            Dim objDataTable As New System.Data.DataTable
            objDataTable = Passwordstate.Document.QueryHostDocuments(Session("HostID"))

            RadGrid1.DataSource = objDataTable

            ' Ensure that dates are always formated with correct Culture
            Dim ModifiedColumn As Telerik.Web.UI.GridBoundColumn = CType(RadGrid1.Columns.FindByUniqueName("Modified"), Telerik.Web.UI.GridBoundColumn)
            If Not Session("UserCultureInfo").ToString() = "" Then
                ' Passing False ignores the server's user overrides for that culture, so the
                ' pattern is the culture's standard one.
                Dim objDateTimeFormatInfo As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(Session("UserCultureInfo").ToString(), False).DateTimeFormat
                ModifiedColumn.DataFormatString = "{0:" + objDateTimeFormatInfo.ShortDatePattern + "}"
            Else
                Dim objDateTimeFormatInfo As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(Session("CultureInfo").ToString(), False).DateTimeFormat
                ModifiedColumn.DataFormatString = "{0:" + objDateTimeFormatInfo.ShortDatePattern + "}"
            End If

        Catch ex As Exception
            ' Output the error to the screen and write it to the debugger           
            HttpContext.Current.Session("ErrorCode") = ex.Message.ToString()
            HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString()
            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message.ToString() & ", StackTrace = " & ex.StackTrace.ToString(), "Error")
        End Try

    End Sub

    ' external links grid code ' external links grid code ' external links grid code ' external links grid code 
    ' external links grid code ' external links grid code ' external links grid code ' external links grid code 
    ' external links grid code ' external links grid code ' external links grid code ' external links grid code 

    Protected Sub RadGrid2_NeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs) Handles RadGrid2.NeedDataSource
        Get_RadGrid2_Data()
    End Sub

    ''' <summary>
    ''' Same binding and error handling as Get_RadGrid1_Data, for the host's external links, with no
    ''' date formatting.
    ''' </summary>
    Protected Sub Get_RadGrid2_Data()
        Try
            Dim objDataTable As New System.Data.DataTable
            objDataTable = Passwordstate.ExternalLink.QueryHostExternalLinks(Session("HostID"))

            RadGrid2.DataSource = objDataTable

        Catch ex As Exception
            ' Output the error to the screen and write it to the debugger           
            HttpContext.Current.Session("ErrorCode") = ex.Message.ToString()
            HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString()
            Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message.ToString() & ", StackTrace = " & ex.StackTrace.ToString(), "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Runs at grid Init, before the filter menu is rendered, and keeps only the listed filter
    ''' functions. The index advances only when an item is kept, because RemoveAt shifts the next
    ''' item into the same position. Example: with NoFilter, Between, Contains, NoFilter is kept
    ''' (i=1), Between is removed, and Contains moves to 1 and is kept (i=2).
    ''' </summary>
    Private Sub RadGrid1_Init(sender As Object, e As System.EventArgs) Handles RadGrid1.Init
        ' Hide the Radio buttons at the top of the Filtering menu, if the filtering menu is enabled
        Dim filterMenu As GridFilterMenu = RadGrid1.FilterMenu
        Dim i As Integer = 0
        Do While (i < filterMenu.Items.Count)
            If filterMenu.Items(i).Text = "NoFilter" Or filterMenu.Items(i).Text = "Contains" Or filterMenu.Items(i).Text = "DoesNotContain" _
                    Or filterMenu.Items(i).Text = "StartsWith" Or filterMenu.Items(i).Text = "EndsWith" Or filterMenu.Items(i).Text = "EqualTo" _
                    Or filterMenu.Items(i).Text = "NotEqualTo" Or filterMenu.Items(i).Text = "GreaterThan" Or filterMenu.Items(i).Text = "LessThan" _
                    Or filterMenu.Items(i).Text = "GreaterThanOrEqualTo" Or filterMenu.Items(i).Text = "LessThanOrEqualTo" Then
                i = i + 1
            Else
                filterMenu.Items.RemoveAt(i)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' The same filter-menu pruning as RadGrid1_Init, applied to the external links grid.
    ''' </summary>
    Private Sub RadGrid2_Init(sender As Object, e As System.EventArgs) Handles RadGrid2.Init
        ' Hide the Radio buttons at the top of the Filtering menu, if the filtering menu is enabled
        Dim filterMenu As GridFilterMenu = RadGrid2.FilterMenu
        Dim i As Integer = 0
        Do While (i < filterMenu.Items.Count)
            If filterMenu.Items(i).Text = "NoFilter" Or filterMenu.Items(i).Text = "Contains" Or filterMenu.Items(i).Text = "DoesNotContain" _
                    Or filterMenu.Items(i).Text = "StartsWith" Or filterMenu.Items(i).Text = "EndsWith" Or filterMenu.Items(i).Text = "EqualTo" _
                    Or filterMenu.Items(i).Text = "NotEqualTo" Or filterMenu.Items(i).Text = "GreaterThan" Or filterMenu.Items(i).Text = "LessThan" _
                    Or filterMenu.Items(i).Text = "GreaterThanOrEqualTo" Or filterMenu.Items(i).Text = "LessThanOrEqualTo" Then
                i = i + 1
            Else
                filterMenu.Items.RemoveAt(i)
            End If
        Loop
    End Sub


    ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids 
    ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids 
    ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids ' common code for both grids 

    Protected Sub RadMenu1_ItemClick(sender As Object, e As Telerik.Web.UI.RadMenuEventArgs)

        ' RadGrid1_ItemDataBound packed the Value as DocumentID, DocumentName, HostID and HostName
        ' joined by ChrW(191): index 0 is the document ID and index 1 its name. The item Text
        ' selects the action, so these texts must match the menu markup and the FindItemByText
        ' calls.
        Dim parameters As String = e.Item.Value.ToString()
        Dim tempArray() As String = parameters.Split(ChrW(191))
        Dim mainMenuItemText As String = e.Item.Text
        Dim filterStartClientEvent As String
        Dim filterEndClientEvent As String

        Select Case mainMenuItemText

            Case "Download Document"
                ' Session("DocumentID") carries the choice to later requests; DownloadDocument
                ' reads it back.
                Session("DocumentID") = tempArray(0)
                filterStartClientEvent = "initiateDownloadDocument();"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)

            Case "Upload Updated Document"
                ' Uploading a new version sets the document ID and clears LinkID before the client
                ' UploadUpdatedDocument script runs.
                Session("DocumentID") = tempArray(0)
                Session("LinkID") = ""
                filterStartClientEvent = "UploadUpdatedDocument();"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)

            Case "Edit Properties"
                Session("DocumentID") = tempArray(0)
                Session("LinkID") = ""
                ' Editing opens a 600 by 410 window through the top frame's openMyRadWindow, with
                ' DocumentType=Host in the URL; LinkID is cleared as in the upload case.
                Dim url As String = "/hosts/documents/editdocument.aspx?DocumentType=Host"
                filterEndClientEvent = "top.openMyRadWindow('" & url & "', 600, 410);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterEndClientEvent.ToString(), True)

            Case "Delete"
                ' The string ID from the split is converted to Integer for DeleteDocument, then
                ' the grid is requeried and rebound so the deleted row disappears in this same
                ' response.
                DeleteDocument(tempArray(0), tempArray(1))

                Get_RadGrid1_Data()
                RadGrid1.Rebind()

        End Select

    End Sub

    ''' <summary>
    ''' Handles the external-links row menu; its Value holds LinkID and Description joined by
    ''' ChrW(191), and only the ID is used. The ID is kept in Session("ExternalLinkID") for the edit
    ''' window, or passed to DeleteExternalLink, after which RadGrid2 is reloaded.
    ''' </summary>
    Protected Sub RadMenu2_ItemClick(sender As Object, e As Telerik.Web.UI.RadMenuEventArgs)

        Dim parameters As String = e.Item.Value.ToString()
        Dim tempArray() As String = parameters.Split(ChrW(191))
        Dim mainMenuItemText As String = e.Item.Text
        Dim filterEndClientEvent As String

        Select Case mainMenuItemText

            Case "Edit Properties"
                Session("ExternalLinkID") = tempArray(0)
                Dim url As String = "/hosts/externallinks/edithostlink.aspx"
                filterEndClientEvent = "top.openMyRadWindow('" & url & "', 600, 410);"
                ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterEndClientEvent.ToString(), True)

            Case "Delete"
                Session("ExternalLinkID") = tempArray(0)

                Passwordstate.ExternalLink.DeleteExternalLink(Session("ExternalLinkID"))

                Get_RadGrid2_Data()
                RadGrid2.Rebind()

        End Select
    End Sub

    ''' <summary>
    ''' Passes the document's ID and name along with the host ID and name from Session, so
    ''' PopulateFields must have set HostName on an earlier load.
    ''' </summary>
    Sub DeleteDocument(DocumentID As Integer, DocumentName As String)
        Passwordstate.Document.DeleteHostDocument(DocumentID, Session("HostID"), Session("HostName"), DocumentName)
    End Sub

    ''' <summary>
    ''' Runs once per grid row. It packs the row's document and host details into each menu item's
    ''' Value for RadMenu1_ItemClick, then disables items by the same Session flags Page_Load uses.
    ''' The checks run in order and each sets its own ToolTip, so the last matching restriction's
    ''' message is shown. Download stays enabled for missing permissions and expired licenses, but
    ''' not for disabled documents, impersonation or a passive node.
    ''' </summary>
    Protected Sub RadGrid1_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid1.ItemDataBound

        Try
            If (TypeOf e.Item Is GridDataItem) Then

                Dim DocumentID, DocumentName, HostID, HostName As String
                Dim parameters As String

                Dim GridMenu1 As Telerik.Web.UI.RadMenu
                GridMenu1 = e.Item.FindControl("RadMenu1")

                HostName = Session("HostName").ToString()
                ' DocumentName and DocumentID come from the row's data keys, so both must be
                ' listed as data key names on the master table; otherwise the lookup yields
                ' Nothing and ToString throws into the Catch.
                DocumentName = CType(e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex), System.Collections.Hashtable)("DocumentName").ToString()
                DocumentID = CType(e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex), System.Collections.Hashtable)("DocumentID").ToString()
                HostID = Session("HostID").ToString()

                ' Example: document 14 "a.pdf" on host 3 "web01" gives "14", "a.pdf", "3" and
                ' "web01" joined by ChrW(191), the order RadMenu1_ItemClick splits back out.
                parameters = DocumentID & ChrW(191) & DocumentName & ChrW(191) & HostID & ChrW(191) & HostName

                GridMenu1.FindItemByText("Edit Properties").Value = parameters
                GridMenu1.FindItemByText("Delete").Value = parameters
                GridMenu1.FindItemByText("Download Document").Value = parameters
                GridMenu1.FindItemByText("Upload Updated Document").Value = parameters

                If Session("HostDocLinkPermissions") = "False" Then

                    GridMenu1.FindItemByText("Edit Properties").Enabled = False
                    GridMenu1.FindItemByText("Delete").Enabled = False
                    GridMenu1.FindItemByText("Upload Updated Document").Enabled = False

                    GridMenu1.FindItemByText("Edit Properties").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    GridMenu1.FindItemByText("Delete").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    GridMenu1.FindItemByText("Upload Updated Document").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."

                End If

                If Session("RemoteSiteLicensesExpired") = "True" And Session("SiteID") <> "0" Then

                    GridMenu1.FindItemByText("Edit Properties").Enabled = False
                    GridMenu1.FindItemByText("Delete").Enabled = False
                    GridMenu1.FindItemByText("Upload Updated Document").Enabled = False

                    GridMenu1.FindItemByText("Edit Properties").ToolTip = "Your license subscription for this feature has expired."
                    GridMenu1.FindItemByText("Delete").ToolTip = "Your license subscription for this feature has expired."
                    GridMenu1.FindItemByText("Upload Updated Document").ToolTip = "Your license subscription for this feature has expired."

                End If


                If Session("AllowDocuments") = "False" Then
                    GridMenu1.FindItemByText("Download Document").Enabled = False
                    GridMenu1.FindItemByText("Upload Updated Document").Enabled = False
                    GridMenu1.FindItemByText("Edit Properties").Enabled = False
                    GridMenu1.FindItemByText("Delete").Enabled = False

                    GridMenu1.FindItemByText("Download Document").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    GridMenu1.FindItemByText("Upload Updated Document").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    GridMenu1.FindItemByText("Edit Properties").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"
                    GridMenu1.FindItemByText("Delete").ToolTip = "This feature has been disabled by your Passwordstate Security Administrator(s)"

                End If

                If Session("ImpersonatingUser") = "True" Then
                    GridMenu1.FindItemByText("Download Document").Enabled = False
                    GridMenu1.FindItemByText("Upload Updated Document").Enabled = False
                    GridMenu1.FindItemByText("Edit Properties").Enabled = False
                    GridMenu1.FindItemByText("Delete").Enabled = False

                    GridMenu1.FindItemByText("Download Document").ToolTip = "You cannot use this feature when impersonating another user's account."
                    GridMenu1.FindItemByText("Upload Updated Document").ToolTip = "You cannot use this feature when impersonating another user's account."
                    GridMenu1.FindItemByText("Edit Properties").ToolTip = "You cannot use this feature when impersonating another user's account."
                    GridMenu1.FindItemByText("Delete").ToolTip = "You cannot use this feature when impersonating another user's account."

                End If

                If Session("PassiveNode") = True Then
                    GridMenu1.FindItemByText("Edit Properties").Enabled = False
                    GridMenu1.FindItemByText("Delete").Enabled = False
                    GridMenu1.FindItemByText("Download Document").Enabled = False
                    GridMenu1.FindItemByText("Upload Updated Document").Enabled = False
                End If


            End If

        Catch ex As Exception
            ' An invalid date during binding sends the user to the date error page; any other
            ' error is logged to Session and the debug log, and binding goes on with the next row.
            If ex.Message.Contains("'Date' is not valid") Then
                Response.Redirect("/error/dateerror.aspx")
            Else
                HttpContext.Current.Session("ErrorCode") = ex.Message.ToString()
                HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString()
                Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message.ToString() & ", StackTrace = " & ex.StackTrace.ToString(), "Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' The links counterpart of RadGrid1_ItemDataBound. It packs LinkID and Description into the
    ''' Edit and Delete items and disables both for missing permissions, expired remote licenses,
    ''' impersonation or a passive node, with the same order-dependent tooltips.
    ''' </summary>
    Protected Sub RadGrid2_ItemDataBound(sender As Object, e As Telerik.Web.UI.GridItemEventArgs) Handles RadGrid2.ItemDataBound

        Try
            If (TypeOf e.Item Is GridDataItem) Then

                Dim ExternalLinkID, Description, parameters As String

                Dim GridMenu2 As Telerik.Web.UI.RadMenu
                GridMenu2 = e.Item.FindControl("RadMenu2")

                ' LinkID and Description must be data key names on RadGrid2; they are joined by
                ' ChrW(191) into the Value that RadMenu2_ItemClick splits.
                ExternalLinkID = CType(e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex), System.Collections.Hashtable)("LinkID").ToString()
                Description = CType(e.Item.OwnerTableView.DataKeyValues(e.Item.ItemIndex), System.Collections.Hashtable)("Description").ToString()

                parameters = ExternalLinkID & ChrW(191) & Description

                GridMenu2.FindItemByText("Edit Properties").Value = parameters
                GridMenu2.FindItemByText("Delete").Value = parameters

                If Session("HostDocLinkPermissions") = "False" Then

                    GridMenu2.FindItemByText("Edit Properties").Enabled = False
                    GridMenu2.FindItemByText("Delete").Enabled = False

                    GridMenu2.FindItemByText("Edit Properties").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."
                    GridMenu2.FindItemByText("Delete").ToolTip = "You do not have the appropriate permissions to this Folder for this feature."

                End If

                If Session("RemoteSiteLicensesExpired") = "True" And Session("SiteID") <> "0" Then

                    GridMenu2.FindItemByText("Edit Properties").Enabled = False
                    GridMenu2.FindItemByText("Delete").Enabled = False

                    GridMenu2.FindItemByText("Edit Properties").ToolTip = "Your license subscription for this feature has expired."
                    GridMenu2.FindItemByText("Delete").ToolTip = "Your license subscription for this feature has expired."

                End If

                If Session("ImpersonatingUser") = "True" Then

                    GridMenu2.FindItemByText("Edit Properties").Enabled = False
                    GridMenu2.FindItemByText("Delete").Enabled = False

                    GridMenu2.FindItemByText("Edit Properties").ToolTip = "You cannot use this feature when impersonating another user's account."
                    GridMenu2.FindItemByText("Delete").ToolTip = "You cannot use this feature when impersonating another user's account."

                End If

                If Session("PassiveNode") = True Then
                    GridMenu2.FindItemByText("Edit Properties").Enabled = False
                    GridMenu2.FindItemByText("Delete").Enabled = False
                End If

            End If

        Catch ex As Exception
            If ex.Message.Contains("'Date' is not valid") Then
                Response.Redirect("/error/dateerror.aspx")
            Else
                HttpContext.Current.Session("ErrorCode") = ex.Message.ToString()
                HttpContext.Current.Session("stacktrace") = ex.StackTrace.ToString()
                Passwordstate.Common.AddDebugInfoData("General Error", "Error Code = " + ex.Message.ToString() & ", StackTrace = " & ex.StackTrace.ToString(), "Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reads a document ID from the hiddenDocumentProperties field (index 0 of the ChrW(191)
    ''' packing), stores it in Session with DocumentType "Folder", and registers the client
    ''' openInNewTab script under the key "CloseWindow".
    ''' </summary>
    Public Sub OpenDocument()

        Dim parameters As String = hiddenDocumentProperties.Value.ToString()
        Dim tempArray() As String = parameters.Split(ChrW(191))
        Dim filterStartClientEvent As String

        Session("DocumentID") = tempArray(0)
        Session("DocumentType") = "Folder"

        filterStartClientEvent = "openInNewTab();"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "CloseWindow", filterStartClientEvent.ToString(), True)

    End Sub

    ''' <summary>
    ''' Sends the document named by Session("DocumentID") to the browser. A "Document Viewed" audit
    ''' entry naming the user, document and host is written before any bytes are sent, and a missing
    ''' record goes to the not-found page.
    ''' </summary>
    Public Sub DownloadDocument()

        Dim objDataTable As New System.Data.DataTable
        Dim documentID As String = Session("DocumentID")

        objDataTable = Passwordstate.Document.QueryHostDocument(documentID)

        If objDataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else

            For Each r As DataRow In objDataTable.Rows

                ' record who viwed documnet
                Passwordstate.Audit.AddHostAuditing("Document Viewed", HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") viewed the document '" & r("DocumentName") & "' for the Host record '" & Session("HostName") & "'.", 0, 0, Session("HostID"))

                ' Clear drops any page output already buffered, so the response carries only the
                ' document.
                Response.Clear()
                Response.Buffer = True

                ' The MIME type comes from the file name's extension: "report.pdf" maps to
                ' application/pdf and is sent inline with that type. filename* carries the UTF-8
                ' name percent-encoded by EscapeDataString, so "a b.pdf" is sent as "a%20b.pdf".
                Dim tempMimeType As String = MimeMapping.GetMimeMapping(r("DocumentName").ToString())

                ' HTML, SVG and XML documents would run their script on this site: they are downloaded, not shown
                If tempMimeType <> "" And Not tempMimeType.Contains("html") And Not tempMimeType.Contains("xml") Then
                    Response.ContentType = tempMimeType
                    Response.AppendHeader("Content-Disposition", "inline; filename*=UTF-8''" & Uri.EscapeDataString(r("DocumentName").ToString()))
                Else
                    Response.AppendHeader("Content-Disposition", "attachment; filename*=UTF-8''" & Uri.EscapeDataString(r("DocumentName").ToString()))
                End If

                ' The content column is converted to text and encoded with the server's default
                ' code page, so the bytes sent depend on how the content was stored.
                Response.BinaryWrite(System.Text.Encoding.Default.GetBytes(r("DocumentContent")))
                Response.End()
                Response.Flush()
            Next
        End If
        objDataTable.Dispose()

    End Sub

    ''' <summary>
    ''' Removes the expand control from rows whose nested Label1 is empty, so only documents with
    ''' nested detail text can be expanded. The DocumentID column is shown only when
    ''' ShowPasswordListIDs is set.
    ''' </summary>
    Protected Sub RadGrid1_PreRender(sender As Object, e As System.EventArgs) Handles RadGrid1.PreRender
        Dim grdTbl As GridTableView = RadGrid1.MasterTableView
        Dim NestViewCol As GridItem() = grdTbl.GetItems(GridItemType.NestedView)
        For Each NestedViewItem As GridNestedViewItem In NestViewCol
            Dim lbl As Label = DirectCast(NestedViewItem.FindControl("Label1"), Label)
            If lbl.Text = "" Then
                Dim tblCell As TableCell = ((NestedViewItem.ParentItem)("ExpandColumn"))
                tblCell.Controls.Clear()
            End If
        Next

        If Session("ShowPasswordListIDs") = True Then
            RadGrid1.MasterTableView.GetColumn("DocumentID").Visible = True
        Else
            RadGrid1.MasterTableView.GetColumn("DocumentID").Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Applies and saves the documents grid layout. "0" turns paging off, a number turns it on with
    ''' that page size, and "Save" keeps the current size. Example: "25" pages by 25 and saves 25;
    ''' "Save" with PageSize 50 saves 50; "0" saves 0. The grid then returns to page one, the combo
    ''' resets to its prompt text, and a confirmation popup is shown.
    ''' </summary>
    Protected Sub GridActionsComboBox_SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox.SelectedIndexChanged
        Dim selectedValue As String = GridActionsComboBox.SelectedValue

        If selectedValue = "0" Then
            RadGrid1.AllowPaging = False
        ElseIf Not selectedValue = "Save" Then
            RadGrid1.AllowPaging = True
            RadGrid1.PageSize = CInt(selectedValue)
        Else
            selectedValue = RadGrid1.PageSize
        End If

        Passwordstate.GridSetting.SaveGridSettings("HostDocuments", Session("ScreenResolution"), RadGrid1, CInt(selectedValue))

        RadGrid1.CurrentPageIndex = 0
        RadGrid1.Rebind()

        GridActionsComboBox.SelectedValue = "Grid Layout Actions..."

        Dim filterCloseClientEvent As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", filterCloseClientEvent.ToString(), True)

    End Sub

    ''' <summary>
    ''' The same layout handling for external links, saved under "HostExternalLinks", the key
    ''' Page_Load loads for RadGrid2.
    ''' </summary>
    Protected Sub GridActionsComboBox2_SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs) Handles GridActionsComboBox2.SelectedIndexChanged
        Dim selectedValue As String = GridActionsComboBox2.SelectedValue

        If selectedValue = "0" Then
            RadGrid2.AllowPaging = False
        ElseIf Not selectedValue = "Save" Then
            RadGrid2.AllowPaging = True
            RadGrid2.PageSize = CInt(selectedValue)
        Else
            selectedValue = RadGrid2.PageSize
        End If

        Passwordstate.GridSetting.SaveGridSettings("HostExternalLinks", Session("ScreenResolution"), RadGrid2, CInt(selectedValue))

        RadGrid2.CurrentPageIndex = 0
        RadGrid2.Rebind()

        GridActionsComboBox2.SelectedValue = "Grid Layout Actions..."

        Dim filterCloseClientEvent As String = "displayPopupMessage('Grid Settings Successfully Saved.');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "runJavaScript", filterCloseClientEvent.ToString(), True)

    End Sub


    ''' <summary>
    ''' Sets four Session flags from the rows the feature-permission query returns. Each flag starts
    ''' at "False" and becomes "True" if any row names its feature, so a feature that is absent
    ''' stays "False". The flags are rebuilt on each first load, and Page_Load and both
    ''' ItemDataBound handlers read HostDocLinkPermissions.
    ''' </summary>
    Public Sub QueryHostFeaturePermissions()

        Session("HostDocLinkPermissions") = "False"
        Session("HostFolderPermissions") = "False"
        Session("HostPermissions") = "False"
        Session("RemoteSessionCredentialsPermissions") = "False"

        Dim objDataTable As New DataTable
        objDataTable = Passwordstate.FeaturePermission.QueryAllFeaturesAccess()

        For Each row As DataRow In objDataTable.Rows

            If row("Feature") = "Host Document and External Link Permissions" Then
                Session("HostDocLinkPermissions") = "True"
            End If

            If row("Feature") = "Hosts Folder Permissions" Then
                Session("HostFolderPermissions") = "True"
            End If

            If row("Feature") = "Host Permissions" Then
                Session("HostPermissions") = "True"
            End If

            If row("Feature") = "Host Permissions" Then
                Session("HostPermissions") = "True"
            End If

            If row("Feature") = "Remote Session Credential Permissions" Then
                Session("RemoteSessionCredentialsPermissions") = "True"
            End If

        Next
        objDataTable.Dispose()

    End Sub


    Private Sub EditHostButton_Click(sender As Object, e As System.EventArgs) Handles EditHostButton.Click
        ' Opens the host edit page with HostID and SiteID from Session and NavFrom=HostScreen.
        Response.Redirect("/hosts/hosts/edit.aspx?HostID=" & Session("HostID") & "&SiteID=" & Session("SiteID") & "&NavFrom=HostScreen")
    End Sub


    '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code 
    '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code
    '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code
    '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code '' Remote Session Connection code


    Private Sub RemoteSessionButton_Click(sender As Object, e As System.EventArgs) Handles RemoteSessionButton.Click
        ' The selected picker value becomes the PasswordID; "0", the prompt item, is refused
        ' inside LaunchRemoteSession.
        LaunchRemoteSession(Session("HostID"), Credentials.SelectedValue)
    End Sub

    ''' <summary>
    ''' Starts a remote session with one credential. It reads the credential's launch details from
    ''' the source that filled the picker, builds an audit description, and then either asks for a
    ''' reason or writes the audit entry and registers client script that opens the session.
    ''' Reason.Text is cleared after a launch, so every launch needs its own reason.
    ''' </summary>
    Public Sub LaunchRemoteSession(ByVal HostID As String, ByVal PasswordID As String)
        Dim HostName As String = ""
        Dim RemoteConnectionType As String = ""
        Dim LaunchURL As String = ""

        ' The check reads the picker, not PasswordID, so the queued launch in Page_Load sets the
        ' picker's SelectedValue before calling this method.
        If Credentials.SelectedValue = "0" Then
            Dim filterStartClientEvent As String = "myError('Please first select the credential you would like to authenticate with.');"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)

        Else

            Dim objDataTable As New DataTable

            ' Lookup mode (True plus a PasswordID) asks for that one credential's host name,
            ' launch URL, tree path and reason requirement.
            If Session("LinkedCredentialsFound") = "True" Then
                objDataTable = Passwordstate.RemoteSessionCredential.QueryRemoteSessionCredentialsForHost(HostID, Session("WebSessions"), True, PasswordID)
            Else
                objDataTable = Passwordstate.RemoteSessionCredential.QueryLocalAccountCredentialsForHost(HostID, Session("WebSessions"), True, PasswordID, False)
            End If

            For Each r As DataRow In objDataTable.Rows
                ' HostID is taken from Session again, so the audit entry is filed under the host
                ' shown on this page.
                HostID = Session("HostID")
                HostName = r("HostName").ToString()
                RemoteConnectionType = r("RemoteConnectionType").ToString()
                LaunchURL = r("LaunchURL").ToString()

                Dim Description As String = ""
                Dim title = r("HostTitle").ToString()

                ' The host title is added in brackets after the name only when present; the
                ' credential appears as its tree path, " -> " and the user name, e.g. 'Root\IT ->
                ' admin'.
                If Not title = "" Then
                    Description = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' (" & title & ") using credential '" & r("TreePath").ToString() & " -> " & r("UserName").ToString() & "'."
                Else
                    Description = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' using credential '" & r("TreePath").ToString() & " -> " & r("UserName").ToString() & "'."
                End If

                If Reason.Text <> "" Then
                    Description += " Reason = " & Reason.Text
                End If

                ' If the credential requires a reason and none was given, nothing is audited or
                ' launched; the client highlights the reason field, and the user must click again
                ' after filling it in.
                If r("ProvideAccessReason").ToString() = "True" And Reason.Text = "" Then
                    ' need to highlight reason field   
                    Dim filterStartClientEvent As String = "highlightReason();"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)
                Else
                    ' The audit entry is written before the launch script is registered; its
                    ' activity text is what CountTotalRemoteSessions counts.
                    Passwordstate.Audit.AddHostAuditing("Remote Session Connection", Description, 0, 0, HostID)
                    Reason.Text = ""

                    ' Encrypt the launch url for SSH and RDP sessions when web sessions are enabled
                    If Session("WebSessions") = "True" And (RemoteConnectionType = "RDP" Or RemoteConnectionType = "SSH") Then

                        Dim defaultDateStringAsDateText As String = (Passwordstate.Common.GetCurrentDateTime()).ToString()
                        Dim encryptedDefaultDateStringAsDateText As Byte() = Passwordstate.Crypto.AES_Encrypt(defaultDateStringAsDateText)
                        Dim launchURLByteArray As Byte() = Passwordstate.Crypto.AES_Encrypt(LaunchURL)
                        Dim encryptedDefaultDateStringAsDateText_Hex As String = Passwordstate.Crypto.ToHexString(encryptedDefaultDateStringAsDateText)
                        Dim encryptedLaunchUrl_Hex As String = Passwordstate.Crypto.ToHexString(launchURLByteArray)

                        Session.Timeout = 1440

                        If Session("RecordSessions") = "True" Then
                            Passwordstate.SessionRecording.StartSessionRecording(HostName, Session("UserID"), r("UserName").ToString(), RemoteConnectionType)
                        End If

                        ' Every value placed inside quoted script arguments is passed through
                        ' JavaScriptStringEncode, which prevents a quote in a host name from
                        ' ending the string early.
                        Dim filterStartClientEvent As String = "openRSLTab('" & encryptedDefaultDateStringAsDateText_Hex & "', '" & encryptedLaunchUrl_Hex & "', '" & HttpUtility.JavaScriptStringEncode(RemoteConnectionType) & "', '" & HttpUtility.JavaScriptStringEncode(HostName) & "', '" & HttpUtility.JavaScriptStringEncode(Convert.ToString(Session("KeySleep"))) & "');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)
                    Else
                        Dim filterStartClientEvent As String = "openConnection('" & HttpUtility.JavaScriptStringEncode(LaunchURL) & "');"
                        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)
                    End If

                End If

            Next
            objDataTable.Dispose()
        End If

    End Sub


    '' Remote Session SQL Connection code '' Remote Session SQL Connection code '' Remote Session SQL Connection code 
    '' Remote Session SQL Connection code '' Remote Session SQL Connection code '' Remote Session SQL Connection code
    '' Remote Session SQL Connection code '' Remote Session SQL Connection code '' Remote Session SQL Connection code
    '' Remote Session SQL Connection code '' Remote Session SQL Connection code '' Remote Session SQL Connection code


    Private Sub RemoteSessionSQLButton_Click(sender As Object, e As System.EventArgs) Handles RemoteSessionSQLButton.Click
        LaunchSQLRemoteSession(Session("HostID"), SQLCredentials.SelectedValue)
    End Sub

    ''' <summary>
    ''' The SQL counterpart of LaunchRemoteSession. It checks the SQLCredentials picker for "0" and
    ''' picks its source by SQLLinkedCredentialsFound. The audit text names the credential or, for
    ''' an empty user name, the logged-in AD account. It always opens through openConnection, with
    ''' no web-session encryption or recording.
    ''' </summary>
    Public Sub LaunchSQLRemoteSession(ByVal HostID As String, ByVal PasswordID As String)
        Dim HostName As String = ""
        Dim LaunchURL As String = ""

        If SQLCredentials.SelectedValue = "0" Then
            Dim filterStartClientEvent As String = "myError('Please first select the credential you would like to authenticate with.');"
            ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)

        Else

            Dim objDataTable As New DataTable

            If Session("SQLLinkedCredentialsFound") = "True" Then
                objDataTable = Passwordstate.RemoteSessionCredential.QueryRemoteSessionCredentialsForSQLServerHost(HostID, PasswordID)
            Else
                objDataTable = Passwordstate.RemoteSessionCredential.QueryLocalAccountCredentialsForHost(HostID, False, False, PasswordID, True)
            End If

            For Each r As DataRow In objDataTable.Rows
                HostID = Session("HostID")
                HostName = r("HostName").ToString()
                LaunchURL = r("LaunchURL").ToString()

                Dim Description As String = ""
                Dim DescriptionCredentialUsed As String = ""

                ' Example: the AD item's empty UserName gives "... connection to Host 'db01' using
                ' currently logged in Active Directory account credentials."
                If Not r("UserName").ToString() = "" Then
                    DescriptionCredentialUsed = "using credential '" & r("TreePath").ToString() & " -> " & r("UserName").ToString() & "'."
                Else
                    DescriptionCredentialUsed = "using currently logged in Active Directory account credentials."
                End If

                Dim title = r("HostTitle").ToString()

                If Not title = "" Then
                    Description = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection To Host '" & HostName & "' (" & title & ") "
                Else
                    Description = HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & HttpContext.Current.Session("UserID") & ") initiated a Remote Session connection to Host '" & HostName & "' "
                End If
                Description += DescriptionCredentialUsed

                If Reason.Text <> "" Then
                    Description += " Reason = " & Reason.Text
                End If

                If r("ProvideAccessReason").ToString() = "True" And Reason.Text = "" Then
                    ' need to highlight reason field   
                    Dim filterStartClientEvent As String = "highlightReason();"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)
                Else
                    Passwordstate.Audit.AddHostAuditing("Remote Session Connection", Description, 0, 0, HostID)
                    Reason.Text = ""

                    Dim filterStartClientEvent As String = "openConnection('" & HttpUtility.JavaScriptStringEncode(LaunchURL) & "');"
                    ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", filterStartClientEvent.ToString(), True)
                End If

            Next
            objDataTable.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Builds a query string from the host record and passes it to the client's
    ''' OpenManualRemoteSession; no credential is looked up or audited here. Free-text fields go
    ''' through Server.UrlEncode (spaces become "+"), and the whole string is then
    ''' JavaScript-encoded for the quoted argument. If no host row is found, the redirect does not
    ''' end the response, and the string is sent with empty values.
    ''' </summary>
    Private Sub ManualRemoteSessionButton_Click(sender As Object, e As System.EventArgs) Handles ManualRemoteSessionButton.Click

        Dim HostID As String = Session("HostID")
        Dim Hostname As String = ""
        Dim Title As String = ""
        Dim RemoteConnectionType As String = ""
        Dim RemoteConnectionPortNumber As String = ""
        Dim RemoteConnectionParameters As String = ""

        Dim objDataTable As New DataTable
        objDataTable = Passwordstate.Host.QueryHosts(Session("HostID"), "", "", "", "", "", "", False, "")

        If objDataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else

            For Each r As DataRow In objDataTable.Rows
                HostID = Session("HostID")
                Hostname = r("HostName").ToString()
                Title = r("Title").ToString()
                RemoteConnectionType = r("RemoteConnectionType").ToString()
                RemoteConnectionPortNumber = r("RemoteConnectionPortNumber").ToString()
                RemoteConnectionParameters = r("RemoteConnectionParameters").ToString()
            Next
        End If
        objDataTable.Dispose()

        Dim parameters As String = "HostID=" & HostID & "&HostName=" & HttpContext.Current.Server.UrlEncode(Hostname) & "&RemoteConnectionType=" & RemoteConnectionType & "&RemoteConnectionPortNumber=" & RemoteConnectionPortNumber & "&RemoteConnectionParameters=" & HttpContext.Current.Server.UrlEncode(RemoteConnectionParameters) & "&Title=" & HttpContext.Current.Server.UrlEncode(Title)

        Dim ClientEventCode As String = "OpenManualRemoteSession('" & HttpUtility.JavaScriptStringEncode(parameters) & "');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", ClientEventCode.ToString(), True)

    End Sub

    ''' <summary>
    ''' The manual SQL launch follows the same steps as ManualRemoteSessionButton_Click, except that
    ''' the host name also carries the SQL instance and port, and the client function is
    ''' OpenManualRemoteSessionSQL.
    ''' </summary>
    Private Sub ManualRemoteSessionSQLButton_Click(sender As Object, e As System.EventArgs) Handles ManualRemoteSessionSQLButton.Click

        Dim HostID As String = Session("HostID")
        Dim Hostname As String = ""
        Dim RemoteConnectionType As String = ""
        Dim RemoteConnectionPortNumber As String = ""
        Dim RemoteConnectionParameters As String = ""
        Dim SQLInstanceName As String = ""
        Dim DatabasePortNumber As String = ""
        Dim Title As String = ""

        Dim objDataTable As New DataTable
        objDataTable = Passwordstate.Host.QueryHosts(Session("HostID"), "", "", "", "", "", "", False, "")

        If objDataTable.Rows.Count = 0 Then
            HttpContext.Current.Session("FunctionCall") = "Page = " & Page.Request.Url.AbsolutePath & ", Method = " & System.Reflection.MethodBase.GetCurrentMethod().Name.ToString()
            Response.Redirect("/error/recordnotfound.aspx", False)
        Else

            For Each r As DataRow In objDataTable.Rows
                HostID = Session("HostID")
                Hostname = r("HostName").ToString()
                Title = r("Title").ToString()
                RemoteConnectionType = r("RemoteConnectionType").ToString()
                RemoteConnectionPortNumber = r("RemoteConnectionPortNumber").ToString()
                RemoteConnectionParameters = r("RemoteConnectionParameters").ToString()
                SQLInstanceName = r("SQLInstanceName").ToString()
                DatabasePortNumber = r("DatabasePortNumber").ToString()

                ' if we have a sql instance name, concatenate it to the Host Name
                If Not SQLInstanceName = "" Then Hostname = Hostname & "\" & SQLInstanceName

                ' if we have a sql server port number, concatenate it to the Host Name
                If Not DatabasePortNumber = "" Then Hostname = Hostname & "," & DatabasePortNumber

            Next
        End If
        objDataTable.Dispose()

        ' Example: host "db01", instance "SQLEXPRESS" and port "1433" give "db01\SQLEXPRESS,1433",
        ' sent as "db01%5cSQLEXPRESS%2c1433" after Server.UrlEncode.
        Dim parameters As String = "HostID=" & HostID & "&HostName=" & HttpContext.Current.Server.UrlEncode(Hostname) & "&RemoteConnectionType=" & RemoteConnectionType & "&RemoteConnectionPortNumber=" & RemoteConnectionPortNumber & "&RemoteConnectionParameters=" & HttpContext.Current.Server.UrlEncode(RemoteConnectionParameters) & "&Title=" & HttpContext.Current.Server.UrlEncode(Title)

        Dim ClientEventCode As String = "OpenManualRemoteSessionSQL('" & HttpUtility.JavaScriptStringEncode(parameters) & "');"
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "OpenWindow", ClientEventCode.ToString(), True)

    End Sub

    ''' <summary>
    ''' Adjusts the picker's width and icon when the selection changes: 422 pixels with no icon, or
    ''' 392 with the selected item's icon, leaving 30 pixels for it. "-" and "" hide the icon;
    ''' unlike the load-time check, "0", the prompt, takes the icon branch with the prompt's own
    ''' ImageUrl.
    ''' </summary>
    Private Sub Credentials_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles Credentials.SelectedIndexChanged
        If Credentials.SelectedValue = "-" Or Credentials.SelectedValue = "" Then
            Credentials.Width = "422"
            CredentialsNodeImage.Visible = False
        Else
            Credentials.Width = "392"
            CredentialsNodeImage.ImageUrl = Credentials.SelectedItem.ImageUrl
            CredentialsNodeImage.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The same width and icon handling for the SQL picker; the AD item's value "" hides the icon,
    ''' just as the placeholder does.
    ''' </summary>
    Private Sub SQLCredentials_SelectedIndexChanged(sender As Object, e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs) Handles SQLCredentials.SelectedIndexChanged
        If SQLCredentials.SelectedValue = "-" Or SQLCredentials.SelectedValue = "" Then
            SQLCredentials.Width = "422"
            SQLCredentialsNodeImage.Visible = False
        Else
            SQLCredentials.Width = "392"
            SQLCredentialsNodeImage.ImageUrl = SQLCredentials.SelectedItem.ImageUrl
            SQLCredentialsNodeImage.Visible = True
        End If
    End Sub

End Class
