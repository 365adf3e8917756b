' Loads Client rows that match one lookup column (payment type, occupation, title, entry type or
' creator), optionally one page at a time, and then loads each matched client's eight child lists
' with the same filter. Each ScanBy method writes the shared fields m_WhereString and scmdbuf,
' gets cmClientSelect17 from connDefault, binds the filter value read from rowClient, fetches into
' ClientSelect17, and passes control to ScanLoadClient and LoadDataClient. The child lists load
' only when RcdFound11 ends above zero, and each list runs its scan-start, parameter-binding,
' fetch and load calls in that order. The matching SetParameters helper binds the same named
' parameter on each child command, because the child scans receive the same where text.
#Region " Imports "

Imports System.Data.SqlClient
Imports vellaLix.MPBF.DataObjects
Imports Deklarit.Data

Imports Deklarit.Data.DKException

#End Region

Namespace MPBF.SQL

#Region " ClientDetailsDataAdapter "

	Partial Public Class ClientDetailsDataAdapter
		Implements System.Data.IDataAdapter
		Implements vellaLix.MPBF.IClientDetailsDataAdapter

		''' <summary>
		''' Builds and runs the Client query filtered by PreferredPaymentTypeGUID. startRow is a
		''' zero-based offset, and a negative maxRows means no row limit. rowClient must already
		''' hold the filter value, because the value is read from that row and not passed in.
		''' </summary>
		Private Sub ScanByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			' The where text is kept in a field because each child scan below receives it too, so
			' every child command must bind its @PreferredPaymentTypeGUID placeholder.
			m_WhereString = " WHERE TM1.[PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID"

			' There are three query shapes. When maxRows is zero or more, startRow 0 uses TOP and
			' a later start uses ROW_NUMBER paging. A negative maxRows drops the limit. maxRows 0
			' with startRow 0 gives TOP 0, which returns no rows.
			If maxRows >= 0 Then
				If startRow = 0 Then

					' This first-page form orders by ClientGUID, the same order the ROW_NUMBER
					' window uses, so page boundaries match between the first page and later
					' pages.
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 _
					+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

				Else

					' ROW_NUMBER counts from 1 while startRow counts from 0, hence the +1. For
					' example, startRow 20 with maxRows 10 gives BETWEEN 21 AND 30, the 21st to
					' 30th matching clients. Because of SELECT *, the DK_PAGENUM column comes back
					' alongside the select list.
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 _
						+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM " _
						+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString _
						+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString _
						+ " AND " + (startRow + maxRows).ToString

				End If
			Else

				' Runs whenever maxRows is negative. startRow plays no part in this text, so
				' startRow 40 with maxRows -1 still returns every matching client, starting from
				' the first.
				scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString _
				+ " ORDER BY TM1.[ClientGUID] "
			End If

			' The command text depends on both the filter and the paging case, so a command is
			' requested from connDefault for the exact text just built.
			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

			' The parameter is added only when the command has none, so a command that already has
			' one does not get a duplicate, and SetParameter(0, ...) addresses that single
			' parameter.
			If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
				cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
			End If
			' The value comes from the current rowClient row. The command text holds only the
			' placeholder, never the value itself.
			cmClientSelect17.SetParameter(0, rowClient.Item("PreferredPaymentTypeGUID"))

			ClientSelect17 = cmClientSelect17.FetchData()
			' RcdFound11 is cleared before the client load, so the test below reflects only this
			' scan and not an earlier one.
			RcdFound11 = 0

			' ScanLoadClient and then LoadDataClient work from the ClientSelect17 result just
			' fetched. maxRows is passed on to the load.
			ScanLoadClient()
			LoadDataClient(maxRows)

			' The child lists load only when the client load left RcdFound11 above zero, so a scan
			' that matches no client issues no child queries.
			If RcdFound11 > 0 Then
				'list
				SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
				' The binding falls after the scan-start call and before the fetch, so
				' cmClientMedicationsSelect2 has the lookup value bound when it fetches. The same
				' order repeats for each list below.
				SetParametersPreferredPaymentTypeGUIDClient(cmClientMedicationsSelect2)
				SubLvlFetchClientmedications()
				SubLoadDataClientmedications()
				'list
				SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmContactsSelect2)
				SubLvlFetchContacts()
				SubLoadDataContacts()
				'list
				SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmAddressSelect2)
				SubLvlFetchAddress()
				SubLoadDataAddress()
				'list
				SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmPhoneSelect2)
				SubLvlFetchPhone()
				SubLoadDataPhone()
				'list
				SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmEmailSelect2)
				SubLvlFetchEmail()
				SubLoadDataEmail()
				'list
				SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmReferralSelect2)
				SubLvlFetchReferral()
				SubLoadDataReferral()
				'list
				SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmClientSupplementsSelect2)
				SubLvlFetchClientsupplements()
				SubLoadDataClientsupplements()
				'list
				SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
				SetParametersPreferredPaymentTypeGUIDClient(cmClientMedicalConditionsSelect2)
				SubLvlFetchClientmedicalconditions()
				SubLoadDataClientmedicalconditions()
			End If

		End Sub

		''' <summary>
		''' Binds the payment-type filter on one child command. The Guid parameter is added only
		''' when the command has none, so repeated calls on the same command do not stack
		''' parameters. Its name matches the placeholder in m_WhereString.
		''' </summary>
		Private Sub SetParametersPreferredPaymentTypeGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
			End If
			' Reads the same rowClient column as the parent query, so the clients and their child
			' lists are filtered by one value.
			m_Command.SetParameter(0, rowClient.Item("PreferredPaymentTypeGUID"))
		End Sub

		''' <summary>
		''' Same flow as the payment-type scan, but filtered on OccupationGUID. rowClient must hold
		''' the occupation value before the call.
		''' </summary>
		Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = " WHERE TM1.[OccupationGUID] = @OccupationGUID"

			If maxRows >= 0 Then
				If startRow = 0 Then

					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 _
					+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

				Else

					' Reached only when startRow is above zero. For example, startRow 5 with
					' maxRows 5 selects DK_PAGENUM 6 through 10.
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 _
						+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM " _
						+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString _
						+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString _
						+ " AND " + (startRow + maxRows).ToString

				End If
			Else

				scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString _
				+ " ORDER BY TM1.[ClientGUID] "
			End If

			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

			If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
				cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
			End If
			' Bound through SetParameterGuid. SetParametersOccupationGUIDClient uses the same
			' call, so the parent command and the child commands receive the value the same way.
			cmClientSelect17.SetParameterGuid(0, rowClient.Item("OccupationGUID"))

			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			ScanLoadClient()
			LoadDataClient(maxRows)

			' Same gate as the other scans: no child query runs when no client matched the
			' occupation.
			If RcdFound11 > 0 Then
				'list
				SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
				' The occupation helper binds @OccupationGUID, the placeholder carried in the
				' where text that SubLvlScanStartClientmedications just received.
				SetParametersOccupationGUIDClient(cmClientMedicationsSelect2)
				SubLvlFetchClientmedications()
				SubLoadDataClientmedications()
				'list
				SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmContactsSelect2)
				SubLvlFetchContacts()
				SubLoadDataContacts()
				'list
				SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmAddressSelect2)
				SubLvlFetchAddress()
				SubLoadDataAddress()
				'list
				SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmPhoneSelect2)
				SubLvlFetchPhone()
				SubLoadDataPhone()
				'list
				SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmEmailSelect2)
				SubLvlFetchEmail()
				SubLoadDataEmail()
				'list
				SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmReferralSelect2)
				SubLvlFetchReferral()
				SubLoadDataReferral()
				'list
				SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmClientSupplementsSelect2)
				SubLvlFetchClientsupplements()
				SubLoadDataClientsupplements()
				'list
				SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
				SetParametersOccupationGUIDClient(cmClientMedicalConditionsSelect2)
				SubLvlFetchClientmedicalconditions()
				SubLoadDataClientmedicalconditions()
			End If

		End Sub

		''' <summary>
		''' Paired with ScanByOccupationGUID. It adds the Guid parameter only to a command that has
		''' no parameters yet, then sets index 0.
		''' </summary>
		Private Sub SetParametersOccupationGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
			End If
			m_Command.SetParameterGuid(0, rowClient.Item("OccupationGUID"))
		End Sub

		''' <summary>
		''' Filters on ClientTitleGUID, the same column the LEFT JOIN uses to attach Titles. Each
		''' returned client therefore carries the joined columns of that one title whenever a
		''' matching Titles row exists.
		''' </summary>
		Private Sub ScanByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = " WHERE TM1.[ClientTitleGUID] = @ClientTitleGUID"

			If maxRows >= 0 Then
				If startRow = 0 Then

					' The TOP form for a first page. For example, maxRows 25 with startRow 0
					' returns the first 25 matching clients in ClientGUID order.
					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 _
					+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

				Else

					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 _
						+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM " _
						+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString _
						+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString _
						+ " AND " + (startRow + maxRows).ToString

				End If
			Else

				scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString _
				+ " ORDER BY TM1.[ClientGUID] "
			End If

			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

			If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
				' Typed Guid, the same type SetParametersClientTitleGUIDClient declares for the
				' child commands.
				cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
			End If
			cmClientSelect17.SetParameter(0, rowClient.Item("ClientTitleGUID"))

			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			ScanLoadClient()
			LoadDataClient(maxRows)

			' The eight child lists below load only for a positive RcdFound11, in the same order
			' as in the other scans.
			If RcdFound11 > 0 Then
				'list
				SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmClientMedicationsSelect2)
				SubLvlFetchClientmedications()
				SubLoadDataClientmedications()
				'list
				SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmContactsSelect2)
				SubLvlFetchContacts()
				SubLoadDataContacts()
				'list
				SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmAddressSelect2)
				SubLvlFetchAddress()
				SubLoadDataAddress()
				'list
				SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmPhoneSelect2)
				SubLvlFetchPhone()
				SubLoadDataPhone()
				'list
				SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmEmailSelect2)
				SubLvlFetchEmail()
				SubLoadDataEmail()
				'list
				SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmReferralSelect2)
				SubLvlFetchReferral()
				SubLoadDataReferral()
				'list
				SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmClientSupplementsSelect2)
				SubLvlFetchClientsupplements()
				SubLoadDataClientsupplements()
				'list
				SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
				SetParametersClientTitleGUIDClient(cmClientMedicalConditionsSelect2)
				SubLvlFetchClientmedicalconditions()
				SubLoadDataClientmedicalconditions()
			End If

		End Sub

		Private Sub SetParametersClientTitleGUIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
			End If
			m_Command.SetParameter(0, rowClient.Item("ClientTitleGUID"))
		End Sub

		''' <summary>
		''' Filters on ClientEntryTypeID. This filter's parameter is declared Int32 instead of Guid,
		''' both here and in its child helper.
		''' </summary>
		Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = " WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID"

			If maxRows >= 0 Then
				If startRow = 0 Then

					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 _
					+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

				Else

					' Paged form. For example, startRow 10 with maxRows 10 selects DK_PAGENUM 11
					' through 20 of the clients with that entry type.
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 _
						+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM " _
						+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString _
						+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString _
						+ " AND " + (startRow + maxRows).ToString

				End If
			Else

				scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString _
				+ " ORDER BY TM1.[ClientGUID] "
			End If

			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

			If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
				' Declared Int32, the same type SetParametersClientEntryTypeIDClient uses, so the
				' parent command and the child commands compare the column against the same
				' parameter type.
				cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
			End If
			cmClientSelect17.SetParameter(0, rowClient.Item("ClientEntryTypeID"))

			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			ScanLoadClient()
			LoadDataClient(maxRows)

			' Child lists load only after at least one client with this entry type was counted in
			' RcdFound11.
			If RcdFound11 > 0 Then
				'list
				SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmClientMedicationsSelect2)
				SubLvlFetchClientmedications()
				SubLoadDataClientmedications()
				'list
				SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmContactsSelect2)
				SubLvlFetchContacts()
				SubLoadDataContacts()
				'list
				SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmAddressSelect2)
				SubLvlFetchAddress()
				SubLoadDataAddress()
				'list
				SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmPhoneSelect2)
				SubLvlFetchPhone()
				SubLoadDataPhone()
				'list
				SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmEmailSelect2)
				SubLvlFetchEmail()
				SubLoadDataEmail()
				'list
				SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmReferralSelect2)
				SubLvlFetchReferral()
				SubLoadDataReferral()
				'list
				SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmClientSupplementsSelect2)
				SubLvlFetchClientsupplements()
				SubLoadDataClientsupplements()
				'list
				SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
				SetParametersClientEntryTypeIDClient(cmClientMedicalConditionsSelect2)
				SubLvlFetchClientmedicalconditions()
				SubLoadDataClientmedicalconditions()
			End If

		End Sub

		''' <summary>
		''' The entry-type helper. It follows the same add-only-if-empty rule, with an Int32
		''' parameter named to match the where text.
		''' </summary>
		Private Sub SetParametersClientEntryTypeIDClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
			End If
			m_Command.SetParameter(0, rowClient.Item("ClientEntryTypeID"))
		End Sub

		''' <summary>
		''' Filters on ClientCreatedBy, which is also bound as Int32. It loads the clients whose
		''' creator column equals the value in rowClient's ClientCreatedBy.
		''' </summary>
		Private Sub ScanByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

			m_WhereString = " WHERE TM1.[ClientCreatedBy] = @ClientCreatedBy"

			If maxRows >= 0 Then
				If startRow = 0 Then

					scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString11 _
					+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString + " ORDER BY TM1.[ClientGUID]"

				Else

					' For example, startRow 100 with maxRows 50 gives BETWEEN 101 AND 150, still
					' ordered by ClientGUID.
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString11 _
						+ ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM " _
						+ "  FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID]) " + m_WhereString _
						+ " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString _
						+ " AND " + (startRow + maxRows).ToString

				End If
			Else

				scmdbuf = "SELECT " & m_SelectString11 & " FROM ([Client] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ClientTitleGUID])" + m_WhereString _
				+ " ORDER BY TM1.[ClientGUID] "
			End If

			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

			If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
				cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
			End If
			' Reads ClientCreatedBy from rowClient, so the caller selects the creator by filling
			' that column before the scan.
			cmClientSelect17.SetParameter(0, rowClient.Item("ClientCreatedBy"))

			ClientSelect17 = cmClientSelect17.FetchData()
			' Reset here so that the gate below depends only on this creator scan.
			RcdFound11 = 0

			ScanLoadClient()
			LoadDataClient(maxRows)

			' The child queries run only when clients by this creator were found, in the same
			' order as the other scans.
			If RcdFound11 > 0 Then
				'list
				SubLvlScanStartClientmedications(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmClientMedicationsSelect2)
				SubLvlFetchClientmedications()
				SubLoadDataClientmedications()
				'list
				SubLvlScanStartContacts(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmContactsSelect2)
				SubLvlFetchContacts()
				SubLoadDataContacts()
				'list
				SubLvlScanStartAddress(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmAddressSelect2)
				SubLvlFetchAddress()
				SubLoadDataAddress()
				'list
				SubLvlScanStartPhone(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmPhoneSelect2)
				SubLvlFetchPhone()
				SubLoadDataPhone()
				'list
				SubLvlScanStartEmail(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmEmailSelect2)
				SubLvlFetchEmail()
				SubLoadDataEmail()
				'list
				SubLvlScanStartReferral(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmReferralSelect2)
				SubLvlFetchReferral()
				SubLoadDataReferral()
				'list
				SubLvlScanStartClientsupplements(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmClientSupplementsSelect2)
				SubLvlFetchClientsupplements()
				SubLoadDataClientsupplements()
				'list
				SubLvlScanStartClientmedicalconditions(m_WhereString, startRow, maxRows)
				SetParametersClientCreatedByClient(cmClientMedicalConditionsSelect2)
				SubLvlFetchClientmedicalconditions()
				SubLoadDataClientmedicalconditions()
			End If

		End Sub

		Private Sub SetParametersClientCreatedByClient(ByVal m_Command As Deklarit.Data.ReadWriteCommand)
			If m_Command.IDbCommand.Parameters.Count = 0 Then
				m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
			End If
			' Uses the same rowClient column as the parent command, keeping every child list tied
			' to the same creator.
			m_Command.SetParameter(0, rowClient.Item("ClientCreatedBy"))
		End Sub

	End Class

#End Region

End Namespace
