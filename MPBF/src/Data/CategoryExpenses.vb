' Persists an expense category through XPO, with a Guid key, a name of at most 50 characters and a
' flag marking it as capital. New instances get their key in AfterConstruction, and loaded rows
' keep the stored one.
Imports DevExpress.Xpo

Namespace Data
Public Class CategoryExpenses
    Inherits XPLiteObject

    Private _categoryExpenseGUID As Guid
    Private fCategoryExpense As String
    Private _isCapital As Boolean

    <Key(True)>
    Public Property CategoryExpenseGUID As Guid
        Get
            Return _categoryExpenseGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("CategoryExpenseGUID", _categoryExpenseGUID, value)
        End Set
    End Property

    <Size(50)>
    Public Property CategoryExpense As String
        Get
            Return fCategoryExpense
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CategoryExpense", fCategoryExpense, value)
        End Set
    End Property

    Public Property IsCapital As Boolean
        Get
            Return _isCapital
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsCapital", _isCapital, value)
        End Set
    End Property


#Region "Initializations"
    ''' <summary>
    ''' Without an explicit MyBase call, this constructor implicitly uses XPLiteObject's
    ''' parameterless constructor.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Runs only for newly created objects, not for rows that XPO loads.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _categoryExpenseGUID = Guid.NewGuid
    End Sub


#End Region


End Class
End Namespace
