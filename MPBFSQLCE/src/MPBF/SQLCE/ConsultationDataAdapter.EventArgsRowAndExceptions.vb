' Supplies the event argument type, exception types and update delegate that the consultation data
' adapter uses to report row changes and lookup or key failures. Handlers matching
' ConsultationUpdateEventHandler receive a ConsultationEventArgs whose Row carries the affected
' consultation row. Each exception only forwards its constructor arguments to a Deklarit base
' exception, so callers can catch either the specific type or its base.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit
Imports System.Data.Common
Namespace MPBF.SQLCE
Partial Public Class ConsultationDataAdapter
    Implements IDataAdapter, IConsultationDataAdapter
#Region "Class ConsultationEventArgs"
    Partial Public Class ConsultationEventArgs
        Inherits System.EventArgs

#Region "Properties"
        ''' <summary>
        ''' Reads and writes m_dataRow directly with no checks, so Row stays Nothing until a sender
        ''' assigns it.
        ''' </summary>
        Public Property Row() As ConsultationDataSet.ConsultationRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ConsultationDataSet.ConsultationRow)
                m_dataRow = Value
            End Set
        End Property
#End Region

    End Class
#End Region

#Region "Exceptions"
    <Serializable()> Public Class ConsultationNotFoundException
        Inherits DataNotFoundException
        Public Sub New()
            MyBase.New()

        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub

        ''' <summary>
        ''' The runtime calls this protected constructor to rebuild the exception from
        ''' SerializationInfo, which the Serializable attribute relies on, for example when the
        ''' exception crosses an application domain boundary.
        ''' </summary>
        Protected Sub New( _
          ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Shares its Deklarit base with the ForeignKeyNotFoundException below, so one catch on the
    ''' Deklarit type handles both.
    ''' </summary>
    <Serializable()> Public Class AppointmentsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub

        Protected Sub New( _
          ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Inside this class the bare name ForeignKeyNotFoundException resolves to this nested class,
    ''' so the base is written with the Deklarit prefix to keep it from naming itself.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub

        Protected Sub New( _
          ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    <Serializable()> Public Class ConsultationDuplicateKeyException
        Inherits DuplicateKeyException
        Public Sub New()
            MyBase.New()

        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub

        Protected Sub New( _
          ByVal info As System.Runtime.Serialization.SerializationInfo, _
          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

#End Region

#Region "Events"
    ''' <summary>
    ''' Follows the sender-plus-EventArgs pattern, so handlers can read or set e.Row.
    ''' </summary>
    Public Delegate Sub ConsultationUpdateEventHandler(ByVal sender As Object, ByVal e As ConsultationEventArgs)
#End Region


End Class
End Namespace
