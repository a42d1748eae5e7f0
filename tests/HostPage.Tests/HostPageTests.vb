Imports System.Linq
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The Host page's jobs, driven as a browser drives them, each test on hosts of its own.</summary>
Public Class HostPageTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' Each test makes its own hosts through this shared fixture, so rows from other tests never
    ''' reach its assertions. The Settings row is shared, and assembly-wide parallelisation is off
    ''' so that no two tests change it at once.
    ''' </summary>
    Private ReadOnly Site As SiteFixture
    ''' <summary>
    ''' This postback name is both the event target and the posted field that holds the chosen list
    ''' index, as in PostBack(Credentials, "", Credentials, "2").
    ''' </summary>
    Private Const Credentials As String = "RemoteSessionsDock$Credentials"
    Private Const SQLCredentials As String = "RemoteSessionsDock$SQLCredentials"
    ''' <summary>
    ''' These are the client IDs that browser.Rows reads. The postback names for the same grids use
    ''' "$" in place of "_".
    ''' </summary>
    Private Const DocumentsGrid As String = "DocumentsDock_RadGrid1"
    Private Const LinksGrid As String = "ExternalLinksDock_RadGrid2"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor puts the settings back to a
    ''' known baseline before each one.
    ''' </summary>
    Public Sub New(ByVal site As SiteFixture)
        Me.Site = site
        ' Several tests turn on WebSessions, PassiveNode, RecordSessions and the rest. Without
        ' this reset, a setting left on by an earlier test would disable buttons or change launch
        ' scripts in a later one.
        site.Sql("UPDATE [Settings] SET WebSessions = 'False', HideNonWebSessionControls = 'False', AllowDocuments = 'True', RSLMatchingPasswords = 'False', RecordSessions = 'False', PassiveNode = 'False'")
    End Sub

    ''' <summary>
    ''' Counts audit rows for one host and one activity. Tests use it to prove that a rejected
    ''' launch wrote nothing and an accepted one wrote exactly one row.
    ''' </summary>
    Private Function Audits(ByVal hostID As Integer, ByVal activity As String) As Long
        Return CLng(Site.Scalar("SELECT COUNT(*) FROM [Auditing] WHERE HostID = ? AND Activity = ?", hostID, activity))
    End Function

    ' Open a host

    <Fact>
    Public Sub OpeningAHostShowsItsDetailsSanitisedNotesAndTotalSessions()
        ' The notes hold both harmless markup and a script tag, so the tooltip check can show that
        ' bold survives sanitising and the script does not.
        Dim hostID As Integer = Site.AddHost(sqlServer:=True, notes:="<b>Nightly</b> backup<script>alert(1)</script>")
        ' There are three audit rows but only two are 'Remote Session Connection'. The expected
        ' TotalSessions of "2" shows that the count includes that activity alone, not 'Document
        ' Viewed'.
        Site.Sql("INSERT INTO [Auditing] (Activity, Description, HostID, DateTime) VALUES ('Remote Session Connection', 'x', ?, '2026-01-01'), ('Remote Session Connection', 'y', ?, '2026-01-01'), ('Document Viewed', 'z', ?, '2026-01-01')", hostID, hostID, hostID)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' The title is the host name followed by its description in parentheses.
        Assert.Equal("host" & hostID & " (Test Host)", browser.Text("TitleLabel"))
        Assert.Equal("Internal", browser.Text("HostPropertiessDock_SiteLocation"))
        Assert.Equal("Windows", browser.Text("HostPropertiessDock_HostType"))
        Assert.Equal("Windows Server 2022", browser.Text("HostPropertiessDock_OperatingSystem"))
        Assert.Equal("No", browser.Text("HostPropertiessDock_VirtualMachine"))
        Assert.Equal("10.0.0.7", browser.Text("HostPropertiessDock_InternalIP"))
        Assert.Equal("SQL Server", browser.Text("HostPropertiessDock_DatabaseServer"))
        Assert.Equal("SQLEXPRESS", browser.Text("HostPropertiessDock_SQLInstanceName"))
        Assert.Equal("1433", browser.Text("HostPropertiessDock_DatabasePortNumber"))
        Assert.Equal("3389", browser.Text("HostPropertiessDock_RemoteConnectionPortNumber"))
        ' The permalink is the site's base address plus "hid=" and the host ID. It changes with
        ' every AddHost.
        Assert.Equal("http://127.0.0.1:8080/hid=" & hostID, browser.Text("HostPropertiessDock_Permalink"))
        ' A SQL Server host lists both connection kinds, with SQL Sessions after RDP.
        Assert.Equal("RDP, SQL Sessions", browser.Text("RemoteSessionsDock_RemoteConnectionTypeLabel"))
        Assert.Equal("2", browser.Text("RemoteSessionsDock_TotalSessions"))
        ' Non-greedy matching stops at the first closing div after the tooltip's id. Singleline
        ' lets the match cross line breaks in the rendered markup.
        Dim tooltip As String = Text.RegularExpressions.Regex.Match(browser.Page, "id=""HostPropertiessDock_RadToolTip1"".*?</div>", Text.RegularExpressions.RegexOptions.Singleline).Value
        Assert.Contains("<b>Nightly</b> backup", tooltip)
        Assert.DoesNotContain("<script", tooltip)
        Assert.Contains("class=""multiple""", browser.Tag("HostPropertiessDock_d_clip_button"))

        ' The VM type contains angle brackets. The test expects the label to read back exactly the
        ' same text.
        Site.Sql("UPDATE [Hosts] SET VirtualMachine = ?, VirtualMachineType = 'Hyper-V <Gen 2>' WHERE HostID = ?", True, hostID)
        ' A new Browser reloads the page, so the updated row is read rather than the earlier page.
        browser = New Browser("tester").Open(hostID)
        Assert.Equal("Hyper-V <Gen 2>", browser.Text("HostPropertiessDock_VirtualMachineType"))
    End Sub

    <Fact>
    Public Sub AnUnknownHostGoesToRecordNotFound()
        ' The test relies on no host having ID 99999.
        Dim browser As Browser = New Browser("tester").Open(99999)
        Assert.Equal("/error/recordnotfound.aspx", browser.Location)
    End Sub

    <Fact>
    Public Sub WithoutASessionThePageSendsToSignInAndSignInReturnsToIt()
        Dim hostID As Integer = Site.AddHost()
        ' An empty user name opens the page with no signed-in session.
        Dim browser As Browser = New Browser("").Open(hostID)
        ' The return URL names the host through SortSeed with Browser.Seed(hostID), not a raw
        ' HostID. It is URL-encoded because it sits inside the query string.
        Assert.Equal("/signin.axd?ReturnUrl=" & Web.HttpUtility.UrlEncode("/hosts/host.aspx?SortSeed=" & Browser.Seed(hostID)), browser.Location)

        ' Adding UserID to the sign-in URL signs in as tester. The response then points back at
        ' the return URL unchanged.
        browser.Get(browser.Location & "&UserID=tester")
        Assert.Equal("/hosts/host.aspx?SortSeed=" & Browser.Seed(hostID), browser.Location)
        ' Following that redirect shows the same host, proving the seed leads back to the right
        ' record.
        browser.Get(browser.Location)
        Assert.Equal("host" & hostID & " (Test Host)", browser.Text("TitleLabel"))
    End Sub

    ' Linked credentials

    <Fact>
    Public Sub SeveralLinkedCredentialsGetAChooseFirstEntryAndOnlyPermittedListsShow()
        Dim hostID As Integer = Site.AddHost()
        Site.AddCredential(hostID, "admin")
        Site.AddCredential(hostID, "ops")
        ' This credential sits in list 2. The expected items leave it out, because tester may not
        ' see that list.
        Site.AddCredential(hostID, "hidden", listID:=2)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' With two visible credentials, the list starts with a "Select" placeholder at index 0, so
        ' admin is index 1 and ops is index 2.
        Assert.Equal({"-- Select Authentication Credential --", "\Servers\admin", "\Servers\ops"}, browser.Items("RemoteSessionsDock_Credentials"))
        Assert.Equal("RDP Linked Credential(s)", browser.Text("RemoteSessionsDock_LinkedCredentialsLabel"))
        Assert.Contains("href=", browser.Tag("RemoteSessionsDock_RemoteSessionButton"))
    End Sub

    <Fact>
    Public Sub NoLinkedCredentialsDisablesAutoLaunchUnlessMatchingLocalAccountsAreOn()
        ' This host has only a local-account credential. With RSLMatchingPasswords off, a local
        ' account does not count as linked.
        Dim hostID As Integer = Site.AddHost(connectionType:="SSH")
        Site.AddCredential(hostID, "root", localAccount:=True)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        Assert.Equal({"-- No Linked Credentials Found --"}, browser.Items("RemoteSessionsDock_Credentials"))
        ' With nothing linked, the launch button takes the disabled style and the PuTTY image
        ' switches to its greyscale file.
        Assert.Contains("stLink2_Disabled", browser.Tag("RemoteSessionsDock_RemoteSessionButton"))
        Assert.Contains("rsl_putty_bw.png", browser.Tag("RemoteSessionsDock_LaunchImage"))
        Assert.Equal("SSH Linked Credential(s)", browser.Text("RemoteSessionsDock_LinkedCredentialsLabel"))

        ' With matching on, the local account appears. Because it is the only entry, no
        ' placeholder is added, unlike the two-entry list in the credentials test above.
        Site.Sql("UPDATE [Settings] SET RSLMatchingPasswords = 'True'")
        browser = New Browser("tester").Open(hostID)
        Assert.Equal({"\Servers\root"}, browser.Items("RemoteSessionsDock_Credentials"))
        Assert.DoesNotContain("stLink2_Disabled", browser.Tag("RemoteSessionsDock_RemoteSessionButton"))
    End Sub

    <Fact>
    Public Sub OnlySQLServerHostsGetTheSQLListAndButtons()
        Dim sqlHostID As Integer = Site.AddHost(sqlServer:=True)
        Site.AddCredential(sqlHostID, "sa", sqlSession:=True)
        ' A row with a NULL PasswordID and SQLServer = 1 produces the "Use Currently Logged in AD
        ' Account" entry, placed before the real SQL credentials.
        Site.Sql("INSERT INTO [RemoteSessionCredentials] (HostID, PasswordID, SQLServer) VALUES (?, NULL, 1)", sqlHostID)
        Dim browser As Browser = New Browser("tester").Open(sqlHostID)
        Assert.Equal({"-- Select Authentication Credential --", "-- Use Currently Logged in AD Account --", "\Servers\sa"}, browser.Items("RemoteSessionsDock_SQLCredentials"))
        Assert.NotEqual("", browser.Tag("RemoteSessionsDock_RemoteSessionSQLButton"))
        Assert.NotEqual("", browser.Tag("RemoteSessionsDock_ManualRemoteSessionSQLButton"))

        ' The same Browser opens a non-SQL host. Empty tags mean the SQL list and button are not
        ' rendered at all, not merely hidden.
        browser.Open(Site.AddHost())
        Assert.Equal("", browser.Tag("RemoteSessionsDock_SQLServerCredentials"))
        Assert.Equal("", browser.Tag("RemoteSessionsDock_RemoteSessionSQLButton"))
    End Sub

    ' Choose a credential

    <Fact>
    Public Sub ChoosingACredentialSetsTheListWidthAndItsIcon()
        Dim hostID As Integer = Site.AddHost(sqlServer:=True)
        Site.AddCredential(hostID, "admin")
        Site.AddCredential(hostID, "ops")
        Site.AddCredential(hostID, "sa", sqlSession:=True)
        Site.AddCredential(hostID, "sa2", sqlSession:=True)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        ' Before any choice, the list renders at 350px.
        Assert.Contains("width:350px", browser.Tag("RemoteSessionsDock_Credentials"))

        ' Index 2 selects ops, the third entry after the placeholder and admin. Choosing widens
        ' the list to 392px and shows the key icon.
        browser.PostBack(Credentials, "", Credentials, "2")
        Assert.Contains("width:392px", browser.Tag("RemoteSessionsDock_Credentials"))
        Assert.Contains("/images/bullet_key.png", browser.Tag("RemoteSessionsDock_CredentialsNodeImage"))

        ' This SQL list has no NULL-password row, so it has no AD entry. Index 1 is therefore sa,
        ' the first real SQL credential.
        browser.PostBack(SQLCredentials, "", SQLCredentials, "1")
        Assert.Contains("width:392px", browser.Tag("RemoteSessionsDock_SQLCredentials"))
        Assert.Contains("/images/bullet_key.png", browser.Tag("RemoteSessionsDock_SQLCredentialsNodeImage"))
    End Sub

    ' Auto Launch

    <Fact>
    Public Sub AutoLaunchAuditsAndHandsTheLaunchUrlToTheWorkstation()
        Dim hostID As Integer = Site.AddHost()
        Site.AddCredential(hostID, "admin")
        Site.AddCredential(hostID, "ops")
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' Launching with the placeholder still chosen returns an error script and writes no audit
        ' row.
        browser.PostBack("RemoteSessionsDock$RemoteSessionButton", "")
        Assert.Contains("myError('Please first select the credential you would like to authenticate with.');", browser.StartupScript)
        Assert.Equal(0, Audits(hostID, "Remote Session Connection"))

        ' This chains a selection of ops (index 2) with the launch, in the order a user would
        ' click them.
        browser.PostBack(Credentials, "", Credentials, "2").PostBack("RemoteSessionsDock$RemoteSessionButton", "")
        ' The URL carries host, port 3389 and user ops. The password is matched only as a run of
        ' uppercase hex digits, never as plain text.
        Assert.Matches("^openConnection\('rdp://host" & hostID & ":3389/\?HostName=host" & hostID & "&UserName=ops&Password=[0-9A-F]+&Parameters='\);", browser.StartupScript)
        ' The audit text names the user's display name and ID, the host and its description, and
        ' the credential by its path with "->".
        Assert.Equal("Terry Tester (tester) initiated a Remote Session connection to Host 'host" & hostID & "' (Test Host) using credential '\IT -> ops'.",
                     Site.Scalar("SELECT Description FROM [Auditing] WHERE HostID = ? AND Activity = 'Remote Session Connection' AND UserID = 'tester'", hostID))
        ' Reopening shows 1, so the launch's audit row feeds the TotalSessions count on the next
        ' visit.
        Assert.Equal("1", browser.Open(hostID).Text("RemoteSessionsDock_TotalSessions"))
    End Sub

    <Fact>
    Public Sub ARequiredReasonLeftEmptyHighlightsTheReasonAndAuditsNothing()
        Dim hostID As Integer = Site.AddHost()
        ' Credentials in list 3 need a reason before launch, as the next assertions show.
        Site.AddCredential(hostID, "audited", listID:=3)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        browser.PostBack("RemoteSessionsDock$RemoteSessionButton", "")
        ' An empty reason makes the startup script begin with highlightReason, and nothing is
        ' audited.
        Assert.StartsWith("highlightReason();", browser.StartupScript)
        Assert.Equal(0, Audits(hostID, "Remote Session Connection"))

        ' Posting a reason in the same request lets the launch proceed, and the audit description
        ' ends with the reason text.
        browser.PostBack("RemoteSessionsDock$RemoteSessionButton", "", "RemoteSessionsDock$Reason", "Patching")
        Assert.StartsWith("openConnection(", browser.StartupScript)
        Assert.EndsWith("Reason = Patching", CStr(Site.Scalar("SELECT Description FROM [Auditing] WHERE HostID = ?", hostID)))
    End Sub

    <Fact>
    Public Sub WebSessionsOpenAnEncryptedTabForRDPAndStartARecording()
        ' With both settings on, an RDP launch goes to a browser tab and also records the session.
        Site.Sql("UPDATE [Settings] SET WebSessions = 'True', RecordSessions = 'True'")
        Dim hostID As Integer = Site.AddHost()
        Site.AddCredential(hostID, "admin")
        Dim browser As Browser = New Browser("tester").Open(hostID)

        browser.PostBack("RemoteSessionsDock$RemoteSessionButton", "")
        ' Both tokens are only uppercase hex, at least 64 digits each, followed by the connection
        ' type and host name.
        Assert.Matches("^openRSLTab\('[0-9A-F]{64,}', '[0-9A-F]{64,}', 'RDP', 'host" & hostID & "', '50'\);", browser.StartupScript)
        ' One recording row is written for this host, user, credential and connection type.
        Assert.Equal(1L, Site.Scalar("SELECT COUNT(*) FROM [SessionRecordings] WHERE HostName = ? AND UserID = 'tester' AND UserName = 'admin' AND RemoteConnectionType = 'RDP'", "host" & hostID))
        Assert.Equal(1, Audits(hostID, "Remote Session Connection"))

        Dim vncHostID As Integer = Site.AddHost(connectionType:="VNC")
        Site.AddCredential(vncHostID, "admin")
        browser.Open(vncHostID).PostBack("RemoteSessionsDock$RemoteSessionButton", "")
        Assert.StartsWith("openConnection('vnc://", browser.StartupScript)
    End Sub

    ' Auto Launch SQL

    <Fact>
    Public Sub AutoLaunchSQLAuditsAndHandsTheSQLLaunchUrlOn()
        Dim hostID As Integer = Site.AddHost(sqlServer:=True)
        Site.AddCredential(hostID, "sa", sqlSession:=True)
        Site.AddCredential(hostID, "dbo", sqlSession:=True)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' No SQL credential is chosen yet, so only an error script comes back.
        browser.PostBack("RemoteSessionsDock$RemoteSessionSQLButton", "")
        Assert.StartsWith("myError(", browser.StartupScript)

        browser.PostBack(SQLCredentials, "", SQLCredentials, "1").PostBack("RemoteSessionsDock$RemoteSessionSQLButton", "")
        ' Takes the URL between the quotes of openConnection so it can be checked on its own.
        Dim url As String = Text.RegularExpressions.Regex.Match(browser.StartupScript, "^openConnection\('(.*?)'\);").Groups(1).Value
        ' The host part is "host\SQLEXPRESS,1433" with the backslash and comma percent-encoded as
        ' uppercase %5C and %2C. Unlike the RDP URL, no password appears.
        Assert.Equal("sql://host" & hostID & "%5CSQLEXPRESS%2C1433/?HostName=host" & hostID & "&UserName=sa", url)
        ' A browser takes it as a URL: its host holds none of the URL standard's forbidden host code points.
        Assert.Matches("^sql://[^\x00-\x20#/:<>?@[\\\]^|]+/\?", url)
        Assert.Equal(1, Audits(hostID, "Remote Session Connection"))
    End Sub

    ' Manual Launch

    <Fact>
    Public Sub ManualLaunchesHandTheHostsParametersToTheClient()
        Dim hostID As Integer = Site.AddHost(sqlServer:=True)
        Site.AddCredential(hostID, "sa", sqlSession:=True)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' A manual launch sends the host's parameters as a query string. The title is
        ' form-encoded, with "+" for the space.
        browser.PostBack("RemoteSessionsDock$ManualRemoteSessionButton", "")
        Assert.StartsWith("OpenManualRemoteSession('HostID=" & hostID & "&HostName=host" & hostID & "&RemoteConnectionType=RDP&RemoteConnectionPortNumber=3389&RemoteConnectionParameters=&Title=Test+Host');", browser.StartupScript)

        browser.PostBack("RemoteSessionsDock$ManualRemoteSessionSQLButton", "")
        ' Here the escapes are lowercase %5c and %2c, unlike the uppercase ones in the auto-launch
        ' URL. Both assertions are case-sensitive.
        Assert.StartsWith("OpenManualRemoteSessionSQL('HostID=" & hostID & "&HostName=host" & hostID & "%5cSQLEXPRESS%2c1433&", browser.StartupScript)
    End Sub

    ' Edit Host Properties

    <Fact>
    Public Sub EditHostPropertiesGoesToTheEditPage()
        Dim hostID As Integer = Site.AddHost(siteID:=1)
        ' The row is moved to SiteID 0 after creation. The expected SiteID=0 therefore shows the
        ' edit URL is built from the host's current row.
        Site.Sql("UPDATE [Hosts] SET SiteID = 0 WHERE HostID = ?", hostID)
        Dim browser As Browser = New Browser("tester").Open(hostID).PostBack("HostPropertiessDock$EditHostButton", "")
        Assert.Equal("/hosts/hosts/edit.aspx?HostID=" & hostID & "&SiteID=0&NavFrom=HostScreen", browser.Location)
    End Sub

    ' Documents grid

    <Fact>
    Public Sub TheDocumentsGridListsPagesAndSorts()
        Dim hostID As Integer = Site.AddHost()
        ' Twelve documents with ten rows per page give two pages, with doc11 and doc12 on the
        ' second.
        Site.AddDocuments(hostID, 12)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        ' The names are zero-padded to two digits, so name order and number order agree.
        Assert.Equal(Enumerable.Range(1, 10).Select(Function(i) String.Format("doc{0:00}.txt", i)), browser.Rows(DocumentsGrid))
        Assert.Contains("Page 1 of 2", browser.Page)

        browser.PostBack("DocumentsDock$RadGrid1", "Page$Next")
        Assert.Equal({"doc11.txt", "doc12.txt"}, browser.Rows(DocumentsGrid))

        ' This goes back to page 1, then sorts by name twice. The second click reverses the order,
        ' giving doc12, doc11, doc10 first.
        browser.PostBack("DocumentsDock$RadGrid1", "Page$Prev").PostBack("DocumentsDock$RadGrid1", "Sort$DocumentName").PostBack("DocumentsDock$RadGrid1", "Sort$DocumentName")
        Assert.Equal({"doc12.txt", "doc11.txt", "doc10.txt"}, browser.Rows(DocumentsGrid).Take(3))
        ' The row icon is chosen by file extension.
        Assert.Contains("/images/filetypes/txt.png", browser.Page)
    End Sub

    <Fact>
    Public Sub EveryImageThePageDrawsIsServed()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 1)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        ' Collects each distinct /images path used in a src attribute, so that every drawn image
        ' is requested once.
        Dim images As String() = Text.RegularExpressions.Regex.Matches(browser.Page, "src=""(/images/[^""]+)""").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).Distinct().ToArray()

        Assert.Contains("/images/action3.png", images)
        For Each image As String In images
            browser.Get(image)
            ' Every one of them must be served as PNG.
            Assert.Equal("image/png", browser.Response.Content.Headers.ContentType.MediaType)
        Next
    End Sub

    <Fact>
    Public Sub DownloadingADocumentReturnsItsContentAndAuditsTheView()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 2)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' Menu item 0:1 on row i1 (doc02) is the download. It only queues a client script, and the
        ' file itself comes from the DownloadDocumentButton postback that follows.
        browser.PostBack("DocumentsDock$RadGrid1$i1$RadMenu1", "0:1")
        Assert.StartsWith("initiateDownloadDocument();", browser.StartupScript)
        browser.PostBack("DownloadDocumentButton", "")
        Assert.Equal("content 2", browser.Response.Content.ReadAsStringAsync().Result)
        ' A .txt file is served inline, with its name in the UTF-8 filename* form.
        Assert.Equal("inline; filename*=UTF-8''doc02.txt", browser.Response.Content.Headers.ContentDisposition.ToString())
        Assert.Equal(1, Audits(hostID, "Document Viewed"))

        ' a web page is downloaded, not run on the site, and its name keeps its quotes
        Site.Sql("INSERT INTO [HostDocuments] (HostID, DocumentName, DocumentContent) VALUES (?, 'release ""final"".html', ?)", hostID, Text.Encoding.UTF8.GetBytes("<h1>Release</h1>"))
        browser = New Browser("tester").Open(hostID)
        ' Row i2 is the third document, the HTML file just inserted after doc01 and doc02.
        browser.PostBack("DocumentsDock$RadGrid1$i2$RadMenu1", "0:1")
        browser.PostBack("DownloadDocumentButton", "")
        ' An HTML document is served as an attachment rather than inline. Its filename* keeps the
        ' double quotes.
        Assert.Equal("attachment", browser.Response.Content.Headers.ContentDisposition.DispositionType)
        Assert.Equal("release ""final"".html", browser.Response.Content.Headers.ContentDisposition.FileNameStar)
    End Sub

    <Fact>
    Public Sub TheDocumentNameLinkOpensTheDocumentInANewTab()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 2)
        Dim documentID As Object = Site.Scalar("SELECT DocumentID FROM [HostDocuments] WHERE HostID = ? AND DocumentName = 'doc01.txt'", hostID)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        ' The name link in row i0 carries doc01's ID plus a trailing character. The open postback
        ' sends that same value back in hiddenDocumentProperties.
        Assert.Contains("hiddenValues=""" & documentID.ToString() & "¿""", browser.Tag("DocumentsDock_RadGrid1_i0_LinkButton1_0"))

        ' Opening queues openInNewTab. The following download postback returns the chosen
        ' document's content.
        browser.PostBack("OpenDocumentButton", "", "hiddenDocumentProperties", documentID.ToString() & "¿")
        Assert.StartsWith("openInNewTab();", browser.StartupScript)
        browser.PostBack("DownloadDocumentButton", "")
        Assert.Equal("content 1", browser.Response.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub TheDocumentRowMenuUploadsEditsAndDeletes()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 2)
        Dim browser As Browser = New Browser("tester").Open(hostID)

        ' On the row menu, 0:3 queues the upload of a new version and 0:2 opens the edit window.
        ' Neither changes any rows.
        browser.PostBack("DocumentsDock$RadGrid1$i0$RadMenu1", "0:3")
        Assert.StartsWith("UploadUpdatedDocument();", browser.StartupScript)
        browser.PostBack("DocumentsDock$RadGrid1$i0$RadMenu1", "0:2")
        Assert.StartsWith("top.openMyRadWindow('/hosts/documents/editdocument.aspx?DocumentType=Host', 600, 410);", browser.StartupScript)

        ' Item 0:0 deletes the row's document (doc01), rebinds the grid and audits the deletion.
        browser.PostBack("DocumentsDock$RadGrid1$i0$RadMenu1", "0:0")
        Assert.Equal({"doc02.txt"}, browser.Rows(DocumentsGrid))
        Assert.Equal(1L, Site.Scalar("SELECT COUNT(*) FROM [HostDocuments] WHERE HostID = ?", hostID))
        Assert.Equal("Terry Tester (tester) deleted the document 'doc01.txt' from the Host record 'host" & hostID & "'.", Site.Scalar("SELECT Description FROM [Auditing] WHERE HostID = ? AND Activity = 'Document Deleted'", hostID))
    End Sub

    ' External links grid

    <Fact>
    Public Sub TheExternalLinksGridListsPagesSortsEditsAndDeletes()
        Dim hostID As Integer = Site.AddHost()
        ' Eleven links, one more than a page, so link11 lands alone on page 2.
        For i As Integer = 1 To 11
            Site.Sql("INSERT INTO [HostExternalLinks] (HostID, URL, Description) VALUES (?, ?, ?)", hostID, "https://example.com/" & i, String.Format("link{0:00}", i))
        Next
        Dim browser As Browser = New Browser("tester").Open(hostID)
        Assert.Equal(10, browser.Rows(LinksGrid).Length)
        ' Each link opens through MM_openBrWindow with its URL.
        Assert.Contains("MM_openBrWindow('https://example.com/1')", browser.Page)

        browser.PostBack("ExternalLinksDock$RadGrid2", "Page$Next")
        Assert.Equal({"link11"}, browser.Rows(LinksGrid))
        ' Sorting by Description twice gives descending order. The zero-padded names put link11
        ' first.
        browser.PostBack("ExternalLinksDock$RadGrid2", "Page$Prev").PostBack("ExternalLinksDock$RadGrid2", "Sort$Description").PostBack("ExternalLinksDock$RadGrid2", "Sort$Description")
        Assert.Equal("link11", browser.Rows(LinksGrid)(0))

        ' Row i0 is now link11. Menu 0:1 opens the edit window and 0:0 deletes the link from the
        ' table and the grid.
        browser.PostBack("ExternalLinksDock$RadGrid2$i0$RadMenu2", "0:1")
        Assert.StartsWith("top.openMyRadWindow('/hosts/externallinks/edithostlink.aspx', 600, 410);", browser.StartupScript)
        browser.PostBack("ExternalLinksDock$RadGrid2$i0$RadMenu2", "0:0")
        Assert.Equal(0L, Site.Scalar("SELECT COUNT(*) FROM [HostExternalLinks] WHERE HostID = ? AND Description = 'link11'", hostID))
        Assert.DoesNotContain("link11", browser.Rows(LinksGrid))
    End Sub

    ' Grid layouts

    <Fact>
    Public Sub AGridLayoutIsSavedForTheUserAndLoadedOnTheNextVisit()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 25)
        For i As Integer = 1 To 12
            Site.Sql("INSERT INTO [HostExternalLinks] (HostID, URL, Description) VALUES (?, 'https://example.com', ?)", hostID, "link" & i)
        Next
        ' The layout is saved under this user, as shown below when tester still sees the default
        ' ten rows.
        Dim browser As Browser = New Browser("planner").Open(hostID)
        ' Action 3 sets twenty rows per page and saves. The combo then returns to its "Grid Layout
        ' Actions..." prompt.
        browser.PostBack("DocumentsDock$GridActionsComboBox", "", "DocumentsDock$GridActionsComboBox", "3")
        Assert.Equal(20, browser.Rows(DocumentsGrid).Length)
        Assert.StartsWith("displayPopupMessage('Grid Settings Successfully Saved.');", browser.StartupScript)
        Assert.Equal("Grid Layout Actions...", browser.Items("DocumentsDock_GridActionsComboBox")(0))
        ' Action 7 on the links list shows all twelve links at once.
        browser.PostBack("ExternalLinksDock$GridActionsComboBox2", "", "ExternalLinksDock$GridActionsComboBox2", "7")
        Assert.Equal(12, browser.Rows(LinksGrid).Length)

        ' A new Browser for planner loads the saved layouts for both grids.
        browser = New Browser("planner").Open(hostID)
        Assert.Equal(20, browser.Rows(DocumentsGrid).Length)
        Assert.Equal(12, browser.Rows(LinksGrid).Length)
        Assert.Equal(10, New Browser("tester").Open(hostID).Rows(DocumentsGrid).Length)

        ' Actions 7 then 1 on the documents list leave a saved layout that shows all 25 documents
        ' on planner's next visit.
        browser.PostBack("DocumentsDock$GridActionsComboBox", "", "DocumentsDock$GridActionsComboBox", "7").PostBack("DocumentsDock$GridActionsComboBox", "", "DocumentsDock$GridActionsComboBox", "1")
        Assert.Equal(25, New Browser("planner").Open(hostID).Rows(DocumentsGrid).Length)
    End Sub

    ' Refresh both grids

    <Fact>
    Public Sub TheAjaxManagersRequestRefreshesBothGrids()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 1)
        ' The grid is sorted before the rows are inserted directly into the table, so only the
        ' Rebind request can show them.
        Dim browser As Browser = New Browser("tester").Open(hostID).PostBack("DocumentsDock$RadGrid1", "Sort$DocumentName")
        Site.Sql("INSERT INTO [HostDocuments] (HostID, DocumentName) VALUES (?, 'added.txt')", hostID)
        Site.Sql("INSERT INTO [HostExternalLinks] (HostID, URL, Description) VALUES (?, 'https://example.com', 'added link')", hostID)

        browser.PostBack("RadAjaxManager1", "Rebind")
        ' The assertion pins doc01.txt before added.txt after the Rebind.
        Assert.Equal({"doc01.txt", "added.txt"}, browser.Rows(DocumentsGrid))
        Assert.Equal({"added link"}, browser.Rows(LinksGrid))
    End Sub

    ' Restrictions

    <Fact>
    Public Sub TheExpiredRemoteSiteLicenceDisablesFeaturesOnRemoteSitesOnly()
        ' Site 1 is a remote site whose licence has expired, so this host's actions are shut off.
        Dim remoteHostID As Integer = Site.AddHost(siteID:=1)
        Site.AddCredential(remoteHostID, "admin")
        Site.AddDocuments(remoteHostID, 1)
        Dim browser As Browser = New Browser("tester").Open(remoteHostID)
        Assert.Equal("Branch Office", browser.Text("RemoteSessionsDock_SiteLocation2"))
        Assert.Contains("Your license subscription for Remote Site Locations has expired", browser.Page)
        ' Each listed button gets the expiry title and loses its href, so it cannot post back.
        For Each button As String In {"RemoteSessionsDock_RemoteSessionButton", "RemoteSessionsDock_ManualRemoteSessionButton", "HostPropertiessDock_EditHostButton", "DocumentsDock_AddButton", "ExternalLinksDock_AddLinkButton"}
            Assert.Contains("title=""Your license subscription for this feature has expired.""", browser.Tag(button))
            Assert.DoesNotContain("href=", browser.Tag(button))
        Next
        ' Three row-menu items carry the expiry title and the disabled class.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(browser.Page, "<li title=""Your license subscription for this feature has expired."" class=""rmItem rmDisabled""").Count)

        ' Posting the delete item anyway leaves the document in place.
        browser.PostBack("DocumentsDock$RadGrid1$i0$RadMenu1", "0:0")
        Assert.Equal(1L, Site.Scalar("SELECT COUNT(*) FROM [HostDocuments] WHERE HostID = ?", remoteHostID))

        ' The same Browser opens an internal host, where the expiry notice and disabled buttons do
        ' not apply.
        Dim internalHostID As Integer = Site.AddHost()
        Site.AddCredential(internalHostID, "admin")
        browser.Open(internalHostID)
        Assert.DoesNotContain("Remote Site Locations has expired", browser.Page)
        Assert.Contains("href=", browser.Tag("RemoteSessionsDock_RemoteSessionButton"))
    End Sub

    <Fact>
    Public Sub DocumentsSwitchedOffDisableAddingAndEveryDocumentMenuItem()
        Site.Sql("UPDATE [Settings] SET AllowDocuments = 'False'")
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 1)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        Assert.Contains("title=""This feature has been disabled by your", browser.Tag("DocumentsDock_AddButton"))
        ' The one document row's menu shows four disabled items, each with the settings title.
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(browser.Page, "<li title=""This feature has been disabled by your[^""]*"" class=""rmItem rmDisabled""").Count)
        ' Turning documents off leaves the external-links Add button alone.
        Assert.DoesNotContain("stLink_Disabled", browser.Tag("ExternalLinksDock_AddLinkButton"))
    End Sub

    <Fact>
    Public Sub WithoutTheDocumentAndLinkPermissionAddingEditingAndDeletingAreDisabled()
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 1)
        Site.Sql("INSERT INTO [HostExternalLinks] (HostID, URL, Description) VALUES (?, 'https://example.com', 'link')", hostID)
        ' viewer lacks the document and link permissions, so adding, editing and deleting are
        ' refused.
        Dim browser As Browser = New Browser("viewer").Open(hostID)
        For Each button As String In {"DocumentsDock_AddButton", "ExternalLinksDock_AddLinkButton"}
            Assert.Contains("title=""You do not have the correct permissions to access this feature""", browser.Tag(button))
        Next
        ' Five row-menu items carry the folder-permission title. "Download Document" still
        ' appears, so viewing stays available.
        Assert.Equal(5, Text.RegularExpressions.Regex.Matches(browser.Page, "<li title=""You do not have the appropriate permissions to this Folder for this feature."" class=""rmItem rmDisabled""").Count)
        Assert.Contains("Download Document", browser.Page)
    End Sub

    <Fact>
    Public Sub APassiveNodeDisablesAddingTheLayoutListsAndTheRowMenus()
        Site.Sql("UPDATE [Settings] SET PassiveNode = 'True'")
        Dim hostID As Integer = Site.AddHost()
        Site.AddDocuments(hostID, 1)
        Dim browser As Browser = New Browser("tester").Open(hostID)
        Assert.Contains("stLink_Disabled", browser.Tag("DocumentsDock_AddButton"))
        Assert.Contains("stLink_Disabled", browser.Tag("ExternalLinksDock_AddLinkButton"))
        Assert.Contains("disabled", browser.Tag("DocumentsDock_GridActionsComboBox"))
        Assert.Contains("disabled", browser.Tag("ExternalLinksDock_GridActionsComboBox2"))
        ' With one document and no links, four row-menu items are disabled.
        Assert.Equal(4, Text.RegularExpressions.Regex.Matches(browser.Page, "class=""rmItem rmDisabled""").Count)
    End Sub

    <Fact>
    Public Sub HidingNonWebSessionControlsKeepsOnlyRDPAndSSHLaunches()
        Site.Sql("UPDATE [Settings] SET WebSessions = 'True', HideNonWebSessionControls = 'True'")
        ' A Teamviewer host shows the note, and all four launch buttons, SQL ones included, are
        ' not rendered.
        Dim browser As Browser = New Browser("tester").Open(Site.AddHost(connectionType:="Teamviewer", sqlServer:=True))
        Assert.Contains("NOTE: HTML5 Browser based Remote Sessions disabled", browser.Page)
        For Each button As String In {"RemoteSessionButton", "ManualRemoteSessionButton", "RemoteSessionSQLButton", "ManualRemoteSessionSQLButton"}
            Assert.Equal("", browser.Tag("RemoteSessionsDock_" & button))
        Next

        ' For an SSH host the note is gone and the main launch returns, but the SQL launch buttons
        ' stay hidden.
        browser.Open(Site.AddHost(connectionType:="SSH", sqlServer:=True))
        Assert.DoesNotContain("NOTE: HTML5 Browser based Remote Sessions disabled", browser.Page)
        Assert.NotEqual("", browser.Tag("RemoteSessionsDock_RemoteSessionButton"))
        Assert.Equal("", browser.Tag("RemoteSessionsDock_RemoteSessionSQLButton"))
    End Sub

End Class
