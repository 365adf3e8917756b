' Stand-in for DevExpress.XtraScheduler time intervals: a start and an end, and a list of them.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraScheduler
    Public Class TimeInterval
        Public Property Start As Date
        Public Property [End] As Date

        Public Sub New()
        End Sub

        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            Me.Start = start
            Me.End = [end]
        End Sub

        Public Sub New(ByVal start As Date, ByVal duration As TimeSpan)
            Me.New(start, start + duration)
        End Sub

        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(ByVal value As TimeSpan)
                [End] = Start + value
            End Set
        End Property

        Public Function IntersectsWith(ByVal other As TimeInterval) As Boolean
            Return Start < other.End AndAlso other.Start < [End]
        End Function

        Public Function Contains(ByVal other As TimeInterval) As Boolean
            Return Start <= other.Start AndAlso other.End <= [End]
        End Function
    End Class

    Public Class TimeIntervalCollection
        Inherits DevExpress.Utils.NotificationCollection(Of TimeInterval)

        Public ReadOnly Property Start As Date
            Get
                Return If(Count = 0, Date.MinValue, Me.Min(Function(i) i.Start))
            End Get
        End Property

        Public ReadOnly Property [End] As Date
            Get
                Return If(Count = 0, Date.MinValue, Me.Max(Function(i) i.End))
            End Get
        End Property
    End Class
End Namespace
