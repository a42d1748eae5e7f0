Imports System.Collections.Generic
Imports System.Data

Namespace Passwordstate

    Public Class Host

        ''' <summary>Hosts matching every filter that is given; an empty filter matches all.</summary>
        Public Shared Function QueryHosts(ByVal HostID As String, ByVal HostName As String, ByVal HostType As String, ByVal OperatingSystem As String, ByVal RemoteConnectionType As String, ByVal SiteID As String, ByVal SQLInstanceName As String, ByVal SQLServersOnly As Boolean, ByVal SearchText As String) As DataTable
            ' Starting with "1 = 1" lets each filter below append " AND ..." without checking
            ' whether it is the first condition.
            Dim strSQL As String = "SELECT * FROM [Hosts] WHERE 1 = 1"
            Dim values As New List(Of Object)
            ' Each row pairs a fixed column name with its filter value. Only the values become
            ' parameters, so column names never come from input.
            Dim filters As String(,) = {{"HostID", HostID}, {"HostName", HostName}, {"HostType", HostType}, {"OperatingSystem", OperatingSystem}, {"RemoteConnectionType", RemoteConnectionType}, {"SiteID", SiteID}, {"SQLInstanceName", SQLInstanceName}}
            For i As Integer = 0 To filters.GetUpperBound(0)
                ' Nothing compares equal to "" in Visual Basic, so both empty and missing filters
                ' are skipped.
                If filters(i, 1) <> "" Then
                    strSQL += " AND " & filters(i, 0) & " = ?"
                    values.Add(filters(i, 1))
                End If
            Next
            ' This condition needs no parameter, so nothing is added to values.
            If SQLServersOnly Then strSQL += " AND SQLServer = 1"
            If SearchText <> "" Then
                ' Each ? takes its own value, so the wrapped text is added twice. With HostType
                ' "Linux" and SearchText "web", values become {"Linux", "%web%", "%web%"}.
                strSQL += " AND (HostName LIKE ? OR Title LIKE ?)"
                values.Add("%" & SearchText & "%")
                values.Add("%" & SearchText & "%")
            End If
            Return QueryTable(strSQL, values.ToArray())
        End Function

    End Class

    Public Class SiteLocation

        ''' <summary>The site locations with the given IDs, or all of them when no ID is given.</summary>
        Public Shared Function QuerySiteLocations(ByVal SiteIDs() As String) As DataTable
            ' Empty IDs are dropped before counting. A Nothing array makes Array.FindAll throw
            ' ArgumentNullException.
            Dim values As Object() = Array.FindAll(SiteIDs, Function(id) id <> "")
            Dim strSQL As String = "SELECT SiteID, SiteLocation FROM [SiteLocations]"
            ' One ? is written per remaining ID: {"3", "", "7"} gives "WHERE SiteID IN (?, ?)"
            ' bound to "3" and "7". With no IDs left there is no WHERE clause, and every site is
            ' returned.
            If values.Length > 0 Then strSQL += " WHERE SiteID IN (" & String.Join(", ", Array.ConvertAll(values, Function(id) "?")) & ")"
            Return QueryTable(strSQL, values)
        End Function

    End Class

    Public Class FeaturePermission

        ''' <summary>The features the signed-in user has access to, one row each.</summary>
        Public Shared Function QueryAllFeaturesAccess() As DataTable
            Return QueryTable("SELECT Feature FROM [FeatureAccess] WHERE UserID = ?", CurrentUserID())
        End Function

    End Class

    Public Class SessionRecording

        ''' <summary>Starts the recording of a browser-based session: the session gateway records what this row names.</summary>
        Public Shared Sub StartSessionRecording(ByVal HostName As String, ByVal UserID As String, ByVal UserName As String, ByVal RemoteConnectionType As String)
            ' StartTime comes from the web server's clock through Common.GetCurrentDateTime.
            ' UserID is taken from the caller, not from the session.
            Execute("INSERT INTO [SessionRecordings] (HostName, UserID, UserName, RemoteConnectionType, StartTime) VALUES (?, ?, ?, ?, ?)", HostName, UserID, UserName, RemoteConnectionType, Common.GetCurrentDateTime())
        End Sub

    End Class

End Namespace
