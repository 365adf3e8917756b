' Stand-in for DevExpress.XtraScheduler labels and statuses: a colour with a display name and a menu caption.
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace DevExpress.XtraScheduler
    Public Enum AppointmentStatusType
        Free
        Tentative
        Busy
        OutOfOffice
        Custom
    End Enum

    Public Class UserInterfaceObject
        Public Property Color As Color
        Public Property DisplayName As String
        Public Property MenuCaption As String

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function
    End Class

    Public Class AppointmentLabel
        Inherits UserInterfaceObject

        Public Sub New()
        End Sub

        Public Sub New(ByVal color As Color, ByVal displayName As String, Optional ByVal menuCaption As String = Nothing)
            Me.Color = color
            Me.DisplayName = displayName
            Me.MenuCaption = If(menuCaption, displayName)
        End Sub

        Public Sub New(ByVal displayName As String)
            Me.New(Color.Empty, displayName)
        End Sub
    End Class

    Public Class AppointmentStatus
        Inherits UserInterfaceObject

        Public Property Type As AppointmentStatusType

        Public Sub New()
        End Sub

        Public Sub New(ByVal type As AppointmentStatusType, ByVal color As Color, ByVal displayName As String, Optional ByVal menuCaption As String = Nothing)
            Me.Type = type
            Me.Color = color
            Me.DisplayName = displayName
            Me.MenuCaption = If(menuCaption, displayName)
        End Sub

        Public Sub New(ByVal type As AppointmentStatusType, ByVal displayName As String, Optional ByVal menuCaption As String = Nothing)
            Me.New(type, Color.Empty, displayName, menuCaption)
        End Sub
    End Class

    Public Class AppointmentLabelCollection
        Inherits Collection(Of AppointmentLabel)

        Public Sub AddRange(ByVal items As AppointmentLabel())
            For Each i As AppointmentLabel In items
                Add(i)
            Next
        End Sub

        Public Function GetById(ByVal id As Integer) As AppointmentLabel
            Return If(id >= 0 AndAlso id < Count, Me(id), Nothing)
        End Function

        Public Overloads Function Add(ByVal color As Color, ByVal displayName As String) As Integer
            Add(New AppointmentLabel(color, displayName))
            Return Count - 1
        End Function
    End Class

    ' A storage's statuses start as one of each standard type (the working-hours dialog sets a storage's third status
    ' where its designer adds none); statuses a designer adds while its storage initialises take their place.
    Public Class AppointmentStatusCollection
        Inherits Collection(Of AppointmentStatus)

        Friend Initializing As Boolean
        Private _standard As Boolean

        Public Sub New()
            Add(New AppointmentStatus(AppointmentStatusType.Free, "Free"))
            Add(New AppointmentStatus(AppointmentStatusType.Tentative, "Tentative"))
            Add(New AppointmentStatus(AppointmentStatusType.Busy, "Busy"))
            Add(New AppointmentStatus(AppointmentStatusType.OutOfOffice, "Out Of Office"))
            _standard = True
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As AppointmentStatus)
            If Initializing AndAlso _standard Then
                Clear()
                index = 0
            End If
            _standard = False
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(ByVal items As AppointmentStatus())
            For Each i As AppointmentStatus In items
                Add(i)
            Next
        End Sub

        Public Function GetById(ByVal id As Integer) As AppointmentStatus
            Return If(id >= 0 AndAlso id < Count, Me(id), Nothing)
        End Function
    End Class
End Namespace
