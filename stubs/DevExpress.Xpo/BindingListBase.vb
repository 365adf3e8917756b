' Stand-in for DevExpress XPO: what XPCollection, XPView and XPDataView share as data sources of grids and
' lookups (IBindingList with change notification, ITypedList for the columns, designer initialisation).
Imports System.ComponentModel
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    Public MustInherit Class XPBindingListBase
        Inherits Component
        Implements IBindingList, ITypedList, ISupportInitialize

        Public Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged

        ''' <summary>The rows shown, loaded on first use.</summary>
        Protected MustOverride ReadOnly Property Items As IList
        Public MustOverride Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties

        Public Overridable Function GetListName(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return String.Empty
        End Function

        Protected Sub OnListChanged(ByVal type As ListChangedType, ByVal index As Integer)
            RaiseEvent ListChanged(Me, New ListChangedEventArgs(type, index))
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection.Count
            Get
                Return Items.Count
            End Get
        End Property

        Protected Function ItemAt(ByVal index As Integer) As Object
            Return Items(index)
        End Function

        Private Property IListItem(ByVal index As Integer) As Object Implements IList.Item
            Get
                Return Items(index)
            End Get
            Set(ByVal value As Object)
                Throw New NotSupportedException()
            End Set
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Function IndexOf(ByVal value As Object) As Integer Implements IList.IndexOf
            Return Items.IndexOf(value)
        End Function

        Public Function Contains(ByVal value As Object) As Boolean Implements IList.Contains
            Return Items.Contains(value)
        End Function

        Public Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
            Items.CopyTo(array, index)
        End Sub

        Public Overridable Function Add(ByVal value As Object) As Integer Implements IList.Add
            Throw New NotSupportedException()
        End Function

        Public Overridable Sub Remove(ByVal value As Object) Implements IList.Remove
            Throw New NotSupportedException()
        End Sub

        Private Sub RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
            Remove(Items(index))
        End Sub

        Private Sub Insert(ByVal index As Integer, ByVal value As Object) Implements IList.Insert
            Add(value)
        End Sub

        Private Sub Clear() Implements IList.Clear
            For Each item As Object In New ArrayList(Items)
                Remove(item)
            Next
        End Sub

        Public Overridable Function AddNew() As Object Implements IBindingList.AddNew
            Throw New NotSupportedException()
        End Function

        Protected Overridable ReadOnly Property CanAdd As Boolean
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
            Get
                Return CanAdd
            End Get
        End Property

        Private ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
            Get
                Return CanAdd
            End Get
        End Property

        Private ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
            Get
                Return CanAdd
            End Get
        End Property

        Private ReadOnly Property IsReadOnly As Boolean Implements IList.IsReadOnly
            Get
                Return Not CanAdd
            End Get
        End Property

        Private ReadOnly Property IsFixedSize As Boolean Implements IList.IsFixedSize
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
            Get
                Return True
            End Get
        End Property

        Private ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' In this stub the list cannot be sorted: SupportsSorting is False and ApplySort throws
        ''' NotSupportedException. XPO's XPCollection takes a sort from a bound grid through
        ''' IBindingList.ApplySort.
        ''' </summary>
        Private ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
            Get
                Return ListSortDirection.Ascending
            End Get
        End Property

        Private ReadOnly Property IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Return Me
            End Get
        End Property

        Private Sub AddIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.AddIndex
        End Sub

        Private Sub ApplySort(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection) Implements IBindingList.ApplySort
            Throw New NotSupportedException()
        End Sub

        ' The index of the first row whose property holds the key, or -1.
        Private Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
            For i As Integer = 0 To Items.Count - 1
                If Object.Equals([property].GetValue(Items(i)), key) Then Return i
            Next
            Return -1
        End Function

        Private Sub RemoveIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.RemoveIndex
        End Sub

        Private Sub RemoveSort() Implements IBindingList.RemoveSort
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A column of a view or data view: reads the value at its position in a record.</summary>
    Friend Class RecordPropertyDescriptor
        Inherits PropertyDescriptor
        Private ReadOnly _index As Integer
        Private ReadOnly _type As Type

        Public Sub New(ByVal name As String, ByVal index As Integer, ByVal type As Type, ByVal ParamArray attributes() As Attribute)
            MyBase.New(name, attributes)
            _index = index
            _type = If(type, GetType(Object))
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return GetType(Object())
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return _type
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return DirectCast(component, IRecord).GetValue(_index)
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            Throw New NotSupportedException()
        End Sub

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>The properties of persistent objects, as bindings and grids see them.</summary>
    Friend Class PersistentTypeDescriptionProvider
        Inherits TypeDescriptionProvider

        Public Sub New()
            MyBase.New(TypeDescriptor.GetProvider(GetType(Object)))
        End Sub

        Public Overrides Function GetTypeDescriptor(ByVal objectType As Type, ByVal instance As Object) As ICustomTypeDescriptor
            Return New PersistentTypeDescriptor(MyBase.GetTypeDescriptor(objectType, instance), objectType)
        End Function
    End Class

    Friend Class PersistentTypeDescriptor
        Inherits CustomTypeDescriptor

        Private ReadOnly _type As Type

        Public Sub New(ByVal parent As ICustomTypeDescriptor, ByVal type As Type)
            MyBase.New(parent)
            _type = type
        End Sub

        ' Its classes are shared by every dictionary.
        Private Shared ReadOnly Dictionary As New XPDictionary()

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return Wrap(MyBase.GetProperties(), Nothing, _type)
        End Function

        Public Overrides Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection
            Return Wrap(MyBase.GetProperties(attributes), attributes, _type)
        End Function

        ' A reference also gives "Reference!" (the object) and "Reference!Key" (its key), and the object gives "This"
        ' (itself), as XPO names them.
        Private Shared Function Wrap(ByVal properties As PropertyDescriptorCollection, ByVal attributes() As Attribute, ByVal type As Type) As PropertyDescriptorCollection
            Dim wrapped As New List(Of PropertyDescriptor)
            For Each p As PropertyDescriptor In properties
                Dim prop As New ObjectPropertyDescriptor(p)
                wrapped.Add(prop)
                Dim referenced As XPClassInfo = Dictionary.QueryClassInfo(p.PropertyType)
                If referenced Is Nothing Then Continue For
                wrapped.AddRange(New PropertyDescriptor() {New ReferencePropertyDescriptor(p.Name & "!", prop, Nothing), New ReferencePropertyDescriptor(p.Name & "!Key", prop, referenced.KeyProperty)}.Where(Function(r) attributes Is Nothing OrElse r.Attributes.Contains(attributes)))
            Next
            Dim this As New ThisPropertyDescriptor(type)
            If attributes Is Nothing OrElse this.Attributes.Contains(attributes) Then wrapped.Add(this)
            Return New PropertyDescriptorCollection(wrapped.ToArray())
        End Function
    End Class

    ''' <summary>A persistent property: an empty value (DBNull, which Mono's bindings write for an empty editor) is written as Nothing.</summary>
    Friend Class ObjectPropertyDescriptor
        Inherits PropertyDescriptor
        Private ReadOnly _inner As PropertyDescriptor

        Public Sub New(ByVal inner As PropertyDescriptor)
            MyBase.New(inner)
            _inner = inner
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return _inner.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return _inner.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return _inner.PropertyType
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return _inner.GetValue(component)
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            TryCast(component, PersistentBase)?.BeginEdit()
            _inner.SetValue(component, If(IsDBNull(value), Nothing, value))
        End Sub

        Public Overrides Sub AddValueChanged(ByVal component As Object, ByVal handler As EventHandler)
            _inner.AddValueChanged(component, handler)
        End Sub

        Public Overrides Sub RemoveValueChanged(ByVal component As Object, ByVal handler As EventHandler)
            _inner.RemoveValueChanged(component, handler)
        End Sub

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return _inner.CanResetValue(component)
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
            _inner.ResetValue(component)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return _inner.ShouldSerializeValue(component)
        End Function
    End Class

    ''' <summary>"Reference!" (the referenced object) or, given the key member, "Reference!Key" (its key; set, it points
    ''' the reference at the object with that key).</summary>
    Friend Class ReferencePropertyDescriptor
        Inherits PropertyDescriptor
        Private ReadOnly _reference As PropertyDescriptor
        Private ReadOnly _key As XPMemberInfo

        Public Sub New(ByVal name As String, ByVal reference As PropertyDescriptor, ByVal key As XPMemberInfo)
            MyBase.New(name, New Attribute() {BrowsableAttribute.No})
            _reference = reference
            _key = key
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return _reference.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return _reference.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return If(_key Is Nothing, _reference.PropertyType, _key.MemberType)
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Dim referenced As Object = _reference.GetValue(component)
            If _key Is Nothing OrElse referenced Is Nothing Then Return referenced
            Return _key.GetValue(referenced)
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            If _key IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then value = DirectCast(component, PersistentBase).Session.GetObjectByKey(_key.Owner.ClassType, value)
            _reference.SetValue(component, value)
        End Sub

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>"This": the persistent object itself, read-only as a record's column is.</summary>
    Friend Class ThisPropertyDescriptor
        Inherits RecordPropertyDescriptor

        Public Sub New(ByVal type As Type)
            MyBase.New("This", -1, type, BrowsableAttribute.No)
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return PropertyType
            End Get
        End Property

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return component
        End Function
    End Class

    Friend Interface IRecord
        Function GetValue(ByVal index As Integer) As Object
    End Interface
End Namespace
