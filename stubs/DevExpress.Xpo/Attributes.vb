' Stand-in for DevExpress XPO: the attributes that map persistent classes to tables and columns.
Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field Or AttributeTargets.Class, Inherited:=True)>
    Public Class PersistentAttribute
        Inherits Attribute
        Public ReadOnly Property MapTo As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal mapTo As String)
            Me.MapTo = mapTo
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field Or AttributeTargets.Class, Inherited:=True)>
    Public Class NonPersistentAttribute
        Inherits Attribute
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class KeyAttribute
        Inherits Attribute
        Public Property AutoGenerate As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal autoGenerate As Boolean)
            Me.AutoGenerate = autoGenerate
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class SizeAttribute
        Inherits Attribute
        Public Const Unlimited As Integer = -1
        Public ReadOnly Property Size As Integer

        Public Sub New(ByVal size As Integer)
            Me.Size = size
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class AssociationAttribute
        Inherits Attribute
        Public ReadOnly Property Name As String
        Public ReadOnly Property ElementType As Type

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub New(ByVal name As String, ByVal elementType As Type)
            Me.Name = name
            Me.ElementType = elementType
        End Sub
    End Class

    ''' <summary>The expression (in the criteria language) a read-only property stands for.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class PersistentAliasAttribute
        Inherits Attribute
        Public ReadOnly Property AliasExpression As String

        Public Sub New(ByVal aliasExpression As String)
            Me.AliasExpression = aliasExpression
        End Sub
    End Class

    ''' <summary>Marks a collection whose items are deleted with their owner.</summary>
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class AggregatedAttribute
        Inherits Attribute
    End Class

    ''' <summary>Loading is on first access; collections here always load so.</summary>
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class DelayedAttribute
        Inherits Attribute
    End Class

    ''' <summary>Asks for no foreign-key constraint; the shipped schema declares none.</summary>
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class NoForeignKeyAttribute
        Inherits Attribute
    End Class

    ''' <summary>Names a column indexed in the schema.</summary>
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class IndexedAttribute
        Inherits Attribute
        Public Property Unique As Boolean
    End Class
End Namespace
