' Supplies the new-client view with its lookup lists, possible existing-client matches and the
' next unused client ID. All lists are XPO collections in one UnitOfWork, opened at construction
' over the default data layer and filled by Init. The Session property exposes that same unit to
' callers. Name matching instead runs SQL through a DataTableBuilder created on first use.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data

Public Class ClientNewPresenter
    Private _view As IClientNew
    Private dt As DataTableBuilder
    Private _session As UnitOfWork

    Public Sub New(ByVal view As IClientNew)
        _view = view
        _session = New UnitOfWork(XpoDefault.DataLayer)
        Init()
    End Sub

    Private Sub Init()
        LoadMaritalStatusList()
        LoadClientTitleList()
        LoadOccupationList()
        LoadEthnicityList()
        LoadHelthFundList()
        LoadPreferredPaymentTypeList()
        LoadPractitionerList()
        LoadPhoneTypes()
    End Sub

    Public Property Session() As UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As UnitOfWork)
            _session = value
        End Set
    End Property

    Public Sub GetMatches(ByVal LastName As String)

        If IsNothing(dt) Then dt = New DataTableBuilder

        ' An empty name clears the view's match list and runs no query.
        If LastName.Equals(String.Empty) Then
            _view.PossibleMatchesList = Nothing
            'need to clear the list
            Exit Sub
        End If

        ' Doubling single quotes keeps the name inside the quoted LIKE literal, so O'Hara becomes
        ' O''Hara.
        LastName = LastName.Replace("'", "''")

        ' Matches the text anywhere in the surname, limited to ClientEntryTypeID 1. It returns
        ' ClientGUID and a "Last, First" display name sorted by surname.
        Dim sql As String = String.Format("SELECT ClientGUID, LastName + ', ' + FirstName AS ClientName FROM Client WHERE ClientEntryTypeID = 1 AND LastName LIKE '%{0}%' ORDER BY LastName", LastName)

        _view.PossibleMatchesList = dt.GetDataTable(sql)

    End Sub

    Public Function GetNewClientID() As String
        Dim NID As String

        ' Takes IDs from the configured sequence until one that is not already used appears. IDs
        ' that clash are skipped, and the loop has no retry limit.
        Do
            NID = MPLicense.Config.GetNextFormattedClientID
        Loop Until ValidateClientID(NID)

        Return NID
    End Function

    Public Sub ResetNextClientID()
        MPLicense.Config.ResetNextClientID()
    End Sub

    ''' <summary>
    ''' Uses its own short-lived UnitOfWork, disposed by Using, so the check loads nothing into the
    ''' view's session. It returns true when no client has this FriendlyClientID.
    ''' </summary>
    Public Function ValidateClientID(ByVal ID As String) As Boolean

        'check to see if this ID already exists
        Using tmpSession As New UnitOfWork(XpoDefault.DataLayer)
            Dim co As CriteriaOperator = CriteriaOperator.Parse("FriendlyClientID = ?", ID)

            Dim clientCounter As New XPCollection(Of Client)(tmpSession, co)

            If clientCounter.Count > 0 Then
                'Clash has been found
                Return False
            Else
                'if it gets to this point it is unique
                Return True
            End If
        End Using
    End Function

    Public Sub LoadPostalCodeList()
        ' Public and not called from Init, so the postcode list loads only when a caller asks for
        ' it. The list is sorted by suburb.
        _view.PostalCodeList = New XPCollection(Of Postcode)(_session, Nothing, New SortProperty("Suburb", DevExpress.Xpo.DB.SortingDirection.Ascending))
    End Sub

    Private Sub LoadMaritalStatusList()
        _view.MaritalStatusList = New XPCollection(Of MaritalStatus)(_session)
    End Sub

    Private Sub LoadClientTitleList()
        _view.ClientTitleList = New XPCollection(Of Titles)(_session)
    End Sub

    Private Sub LoadOccupationList()
        _view.OccupationList = New XPCollection(Of Occupations)(_session)
    End Sub

    Private Sub LoadEthnicityList()
        _view.EthnicityList = New XPCollection(Of Ethnicity)(_session)
    End Sub

    Private Sub LoadHelthFundList()
        _view.HelthFundList = New XPCollection(Of HealthFund)(_session)
    End Sub

    Private Sub LoadPreferredPaymentTypeList()
        _view.PreferredPaymentTypeList = New XPCollection(Of PaymentTypes)(_session)
    End Sub

    Private Sub LoadPractitionerList()
        ' Lists only enabled users with AccessLevelID 2, sorted by UserFirstLastName.
        _view.PractitionerList = New XPCollection(Of Users)(_session, CriteriaOperator.Parse("UserEnabled = True AND AccessLevelID = 2"), New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
    End Sub

    Private Sub LoadPhoneTypes()
        _view.PhoneTypes = New XPCollection(Of PhoneType)(_session)
    End Sub

End Class
