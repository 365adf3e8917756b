' Stand-in for DevExpress XPO metadata: what a persistent class maps to (table, columns, key, references,
' association collections, aliases), read from its attributes by reflection.
Imports System.Reflection
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo.Metadata

    Public Class XPDictionary
        ''' <summary>
        ''' Shared by every XPDictionary instance, so all dictionaries hand out the same XPClassInfo
        ''' for a type, whereas each XPO dictionary keeps its own.
        ''' </summary>
        Private Shared ReadOnly _classes As New Dictionary(Of Type, XPClassInfo)

        Public Function GetClassInfo(ByVal type As Type) As XPClassInfo
            SyncLock _classes
                Dim info As XPClassInfo = Nothing
                If Not _classes.TryGetValue(type, info) Then
                    info = New XPClassInfo(type, Me)
                    _classes(type) = info
                    info.ReadMembers(Me)
                End If
                Return info
            End SyncLock
        End Function

        Public Function QueryClassInfo(ByVal type As Type) As XPClassInfo
            If type Is Nothing OrElse Not GetType(PersistentBase).IsAssignableFrom(type) Then Return Nothing
            Return GetClassInfo(type)
        End Function
    End Class

    Public Class XPClassInfo
        Private ReadOnly _members As New List(Of XPMemberInfo)
        Private ReadOnly _byName As New Dictionary(Of String, XPMemberInfo)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property ClassType As Type
        Public ReadOnly Property TableName As String
        Public Property KeyProperty As XPMemberInfo
        Public ReadOnly Property Dictionary As XPDictionary

        Friend Sub New(ByVal type As Type, ByVal dictionary As XPDictionary)
            ClassType = type
            Me.Dictionary = dictionary
            ' The table is always the class name; a Persistent attribute on the class, which XPO
            ' takes as the table name, is not read here.
            TableName = type.Name
        End Sub

        Public ReadOnly Property Members As IList(Of XPMemberInfo)
            Get
                Return _members
            End Get
        End Property

        ''' <summary>The members stored in the table's columns, key first.</summary>
        Public ReadOnly Property PersistentProperties As IList(Of XPMemberInfo)
            Get
                Return _members.FindAll(Function(m) m.IsPersistent)
            End Get
        End Property

        Public Function FindMember(ByVal name As String) As XPMemberInfo
            Dim member As XPMemberInfo = Nothing
            _byName.TryGetValue(name, member)
            Return member
        End Function

        Public Function GetMember(ByVal name As String) As XPMemberInfo
            Dim member As XPMemberInfo = FindMember(name)
            ' XPO throws PropertyMissingException for an unknown member; this stub throws
            ' ArgumentException instead.
            If member Is Nothing Then Throw New ArgumentException("Member " & name & " not found in " & ClassType.Name)
            Return member
        End Function

        Public Function CreateNewObject(ByVal session As Session) As Object
            Return Activator.CreateInstance(ClassType, session)
        End Function

        ''' <summary>
        ''' A class with no Key member is left with KeyProperty Nothing and no error, unlike XPO,
        ''' which throws KeyPropertyAbsentException.
        ''' </summary>
        Friend Sub ReadMembers(ByVal dictionary As XPDictionary)
            Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly
            Dim type As Type = ClassType
            While type IsNot Nothing AndAlso type IsNot GetType(XPLiteObject) AndAlso type IsNot GetType(PersistentBase) AndAlso type IsNot GetType(Object)
                For Each prop As PropertyInfo In type.GetProperties(flags)
                    If prop.GetIndexParameters().Length > 0 OrElse _byName.ContainsKey(prop.Name) Then Continue For
                    Add(New XPMemberInfo(Me, prop, prop.PropertyType, dictionary))
                Next
                For Each field As FieldInfo In type.GetFields(flags)
                    If _byName.ContainsKey(field.Name) OrElse Not (field.IsPublic OrElse field.IsDefined(GetType(PersistentAttribute), True) OrElse field.IsDefined(GetType(KeyAttribute), True)) Then Continue For
                    Add(New XPMemberInfo(Me, field, field.FieldType, dictionary))
                Next
                type = type.BaseType
            End While
            ' The key goes first, so that inserts and selects list it first.
            If KeyProperty IsNot Nothing Then
                _members.Remove(KeyProperty)
                _members.Insert(0, KeyProperty)
            End If
        End Sub

        Private Sub Add(ByVal member As XPMemberInfo)
            If member.IsKey Then KeyProperty = member
            _members.Add(member)
            _byName(member.Name) = member
        End Sub
    End Class

    Public Class XPMemberInfo
        Private ReadOnly _member As MemberInfo
        Private ReadOnly _dictionary As XPDictionary
        Private _aliasCriteria As CriteriaOperator

        Public ReadOnly Property Owner As XPClassInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MemberType As Type
        Public ReadOnly Property MappingField As String
        Public ReadOnly Property IsKey As Boolean
        Public ReadOnly Property IsAutoGenerate As Boolean
        Public ReadOnly Property IsPersistent As Boolean
        Public ReadOnly Property IsAlias As Boolean
        Public ReadOnly Property IsAssociationList As Boolean
        Public ReadOnly Property IsAggregated As Boolean
        Public ReadOnly Property AssociationName As String
        Public ReadOnly Property CollectionElementType As Type
        Public ReadOnly Property AliasExpression As String

        Friend Sub New(ByVal owner As XPClassInfo, ByVal member As MemberInfo, ByVal memberType As Type, ByVal dictionary As XPDictionary)
            Me.Owner = owner
            _member = member
            _dictionary = dictionary
            Name = member.Name
            Me.MemberType = memberType
            Dim persistent As PersistentAttribute = Attribute(Of PersistentAttribute)()
            MappingField = If(persistent IsNot Nothing AndAlso persistent.MapTo IsNot Nothing, persistent.MapTo, member.Name)
            Dim key As KeyAttribute = Attribute(Of KeyAttribute)()
            IsKey = key IsNot Nothing
            IsAutoGenerate = IsKey AndAlso key.AutoGenerate
            Dim association As AssociationAttribute = Attribute(Of AssociationAttribute)()
            If association IsNot Nothing Then AssociationName = association.Name
            IsAggregated = Attribute(Of AggregatedAttribute)() IsNot Nothing
            Dim aliasAttribute As PersistentAliasAttribute = Attribute(Of PersistentAliasAttribute)()
            If aliasAttribute IsNot Nothing Then
                IsAlias = True
                AliasExpression = aliasAttribute.AliasExpression
            ElseIf GetType(XPBaseCollection).IsAssignableFrom(memberType) Then
                IsAssociationList = association IsNot Nothing
                If IsAssociationList Then CollectionElementType = If(association.ElementType, If(memberType.IsGenericType, memberType.GetGenericArguments()(0), Nothing))
            ElseIf Attribute(Of NonPersistentAttribute)() Is Nothing AndAlso IsStorable(memberType) Then
                Dim prop As PropertyInfo = TryCast(member, PropertyInfo)
                If prop Is Nothing Then
                    IsPersistent = True
                Else
                    Dim getter As MethodInfo = prop.GetGetMethod(True)
                    IsPersistent = (persistent IsNot Nothing OrElse IsKey) OrElse (getter IsNot Nothing AndAlso getter.IsPublic AndAlso prop.GetSetMethod(False) IsNot Nothing)
                End If
            End If
        End Sub

        Private Function Attribute(Of T As System.Attribute)() As T
            Dim found() As Object = _member.GetCustomAttributes(GetType(T), True)
            Return If(found.Length = 0, Nothing, DirectCast(found(0), T))
        End Function

        Private Shared Function IsStorable(ByVal type As Type) As Boolean
            Dim inner As Type = If(Nullable.GetUnderlyingType(type), type)
            Return inner.IsPrimitive OrElse inner.IsEnum OrElse inner Is GetType(String) OrElse inner Is GetType(Decimal) OrElse inner Is GetType(Date) OrElse
                inner Is GetType(Guid) OrElse inner Is GetType(TimeSpan) OrElse inner Is GetType(Byte()) OrElse GetType(PersistentBase).IsAssignableFrom(inner)
        End Function

        ''' <summary>The class a reference member points at, or Nothing.</summary>
        Public ReadOnly Property ReferenceType As XPClassInfo
            Get
                Return If(IsPersistent, _dictionary.QueryClassInfo(MemberType), Nothing)
            End Get
        End Property

        Public ReadOnly Property IsReadOnly As Boolean
            Get
                Dim prop As PropertyInfo = TryCast(_member, PropertyInfo)
                Return prop IsNot Nothing AndAlso Not prop.CanWrite
            End Get
        End Property

        Public ReadOnly Property AliasCriteria As CriteriaOperator
            Get
                If _aliasCriteria Is Nothing AndAlso IsAlias Then _aliasCriteria = CriteriaOperator.Parse(AliasExpression)
                Return _aliasCriteria
            End Get
        End Property

        ''' <summary>For an association collection: the reference member of the item class on the other end.</summary>
        Public Function GetAssociatedMember() As XPMemberInfo
            Dim items As XPClassInfo = _dictionary.GetClassInfo(CollectionElementType)
            For Each candidate As XPMemberInfo In items.Members
                If candidate.AssociationName = AssociationName AndAlso candidate.ReferenceType IsNot Nothing Then Return candidate
            Next
            Throw New InvalidOperationException("Association " & AssociationName & " has no reference in " & items.ClassType.Name)
        End Function

        Public Function GetValue(ByVal target As Object) As Object
            Dim prop As PropertyInfo = TryCast(_member, PropertyInfo)
            If prop IsNot Nothing Then Return prop.GetValue(target, Nothing)
            Return DirectCast(_member, FieldInfo).GetValue(target)
        End Function

        Public Sub SetValue(ByVal target As Object, ByVal value As Object)
            Dim prop As PropertyInfo = TryCast(_member, PropertyInfo)
            If prop Is Nothing Then
                DirectCast(_member, FieldInfo).SetValue(target, value)
            ElseIf prop.CanWrite Then
                prop.SetValue(target, value, Nothing)
            Else
                Throw New InvalidOperationException(Name & " is read-only")
            End If
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace

Namespace DevExpress.Xpo.Metadata.Helpers
    Public Class MemberInfoCollection
        Inherits List(Of XPMemberInfo)
        Public ReadOnly Property ClassInfo As XPClassInfo

        Public Sub New(ByVal classInfo As XPClassInfo)
            Me.ClassInfo = classInfo
        End Sub
    End Class
End Namespace
