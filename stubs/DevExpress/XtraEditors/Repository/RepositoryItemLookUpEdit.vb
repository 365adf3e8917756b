' Stand-in for DevExpress.XtraEditors.Repository lookup properties: the data source whose DisplayMember a lookup shows and
' whose ValueMember it gives back, and the popup's columns (plain settings).
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemButtonEdit

        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(ByVal value As String)
                _displayMember = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(ByVal value As String)
                _valueMember = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property PopupWidth As Integer
        Public Property PopupFormMinSize As System.Drawing.Size
        Public Property ImmediatePopup As Boolean
        Public Property BestFitMode As BestFitMode
        Public Property ShowDropDown As ShowDropDown
        Public Property PopupSizeable As Boolean = True
        Public Property BestFitRowCount As Integer

        Public Sub ForceInitialize()
            OnChanged()
        End Sub

        Public Function GetDataSourceValue(ByVal fieldName As String, ByVal rowIndex As Integer) As Object
            Dim list As IList = ListItems()
            If rowIndex < 0 OrElse rowIndex >= list.Count Then Return Nothing
            Return FieldValue(list(rowIndex), fieldName)
        End Function

        Public Function GetDataSourceRowIndex(ByVal fieldName As String, ByVal value As Object) As Integer
            Dim list As IList = ListItems()
            For i As Integer = 0 To list.Count - 1
                If Object.Equals(FieldValue(list(i), fieldName), value) Then Return i
            Next
            Return -1
        End Function

        Public Function GetDataSourceValue(ByVal column As LookUpColumnInfo, ByVal rowIndex As Integer) As Object
            Return GetDataSourceValue(column.FieldName, rowIndex)
        End Function

        Public Function GetDataSourceRowIndex(ByVal column As LookUpColumnInfo, ByVal value As Object) As Integer
            Return GetDataSourceRowIndex(column.FieldName, value)
        End Function

        ' The text a lookup shows for a key value.
        Public Function GetDisplayText(ByVal keyValue As Object) As String
            Dim display As Object = GetDisplayValueByKeyValue(keyValue)
            Return If(display Is Nothing OrElse IsDBNull(display), NullText, display.ToString())
        End Function

        Public Function GetKeyValueByDisplayText(ByVal displayText As String) As Object
            For Each item As Object In ListItems()
                If Convert.ToString(FieldValue(item, DisplayMember)) = displayText Then Return FieldValue(item, ValueMember)
            Next
            Return Nothing
        End Function

        ' The rows of the data source; members named "Table.Field" (a data set's) name the table first.
        Friend Function ListItems() As IList
            If DataSource Is Nothing Then Return New Object() {}
            Dim member As String = If(ValueMember.Contains("."), ValueMember, DisplayMember)
            If Not TypeOf DataSource Is System.Data.DataSet OrElse Not member.Contains(".") Then Return ListBindingHelper.GetList(DataSource)
            Return ListBindingHelper.GetList(DataSource, member.Substring(0, member.LastIndexOf("."c)))
        End Function

        ' A field of a data source row (the row itself when no field is named), found on the row or among the
        ' columns its list gives (a view's rows hold their values by the view's columns).
        Friend Function FieldValue(ByVal item As Object, ByVal field As String) As Object
            If item Is Nothing OrElse field = "" Then Return item
            If TypeOf DataSource Is System.Data.DataSet Then field = field.Substring(field.LastIndexOf("."c) + 1)
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(field, True)
            If prop Is Nothing AndAlso DataSource IsNot Nothing Then prop = ListBindingHelper.GetListItemProperties(ListItems()).Find(field, True)
            Return If(prop Is Nothing, Nothing, prop.GetValue(item))
        End Function

        Friend Function GetDataSourceRowByKeyValue(ByVal keyValue As Object) As Object
            For Each item As Object In ListItems()
                If SameKey(FieldValue(item, ValueMember), keyValue) Then Return item
            Next
            Return Nothing
        End Function

        ' A row's value member and a key given as another type (the text "4" for the number 4) are compared as the
        ' value member's type.
        Friend Shared Function SameKey(ByVal member As Object, ByVal key As Object) As Boolean
            If Object.Equals(member, key) Then Return True
            If member Is Nothing OrElse key Is Nothing OrElse IsDBNull(member) OrElse IsDBNull(key) OrElse member.GetType() Is key.GetType() OrElse Not TypeOf key Is IConvertible Then Return False
            Try
                Return Object.Equals(member, Convert.ChangeType(key, member.GetType()))
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function

        Public Function GetDisplayValueByKeyValue(ByVal keyValue As Object) As Object
            Dim row As Object = GetDataSourceRowByKeyValue(keyValue)
            Return If(row Is Nothing, Nothing, FieldValue(row, DisplayMember))
        End Function

        Public Function GetKeyValueByDisplayValue(ByVal displayValue As Object) As Object
            For Each item As Object In ListItems()
                If Object.Equals(FieldValue(item, DisplayMember), displayValue) Then Return FieldValue(item, ValueMember)
            Next
            Return Nothing
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property SearchMode As SearchMode
        Public Property AutoSearchColumnIndex As Integer
        Public Property SortColumnIndex As Integer

        ' One column for each field of the data source's rows; rows that are plain values (text, numbers) are
        ' their own one column.
        Public Sub PopulateColumns()
            Columns.Clear()
            Dim list As IList = ListItems()
            If list.Count > 0 AndAlso list(0) IsNot Nothing AndAlso (TypeOf list(0) Is String OrElse list(0).GetType().IsPrimitive) Then
                Columns.Add(New LookUpColumnInfo("", "Column"))
                Return
            End If
            For Each prop As PropertyDescriptor In ListBindingHelper.GetListItemProperties(DataSource)
                Columns.Add(New LookUpColumnInfo(prop.Name, prop.DisplayName))
            Next
        End Sub
    End Class

    Public Enum GridLookUpViewType
        [Default]
        GridView
        BandedView
        AdvBandedView
    End Enum

    ''' <summary>
    ''' View is an ordinary property here and stays Nothing until code assigns a view, whereas the
    ''' DevExpress repository item creates the GridView its popup shows by itself.
    ''' </summary>
    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        ' The grid view the popup shows.
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView
        Public Property ShowFooter As Boolean = True
        Public Property ViewType As GridLookUpViewType
        Public Property PopupFormSize As System.Drawing.Size
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)

        Public Function GetRowByKeyValue(ByVal keyValue As Object) As Object
            Return GetDataSourceRowByKeyValue(keyValue)
        End Function
    End Class
End Namespace
