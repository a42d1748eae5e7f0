Imports System.Data

Namespace Passwordstate

    Public Class Common

        ''' <summary>Sends a request without a signed-in user to the sign-in page, to return to this page after.</summary>
        Public Shared Sub QuerySessionStatus(ByVal Path As String)
            If CurrentUserID() = "" Then
                HttpContext.Current.Response.Redirect("/signin.axd?ReturnUrl=" & HttpUtility.UrlEncode(Path & HttpContext.Current.Request.Url.Query))
            End If
        End Sub

        ''' <summary>The style rules of the configured base colour, used by the BaseColor class.</summary>
        Public Shared Function ReturnCSSStyling() As String
            Dim BaseColor As String = QueryTable("SELECT BaseColor FROM [Settings]").Rows(0)("BaseColor").ToString()
            Return "<style type=""text/css"">.BaseColor { background-color: " & HttpUtility.HtmlEncode(BaseColor) & " !important; }</style>"
        End Function

        ''' <summary>The icon of a document's file type, by the extension of its name.</summary>
        Public Shared Function ReturnFileTypeImage(ByVal DocumentName As String) As String
            Dim extension As String = IO.Path.GetExtension(DocumentName).TrimStart("."c).ToLowerInvariant()
            Return "/images/filetypes/" & If(extension = "", "unknown", extension) & ".png"
        End Function

        Public Shared Sub AddDebugInfoData(ByVal Category As String, ByVal Details As String, ByVal DebugType As String)
            Execute("INSERT INTO [DebugInfo] (Category, Details, DebugType, UserID, DateTime) VALUES (?, ?, ?, ?, ?)", Category, Details, DebugType, CurrentUserID(), GetCurrentDateTime())
        End Sub

        Public Shared Function GetCurrentDateTime() As DateTime
            Return DateTime.Now
        End Function

        Public Shared Function TrimRightCharacters(ByVal Text As String, ByVal NumberOfCharacters As Integer) As String
            Return Text.Substring(0, Text.Length - NumberOfCharacters)
        End Function

    End Class

End Namespace
