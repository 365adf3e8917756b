' Checks a pending Consultation row, held in the shared rowConsultation field, before it is
' written. One routine queries Appointments for the row's AppointmentGUID and throws a foreign-key
' exception, with a resource-built message, when no match exists. The other rejects empty GUIDs.
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary

Imports vellaLix.BusinessObjects
Imports vellaLix.MPBF.SQLCE
Imports System.Text
Imports System.Globalization
Imports System.Resources


Namespace MPBF.SQLCE
Partial Public Class ConsultationDataAdapter
    Implements IDataAdapter
    Implements IConsultationDataAdapter


#Region " Private Methods "
    Private Sub CheckIntegrityErrorsConsultation()
        Dim rdr As IDataReader
        Dim ReadCmd As ReadWriteCommand

        ReadCmd = Me.connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [AppointmentGUID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' its parameter does not get a second one.
        If ReadCmd.IDbCommand.Parameters.Count = 0 Then
            ReadCmd.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        ReadCmd.SetParameterGuid(0, rowConsultation("AppointmentGUID"))

        rdr = ReadCmd.FetchData
        ' No row means no Appointments record matches the consultation's AppointmentGUID; the
        ' reader is closed before throwing.
        If Not (ReadCmd.HasMoreRows) Then
            rdr.Close()
            Throw _
                New ConsultationDataAdapter.AppointmentsForeignKeyNotFoundException( _
                        String.Format(CultureInfo.InvariantCulture, _
                                            resourceManager.GetString("inex"), _
                                        resourceManagerTables.GetString("Appointments")))
        End If
        rdr.Close()

        ' Reached only when the appointment row exists; it raises the general foreign-key
        ' exception with the refinterror message.
        Throw New ConsultationDataAdapter.ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    Private Sub CheckExtendedTableConsultation()
        ' The consultation's own GUID is checked first, so a row with both GUIDs empty reports
        ' Consultation GUID.
        If Guid.Empty.Equals(rowConsultation.ConsultationGUID) Then
            Throw New EmptyNotAllowedException( _
                        String.Format(resourceManager.GetString("notnullempty"), _
                               "Consultation GUID"))
        End If
        If Guid.Empty.Equals(rowConsultation.AppointmentGUID) Then
            Throw New EmptyNotAllowedException( _
                        String.Format(resourceManager.GetString("notnullempty"), _
                               "Appointment GUID"))
        End If
    End Sub

#End Region

End Class
End Namespace
