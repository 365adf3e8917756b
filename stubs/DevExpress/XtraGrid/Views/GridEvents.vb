' Stand-in for the event arguments of DevExpress.XtraGrid views (row, cell, validation and custom-draw events); the
' values are plain properties that the view fills when it raises the event.
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraGrid.Views.Base
    Public Class RowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class RowObjectEventArgs
        Inherits RowEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            MyBase.New(rowHandle)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As Object
    End Class

    Public Class ValidateRowEventArgs
        Inherits RowObjectEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            MyBase.New(rowHandle, row)
        End Sub
        Public Property Valid As Boolean = True
        Public Property ErrorText As String
    End Class

    Public Class InvalidRowExceptionEventArgs
        Inherits RowObjectEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object, ByVal exception As Exception)
            MyBase.New(rowHandle, row)
            Me.Exception = exception
        End Sub
        Public ReadOnly Property Exception As Exception
        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
        Public Property ErrorText As String
        Public Property WindowCaption As String
    End Class

    Public Class RowAllowEventArgs
        Inherits RowEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal allow As Boolean)
            MyBase.New(rowHandle)
            Me.Allow = allow
        End Sub
        Public Property Allow As Boolean
    End Class

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject)
            Me.Graphics = graphics
            Me.Bounds = bounds
            Me.Appearance = appearance
            Me.Cache = New XtraScheduler.Drawing.GraphicsCache(graphics)
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
        ''' <summary>
        ''' Typed Object here and built over the same Graphics, whereas DevExpress types this
        ''' property as a GraphicsCache, so code that calls its drawing methods needs a cast against
        ''' this stub.
        ''' </summary>
        Public ReadOnly Property Cache As Object
    End Class

    Public Class CustomDrawObjectEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal info As Object)
            MyBase.New(graphics, bounds, appearance)
            Me.Info = info
        End Sub
        Public ReadOnly Property Info As Object
        ''' <summary>
        ''' Never assigned in this stub, so it always reads Nothing, while DevExpress hands the
        ''' handler the painter that draws the element.
        ''' </summary>
        Public ReadOnly Property Painter As Object
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal cellValue As Object, ByVal displayText As String)
            MyBase.New(graphics, bounds, appearance)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Property Column As GridColumn
        Public Property Value As Object
        Public Property DisplayText As String
        Public Property ListSourceRowIndex As Integer
    End Class

    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
        Public Sub New(ByVal column As GridColumn, ByVal value1 As Object, ByVal value2 As Object)
            Me.Column = column
            Me.Value1 = value1
            Me.Value2 = value2
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public Property ListSourceRowIndex1 As Integer
        Public Property ListSourceRowIndex2 As Integer
        Public Property SortOrder As Data.ColumnSortOrder
        Public Property Result As Integer
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CustomColumnSortEventHandler(ByVal sender As Object, ByVal e As CustomColumnSortEventArgs)
    Public Delegate Sub RowObjectEventHandler(ByVal sender As Object, ByVal e As RowObjectEventArgs)
    Public Delegate Sub ValidateRowEventHandler(ByVal sender As Object, ByVal e As ValidateRowEventArgs)
    Public Delegate Sub InvalidRowExceptionEventHandler(ByVal sender As Object, ByVal e As InvalidRowExceptionEventArgs)
    Public Delegate Sub RowAllowEventHandler(ByVal sender As Object, ByVal e As RowAllowEventArgs)
    Public Delegate Sub RowCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)
    Public Delegate Sub CustomDrawEventHandler(ByVal sender As Object, ByVal e As CustomDrawEventArgs)
    Public Delegate Sub CustomColumnDisplayTextEventHandler(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Property HitInfo As ViewInfo.GridHitInfo
    End Class

    Public Class InitNewRowEventArgs
        Inherits Base.RowEventArgs
        Public Sub New(ByVal rowHandle As Integer)
            MyBase.New(rowHandle)
        End Sub
    End Class

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal repositoryItem As XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As XtraEditors.Repository.RepositoryItem
        Public Property CellValue As Object
    End Class

    Public Class RowStyleEventArgs
        Inherits Base.RowEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal appearance As AppearanceObject)
            MyBase.New(rowHandle)
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean
    End Class

    Public Class RowCellStyleEventArgs
        Inherits RowStyleEventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal appearance As AppearanceObject)
            MyBase.New(rowHandle, appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public Property CellValue As Object
    End Class

    Public Class IndicatorObjectInfoArgs
        Public Property IsRowIndicator As Boolean
        Public Property DisplayText As String
        Public Property ImageIndex As Integer = -1
        Public Property Caption As String
        Public Property CaptionRect As Rectangle
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits Base.CustomDrawEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal rowHandle As Integer)
            MyBase.New(graphics, bounds, appearance)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        ''' <summary>
        ''' A blank IndicatorObjectInfoArgs that nothing here fills from the row being drawn, so
        ''' DisplayText and Caption stay empty and ImageIndex stays -1 unless a handler sets them;
        ''' in DevExpress it carries the indicator's draw info.
        ''' </summary>
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs()
        Public ReadOnly Property Painter As Object
    End Class

    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits Base.CustomDrawEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal column As GridColumn)
            MyBase.New(graphics, bounds, appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        ''' <summary>
        ''' DevExpress gives the header's own info object here; this stub reuses a blank
        ''' IndicatorObjectInfoArgs, the same as the row indicator.
        ''' </summary>
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs()
        Public ReadOnly Property Painter As Object
    End Class

    Public Class FooterCellCustomDrawEventArgs
        Inherits Base.CustomDrawEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal column As GridColumn)
            MyBase.New(graphics, bounds, appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        ''' <summary>
        ''' Never assigned, so it always reads 0 whatever footer is drawn, unlike DevExpress, which
        ''' fills it from the footer being drawn.
        ''' </summary>
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs()
    End Class

    Public Class RowObjectCustomDrawEventArgs
        Inherits Base.CustomDrawObjectEventArgs
        Public Sub New(ByVal graphics As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject, ByVal rowHandle As Integer, ByVal info As Object)
            MyBase.New(graphics, bounds, appearance, info)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Delegate Sub RowObjectCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowObjectCustomDrawEventArgs)
    Public Delegate Sub InitNewRowEventHandler(ByVal sender As Object, ByVal e As InitNewRowEventArgs)
    Public Delegate Sub CustomRowCellEditEventHandler(ByVal sender As Object, ByVal e As CustomRowCellEditEventArgs)
    Public Delegate Sub RowStyleEventHandler(ByVal sender As Object, ByVal e As RowStyleEventArgs)
    Public Delegate Sub RowCellStyleEventHandler(ByVal sender As Object, ByVal e As RowCellStyleEventArgs)
    Public Delegate Sub RowIndicatorCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowIndicatorCustomDrawEventArgs)
    Public Delegate Sub ColumnHeaderCustomDrawEventHandler(ByVal sender As Object, ByVal e As ColumnHeaderCustomDrawEventArgs)
    Public Delegate Sub FooterCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As FooterCellCustomDrawEventArgs)
End Namespace
