' Stand-in for the rest of DevExpress.XtraGrid that 012's grids use: the grid's embedded navigator (its buttons act on
' the focused row: add, remove, end and cancel the edit, move), format conditions, summaries and sort infos the
' designer writes (held as given), hit information, and the enums of the view options.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid
    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        Expression
    End Enum

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    Public Enum ColumnGroupInterval
        [Default]
        Value
        [Date]
        DateMonth
        DateYear
        DateRange
        Alphabetical
        DisplayText
    End Enum

    Public Class StyleFormatCondition
        Public Sub New()
        End Sub

        Public Sub New(ByVal condition As FormatConditionEnum, ByVal column As GridColumn, ByVal tag As Object, ByVal value1 As Object)
            Me.Condition = condition
            Me.Column = column
            Me.Tag = tag
            Me.Value1 = value1
        End Sub

        Public Property Condition As FormatConditionEnum
        Public Property Column As GridColumn
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Expression As String
        Public Property ApplyToRow As Boolean
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class

    Public Class StyleFormatConditionCollection
        Inherits Collection(Of StyleFormatCondition)

        Public Sub AddRange(ByVal conditions As StyleFormatCondition())
            For Each c In conditions
                Add(c)
            Next
        End Sub
    End Class

    Public Class GridSummaryItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub

        Public Property SummaryType As Data.SummaryItemType
        Public Property FieldName As String
        Public Property DisplayFormat As String
        Public Property Tag As Object
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As Data.SummaryItemType)
            Me.SummaryType = summaryType
        End Sub

        Public Sub New(ByVal summaryType As Data.SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal summaryType As Data.SummaryItemType, ByVal fieldName As String, ByVal showInGroupColumnFooter As GridColumn, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
        End Sub

        Public Property ShowInGroupColumnFooter As GridColumn
    End Class

    Public Class GridSummaryItemCollection
        Inherits Collection(Of GridSummaryItem)

        Public Sub AddRange(ByVal items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ' The grid's navigator: its buttons act on the grid's focused row unless a ButtonClick handler takes the action over.
    Public Class GridControlNavigator
        Private ReadOnly _grid As GridControl

        Public Sub New(ByVal grid As GridControl)
            _grid = grid
            For Each type As NavigatorButtonType In [Enum].GetValues(GetType(NavigatorButtonType))
                If type <> NavigatorButtonType.Custom Then Buttons.Add(New NavigatorButton(type, NavigatorButton.Symbol(type)))
            Next
            Buttons.Navigator = Me
        End Sub

        Public ReadOnly Property Buttons As New GridNavigatorButtons()
        Public Property Name As String
        Public Property TextStringFormat As String
        Public Property TextLocation As NavigatorButtonsTextLocation
        Public Event ButtonClick As NavigatorButtonClickEventHandler

        Public Sub DoClick(ByVal button As NavigatorButton)
            Dim e As New NavigatorButtonClickEventArgs(button)
            RaiseEvent ButtonClick(_grid, e)
            If e.Handled Then Return
            Dim view = TryCast(_grid.MainView, Views.Base.ColumnView)
            If view Is Nothing Then Return
            Select Case button.ButtonType
                Case NavigatorButtonType.First : view.MoveFirst()
                ' PrevPage and NextPage move focus one row here, the same as Prev and Next, unlike
                ' DevExpress, where they move focus by a page of rows.
                Case NavigatorButtonType.Prev, NavigatorButtonType.PrevPage : view.MovePrev()
                Case NavigatorButtonType.Next, NavigatorButtonType.NextPage : view.MoveNext()
                Case NavigatorButtonType.Last : view.MoveLast()
                Case NavigatorButtonType.Append : _grid.AddNewItemRow()
                Case NavigatorButtonType.Remove : view.DeleteRow(view.FocusedRowHandle)
                Case NavigatorButtonType.Edit : _grid.BeginEdit(True)
                Case NavigatorButtonType.EndEdit : _grid.PostRow()
                Case NavigatorButtonType.CancelEdit : _grid.CancelRowEdit()
            End Select
        End Sub
    End Class

    ' What a grid's tool tip is shown for: the view and the cell (a CellToolTipInfo).
    Public Class GridToolTipInfo
        Public Sub New(ByVal view As Views.Base.BaseView, ByVal [object] As Object)
            Me.View = view
            Me.Object = [object]
        End Sub

        Public ReadOnly Property View As Views.Base.BaseView
        Public ReadOnly Property [Object] As Object
    End Class

    Public Class GridNavigatorButtons
        Inherits NavigatorButtons

        Friend Navigator As GridControlNavigator

        Public ReadOnly Property Edit As NavigatorButton
            Get
                Return Find(NavigatorButtonType.Edit)
            End Get
        End Property

        Public Sub DoClick(ByVal button As NavigatorButton)
            Navigator.DoClick(button)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumnSortInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public Property Column As GridColumn
        Public Property SortOrder As Data.ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits Collection(Of GridColumnSortInfo)

        Public Sub AddRange(ByVal infos As GridColumnSortInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub

        ''' <summary>
        ''' groupCount is ignored in this stub, so every info only sorts, unlike DevExpress, where
        ''' the first groupCount infos also group the view by their columns.
        ''' </summary>
        Public Sub ClearAndAddRange(ByVal infos As GridColumnSortInfo(), Optional ByVal groupCount As Integer = 0)
            Clear()
            AddRange(infos)
        End Sub
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
        Public Property FilterPopupMode As Integer
        Public Property AutoFilterCondition As Integer
        Public Property ImmediateUpdateAutoFilter As Boolean = True
        Public Property ShowEmptyDateFilter As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    ' A cell a tool tip is shown for.
    Public Class CellToolTipInfo
        Public Sub New(ByVal rowHandle As Integer, ByVal column As Columns.GridColumn, ByVal cellName As String)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellName = cellName
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As Columns.GridColumn
        Public ReadOnly Property CellName As String
    End Class

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum


    Public Enum GridAnimationType
        [Default]
        AnimateAllContent
        AnimateFocusedItem
        NeverAnimate
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Enum GridHitTest
        None
        Row
        RowCell
        Column
        RowIndicator
        GroupPanel
        EmptyRow
    End Enum

    Public Class GridHitInfo
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property HitTest As GridHitTest
        Public Property HitPoint As Point
        Public Property GroupText As String

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property

        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

    ' A group row being drawn: its column and row, and the text it shows.
    Public Class GridGroupRowInfo
        Public Property RowHandle As Integer
        Public Property Column As GridColumn
        Public Property GroupText As String
    End Class

    Public Class GridViewRects
        Public Property EmptyRows As Rectangle
    End Class

    Public Class GridViewInfo
        Public Property Bounds As Rectangle
        Public ReadOnly Property ViewRects As New GridViewRects()
    End Class

End Namespace
