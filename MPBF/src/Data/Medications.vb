' Maps a medication lookup row for XPO: a GUID key, a name of up to 100 characters, and the
' ClientMedications rows linked to it through the "Medications-ClientMedications" association.
Imports DevExpress.Xpo

Namespace Data

Public Class Medications
    Inherits DevExpress.Xpo.XPLiteObject

    ''' <summary>
    ''' The key is stored on this private field under column MedicationGUID. The read-only property
    ''' below exposes it through PersistentAlias, so criteria can use the property name.
    ''' </summary>
    <Persistent("MedicationGUID"), Key()> _
    Private fMedicationGUID As Guid

    <PersistentAlias("fMedicationGUID")> _
    Public ReadOnly Property MedicationGUID() As Guid
        Get
            Return fMedicationGUID
        End Get
    End Property


    Private fMedication As String

    <Persistent("Medication"), Size(100)> _
    Public Property Medication() As String
        Get
            Return fMedication
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Medication", fMedication, value)
        End Set
    End Property


    <Association("Medications-ClientMedications", GetType(ClientMedications)), Delayed()> _
    Public ReadOnly Property ClientMedications() As XPCollection(Of ClientMedications)
        Get
            Return GetCollection(Of ClientMedications)("ClientMedications")
        End Get
    End Property

    Public Sub New()
        MyBase.New()
    End Sub


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

End Class

End Namespace
