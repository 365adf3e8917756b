' Validates the current Consultation row before it is saved. CheckExtendedTableConsultation
' rejects an empty consultation or appointment GUID. CheckIntegrityErrorsConsultation then queries
' Appointments through connDefault to confirm that the referenced appointment exists. Both methods
' read the shared rowConsultation and take their error text from the resource managers.
Imports Deklarit
Imports Deklarit.Data
Imports vellaLix.MPBF

Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
	Implements System.Data.IDataAdapter, IConsultationDataAdapter

#Region "Validate Tables"

    ' Check not null & empty constraints
    Private Sub CheckExtendedTableConsultation()


            ' A GUID equal to Guid.Empty counts as unset, and the notnullempty message is filled
            ' with the field's label.
            If Guid.Empty.Equals(rowConsultation.ConsultationGUID) Then Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Consultation GUID"))

            If Guid.Empty.Equals(rowConsultation.AppointmentGUID) Then Throw New EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Appointment GUID"))

     End Sub

    ' Check referential integrity
	Private Sub CheckIntegrityErrorsConsultation()
		Dim dr As IDataReader

			Dim cmdCheck As ReadWriteCommand = connDefault.GetCommand("SELECT [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)
			' The parameter is added only when the command has none, so a command that already
			' holds @AppointmentGUID is not given a second one.
			If cmdCheck.IDbCommand.Parameters.Count = 0 Then cmdCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))

			cmdCheck.SetParameterGuid(0, rowConsultation("AppointmentGUID"))
			dr = cmdCheck.FetchData

		' No returned row means the appointment does not exist, and the reader is closed before
		' throwing so that it is not left open.
		If cmdCheck.HasMoreRows = False Then
			dr.Close()
            Throw New AppointmentsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Appointments")))
		End If

		dr.Close()

		Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
	End Sub

#End Region

End Class
End Namespace
