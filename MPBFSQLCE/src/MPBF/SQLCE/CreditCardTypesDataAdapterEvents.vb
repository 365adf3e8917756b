' Declares the adapter's event arguments, handler delegate and not-found exception, plus the two
' events it raises around each database write. CreditCardTypesUpdating fires from
' AfterConfirmCreditcardtypes before an insert, update or delete runs, and CreditCardTypesUpdated
' fires after the statement; both carry the same row and statement type. Handlers run inside the
' Update transaction, so an exception thrown by a handler rolls back the whole call.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.SqlServer
Imports System.Data


Namespace MPBF.SQLCE
Partial Class CreditCardTypesDataAdapter

#Region "Event Declarations"

    ''' <summary>
    ''' Carries the row being written and the kind of statement; for a deletion the row is the copy
    ''' built from the original values.
    ''' </summary>
    Public Class CreditCardTypesEventArgs
        Inherits EventArgs

#Region "Constructor (New Row)"

        Public Sub New(ByVal row As CreditCardTypesDataSet.CreditCardTypesRow, ByVal statementType As System.Data.StatementType)
            MyBase.New()
            m_dataRow = row
            m_statementType = statementType
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Assigning a different row here does not change which row the adapter writes, because the
        ''' adapter keeps its own reference.
        ''' </summary>
        Public Property Row() As CreditCardTypesDataSet.CreditCardTypesRow
            Get
                Return Me.m_dataRow
            End Get

            Set(ByVal Value As CreditCardTypesDataSet.CreditCardTypesRow)
                Me.m_dataRow = Value
            End Set
        End Property

        Private m_statementType As System.Data.StatementType

        Private m_dataRow As CreditCardTypesDataSet.CreditCardTypesRow

#End Region
    End Class
        
    Public Delegate Sub CreditCardTypesUpdateEventHandler(ByVal sender As Object, ByVal e As CreditCardTypesEventArgs)

#End Region

#Region "Custom Exception Classes"

    ''' <summary>
    ''' Thrown by the keyed Fill when no row matches; the protected constructor lets the exception
    ''' be deserialized, as the Serializable attribute expects.
    ''' </summary>
    <Serializable()> _
    Public Class CreditCardTypesNotFoundException
        Inherits DataNotFoundException

#Region "Constructors"

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region

    End Class

#End Region
    
#Region "Event Implementations"




#Region "Event Wrappers"

    Public Event CreditCardTypesUpdated As CreditCardTypesUpdateEventHandler
    Private Sub OnCreditCardTypesUpdated(ByVal e As CreditCardTypesEventArgs)
        'Fire the CreditCardTypesUpdated event
        If Not CreditCardTypesUpdatedEvent Is Nothing Then
            RaiseEvent CreditCardTypesUpdated(Me, e)
        End If
    End Sub


    Public Event CreditCardTypesUpdating As CreditCardTypesUpdateEventHandler
    Private Sub OnCreditCardTypesUpdating(ByVal e As CreditCardTypesEventArgs)
        'Fire the CreditCardTypesUpdating event
        If Not CreditCardTypesUpdatingEvent Is Nothing Then
            RaiseEvent CreditCardTypesUpdating(Me, e)
        End If
    End Sub
#End Region

#End Region
    
End Class
End Namespace
