Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data

''' <summary>
''' Decides whether a lookup record may be deleted by counting the records that still reference
''' it. An overload returns True only when every count it checks is zero.
''' </summary>
Public Class MaintenanceReferentialIntegrity

    Public Sub New()
    End Sub


    Public Function OKToDelete(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal ID As Integer) As Boolean
        'Description: Checks that it is OK to delete the specified record. Only returns TRUE(OK to Delete) if there are no record in any table that need to exist.
        Dim uowDeletion As New UnitOfWork(XpoDefault.DataLayer)

        Select Case Table
            Case ApplicationEnums.MaintenanceTables.StateRegion
                'Check that there are no postcodes using the StateID
                'Not really needed to perform this check
                'this is only a hierarchy not a foreign key link.
                Dim col As New XPCollection(Of Postcode)(uowDeletion, CriteriaOperator.Parse("StateRegion.StateID = ?", ID))
                ' Reading Count loads the matching postcodes. An empty result means no
                ' postcode sits under this state.
                If col.Count = 0 Then
                    Return True
                End If
                Return False
        End Select
    End Function


    Public Function OKToDelete(ByVal Table As ApplicationEnums.MaintenanceTables, ByVal ID As Guid) As Boolean
        'Description: Checks that it is OK to delete the specified record. Only returns TRUE(OK to Delete) if there are no record in any table that need to exist.
        Dim uowDeletion As New UnitOfWork(XpoDefault.DataLayer)

        Select Case Table
            Case ApplicationEnums.MaintenanceTables.MeetingType

                ' The appointments adapter comes from DataReaderFactory, while the other
                ' adapters come from DataAdapterFactory.
                Dim AptDA As MPBF.IAppointmentsDataAdapter = MPBF.DataReaderFactory.GetAppointmentsDataAdapter()
                Return (AptDA.GetRecordCountByClientGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.ThirdPartyBiller
                'Check that there are no items that reference this account
                Dim GLDA As MPBF.IGeneralLedgerDataAdapter = MPBF.DataAdapterFactory.GetGeneralLedgerDataAdapter()
                Return (GLDA.GetRecordCountByClientGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Account
                'Check that there are no items that reference this account
                Dim ItemsDA As MPBF.IItemsDataAdapter = MPBF.DataAdapterFactory.GetItemsDataAdapter()
                Return (ItemsDA.GetRecordCountByAccountGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.CancellationReason
                Dim AptDA As MPBF.IAppointmentsDataAdapter = MPBF.DataReaderFactory.GetAppointmentsDataAdapter()
                Return (AptDA.GetRecordCountByCancellationReasonGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Ethnicity
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByEthnicityGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.HealthFund
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByHealthFundGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Item
                'Check that there are no items in appointments that reference this account
                Dim AptDA As MPBF.IAppointmentsDataAdapter = MPBF.DataReaderFactory.GetAppointmentsDataAdapter()
                ' An item may be deleted only when both appointments and invoice lines are
                ' clear. And evaluates both sides, so both queries always run. For example, 0
                ' appointment uses and 2 invoice lines gives True And False, which is False.
                Dim AptCount As Boolean = (AptDA.GetRecordCountByAppointmentItemGUID(ID) = 0)
                'Check that there are no items that reference this account
                Dim InvoicesItemsDA As MPBF.IInvoicesItemsDataAdapter = MPBF.DataAdapterFactory.GetInvoicesItemsDataAdapter()
                Dim InvCount As Boolean = (InvoicesItemsDA.GetRecordCountByItemGUID(ID) = 0)

                Return AptCount And InvCount
            Case ApplicationEnums.MaintenanceTables.MedicalCondition
                Dim ClientMCDA As MPBF.IClientMedicalConditionsDataAdapter = MPBF.DataAdapterFactory.GetClientMedicalConditionsDataAdapter()
                Return (ClientMCDA.GetRecordCountByMedicalConditionGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Medication
                Dim ClientMDA As MPBF.IClientMedicationsDataAdapter = MPBF.DataAdapterFactory.GetClientMedicationsDataAdapter()
                Return (ClientMDA.GetRecordCountByMedicationGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Occupation
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByOccupationGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.PaymentType
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Dim intContactCount As Integer = ClientDA.GetRecordCountByPreferredPaymentTypeGUID(ID)
                Dim GLDA As MPBF.IGeneralLedgerDataAdapter = MPBF.DataAdapterFactory.GetGeneralLedgerDataAdapter()
                Dim intGLCount As Integer = GLDA.GetRecordCountByGLPaymentTypeGUID(ID)
                ' The = comparisons bind tighter than And, so this reads (intContactCount = 0)
                ' And (intGLCount = 0). Counts of 0 and 3 give False.
                Return intContactCount = 0 And intGLCount = 0
            Case ApplicationEnums.MaintenanceTables.PhoneType
                Dim PhoneDA As MPBF.IPhoneDataAdapter = MPBF.DataAdapterFactory.GetPhoneDataAdapter()
                Return (PhoneDA.GetRecordCountByPhoneTypeGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Postcode
                Dim AddressDA As MPBF.IAddressDataAdapter = MPBF.DataAdapterFactory.GetAddressDataAdapter()
                Return (AddressDA.GetRecordCountByPostcodeGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Referrer
                'Check that there are no patients using the Referrer
                Dim ReferralDA As MPBF.IReferralDataAdapter = MPBF.DataAdapterFactory.GetReferralDataAdapter()
                Return (ReferralDA.GetRecordCountByReferrerGUID(ID) = 0)

            Case ApplicationEnums.MaintenanceTables.ReferralReason
                Dim ReferralDA As MPBF.IReferralDataAdapter = MPBF.DataAdapterFactory.GetReferralDataAdapter()
                Return (ReferralDA.GetRecordCountByReferralReasonGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Title
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByClientTitleGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.ReferralSource
                'Check that there are no Referrers using the Referral Source
                Dim ReferrerDA As MPBF.IReferrersDataAdapter = MPBF.DataAdapterFactory.GetReferrersDataAdapter()
                Return (ReferrerDA.GetRecordCountByReferralSourceGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.Supplement
                Dim ClientSpDA As MPBF.IClientSupplementsDataAdapter = MPBF.DataAdapterFactory.GetClientSupplementsDataAdapter()
                Return (ClientSpDA.GetRecordCountBySupplementGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.BenefitType
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByBenefitTypeGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.MaritalStatus
                Dim ClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter()
                Return (ClientDA.GetRecordCountByMaritalStatusGUID(ID) = 0)
            Case ApplicationEnums.MaintenanceTables.CustomList
                ' The Guid is placed in the criteria text as a quoted literal, so the
                ' comparison uses ID.ToString as the value.
                Dim ItemsCol As New XPCollection(Of CustomListItem)(uowDeletion, CriteriaOperator.Parse("CustomListGUID = '" & ID.ToString & "'"))
                Return ItemsCol.Count = 0
            Case ApplicationEnums.MaintenanceTables.CustomListField
                Dim ValuesCol As New XPCollection(Of CustomListValue)(uowDeletion, CriteriaOperator.Parse("CustomListFieldGUID = '" & ID.ToString & "'"))
                Return ValuesCol.Count = 0
            Case ApplicationEnums.MaintenanceTables.CustomListItem
                Dim ValuesCol As New XPCollection(Of CustomListValue)(uowDeletion, CriteriaOperator.Parse("CustomListItemGUID = '" & ID.ToString & "'"))
                Return ValuesCol.Count = 0
            Case ApplicationEnums.MaintenanceTables.GSTCode
                Dim ItemsCol As New XPCollection(Of Items)(uowDeletion, CriteriaOperator.Parse("GSTCodeGUID = '" & ID.ToString & "'"))
                Return ItemsCol.Count = 0
            Case ApplicationEnums.MaintenanceTables.Task
                ' The tasks made from the template, as the linked-records view lists them.
                Dim TasksCol As New XPCollection(Of vellaLix.Data.Task)(uowDeletion, CriteriaOperator.Parse("TaskTemplate = ?", ID))
                Return TasksCol.Count = 0
            ' This case always returns True, because no other table is checked for snippets.
            Case ApplicationEnums.MaintenanceTables.Snippets
                'Ok to delete snippets as there is no link table
                Return True
            ' Any table without a case is refused. A new enum value cannot be deleted until a
            ' case is added here.
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' This overload covers the food tables by name, and the IDs are passed on as strings.
    ''' </summary>
    Public Function OKToDelete(ByVal Table As String, ByVal ID As String) As Boolean
        'Description: Checks that it is OK to delete the specified record. Only returns TRUE(OK to Delete) if there are no record in any table that need to exist.

        Select Case Table
            'Food
            Case "FoodCategory"
                'Check that there are no foods that reference this category
                Dim FoodDA As MPBF.IFoodDataAdapter = MPBF.DataAdapterFactory.GetFoodDataAdapter()
                Return (FoodDA.GetRecordCountByFoodCategoryID(ID) = 0)
            Case "FoodGroup"
                'Check that there are no food categories that reference this group
                Dim FoodCategoryDA As MPBF.IFoodCategoryDataAdapter = MPBF.DataAdapterFactory.GetFoodCategoryDataAdapter()
                Return (FoodCategoryDA.GetRecordCountByFoodGroupID(ID) = 0)
        End Select
    End Function
End Class
