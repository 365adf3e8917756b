''' <summary>
''' Fills a reminder message template with details of one appointment. The appointment is loaded by
''' GUID in its own unit of work, and its location is loaded by the appointment's LabelID. Each row
''' of the template-variables table is then handled in turn. Its token is matched to a value from
''' the appointment, the client, the location, the location's postcode, the practitioner's user
''' record or the passed user name. Every occurrence of that token in the message is then replaced.
''' </summary>
Public Class MessageTransformer


    Public Function ProcessReminderMessage(ByVal Message As String, ByVal AppointmentGUID As Guid, ByVal UserFullName As String) As String

        Dim returnmessage As String = String.Empty
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        Dim appt As Data.Appointments = uow.GetObjectByKey(Of Data.Appointments)(AppointmentGUID)
        Dim locationset As MPBF.LocationsDataSet = New MPBF.LocationsDataSet
        Dim locationdataadapter As MPBF.ILocationsDataAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
        locationdataadapter.FillByLocationID(locationset, appt.LabelID)
        ' When no location row matches, every location token resolves to an empty string; this
        ' count guards each read of row 0.
        Dim locRowCount As Integer = locationset.Locations.Rows.Count

        returnmessage = Message
        Dim ClientFirstName As String = appt.Client.FirstName
        ' A non-empty PreferredName is used for [ClientFirstName] in place of FirstName, even when
        ' FirstName is also set.
        If Not String.IsNullOrEmpty(appt.Client.PreferredName) Then
            ClientFirstName = appt.Client.PreferredName
        End If

        Dim setTemplatesTableAdapter As New MPBF.TemplateVariablesDataSet
        Dim tvdataadapter As MPBF.ITemplateVariablesDataAdapter = MPBF.DataAdapterFactory.GetTemplateVariablesDataAdapter
        tvdataadapter.Fill(setTemplatesTableAdapter)


        For Each TVrow As MPBF.TemplateVariablesDataSet.TemplateVariablesRow In setTemplatesTableAdapter.TemplateVariables
            Dim TemplateVariable As String = TVrow.TemplateVariable
            Dim DatabaseField As String = TVrow.DatabaseField

            Dim TemplateVariableResult As String = String.Empty

            Select Case TemplateVariable
                Case "[ClientFullName]"
                    TemplateVariableResult = appt.ClientFirstLastName
                Case "[Date]"
                    TemplateVariableResult = Format(appt.AppointmentDate, "dd/MM/yyyy")
                Case "[DayOfWeek]"
                    ' Enum ToString gives the English day name, such as "Monday", whatever the
                    ' current culture.
                    TemplateVariableResult = appt.AppointmentDate.DayOfWeek.ToString
                Case "[Time]"
                    ' 12-hour clock with the culture's AM/PM designator, so 14:05 becomes "02:05
                    ' PM" under a culture using AM and PM.
                    TemplateVariableResult = Format(appt.AppointmentStartTime, "hh:mm tt")
                ' These three tokens read the column named by the row's DatabaseField, so the
                ' variables table decides which location column each one shows.
                Case "[Location]", "[LocationPhone]", "[LocationReturnEmail]"
                    If locRowCount <> 0 Then
                        TemplateVariableResult = locationset.Locations.Rows(0)(DatabaseField).ToString
                    End If
                Case "[LocationAddress]"
                    If locRowCount <> 0 Then
                        TemplateVariableResult = locationset.Locations(0).LocationAddressLine1
                        If Not locationset.Locations(0).IsLocationAddressLine2Null Then
                            TemplateVariableResult &= Environment.NewLine & locationset.Locations(0).LocationAddressLine2
                        End If
                    End If
                Case "[LocationSuburb]"
                    If locRowCount <> 0 Then
                        If Not locationset.Locations(0).IsPostcodeGUIDNull Then
                            Dim pcDataSet As New MPBF.PostcodeDataSet
                            Dim pcDataLoader As MPBF.IPostcodeDataAdapter = MPBF.DataAdapterFactory.GetPostcodeDataAdapter
                            pcDataLoader.FillByPostcodeGUID(pcDataSet, locationset.Locations(0).PostcodeGUID)
                            If pcDataSet.Postcode.Rows.Count > 0 Then
                                TemplateVariableResult = pcDataSet.Postcode(0).Suburb
                            End If
                        End If
                    End If
                Case "[UserFullName]"
                    TemplateVariableResult = UserFullName
                Case "[ClientFirstName]"
                    TemplateVariableResult = ClientFirstName
                Case "[PractitionerFullName]"
                    Dim uds As New MPBF.UsersDataSet
                    Dim udaptr As MPBF.IUsersDataAdapter = MPBF.DataAdapterFactory.GetUsersDataAdapter
                    udaptr.Fill(uds, appt.PractitionerID)
                    If uds.Users.Rows.Count > 0 Then
                        TemplateVariableResult = uds.Users(0).UserFullName
                    End If
            End Select
            ' A token with no matching Case keeps the empty result, so it is removed from the
            ' message rather than left in place. The replacement is case-sensitive.
            returnmessage = Replace(returnmessage, TemplateVariable, TemplateVariableResult)

        Next

        Return returnmessage
        End Using

  End Function


End Class
