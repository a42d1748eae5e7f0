Imports System.Data

Namespace Passwordstate

    ''' <summary>A grid's page size, kept per user, grid name and screen resolution; 0 shows all records.</summary>
    Public Class GridSetting

        Public Shared Sub LoadGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As Telerik.Web.UI.RadGrid)
            ' Appending "" to ScreenResolution matches the key that SaveGridSettings writes. With
            ' no saved row the loop does not run and the grid keeps its own paging settings.
            For Each row As DataRow In QueryTable("SELECT PageSize FROM [GridSettings] WHERE UserID = ? AND GridName = ? AND ScreenResolution = ?", CurrentUserID(), GridName, ScreenResolution & "").Rows
                ' A stored 0 turns paging off, and only a non-zero size such as 25 is copied to
                ' PageSize.
                Grid.AllowPaging = CInt(row("PageSize")) <> 0
                If Grid.AllowPaging Then Grid.PageSize = CInt(row("PageSize"))
            Next
        End Sub

        Public Shared Sub SaveGridSettings(ByVal GridName As String, ByVal ScreenResolution As String, ByVal Grid As Telerik.Web.UI.RadGrid, ByVal PageSize As Integer)
            ' Storing 0 while paging is off is what LoadGridSettings later reads back as show all
            ' records.
            If Not Grid.AllowPaging Then PageSize = 0
            ' Deleting before inserting keeps one row per user, grid and resolution, so repeated
            ' saves replace the value rather than adding rows.
            Execute("DELETE FROM [GridSettings] WHERE UserID = ? AND GridName = ? AND ScreenResolution = ?", CurrentUserID(), GridName, ScreenResolution & "")
            Execute("INSERT INTO [GridSettings] (UserID, GridName, ScreenResolution, PageSize) VALUES (?, ?, ?, ?)", CurrentUserID(), GridName, ScreenResolution & "", PageSize)
        End Sub

    End Class

End Namespace
