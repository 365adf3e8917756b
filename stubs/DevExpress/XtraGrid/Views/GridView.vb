' Stand-in for DevExpress.XtraGrid.Views.Grid: the GridView the designer puts on a GridControl, a ColumnView with plain
' option settings (OptionsView, OptionsSelection, OptionsBehavior ...).
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowHorizontalLines As DefaultBoolean
        Public Property ShowVerticalLines As DefaultBoolean
        Private _columnAutoWidth As Boolean = True

        ' The grid's columns fill its width (or keep their own) as soon as this is set.
        Public Property ColumnAutoWidth As Boolean
            Get
                Return _columnAutoWidth
            End Get
            Set(ByVal value As Boolean)
                _columnAutoWidth = value
                View?.GridControl?.FitColumns()
            End Set
        End Property
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Private _newItemRowPosition As NewItemRowPosition
        Friend View As GridView

        ' The grid shows its new-item row (or stops showing it) as soon as this is set.
        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newItemRowPosition
            End Get
            Set(ByVal value As NewItemRowPosition)
                _newItemRowPosition = value
                View?.GridControl?.UpdateNewItemRow()
            End Set
        End Property
        Public Property RowAutoHeight As Boolean
        Public Property ShowViewCaption As Boolean
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property HeaderFilterButtonShowMode As Integer
        Public Property ShowBands As Boolean = True
        Public Property AllowHtmlDrawHeaders As Boolean
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property ShowPreview As Boolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property InvertSelection As Boolean
        Public Property UseIndicatorForSelection As Boolean = True
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowIncrementalSearch As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AllowAddRows As DefaultBoolean
        Public Property AllowDeleteRows As DefaultBoolean
        Public Property EditorShowMode As Integer
        Public Property AutoExpandAllGroups As Boolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class GridOptionsPrint
        Public Property AutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ExpandAllDetails As Boolean
        Public Property PrintDetails As Boolean
        Public Property ExpandAllGroups As Boolean = True
        Public Property PrintGroupFooter As Boolean = True
        Public Property PrintPreview As Boolean
    End Class

    Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean = True
        Public Property ShowDetailTabs As Boolean = True
        Public Property SmartDetailExpand As Boolean = True
        Public Property AllowZoomDetail As Boolean = True
        Public Property EnableDetailToolTip As Boolean
    End Class

    Public Class GridOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property FindFilterColumns As String = "*"
    End Class

    Public Class GridOptionsLayout
        Public Property LayoutVersion As String
        Public Property StoreAllOptions As Boolean
        Public ReadOnly Property Columns As New Utils.OptionsColumnLayout()
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
    End Class

    Public Class GridView
        Inherits ColumnView

        Public Sub New()
            OptionsView.View = Me
        End Sub

        Public Sub New(ByVal grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property GroupPanelText As String
        Public Property ViewCaption As String
        Public Property RowHeight As Integer = -1
        Public Property CustomizationFormBounds As System.Drawing.Rectangle
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property IndicatorWidth As Integer = -1
        Public Property ChildGridLevelName As String
        Public Property DetailTabHeaderLocation As XtraTab.TabHeaderLocation
        Public Property VertScrollVisibility As ScrollVisibility
        Public Property HorzScrollVisibility As ScrollVisibility
        Public Property HorzScrollStep As Integer
        Public Property BestFitMaxRowCount As Integer = -1
        Public Property PreviewFieldName As String
        Public Property NewItemRowText As String
        Public Property GroupFooterShowMode As GroupFooterShowMode
        Public Property GroupFormat As String
        Public Property RowSeparatorHeight As Integer
        Public ReadOnly Property GroupSummary As New GridSummaryItemCollection()

        Private _groupCount As Integer

        ' The designer sets how many of its SortInfo columns are grouped; columns grouped by GroupIndex count too.
        Public Property GroupCount As Integer
            Get
                Return Math.Max(_groupCount, Columns.Where(Function(c) c.GroupIndex >= 0).Count())
            End Get
            Set(ByVal value As Integer)
                ' Setting only stores the number, and no column becomes grouped by it, unlike
                ' DevExpress, where the first that many SortInfo columns are grouped. The getter
                ' reports the larger of the stored value and the count of columns with a
                ' GroupIndex, so 1 stored with two grouped columns reads 2.
                _groupCount = value
            End Set
        End Property

        Public Sub ClearGrouping()
            _groupCount = 0
            For Each c In Columns
                c.GroupIndex = -1
            Next
        End Sub

        Public Function IsFilterRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.AutoFilterRowHandle
        End Function

        ' The new-item row: the row added through it until it is validated and posted.
        Public Function IsNewItemRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle = GridControl.NewItemRowHandle OrElse (GridControl IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle = GridControl.NewItemRowIndex)
        End Function

        Public Sub AddNewRow()
            GridControl?.AddNewItemRow()
        End Sub

        Public Function GetGroupRowValue(ByVal rowHandle As Integer) As Object
            ' Always Nothing in this stub; DevExpress returns the value the group row is grouped
            ' by.
            Return Nothing
        End Function

        Public Function GetGroupSummaryText(ByVal rowHandle As Integer) As String
            ' Always an empty string here; DevExpress returns the group row's formatted summary
            ' text.
            Return ""
        End Function

        ''' <summary>
        ''' Does nothing here, and the overload below also ignores the relation name; DevExpress
        ''' expands or collapses the master row's detail.
        ''' </summary>
        Public Sub SetMasterRowExpanded(ByVal rowHandle As Integer, ByVal expanded As Boolean)
        End Sub

        Public Sub SetMasterRowExpanded(ByVal rowHandle As Integer, ByVal relationName As String, ByVal expanded As Boolean)
            SetMasterRowExpanded(rowHandle, expanded)
        End Sub

        ''' <summary>
        ''' Does nothing here, as does CollapseAllDetails; DevExpress expands or collapses the group
        ''' row.
        ''' </summary>
        Public Sub SetRowExpanded(ByVal rowHandle As Integer, ByVal expanded As Boolean)
        End Sub

        Public Sub CollapseAllDetails()
        End Sub

        ''' <summary>
        ''' Always Nothing in this stub; DevExpress returns the open detail view.
        ''' </summary>
        Public Function GetDetailView(ByVal rowHandle As Integer, ByVal relationIndex As Integer) As BaseView
            Return Nothing
        End Function

        ''' <summary>
        ''' Only Bounds and EmptyRows are filled, unlike DevExpress view info. With headers 25 high
        ''' and visible rows totalling 100 in a 300-high client area, EmptyRows runs from y 125 to
        ''' 300.
        ''' </summary>
        Public Function GetViewInfo() As Object
            Dim info As New ViewInfo.GridViewInfo() With {.Bounds = If(GridControl Is Nothing, System.Drawing.Rectangle.Empty, GridControl.ClientRectangle)}
            ' The empty area is what lies below the last row.
            If GridControl IsNot Nothing Then
                Dim top = GridControl.ColumnHeadersHeight + GridControl.Rows.GetRowsHeight(System.Windows.Forms.DataGridViewElementStates.Visible)
                info.ViewRects.EmptyRows = System.Drawing.Rectangle.FromLTRB(0, Math.Min(top, info.Bounds.Bottom), info.Bounds.Right, info.Bounds.Bottom)
            End If
            Return info
        End Function

        ' What lies under a point of the grid: the row and column there.
        Public Function CalcHitInfo(ByVal point As System.Drawing.Point) As ViewInfo.GridHitInfo
            Dim info As New ViewInfo.GridHitInfo() With {.HitPoint = point}
            If GridControl Is Nothing Then Return info
            Dim hit = GridControl.HitTest(point.X, point.Y)
            If hit.RowIndex >= 0 Then
                info.RowHandle = hit.RowIndex
                info.HitTest = If(hit.ColumnIndex >= 0, ViewInfo.GridHitTest.RowCell, ViewInfo.GridHitTest.RowIndicator)
            ElseIf hit.Type = System.Windows.Forms.DataGridViewHitTestType.ColumnHeader Then
                info.HitTest = ViewInfo.GridHitTest.Column
            End If
            If hit.ColumnIndex >= 0 Then info.Column = TryCast(GridControl.Columns(hit.ColumnIndex).Tag, Columns.GridColumn)
            Return info
        End Function
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail()
        Public ReadOnly Property OptionsFind As New GridOptionsFind()
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()

        Public Event InitNewRow As InitNewRowEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        Public Event CustomDrawFooterCell As FooterCellCustomDrawEventHandler
        Public Event CustomDrawGroupRow As RowObjectCustomDrawEventHandler
        Public Event CustomDrawColumnHeader As ColumnHeaderCustomDrawEventHandler
        Public Event EndGrouping As EventHandler

        Friend Sub OnInitNewRow(ByVal rowHandle As Integer)
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(rowHandle))
        End Sub

        ' The editor of a cell: its column's, unless a CustomRowCellEdit handler gives the cell another.
        Friend Function GetCellEditor(ByVal rowHandle As Integer, ByVal column As Columns.GridColumn, ByVal value As Object) As XtraEditors.Repository.RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, column.ColumnEdit) With {.CellValue = value}
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function

        ' The row's appearance as the RowStyle handlers set it (back and fore colour).
        Friend Function GetRowAppearance(ByVal rowHandle As Integer) As AppearanceObject
            Dim e As New RowStyleEventArgs(rowHandle, New AppearanceObject() With {.Font = If(GridControl Is Nothing, Nothing, GridControl.Font)})
            RaiseEvent RowStyle(Me, e)
            Return e.Appearance
        End Function

        Friend Function OnCustomDrawCell(ByVal e As RowCellCustomDrawEventArgs) As Boolean
            RaiseEvent CustomDrawCell(Me, e)
            Return e.Handled
        End Function
    End Class
End Namespace
