Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' The site as start.sh starts it, on its own loopback port and its own database file, shared by the
''' tests. "tester" may use the "\IT\Servers" and "\IT\Audited" lists, not "\IT\Secret", and has the
''' document and link permission; "viewer" may use "\IT\Servers" only and
''' has no permission; "planner" has neither.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    Public Const BaseUrl As String = "http://127.0.0.1:18480"
    Public ReadOnly DatabaseFile As String = Path.Combine(Path.GetTempPath(), "hostpage-tests.db")
    Private ReadOnly Server As Process
    Private NextHostID As Integer = 10001

    Public Sub New()
        ' File.Delete does nothing when the file is absent, so a first run and a rerun both start
        ' the server on an empty file and the fixed IDs seeded below cannot clash with rows left
        ' by an earlier run.
        File.Delete(DatabaseFile)
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test output directory one parent at a time until it finds start.sh.
        ' TrimEnd is needed because BaseDirectory ends in "/", and GetDirectoryName of "a/b/"
        ' would return "a/b" again. The loop has no other exit.
        Do Until File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim info As New ProcessStartInfo("bash", Path.Combine(root, "start.sh")) With {.UseShellExecute = False}
        ' start.sh takes the port and database file from these variables, so PORT must agree with
        ' BaseUrl and HOST_DB with DatabaseFile.
        info.EnvironmentVariables("PORT") = "18480"
        info.EnvironmentVariables("HOST_DB") = DatabaseFile
        Server = Process.Start(info)
        Using client As New HttpClient()
            ' Polls the sign-in page every 500 ms for up to 600 tries, about five minutes. Refused
            ' connections surface from .Result as AggregateException and just mean another try.
            ' After the last try the constructor carries on whether or not the site answered.
            For attempt As Integer = 1 To 600
                Try
                    If client.GetAsync(BaseUrl & "/signin.axd").Result.IsSuccessStatusCode Then Exit For
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        ' Seeding runs only after the poll, when the tables these inserts need must already exist
        ' in the fresh file.
        Sql("INSERT INTO [UserAccounts] (UserID, FirstName, Surname) VALUES ('tester', 'Terry', 'Tester'), ('viewer', 'Vera', 'Viewer'), ('planner', 'Pat', 'Planner')")
        Sql("INSERT INTO [FeatureAccess] (UserID, Feature) VALUES ('tester', 'Host Document and External Link Permissions')")
        Sql("INSERT INTO [SiteLocations] (SiteID, SiteLocation) VALUES (1, 'Branch Office')")
        Sql("INSERT INTO [PasswordLists] (PasswordListID, PasswordList, TreePath, ProvideAccessReason) VALUES (1, 'Servers', '\IT', 0), (2, 'Secret', '\IT', 0), (3, 'Audited', '\IT', 1)")
        Sql("INSERT INTO [PasswordListPermissions] (PasswordListID, UserID) VALUES (1, 'tester'), (3, 'tester'), (1, 'viewer')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the bash process through the kill command and waits for kill itself,
        ' then gives the server up to 20 seconds to exit.
        Process.Start("kill", "-TERM " & Server.Id).WaitForExit()
        Server.WaitForExit(20000)
    End Sub

    Public Sub Sql(ByVal commandText As String, ByVal ParamArray values() As Object)
        Scalar(commandText, values)
    End Sub

    ''' <summary>
    ''' Opens a new connection for each call. Parameters are unnamed and bind to the "?" marks in
    ''' order. The result is the first column of the first row.
    ''' </summary>
    Public Function Scalar(ByVal commandText As String, ByVal ParamArray values() As Object) As Object
        Using connection As New SqliteConnection("Data Source=" & DatabaseFile), command As New SqliteCommand(commandText, connection)
            connection.Open()
            For Each value As Object In values
                command.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Adds a host (defaults: an RDP host of the Internal site) and returns its HostID.</summary>
    Public Function AddHost(Optional ByVal siteID As Integer = 0, Optional ByVal connectionType As String = "RDP", Optional ByVal sqlServer As Boolean = False, Optional ByVal notes As String = "") As Integer
        ' Incremented before the insert so the returned value is the row just written: the first
        ' call gives HostID 10002 and HostName "host10002".
        NextHostID += 1
        Sql("INSERT INTO [Hosts] (HostID, HostName, Title, SiteID, HostType, OperatingSystem, RemoteConnectionType, RemoteConnectionPortNumber, SQLServer, SQLInstanceName, DatabasePortNumber, InternalIP, Notes) VALUES (?, ?, 'Test Host', ?, 'Windows', 'Windows Server 2022', ?, '3389', ?, 'SQLEXPRESS', '1433', '10.0.0.7', ?)",
            NextHostID, "host" & NextHostID, siteID, connectionType, sqlServer, notes)
        Return NextHostID
    End Function

    ''' <summary>Adds a credential in a password list, linked to the host unless it is a local account, and returns its PasswordID.</summary>
    Public Function AddCredential(ByVal hostID As Integer, ByVal userName As String, Optional ByVal listID As Integer = 1, Optional ByVal sqlSession As Boolean = False, Optional ByVal localAccount As Boolean = False) As Long
        ' Title and UserName both get userName. A local account stores the host's name in
        ' HostName, matching the "host" & ID that AddHost writes, instead of a
        ' RemoteSessionCredentials link.
        Sql("INSERT INTO [Passwords] (PasswordListID, Title, UserName, Password, AccountType, HostName) VALUES (?, ?, ?, 'pw', ?, ?)",
            listID, userName, userName, If(sqlSession, "MS SQL Server", "Windows"), If(localAccount, "host" & hostID, ""))
        ' Takes the largest PasswordID as the new row's ID, which holds while these calls run one
        ' at a time.
        Dim passwordID As Long = CLng(Scalar("SELECT max(PasswordID) FROM [Passwords]"))
        If Not localAccount Then Sql("INSERT INTO [RemoteSessionCredentials] (HostID, PasswordID, SQLServer) VALUES (?, ?, ?)", hostID, passwordID, sqlSession)
        Return passwordID
    End Function

    Public Sub AddDocuments(ByVal hostID As Integer, ByVal count As Integer)
        For i As Integer = 1 To count
            ' Names are zero-padded ("doc01.txt", "doc02.txt"), so text order matches number order
            ' up to 99. A count of 0 inserts nothing.
            Sql("INSERT INTO [HostDocuments] (HostID, DocumentName, DocumentDescription, DocumentContent, FileSize) VALUES (?, ?, 'notes', ?, '10 B')", hostID, String.Format("doc{0:00}.txt", i), Text.Encoding.UTF8.GetBytes("content " & i))
        Next
    End Sub

End Class

''' <summary>A browser session on the site: GET, and postbacks carrying the page's fields as a browser sends them.</summary>
Public Class Browser

    ''' <summary>
    ''' Redirects are not followed, so a test can read them through Location. The cookie container
    ''' keeps the sign-in session for every later request.
    ''' </summary>
    Private ReadOnly Client As HttpClient
    Public Response As HttpResponseMessage
    ''' <summary>
    ''' Holds the last HTML response only. A non-HTML response leaves the previous page here.
    ''' </summary>
    Public Page As String = ""
    ''' <summary>
    ''' Path of the last GET. Postbacks are sent to it and do not change it.
    ''' </summary>
    Private Url As String

    Public Sub New(ByVal userID As String)
        Client = New HttpClient(New HttpClientHandler() With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(SiteFixture.BaseUrl)}
        ' An empty userID gives a session that never signs in.
        If userID <> "" Then [Get]("/signin.axd?UserID=" & userID & "&ScreenResolution=1920x1080")
    End Sub

    Public Shared Function Seed(ByVal hostID As Integer) As String
        Dim text As String = hostID.ToString()
        ' XORs each digit's character code with the matching character of "9119", cycling every
        ' four, and writes each result as two hex digits: 10002 gives 08, 01, 01, 09, 0b, so
        ' "080101090b".
        Return String.Concat(text.Select(Function(c, i) (AscW(c) Xor AscW("9119"(i Mod 4))).ToString("x2")))
    End Function

    Public Function Open(ByVal hostID As Integer) As Browser
        [Get]("/hosts/host.aspx?SortSeed=" & Seed(hostID))
        Return Me
    End Function

    Public Sub [Get](ByVal path As String)
        Url = path
        Keep(Client.GetAsync(path).Result)
    End Sub

    ''' <summary>Posts the form back with its hidden, text and list fields, the event target and argument, and the given name/value pairs.</summary>
    Public Function PostBack(ByVal target As String, ByVal argument As String, ByVal ParamArray fields() As String) As Browser
        Dim form As New Dictionary(Of String, String)
        ' Only double-quoted hidden and text inputs are collected. Names and values are
        ' HTML-decoded, and an input with no value attribute gets "".
        For Each input As Match In Regex.Matches(Page, "<input [^>]*type=""(?:hidden|text)""[^>]*>")
            Dim name As Match = Regex.Match(input.Value, "name=""([^""]*)""")
            If name.Success Then form(Decode(name.Groups(1).Value)) = Decode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        For Each list As Match In Regex.Matches(Page, "<select [^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' Takes the first option with a numeric value that is marked selected. A list with no
            ' such option posts "0".
            Dim chosen As Match = Regex.Match(list.Groups(2).Value, "<option value=""(\d+)""[^>]*selected")
            form(Decode(list.Groups(1).Value)) = If(chosen.Success, chosen.Groups(1).Value, "0")
        Next
        ' Set after the scraped fields so they replace any __EVENTTARGET or __EVENTARGUMENT inputs
        ' found on the page.
        form("__EVENTTARGET") = target
        form("__EVENTARGUMENT") = argument
        ' fields holds name, value pairs that override everything above. An odd count fails on the
        ' last index.
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Keep(Client.PostAsync(Url, New FormUrlEncodedContent(form)).Result)
        Return Me
    End Function

    Private Sub Keep(ByVal message As HttpResponseMessage)
        Response = message
        ' Only text/html replaces Page, so after a redirect or download, Text, Items and Rows
        ' still read the earlier page.
        If message.Content.Headers.ContentType IsNot Nothing AndAlso message.Content.Headers.ContentType.MediaType = "text/html" Then Page = message.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Decode(ByVal text As String) As String
        Return Web.HttpUtility.HtmlDecode(text)
    End Function

    Public ReadOnly Property Location As String
        Get
            ' Empty when the response carries no Location. OriginalString keeps a relative
            ' redirect as the server sent it.
            Return If(Response.Headers.Location Is Nothing, "", Response.Headers.Location.OriginalString)
        End Get
    End Property

    ''' <summary>The calls the server registered to run when the page loads.</summary>
    Public ReadOnly Property StartupScript As String
        Get
            ' Joins the CDATA script blocks, dropping those that begin with the form and WebForm
            ' plumbing prefixes, so only the registered calls remain.
            Return String.Concat(Regex.Matches(Page, "//<!\[CDATA\[\s*(.*?)//\]\]>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Where(Function(s) Not Regex.IsMatch(s, "^(var theForm|window\._form|WebForm_|function tk)")))
        End Get
    End Property

    Public Function Text(ByVal id As String) As String
        ' Takes the text up to the first "<" inside the first element with this id, then trims and
        ' decodes it. It returns "" when there is no match. The id goes into the pattern
        ' unescaped.
        Return Decode(Regex.Match(Page, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value.Trim())
    End Function

    Public Function Tag(ByVal id As String) As String
        ' Needs a space before id, and returns the whole opening tag with its attributes, or ""
        ' when there is no match.
        Return Regex.Match(Page, "<[^>]* id=""" & id & """[^>]*>").Value
    End Function

    ''' <summary>The texts of a list's items, in order.</summary>
    Public Function Items(ByVal id As String) As String()
        ' Matches only a select whose first attribute is the id. A missing list yields an empty
        ' array.
        Dim list As String = Regex.Match(Page, "<select id=""" & id & """.*?</select>", RegexOptions.Singleline).Value
        Return Regex.Matches(list, "<option [^>]*>\s*(.*?)\s*</option>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(m) Decode(m.Groups(1).Value)).ToArray()
    End Function

    ''' <summary>The texts of the row links of a grid ("DocumentsDock_RadGrid1" or "ExternalLinksDock_RadGrid2").</summary>
    Public Function Rows(ByVal grid As String) As String()
        ' Row links have ids of the form grid_i0_LinkButton1_3, and they are returned in page
        ' order.
        Return Regex.Matches(Page, "id=""" & grid & "_i\d+_LinkButton1_\d+""[^>]*>([^<]*)<").Cast(Of Match)().Select(Function(m) Decode(m.Groups(1).Value)).ToArray()
    End Function

End Class
