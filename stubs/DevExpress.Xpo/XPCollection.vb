' Stand-in for DevExpress XPO: XPCollection, the objects of one class that meet a criteria in a sort
' order (loaded on first use), or the items of an association; a data source for grids and lookups.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    ''' <summary>
    ''' Keeps the objects of one class as a bindable list that is loaded on first read, then thrown
    ''' away with a Reset notice when the session, type, criteria, top count or sort order changes
    ''' afterwards. A plain collection asks the session for objects that match its criteria. An
    ''' association collection instead gathers the owner's saved items and adds unsaved objects
    ''' already pointing at the owner. It then drops any object marked for deletion or pointing
    ''' elsewhere. Filter narrows the loaded list in memory into the visible list that indexes and
    ''' binding events use, while Add and Remove keep the association's reference member in step.
    ''' </summary>
    Public Class SortProperty
        Public Property [Property] As CriteriaOperator
        Public Property Direction As SortingDirection

        Public Sub New(ByVal propertyName As String, ByVal direction As SortingDirection)
            Me.New(CriteriaOperator.Parse(propertyName), direction)
        End Sub

        Public Sub New(ByVal [property] As CriteriaOperator, ByVal direction As SortingDirection)
            Me.Property = [property]
            Me.Direction = direction
        End Sub
    End Class

    Public Class SortingCollection
        Inherits ObjectModel.Collection(Of SortProperty)
        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal sortProperties() As SortProperty)
            For Each sort As SortProperty In sortProperties
                If sort IsNot Nothing Then Add(sort)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SortProperty)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public MustInherit Class XPBaseCollection
        Inherits XPBindingListBase
        Implements ICancelAddNew

        Private _session As Session
        Private _objectType As Type
        Private _criteria As CriteriaOperator
        Private _filter As CriteriaOperator
        Private _topReturnedObjects As Integer
        Private _loaded As List(Of Object)
        Private _visible As List(Of Object)
        Private WithEvents _sorting As New SortingCollection()
        Private ReadOnly _owner As PersistentBase

        ''' <summary>For an association collection, the collection member of the owner.</summary>
        Friend ReadOnly AssociationMember As XPMemberInfo

        Protected Sub New(ByVal session As Session, ByVal objectType As Type, ByVal criteria As CriteriaOperator, ByVal sorting() As SortProperty)
            _session = session
            _objectType = objectType
            _criteria = criteria
            If sorting IsNot Nothing Then _sorting.AddRange(sorting)
        End Sub

        Protected Sub New(ByVal owner As PersistentBase, ByVal member As XPMemberInfo)
            Me.New(owner.Session, member.CollectionElementType, Nothing, Nothing)
            _owner = owner
            AssociationMember = member
        End Sub

        Public Property Session As Session
            Get
                Return If(_session, Global.DevExpress.Xpo.Session.DefaultSession)
            End Get
            Set(ByVal value As Session)
                _session = value
                Reset()
            End Set
        End Property

        Public Property ObjectType As Type
            Get
                Return _objectType
            End Get
            Set(ByVal value As Type)
                _objectType = value
                Reset()
            End Set
        End Property

        Public ReadOnly Property ObjectClassInfo As XPClassInfo
            Get
                Return Session.GetClassInfo(_objectType)
            End Get
        End Property

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(ByVal value As CriteriaOperator)
                _criteria = value
                Reset()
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

        ''' <summary>Hides the loaded objects that do not meet it, without reloading.</summary>
        Public Property Filter As CriteriaOperator
            Get
                Return _filter
            End Get
            Set(ByVal value As CriteriaOperator)
                _filter = value
                _visible = Nothing
                OnListChanged(ListChangedType.Reset, -1)
            End Set
        End Property

        Public ReadOnly Property Sorting As SortingCollection
            Get
                Return _sorting
            End Get
        End Property

        Public Property TopReturnedObjects As Integer
            Get
                Return _topReturnedObjects
            End Get
            Set(ByVal value As Integer)
                _topReturnedObjects = value
                Reset()
            End Set
        End Property

        Public Property DeleteObjectOnRemove As Boolean
        ''' <summary>
        ''' Left unset, this stays Nothing here, and GetItemProperties then shows the class's own
        ''' public properties without collections; the public XPO collection instead reports a
        ''' generated default list of property names.
        ''' </summary>
        Public Property DisplayableProperties As String

        Private Sub SortingChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _sorting.Changed
            Reset()
        End Sub

        Private Sub Reset()
            If _loaded Is Nothing Then Return
            _loaded = Nothing
            _visible = Nothing
            OnListChanged(ListChangedType.Reset, -1)
        End Sub

        Private ReadOnly Property Loaded As List(Of Object)
            Get
                If _loaded Is Nothing Then
                    _loaded = New List(Of Object)
                    RemoveHandler Session.ObjectDeleted, AddressOf SessionObjectDeleted
                    AddHandler Session.ObjectDeleted, AddressOf SessionObjectDeleted
                    If _owner IsNot Nothing Then
                        Dim reference As XPMemberInfo = AssociationMember.GetAssociatedMember()
                        If Not _owner.Session.IsNewObject(_owner) Then
                            _loaded.AddRange(Session.LoadObjects(ObjectClassInfo, New BinaryOperator(New OperandProperty(reference.Name), New OperandValue(_owner), BinaryOperatorType.Equal), _sorting, 0))
                        End If
                        ' Items pointed at the owner in this session but not saved yet belong here too.
                        For Each pending As PersistentBase In Session.GetObjectsToSave()
                            If _objectType.IsInstanceOfType(pending) AndAlso reference.GetValue(pending) Is _owner AndAlso Not _loaded.Contains(pending) Then _loaded.Add(pending)
                        Next
                        _loaded.RemoveAll(Function(item) Session.IsObjectToDelete(item) OrElse reference.GetValue(item) IsNot _owner)
                    ElseIf _objectType IsNot Nothing Then
                        _loaded.AddRange(Session.LoadObjects(ObjectClassInfo, _criteria, _sorting, _topReturnedObjects))
                    End If
                End If
                Return _loaded
            End Get
        End Property

        Protected Overrides ReadOnly Property Items As IList
            Get
                If _visible Is Nothing Then
                    _visible = Loaded.FindAll(Function(item) _filter Is Nothing OrElse CriteriaParser.IsTrue(CriteriaEvaluator.Evaluate(item, _filter)))
                End If
                Return _visible
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>The loaded object with this key, or Nothing.</summary>
        Public Function Lookup(ByVal key As Object) As Object
            For Each candidate As PersistentBase In Loaded
                If CriteriaEvaluator.Compare(candidate.ClassInfo.KeyProperty.GetValue(candidate), key) = 0 Then Return candidate
            Next
            Return Nothing
        End Function

        ''' <summary>Adds an object; in an association it also points the object's reference at the owner.</summary>
        Public Overrides Function Add(ByVal newObject As Object) As Integer
            If Not Loaded.Contains(newObject) Then
                Loaded.Add(newObject)
                _visible = Nothing
                OnListChanged(ListChangedType.ItemAdded, Items.IndexOf(newObject))
            End If
            If _owner IsNot Nothing Then
                Dim reference As XPMemberInfo = AssociationMember.GetAssociatedMember()
                If reference.GetValue(newObject) IsNot _owner Then reference.SetValue(newObject, _owner)
            End If
            Return Items.IndexOf(newObject)
        End Function

        Public Overrides Sub Remove(ByVal theObject As Object)
            Dim index As Integer = Items.IndexOf(theObject)
            If Not Loaded.Remove(theObject) Then Return
            _visible = Nothing
            OnListChanged(ListChangedType.ItemDeleted, index)
            If _owner IsNot Nothing Then
                Dim reference As XPMemberInfo = AssociationMember.GetAssociatedMember()
                If reference.GetValue(theObject) Is _owner Then reference.SetValue(theObject, Nothing)
            End If
            If theObject Is _addedNew Then
                _addedNew = Nothing
                If Session.IsNewObject(theObject) Then Session.Delete(theObject)
            End If
            If DeleteObjectOnRemove Then Session.Delete(theObject)
        End Sub

        Private Sub SessionObjectDeleted(ByVal sender As Object, ByVal e As EventArgs)
            If _loaded Is Nothing OrElse Not _loaded.Contains(sender) Then Return
            Dim index As Integer = Items.IndexOf(sender)
            _loaded.Remove(sender)
            _visible = Nothing
            If index >= 0 Then OnListChanged(ListChangedType.ItemDeleted, index)
        End Sub

        Friend Sub AssociatedItemChanged(ByVal item As PersistentBase, ByVal added As Boolean)
            If _loaded Is Nothing Then Return
            If added AndAlso Not _loaded.Contains(item) Then
                _loaded.Add(item)
            ElseIf Not added Then
                _loaded.Remove(item)
            End If
            _visible = Nothing
            OnListChanged(ListChangedType.Reset, -1)
        End Sub

        Protected Overrides ReadOnly Property CanAdd As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function AddNew() As Object
            Dim created As Object = ObjectClassInfo.CreateNewObject(Session)
            Add(created)
            _addedNew = created
            Return created
        End Function

        ' The object AddNew gave, until it is kept (EndNew) or given up (CancelNew, or removed as a binding source
        ' gives it up): given up, it leaves the collection and its session, and is never saved.
        Private _addedNew As Object

        Private Sub CancelNew(ByVal itemIndex As Integer) Implements ICancelAddNew.CancelNew
            If _addedNew IsNot Nothing AndAlso itemIndex >= 0 AndAlso itemIndex < Items.Count AndAlso Items(itemIndex) Is _addedNew Then Remove(_addedNew)
        End Sub

        Private Sub EndNew(ByVal itemIndex As Integer) Implements ICancelAddNew.EndNew
            If itemIndex >= 0 AndAlso itemIndex < Items.Count AndAlso Items(itemIndex) Is _addedNew Then _addedNew = Nothing
        End Sub

        ''' <summary>The columns: the class's own public properties, or those DisplayableProperties names.</summary>
        Public Overrides Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
            Dim shown As New List(Of PropertyDescriptor)
            Dim names As String() = If(String.IsNullOrEmpty(DisplayableProperties), Nothing, DisplayableProperties.Split(";"c))
            For Each prop As PropertyDescriptor In TypeDescriptor.GetProperties(_objectType)
                If names IsNot Nothing AndAlso Array.IndexOf(names, prop.Name) < 0 Then Continue For
                If names Is Nothing AndAlso (prop.ComponentType Is GetType(PersistentBase) OrElse prop.ComponentType Is GetType(XPLiteObject) OrElse GetType(XPBaseCollection).IsAssignableFrom(prop.PropertyType)) Then Continue For
                shown.Add(prop)
            Next
            Return New PropertyDescriptorCollection(shown.ToArray())
        End Function
    End Class

    Public Class XPCollection
        Inherits XPBaseCollection

        Public Sub New()
            MyBase.New(Nothing, Nothing, Nothing, Nothing)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Friend Sub New(ByVal owner As PersistentBase, ByVal member As XPMemberInfo)
            MyBase.New(owner, member)
        End Sub
    End Class

    Public Class XPCollection(Of T)
        Inherits XPBaseCollection
        Implements IEnumerable(Of T)

        Public Sub New()
            MyBase.New(Nothing, GetType(T), Nothing, Nothing)
        End Sub

        Public Sub New(ByVal session As Session)
            MyBase.New(session, GetType(T), Nothing, Nothing)
        End Sub

        Public Sub New(ByVal session As Session, ByVal criteria As CriteriaOperator, ByVal ParamArray sortProperties() As SortProperty)
            MyBase.New(session, GetType(T), criteria, sortProperties)
        End Sub

        Public Sub New(ByVal criteria As CriteriaOperator, ByVal ParamArray sortProperties() As SortProperty)
            MyBase.New(Nothing, GetType(T), criteria, sortProperties)
        End Sub

        Friend Sub New(ByVal owner As PersistentBase, ByVal member As XPMemberInfo)
            MyBase.New(owner, member)
        End Sub

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return DirectCast(ItemAt(index), T)
            End Get
        End Property

        Public Shadows Function Lookup(ByVal key As Object) As T
            Return DirectCast(MyBase.Lookup(key), T)
        End Function

        Public Overloads Function Add(ByVal newObject As T) As Integer
            Return MyBase.Add(newObject)
        End Function

        Public Overloads Sub Remove(ByVal theObject As T)
            MyBase.Remove(theObject)
        End Sub

        Public Shadows Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.Cast(Of T)().ToList().GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.Xpo
    ''' <summary>The arguments of a collection change; the program names the type in a handler it never attaches.</summary>
    Public Class XPCollectionChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace
