' Gives the view an editable XPO collection of referrers on its own unit of work, together with
' lookup data: titles, postcodes and referral sources filled into typed data sets through factory
' adapters, and a table of secure messaging providers built from an enum. Only the referrers
' collection is tied to the unit of work, so HasChanges and Update cover referrer edits and not
' the lookup sets.
Option Strict On
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports vellaLix.MPBF
Public Class ReferrersPresenter
    Private _view As IReferrers
    Private _ReferrersList As XPCollection(Of Referrers)
    Private _uowReferrers As UnitOfWork
    Private _TitlesList As TitlesDataSet
    Private _PostcodeList As PostcodeDataSet
    Private _referralSourceList As ReferralSourceDataSet

    Private _ReferrersAdapter As IReferrersDataAdapter = DataAdapterFactory.GetReferrersDataAdapter
    Private _TitlesAdapter As ITitlesDataAdapter = DataAdapterFactory.GetTitlesDataAdapter
    Private _PostcodeAdapter As IPostcodeDataAdapter = DataAdapterFactory.GetPostcodeDataAdapter
    Private _ReferralSourceAdapter As IReferralSourceDataAdapter = DataAdapterFactory.GetReferralSourceDataAdapter

    Public Sub New(ByVal view As IReferrers)
        Me.New(view, New TitlesDataSet, New ReferralSourceDataSet, New PostcodeDataSet)
    End Sub

    Private Sub New(ByVal view As IReferrers, ByVal TitlesList As TitlesDataSet, ByVal ReferralSourceList As ReferralSourceDataSet, ByVal PostcodeList As PostcodeDataSet)
        _view = view
        ' The unit of work and collection are created before Init, which hands ReferrersList to
        ' the view first.
        _uowReferrers = New UnitOfWork(XpoDefault.DataLayer)
        _ReferrersList = New XPCollection(Of vellaLix.Data.Referrers)(_uowReferrers)
        _TitlesList = TitlesList
        _referralSourceList = ReferralSourceList
        _PostcodeList = PostcodeList
        Init()
    End Sub


    Private Sub Init()
        _view.ReferrersList = Me.ReferrersList

        _TitlesAdapter.Fill(_TitlesList)
        _view.TitlesList = _TitlesList

        _PostcodeAdapter.Fill(_PostcodeList)
        _view.PostcodeList = _PostcodeList

        _ReferralSourceAdapter.Fill(_referralSourceList)
        _view.ReferralSource = _referralSourceList

        ' Builds one row per SecureMessagingProvider enum value: ID and SecureMessagingProvider
        ' both receive the same enum value, stored under each column's type, and the third column
        ' gets a display name picked by the Select Case below.
        Dim dtMessagingProviders As New DataTable
        dtMessagingProviders.Columns.Add("ID", Type.GetType("System.Int32"))
        dtMessagingProviders.Columns.Add("SecureMessagingProvider", Type.GetType("System.String"))
        dtMessagingProviders.Columns.Add("SecureMessagingProviderName", Type.GetType("System.String"))
        Dim drMessagingProvider As DataRow
        For Each provider As MPPresenter.ApplicationEnums.SecureMessagingProvider In [Enum].GetValues(GetType(MPPresenter.ApplicationEnums.SecureMessagingProvider))
            drMessagingProvider = dtMessagingProviders.NewRow
            drMessagingProvider(0) = provider
            drMessagingProvider(1) = provider
            ' A value with no matching Case leaves the display name column as DBNull in that row.
            Select Case provider
                Case ApplicationEnums.SecureMessagingProvider.A
                    drMessagingProvider(2) = "Argus"
                Case ApplicationEnums.SecureMessagingProvider.M
                    drMessagingProvider(2) = "Medical-Objects"
                Case ApplicationEnums.SecureMessagingProvider.R
                    drMessagingProvider(2) = "ReferralNet"
                Case ApplicationEnums.SecureMessagingProvider.U
                    drMessagingProvider(2) = "Unknown/None"
            End Select
            dtMessagingProviders.Rows.Add(drMessagingProvider)
        Next
        _view.SecureMessagingProviderList = dtMessagingProviders
    End Sub

    Public Property ReferrersList() As XPCollection(Of Referrers)
        Get
            Return _ReferrersList
        End Get
        Set(ByVal value As XPCollection(Of Referrers))
            _ReferrersList = value
        End Set
    End Property

    ''' <summary>
    ''' True when the referrers unit of work has any object queued to delete or save; Or evaluates
    ''' both counts.
    ''' </summary>
    Public Function HasChanges() As Boolean
        Return _uowReferrers.GetObjectsToDelete.Count > 0 Or _uowReferrers.GetObjectsToSave.Count > 0
    End Function

    Public Sub Update()
        ' Commits all pending referrer changes in one unit of work call.
        _uowReferrers.CommitChanges()
    End Sub

    
End Class
