Namespace Passwordstate

    Public Class User

        ''' <summary>Remembers the host last opened, so the hosts navigation tree selects it again.</summary>
        Public Shared Sub UpdateLastHostsNavTreeNode(ByVal HostID As String)
            Execute("UPDATE [UserAccounts] SET LastHostsNavTreeNode = ? WHERE UserID = ?", HostID, CurrentUserID())
        End Sub

    End Class

End Namespace
