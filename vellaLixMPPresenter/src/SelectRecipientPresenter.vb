' Fills a recipient-selection view with referrer, title, postcode and referral-source datasets,
' plus a hand-built table of secure messaging providers, all during construction. Only the
' referrer dataset and its adapter are kept as fields, so Save writes back changes made to that
' same instance, while the other lookups are loaded once and never saved.
' CheckReferentialIntegrity asks a maintenance checker whether the recipient the view currently
' reports may be deleted as a referrer.
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Data
Imports vellaLix.MPBF
Imports System.Windows.Forms

Public Class SelectRecipientPresenter

#Region " Class Members "
    Private _view As ISelectRecipient
    ''' <summary>
    ''' The same instance is given to the view and later passed to Save, so edits made through the
    ''' view are what reach the adapter.
    ''' </summary>
    Private _dsReferrers As ReferrersDataSet
    Private _daReferrers As IReferrersDataAdapter
#End Region

   #Region " Constructor "
       Public Sub New(ByVal view As ISelectRecipient)
           _view = view
           Init()
       End Sub
   #End Region

   #Region " Private Methods "
       Private Sub Init()
           ' Referrers
           _daReferrers = DataAdapterFactory.GetReferrersDataAdapter
           _dsReferrers = New ReferrersDataSet
           _daReferrers.Fill(_dsReferrers)
           _view.ReferrerList = _dsReferrers

           Dim daPostcode As IPostcodeDataAdapter
           Dim daReferralSource As IReferralSourceDataAdapter
           Dim daTitles As ITitlesDataAdapter = DataAdapterFactory.GetTitlesDataAdapter

           Dim dsPostcodes As PostcodeDataSet
           Dim dsReferralSources As ReferralSourceDataSet
           Dim dsTitles As New TitlesDataSet

           ' Titles
           daTitles.Fill(dsTitles)
           _view.Titles = dsTitles

           ' Postcodes
           daPostcode = DataAdapterFactory.GetPostcodeDataAdapter
           dsPostcodes = New PostcodeDataSet
           daPostcode.Fill(dsPostcodes)
           _view.Postcodes = dsPostcodes

           ' Referral Sources
           daReferralSource = DataAdapterFactory.GetReferralSourceDataAdapter
           dsReferralSources = New ReferralSourceDataSet
           daReferralSource.Fill(dsReferralSources)
           _view.ReferralSources = dsReferralSources

           ' Build the list of SecureMessagingProvider
           ' and show it
           Dim tReturn As DataTable
           Dim rowB As DataRow
           tReturn = New DataTable
           ' Column 0 holds the enum value as an integer, column 1 the same value in a string
           ' column, and column 2 a display name.
           tReturn.Columns.Add("ID", System.Type.GetType("System.Int32"))
           tReturn.Columns.Add("SecureMessagingProvider", System.Type.GetType("System.String"))
           tReturn.Columns.Add("SecureMessagingProviderName", System.Type.GetType("System.String"))

           Dim ts As ApplicationEnums.SecureMessagingProvider
           For Each ts In System.Enum.GetValues(GetType(ApplicationEnums.SecureMessagingProvider))
               rowB = tReturn.NewRow
               rowB(0) = ts
               rowB(1) = ts
               ' Any enum member not named below gets no display name, so column 2 stays DBNull
               ' for that row.
               Select Case ts
                   Case ApplicationEnums.SecureMessagingProvider.A
                       rowB(2) = "Argus"
                   Case ApplicationEnums.SecureMessagingProvider.M
                       rowB(2) = "Medical-Objects"
                   Case ApplicationEnums.SecureMessagingProvider.R
                       rowB(2) = "ReferralNet"
                   Case ApplicationEnums.SecureMessagingProvider.U
                       rowB(2) = "Unknown/None"
               End Select
               tReturn.Rows.Add(rowB)
           Next
           _view.SecureMessagingProviderList = tReturn

       End Sub

   #End Region

   #Region " Public Methods "
       Public Sub Save()
           ' Sends the referrer dataset filled in Init, with whatever the view changed, to the
           ' adapter's Update.
           _daReferrers.Update(_dsReferrers)
       End Sub

	Public Function CheckReferentialIntegrity() As Boolean
		Dim rintChk As New MaintenanceReferentialIntegrity
		' Returns the checker's verdict for the Referrer table and the view's current recipient
		' GUID; nothing is deleted here.
		Return rintChk.OKToDelete(ApplicationEnums.MaintenanceTables.Referrer, _view.RecipientGUID)
	End Function
   #End Region

End Class
