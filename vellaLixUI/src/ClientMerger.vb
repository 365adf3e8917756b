''' <summary>
''' Merges one client record into another. The "remove" and "keep" dropdown handlers each store a
''' GUID and show that client's row in its grid. The merge button then runs a fixed list of UPDATE
''' templates that move child rows from the removed GUID to the kept GUID, and combines the two
''' ClientHistory rows. Next it fills empty fields on the kept client from the removed one, saves
''' that client, and deletes the removed Client row. The two GUID fields are shared by the handlers,
''' btnMerge_Click and MergeClientHistoryRecords, and _commands is filled at Load, so Load must run
''' before any merge.
''' </summary>
Public Class ClientMerger

    Private _strUpdate As String
    ''' <summary>
    ''' Set by the dropdown handlers and reset to Guid.Empty after a merge; btnMerge_Click rejects
    ''' Guid.Empty for both fields.
    ''' </summary>
    Private _clientGUIDToRemove As Guid
    Private _clientGUIDToKeep As Guid
    ''' <summary>
    ''' Supplied through the constructor and used only by Cancel to close the form.
    ''' </summary>
    Private _view As IClientMerger
    ''' <summary>
    ''' Filled with the UPDATE templates at Load; btnMerge_Click runs them in the order they were
    ''' added.
    ''' </summary>
    Private _commands As New ArrayList
    Private _dpClientListDataSet As MPBF.dpClientListDataSet
    Private _clientToKeep As MPBF.ClientDataSet
    Private _clientToRemove As MPBF.ClientDataSet
    Private _clientDataAdapter As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter
    Private daClientList As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter

    ''' <summary>
    ''' In every template {0} is the GUID being removed and {1} is the GUID kept, which matches the
    ''' argument order passed to String.Format in btnMerge_Click.
    ''' </summary>
    Private _email As String = "UPDATE Email SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _contacts As String = "UPDATE Contacts SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _phone As String = "UPDATE Phone SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _address As String = "UPDATE Address SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _referral As String = "UPDATE Referral SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _clientMedications As String = "UPDATE ClientMedications SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _clientMedicalConditions As String = "UPDATE ClientMedicalConditions SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _clientSupplements As String = "UPDATE ClientSupplements SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _generalLedger As String = "UPDATE GeneralLedger SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    Private _appointments As String = "UPDATE Appointments SET ClientGUID = '{1}' WHERE ClientGUID = '{0}'"
    ''' <summary>
    ''' The Task table keys on a column named Client rather than ClientGUID, so its template differs
    ''' from the others.
    ''' </summary>
    Private _task As String = "UPDATE Task SET Client = '{1}' WHERE Client = '{0}'"


    Private Sub ClientMerger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        _dpClientListDataSet = New MPBF.dpClientListDataSet
        daClientList.Fill(_dpClientListDataSet,
                          1,
                          0,
                          MPLicense.Config.IncludeInactiveClientsInClientList,
                          False)


        ' The grid binding source is bound to the Client table of the freshly filled list dataset.
        ClientBindingSource.DataSource = _dpClientListDataSet.Client

        ' The order of these Adds sets the order of execution, so Task is re-pointed last.
        _commands.Add(_email)
        _commands.Add(_contacts)
        _commands.Add(_phone)
        _commands.Add(_address)
        _commands.Add(_referral)
        _commands.Add(_clientMedications)
        _commands.Add(_clientMedicalConditions)
        _commands.Add(_clientSupplements)
        _commands.Add(_generalLedger)
        _commands.Add(_appointments)
        _commands.Add(_task)


    End Sub

    Private Sub ddRecordToKeep_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddRecordToKeep.EditValueChanged
        ' Setting EditValue to Nothing after a merge raises this event. Exiting here keeps the
        ' GUID field and grid as they were.
        If ddRecordToKeep.EditValue Is Nothing Then Exit Sub
        ' EditValue is converted implicitly to Guid, so the dropdown's value member must hold
        ' ClientGUIDs.
        _clientGUIDToKeep = ddRecordToKeep.EditValue
        Try
            _clientToKeep = New MPBF.ClientDataSet
            _clientDataAdapter.FillByClientGUID(_clientToKeep, _clientGUIDToKeep)
            ' DataMember is cleared so the grid binds straight to the DataTable assigned next.
            grdRecordToKeep.DataMember = ""
            grdRecordToKeep.DataSource = _clientToKeep.Client
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ddRecordToKeep_EditValueChanged")
        End Try
    End Sub

    Private Sub ddRecordToRemove_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddRecordToRemove.EditValueChanged
        If ddRecordToRemove.EditValue Is Nothing Then Exit Sub
        ' This field is read by btnMerge_Click without being read again from the dropdown, so this
        ' handler is what supplies the removed GUID.
        _clientGUIDToRemove = ddRecordToRemove.EditValue
        Try
            _clientToRemove = New MPBF.ClientDataSet
            _clientDataAdapter.FillByClientGUID(_clientToRemove, _clientGUIDToRemove)
            grdRecordToRemove.DataMember = ""
            grdRecordToRemove.DataSource = _clientToRemove.Client
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ddRecordToRemove_EditValueChanged")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _view.CloseForm()
    End Sub

    Public Sub New(ByVal view As IClientMerger)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _view = view
    End Sub

    Private Sub btnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMerge.Click

        ' The kept GUID is read again from the dropdown at click time. The removed GUID comes only
        ' from the earlier change handler.
        _clientGUIDToKeep = ddRecordToKeep.EditValue

        If _clientGUIDToKeep = Guid.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Client record to merge into.", _
                                                       "No Client selected to merge into", _
                                                       MessageBoxButtons.OK, _
                                                       MessageBoxIcon.Error)
            Exit Sub
        End If

        If _clientGUIDToRemove = Guid.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Client record to merge.", _
                                            "No Client selected to merge", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Both GUIDs are known to be non-empty here. Merging a client into itself would re-point
        ' rows to the same GUID and then delete the record.
        If _clientGUIDToKeep = _clientGUIDToRemove Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select different Clients in both the Client to Keep and Client to Merge fields", _
                                                        "Same Client selected in both fields", _
                                                        MessageBoxButtons.OK, _
                                                        MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This one command object serves both the UPDATE loop and the later DELETE. Its connection
        ' is opened and closed around each phase.
        Dim iCommand As IDbCommand = MPLicense.Config.getDBCommand
        iCommand.CommandType = CommandType.Text

        Try
            With iCommand
                .Connection.Open()
                ' Each template runs as a separate statement with no transaction opened here. If
                ' one statement fails, the loop stops, and the statements before it stay applied.
                For Each command As String In _commands
                    ' For example, if A is being removed and B kept, the Email template becomes
                    ' "UPDATE Email SET ClientGUID = 'B' WHERE ClientGUID = 'A'".
                    .CommandText = String.Format(command, _clientGUIDToRemove, _clientGUIDToKeep)
                    .ExecuteNonQuery()
                Next
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message,
                                                       "Error Merging Client",
                                                       MessageBoxButtons.OK,
                                                       MessageBoxIcon.Warning)
            ' After a failure, the history merge, field copy and delete are all skipped. The
            ' Finally block still closes the connection.
            Exit Sub
        Finally
            iCommand.Connection.Close()
        End Try

        ' Runs after child rows are re-pointed and before the kept Client row is updated. It also
        ' deletes the removed client's history row.
        MergeClientHistoryRecords()

        Dim cdsOldClient As New MPBF.ClientDataSet
        Dim cdsNewClient As New MPBF.ClientDataSet
        Dim cda As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter


        ' Both clients are reloaded, and the code below indexes Client(0), so each fill must
        ' return a row.
        cda.FillByClientGUID(cdsOldClient, _clientGUIDToRemove)
        cda.FillByClientGUID(cdsNewClient, _clientGUIDToKeep)
        'MediCare
        If cdsNewClient.Client(0).IsDateOfBirthNull AndAlso Not cdsOldClient.Client(0).IsDateOfBirthNull Then
            cdsNewClient.Client(0).DateOfBirth = cdsOldClient.Client(0).DateOfBirth
        End If
        If cdsNewClient.Client(0).IsOccupationGUIDNull AndAlso Not cdsOldClient.Client(0).IsOccupationGUIDNull Then
            cdsNewClient.Client(0).OccupationGUID = cdsOldClient.Client(0).OccupationGUID
        End If
        If cdsNewClient.Client(0).IsHealthFundGUIDNull AndAlso Not cdsOldClient.Client(0).IsHealthFundGUIDNull Then
            cdsNewClient.Client(0).HealthFundGUID = cdsOldClient.Client(0).HealthFundGUID
        End If
        If cdsNewClient.Client(0).IsHealthFundMemberIDNull AndAlso Not cdsOldClient.Client(0).IsHealthFundMemberIDNull Then
            cdsNewClient.Client(0).HealthFundMemberID = cdsOldClient.Client(0).HealthFundMemberID
        End If
        If cdsNewClient.Client(0).IsMedicareNoNull AndAlso Not cdsOldClient.Client(0).IsMedicareNoNull Then
            cdsNewClient.Client(0).MedicareNo = cdsOldClient.Client(0).MedicareNo
        End If
        If cdsNewClient.Client(0).IsMedicareExpiryNull AndAlso Not cdsOldClient.Client(0).IsMedicareExpiryNull Then
            cdsNewClient.Client(0).MedicareExpiry = cdsOldClient.Client(0).MedicareExpiry
        End If
        'No reminder methods
        If cdsNewClient.Client(0).IsSMS_ReminderNull AndAlso Not cdsOldClient.Client(0).IsSMS_ReminderNull Then
            cdsNewClient.Client(0).SMS_Reminder = cdsOldClient.Client(0).SMS_Reminder
        End If
        If cdsNewClient.Client(0).IsEmail_ReminderNull AndAlso Not cdsOldClient.Client(0).IsEmail_ReminderNull Then
            cdsNewClient.Client(0).Email_Reminder = cdsOldClient.Client(0).Email_Reminder
        End If
        If cdsNewClient.Client(0).IsPhone_ReminderNull AndAlso Not cdsOldClient.Client(0).IsPhone_ReminderNull Then
            cdsNewClient.Client(0).Phone_Reminder = cdsOldClient.Client(0).Phone_Reminder
        End If
        'No pref pay method
        If cdsNewClient.Client(0).IsClientTitleGUIDNull AndAlso Not cdsOldClient.Client(0).IsClientTitleGUIDNull Then
            cdsNewClient.Client(0).ClientTitleGUID = cdsOldClient.Client(0).ClientTitleGUID
        End If
        If cdsNewClient.Client(0).IsPreferredPaymentTypeGUIDNull AndAlso Not cdsOldClient.Client(0).IsPreferredPaymentTypeGUIDNull Then
            cdsNewClient.Client(0).PreferredPaymentTypeGUID = cdsOldClient.Client(0).PreferredPaymentTypeGUID
        End If
        'noPrivacyFormSignedna
        If cdsNewClient.Client(0).IsPrivacyFormSignedNull AndAlso Not cdsOldClient.Client(0).IsPrivacyFormSignedNull Then
            cdsNewClient.Client(0).PrivacyFormSigned = cdsOldClient.Client(0).PrivacyFormSigned
        End If
        'No  ThirdPartyOption
        If cdsNewClient.Client(0).IsBenefitTypeGUIDNull AndAlso Not cdsOldClient.Client(0).IsBenefitTypeGUIDNull Then
            cdsNewClient.Client(0).BenefitTypeGUID = cdsOldClient.Client(0).BenefitTypeGUID
        End If
        If cdsNewClient.Client(0).IsClientPractitionerIDNull AndAlso Not cdsOldClient.Client(0).IsClientPractitionerIDNull Then
            cdsNewClient.Client(0).ClientPractitionerID = cdsOldClient.Client(0).ClientPractitionerID
        End If
        If cdsNewClient.Client(0).IsOccupationDetailsNull AndAlso Not cdsOldClient.Client(0).IsOccupationDetailsNull Then
            cdsNewClient.Client(0).OccupationDetails = cdsOldClient.Client(0).OccupationDetails
        End If
        'No AppointmentsRemaining

        If cdsNewClient.Client(0).IsAppointmentQtyOnLoadNull AndAlso Not cdsOldClient.Client(0).IsAppointmentQtyOnLoadNull Then
            cdsNewClient.Client(0).AppointmentQtyOnLoad = cdsOldClient.Client(0).AppointmentQtyOnLoad
        End If
        'No AllowEmailMarket
        'No AllowSMSMarket
        If cdsNewClient.Client(0).IsGenderNull AndAlso Not cdsOldClient.Client(0).IsGenderNull Then
            cdsNewClient.Client(0).Gender = cdsOldClient.Client(0).Gender
        End If
        If cdsNewClient.Client(0).IsMailingListNull AndAlso Not cdsOldClient.Client(0).IsMailingListNull Then
            cdsNewClient.Client(0).MailingList = cdsOldClient.Client(0).MailingList
        End If
        If cdsNewClient.Client(0).IsThirdPartyBillableGUIDNull AndAlso Not cdsOldClient.Client(0).IsThirdPartyBillableGUIDNull Then
            cdsNewClient.Client(0).ThirdPartyBillableGUID = cdsOldClient.Client(0).ThirdPartyBillableGUID
        End If
        If cdsNewClient.Client(0).IsEthnicityGUIDNull AndAlso Not cdsOldClient.Client(0).IsEthnicityGUIDNull Then
            cdsNewClient.Client(0).EthnicityGUID = cdsOldClient.Client(0).EthnicityGUID
        End If

        ' If the kept Notes are null, the removed notes are copied as they are. If both are set,
        ' the removed notes are appended between marker lines. If the removed Notes are null,
        ' nothing changes.
        If cdsNewClient.Client(0).IsNotesNull Then
            If Not cdsOldClient.Client(0).IsNotesNull Then
                cdsNewClient.Client(0).Notes = cdsOldClient.Client(0).Notes
            End If
        ElseIf Not cdsOldClient.Client(0).IsNotesNull Then
            'merge the notes
            cdsNewClient.Client(0).Notes += vbNewLine
            cdsNewClient.Client(0).Notes += "******Start notes from merged record******"
            cdsNewClient.Client(0).Notes += vbNewLine
            cdsNewClient.Client(0).Notes += cdsOldClient.Client(0).Notes
            cdsNewClient.Client(0).Notes += "******End notes from merged record******"
        End If

        ' The kept client is saved before the removed row is deleted, so a failed delete still
        ' leaves the merged fields stored.
        cda.Update(cdsNewClient)

        ' Deleting comes last, after every listed child table has been moved to the kept GUID.
        Dim sqlDeleteMerged As String = String.Format("DELETE FROM Client WHERE ClientGUID = '{0}'", _clientGUIDToRemove)

        Try
            With iCommand
                .CommandText = sqlDeleteMerged
                .Connection.Open()
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message,
                                                       "Error Deleting Old Client record",
                                                       MessageBoxButtons.OK,
                                                       MessageBoxIcon.Warning)
            Exit Sub
        Finally
            iCommand.Connection.Close()
        End Try

        ' The refresh uses the single-argument Fill, not the arguments used at Load. It rebinds
        ' both dropdowns' DataSource directly rather than through the binding source.
        If chkRefreshClients.Checked Then
            _dpClientListDataSet = New MPBF.dpClientListDataSet
            daClientList.Fill(_dpClientListDataSet)
            ddRecordToKeep.Properties.DataSource = _dpClientListDataSet.Client
            ddRecordToRemove.Properties.DataSource = _dpClientListDataSet.Client
        End If


        ' Clearing EditValue fires the change handlers, which exit on Nothing, so the grids and
        ' GUID fields are cleared explicitly below.
        ddRecordToRemove.EditValue = Nothing
        ddRecordToKeep.EditValue = Nothing

        DevExpress.XtraEditors.XtraMessageBox.Show("Merge Completed")

        ' Assigning Nothing to a Guid gives Guid.Empty, so the next merge demands fresh
        ' selections.
        _clientGUIDToKeep = Nothing
        _clientGUIDToRemove = Nothing

        grdRecordToKeep.DataSource = Nothing
        grdRecordToRemove.DataSource = Nothing

        ' Focus returns to the remove dropdown, the start of the Tab order set by the KeyDown
        ' handlers.
        ddRecordToRemove.Select()

    End Sub

    ''' <summary>
    ''' Folds the removed client's history row into the kept client's row. Only row 0 of each
    ''' ClientHistory table is read or written.
    ''' </summary>
    Private Sub MergeClientHistoryRecords()
        Dim oldCliHis As New MPBF.ClientHistoryDataSet
        Dim newCliHis As New MPBF.ClientHistoryDataSet
        Dim daOldCliHis As MPBF.IClientHistoryDataAdapter = MPBF.DataAdapterFactory.GetClientHistoryDataAdapter
        Dim daNewCliHis As MPBF.IClientHistoryDataAdapter = MPBF.DataAdapterFactory.GetClientHistoryDataAdapter

        daOldCliHis.FillByClientGUID(oldCliHis, _clientGUIDToRemove)
        ' The kept GUID comes from the dropdown here. This is the same value btnMerge_Click has
        ' just stored in _clientGUIDToKeep.
        daNewCliHis.FillByClientGUID(newCliHis, ddRecordToKeep.EditValue)

        ' With no history for the removed client, nothing is merged or deleted, and the kept
        ' client's history is left alone.
        If oldCliHis.ClientHistory.Rows.Count = 0 Then Exit Sub

        ' If the kept client has no history, a blank row carrying the kept GUID is added, so row 0
        ' exists for the loop.
        If newCliHis.ClientHistory.Rows.Count = 0 Then
            Dim newRecord As MPBF.ClientHistoryDataSet.ClientHistoryRow
            newRecord = newCliHis.ClientHistory.NewClientHistoryRow

            newRecord.ClientGUID = _clientGUIDToKeep

            newCliHis.ClientHistory.Rows.Add(newRecord)

        End If

        ' The loop starts at column 2, so the first two columns are skipped. Columns whose names
        ' contain neither "Text" nor "Numeric" are not merged.
        For counter As Integer = 2 To oldCliHis.ClientHistory.Columns.Count - 1 Step 1

            Dim newColName As String
            Dim oldColName As String

            ' "Text" is tested first, so a column name containing both words is treated as text.
            If oldCliHis.ClientHistory.Columns(counter).ColumnName.Contains("Text") Then
                If Not IsDBNull(oldCliHis.ClientHistory(0)(counter)) Then
                    oldColName = "**Merged Data**" & vbNewLine & CType(oldCliHis.ClientHistory(0)(counter), String) & vbNewLine & "**End Merge**"
                Else
                    oldColName = String.Empty
                End If

                If Not IsDBNull(newCliHis.ClientHistory(0)(counter)) Then
                    newColName = CType(newCliHis.ClientHistory(0)(counter), String)
                Else
                    newColName = String.Empty
                End If

                ' The removed value, wrapped in markers, is placed before the kept value. For
                ' example, removed "x" and kept "y" give "**Merged Data**", newline, "x", newline,
                ' "**End Merge**", newline, "y". A null removed value leaves the kept column
                ' unchanged.
                If oldColName <> String.Empty Then newCliHis.ClientHistory(0)(counter) = oldColName & vbNewLine & newColName
            ElseIf oldCliHis.ClientHistory.Columns(counter).ColumnName.Contains("Numeric") Then
                Dim oldValue As Double
                Dim newValue As Double

                If Not IsDBNull(oldCliHis.ClientHistory(0)(counter)) Then
                    oldValue = CType(oldCliHis.ClientHistory(0)(counter), Double)
                Else
                    oldValue = 0
                End If

                If Not IsDBNull(newCliHis.ClientHistory(0)(counter)) Then
                    newValue = CType(newCliHis.ClientHistory(0)(counter), Double)
                Else
                    newValue = 0
                End If

                ' A numeric value is copied only when the kept value is null or 0 and the removed
                ' value is nonzero. For example, removed 5 and kept null give 5, while removed 5
                ' and kept 3 stay 3.
                If oldValue <> 0 AndAlso newValue = 0 Then newCliHis.ClientHistory(0)(counter) = oldValue
            End If

        Next

        ' The removed row is marked deleted, then both datasets are saved through daOldCliHis. The
        ' other adapter is used only for filling.
        oldCliHis.ClientHistory(0).Delete()
        daOldCliHis.Update(oldCliHis)
        daOldCliHis.Update(newCliHis)

    End Sub

    Private Sub ddRecordToRemove_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddRecordToRemove.KeyDown
        ' Tab moves focus from the remove dropdown to the keep dropdown and then to the Merge
        ' button, whatever the form's tab order is.
        If e.KeyCode = Keys.Tab Then
            ddRecordToKeep.Select()
        End If
    End Sub

    Private Sub ddRecordToKeep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddRecordToKeep.KeyDown
        If e.KeyCode = Keys.Tab Then
            btnMerge.Select()
        End If
    End Sub
End Class
