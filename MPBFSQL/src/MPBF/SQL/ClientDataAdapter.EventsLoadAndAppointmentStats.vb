' Loads client rows from a query result into the typed ClientSet dataset, and computes per-client
' appointment statistics with direct SQL aggregates. ScanLoadClient copies the current result row
' into rowClient by column ordinal, and LoadDataClient repeats that up to maxRows times. The
' LoadBy methods wrap differently keyed scans in BeginLoadData/EndLoadData and then point
' rowClient at the table's last row. The shared fields rowClient, RcdFound11 and Gx_mode carry the
' current row, the found flag and the statement type between these steps. The four appointment
' getters each run one aggregate over Appointments for a single client GUID and also leave their
' result in X38Appoint or Gx_cnt.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports Deklarit.Utils
Imports CultureInfo = System.Globalization.CultureInfo
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQL
    Partial Public Class ClientDataAdapter
        Implements System.Data.IDataAdapter, IClientDataAdapter


        ' Parameters

#Region " Data Adapter Events "

        ''' <summary>
        ''' Both events use ClientUpdateEventHandler, and their handlers receive this adapter as the
        ''' sender.
        ''' </summary>
        Public Event ClientUpdated As ClientDataAdapter.ClientUpdateEventHandler
        Public Event ClientUpdating As ClientDataAdapter.ClientUpdateEventHandler

        ' Raise the Client Updated Event
        Private Sub OnClientUpdated(ByVal e As ClientEventArgs)
            ' ClientUpdatedEvent is the implicit backing delegate Visual Basic declares for
            ' ClientUpdated; it is Nothing while no handler is attached, so the event is raised
            ' only when at least one listener exists.
            If Not ClientUpdatedEvent Is Nothing Then
                RaiseEvent ClientUpdated(Me, e)
            End If
        End Sub

        ' Raise the Client Updating Event
        Private Sub OnClientUpdating(ByVal e As ClientEventArgs)
            ' The same guard as OnClientUpdated, applied to the ClientUpdating handlers.
            If Not ClientUpdatingEvent Is Nothing Then
                RaiseEvent ClientUpdating(Me, e)
            End If
        End Sub

