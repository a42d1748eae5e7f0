Imports System.Data

Namespace Passwordstate

    Public Class Document

        ''' <summary>
        ''' This lists a host's documents without the DocumentContent column, so listing them never
        ''' loads file contents.
        ''' </summary>
        Public Shared Function QueryHostDocuments(ByVal HostID As String) As DataTable
            Return QueryTable("SELECT DocumentID, HostID, DocumentName, DocumentDescription, Modified, ModifiedBy, FileSize FROM [HostDocuments] WHERE HostID = ?", HostID)
        End Function

        ''' <summary>One document with its content as text, the way the page writes it out.</summary>
        Public Shared Function QueryHostDocument(ByVal DocumentID As String) As DataTable
            ' The CAST returns the stored content as text in the DocumentContent column, under the
            ' same name the caller reads.
            Return QueryTable("SELECT DocumentID, HostID, DocumentName, CAST(DocumentContent AS TEXT) AS DocumentContent FROM [HostDocuments] WHERE DocumentID = ?", DocumentID)
        End Function

        ''' <summary>
        ''' Both DocumentID and HostID must match, so an ID belonging to another host deletes
        ''' nothing. The audit row is written either way, with list and password IDs of 0, because a
        ''' document belongs to a host, not to a password.
        ''' </summary>
        Public Shared Sub DeleteHostDocument(ByVal DocumentID As Integer, ByVal HostID As String, ByVal HostName As String, ByVal DocumentName As String)
            Execute("DELETE FROM [HostDocuments] WHERE DocumentID = ? AND HostID = ?", DocumentID, HostID)
            Audit.AddHostAuditing("Document Deleted", HttpContext.Current.Session("FirstName") & " " & HttpContext.Current.Session("Surname") & " (" & CurrentUserID() & ") deleted the document '" & DocumentName & "' from the Host record '" & HostName & "'.", 0, 0, HostID)
        End Sub

    End Class

    Public Class ExternalLink

        Public Shared Function QueryHostExternalLinks(ByVal HostID As String) As DataTable
            Return QueryTable("SELECT LinkID, HostID, URL, Description FROM [HostExternalLinks] WHERE HostID = ?", HostID)
        End Function

        ''' <summary>
        ''' Only LinkID is matched here: there is no host check and no audit entry, unlike
        ''' DeleteHostDocument.
        ''' </summary>
        Public Shared Sub DeleteExternalLink(ByVal LinkID As String)
            Execute("DELETE FROM [HostExternalLinks] WHERE LinkID = ?", LinkID)
        End Sub

    End Class

End Namespace
