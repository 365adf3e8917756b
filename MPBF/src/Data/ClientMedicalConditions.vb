' Stores one client's link to a medical condition as a DevExpress XPO persistent object, with
' notes, current and past flags and a past date. Each setter goes through SetPropertyValue, so the
' session tracks the change and writes it on its next commit. The condition is kept as an object
' reference on an association, while the client is kept only as a raw Guid.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
    Public Class ClientMedicalConditions
        Inherits XPLiteObject
        Private fMedicalConditions As MedicalConditions
        ''' <summary>
        ''' Key(True) has XPO generate this Guid itself, and the read-only
        ''' ClientMedicalConditionGUID property has no setter, so callers can't assign the key.
        ''' </summary>
        <Key(True), Persistent("ClientMedicalConditionGUID")> Private fClientMedicalConditionGUID As Guid
        ''' <summary>
        ''' Holds only the client's key value, so setting it neither loads nor checks a client
        ''' object, and criteria on it compare Guids instead of following a reference.
        ''' </summary>
        Private _clientGUID As Guid
        Private _medicalConditionNotes As String
        Private _medicalConditionCurrent As Boolean
        Private _medicalConditionPast As Boolean
        Private _medicalConditionPastDate As Date

        ''' <summary>
        ''' The referenced condition's key is saved in column MedicalConditionGUID, and XPO matches
        ''' the association name with the opposite end to keep that side's collection in step.
        ''' </summary>
        <Persistent("MedicalConditionGUID"), Association("MedicalConditions-ClientMedicalConditions")> _
        Public Property MedicalCondition() As MedicalConditions
            Get
                Return fMedicalConditions
            End Get
            Set(value As MedicalConditions)
                SetPropertyValue("MedicalCondition", fMedicalConditions, value)
            End Set
        End Property

        Public ReadOnly Property ClientMedicalConditionGUID() As Guid
            Get
                Return fClientMedicalConditionGUID
            End Get
        End Property

        Public Property ClientGUID() As Guid
            Get
                Return _clientGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("ClientGUID", _clientGUID, value)
            End Set
        End Property

        ''' <summary>
        ''' Size(250) sets the column length, so notes longer than 250 characters don't fit.
        ''' </summary>
        <Size(250)> _
        Public Property MedicalConditionNotes() As String
            Get
                Return _medicalConditionNotes
            End Get
            Set(value As String)
                SetPropertyValue("MedicalConditionNotes", _medicalConditionNotes, value)
            End Set
        End Property

        Public Property MedicalConditionCurrent() As Boolean
            Get
                Return _medicalConditionCurrent
            End Get
            Set(value As Boolean)
                SetPropertyValue("MedicalConditionCurrent", _medicalConditionCurrent, value)
            End Set
        End Property

        Public Property MedicalConditionPast() As Boolean
            Get
                Return _medicalConditionPast
            End Get
            Set(value As Boolean)
                SetPropertyValue("MedicalConditionPast", _medicalConditionPast, value)
            End Set
        End Property

        ''' <summary>
        ''' No code ties this date to MedicalConditionPast, and a never-set value stays
        ''' Date.MinValue.
        ''' </summary>
        Public Property MedicalConditionPastDate() As Date
            Get
                Return _medicalConditionPastDate
            End Get
            Set(value As Date)
                SetPropertyValue(Of Date)("MedicalConditionPastDate", _medicalConditionPastDate, value)
            End Set
        End Property

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub
        ''' <summary>
        ''' Objects built this way live in the shared Session.DefaultSession instead of a session
        ''' the caller supplies.
        ''' </summary>
        Public Sub New()
            MyBase.New(Session.DefaultSession)
        End Sub
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
        End Sub

    End Class
End Namespace
