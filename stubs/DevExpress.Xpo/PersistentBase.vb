' Stand-in for DevExpress XPO: the base of persistent classes (XPLiteObject), its change tracking,
' association collections, Evaluate and the FieldsClass pattern for criteria operands.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    Public Enum ObjectChangeReason
        PropertyChanged
        Reset
    End Enum

    Public Class ObjectChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Reason As ObjectChangeReason
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property OldValue As Object
        Public ReadOnly Property NewValue As Object

        Public Sub New(ByVal reason As ObjectChangeReason, ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
            Me.Reason = reason
            Me.PropertyName = propertyName
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
    End Class

    Public Delegate Sub ObjectChangeEventHandler(ByVal sender As Object, ByVal e As ObjectChangeEventArgs)

    <ComponentModel.TypeDescriptionProvider(GetType(PersistentTypeDescriptionProvider))>
    Public MustInherit Class PersistentBase
        Implements ComponentModel.INotifyPropertyChanged, ComponentModel.IEditableObject

        Private ReadOnly _session As Session
        Private ReadOnly _collections As New Dictionary(Of String, XPBaseCollection)
        ''' <summary>Set while the session fills the object from its row: no change is recorded then.</summary>
        Protected Friend IsLoading As Boolean

        Public Event Changed As ObjectChangeEventHandler
        Public Event PropertyChanged As ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub New()
            Me.New(Nothing)
        End Sub

        Protected Sub New(ByVal session As Session)
            _session = If(session, Global.DevExpress.Xpo.Session.DefaultSession)
            If _session.IsObjectsLoading Then
                IsLoading = True
            Else
                _session.RegisterNewObject(Me)
                AfterConstruction()
            End If
        End Sub

        Protected Sub New(ByVal session As Session, ByVal classInfo As XPClassInfo)
            Me.New(session)
        End Sub

        Public ReadOnly Property Session As Session
            Get
                Return _session
            End Get
        End Property

        Public ReadOnly Property ClassInfo As XPClassInfo
            Get
                Return _session.GetClassInfo(Me.GetType())
            End Get
        End Property

        Public Overridable Sub AfterConstruction()
        End Sub

        ' A bound editor or grid edits the object between BeginEdit and EndEdit; EndEdit saves it (in a unit of
        ' work, marks it to save), so a property that records no change of its own is saved too. A commit that
        ' writes the object writes its edit too, so an edit it finds open has nothing left to save.
        Friend IsEditing As Boolean

        Public Sub BeginEdit() Implements ComponentModel.IEditableObject.BeginEdit
            IsEditing = True
        End Sub

        Public Sub EndEdit() Implements ComponentModel.IEditableObject.EndEdit
            If Not IsEditing Then Return
            IsEditing = False
            _session.Save(Me)
        End Sub

        Public Sub CancelEdit() Implements ComponentModel.IEditableObject.CancelEdit
            IsEditing = False
        End Sub

        Protected Friend Overridable Sub OnSaving()
        End Sub

        Protected Friend Overridable Sub OnDeleting()
        End Sub

        Protected Overridable Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
            RaiseEvent Changed(Me, New ObjectChangeEventArgs(ObjectChangeReason.PropertyChanged, propertyName, oldValue, newValue))
            RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>Stores a new value in the field and records the change; keeps association collections in step.</summary>
        Protected Function SetPropertyValue(Of T)(ByVal propertyName As String, ByRef propertyValueHolder As T, ByVal newValue As T) As Boolean
            If Equals(propertyValueHolder, newValue) Then Return False
            Dim oldValue As T = propertyValueHolder
            propertyValueHolder = newValue
            If IsLoading Then Return True
            If TypeOf oldValue Is PersistentBase OrElse TypeOf newValue Is PersistentBase Then
                Dim member As XPMemberInfo = ClassInfo.FindMember(propertyName)
                If member IsNot Nothing AndAlso member.AssociationName IsNot Nothing Then
                    If oldValue IsNot Nothing Then DirectCast(CObj(oldValue), PersistentBase).AssociatedCollectionChanged(member.AssociationName, Me, False)
                    If newValue IsNot Nothing Then DirectCast(CObj(newValue), PersistentBase).AssociatedCollectionChanged(member.AssociationName, Me, True)
                End If
            End If
            _session.MarkChanged(Me)
            OnChanged(propertyName, oldValue, newValue)
            Return True
        End Function

        Friend Sub AssociatedCollectionChanged(ByVal associationName As String, ByVal item As PersistentBase, ByVal added As Boolean)
            For Each collection As XPBaseCollection In _collections.Values
                If collection.AssociationMember.AssociationName = associationName Then collection.AssociatedItemChanged(item, added)
            Next
        End Sub

        ''' <summary>The items of an association collection property: those whose reference points at this object.</summary>
        Protected Function GetCollection(Of T)(ByVal propertyName As String) As XPCollection(Of T)
            Dim collection As XPBaseCollection = Nothing
            If Not _collections.TryGetValue(propertyName, collection) Then
                collection = New XPCollection(Of T)(Me, ClassInfo.GetMember(propertyName))
                _collections(propertyName) = collection
            End If
            Return DirectCast(collection, XPCollection(Of T))
        End Function

        Protected Function GetCollection(ByVal propertyName As String) As XPCollection
            Dim collection As XPBaseCollection = Nothing
            If Not _collections.TryGetValue(propertyName, collection) Then
                collection = New XPCollection(Me, ClassInfo.GetMember(propertyName))
                _collections(propertyName) = collection
            End If
            Return DirectCast(collection, XPCollection)
        End Function

        Public Sub SetMemberValue(ByVal propertyName As String, ByVal newValue As Object)
            Dim member As XPMemberInfo = ClassInfo.GetMember(propertyName)
            Dim oldValue As Object = member.GetValue(Me)
            member.SetValue(Me, newValue)
            If Not IsLoading AndAlso Not Equals(oldValue, newValue) Then
                _session.MarkChanged(Me)
                OnChanged(propertyName, oldValue, newValue)
            End If
        End Sub

        ''' <summary>Evaluates an expression (such as an aggregate over a collection) against this object.</summary>
        Public Function Evaluate(ByVal expression As CriteriaOperator) As Object
            Return CriteriaEvaluator.Evaluate(Me, expression)
        End Function

        Public Overridable Sub Save()
            _session.Save(Me)
        End Sub

        Public Overridable Sub Delete()
            _session.Delete(Me)
        End Sub

        ''' <summary>
        ''' Base of the generated classes whose properties give criteria operands (paths from a start); made
        ''' for a reference property, it is itself the operand of that reference.
        ''' </summary>
        Public Class FieldsClass
            Inherits OperandProperty

            Public Sub New()
            End Sub

            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            Protected Function GetNestedName(ByVal propertyName As String) As String
                If String.IsNullOrEmpty(Me.PropertyName) Then Return propertyName
                Return Me.PropertyName & "." & propertyName
            End Function
        End Class
    End Class

    ''' <summary>A persistent class with a key of its own and no extra service columns.</summary>
    Public MustInherit Class XPLiteObject
        Inherits PersistentBase

        Protected Sub New()
            MyBase.New()
        End Sub

        Protected Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Protected Sub New(ByVal session As Session, ByVal classInfo As XPClassInfo)
            MyBase.New(session, classInfo)
        End Sub
    End Class
End Namespace
