Imports System.Data

Namespace Passwordstate

    ''' <summary>
    ''' The credentials a host's remote sessions can authenticate with, limited to the password lists the
    ''' signed-in user has access to. Each row carries the host's connection details and the LaunchURL
    ''' that starts the session: a query string for the web session gateway (RDP and SSH), else a URL for the
    ''' workstation's session launcher, whose host for SQL sessions is server\instance,port, percent-encoded.
    ''' With IncludePassword it carries the password too, AES encrypted, so that the session signs in by itself.
    ''' </summary>
    Public Class RemoteSessionCredential

        Public Shared Function QueryRemoteSessionCredentialsForHost(ByVal HostID As String, ByVal WebSessions As String, ByVal IncludePassword As Boolean, ByVal PasswordID As String) As DataTable
            Return QueryCredentials("JOIN [RemoteSessionCredentials] c ON c.HostID = h.HostID AND c.SQLServer = 0 JOIN [Passwords] p ON p.PasswordID = c.PasswordID JOIN [PasswordLists] l ON l.PasswordListID = p.PasswordListID", HostID, PasswordID, WebSessions = "True", IncludePassword, False)
        End Function

        ''' <summary>The linked SQL Server credentials; a link without a password stands for the currently logged in AD account.</summary>
        Public Shared Function QueryRemoteSessionCredentialsForSQLServerHost(ByVal HostID As String, ByVal PasswordID As String) As DataTable
            Return QueryCredentials("JOIN [RemoteSessionCredentials] c ON c.HostID = h.HostID AND c.SQLServer = 1 LEFT JOIN [Passwords] p ON p.PasswordID = c.PasswordID LEFT JOIN [PasswordLists] l ON l.PasswordListID = p.PasswordListID", HostID, PasswordID, False, False, True)
        End Function

        ''' <summary>The host's local accounts: credentials stored against the host's name, SQL Server accounts or the others.</summary>
        Public Shared Function QueryLocalAccountCredentialsForHost(ByVal HostID As String, ByVal WebSessions As String, ByVal IncludePassword As Boolean, ByVal PasswordID As String, ByVal SQLAccounts As Boolean) As DataTable
            Return QueryCredentials("JOIN [Passwords] p ON p.HostName = h.HostName AND p.AccountType " & If(SQLAccounts, "=", "<>") & " 'MS SQL Server' JOIN [PasswordLists] l ON l.PasswordListID = p.PasswordListID", HostID, PasswordID, WebSessions = "True", IncludePassword, SQLAccounts)
        End Function

        Private Shared Function QueryCredentials(ByVal strJoins As String, ByVal HostID As String, ByVal PasswordID As String, ByVal WebSession As Boolean, ByVal IncludePassword As Boolean, ByVal SQLSession As Boolean) As DataTable
            Dim strSQL As String = "SELECT p.PasswordID, p.Title, p.UserName, p.Password, p.Description AS PasswordDescription, p.AccountType, p.ImageFileName, l.PasswordList, l.TreePath, l.ProvideAccessReason, " _
                + "h.HostName, h.Title AS HostTitle, h.HostType, h.OperatingSystem, h.RemoteConnectionType, h.RemoteConnectionPortNumber, h.RemoteConnectionParameters, h.SQLInstanceName, h.DatabasePortNumber " _
                + "FROM [Hosts] h " & strJoins & " WHERE h.HostID = ? AND (p.PasswordID IS NULL OR p.PasswordListID IN (SELECT PasswordListID FROM [PasswordListPermissions] WHERE UserID = ?))"
            Dim values As Object() = {HostID, CurrentUserID()}
            If PasswordID <> "" Then
                strSQL += " AND p.PasswordID = ?"
                values = {HostID, CurrentUserID(), PasswordID}
            End If

            Dim objDataTable As DataTable = QueryTable(strSQL, values)
            objDataTable.Columns.Add("LaunchURL")
            For Each row As DataRow In objDataTable.Rows
                Dim parameters As String = "HostName=" & HttpUtility.UrlEncode(row("HostName").ToString()) & "&UserName=" & HttpUtility.UrlEncode(row("UserName").ToString()) & If(IncludePassword, "&Password=" & Crypto.ToHexString(Crypto.AES_Encrypt(row("Password").ToString())), "")
                If SQLSession Then
                    row("LaunchURL") = "sql://" & Uri.EscapeDataString(row("HostName").ToString() & If(row("SQLInstanceName").ToString() <> "", "\" & row("SQLInstanceName").ToString(), "") & If(row("DatabasePortNumber").ToString() <> "", "," & row("DatabasePortNumber").ToString(), "")) & "/?" & parameters
                ElseIf WebSession And (row("RemoteConnectionType").ToString() = "RDP" Or row("RemoteConnectionType").ToString() = "SSH") Then
                    row("LaunchURL") = parameters & "&Port=" & row("RemoteConnectionPortNumber").ToString() & "&Parameters=" & HttpUtility.UrlEncode(row("RemoteConnectionParameters").ToString())
                Else
                    row("LaunchURL") = row("RemoteConnectionType").ToString().ToLowerInvariant() & "://" & row("HostName").ToString() & If(row("RemoteConnectionPortNumber").ToString() <> "", ":" & row("RemoteConnectionPortNumber").ToString(), "") & "/?" & parameters & "&Parameters=" & HttpUtility.UrlEncode(row("RemoteConnectionParameters").ToString())
                End If
            Next
            Return objDataTable
        End Function

    End Class

End Namespace
