' Stand-in for DevExpress.XtraGrid.Columns: a GridColumn holds what the designer gives it (field name, caption,
' visibility and order, editor, format); the GridControl shows one column of its DataSource for each visible column.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowSize As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowGroup As DefaultBoolean
        Public Property AllowSort As DefaultBoolean
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property TabStop As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property ShowInExpressionEditor As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component

        Private _visible As Boolean
        Private _visibleIndex As Integer = -1

        Public Property Name As String
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public Property Tag As Object
        Public Property View As Views.Base.ColumnView
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property AppearanceCell As New AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New AppearanceObject()
        Public ReadOnly Property DisplayFormat As New FormatInfo()
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property ToolTip As String
        Public Property CustomizationCaption As String
        Public Property GroupIndex As Integer = -1
        Public Property GroupInterval As ColumnGroupInterval
        Public Property SortMode As ColumnSortMode
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property SortIndex As Integer = -1
        Public Property ShowButtonMode As Views.Base.ShowButtonModeEnum
        Public Property UnboundType As Data.UnboundColumnType
        Public Property UnboundExpression As String
        Public Property ImageIndex As Integer = -1
        Public Property ImageAlignment As StringAlignment
        Public Property SummaryItem As New GridColumnSummaryItem()
        Public ReadOnly Property Summary As New GridSummaryItemCollection()
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        Private _filterInfo As ColumnFilterInfo

        ' A filter on the column: the grid shows only rows whose value equals the filter's value.
        Public Property FilterInfo As ColumnFilterInfo
            Get
                Return _filterInfo
            End Get
            Set(ByVal value As ColumnFilterInfo)
                _filterInfo = value
                View?.GridControl?.ApplyFilter()
            End Set
        End Property

        Public ReadOnly Property ColumnType As Type
            Get
                Dim grid = View?.GridControl
                If grid Is Nothing OrElse grid.DataSource Is Nothing Then Return GetType(Object)
                Dim prop = ListBindingHelper.GetListItemProperties(ListBindingHelper.GetList(grid.DataSource, grid.DataMember)).Find(FieldName, True)
                Return If(prop Is Nothing, GetType(Object), prop.PropertyType)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If value AndAlso _visibleIndex < 0 Then _visibleIndex = Integer.MaxValue
                If Not value Then _visibleIndex = -1
                Changed()
            End Set
        End Property

        ' The width the column takes on screen: its Width when shown, 0 when hidden.
        Public ReadOnly Property VisibleWidth As Integer
            Get
                ' Width is given even while the grid's ColumnAutoWidth stretches its columns to
                ' fill it, whereas DevExpress gives the width the column is actually drawn at.
                Return If(_visible, Width, 0)
            End Get
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(ByVal value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                Changed()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(String.IsNullOrEmpty(Caption), FieldName, Caption)
        End Function

        Private Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Public Enum ColumnFilterType
        None
        Value
        AutoFilter
        Custom
    End Enum

    Public Class ColumnFilterInfo
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The filterCriteria argument is ignored here: the grid shows a row only when its cell's
        ''' text equals Value's text, whereas DevExpress filters a column by its criteria.
        ''' </summary>
        Public Sub New(ByVal type As ColumnFilterType, ByVal value As Object, ByVal filterCriteria As Object, ByVal displayText As String)
            Me.Type = type
            Me.Value = value
            Me.DisplayText = displayText
        End Sub

        Public ReadOnly Property Type As ColumnFilterType
        Public ReadOnly Property Value As Object
        Public ReadOnly Property DisplayText As String
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly _view As Views.Base.ColumnView

        Public Sub New(ByVal view As Views.Base.ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn()
            Add(c)
            Return c
        End Function

        Public Function AddField(ByVal fieldName As String) As GridColumn
            Dim c As New GridColumn() With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(ByVal fieldName As String, Optional ByVal caption As String = Nothing) As GridColumn
            Dim c = AddField(fieldName)
            c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Public Function ColumnByFieldName(ByVal fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ColumnByName(ByVal name As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) c.Name = name)
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view?.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _view?.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _view?.ColumnsChanged()
        End Sub
    End Class
End Namespace
