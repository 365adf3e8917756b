' Stand-in for DevExpress.XtraGrid.GridControl: a Windows Forms DataGridView that shows its DataSource through its
' MainView: one grid column per visible view column (a card view's: those its cards show; all of the source's fields
' when the view has none), and answers the view's questions about the focused row and cell values. The row handle of a
' row is its index in the grid; a new data source focuses its first row.
' Rows are added through the new-item row (a band under the column headers) or the embedded navigator; a row the
' user changed is validated (ValidateRow) before the focus leaves it or the grid, and then posted (RowUpdated).
' Cells show their editor: a lookup's display text, a hyperlink's caption, a button editor's buttons, a check box.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Sheet = DocumentFormat.OpenXml.Spreadsheet

Namespace DevExpress.XtraGrid
    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Public Class GridLevelNodeCollection
        Inherits List(Of GridLevelNode)

        Public Overloads Function Add(ByVal relationName As String, ByVal template As BaseView) As GridLevelNode
            Dim node As New GridLevelNode() With {.RelationName = relationName, .LevelTemplate = template}
            Add(node)
            Return node
        End Function
    End Class

    Public Class GridControl
        Inherits DataGridView

        Public Const InvalidRowHandle As Integer = Integer.MinValue + 1
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 2
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 3

        Private _mainView As BaseView
        Private _lastRow As Integer = InvalidRowHandle

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MyBase.ReadOnly = False
            RowHeadersWidth = 24
            BackgroundColor = System.Drawing.SystemColors.Window
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property Views As List(Of BaseView)
            Get
                Return ViewCollection
            End Get
        End Property
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property LevelTree As New GridLevelNode()
        Private _useEmbeddedNavigator As Boolean

        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return _useEmbeddedNavigator
            End Get
            Set(ByVal value As Boolean)
                _useEmbeddedNavigator = value
                PlaceNavigator()
            End Set
        End Property
        Public Property MenuManager As Object
        Public Property ExternalRepository As Object
        Friend Property FindText As String
        Public Event Load As EventHandler

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        ' Hides the rows that fail the view's column filters or the find text.
        Friend Sub ApplyFilter()
            Dim v = TryCast(_mainView, ColumnView)
            If v Is Nothing Then Return
            Dim filters = v.Columns.Where(Function(c) c.FilterInfo IsNot Nothing AndAlso c.FilterInfo.Type <> ColumnFilterType.None).ToList()
            Dim cm = TryCast(If(MyBase.DataSource Is Nothing, Nothing, BindingContext?(MyBase.DataSource, MyBase.DataMember)), CurrencyManager)
            cm?.SuspendBinding()
            Try
                For i = 0 To BoundRowCount - 1
                    Dim shown = filters.All(Function(f) Object.Equals(CStr(If(CellValue(i, f.FieldName), "")), CStr(If(f.FilterInfo.Value, ""))))
                    If shown AndAlso Not String.IsNullOrEmpty(FindText) Then
                        shown = Rows(i).Cells.Cast(Of DataGridViewCell)().Any(Function(c) CStr(If(c.FormattedValue, "")).IndexOf(FindText, StringComparison.OrdinalIgnoreCase) >= 0)
                    End If
                    Rows(i).Visible = shown
                Next
            Finally
                cm?.ResumeBinding()
            End Try
        End Sub

        Friend Function VisibleRowHandle(ByVal visibleIndex As Integer) As Integer
            Dim k = 0
            For i = 0 To BoundRowCount - 1
                If Not Rows(i).Visible Then Continue For
                If k = visibleIndex Then Return i
                k += 1
            Next
            Return InvalidRowHandle
        End Function

        Private Function SourceList() As System.Collections.IList
            Return TryCast(ListBindingHelper.GetList(MyBase.DataSource, MyBase.DataMember), System.Collections.IList)
        End Function

        Friend Function RowHandleOfListIndex(ByVal index As Integer) As Integer
            Dim list = SourceList()
            If list Is Nothing OrElse index < 0 OrElse index >= list.Count Then Return InvalidRowHandle
            For i = 0 To BoundRowCount - 1
                If Object.Equals(Rows(i).DataBoundItem, list(index)) Then Return i
            Next
            Return InvalidRowHandle
        End Function

        Friend Function ListIndexOfRow(ByVal rowHandle As Integer) As Integer
            Dim list = SourceList()
            Dim item = RowItem(rowHandle)
            Return If(list Is Nothing OrElse item Is Nothing, -1, list.IndexOf(item))
        End Function

        Friend Sub SetCellError(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal text As String)
            If rowHandle < 0 OrElse rowHandle >= Rows.Count Then Return
            For Each c As DataGridViewColumn In Columns
                If c.Tag Is column Then Rows(rowHandle).Cells(c.Index).ErrorText = If(text, "")
            Next
        End Sub
        Public Property ToolTipController As Utils.ToolTipController
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property EmbeddedNavigator As GridControlNavigator
            Get
                If _navigator Is Nothing Then _navigator = New GridControlNavigator(Me)
                Return _navigator
            End Get
        End Property

        Private _navigator As GridControlNavigator

        Public ReadOnly Property IsPrintingAvailable As Boolean
            Get
                Return True
            End Get
        End Property

        ' The grid printed through the printing stand-in, as a picture of what it shows.
        Public Sub ShowPrintPreview()
            Dim link As New XtraPrinting.PrintableComponentLink(New XtraPrinting.PrintingSystem()) With {.Component = Me}
            link.ShowPreviewDialog()
        End Sub

        Public Sub Print()
            Dim link As New XtraPrinting.PrintableComponentLink(New XtraPrinting.PrintingSystem()) With {.Component = Me}
            link.Print()
        End Sub

        ' The shown columns and rows written as an Excel workbook (Open XML, through DocumentFormat.OpenXml): a row of
        ' column captions, then one text cell for each value the grid shows.
        Public Sub ExportToXlsx(ByVal path As String)
            Dim shown = Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim data As New Sheet.SheetData(SheetRow(shown.Select(Function(c) c.HeaderText)))
            For i = 0 To BoundRowCount - 1
                Dim row = Rows(i)
                If row.Visible Then data.Append(SheetRow(shown.Select(Function(c) Convert.ToString(row.Cells(c.Index).FormattedValue))))
            Next
            Using book = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Create(path, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
                Dim workbook = book.AddWorkbookPart()
                Dim worksheet = workbook.AddNewPart(Of DocumentFormat.OpenXml.Packaging.WorksheetPart)()
                worksheet.Worksheet = New Sheet.Worksheet(data)
                workbook.Workbook = New Sheet.Workbook(New Sheet.Sheets(New Sheet.Sheet() With {.Id = workbook.GetIdOfPart(worksheet), .SheetId = 1UI, .Name = "Sheet1"}))
            End Using
        End Sub

        Private Shared Function SheetRow(ByVal texts As IEnumerable(Of String)) As Sheet.Row
            Return New Sheet.Row(texts.Select(Function(t) New Sheet.Cell(New Sheet.InlineString(New Sheet.Text(t))) With {.DataType = Sheet.CellValues.InlineString}))
        End Function

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
            ApplyColumns()
        End Sub
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public Property LookAndFeel As New LookAndFeel.UserLookAndFeel()

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(ByVal value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                End If
                ApplyColumns()
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return MainView
            End Get
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                Return MainView
            End Get
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                Dim previous As BindingSource = TryCast(MyBase.DataSource, BindingSource)
                If previous IsNot Nothing Then
                    RemoveHandler previous.DataSourceChanged, AddressOf BoundListChanged
                    RemoveHandler previous.DataMemberChanged, AddressOf BoundListChanged
                End If
                ' The focus passes rows of the old list on its way: the view's focused row is where it ends, in the new list.
                _rebinding = True
                MyBase.DataSource = value
                Dim source As BindingSource = TryCast(value, BindingSource)
                If source IsNot Nothing Then
                    AddHandler source.DataSourceChanged, AddressOf BoundListChanged
                    AddHandler source.DataMemberChanged, AddressOf BoundListChanged
                End If
                ApplyColumns()
                _rebinding = False
                _lastRow = InvalidRowHandle
                ReportFocusedRow()
            End Set
        End Property

        ' Mono's grid keeps reading the fields of the list it was first bound to: a binding source given another
        ' list is bound again.
        Private Sub BoundListChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' A data set given before its table's name (DataMember, which Mono dropped) is bound once the name follows.
            Dim bound As BindingSource = DirectCast(sender, BindingSource)
            If TypeOf bound.DataSource Is System.Data.DataSet AndAlso String.IsNullOrEmpty(bound.DataMember) Then Return
            Dim source As Object = MyBase.DataSource
            MyBase.DataSource = Nothing
            MyBase.DataSource = source
            ApplyColumns()
        End Sub

        Public Shadows Property DataMember As String
            Get
                Return MyBase.DataMember
            End Get
            Set(ByVal value As String)
                MyBase.DataMember = value
                ApplyColumns()
            End Set
        End Property

        ' The view's visible columns become the grid's columns; a view without columns is given one per field.
        Friend Sub ApplyColumns()
            Dim v = TryCast(_mainView, ColumnView)
            If v Is Nothing Then Return
            ' A view without columns shows every field of the source, as the grid's own columns.
            AutoGenerateColumns = v.Columns.Count = 0
            If AutoGenerateColumns Then Return
            ' While the columns are made again the grid's focus passes rows that are not the view's focused row.
            Dim outer = _rebinding
            _rebinding = True
            Columns.Clear()
            ' A card view shows the columns whose fields its cards hold (not among its hidden items); a picture column its
            ' pictures, a check edit's column and a Boolean field's column that names no editor check boxes, the others text.
            Dim cards = TryCast(v, Views.Layout.LayoutView)
            Dim fields = ListBindingHelper.GetListItemProperties(ListBindingHelper.GetList(MyBase.DataSource, MyBase.DataMember))
            For Each c In If(cards Is Nothing, v.VisibleColumns, v.Columns.OfType(Of LayoutViewColumn)().Where(Function(l) Not cards.HiddenItems.Contains(l.LayoutViewField)).Cast(Of GridColumn)().ToList())
                Dim yesNo = c.ColumnEdit Is Nothing AndAlso fields.Find(c.FieldName, False)?.PropertyType Is GetType(Boolean)
                Dim gc As DataGridViewColumn = If(TypeOf c.ColumnEdit Is XtraEditors.Repository.RepositoryItemPictureEdit, New DataGridViewImageColumn() With {.ImageLayout = DataGridViewImageCellLayout.Zoom},
                    If(yesNo OrElse TypeOf c.ColumnEdit Is XtraEditors.Repository.RepositoryItemCheckEdit, New DataGridViewCheckBoxColumn(), CType(New DataGridViewTextBoxColumn(), DataGridViewColumn)))
                gc.DataPropertyName = c.FieldName : gc.HeaderText = c.GetCaption() : gc.Name = If(c.Name, c.FieldName) : gc.Width = c.Width : gc.Tag = c
                gc.ReadOnly = Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly
                If c.DisplayFormat.FormatString <> "" Then gc.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                Columns.Add(gc)
            Next
            _rebinding = outer
            If Not outer Then ReportFocusedRow()
            If TypeOf v Is GridView Then
                Dim g = CType(v, GridView)
                RowHeadersVisible = g.OptionsView.ShowIndicator
                ColumnHeadersVisible = g.OptionsView.ShowColumnHeaders
                MultiSelect = g.OptionsSelection.MultiSelect
                MyBase.ReadOnly = Not g.OptionsBehavior.Editable OrElse g.OptionsBehavior.ReadOnly
            End If
            FitColumns()
            UpdateNewItemRow()
        End Sub

        ' With ColumnAutoWidth the columns share the grid's width in the proportions of their widths; without it each
        ' keeps its own.
        Friend Sub FitColumns()
            Dim g = TryCast(_mainView, GridView)
            If g Is Nothing Then Return
            For Each gc As DataGridViewColumn In Columns
                Dim c = TryCast(gc.Tag, GridColumn)
                If c Is Nothing Then Continue For
                gc.FillWeight = Math.Max(1, c.Width)
                gc.AutoSizeMode = If(g.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
                If Not g.OptionsView.ColumnAutoWidth Then gc.Width = c.Width
            Next
        End Sub

        Friend Sub PopulateViewColumns(ByVal v As ColumnView)
            v.Columns.Clear()
            Dim props = ListBindingHelper.GetListItemProperties(ListBindingHelper.GetList(MyBase.DataSource, MyBase.DataMember))
            Dim i = 0
            For Each p As PropertyDescriptor In props
                If GetType(System.Collections.IList).IsAssignableFrom(p.PropertyType) Then Continue For
                Dim c As New GridColumn() With {.FieldName = p.Name, .Name = "col" & p.Name, .Caption = p.DisplayName}
                c.VisibleIndex = i
                i += 1
                v.Columns.Add(c)
            Next
        End Sub

        Public Sub RefreshDataSource()
            Dim cm = TryCast(BindingContext?(MyBase.DataSource, MyBase.DataMember), CurrencyManager)
            cm?.Refresh()
            Refresh()
        End Sub

        Public Sub ForceInitialize()
            ApplyColumns()
        End Sub

        Friend ReadOnly Property BoundRowCount As Integer
            Get
                Return Rows.Count - If(AllowUserToAddRows, 1, 0)
            End Get
        End Property

        Friend ReadOnly Property FocusedRowIndex As Integer
            Get
                If CurrentCell IsNot Nothing Then Return CurrentCell.RowIndex
                Return If(BoundRowCount > 0 AndAlso CurrentRow IsNot Nothing, CurrentRow.Index, InvalidRowHandle)
            End Get
        End Property

        Friend Sub FocusRow(ByVal rowHandle As Integer)
            If rowHandle = NewItemRowHandle Then rowHandle = NewItemRowIndex
            If rowHandle < 0 OrElse rowHandle >= BoundRowCount Then Return
            Dim col = If(CurrentCell IsNot Nothing, CurrentCell.ColumnIndex, FirstDisplayedColumn())
            If col < 0 Then Return
            CurrentCell = Rows(rowHandle).Cells(col)
        End Sub

        Private Function FirstDisplayedColumn() As Integer
            For Each c As DataGridViewColumn In Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        Friend ReadOnly Property FocusedGridColumn As GridColumn
            Get
                If CurrentCell Is Nothing Then Return Nothing
                Return TryCast(Columns(CurrentCell.ColumnIndex).Tag, GridColumn)
            End Get
        End Property

        Friend Sub FocusColumn(ByVal column As GridColumn)
            For Each c As DataGridViewColumn In Columns
                If c.Tag Is column AndAlso CurrentCell IsNot Nothing Then CurrentCell = Rows(CurrentCell.RowIndex).Cells(c.Index)
            Next
        End Sub

        Friend Function RowItem(ByVal rowHandle As Integer) As Object
            If rowHandle = NewItemRowHandle Then rowHandle = NewItemRowIndex
            If rowHandle < 0 OrElse rowHandle >= BoundRowCount Then Return Nothing
            Return Rows(rowHandle).DataBoundItem
        End Function

        Private Function FieldProperty(ByVal item As Object, ByVal field As String) As PropertyDescriptor
            If item Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            ' A typed list's own columns first (an XPO reference's "Name!Key"), then the item's properties.
            Dim typed = TryCast(MyBase.DataSource, ITypedList)
            Dim listProp = If(typed Is Nothing, Nothing, typed.GetItemProperties(Nothing).Find(field, True))
            Return If(listProp, TypeDescriptor.GetProperties(item).Find(field, True))
        End Function

        ' A cell value comes from the bound row; without a data source, from the grid's own cell.
        Friend Function CellValue(ByVal rowHandle As Integer, ByVal field As String) As Object
            Dim item = RowItem(rowHandle)
            Dim prop = FieldProperty(item, field)
            If prop IsNot Nothing Then Return prop.GetValue(item)
            ' A field such as "Client.ClientGUID" is read through the row's related object.
            If item IsNot Nothing AndAlso field IsNot Nothing AndAlso field.Contains(".") Then
                For Each part In field.Split("."c)
                    prop = FieldProperty(item, part)
                    item = If(prop Is Nothing, Nothing, prop.GetValue(item))
                Next
                Return item
            End If
            If rowHandle < 0 OrElse rowHandle >= Rows.Count Then Return Nothing
            For Each c As DataGridViewColumn In Columns
                If c.DataPropertyName = field OrElse c.Name = field Then Return Rows(rowHandle).Cells(c.Index).Value
            Next
            Return Nothing
        End Function

        Friend Sub SetCellValue(ByVal rowHandle As Integer, ByVal field As String, ByVal value As Object)
            Dim item = RowItem(rowHandle)
            Dim prop = FieldProperty(item, field)
            If prop IsNot Nothing Then
                ' A value of another type is converted to the field's type (0 for a Boolean field).
                Dim fieldType = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
                If TypeOf value Is IConvertible AndAlso Not IsDBNull(value) AndAlso Not fieldType.IsInstanceOfType(value) AndAlso Not fieldType.IsEnum AndAlso GetType(IConvertible).IsAssignableFrom(fieldType) Then value = Convert.ChangeType(value, fieldType)
                ' No value is DBNull in a data row, Nothing in an object's property.
                prop.SetValue(item, If(value Is Nothing AndAlso TypeOf item Is DataRowView, DBNull.Value, value))
                InvalidateRow(rowHandle)
            End If
        End Sub

        Friend Function SelectedRowIndexes() As Integer()
            Dim result = SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).ToList()
            ' Without multi-select the focused row is the selection; with it, only the rows selected.
            Dim multiSelectView = TryCast(_mainView, GridView)?.OptionsSelection.MultiSelect
            If result.Count = 0 AndAlso Not multiSelectView.GetValueOrDefault() AndAlso FocusedRowIndex >= 0 Then result.Add(FocusedRowIndex)
            result.Sort()
            Return result.ToArray()
        End Function

        Friend Sub DeleteRow(ByVal rowHandle As Integer)
            Dim item = RowItem(rowHandle)
            If TypeOf item Is DataRowView Then
                CType(item, DataRowView).Delete()
            ElseIf TypeOf MyBase.DataSource Is System.Collections.IList AndAlso item IsNot Nothing Then
                CType(MyBase.DataSource, System.Collections.IList).Remove(item)
                ' A plain list tells the grid nothing of it.
                If Not TypeOf MyBase.DataSource Is IBindingList Then RefreshDataSource()
            ElseIf rowHandle >= 0 AndAlso rowHandle < Rows.Count AndAlso MyBase.DataSource Is Nothing Then
                Rows.RemoveAt(rowHandle)
            End If
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If Not _rebinding Then ReportFocusedRow()
        End Sub

        Private _rebinding As Boolean

        Private Sub ReportFocusedRow()
            Dim current = FocusedRowIndex
            WatchRowItem(RowItem(current))
            If current <> _lastRow Then
                Dim previous = _lastRow
                _lastRow = current
                TryCast(_mainView, ColumnView)?.OnFocusedRowChanged(previous, current)
            End If
        End Sub

        ' The focused row's object, changed outside the grid (by editors bound to the same list), is drawn again, as
        ' Windows' binding source reports a change of its current object to the grid (Mono's does not).
        Private _watchedItem As INotifyPropertyChanged

        Private Sub WatchRowItem(ByVal item As Object)
            If item Is _watchedItem Then Return
            If _watchedItem IsNot Nothing Then RemoveHandler _watchedItem.PropertyChanged, AddressOf WatchedItemChanged
            _watchedItem = TryCast(item, INotifyPropertyChanged)
            If _watchedItem IsNot Nothing Then AddHandler _watchedItem.PropertyChanged, AddressOf WatchedItemChanged
        End Sub

        Private Sub WatchedItemChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
            For i = 0 To BoundRowCount - 1
                If Rows(i).DataBoundItem Is sender Then InvalidateRow(i)
            Next
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            _editedItem = RowItem(e.RowIndex)
            TryCast(_mainView, ColumnView)?.OnCellValueChanged(e.RowIndex, TryCast(Columns(e.ColumnIndex).Tag, GridColumn), Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        End Sub

        ' A check box clicked in a cell raises its editor's CheckedChanged (an in-place check edit holding the new state
        ' is the sender) before the state is posted to the row.
        Protected Overrides Sub OnCellContentClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            Dim cell = TryCast(CurrentCell, DataGridViewCheckBoxCell)
            Dim check = TryCast(CellEditor(e.RowIndex, e.ColumnIndex), XtraEditors.Repository.RepositoryItemCheckEdit)
            If cell Is Nothing OrElse check Is Nothing OrElse Not cell.EditingCellValueChanged Then Return
            check.RaiseCheckedChanged(InplaceEditor(New XtraEditors.CheckEdit(), cell.EditingCellFormattedValue), EventArgs.Empty)
            EndEdit()
        End Sub

        Private _editingItem As Object

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            _editingItem = RowItem(e.RowIndex)
            Dim v = TryCast(_mainView, ColumnView)
            If v IsNot Nothing AndAlso Not v.OnShowingEditor() Then e.Cancel = True
            ' Links and buttons are clicked, not typed into; a lookup's value is picked from its list.
            Dim editor = CellEditor(e.RowIndex, e.ColumnIndex)
            If IsClickedEditor(editor) Then e.Cancel = True
            If Not e.Cancel AndAlso TypeOf editor Is XtraEditors.Repository.RepositoryItemLookUpEditBase Then
                e.Cancel = True
                ShowLookup(e.RowIndex, e.ColumnIndex, CType(editor, XtraEditors.Repository.RepositoryItemLookUpEditBase))
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        ' A lookup's list over the cell: the row picked is its editor's new value (the repository item's EditValueChanged),
        ' and gives the cell its value.
        Private Sub ShowLookup(ByVal rowIndex As Integer, ByVal columnIndex As Integer, ByVal lookup As XtraEditors.Repository.RepositoryItemLookUpEditBase)
            Dim column = TryCast(Columns(columnIndex).Tag, GridColumn)
            Dim list As New XtraEditors.LookUpEdit With {.Bounds = GetCellDisplayRectangle(columnIndex, rowIndex, False)}
            list.Properties.DataSource = lookup.DataSource
            list.Properties.DisplayMember = lookup.DisplayMember
            list.Properties.ValueMember = lookup.ValueMember
            Controls.Add(list)
            list.EditValue = CellValue(rowIndex, column.FieldName)
            AddHandler list.EditValueChanged, Sub()
                                                  lookup.RaiseEditValueChanged(list, EventArgs.Empty)
                                                  TryCast(_mainView, ColumnView)?.SetRowCellValue(rowIndex, column, list.EditValue)
                                                  _editedItem = RowItem(rowIndex)
                                              End Sub
            AddHandler list.DropDownClosed, Sub() BeginInvoke(New MethodInvoker(Sub()
                                                                                    Controls.Remove(list)
                                                                                    list.Dispose()
                                                                                    Focus()
                                                                                End Sub))
            list.Focus()
            list.DroppedDown = True
        End Sub

        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            TryCast(_mainView, ColumnView)?.OnSelectionChanged()
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            _newItem = Nothing
            _editedItem = Nothing
            UpdateNewItemRow()
            TryCast(_mainView, ColumnView)?.OnDataSourceChanged()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            TryCast(_mainView, ColumnView)?.OnMouseMove(e)
        End Sub

        ' Rows take the colours their view's RowStyle handlers give them.
        Protected Overrides Sub OnRowPrePaint(ByVal e As DataGridViewRowPrePaintEventArgs)
            Dim g = TryCast(_mainView, GridView)
            If g IsNot Nothing AndAlso e.RowIndex >= 0 Then
                Dim appearance = g.GetRowAppearance(e.RowIndex)
                ' A transparent colour (a task template's colour 0) leaves the row's own, as a cell editor can't take it.
                If appearance.BackColor.A > 0 Then Rows(e.RowIndex).DefaultCellStyle.BackColor = appearance.BackColor
                If appearance.ForeColor <> System.Drawing.Color.Empty Then Rows(e.RowIndex).DefaultCellStyle.ForeColor = appearance.ForeColor
            End If
            MyBase.OnRowPrePaint(e)
        End Sub

        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            Dim g = TryCast(_mainView, GridView)
            If g IsNot Nothing AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim args As New RowCellCustomDrawEventArgs(e.Graphics, e.CellBounds, New Utils.AppearanceObject(), e.RowIndex,
                                                           TryCast(Columns(e.ColumnIndex).Tag, GridColumn), e.Value, Convert.ToString(e.FormattedValue))
                If g.OnCustomDrawCell(args) Then e.Handled = True : Return
                Dim editor = CellEditor(e.RowIndex, e.ColumnIndex)
                If IsClickedEditor(editor) OrElse IsButtonEditor(editor) Then
                    e.PaintBackground(e.ClipBounds, False)
                    PaintEditor(e.Graphics, e.CellBounds, editor, CStr(If(e.FormattedValue, "")))
                    e.Handled = True
                    Return
                End If
            ElseIf e.RowIndex = -1 AndAlso _newRowBand > 0 Then
                ' The column header keeps its caption above the new-item row's band.
                e.PaintBackground(e.ClipBounds, False)
                Dim caption As New System.Drawing.Rectangle(e.CellBounds.X + 4, e.CellBounds.Y, e.CellBounds.Width - 6, e.CellBounds.Height - _newRowBand)
                TextRenderer.DrawText(e.Graphics, CStr(If(e.FormattedValue, "")), ColumnHeadersDefaultCellStyle.Font, caption, ColumnHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                e.Handled = True
                Return
            End If
            MyBase.OnCellPainting(e)
        End Sub

        ' A column whose editor is a lookup shows the lookup's display text for its value, and an
        ' edited text goes back as the matching value.
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            Dim editor = CellEditor(e.RowIndex, e.ColumnIndex)
            Dim lookup = TryCast(editor, XtraEditors.Repository.RepositoryItemLookUpEditBase)
            Dim link = TryCast(editor, XtraEditors.Repository.RepositoryItemHyperLinkEdit)
            If lookup IsNot Nothing AndAlso e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                e.Value = lookup.GetDisplayText(e.Value)
                e.FormattingApplied = True
            ElseIf link IsNot Nothing Then
                e.Value = If(link.Caption <> "", link.Caption, If(XtraEditors.IsEmpty(e.Value), link.NullText, e.Value.ToString()))
                e.FormattingApplied = True
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        Protected Overrides Sub OnCellParsing(ByVal e As DataGridViewCellParsingEventArgs)
            Dim lookup = LookupOf(e.ColumnIndex)
            If lookup IsNot Nothing Then
                e.Value = If(lookup.GetKeyValueByDisplayText(CStr(e.Value)), DBNull.Value)
                e.ParsingApplied = True
            End If
            MyBase.OnCellParsing(e)
        End Sub

        Private Function LookupOf(ByVal columnIndex As Integer) As XtraEditors.Repository.RepositoryItemLookUpEditBase
            If columnIndex < 0 Then Return Nothing
            Return TryCast(TryCast(Columns(columnIndex).Tag, GridColumn)?.ColumnEdit, XtraEditors.Repository.RepositoryItemLookUpEditBase)
        End Function

        ' The editor of a cell, as its view gives it (CustomRowCellEdit included).
        Private Function CellEditor(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As XtraEditors.Repository.RepositoryItem
            Dim column = If(columnIndex < 0, Nothing, TryCast(Columns(columnIndex).Tag, GridColumn))
            Dim g = TryCast(_mainView, GridView)
            If column Is Nothing OrElse rowIndex < 0 OrElse rowIndex >= BoundRowCount Then Return column?.ColumnEdit
            If g Is Nothing Then Return column.ColumnEdit
            Return g.GetCellEditor(rowIndex, column, CellValue(rowIndex, column.FieldName))
        End Function

        Private Shared Function IsButtonEditor(ByVal editor As XtraEditors.Repository.RepositoryItem) As Boolean
            Return editor IsNot Nothing AndAlso editor.GetType() Is GetType(XtraEditors.Repository.RepositoryItemButtonEdit)
        End Function

        ' A hyperlink, or buttons without a text box to type in: the cell is clicked rather than edited.
        Private Shared Function IsClickedEditor(ByVal editor As XtraEditors.Repository.RepositoryItem) As Boolean
            Return TypeOf editor Is XtraEditors.Repository.RepositoryItemHyperLinkEdit OrElse (IsButtonEditor(editor) AndAlso editor.TextEditStyle <> XtraEditors.Controls.TextEditStyles.Standard)
        End Function

        ' The places of a button editor's shown buttons in a cell: they share the cell when it has no text box,
        ' else they stand at its right, each as wide as it is given or as its image or caption, and the text has the rest.
        Private Function ButtonPlaces(ByVal bounds As System.Drawing.Rectangle, ByVal editor As XtraEditors.Repository.RepositoryItem) As List(Of KeyValuePair(Of XtraEditors.Controls.EditorButton, System.Drawing.Rectangle))
            Dim shown = editor.Buttons.Where(Function(b) b.Visible).ToList()
            Dim places As New List(Of KeyValuePair(Of XtraEditors.Controls.EditorButton, System.Drawing.Rectangle))
            Dim right = bounds.Right
            For i = shown.Count - 1 To 0 Step -1
                Dim width = If(editor.TextEditStyle = XtraEditors.Controls.TextEditStyles.HideTextEditor, bounds.Width \ shown.Count,
                               If(shown(i).Width > 0, shown(i).Width, If(ButtonImage(shown(i)) IsNot Nothing, ButtonImage(shown(i)).Width, TextRenderer.MeasureText(ButtonText(shown(i)), Font).Width) + 6))
                right -= width
                places.Insert(0, New KeyValuePair(Of XtraEditors.Controls.EditorButton, System.Drawing.Rectangle)(shown(i), New System.Drawing.Rectangle(right + 1, bounds.Y + 1, width - 2, bounds.Height - 3)))
            Next
            Return places
        End Function

        ' A glyph button shows its image.
        Private Shared Function ButtonImage(ByVal button As XtraEditors.Controls.EditorButton) As System.Drawing.Image
            Return If(button.Kind = XtraEditors.Controls.ButtonPredefines.Glyph, button.Image, Nothing)
        End Function

        Private Shared Function ButtonText(ByVal button As XtraEditors.Controls.EditorButton) As String
            Return If(button.DisplayText <> "", button.DisplayText, If(button.ToolTip <> "", button.ToolTip, "..."))
        End Function

        Private Sub PaintEditor(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal editor As XtraEditors.Repository.RepositoryItem, ByVal text As String)
            If TypeOf editor Is XtraEditors.Repository.RepositoryItemHyperLinkEdit Then
                Using linkFont As New System.Drawing.Font(Font, System.Drawing.FontStyle.Underline)
                    TextRenderer.DrawText(g, text, linkFont, bounds, System.Drawing.Color.Blue, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
                End Using
                Return
            End If
            Dim places = ButtonPlaces(bounds, editor)
            If editor.TextEditStyle <> XtraEditors.Controls.TextEditStyles.HideTextEditor Then
                Dim textArea = System.Drawing.Rectangle.FromLTRB(bounds.X + 2, bounds.Y, If(places.Count = 0, bounds.Right, places(0).Value.Left), bounds.Bottom)
                TextRenderer.DrawText(g, text, Font, textArea, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            For Each place In places
                Dim state = If(place.Key.Enabled, VisualStyles.PushButtonState.Normal, VisualStyles.PushButtonState.Disabled)
                Dim image = ButtonImage(place.Key)
                If image Is Nothing Then
                    ButtonRenderer.DrawButton(g, place.Value, ButtonText(place.Key), Font, False, state)
                Else
                    ButtonRenderer.DrawButton(g, place.Value, False, state)
                    g.DrawImage(image, place.Value.X + (place.Value.Width - image.Width) \ 2, place.Value.Y + (place.Value.Height - image.Height) \ 2, image.Width, image.Height)
                End If
            Next
        End Sub

        ' A click on a link raises its editor's Click and OpenLink, on a button its ButtonClick, with an in-place
        ' editor of the grid holding the cell's value as the sender; from the mouse, once the grid has handled the
        ' click (a handler may remove the clicked row, which the grid still reads).
        Private _clicking As Boolean
        Private _clicked As DataGridViewCellMouseEventArgs

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            ' A click on the new-item row's band is not one on the column header under it (which Mono's grid sorts by).
            If _newRowBand > 0 AndAlso NewItemBand().Contains(e.Location) Then Return
            _clicking = True
            Try
                MyBase.OnMouseClick(e)
            Finally
                _clicking = False
            End Try
            Dim clicked = _clicked
            _clicked = Nothing
            If clicked IsNot Nothing Then CellEditorClick(clicked)
        End Sub

        Protected Overrides Sub OnCellMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If _clicking Then _clicked = e Else CellEditorClick(e)
        End Sub

        Private Sub CellEditorClick(ByVal e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim editor = CellEditor(e.RowIndex, e.ColumnIndex)
            If Not IsClickedEditor(editor) AndAlso Not IsButtonEditor(editor) Then Return
            Dim column = TryCast(Columns(e.ColumnIndex).Tag, GridColumn)
            Dim value = CellValue(e.RowIndex, column.FieldName)
            Dim link = TryCast(editor, XtraEditors.Repository.RepositoryItemHyperLinkEdit)
            If link IsNot Nothing Then
                Dim sender = InplaceEditor(New XtraEditors.HyperLinkEdit(), value)
                link.RaiseClick(sender, EventArgs.Empty)
                link.RaiseOpenLink(sender, New XtraEditors.Controls.OpenLinkEventArgs(value))
                Return
            End If
            Dim bounds = GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            For Each place In ButtonPlaces(New System.Drawing.Rectangle(0, 0, bounds.Width, bounds.Height), editor)
                If place.Key.Enabled AndAlso place.Value.Contains(e.Location) Then editor.RaiseButtonClick(InplaceEditor(New XtraEditors.ButtonEdit(), value), New XtraEditors.Controls.ButtonPressedEventArgs(place.Key))
            Next
        End Sub

        Private _inplace As Control

        ' The hidden editor a cell's events come from: a child of the grid that holds the cell's value.
        Private Function InplaceEditor(ByVal editor As Control, ByVal value As Object) As Control
            If _inplace IsNot Nothing Then Controls.Remove(_inplace) : _inplace.Dispose()
            _inplace = editor
            editor.Visible = False
            Controls.Add(editor)
            CType(editor, XtraEditors.BaseEdit).EditValue = value
            Return editor
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If BoundRowCount = 0 Then TryCast(_mainView, ColumnView)?.OnCustomDrawEmptyForeground(e.Graphics, ClientRectangle)
            If _newRowBand > 0 Then
                Dim band = NewItemBand()
                e.Graphics.FillRectangle(System.Drawing.SystemBrushes.Window, band)
                e.Graphics.DrawRectangle(System.Drawing.SystemPens.ControlDark, band.X, band.Y, band.Width - 1, band.Height - 1)
                Dim text = TryCast(_mainView, GridView)?.NewItemRowText
                TextRenderer.DrawText(e.Graphics, If(String.IsNullOrEmpty(text), "Click here to add a new row", text), Font, band, System.Drawing.SystemColors.GrayText, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
            End If
        End Sub

        Private _newRowBand As Integer
        Private _bandPressed As Boolean
        Private _newItem As Object
        Private _newItemValues As Object()
        Private _editedItem As Object
        Private _leavingRow As Boolean

        Private ReadOnly Property Manager As CurrencyManager
            Get
                If MyBase.DataSource Is Nothing OrElse BindingContext Is Nothing Then Return Nothing
                Return TryCast(BindingContext(MyBase.DataSource, MyBase.DataMember), CurrencyManager)
            End Get
        End Property

        ' The new-item row: a band under the column headers, shown when the view asks for it and the data
        ' source takes new rows.
        Friend Sub UpdateNewItemRow()
            Dim g = TryCast(_mainView, GridView)
            Dim list = TryCast(Manager?.List, System.ComponentModel.IBindingList)
            Dim shown = g IsNot Nothing AndAlso g.OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso g.OptionsBehavior.Editable AndAlso
                Not g.OptionsBehavior.ReadOnly AndAlso list IsNot Nothing AndAlso list.AllowNew AndAlso ColumnHeadersVisible
            Dim band = If(shown, RowTemplate.Height, 0)
            If band = _newRowBand Then Return
            ColumnHeadersHeight = ColumnHeadersHeight - _newRowBand + band
            _newRowBand = band
            Invalidate()
        End Sub

        Private Function NewItemBand() As System.Drawing.Rectangle
            Return New System.Drawing.Rectangle(0, ColumnHeadersHeight - _newRowBand, ClientSize.Width, _newRowBand)
        End Function

        ' Mono's grid adds a row for each ItemAdded of its list, and a data view raises it again as its new row is
        ' committed: the rows past the end of the list are dropped (after the grid's own handler, bound before it).
        Private _watched As CurrencyManager

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If _watched IsNot Nothing Then RemoveHandler _watched.ListChanged, AddressOf DropRowsPastList
            _watched = Manager
            If _watched IsNot Nothing Then AddHandler _watched.ListChanged, AddressOf DropRowsPastList
        End Sub

        Private Sub DropRowsPastList(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType <> ListChangedType.ItemAdded Then Return
            For i = BoundRowCount - 1 To _watched.Count Step -1
                Rows.RemoveAt(i)
            Next
        End Sub

        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            UpdateNewItemRow()
        End Sub

        ' The row being added through the new-item row or the navigator, until it is posted (-1 for none).
        Friend ReadOnly Property NewItemRowIndex As Integer
            Get
                If _newItem Is Nothing Then Return InvalidRowHandle
                For i = 0 To BoundRowCount - 1
                    If Rows(i).DataBoundItem Is _newItem Then Return i
                Next
                Return InvalidRowHandle
            End Get
        End Property

        ' A new row from the data source, focused, set up by InitNewRow and opened for typing. One from the new-item
        ' row keeps its values as InitNewRow left them, to be dropped if nothing is entered in it.
        Friend Sub AddNewItemRow(Optional ByVal fromNewItemRow As Boolean = False)
            Dim cm = Manager
            If cm Is Nothing OrElse Not PostRow() Then Return
            cm.AddNew()
            _newItem = cm.Current
            _newItemValues = Nothing
            Dim row = NewItemRowIndex
            If row < 0 Then Return
            FocusRow(row)
            TryCast(_mainView, GridView)?.OnInitNewRow(row)
            If fromNewItemRow Then _newItemValues = ItemValues(_newItem)
            Dim first = Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Visible AndAlso Not c.ReadOnly)
            If first IsNot Nothing Then
                CurrentCell = Rows(row).Cells(first.Index)
                BeginEdit(True)
            End If
        End Sub

        ' The focused row, if it is new or the user changed it, validated by the view and posted to the data
        ' source (RowUpdated); False while it is invalid.
        Friend Function PostRow() As Boolean
            If _leavingRow Then Return True
            _leavingRow = True
            Try
                If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return False
                Dim v = TryCast(_mainView, ColumnView)
                Dim row = CurrentCellAddress.Y
                Dim item = RowItem(row)
                If v Is Nothing OrElse item Is Nothing OrElse (item IsNot _newItem AndAlso item IsNot _editedItem) Then Return True
                ' A row from the new-item row that nothing was entered in is dropped, as the grid's own new row is.
                If IsUntouchedNewItem(item) Then
                    CancelRowEdit()
                    Return True
                End If
                If Not v.OnValidateRow(row) Then Return False
                _newItem = Nothing
                _editedItem = Nothing
                Manager?.EndCurrentEdit()
                v.OnRowUpdated(row)
                Return True
            Finally
                _leavingRow = False
            End Try
        End Function

        ' A row from the new-item row whose values are still those InitNewRow left (an empty text is nothing).
        Private Function IsUntouchedNewItem(ByVal item As Object) As Boolean
            Return item IsNot Nothing AndAlso item Is _newItem AndAlso _newItemValues IsNot Nothing AndAlso ItemValues(item).Zip(_newItemValues,
                Function(a, b) Object.Equals(a, b) OrElse (XtraEditors.IsEmpty(a) AndAlso XtraEditors.IsEmpty(b))).All(Function(same) same)
        End Function

        ' An untouched row from the new-item row is given up as the focus leaves the grid, before the Leave handlers
        ' of the grid's containers (which may save the list) run. Text typed in its open editor counts (Mono leaves it
        ' out of IsCurrentCellDirty).
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim typed = IsCurrentCellDirty OrElse If(TryCast(EditingControl, IDataGridViewEditingControl)?.EditingControlValueChanged, False)
            If Not typed AndAlso IsUntouchedNewItem(RowItem(CurrentCellAddress.Y)) Then CancelRowEdit()
            MyBase.OnLeave(e)
        End Sub

        ' The values of a row's fields (lists left out).
        Private Function ItemValues(ByVal item As Object) As Object()
            Return ListBindingHelper.GetListItemProperties(ListBindingHelper.GetList(MyBase.DataSource, MyBase.DataMember)).Cast(Of PropertyDescriptor)().
                Where(Function(p) Not GetType(System.Collections.IList).IsAssignableFrom(p.PropertyType)).Select(Function(p) p.GetValue(item)).ToArray()
        End Function

        ' The changes of the focused row dropped (a new row taken away again).
        Friend Sub CancelRowEdit()
            CancelEdit()
            ClearRowErrors(CurrentCellAddress.Y)
            Manager?.CancelCurrentEdit()
            _newItem = Nothing
            _editedItem = Nothing
        End Sub

        Friend Sub ClearRowErrors(ByVal rowHandle As Integer)
            If rowHandle = NewItemRowHandle Then rowHandle = NewItemRowIndex
            If rowHandle < 0 OrElse rowHandle >= Rows.Count Then Return
            For Each cell As DataGridViewCell In Rows(rowHandle).Cells
                cell.ErrorText = ""
            Next
        End Sub

        ' Moving to another row first leaves the focused one: BeforeLeaveRow, then validation and posting.
        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            Dim current = CurrentCellAddress.Y
            ' An editor whose row was deleted (Mono moves off it once the list has dropped the row's item) is closed,
            ' not written into the row that took its place.
            If IsCurrentCellInEditMode AndAlso current >= 0 AndAlso RowItem(current) IsNot _editingItem Then CancelEdit()
            If Not _leavingRow AndAlso current >= 0 AndAlso rowIndex <> current AndAlso current < BoundRowCount Then
                Dim v = TryCast(_mainView, ColumnView)
                If v IsNot Nothing AndAlso Not v.OnBeforeLeaveRow(current) Then Return False
                If Not PostRow() Then Return False
                If rowIndex >= Rows.Count Then Return False
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ' The focus leaves the grid only from a valid row.
        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            MyBase.OnValidating(e)
            If Not e.Cancel AndAlso Not PostRow() Then e.Cancel = True
        End Sub

        ' The embedded navigator: a tool strip under the grid (beside it in the parent when the grid fills it).
        Private _navigatorStrip As ToolStrip

        Private Sub PlaceNavigator()
            If Not _useEmbeddedNavigator Then
                _navigatorStrip?.Parent?.Controls.Remove(_navigatorStrip)
                Return
            End If
            If _navigatorStrip Is Nothing Then
                _navigatorStrip = New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
                For Each b In EmbeddedNavigator.Buttons
                    Dim button = b
                    Dim item As New ToolStripButton(XtraEditors.NavigatorButton.Symbol(b.ButtonType)) With {.Visible = b.Visible, .Enabled = b.Enabled}
                    AddHandler item.Click, Sub() EmbeddedNavigator.DoClick(button)
                    AddHandler item.MouseEnter, Sub() item.ToolTipText = button.Hint
                    AddHandler b.Button.VisibleChanged, Sub() item.Visible = button.Visible
                    AddHandler b.Button.EnabledChanged, Sub() item.Enabled = button.Enabled
                    _navigatorStrip.Items.Add(item)
                Next
            End If
            If Dock = DockStyle.Fill AndAlso Parent IsNot Nothing Then
                _navigatorStrip.Dock = DockStyle.Bottom
                Parent.Controls.Add(_navigatorStrip)
                Parent.Controls.SetChildIndex(_navigatorStrip, Parent.Controls.GetChildIndex(Me) + 1)
            ElseIf _navigatorStrip.Parent IsNot Me Then
                _navigatorStrip.Dock = DockStyle.None
                Controls.Add(_navigatorStrip)
            End If
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            PlaceNavigator()
        End Sub

        ' Within the grid the navigator keeps to its bottom edge (the grid lays out only its own parts).
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _navigatorStrip Is Nothing OrElse _navigatorStrip.Parent IsNot Me Then Return
            Dim bottom As Integer = ClientSize.Height - If(HorizontalScrollBar.Visible, HorizontalScrollBar.Height, 0)
            _navigatorStrip.SetBounds(0, bottom - _navigatorStrip.Height, ClientSize.Width, _navigatorStrip.Height)
        End Sub

        Protected Overrides Sub OnDockChanged(ByVal e As EventArgs)
            MyBase.OnDockChanged(e)
            PlaceNavigator()
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            ' A value the column cannot show is left as it is rather than reported in a dialog.
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            _mainView?.OnGridDoubleClick(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            _mainView?.OnGridClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            _mainView?.OnGridKeyDown(e)
        End Sub

        ' A key typed into a cell starts its editor and goes into it. The characters that come while the editor is
        ' being started (a ShowingEditor handler may run the message loop) are kept and given to it once it is open.
        Private _startingEditor As Boolean
        Private ReadOnly _keptCharacters As New List(Of Message)

        Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
            Const WM_KEYDOWN As Integer = &H100, WM_CHAR As Integer = &H102
            If _startingEditor AndAlso m.Msg = WM_CHAR Then _keptCharacters.Add(m) : Return True
            If m.Msg <> WM_KEYDOWN OrElse IsCurrentCellInEditMode OrElse _startingEditor Then Return MyBase.ProcessKeyEventArgs(m)
            _startingEditor = True
            Try
                Return MyBase.ProcessKeyEventArgs(m)
            Finally
                _startingEditor = False
                Dim kept = _keptCharacters.ToArray()
                _keptCharacters.Clear()
                For Each character In kept
                    MyBase.ProcessKeyEventArgs(character)
                Next
            End Try
        End Function

        ' A click on the new-item row's band adds a row (the header under it is not clicked).
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _bandPressed = _newRowBand > 0 AndAlso e.Button = MouseButtons.Left AndAlso NewItemBand().Contains(e.Location)
            If _bandPressed Then
                AddNewItemRow(True)
                Return
            End If
            ' Under Mono a grid whose editor was closed as the focus left it can stay its form's active control
            ' without the focus; a click takes the focus back.
            If Not ContainsFocus AndAlso CanFocus Then Focus()
            Dim picked = If(MultiSelect AndAlso (ModifierKeys And Keys.Control) = Keys.Control, SelectedRows.Cast(Of DataGridViewRow)().ToList(), Nothing)
            MyBase.OnMouseDown(e)
            Dim hit = HitTest(e.X, e.Y)
            ' Mono's grid moves onto a row Ctrl+clicked by selecting it alone, then toggles it off again: in a multi-select
            ' grid the rows selected before stay selected and the clicked row is added to them or taken from them.
            If picked IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso hit.Type = DataGridViewHitTestType.Cell Then
                Dim clicked = Rows(hit.RowIndex)
                picked.ForEach(Sub(r) r.Selected = r IsNot clicked)
                clicked.Selected = Not picked.Contains(clicked)
            End If
            ' Mono's grid only selects a row whose indicator is clicked: the row is focused too, as by a click on a cell,
            ' and keeps the selection; a row that may not be left keeps the focus and the selection.
            If e.Button = MouseButtons.Left AndAlso hit.Type = DataGridViewHitTestType.RowHeader AndAlso hit.RowIndex <> CurrentCellAddress.Y Then
                Dim selected = SelectedRows.Cast(Of DataGridViewRow)().ToList()
                FocusRow(hit.RowIndex)
                If CurrentCellAddress.Y <> hit.RowIndex Then selected = Rows.Cast(Of DataGridViewRow)().Where(Function(r) r Is CurrentRow).ToList() : ClearSelection()
                selected.ForEach(Sub(r) r.Selected = True)
            End If
            _mainView?.OnGridMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If _bandPressed Then _bandPressed = False : Return
            MyBase.OnMouseUp(e)
            _mainView?.OnGridMouseUp(e)
        End Sub
    End Class
End Namespace
