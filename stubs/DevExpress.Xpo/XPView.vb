' Stand-in for DevExpress XPO: XPView (rows of chosen expressions over a persistent class, with criteria,
' grouping and sorting, run as one SELECT) and XPDataView (rows of a raw query's result).
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    ''' <summary>
    ''' XPView turns its view properties into one SELECT built by SqlBuilder, with grouped
    ''' properties in GROUP BY and the Sorting list placed ahead of per-property sort directions in
    ''' ORDER BY. Reference-typed results are turned back into session objects. When a property
    ''' names a member with no column, NotStoredException makes it load the matching objects instead
    ''' and evaluate each expression in memory. It then sorts from the last sorted property back to
    ''' the first, so the first one decides, and cuts the rows to TopReturnedRecords. Fetched rows
    ''' are cached until Session, ObjectType or Criteria is set, and XPDataView holds rows of a
    ''' given query result, coerced to its properties' types by position.
    ''' </summary>
    Public Enum SortDirection
        None
        Ascending
        Descending
    End Enum

    Public Class ViewProperty
        Public Property Name As String
        Public Property Sorting As SortDirection
        Public Property [Property] As CriteriaOperator
        Public Property Group As Boolean
        Public Property Fetch As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal sorting As SortDirection, ByVal [property] As CriteriaOperator, ByVal group As Boolean, ByVal fetch As Boolean)
            Me.Name = name
            Me.Sorting = sorting
            Me.Property = [property]
            Me.Group = group
            Me.Fetch = fetch
        End Sub

        Public Sub New(ByVal name As String, ByVal sorting As SortDirection, ByVal [property] As String, ByVal group As Boolean, ByVal fetch As Boolean)
            Me.New(name, sorting, CriteriaOperator.Parse([property]), group, fetch)
        End Sub
    End Class

    Public Class ViewPropertiesCollection
        Inherits ObjectModel.Collection(Of ViewProperty)

        Public Sub AddRange(ByVal properties() As ViewProperty)
            For Each viewProperty As ViewProperty In properties
                Add(viewProperty)
            Next
        End Sub

    End Class

    ''' <summary>One row of a view: its values by position or by property name.</summary>
    Public Class ViewRecord
        Implements IRecord
        Private ReadOnly _names As IList(Of String)
        Private ReadOnly _values() As Object

        Friend Sub New(ByVal names As IList(Of String), ByVal values() As Object)
            _names = names
            _values = values
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return _values(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To _names.Count - 1
                    If String.Equals(_names(i), name, StringComparison.OrdinalIgnoreCase) Then Return _values(i)
                Next
                Throw New ArgumentException("No property " & name & " in the view")
            End Get
        End Property

        Private Function GetValue(ByVal index As Integer) As Object Implements IRecord.GetValue
            Return _values(index)
        End Function
    End Class

    Public Class XPView
        Inherits XPBindingListBase

        Private _session As Session
        Private _objectType As Type
        Private _criteria As CriteriaOperator
        Private _rows As List(Of ViewRecord)
        Private _types As Type()

        ''' <summary>
        ''' The public XPView refetches when its properties, sorting or top count change; here,
        ''' changing Properties, Sorting or TopReturnedRecords leaves cached rows as they are until
        ''' Session, ObjectType or Criteria is set.
        ''' </summary>
        Public ReadOnly Property Properties As New ViewPropertiesCollection()
        Public ReadOnly Property Sorting As New SortingCollection()
        Public Property TopReturnedRecords As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal session As Session, ByVal objectType As Type)
            _session = session
            _objectType = objectType
        End Sub

        Public Property Session As Session
            Get
                Return If(_session, Global.DevExpress.Xpo.Session.DefaultSession)
            End Get
            Set(ByVal value As Session)
                _session = value
                Reload()
            End Set
        End Property

        Public Property ObjectType As Type
            Get
                Return _objectType
            End Get
            Set(ByVal value As Type)
                _objectType = value
                Reload()
            End Set
        End Property

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(ByVal value As CriteriaOperator)
                _criteria = value
                Reload()
            End Set
        End Property

        Public Property CriteriaString As String
            Get
                Return CriteriaOperator.ToString(_criteria)
            End Get
            Set(ByVal value As String)
                Criteria = CriteriaOperator.Parse(value)
            End Set
        End Property

        Private Sub Reload()
            _rows = Nothing
            OnListChanged(ListChangedType.Reset, -1)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ViewRecord
            Get
                Return DirectCast(Items(index), ViewRecord)
            End Get
        End Property

        ''' <summary>Runs the view: one SELECT of the fetched expressions, grouped and sorted as the properties say.</summary>
        Protected Overrides ReadOnly Property Items As IList
            Get
                If _rows IsNot Nothing Then Return _rows
                _rows = New List(Of ViewRecord)
                If _objectType Is Nothing OrElse Properties.Count = 0 Then Return _rows
                Dim names As New List(Of String)
                For Each viewProperty As ViewProperty In Properties
                    names.Add(viewProperty.Name)
                Next
                _types = New Type(Properties.Count - 1) {}
                Try
                    LoadFromQuery(names)
                Catch ex As NotStoredException
                    _rows.Clear()
                    LoadFromObjects(names)
                End Try
                Return _rows
            End Get
        End Property

        Private Sub LoadFromQuery(ByVal names As List(Of String))
            Dim session As Session = Me.Session
            Dim info As XPClassInfo = session.GetClassInfo(_objectType)
            Dim builder As New SqlBuilder(info, TypeOf session.DataLayer Is SimpleDataLayer AndAlso DirectCast(session.DataLayer, SimpleDataLayer).IsSqlServer)
            Dim columns As New List(Of String), groupBy As New List(Of String), orderBy As New List(Of String)
            For i As Integer = 0 To Properties.Count - 1
                Dim expression As String = builder.Expression(Properties(i).Property, "", _types(i))
                columns.Add(expression)
                If Properties(i).Group Then groupBy.Add(expression)
            Next
            Dim where As String = builder.Where(_criteria)
            For Each sort As SortProperty In Sorting
                orderBy.Add(builder.Sort(sort))
            Next
            For i As Integer = 0 To Properties.Count - 1
                If Properties(i).Sorting <> SortDirection.None Then orderBy.Add(columns(i) & If(Properties(i).Sorting = SortDirection.Descending, " DESC", ""))
            Next
            Dim data As SelectedData = session.ExecuteQuery(builder.BuildSelect(columns, where, groupBy, orderBy, TopReturnedRecords), builder.Parameters)
            For Each row As SelectStatementResultRow In data.ResultSet(0).Rows
                Dim values(Properties.Count - 1) As Object
                For i As Integer = 0 To values.Length - 1
                    Dim reference As XPClassInfo = session.Dictionary.QueryClassInfo(_types(i))
                    values(i) = If(reference IsNot Nothing, session.GetObjectByKey(reference.ClassType, row.Values(i)), Coerce(row.Values(i), _types(i)))
                Next
                _rows.Add(New ViewRecord(names, values))
            Next
        End Sub

        ''' <summary>A view over members with no column: the objects are loaded and the expressions evaluated on them.</summary>
        Private Sub LoadFromObjects(ByVal names As List(Of String))
            Dim info As XPClassInfo = Session.GetClassInfo(_objectType)
            Dim objects As List(Of PersistentBase) = Session.LoadObjects(info, _criteria, Sorting, 0)
            Dim records As New List(Of Object())
            For Each item As PersistentBase In objects
                Dim values(Properties.Count - 1) As Object
                For i As Integer = 0 To values.Length - 1
                    values(i) = CriteriaEvaluator.Evaluate(item, Properties(i).Property)
                    If values(i) IsNot Nothing Then _types(i) = values(i).GetType()
                Next
                records.Add(values)
            Next
            For i As Integer = Properties.Count - 1 To 0 Step -1
                Dim index As Integer = i, direction As Integer = If(Properties(i).Sorting = SortDirection.Descending, -1, 1)
                If Properties(i).Sorting <> SortDirection.None Then records = records.OrderBy(Function(values) values(index), Comparer(Of Object).Create(Function(a, b) direction * CriteriaEvaluator.Compare(a, b))).ToList()
            Next
            For Each values As Object() In records.Take(If(TopReturnedRecords > 0, TopReturnedRecords, records.Count))
                _rows.Add(New ViewRecord(names, values))
            Next
        End Sub

        Public Overrides Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
            Dim columns As New List(Of PropertyDescriptor)
            For i As Integer = 0 To Properties.Count - 1
                columns.Add(New RecordPropertyDescriptor(Properties(i).Name, i, If(_types Is Nothing, Nothing, _types(i))))
            Next
            Return New PropertyDescriptorCollection(columns.ToArray())
        End Function
    End Class

    Public Class DataViewProperty
        Public ReadOnly Property Name As String
        Public ReadOnly Property ValueType As Type

        Public Sub New(ByVal name As String, ByVal valueType As Type)
            Me.Name = name
            Me.ValueType = valueType
        End Sub
    End Class

    Public Class DataViewRecord
        Implements IRecord
        Private ReadOnly _view As XPDataView
        Private ReadOnly _values() As Object

        Friend Sub New(ByVal view As XPDataView, ByVal values() As Object)
            _view = view
            _values = values
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return _values(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _values(_view.IndexOfProperty(name))
            End Get
        End Property

        Private Function GetValue(ByVal index As Integer) As Object Implements IRecord.GetValue
            Return _values(index)
        End Function
    End Class

    ''' <summary>Rows of a raw query; the properties name and type the result's columns by position.</summary>
    Public Class XPDataView
        Inherits XPBindingListBase

        Private ReadOnly _rows As New List(Of DataViewRecord)
        Public ReadOnly Property Properties As New List(Of DataViewProperty)

        Public Sub New()
        End Sub

        Public Sub New(ByVal dictionary As XPDictionary)
        End Sub

        Public Function AddProperty(ByVal name As String, ByVal valueType As Type) As DataViewProperty
            Dim added As New DataViewProperty(name, valueType)
            Properties.Add(added)
            Return added
        End Function

        ''' <summary>One property for each stored member of the class, in column order.</summary>
        Public Sub PopulateProperties(ByVal classInfo As XPClassInfo)
            For Each member As XPMemberInfo In classInfo.PersistentProperties
                Dim reference As XPClassInfo = member.ReferenceType
                AddProperty(member.Name, If(reference Is Nothing, member.MemberType, reference.KeyProperty.MemberType))
            Next
        End Sub

        Public Sub LoadData(ByVal data As SelectedData)
            _rows.Clear()
            For Each row As SelectStatementResultRow In data.ResultSet(0).Rows
                Dim values(Properties.Count - 1) As Object
                For i As Integer = 0 To Math.Min(values.Length, row.Values.Length) - 1
                    values(i) = Coerce(row.Values(i), Properties(i).ValueType)
                Next
                _rows.Add(New DataViewRecord(Me, values))
            Next
            OnListChanged(ListChangedType.Reset, -1)
        End Sub

        Friend Function IndexOfProperty(ByVal name As String) As Integer
            Return Properties.FindIndex(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides ReadOnly Property Items As IList
            Get
                Return _rows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DataViewRecord
            Get
                Return _rows(index)
            End Get
        End Property

        Public Overrides Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
            Dim columns As New List(Of PropertyDescriptor)
            For i As Integer = 0 To Properties.Count - 1
                columns.Add(New RecordPropertyDescriptor(Properties(i).Name, i, Properties(i).ValueType))
            Next
            Return New PropertyDescriptorCollection(columns.ToArray())
        End Function
    End Class
End Namespace
