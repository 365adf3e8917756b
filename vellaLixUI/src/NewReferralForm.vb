Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors

''' <summary>
''' Adds a referral for a client (the new client screen and the appointment screen open it from
''' their referral lookups): the referrer, date, reason, duration and notes. The referral is made in
''' the caller's session; with CommitChanges it is written at once, otherwise it is saved with the
''' caller's session (a new client's).
''' </summary>
Public Class NewReferralForm

    Private ReadOnly _session As Session
    Private ReadOnly _client As Data.Client
    Private ReadOnly _commitChanges As Boolean

    ''' <summary>
    ''' The referral added, or Nothing until OK is pressed.
    ''' </summary>
    Public Property Referral As Data.Referral

    Public Sub New(ByVal session As Session, ByVal client As Data.Client, Optional ByVal commitChanges As Boolean = True)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _session = session
        _client = client
        _commitChanges = commitChanges

        With lueReferrer.Properties
            .DataSource = New XPCollection(Of Data.Referrers)(_session, CriteriaOperator.Parse("ReferrerInactive = ?", False), New SortProperty("ReferrerLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
            .DisplayMember = "ReferrerFullName"
            .ValueMember = "ReferrerGUID"
        End With
        With lueReason.Properties
            .DataSource = New XPCollection(Of Data.ReferralReason)(_session)
            .DisplayMember = "ReferralReason_"
            .ValueMember = "ReferralReasonGUID"
        End With
        deReferralDate.EditValue = Date.Today
        lblClient.Text = client.FullName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lueReferrer.EditValue Is Nothing Then
            XtraMessageBox.Show("Please select a Referrer", "No Referrer Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Referral = New Data.Referral(_session)
        With Referral
            .Client = _client
            .Referrers = _session.GetObjectByKey(Of Data.Referrers)(lueReferrer.EditValue)
            If lueReason.EditValue IsNot Nothing Then .ReferralReason = _session.GetObjectByKey(Of Data.ReferralReason)(lueReason.EditValue)
            .ReferralDate = deReferralDate.DateTime.Date
            .ReferralDurationMonths = CInt(seDurationMonths.Value)
            .ReferralDurationNoOfVisits = CInt(seNoOfVisits.Value)
            .ReferralDetails = memoDetails.Text
            .Save()
        End With
        If _commitChanges AndAlso TypeOf _session Is UnitOfWork Then CType(_session, UnitOfWork).CommitChanges()

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
