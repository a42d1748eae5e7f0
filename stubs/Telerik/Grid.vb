' Stand-in for Telerik UI for ASP.NET AJAX (no registry serves it), written from the host page's
' calls. This file: RadGrid with its master table view, template, bound and date columns, data
' items, data keys, paging (NextPrev pager), sorting by header click, the filter menu's function
' names, and the settings objects the markup fills in. No filter row and no grouping.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Globalization
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    Public Enum GridItemType
        Item
        AlternatingItem
        ''' <summary>
        ''' Telerik also has header, footer, pager and command item types, which are GridItems
        ''' there, so GetItems can return them; here only data rows exist.
        ''' </summary>
        NestedView
    End Enum

    Public Enum GridPagerMode
        ''' <summary>
        ''' Telerik's GridPagerMode also has NumericPages, NextPrevAndNumeric, Advanced and more;
        ''' this stub never reads Mode and always renders its Prev/Next pager.
        ''' </summary>
        NextPrev
    End Enum

    Public Enum GridSortOrder
        None
        Ascending
        Descending
    End Enum

    ''' <summary>The grid's filter functions; the filter menu holds one item named after each.</summary>
    Public Enum GridKnownFunction
        NoFilter
        Contains
        DoesNotContain
        StartsWith
        EndsWith
        EqualTo
        NotEqualTo
        GreaterThan
        LessThan
        GreaterThanOrEqualTo
        LessThanOrEqualTo
        Between
        NotBetween
        IsEmpty
        NotIsEmpty
        IsNull
        NotIsNull
        Custom
    End Enum

    Public MustInherit Class GridColumn
        Public Property UniqueName As String = ""
        Public Property HeaderText As String = ""
        Public Property DataField As String = ""
        Public Property SortExpression As String = ""
        Public Property DataType As Type
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' AllowFiltering, AutoPostBackOnFilter and CurrentFilterFunction are never read here, so
        ''' no column is filtered, unlike Telerik, where a column's current filter function limits
        ''' the rows shown.
        ''' </summary>
        Public Property AllowFiltering As Boolean = True
        Public Property AutoPostBackOnFilter As Boolean
        Public Property CurrentFilterFunction As GridKnownFunction
        Public ReadOnly Property HeaderStyle As New TableItemStyle
        Public ReadOnly Property ItemStyle As New TableItemStyle

        ''' <summary>Fills the column's cell of a data row before the row is data-bound.</summary>
        Friend MustOverride Sub FillCell(cell As TableCell, item As GridDataItem)
    End Class

    Public Class GridTemplateColumn
        Inherits GridColumn

        Public Property ItemTemplate As ITemplate

        Friend Overrides Sub FillCell(cell As TableCell, item As GridDataItem)
            If ItemTemplate IsNot Nothing Then ItemTemplate.InstantiateIn(cell)
        End Sub
    End Class

    Public Class GridBoundColumn
        Inherits GridColumn

        Public Property DataFormatString As String = ""
        ''' <summary>
        ''' FilterControlWidth is ignored, as no filter box is rendered.
        ''' </summary>
        Public Property FilterControlWidth As Unit

        Friend Overrides Sub FillCell(cell As TableCell, item As GridDataItem)
            Dim value As Object = DataBinder.GetPropertyValue(item.DataItem, DataField)
            If value Is Nothing OrElse value Is DBNull.Value Then
                cell.Text = "&nbsp;"
            ElseIf DataFormatString = "" Then
                cell.Text = HttpUtility.HtmlEncode(Convert.ToString(value, CultureInfo.CurrentCulture))
            Else
                cell.Text = HttpUtility.HtmlEncode(String.Format(CultureInfo.CurrentCulture, DataFormatString, value))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Here the date column only inherits the bound column's display, while Telerik's adds
    ''' date-specific filtering.
    ''' </summary>
    Public Class GridDateTimeColumn
        Inherits GridBoundColumn
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Public Function FindByUniqueName(uniqueName As String) As GridColumn
            Return Me.FirstOrDefault(Function(column) column.UniqueName = uniqueName)
        End Function
    End Class

    Public Class GridSortExpression
        Public Property FieldName As String = ""
        Public Property SortOrder As GridSortOrder
    End Class

    Public Class GridSortExpressionCollection
        Inherits Collection(Of GridSortExpression)
    End Class

    ''' <summary>
    ''' These entries are plain objects that are never read, so no grouping happens; Telerik's
    ''' collection holds GridGroupByExpression entries and groups the rows by them.
    ''' </summary>
    Public Class GridGroupByExpressionCollection
        Inherits Collection(Of Object)
    End Class

    Public Class GridPagerStyle
        Public Property Mode As GridPagerMode
    End Class

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean = True
    End Class

    Public Class GridSelecting
        Public Property AllowRowSelect As Boolean
    End Class

    Public Class GridResizing
        Public Property AllowResizeToFit As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowRowResize As Boolean
        Public Property ResizeGridOnColumnResize As Boolean
        Public Property ClipCellContentOnResize As Boolean = True
        Public Property EnableRealTimeResize As Boolean
    End Class

    ''' <summary>
    ''' None of these client settings (row selection, resizing, column reordering, hover style) is
    ''' read in this stub, while Telerik applies them in the browser.
    ''' </summary>
    Public Class GridClientSettings
        Public Enum GridColumnsReorderMethod
            Swap
            Reorder
        End Enum

        Public Property AllowColumnsReorder As Boolean
        Public Property ReorderColumnsOnClient As Boolean
        Public Property ColumnsReorderMethod As GridColumnsReorderMethod
        Public Property EnableRowHoverStyle As Boolean
        Public ReadOnly Property Selecting As New GridSelecting
        Public ReadOnly Property Resizing As New GridResizing
    End Class

    ''' <summary>The grid's filter menu: not rendered, as there is no filter row.</summary>
    Public Class GridFilterMenu
        Inherits RadMenu

        Public Sub New()
            For Each name As String In [Enum].GetNames(GetType(GridKnownFunction))
                Items.Add(New RadMenuItem With {.Text = name})
            Next
        End Sub
    End Class

    ''' <summary>A row of the grid: the naming and binding container of its cells' controls.</summary>
    Public Class GridItem
        Inherits TableRow
        Implements INamingContainer, IDataItemContainer

        Friend Sub New(ownerTableView As GridTableView, itemIndex As Integer, dataItem As Object, itemType As GridItemType)
            Me.OwnerTableView = ownerTableView
            Me.ItemIndex = itemIndex
            Me.DataItem = dataItem
            Me.ItemType = itemType
        End Sub

        Public ReadOnly Property OwnerTableView As GridTableView
        Public ReadOnly Property ItemIndex As Integer
        Public ReadOnly Property ItemType As GridItemType
        Public ReadOnly Property DataItem As Object Implements IDataItemContainer.DataItem

        Private ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex
            Get
                Return ItemIndex
            End Get
        End Property

        Private ReadOnly Property DisplayIndex As Integer Implements IDataItemContainer.DisplayIndex
            Get
                Return ItemIndex
            End Get
        End Property
    End Class

    Public Class GridDataItem
        Inherits GridItem

        Friend Sub New(ownerTableView As GridTableView, itemIndex As Integer, dataItem As Object)
            MyBase.New(ownerTableView, itemIndex, dataItem, If(itemIndex Mod 2 = 0, GridItemType.Item, GridItemType.AlternatingItem))
        End Sub

        ''' <summary>The row's cell of the column with that UniqueName.</summary>
        Default Public ReadOnly Property Item(columnUniqueName As String) As TableCell
            Get
                Return Cells(OwnerTableView.Columns.IndexOf(OwnerTableView.GetColumn(columnUniqueName)))
            End Get
        End Property
    End Class

    ''' <summary>No grid here has a nested view, so none is ever made.</summary>
    Public Class GridNestedViewItem
        Inherits GridItem

        Private Sub New()
            MyBase.New(Nothing, -1, Nothing, GridItemType.NestedView)
        End Sub

        Public ReadOnly Property ParentItem As GridDataItem
    End Class

    Public Class GridItemEventArgs
        Inherits EventArgs

        Public Sub New(item As GridItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As GridItem
    End Class

    ''' <summary>
    ''' Empty in this stub, while Telerik's arguments report the rebind reason.
    ''' </summary>
    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The grid's table: columns, data keys of the rows on the current page, sorting.</summary>
    Public Class GridTableView
        Private ReadOnly _grid As RadGrid

        Friend Sub New(grid As RadGrid)
            _grid = grid
        End Sub

        Public Property DataKeyNames As String() = New String() {}
        Public Property ClientDataKeyNames As String() = New String() {}
        Public ReadOnly Property PagerStyle As New GridPagerStyle
        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property SortExpressions As New GridSortExpressionCollection
        Public ReadOnly Property GroupByExpressions As New GridGroupByExpressionCollection

        ''' <summary>For each row of the current page, by ItemIndex: DataKeyNames to their values.</summary>
        Public ReadOnly Property DataKeyValues As New List(Of Hashtable)

        Public Function GetColumn(columnUniqueName As String) As GridColumn
            Return Columns.FindByUniqueName(columnUniqueName)
        End Function

        Public Function GetItems(ParamArray itemTypes As GridItemType()) As GridItem()
            Return _grid.Controls.OfType(Of GridItem)().Where(Function(item) itemTypes.Contains(item.ItemType)).ToArray()
        End Function
    End Class

    ''' <summary>
    ''' Raises NeedDataSource and builds its rows whenever it needs data: in its Load (first visit
    ''' and every postback, so row controls exist before their events), on Rebind, and after a
    ''' header click ("Sort$field") or a pager click ("Page$Prev", "Page$Next"). Page size, paging,
    ''' page index and sort order are kept in view state; the rows are built again, not restored.
    ''' </summary>
    Public Class RadGrid
        Inherits WebControl
        Implements INamingContainer, IPostBackEventHandler

        Private _bound As Boolean
        Private _total As Integer
        Private _pageCount As Integer

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
            MasterTableView = New GridTableView(Me)
        End Sub

        Public ReadOnly Property MasterTableView As GridTableView
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings
        Public ReadOnly Property ClientSettings As New GridClientSettings
        Public ReadOnly Property FilterMenu As New GridFilterMenu
        Public Property Skin As String = ""
        Public Property AutoGenerateColumns As Boolean = True
        Public Property AllowSorting As Boolean
        ''' <summary>
        ''' ShowStatusBar and EnableLinqExpressions are stored but never read here, whereas Telerik
        ''' renders a status bar and changes how filter expressions are built.
        ''' </summary>
        Public Property ShowStatusBar As Boolean
        Public Property EnableLinqExpressions As Boolean = True
        Public Property DataSource As Object

        Public Event NeedDataSource(sender As Object, e As GridNeedDataSourceEventArgs)
        Public Event ItemDataBound(sender As Object, e As GridItemEventArgs)

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return MasterTableView.Columns
            End Get
        End Property

        Public Property AllowPaging As Boolean
            Get
                Return CBool(If(ViewState("AllowPaging"), False))
            End Get
            Set(value As Boolean)
                ViewState("AllowPaging") = value
            End Set
        End Property

        Public Property PageSize As Integer
            Get
                Return CInt(If(ViewState("PageSize"), 10))
            End Get
            Set(value As Integer)
                ViewState("PageSize") = value
            End Set
        End Property

        Public Property CurrentPageIndex As Integer
            Get
                Return CInt(If(ViewState("CurrentPageIndex"), 0))
            End Get
            Set(value As Integer)
                ViewState("CurrentPageIndex") = value
            End Set
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            ' Binds again on every load, postbacks included, while Telerik restores its rows from
            ' view state on postback and raises NeedDataSource only when it needs data.
            If Not _bound Then Rebind()
        End Sub

        ''' <summary>Raises NeedDataSource, then builds the current page's rows from DataSource.</summary>
        Public Sub Rebind()
            _bound = True
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())
            Controls.Clear()
            MasterTableView.DataKeyValues.Clear()
            ' Only a DataView or DataTable yields rows here; any other DataSource, such as a list
            ' of objects, binds as empty, while Telerik binds any enumerable.
            Dim view As DataView = TryCast(DataSource, DataView)
            If view Is Nothing AndAlso TypeOf DataSource Is DataTable Then view = New DataView(DirectCast(DataSource, DataTable))
            _total = If(view Is Nothing, 0, view.Count)
            If view IsNot Nothing Then view.Sort = SortText(view.Table)
            Dim first As Integer = 0
            Dim last As Integer = _total
            _pageCount = 1
            If AllowPaging AndAlso PageSize > 0 Then
                _pageCount = Math.Max(1, CInt(Math.Ceiling(_total / PageSize)))
                CurrentPageIndex = Math.Min(Math.Max(CurrentPageIndex, 0), _pageCount - 1)
                first = CurrentPageIndex * PageSize
                last = Math.Min(_total, first + PageSize)
            End If
            For i As Integer = first To last - 1
                Dim item As New GridDataItem(MasterTableView, i - first, view(i))
                item.ID = "i" & (i - first)
                item.EnableViewState = False
                item.CssClass = If(item.ItemType = GridItemType.Item, "rgRow", "rgAltRow")
                For Each column As GridColumn In Columns
                    Dim cell As New TableCell
                    cell.ApplyStyle(column.ItemStyle)
                    item.Cells.Add(cell)
                    column.FillCell(cell, item)
                Next
                Controls.Add(item)
                item.DataBind()
                Dim keys As New Hashtable
                For Each name As String In MasterTableView.DataKeyNames
                    keys(name.Trim()) = DataBinder.GetPropertyValue(item.DataItem, name.Trim())
                Next
                MasterTableView.DataKeyValues.Add(keys)
                RaiseEvent ItemDataBound(Me, New GridItemEventArgs(item))
            Next
        End Sub

        Private Function SortText(table As DataTable) As String
            Return String.Join(", ", From s In MasterTableView.SortExpressions
                                     Where s.SortOrder <> GridSortOrder.None AndAlso table.Columns.Contains(s.FieldName)
                                     Select "[" & s.FieldName & "]" & If(s.SortOrder = GridSortOrder.Descending, " DESC", " ASC"))
        End Function

        ''' <summary>A header click cycles that field through ascending, descending and unsorted.</summary>
        Private Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim parts As String() = eventArgument.Split(New Char() {"$"c}, 2)
            If parts.Length < 2 Then Return
            If parts(0) = "Sort" AndAlso AllowSorting Then
                Dim current As GridSortExpression = MasterTableView.SortExpressions.FirstOrDefault(Function(s) s.FieldName = parts(1))
                Dim order As GridSortOrder = GridSortOrder.Ascending
                If current IsNot Nothing AndAlso current.SortOrder = GridSortOrder.Ascending Then order = GridSortOrder.Descending
                If current IsNot Nothing AndAlso current.SortOrder = GridSortOrder.Descending Then order = GridSortOrder.None
                MasterTableView.SortExpressions.Clear()
                If order <> GridSortOrder.None Then MasterTableView.SortExpressions.Add(New GridSortExpression With {.FieldName = parts(1), .SortOrder = order})
            ElseIf parts(0) = "Page" Then
                CurrentPageIndex += If(parts(1) = "Next", 1, -1)
            Else
                Return
            End If
            Rebind()
        End Sub

        Protected Overrides Function SaveViewState() As Object
            ViewState("Sort") = String.Join(";", From s In MasterTableView.SortExpressions Select s.FieldName & "|" & CInt(s.SortOrder))
            Return MyBase.SaveViewState()
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            MyBase.LoadViewState(savedState)
            MasterTableView.SortExpressions.Clear()
            For Each entry As String In CStr(If(ViewState("Sort"), "")).Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts As String() = entry.Split("|"c)
                MasterTableView.SortExpressions.Add(New GridSortExpression With {.FieldName = parts(0), .SortOrder = CType(CInt(parts(1)), GridSortOrder)})
            Next
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadGrid RadGrid_" & Skin)
        End Sub

        ''' <summary>Column visibility is applied here, so a change made up to PreRender shows.</summary>
        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Dim shown As List(Of GridColumn) = Columns.Where(Function(c) c.Visible).ToList()
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "rgMasterTable")
            writer.AddStyleAttribute(HtmlTextWriterStyle.Width, "100%")
            writer.RenderBeginTag(HtmlTextWriterTag.Table)
            writer.RenderBeginTag(HtmlTextWriterTag.Thead)
            writer.RenderBeginTag(HtmlTextWriterTag.Tr)
            For Each column As GridColumn In shown
                column.HeaderStyle.AddAttributesToRender(writer)
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rgHeader")
                writer.AddAttribute(HtmlTextWriterAttribute.Scope, "col")
                writer.RenderBeginTag(HtmlTextWriterTag.Th)
                If AllowSorting AndAlso column.SortExpression <> "" Then
                    writer.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(Me, "Sort$" & column.SortExpression))
                    writer.RenderBeginTag(HtmlTextWriterTag.A)
                    writer.WriteEncodedText(column.HeaderText)
                    writer.RenderEndTag()
                    Dim sorted As GridSortExpression = MasterTableView.SortExpressions.FirstOrDefault(Function(s) s.FieldName = column.SortExpression)
                    If sorted IsNot Nothing AndAlso sorted.SortOrder <> GridSortOrder.None Then
                        writer.Write(If(sorted.SortOrder = GridSortOrder.Ascending, " &#9650;", " &#9660;"))
                    End If
                Else
                    writer.WriteEncodedText(column.HeaderText)
                End If
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
            writer.RenderEndTag()
            writer.RenderBeginTag(HtmlTextWriterTag.Tbody)
            Dim rows As GridItem() = MasterTableView.GetItems(GridItemType.Item, GridItemType.AlternatingItem)
            If rows.Length = 0 Then RenderRow(writer, "rgNoRecords", shown.Count, "No records to display.")
            For Each row As GridItem In rows
                For i As Integer = 0 To Columns.Count - 1
                    row.Cells(i).Visible = Columns(i).Visible
                Next
                row.RenderControl(writer)
            Next
            If AllowPaging AndAlso _pageCount > 1 Then
                Dim first As Integer = CurrentPageIndex * PageSize
                Dim pager As String = String.Format("Page {0} of {1}, items {2} to {3} of {4}", CurrentPageIndex + 1, _pageCount, first + 1, first + rows.Length, _total)
                If CurrentPageIndex > 0 Then pager = PagerLink("Prev", "&lt; Prev") & " " & pager
                If CurrentPageIndex < _pageCount - 1 Then pager &= " " & PagerLink("Next", "Next &gt;")
                RenderRow(writer, "rgPager", shown.Count, pager)
            End If
            writer.RenderEndTag()
            writer.RenderEndTag()
        End Sub

        Private Function PagerLink(argument As String, text As String) As String
            Return "<a href=""" & HttpUtility.HtmlAttributeEncode(Page.ClientScript.GetPostBackClientHyperlink(Me, "Page$" & argument)) & """>" & text & "</a>"
        End Function

        Private Shared Sub RenderRow(writer As HtmlTextWriter, cssClass As String, columnCount As Integer, html As String)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, cssClass)
            writer.RenderBeginTag(HtmlTextWriterTag.Tr)
            writer.AddAttribute(HtmlTextWriterAttribute.Colspan, Math.Max(1, columnCount).ToString())
            writer.RenderBeginTag(HtmlTextWriterTag.Td)
            writer.Write(html)
            writer.RenderEndTag()
            writer.RenderEndTag()
        End Sub
    End Class

End Namespace
