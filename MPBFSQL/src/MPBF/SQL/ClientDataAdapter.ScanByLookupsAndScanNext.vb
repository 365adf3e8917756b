Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data

Imports Deklarit.Data
Imports Deklarit.ApplicationServer
Imports Deklarit.ApplicationServer.Security

Imports vellaLix.Data.Utils
Imports vellaLix.Data.ClientDataSet
Imports vellaLix.MPBF


Namespace MPBF.SQL

	Partial Public Class ClientDataAdapter
		Implements System.Data.IDataAdapter, IClientDataAdapter

#Region " Declarations "

#End Region


#Region " Public Methods "


#Region "Declarations of Command Objects"

    '--------------------------------------------------------------------------------------------------------
    '$Description	Hide the Default Data store and connections, was used when the default profile was hardcoded. 
    '               This reduces the probability that added code accidentally uses them. It also is easier to understand
    '--------------------------------------------------------------------------------------------------------


#End Region

    ' End of Declarations of Command Objects
		Private Sub ScanByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[HealthFundGUID] = @HealthFundGUID"

			' A negative maxRows means no limit and takes the else branch to read every matching
			' row. Zero is a real limit, so TOP 0 or an empty BETWEEN range returns nothing.
			If maxRows >= 0 Then

				' Both branches order by ClientGUID, so a TOP page and a later ROW_NUMBER page
				' split the same sequence. If either ORDER BY changes, rows can repeat or go
				' missing between pages.
				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					' The ROW_NUMBER branch below adds a DK_PAGENUM column through SELECT *, so
					' the loader must accept that extra column on every page after the first.
					' Example: startRow 20 and maxRows 10 give rows 21 to 30.
					scmdbuf = scmdbuf & "  " & m_SelectString11
					' NOLOCK reads uncommitted rows, so if the table changes between page calls, a
					' client can appear on two pages or on none.
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				' The unlimited read keeps the same ORDER BY as the paged reads, so the row order
				' matches.
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' The parameter is added only when the command has none, and it is then set by
        	' position 0. The filter must therefore stay the single parameter in this statement.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID",DbType.Guid))
			End If

    		' The filter value is read from rowClient, so rowClient must hold the wanted
    		' HealthFundGUID before this method is called.
    		cmClientSelect17.SetParameterGuid(0, rowClient("HealthFundGUID"))


			' The reader stays open in ClientSelect17 so that ScanNextClient can keep advancing it
			' after this method returns.
			ClientSelect17 = cmClientSelect17.FetchData()
			' The count is reset before ScanLoadClient runs, so it reflects only the current row.
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules as ScanByHealthFundGUID, filtered on PreferredPaymentTypeGUID taken
		''' from rowClient.
		''' </summary>
		Private Sub ScanByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID",DbType.Guid))
			End If

    		cmClientSelect17.SetParameter(0, rowClient("PreferredPaymentTypeGUID"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules as ScanByHealthFundGUID, filtered on OccupationGUID taken from
		''' rowClient.
		''' </summary>
		Private Sub ScanByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[OccupationGUID] = @OccupationGUID"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID",DbType.Guid))
			End If

    		cmClientSelect17.SetParameterGuid(0, rowClient("OccupationGUID"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules as ScanByHealthFundGUID, filtered on ClientTitleGUID taken from
		''' rowClient.
		''' </summary>
		Private Sub ScanByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[ClientTitleGUID] = @ClientTitleGUID"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID",DbType.Guid))
			End If

    		cmClientSelect17.SetParameter(0, rowClient("ClientTitleGUID"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules, filtered on ClientEntryTypeID. This key is bound as Int32, not Guid,
		''' so rowClient must hold an integer value.
		''' </summary>
		Private Sub ScanByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID",DbType.Int32))
			End If

    		cmClientSelect17.SetParameter(0, rowClient("ClientEntryTypeID"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules, filtered on ClientCreatedBy and bound as Int32.
		''' </summary>
		Private Sub ScanByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[ClientCreatedBy] = @ClientCreatedBy"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy",DbType.Int32))
			End If

    		cmClientSelect17.SetParameter(0, rowClient("ClientCreatedBy"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Same paging rules, filtered on ClientLastUpdatedBy and bound as Int32.
		''' </summary>
		Private Sub ScanByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

			'Prepare the WHERE clause
			m_WhereString = " WHERE TM1.[ClientLastUpdatedBy] = @ClientLastUpdatedBy"

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
            cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)

        	' Add once, then set by position 0; the filter must stay the only parameter.
        	If cmClientSelect17.IDbCommand.Parameters.Count = 0 Then
          	cmClientSelect17.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy",DbType.Int32))
			End If

    		cmClientSelect17.SetParameter(0, rowClient("ClientLastUpdatedBy"))


			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Reads all clients with no filter, using the same TOP / ROW_NUMBER paging as the filtered
		''' scans.
		''' </summary>
		Private Sub ScanStartClient(ByVal startRow As Integer, ByVal maxRows As Integer)

			' The WHERE clause is cleared because m_WhereString is shared with the filtered scans
			' and would otherwise keep the last filter.
			m_WhereString = ""

			If maxRows >= 0 Then

				If startRow = 0 Then

					' Use TOP on beginning scan

					scmdbuf = "SELECT TOP " & maxRows.ToString
					scmdbuf = scmdbuf & "  " & m_SelectString11
					scmdbuf = scmdbuf & "  FROM [Client] TM1 WITH (NOLOCK)"
					scmdbuf = scmdbuf & m_WhereString
					scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID]"

				Else

					' Use ROW_NUMBER() for subsequent scans

			 scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString11 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID] ) AS DK_PAGENUM  " & _
                            " FROM [Client] TM1 WITH (NOLOCK) " & m_WhereString & _
                             " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

				End If
			Else
				scmdbuf = "SELECT " & m_SelectString11
				scmdbuf = scmdbuf & " FROM [Client] TM1 WITH (NOLOCK)"
				scmdbuf = scmdbuf & m_WhereString
				scmdbuf = scmdbuf & " ORDER BY TM1.[ClientGUID] "
			End If

			' NOTE: No BEGIN TRANSACTION/COMMIT/ROLLBACK as this is strictly reading and we use deklarit - ReadUncommitted
			cmClientSelect17 = connDefault.GetCommand(scmdbuf, False)
			' No parameter is added here, so this statement must contain no placeholder.
			ClientSelect17 = cmClientSelect17.FetchData()
			RcdFound11 = 0

			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

			'Deklarit specific code to load the returned rows into a dataset.
			LoadDataClient(maxRows)


		End Sub
		''' <summary>
		''' Advances the reader opened by the last Scan call and must not run before one of them.
		''' </summary>
		Private Sub ScanNextClient()

			' HasMoreRows takes the result of Read, so it turns False once the reader passes the
			' last row.
			cmClientSelect17.HasMoreRows = ClientSelect17.Read
			RcdFound11 = 0
			'Deklarit specific code to get the number of returned rows.
			'indReference specific code to get each of the returned rows not required.
			ScanLoadClient()

		End Sub


#End Region

#Region " Private Methods "
#End Region

	End Class

End Namespace
