' Records one payment amount and its GST component against ledger entries, keyed by an
' XPO-generated Guid. Both ledger links, GLGUID and GLPaymentForGLGUID, are stored as bare Guid
' columns rather than XPO associations. Joining to GeneralLedger therefore means querying on those
' Guids through Fields. Setters go through SetPropertyValue so the session tracks each change
' before saving.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Namespace Data
Public Class GeneralLedgerPayment
    Inherits XPLiteObject

    Private fGeneralLedgerPaymentGUID As Guid
    <Key(True)>
    Public Property GeneralLedgerPaymentGUID() As Guid
        Get
            Return fGeneralLedgerPaymentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("GeneralLedgerPaymentGUID", fGeneralLedgerPaymentGUID, value)
        End Set
    End Property

    Private fGLGUID As Guid
    ''' <summary>
    ''' Holds a GeneralLedger key by value only; XPO neither loads the referenced entry nor checks
    ''' that it exists.
    ''' </summary>
    Public Property GLGUID() As Guid
        Get
            Return fGLGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("GLGUID", fGLGUID, value)
        End Set
    End Property

    Private fAmountPaid As Decimal
    ''' <summary>
    ''' A decimal amount; nothing here ties it to the ledger entry's own totals or checks its sign.
    ''' </summary>
    Public Property AmountPaid() As Decimal
        Get
            Return fAmountPaid
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("AmountPaid", fAmountPaid, value)
        End Set
    End Property

    Private fGLPaymentForGLGUID As Guid
    ''' <summary>
    ''' A second ledger Guid, separate from GLGUID, so one row can point at two distinct ledger
    ''' entries.
    ''' </summary>
    Public Property GLPaymentForGLGUID() As Guid
        Get
            Return fGLPaymentForGLGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("GLPaymentForGLGUID", fGLPaymentForGLGUID, value)
        End Set
    End Property

    Private fGeneralLedgerPaymentGST As Decimal
    ''' <summary>
    ''' Stored separately from AmountPaid; this class does not derive one from the other, so the
    ''' caller supplies both values.
    ''' </summary>
    Public Property GeneralLedgerPaymentGST() As Decimal
        Get
            Return fGeneralLedgerPaymentGST
        End Get
        Set(value As Decimal)
            SetPropertyValue("GeneralLedgerPaymentGST", fGeneralLedgerPaymentGST, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub


    ''' <summary>
    ''' Created on first use and reused; for example, Fields.GLGUID gives an operand that can be
    ''' compared with a GeneralLedger's GLGUID value in criteria.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Private Shared _Fields As FieldsClass

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property GeneralLedgerPaymentGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GeneralLedgerPaymentGUID"))
            End Get
        End Property

        Public ReadOnly Property GLGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GLGUID"))
            End Get
        End Property

        Public ReadOnly Property AmountPaid() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AmountPaid"))
            End Get
        End Property

        Public ReadOnly Property GLPaymentForGLGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GLPaymentForGLGUID"))
            End Get
        End Property

        Public ReadOnly Property GeneralLedgerPaymentGST() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GeneralLedgerPaymentGST"))
            End Get
        End Property

    End Class

End Class
End Namespace
