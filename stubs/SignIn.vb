' Stand-in for the program's sign-in (sign-in services are not rebuilt here). GET /signin.axd?UserID=...
' signs that user of the database in with no password: it fills the session values the Host page reads
' from the user's row and the settings row, and returns to ReturnUrl. Without a known UserID it shows a
' small form. The remote-site licence is never signed in as valid: RemoteSiteLicensesExpired is "True".
Imports System.Data

Public Class SignInHandler
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl") & ""
        Dim objDataTable As DataTable = Passwordstate.QueryTable("SELECT * FROM [UserAccounts], [Settings] WHERE UserID = ?", context.Request("UserID") & "")

        For Each row As DataRow In objDataTable.Rows
            For Each name As String In {"UserID", "FirstName", "Surname", "UserCultureInfo", "ShowPasswordListIDs", "CultureInfo", "SiteURL", "HostsLoadOnDemand", "WebSessions", "HideNonWebSessionControls", "AllowDocuments", "RSLMatchingPasswords", "RecordSessions", "KeySleep", "PassiveNode"}
                context.Session(name) = row(name).ToString()
            Next
            context.Session("ScreenResolution") = context.Request("ScreenResolution") & ""
            context.Session("RemoteSiteLicensesExpired") = "True"
            context.Response.Redirect(If(returnUrl = "", "/", returnUrl))
        Next

        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign In</title></head><body><form method=""get"" action=""/signin.axd"">" _
            & "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ /><input type=""hidden"" name=""ScreenResolution"" id=""ScreenResolution"" />" _
            & "UserID: <input name=""UserID"" /> <input type=""submit"" value=""Sign In"" /></form>" _
            & "<script>document.getElementById('ScreenResolution').value = screen.width + 'x' + screen.height;</script></body></html>")
    End Sub

End Class
