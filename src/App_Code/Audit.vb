Namespace Passwordstate

    Public Class Audit

        ''' <summary>Records an activity on a host for the signed-in user in the [Auditing] table.</summary>
        Public Shared Sub AddHostAuditing(ByVal Activity As String, ByVal Description As String, ByVal PasswordListID As Integer, ByVal PasswordID As Integer, ByVal HostID As String)
            Execute("INSERT INTO [Auditing] (Activity, Description, PasswordListID, PasswordID, HostID, UserID, DateTime) VALUES (?, ?, ?, ?, ?, ?, ?)", Activity, Description, PasswordListID, PasswordID, HostID, CurrentUserID(), Common.GetCurrentDateTime())
        End Sub

    End Class

End Namespace
