' Stand-in for DevExpress.XtraVerticalGrid: a VGridControl is a Windows Forms DataGridView turned on its side: one line
' per row the designer adds (its caption and the value of its field in the DataSource's current record). A
' PropertyGridControl is Windows Forms' PropertyGrid. Appearance settings are plain properties.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraVerticalGrid.Rows
    Public Class RowProperties
        Public Property Caption As String
        Public Property FieldName As String
        Public Property RowEdit As XtraEditors.Repository.RepositoryItem
        Public Property [ReadOnly] As Boolean
        Public Property Format As New FormatInfo()
    End Class

    Public Class BaseRow
        Public Property Name As String
        Public Property Height As Integer = -1
        Public Property Visible As Boolean = True
        Public Property Expanded As Boolean = True
        Public Property IsChildRowsLoaded As Boolean
        Public Property Tag As Object
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property Properties As New RowProperties()
        Public ReadOnly Property ChildRows As New VGridRows()
    End Class

    Public Class EditorRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String)
            Properties.FieldName = fieldName
        End Sub
    End Class

    Public Class PGridEditorRow
        Inherits EditorRow
    End Class

    Public Class CategoryRow
        Inherits BaseRow

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Properties.Caption = caption
        End Sub
    End Class

    Public Class VGridRows
        Inherits Collection(Of BaseRow)

        Public Sub AddRange(ByVal rows As BaseRow())
            For Each r In rows
                Add(r)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid
    Public Class VGridAppearanceCollection
        Public ReadOnly Property Category As New AppearanceObject()
        Public ReadOnly Property CategoryExpandButton As New AppearanceObject()
        Public ReadOnly Property Empty As New AppearanceObject()
        Public ReadOnly Property ExpandButton As New AppearanceObject()
        Public ReadOnly Property FocusedCell As New AppearanceObject()
        Public ReadOnly Property FocusedRecord As New AppearanceObject()
        Public ReadOnly Property FocusedRow As New AppearanceObject()
        Public ReadOnly Property HideSelectionRow As New AppearanceObject()
        Public ReadOnly Property HorzLine As New AppearanceObject()
        Public ReadOnly Property RecordValue As New AppearanceObject()
        Public ReadOnly Property RowHeaderPanel As New AppearanceObject()
        Public ReadOnly Property VertLine As New AppearanceObject()
    End Class

    Public Class VGridOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class VGridControl
        Inherits DataGridView

        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _currency As CurrencyManager

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            ColumnHeadersVisible = False
            ' Values are always read-only in this stub, whatever OptionsBehavior.Editable or a
            ' row's ReadOnly says, unlike the DevExpress grid, which lets the user edit a record's
            ' values when Editable is True, its default.
            MyBase.ReadOnly = True
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Columns.Add("Caption", "")
            Columns.Add("Value", "")
        End Sub

        Public Shadows ReadOnly Property Rows As New Rows.VGridRows()
        Public Shadows ReadOnly Property Appearance As New VGridAppearanceCollection()
        Public ReadOnly Property OptionsBehavior As New VGridOptionsBehavior()
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public Property RowHeaderWidth As Integer = 100
        Public Property RecordWidth As Integer = 100

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                ShowRecord()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(ByVal value As String)
                _dataMember = If(value, "")
                ShowRecord()
            End Set
        End Property

        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            ShowRecord()
        End Sub

        ' One line per row: a category's caption, or an editor row's caption and its field's value in the current record.
        Public Sub ShowRecord()
            If _currency IsNot Nothing Then RemoveHandler _currency.CurrentChanged, AddressOf CurrentChanged
            _currency = Nothing
            If _dataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                _currency = TryCast(BindingContext(_dataSource, _dataMember), CurrencyManager)
                If _currency IsNot Nothing Then AddHandler _currency.CurrentChanged, AddressOf CurrentChanged
            End If
            MyBase.Rows.Clear()
            Dim current = If(_currency IsNot Nothing AndAlso _currency.Position >= 0, _currency.Current, Nothing)
            Dim props = If(current Is Nothing, Nothing, TypeDescriptor.GetProperties(current))
            AddRows(Rows, current, props)
        End Sub

        Private Sub AddRows(ByVal rows As Rows.VGridRows, ByVal current As Object, ByVal props As PropertyDescriptorCollection)
            For Each row In rows
                If Not row.Visible Then Continue For
                Dim value As Object = Nothing
                Dim prop = If(props Is Nothing OrElse String.IsNullOrEmpty(row.Properties.FieldName), Nothing, props.Find(row.Properties.FieldName, True))
                If prop IsNot Nothing Then value = prop.GetValue(current)
                ' Values are shown through ToString alone, and a row's Format and RowEdit are
                ' ignored, unlike DevExpress, which formats and edits each value through them.
                MyBase.Rows.Add(If(row.Properties.Caption, row.Properties.FieldName), If(value Is Nothing OrElse IsDBNull(value), "", value.ToString()))
                ' Child rows are listed whether or not their parent is Expanded, unlike
                ' DevExpress, which hides the children of a collapsed row.
                AddRows(row.ChildRows, current, props)
            Next
        End Sub

        Private Sub CurrentChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowRecord()
        End Sub
    End Class

    Public Class PropertyGridControl
        Inherits PropertyGrid
        Implements ISupportInitialize

        Public ReadOnly Property Rows As New Rows.VGridRows()
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)

        Public Sub UpdateFocusedRecord()
            Refresh()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PropertyDescriptionControl
        Inherits Label
        Public Property PropertyGrid As PropertyGridControl
    End Class
End Namespace
