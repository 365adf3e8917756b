' Persists one expense: its date, category, total, description and GST figures, keyed by a
' generated GUID. The category is a reference to a CategoryExpenses object, so XPO stores that
' object's key and loads it through the same session. The shared Fields object builds criteria
' operands from the property names. No property here derives another, so totals and GST values are
' stored exactly as callers set them.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel

Namespace Data
Public Class Expenses
    Inherits XPLiteObject

    Private fExpenseGUID As Guid
    <Key(True)>
    Public Property ExpenseGUID() As Guid
        Get
            Return fExpenseGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ExpenseGUID", fExpenseGUID, value)
        End Set
    End Property

    Private _expenseDate As Date
    Public Property ExpenseDate() As Date
        Get
            Return _expenseDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ExpenseDate", _expenseDate, value)
        End Set
    End Property

    Private fCategoryExpenseGUID As CategoryExpenses
    ''' <summary>
    ''' Despite its name, this property holds a CategoryExpenses object rather than a Guid. XPO
    ''' persists it as a reference, storing the referenced object's key.
    ''' </summary>
    Public Property CategoryExpenseGUID() As CategoryExpenses
        Get
            Return fCategoryExpenseGUID
        End Get
        Set(ByVal value As CategoryExpenses)
            SetPropertyValue("CategoryExpenseGUID", fCategoryExpenseGUID, value)
        End Set
    End Property

    Private fTotalAmount As Decimal
    ''' <summary>
    ''' Stored as Decimal, so amounts keep exact decimal digits with no floating-point rounding.
    ''' </summary>
    Public Property TotalAmount() As Decimal
        Get
            Return fTotalAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("TotalAmount", fTotalAmount, value)
        End Set
    End Property

    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Private _isGSTIncluded As Boolean
    ''' <summary>
    ''' Nothing in this class ties IsGSTIncluded, GSTAmount and TotalAmount together, so callers
    ''' must set all three consistently.
    ''' </summary>
    Public Property IsGSTIncluded() As Boolean
        Get
            Return _isGSTIncluded
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsGSTIncluded", _isGSTIncluded, value)
        End Set
    End Property

    Private _gSTAmount As Decimal
    Public Property GSTAmount() As Decimal
        Get
            Return _gSTAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("GSTAmount", _gSTAmount, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    ''' <summary>
    ''' The empty body still calls the base class's parameterless constructor implicitly, unlike the
    ''' other entity classes, which pass Session.DefaultSession explicitly.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sets no defaults, so a new expense starts with ExpenseDate at Date's minimum value, both
    ''' amounts at zero and IsGSTIncluded False.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Lazily creates one shared root FieldsClass, which is reused on every later access.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ExpenseGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ExpenseGUID"))
            End Get
        End Property
        Public ReadOnly Property CategoryExpenseGUID() As OperandProperty
            Get
                ' The operand names the reference property, so a path such as
                ' "CategoryExpenseGUID.SomeMember" can reach members of the referenced category.
                Return New OperandProperty(GetNestedName("CategoryExpenseGUID"))
            End Get
        End Property
        Public ReadOnly Property TotalAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("TotalAmount"))
            End Get
        End Property
        Public ReadOnly Property Description() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Description"))
            End Get
        End Property
        Public ReadOnly Property IsGSTIncluded() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsGSTIncluded"))
            End Get
        End Property

    End Class

End Class
End Namespace
