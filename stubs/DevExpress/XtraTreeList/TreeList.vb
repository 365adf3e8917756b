' Stand-in for DevExpress.XtraTreeList: a TreeList is a Windows Forms TreeView built from its DataSource's rows, each
' row a node under the row whose ID its ParentID names (KeyFieldName, ParentFieldName), captioned with the first
' visible column's field. A node gives back its row's values (GetValue); Selection holds the selected node.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraTreeList.Columns
    Public Class TreeListColumn
        Public Property Name As String
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        ''' <summary>
        ''' Width, MinWidth and ColumnEdit are never read. Columns only choose the node caption,
        ''' unlike DevExpress, where each column is shown as a cell with its own editor.
        ''' </summary>
        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
    End Class

    Public Class TreeListColumnCollection
        Inherits Collection(Of TreeListColumn)

        Public Sub AddRange(ByVal columns As TreeListColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes
    Public Class TreeListNode
        Inherits TreeNode

        Public Sub New(ByVal row As Object)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As Object

        Public Function GetValue(ByVal column As Object) As Object
            Dim field = If(TypeOf column Is Columns.TreeListColumn, CType(column, Columns.TreeListColumn).FieldName, CStr(column))
            Dim prop = TypeDescriptor.GetProperties(Row).Find(field, True)
            Return If(prop Is Nothing, Nothing, prop.GetValue(Row))
        End Function

        Public ReadOnly Property RootNode As TreeListNode
            Get
                Dim node As TreeNode = Me
                While node.Parent IsNot Nothing
                    node = node.Parent
                End While
                Return CType(node, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraTreeList
    Public Class TreeListOptionsBehavior
        ''' <summary>
        ''' Editable is never read. Nodes are plain TreeView nodes, unlike DevExpress, where this
        ''' option decides whether cells can be edited in place.
        ''' </summary>
        Public Property Editable As Boolean = True
    End Class

    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _dataMember As String = ""

        Public ReadOnly Property Columns As New Columns.TreeListColumnCollection()
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior()
        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property SelectImageList As Object

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                FillNodes()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(ByVal value As String)
                _dataMember = If(value, "")
                FillNodes()
            End Set
        End Property

        ''' <summary>
        ''' The list holds at most the one selected TreeView node, unlike DevExpress, which can hold
        ''' several nodes when multi-select is on.
        ''' </summary>
        Public ReadOnly Property Selection As List(Of Nodes.TreeListNode)
            Get
                Dim result As New List(Of Nodes.TreeListNode)
                If TypeOf SelectedNode Is Nodes.TreeListNode Then result.Add(CType(SelectedNode, Nodes.TreeListNode))
                Return result
            End Get
        End Property

        Public ReadOnly Property FocusedNode As Nodes.TreeListNode
            Get
                Return TryCast(SelectedNode, Nodes.TreeListNode)
            End Get
        End Property

        ''' <summary>
        ''' Nodes are rebuilt only when DataSource or DataMember is set or EndInit runs, unlike
        ''' DevExpress, which also follows changes that the bound list reports.
        ''' </summary>
        Public Sub FillNodes()
            BeginUpdate()
            Nodes.Clear()
            ' A member the source does not hold yet (the designer names it before the tables are added) shows no nodes.
            Dim list As System.Collections.IEnumerable = Nothing
            Try
                list = TryCast(ListBindingHelper.GetList(_dataSource, _dataMember), System.Collections.IEnumerable)
            Catch ex As ArgumentException
            End Try
            If list IsNot Nothing Then
                Dim caption = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).FirstOrDefault()
                Dim byKey As New Dictionary(Of Object, Nodes.TreeListNode)
                Dim all As New List(Of Nodes.TreeListNode)
                For Each row In list
                    Dim node As New Nodes.TreeListNode(row)
                    node.Text = If(caption Is Nothing, row.ToString(), If(node.GetValue(caption), "").ToString())
                    Dim key = node.GetValue(KeyFieldName)
                    If key IsNot Nothing AndAlso Not IsDBNull(key) Then byKey(key) = node
                    all.Add(node)
                Next
                For Each node In all
                    Dim parentKey = node.GetValue(ParentFieldName)
                    Dim parent As Nodes.TreeListNode = Nothing
                    If parentKey IsNot Nothing AndAlso Not IsDBNull(parentKey) AndAlso byKey.TryGetValue(parentKey, parent) AndAlso parent IsNot node Then
                        parent.Nodes.Add(node)
                    Else
                        Nodes.Add(node)
                    End If
                Next
            End If
            EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            FillNodes()
        End Sub
    End Class
End Namespace