#End Region


        ''' <summary>
        ''' In this class every reader access and every parameter creation goes through dsDefault,
        ''' so call this only after loading and the appointment queries are finished.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Reads the current row of the open ClientSelect17 result into rowClient and sets
        ''' RcdFound11 when a row is there; the caller decides whether that row is kept.
        ''' </summary>
        Private Sub ScanLoadClient()
            ' The mode is set to Select even when no row is found, so a later ClientUpdating event
            ' reports Select after any scan.
            Gx_mode = System.Data.StatementType.Select
            ' When no row is available, RcdFound11 and rowClient are left as they were, so callers
            ' must clear the flag before scanning if they rely on it.
            If cmClientSelect17.HasMoreRows Then
                RcdFound11 = 1
                ' Ordinals 0 to 45 are tied to the column order of the query behind
                ' ClientSelect17; adding or moving a column there shifts every later ordinal here.
                rowClient("ClientGUID") = dsDefault.Db.GetGuidNE(ClientSelect17, 0)
                rowClient("AppointmentQtyOnLoad") = dsDefault.Db.GetInt32(ClientSelect17, 1)
                rowClient("MailingList") = dsDefault.Db.GetBoolean(ClientSelect17, 2)
                rowClient("Deceased") = dsDefault.Db.GetBoolean(ClientSelect17, 3)
                rowClient("PrivacyFormSigned") = dsDefault.Db.GetBoolean(ClientSelect17, 4)
                ' Name, member ID, Medicare and custom text fields are right-trimmed to drop
                ' trailing padding, while Notes, Gender, FriendlyClientID, PreferredName and the
                ' other free-text fields are stored exactly as read.
                rowClient("FirstName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 5))
                rowClient("LastName") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 6))
                rowClient("DateOfBirth") = dsDefault.Db.GetDateTime(ClientSelect17, 7)
                rowClient("Notes") = dsDefault.Db.GetString(ClientSelect17, 8)
                rowClient("HealthFundMemberID") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 9))
                rowClient("MedicareNo") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 10))
                rowClient("MedicareExpiry") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 11))
                rowClient("SMS_Reminder") = dsDefault.Db.GetBoolean(ClientSelect17, 12)
                rowClient("Email_Reminder") = dsDefault.Db.GetBoolean(ClientSelect17, 13)
                rowClient("Phone_Reminder") = dsDefault.Db.GetBooleanNE(ClientSelect17, 14)
                rowClient("ClientLastUpdated") = dsDefault.Db.GetDateTime(ClientSelect17, 15)
                rowClient("ClientCreated") = dsDefault.Db.GetDateTime(ClientSelect17, 16)
                rowClient("ClientPractitionerID") = dsDefault.Db.GetInt32(ClientSelect17, 17)
                rowClient("OccupationDetails") = dsDefault.Db.GetString(ClientSelect17, 18)
                rowClient("Gender") = dsDefault.Db.GetString(ClientSelect17, 19)
                rowClient("ThirdPartyBillableGUID") = dsDefault.Db.GetGuid(ClientSelect17, 20)
                rowClient("ClientCustomText1") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 21))
                rowClient("ClientCustomText2") = StringUtil.ObjectStringRightTrim(dsDefault.Db.GetString(ClientSelect17, 22))
                rowClient("ClientCustomCheck1") = dsDefault.Db.GetBoolean(ClientSelect17, 23)
                rowClient("ClientCustomCheck2") = dsDefault.Db.GetBoolean(ClientSelect17, 24)
                rowClient("ClientCustomCheck3") = dsDefault.Db.GetBoolean(ClientSelect17, 25)
                rowClient("ClientCustomCheck4") = dsDefault.Db.GetBoolean(ClientSelect17, 26)
                rowClient("ClientCustomCheck5") = dsDefault.Db.GetBoolean(ClientSelect17, 27)
                rowClient("ClientCustomDate1") = dsDefault.Db.GetDateTime(ClientSelect17, 28)
                rowClient("ClientCustomDate2") = dsDefault.Db.GetDateTime(ClientSelect17, 29)
                rowClient("MedicareReferenceNumber") = dsDefault.Db.GetInt32(ClientSelect17, 30)
                rowClient("MedicareDetailsLastVerifiedDate") = dsDefault.Db.GetDateTime(ClientSelect17, 31)
                rowClient("FriendlyClientID") = dsDefault.Db.GetString(ClientSelect17, 32)
                rowClient("PreferredName") = dsDefault.Db.GetString(ClientSelect17, 33)
                rowClient("RedFlag") = dsDefault.Db.GetBoolean(ClientSelect17, 34)
                rowClient("RedFlagNote") = dsDefault.Db.GetString(ClientSelect17, 35)
                rowClient("ClientEntryTypeID") = dsDefault.Db.GetInt32(ClientSelect17, 36)
                rowClient("OccupationGUID") = dsDefault.Db.GetGuidNE(ClientSelect17, 37)
                rowClient("HealthFundGUID") = dsDefault.Db.GetGuidNE(ClientSelect17, 38)
                rowClient("EthnicityGUID") = dsDefault.Db.GetGuidNE(ClientSelect17, 39)
                rowClient("BenefitTypeGUID") = dsDefault.Db.GetGuid(ClientSelect17, 40)
                rowClient("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(ClientSelect17, 41)
                rowClient("ClientLastUpdatedBy") = dsDefault.Db.GetInt32(ClientSelect17, 42)
                rowClient("ClientCreatedBy") = dsDefault.Db.GetInt32(ClientSelect17, 43)
                rowClient("ClientTitleGUID") = dsDefault.Db.GetGuid(ClientSelect17, 44)
                rowClient("PreferredPaymentTypeGUID") = dsDefault.Db.GetGuid(ClientSelect17, 45)
            End If
        End Sub

        ''' <summary>
        ''' Closes the reader that the scan methods read from; LoadDataClient calls this on every
        ''' path, including when nothing was found.
        ''' </summary>
        Private Sub ScanEndClient()
            ClientSelect17.Close()
        End Sub

        ''' <summary>
        ''' Raises ClientUpdating with the current row and Gx_mode, so handlers see the statement
        ''' type that the last scan or edit set.
        ''' </summary>
        Private Sub AfterConfirmClient()
            OnClientUpdating(New ClientEventArgs(rowClient, Gx_mode))
        End Sub

        ''' <summary>
        ''' The new row is detached: it has the Client table's schema but is not in the table until
        ''' AddRowClient adds it.
        ''' </summary>
        Private Sub CreateNewRowClient()
            rowClient = ClientSet.Client.NewClientRow()
        End Sub

        ''' <summary>
        ''' Starts a fresh detached rowClient and then runs ScanStartClient with load mode on, so
        ''' the scan fills a new row object instead of one already in the table.
        ''' </summary>
        Private Sub LoadChildClient(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowClient()
            With ClientSet
                ' The flag's value before the load is written back afterwards, so the dataset
                ' leaves this method with its earlier setting whatever the scan did to it.
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ' BeginLoadData suspends notifications, index maintenance and constraint checks on
                ' the Client table while many rows are added.
                ClientSet.Client.BeginLoadData()
                ScanStartClient(startRow, maxRows)
                ' EndLoadData turns checks back on and throws a ConstraintException if any loaded
                ' row breaks a table constraint.
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst
            End With
        End Sub

        ''' <summary>
        ''' Copies result rows into the table until the scan reports no more rows or maxRows rows
        ''' have been taken. For example, with 5 matching rows and maxRows = 3, count stops at 3.
        ''' With maxRows = 0, count &lt;&gt; maxRows is false at once and nothing is loaded. A
        ''' negative maxRows never equals count, so every row is loaded.
        ''' </summary>
        Private Sub LoadDataClient(ByVal maxRows As Integer)
            Dim count As Integer = 0

            ' RcdFound11 is an integer flag tested as a Boolean; any nonzero value means a row is
            ' available.
            If RcdFound11 Then
                ' Fills rowClient from the first row before the loop, so each pass stores an
                ' already-filled row and then moves on.
                ScanLoadClient()

                While RcdFound11 AndAlso count <> maxRows
                    count = count + 1
                    LoadRowClient()
                    ' A fresh detached row replaces rowClient, so the next scan writes into a new
                    ' object rather than into the one just given to LoadRowClient.
                    CreateNewRowClient()
                    ScanNextClient()
                End While
            End If

            ' The flag is forced back to 1 whenever at least one row was loaded, so callers see a
            ' hit even if the loop ended with the flag cleared.
            If (count > 0) Then
                RcdFound11 = 1
            End If

            ' The reader is closed before rowClient is reassigned, on both the found and the
            ' not-found path.
            ScanEndClient()

            ' Set the current row to the last one
            If ClientSet.Client.Count > 0 Then
                ' This points rowClient at a stored row instead of the spare detached row made in
                ' the last pass; if the table is empty, rowClient keeps its previous object.
                rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Loads the rows supplied by ScanByClientGUID inside BeginLoadData/EndLoadData, restores
        ''' EnforceConstraints, and leaves rowClient on the table's last row.
        ''' </summary>
        Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByClientGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    ' The last row is the most recently appended one in the table, not necessarily
                    ' one from this scan; if the scan added nothing, a row left from an earlier
                    ' load can become current.
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        ''' <summary>
        ''' This method and every LoadBy method after it repeat LoadByClientGUID's steps exactly,
        ''' differing only in which ScanBy method supplies the rows, so a change to the pattern must
        ''' be made in each of them.
        ''' </summary>
        Private Sub LoadByClientLastUpdatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByClientLastUpdatedBy(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByClientCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByClientCreatedBy(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByClientEntryTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByClientEntryTypeID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByClientTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByClientTitleGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByOccupationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByOccupationGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByPreferredPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByPreferredPaymentTypeGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByHealthFundGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByHealthFundGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByEthnicityGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        ''' <summary>
        ''' Matching here is by last name; the rows come from ScanByLastName, and how it compares
        ''' names is decided there.
        ''' </summary>
        Private Sub LoadByLastName(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByLastName(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByFirstName(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByFirstName(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByThirdPartyBillableGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByThirdPartyBillableGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByBenefitTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByBenefitTypeGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub
        Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            With ClientSet
                Dim enfConst As Boolean = ClientSet.EnforceConstraints
                ClientSet.Client.BeginLoadData()
                ScanByMaritalStatusGUID(startRow, maxRows)
                ClientSet.Client.EndLoadData()
                ClientSet.EnforceConstraints = enfConst

                ' Set the current row to the last one
                If ClientSet.Client.Count > 0 Then
                    rowClient = ClientSet.Client.Item(ClientSet.Client.Count - 1)
                End If
            End With
        End Sub

        ''' <summary>
        ''' Adding a row that already belongs to the Client table makes ADO.NET throw, so call this
        ''' once per row made by CreateNewRowClient.
        ''' </summary>
        Private Sub AddRowClient()
            ClientSet.Client.AddClientRow(rowClient)
        End Sub

        ''' <summary>
        ''' Returns the earliest AppointmentDate for the client, or Date.MinValue when the client
        ''' has no appointments; the result is also left in X38Appoint.
        ''' </summary>
        Private Function GetFirstAppointmentDate0(ByVal clientGUID As System.Guid) As Date

            ' X38Appoint is reset first, so a value left by an earlier call never leaks into this
            ' result when no row comes back.
            X38Appoint = Date.MinValue
            ' The NOLOCK table hint reads without taking shared locks, so rows from uncommitted
            ' transactions can be included in the minimum.
            Dim cmGetFirstAppointmentDate0 As ReadWriteCommand = connDefault.GetCommand("SELECT MIN([AppointmentDate]) FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            ' The parameter is added only when the collection is empty, so a command that already
            ' carries @ClientGUID does not get a second one before the value is set by index 0.
            If cmGetFirstAppointmentDate0.IDbCommand.Parameters.Count = 0 Then
                cmGetFirstAppointmentDate0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmGetFirstAppointmentDate0.SetParameterGuid(0, clientGUID)

            Dim reader As IDataReader = cmGetFirstAppointmentDate0.FetchData()
            If cmGetFirstAppointmentDate0.HasMoreRows Then
                ' MIN over zero matching rows still returns one row holding NULL, so NULL here
                ' means the client has no appointments and maps to Date.MinValue.
                If reader.IsDBNull(0) Then
                    X38Appoint = Date.MinValue
                Else : X38Appoint = reader.GetDateTime(0)
                End If
            End If
            ' The reader is closed before returning so that later commands on connDefault can run.
            reader.Close()


            Return X38Appoint

        End Function

        ''' <summary>
        ''' Returns the latest AppointmentDate for the client, or Date.MinValue when there is none.
        ''' This method shares X38Appoint with GetFirstAppointmentDate0, so calling one overwrites
        ''' the value the other left there.
        ''' </summary>
        Private Function GetLastAppointmentDate0(ByVal clientGUID As System.Guid) As Date

            X38Appoint = Date.MinValue
            Dim cmGetLastAppointmentDate0 As ReadWriteCommand = connDefault.GetCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
            If cmGetLastAppointmentDate0.IDbCommand.Parameters.Count = 0 Then
                cmGetLastAppointmentDate0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmGetLastAppointmentDate0.SetParameterGuid(0, clientGUID)

            Dim reader As IDataReader = cmGetLastAppointmentDate0.FetchData()
            If cmGetLastAppointmentDate0.HasMoreRows Then
                ' As in GetFirstAppointmentDate0, MAX yields NULL for a client with no
                ' appointments, and that becomes Date.MinValue.
                If reader.IsDBNull(0) Then
                    X38Appoint = Date.MinValue
                Else : X38Appoint = reader.GetDateTime(0)
                End If
            End If
            reader.Close()


            Return X38Appoint

        End Function

        ''' <summary>
        ''' Counts the client's appointments whose AppointmentCancelled column is 0 and leaves the
        ''' count in Gx_cnt. For example, 5 appointments with 2 cancelled give 3 here and 2 from
        ''' GetAppointmentsCancelled0.
        ''' </summary>
        Private Function GetAppointmentsAttended0(ByVal clientGUID As System.Guid) As Integer

            Gx_cnt = 0
            ' Only rows with AppointmentCancelled exactly 0 are counted; rows where it is NULL
            ' fall into neither this count nor the cancelled count.
            Dim cmGetAppointmentsAttended0 As ReadWriteCommand = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE ( [ClientGUID] = @ClientGUID) and ( [AppointmentCancelled] = 0) ", False)
            If cmGetAppointmentsAttended0.IDbCommand.Parameters.Count = 0 Then
                cmGetAppointmentsAttended0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmGetAppointmentsAttended0.SetParameterGuid(0, clientGUID)

            Dim reader As IDataReader = cmGetAppointmentsAttended0.FetchData()
            ' COUNT(*) returns a single row even when nothing matches, so a client with no
            ' appointments gets 0.
            If cmGetAppointmentsAttended0.HasMoreRows Then
                If reader.IsDBNull(0) Then
                    Gx_cnt = 0
                Else : Gx_cnt = reader.GetInt32(0)
                End If
            End If
            reader.Close()

            Return Gx_cnt

        End Function

        ''' <summary>
        ''' Counts the client's appointments whose AppointmentCancelled column is 1. This shares
        ''' Gx_cnt with GetAppointmentsAttended0, so the field holds whichever count ran last.
        ''' </summary>
        Private Function GetAppointmentsCancelled0(ByVal clientGUID As System.Guid) As Integer

            Gx_cnt = 0
            ' Only AppointmentCancelled = 1 counts as cancelled; the two counts add up to the
            ' client's total only when that column holds nothing but 0 or 1.
            Dim cmGetAppointmentsCancelled0 As ReadWriteCommand = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WITH (NOLOCK) WHERE ( [ClientGUID] = @ClientGUID) and ( [AppointmentCancelled] = 1) ", False)
            If cmGetAppointmentsCancelled0.IDbCommand.Parameters.Count = 0 Then
                cmGetAppointmentsCancelled0.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmGetAppointmentsCancelled0.SetParameterGuid(0, clientGUID)

            Dim reader As IDataReader = cmGetAppointmentsCancelled0.FetchData()
            If cmGetAppointmentsCancelled0.HasMoreRows Then
                If reader.IsDBNull(0) Then
                    Gx_cnt = 0
                Else : Gx_cnt = reader.GetInt32(0)
                End If
            End If
            reader.Close()

            Return Gx_cnt

        End Function

    End Class

End Namespace
