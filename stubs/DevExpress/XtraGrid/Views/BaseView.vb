' Stand-in for DevExpress.XtraGrid.Views.Base and .Grid: a view holds the columns the designer adds and answers for the
' rows its GridControl shows (a row handle is the row's index in the grid): focused row, cell values, data rows.
' Option and appearance settings are plain properties.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Base
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub SelectionChangedEventHandler(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs)
    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Tag As Object
        Private _gridControl As GridControl

        ' A grid bound again shows every row: the view's active filter hides those that fail it.
        Public Property GridControl As GridControl
            Get
                Return _gridControl
            End Get
            Set(ByVal value As GridControl)
                If _gridControl IsNot Nothing Then RemoveHandler _gridControl.DataBindingComplete, AddressOf GridRowsBound
                _gridControl = value
                If value IsNot Nothing Then AddHandler value.DataBindingComplete, AddressOf GridRowsBound
            End Set
        End Property

        Private Sub GridRowsBound(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs)
            TryCast(Me, ColumnView)?.ApplyActiveFilter()
        End Sub
        Public ReadOnly Property Appearance As New ViewAppearances()
        Public ReadOnly Property AppearancePrint As New ViewAppearances()

        Public Event DoubleClick As EventHandler
        Public Event Click As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Friend Sub OnGridDoubleClick(ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub OnGridClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub OnGridKeyDown(ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub OnGridMouseDown(ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Friend Sub OnGridMouseUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub RefreshData()
            GridControl?.RefreshDataSource()
        End Sub

        Public Property DataSource As Object
            Get
                Return GridControl?.DataSource
            End Get
            Set(ByVal value As Object)
                If GridControl IsNot Nothing Then GridControl.DataSource = value
            End Set
        End Property

        ''' <summary>
        ''' Both registry methods do nothing in this stub, unlike DevExpress, where the view's
        ''' layout of columns, sorting and filter is written to the given registry path and read
        ''' back from it.
        ''' </summary>
        Public Sub SaveLayoutToRegistry(ByVal path As String, Optional ByVal options As OptionsLayoutGrid = Nothing)
        End Sub

        Public Sub RestoreLayoutFromRegistry(ByVal path As String)
        End Sub

        ''' <summary>
        ''' The XML layout methods do nothing here either, so no file is written or read, unlike
        ''' DevExpress, which saves the layout to the file and restores it from there.
        ''' </summary>
        Public Sub SaveLayoutToXml(ByVal path As String)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal path As String)
        End Sub
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(GridControl Is Nothing, 0, GridControl.BoundRowCount)
            End Get
        End Property

        Public Sub ShowPrintPreview()
            GridControl?.ShowPrintPreview()
        End Sub

        Public Sub Print()
            GridControl?.Print()
        End Sub

        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing in this stub, unlike DevExpress, where the view
        ''' stops repainting from BeginUpdate until the matching EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    ' The view's filter: clearing it drops the column filters and the find text.
    Public Class ViewFilter
        Private ReadOnly _view As ColumnView

        Public Sub New(ByVal view As ColumnView)
            _view = view
        End Sub

        Public Sub Clear()
            _view.ClearColumnsFilter()
        End Sub
    End Class

    Public Class ViewOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowColumnMRUFilterList As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property ShowAllTableValuesInFilterPopup As Boolean
    End Class

    Public Class ViewAppearances
        Public ReadOnly Property Row As New AppearanceObject()
        Public ReadOnly Property EvenRow As New AppearanceObject()
        Public ReadOnly Property OddRow As New AppearanceObject()
        Public ReadOnly Property FocusedRow As New AppearanceObject()
        Public ReadOnly Property FocusedCell As New AppearanceObject()
        Public ReadOnly Property SelectedRow As New AppearanceObject()
        Public ReadOnly Property HeaderPanel As New AppearanceObject()
        Public ReadOnly Property GroupRow As New AppearanceObject()
        Public ReadOnly Property FooterPanel As New AppearanceObject()
        Public ReadOnly Property ViewCaption As New AppearanceObject()
        Public ReadOnly Property Empty As New AppearanceObject()
        Public ReadOnly Property Lines As New AppearanceObject()
        Public ReadOnly Property HideSelectionRow As New AppearanceObject()
        Public ReadOnly Property Preview As New AppearanceObject()
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject()
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject()
        Public ReadOnly Property FilterCloseButton As New AppearanceObject()
        Public ReadOnly Property FilterPanel As New AppearanceObject()
        Public ReadOnly Property GroupFooter As New AppearanceObject()
        Public ReadOnly Property GroupPanel As New AppearanceObject()
        Public ReadOnly Property GroupButton As New AppearanceObject()
        Public ReadOnly Property HorzLine As New AppearanceObject()
        Public ReadOnly Property VertLine As New AppearanceObject()
        Public ReadOnly Property RowSeparator As New AppearanceObject()
        Public ReadOnly Property TopNewRow As New AppearanceObject()
        Public ReadOnly Property FixedLine As New AppearanceObject()
        Public ReadOnly Property DetailTip As New AppearanceObject()
        Public ReadOnly Property CustomizationFormHint As New AppearanceObject()
    End Class

    Public Class ColumnView
        Inherits BaseView

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Private _activeFilterString As String

        Public Property ActiveFilterString As String
            Get
                Return _activeFilterString
            End Get
            Set(ByVal value As String)
                _activeFilterString = value
                GridControl?.ApplyFilter()
                ApplyActiveFilter()
            End Set
        End Property
        Public ReadOnly Property ActiveFilter As New ViewFilter(Me)
        Public Property ActiveFilterEnabled As Boolean = True
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property PaintStyleName As String
        Public Property Images As Object
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection()
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection()
        Public ReadOnly Property OptionsFilter As New ViewOptionsFilter()


        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event RowUpdated As RowObjectEventHandler
        Public Event InvalidRowException As InvalidRowExceptionEventHandler
        Public Event DataSourceChanged As EventHandler
        Public Event CustomDrawEmptyForeground As CustomDrawEventHandler
        Public Event CustomColumnSort As CustomColumnSortEventHandler
        Public Event CustomColumnGroup As CustomColumnSortEventHandler
        Public Event LayoutUpgrade As XtraLayout.LayoutUpgradeEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event BeforeLeaveRow As RowAllowEventHandler

        Friend Function OnBeforeLeaveRow(ByVal rowHandle As Integer) As Boolean
            Dim e As New RowAllowEventArgs(rowHandle, True)
            RaiseEvent BeforeLeaveRow(Me, e)
            Return e.Allow
        End Function

        Friend Sub OnSelectionChanged()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs())
        End Sub

        Friend Function OnShowingEditor() As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function

        ' The row is validated by the ValidateRow handlers; an invalid row goes to InvalidRowException, whose
        ' ExceptionMode says whether the row is kept (NoAction, the row stays in edit) or its changes are dropped.
        Friend Function OnValidateRow(ByVal rowHandle As Integer) As Boolean
            GridControl?.ClearRowErrors(rowHandle)
            Dim e As New ValidateRowEventArgs(rowHandle, GetRow(rowHandle))
            RaiseEvent ValidateRow(Me, e)
            If e.Valid Then Return True
            Dim ex As New InvalidRowExceptionEventArgs(rowHandle, e.Row, New Exception(e.ErrorText)) With {.ErrorText = e.ErrorText}
            RaiseEvent InvalidRowException(Me, ex)
            If ex.ExceptionMode = ExceptionMode.DisplayError Then MessageBox.Show(If(ex.ErrorText, "Invalid row"), If(ex.WindowCaption, "Error"))
            Return ex.ExceptionMode = ExceptionMode.Ignore
        End Function

        Friend Sub OnRowUpdated(ByVal rowHandle As Integer)
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(rowHandle, GetRow(rowHandle)))
        End Sub

        Friend Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnMouseMove(ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub

        Friend Function OnCustomDrawEmptyForeground(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle) As Boolean
            Dim e As New CustomDrawEventArgs(g, bounds, Appearance.Empty)
            RaiseEvent CustomDrawEmptyForeground(Me, e)
            Return e.Handled
        End Function

        Friend Sub ColumnsChanged()
            GridControl?.ApplyColumns()
        End Sub

        Friend Sub OnFocusedRowChanged(ByVal previous As Integer, ByVal current As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(previous, current))
        End Sub

        Friend Sub OnCellValueChanged(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property


        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                Return If(GridControl Is Nothing, GridControl.InvalidRowHandle, GridControl.FocusedRowIndex)
            End Get
            Set(ByVal value As Integer)
                GridControl?.FocusRow(value)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Return GridControl?.FocusedGridColumn
            End Get
            Set(ByVal value As GridColumn)
                GridControl?.FocusColumn(value)
            End Set
        End Property

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            Return GridControl?.RowItem(rowHandle)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataRow(ByVal rowHandle As Integer) As DataRow
            Dim view = TryCast(GetRow(rowHandle), DataRowView)
            Return If(view Is Nothing, Nothing, view.Row)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Private Function FieldOf(ByVal column As Object) As String
            Return If(TypeOf column Is GridColumn, CType(column, GridColumn).FieldName, CStr(column))
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As Object) As Object
            Return GridControl?.CellValue(rowHandle, FieldOf(column))
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As Object) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        ''' <summary>
        ''' The text here is the value's ToString, or an empty string for Nothing and DBNull, unlike
        ''' DevExpress, which formats the value through the column's display format and editor.
        ''' </summary>
        Public Function GetRowCellDisplayText(ByVal rowHandle As Integer, ByVal column As Object) As String
            Dim value = GetRowCellValue(rowHandle, column)
            Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
        End Function

        Public Function GetFocusedRowCellDisplayText(ByVal column As Object) As String
            Return GetRowCellDisplayText(FocusedRowHandle, column)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As Object, ByVal value As Object)
            If GridControl Is Nothing Then Return
            Dim field = FieldOf(column)
            GridControl.SetCellValue(rowHandle, field, value)
            OnCellValueChanged(rowHandle, Columns.ColumnByFieldName(field), value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As Object, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Function GetSelectedRows() As Integer()
            Return If(GridControl Is Nothing, New Integer() {}, GridControl.SelectedRowIndexes())
        End Function

        Public Sub SelectRow(ByVal rowHandle As Integer)
            If IsDataRow(rowHandle) Then GridControl.Rows(rowHandle).Selected = True
        End Sub

        Public Sub SelectAll()
            GridControl?.SelectAll()
        End Sub

        Public Sub ClearSelection()
            GridControl?.ClearSelection()
        End Sub

        Public Function IsDataRow(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        ''' <summary>
        ''' Only data rows count as valid here, unlike DevExpress, where group row handles, which
        ''' are negative, are valid too.
        ''' </summary>
        Public Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return IsDataRow(rowHandle)
        End Function

        Public Sub PopulateColumns()
            GridControl?.PopulateViewColumns(Me)
        End Sub

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub MoveNext()
            If FocusedRowHandle < RowCount - 1 Then FocusedRowHandle += 1
        End Sub

        Public Sub MovePrev()
            If FocusedRowHandle > 0 Then FocusedRowHandle -= 1
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            GridControl?.DeleteRow(rowHandle)
        End Sub

        Public Sub DeleteSelectedRows()
            For Each handle In GetSelectedRows().OrderByDescending(Function(h) h)
                DeleteRow(handle)
            Next
        End Sub

        Public Function PostEditor() As Boolean
            Return If(GridControl Is Nothing, True, GridControl.EndEdit())
        End Function

        ' The focused row validated and posted to the data source.
        Public Function UpdateCurrentRow() As Boolean
            Return If(GridControl Is Nothing, True, GridControl.PostRow())
        End Function

        Public Sub CloseEditor()
            PostEditor()
        End Sub

        Public Sub ClearColumnsFilter()
            ActiveFilterString = Nothing
            For Each c In Columns
                c.FilterInfo = Nothing
            Next
            GridControl?.ApplyFilter()
        End Sub

        ' Rows whose shown text holds the text stay visible (all rows for an empty text).
        Public Sub ApplyFindFilter(ByVal text As String)
            If GridControl Is Nothing Then Return
            GridControl.FindText = text
            GridControl.ApplyFilter()
            ApplyActiveFilter()
        End Sub

        Private _ownContext As BindingContext

        ' Hides the shown rows that fail the active filter, evaluated on each row's object by the criteria evaluator.
        ' A filtered grid keeps a currency of its own, so another grid of the same list keeps its focused row; as Mono
        ' cannot hide the row at the currency's position, the position first moves to a row that stays (when one does).
        Friend Sub ApplyActiveFilter()
            If GridControl Is Nothing OrElse String.IsNullOrEmpty(ActiveFilterString) OrElse Not ActiveFilterEnabled Then Return
            If GridControl.BindingContext IsNot _ownContext Then
                _ownContext = New BindingContext()
                GridControl.BindingContext = _ownContext
            End If
            Dim criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(ActiveFilterString)
            Dim shown = Enumerable.Range(0, GridControl.BoundRowCount).Where(Function(i) GridControl.Rows(i).Visible AndAlso
                DevExpress.Data.Filtering.CriteriaParser.IsTrue(DevExpress.Xpo.CriteriaEvaluator.Evaluate(GetRow(i), criteria))).ToList()
            Dim cm = TryCast(If(GridControl.DataSource Is Nothing, Nothing, _ownContext(GridControl.DataSource, GridControl.DataMember)), CurrencyManager)
            If cm IsNot Nothing AndAlso shown.Count > 0 AndAlso Not shown.Contains(cm.Position) Then cm.Position = shown(0)
            For i = 0 To GridControl.BoundRowCount - 1
                If Not shown.Contains(i) AndAlso GridControl.Rows(i).Visible AndAlso (cm Is Nothing OrElse cm.Position <> i) Then GridControl.Rows(i).Visible = False
            Next
        End Sub

        Public Function GetVisibleRowHandle(ByVal rowVisibleIndex As Integer) As Integer
            Return If(GridControl Is Nothing, GridControl.InvalidRowHandle, GridControl.VisibleRowHandle(rowVisibleIndex))
        End Function

        ' The row handle of the source's row at a list index, and back.
        Public Function GetRowHandle(ByVal dataSourceIndex As Integer) As Integer
            Return If(GridControl Is Nothing, GridControl.InvalidRowHandle, GridControl.RowHandleOfListIndex(dataSourceIndex))
        End Function

        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Return If(GridControl Is Nothing, -1, GridControl.ListIndexOfRow(rowHandle))
        End Function

        ' An error text on the focused row's cell of the column (cleared by an empty text).
        Public Sub SetColumnError(ByVal column As GridColumn, ByVal errorText As String)
            GridControl?.SetCellError(FocusedRowHandle, column, errorText)
        End Sub

        ''' <summary>
        ''' errorType is ignored in this stub, unlike DevExpress, where it chooses the icon shown
        ''' beside the cell's error.
        ''' </summary>
        Public Sub SetColumnError(ByVal column As GridColumn, ByVal errorText As String, ByVal errorType As DevExpress.XtraEditors.DXErrorProvider.ErrorType)
            SetColumnError(column, errorText)
        End Sub

        ''' <summary>
        ''' ExportToXls writes the XLSX format here, the same as ExportToXlsx, unlike DevExpress,
        ''' which writes the older binary XLS format for this method.
        ''' </summary>
        Public Sub ExportToXls(ByVal path As String)
            GridControl?.ExportToXlsx(path)
        End Sub

        Public Sub ExportToXlsx(ByVal path As String)
            GridControl?.ExportToXlsx(path)
        End Sub

        ''' <summary>
        ''' Both group methods do nothing in this stub, unlike DevExpress, where they expand or
        ''' collapse every group row of a grouped view.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub

        Public Sub CollapseAllGroups()
        End Sub

        Public Sub BestFitColumns()
            GridControl?.AutoResizeColumns()
        End Sub
    End Class
End Namespace
