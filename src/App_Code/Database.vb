Imports System.Configuration
Imports System.Data
Imports System.Data.OleDb

Namespace Passwordstate

    ''' <summary>
    ''' Runs the library's SQL the way the Host page does: OleDb, the provider prefix and the named
    ''' connection string, and ? parameters filled in order.
    ''' </summary>
    Friend Module Database

        ''' <summary>
        ''' Each call opens its own connection. The adapter fills the table while the connection is
        ''' still open inside the Using block, and the connection and command are disposed before
        ''' the filled table is returned, so callers keep a table that no longer needs the database.
        ''' </summary>
        Function QueryTable(ByVal strSQL As String, ByVal ParamArray values() As Object) As DataTable
            Dim objDataTable As New DataTable
            Using objConnection As OleDbConnection = OpenConnection(), SqlCmd As OleDbCommand = NewCommand(strSQL, objConnection, values)
                Call New OleDbDataAdapter(SqlCmd).Fill(objDataTable)
            End Using
            Return objDataTable
        End Function

        ''' <summary>
        ''' This uses the same per-call connection lifecycle as QueryTable. It is for statements
        ''' whose affected-row count is not needed, which ExecuteNonQuery returns and this discards.
        ''' </summary>
        Sub Execute(ByVal strSQL As String, ByVal ParamArray values() As Object)
            Using objConnection As OleDbConnection = OpenConnection(), SqlCmd As OleDbCommand = NewCommand(strSQL, objConnection, values)
                SqlCmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Appending "" turns a missing session value (Nothing) into an empty string.
        ''' Common.QuerySessionStatus relies on that empty string to detect a request with no
        ''' signed-in user.
        ''' </summary>
        Function CurrentUserID() As String
            Return CStr(HttpContext.Current.Session("UserID")) & ""
        End Function

        Private Function OpenConnection() As OleDbConnection
            Dim objConnection As New OleDbConnection("Provider=SQLNCLI11;" & ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)
            objConnection.Open()
            Return objConnection
        End Function

        Private Function NewCommand(ByVal strSQL As String, ByVal objConnection As OleDbConnection, ByVal values() As Object) As OleDbCommand
            Dim SqlCmd As New OleDbCommand(strSQL, objConnection)
            ' Every parameter gets the same name "?" and is bound by position, so the values must
            ' come in the order their placeholders appear. For example, DeleteHostDocument passes
            ' DocumentID, then HostID, for "DocumentID = ? AND HostID = ?".
            For Each value As Object In values
                SqlCmd.Parameters.AddWithValue("?", value)
            Next
            Return SqlCmd
        End Function

    End Module

End Namespace
