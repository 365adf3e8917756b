Imports vellaLix.MPBF


Public Class AppointmentRefreshRequiredNotifier
    Public Function IsUpToDate() As Boolean
        'Description: Check to make sure we have done an complete full refresh
        'at least once in this session of the product.
        Dim retVal As String
        Dim LastAppointmentUpdateTime As String = MPLicense.Config.GetRegistryValue("LastAppointmentUpdateTime")
        Dim CS_LastAppointmentUpdateTime As DateTime = ClientState.getLastAppointmentUpdateTime()

        retVal = CS_LastAppointmentUpdateTime.ToString
        If CS_LastAppointmentUpdateTime = DateTime.MinValue Then
            retVal = "NA"
        End If

        Return (retVal.Equals(LastAppointmentUpdateTime))
    End Function
    Public Sub UpdateRegistryWithLastAppointmentUpdateTime(ByVal Online As Boolean)
        'Description: If we are online update the registry with the 
        'LastAppointmentUpdateTime to signal that we have done a full update 
        'of the database with the LastAppointmentUpdateTime. Otherwise the
        'app should think that it is NOT UP TO DATE.
        If Online Then
            Dim LastAppointmentUpdateTime As DateTime = ClientState.getLastAppointmentUpdateTime()
            MPLicense.Config.SetRegistryValue("LastAppointmentUpdateTime", LastAppointmentUpdateTime.ToString, True)
        End If
    End Sub
End Class

Public Class AppointmentDifferencer

    Public Shared Function GetAppointmentDifferences(ByVal CurrentLoadedAppointments As AppointmentsDataSet, ByVal NewlyRetrievedAppointments As AppointmentsDataSet) As AppointmentsDataSet

        ' Accepting changes first makes every row Unchanged, so the edits, deletes and adds below
        ' are the only row states the merged result carries.
        CurrentLoadedAppointments.AcceptChanges()
        NewlyRetrievedAppointments.AcceptChanges()

        Dim NewApps As New AppointmentsDataSet

        Dim OldApps As AppointmentsDataSet.AppointmentsDataTable
        Dim NewAppsUpdated As AppointmentsDataSet.AppointmentsDataTable = Nothing  'this is where changed Apps are written to

        OldApps = CurrentLoadedAppointments.Appointments
        Dim CompareWithApps As AppointmentsDataSet.AppointmentsDataTable = NewlyRetrievedAppointments.Appointments

        NewAppsUpdated = CType(OldApps.Copy, AppointmentsDataSet.AppointmentsDataTable)

        'figure out what changes have been made and add these to NewAppsUpdated which is 
        'ultimately what will be merged into NewApps 

        For Each row As AppointmentsDataSet.AppointmentsRow In NewAppsUpdated.Rows
            Dim FoundRow As AppointmentsDataSet.AppointmentsRow

            ' Find needs AppointmentGUID as the table's primary key. Copy keeps that key.
            FoundRow = CType(CompareWithApps.Rows.Find(row.AppointmentGUID), AppointmentsDataSet.AppointmentsRow)
            If FoundRow Is Nothing Then
                'then it has been deleted so remove it from the NewAppsUpdated table
                row.Delete()
            Else

                'check to see if any columns are changed, and if so accept the change 
                Dim i As Integer = 0
                ' Columns are matched by index, which relies on both tables having the same typed
                ' schema.
                While i < NewAppsUpdated.Columns.Count
                    If FoundRow(i) Is System.DBNull.Value Then
                        If Not row(i) Is System.DBNull.Value Then
                            row(i) = DBNull.Value
                        End If
                    Else
                        If row(i) Is System.DBNull.Value Then
                            row(i) = FoundRow(i)
                        Else
                            ' Values are compared by their string form, so values that print the
                            ' same count as unchanged and are not copied.
                            If row(i).ToString <> FoundRow(i).ToString Then
                                row(i) = FoundRow(i)
                            End If
                        End If
                    End If
                    ' Only the increment of i matters here; the Math.Min result is discarded, so
                    ' this just steps to the next column.
                    Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
                End While

            End If
        Next

        'figure out what has been added and add that to the NewAppsUpdated table
        For Each row As AppointmentsDataSet.AppointmentsRow In CompareWithApps.Rows
            Dim FoundRow As AppointmentsDataSet.AppointmentsRow

            FoundRow = CType(NewAppsUpdated.Rows.Find(row.AppointmentGUID), AppointmentsDataSet.AppointmentsRow)
            If FoundRow Is Nothing Then
                FoundRow = NewAppsUpdated.NewAppointmentsRow
                Dim i As Integer = 0
                While i < NewAppsUpdated.Columns.Count
                    FoundRow(i) = row(i)
                    Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
                End While
                NewAppsUpdated.AddAppointmentsRow(FoundRow)
            End If
        Next
        ' Merge keeps each row's state, so the caller can tell deleted, modified and added rows
        ' apart.
        NewApps.Appointments.Merge(NewAppsUpdated)
        Return NewApps

    End Function

End Class
