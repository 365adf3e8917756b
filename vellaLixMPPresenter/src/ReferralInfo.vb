' Works out which visit of a referral an appointment is and stores the result as "position/total".
' The constructor leaves the string empty when either GUID is empty and otherwise calls
' GetReferralInfo. That function reads the referral's planned number of visits and returns empty
' if the referral is missing or the number is null. It then lists the referral's non-cancelled
' appointments by start time and finds the appointment's 1-based position. With six visits, the
' third appointment gives "3/6".
Imports System.Data

Public Class ReferralInfo
    Private _referralInfoString As String
    Private _referralTotalNumber As Integer = 0

    Public Sub New(ByVal ReferralGUID As Guid, ByVal AppointmentGUID As Guid)
        If ReferralGUID.Equals(Guid.Empty) OrElse _
            AppointmentGUID.Equals(Guid.Empty) Then
            Me.ReferralInfoString = ""
        Else
            Me.ReferralInfoString = GetReferralInfo(ReferralGUID, AppointmentGUID)
        End If

    End Sub
    Private Function GetReferralInfo(ByVal ReferralGUID As Guid, ByVal AppointmentGUID As Guid) As String

        Dim daReferrals As MPBF.IReferralDataAdapter = MPBF.DataAdapterFactory.GetReferralDataAdapter
        Dim dsReferrals As New MPBF.ReferralDataSet

        daReferrals.FillByReferralGUID(dsReferrals, ReferralGUID)

        If dsReferrals.Referral.Rows.Count > 0 Then

            If dsReferrals.Referral(0).IsReferralDurationNoOfVisitsNull Then
                Return ""
            Else
                ' The total is kept in a field so that both return paths below can use it.
                _referralTotalNumber = dsReferrals.Referral(0).ReferralDurationNoOfVisits

            End If

        Else
            Return ""
        End If

        Dim dtb As New DataTableBuilder
        Dim dtAppointments As New DataTable

        dtAppointments = dtb.GetDataTable(String.Format("SELECT AppointmentGUID FROM Appointments WHERE AppointmentReferralGUID = '{0}' AND AppointmentCancelled = 0 ORDER BY AppointmentStartTime", _
                                            ReferralGUID))

        If dtAppointments.Rows.Count > 0 Then

            Dim counter As Integer = 0

            For Each dr As DataRow In dtAppointments.Rows
                counter += 1
                ' The cell holds a boxed Guid, so Equals compares GUID values.
                If dr.Item("AppointmentGUID").Equals(AppointmentGUID) Then
                    Return String.Format("{0}/{1}", counter, _referralTotalNumber)
                End If
            Next

        End If

        ' This is reached when no non-cancelled appointment matches, for example a cancelled one,
        ' giving "0/6" for a six-visit referral.
        Return "0/" & _referralTotalNumber.tostring

    End Function

    Public Property ReferralInfoString() As String
        Get
            Return _referralInfoString
        End Get
        Set(ByVal value As String)
            _referralInfoString = value
        End Set
    End Property
End Class
