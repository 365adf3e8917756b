' Deletes the current Consultation row and reads Consultation rows through one shared reader.
' Delete removes the database record by its GUID, logs it, raises the update event, marks the
' in-memory row deleted and clears IsModified. The scan methods share cmConsultationSelect4,
' ConsultationSelect4 and RcdFound25: a ScanBy or ScanStart call opens the reader, and
' ScanNextConsultation or SkipNextConsultation then advances it.
Option Explicit On 
Option Infer Off

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPBF


Namespace MPBF.SQLCE

    Partial Public Class ConsultationDataAdapter
		Implements System.Data.IDataAdapter
		Implements IConsultationDataAdapter

		Private Sub Delete()
            Gx_mode = StatementType.Delete
            AfterConfirmConsultation()
            Dim cmd As Deklarit.Data.ReadWriteCommand
            cmd = Me.connDefault.GetNewCommand("DELETE FROM [Consultation] " & " WHERE [ConsultationGUID] = ?", False)
            ' Adds the parameter only when the command has none yet, so a command that already
            ' carries it does not get a second one.
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(New SqlCeParameter("ConsultationGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Adds the Duplicate flag to the command's error mask.
            cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.Duplicate
            cmd.SetParameterGuid(0, Me.rowConsultation("ConsultationGUID"))
            cmd.ExecuteStmt()
            Logger.Log("Consultation", "D", Me.rowConsultation)
            ' The event is raised before the row is marked deleted, because a DataRow in the
            ' Deleted state throws when its current values are read. Handlers can therefore still
            ' read the row.
            OnConsultationUpdated(New ConsultationEventArgs(Me.rowConsultation, StatementType.Delete))
            Me.rowConsultation.Delete()
            ' Saves the current mode, runs EndLevelConsultation in Delete mode, and then puts the
            ' saved mode back.
            sMode25 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelConsultation()
            Gx_mode = sMode25
        End Sub

        Private Sub EndLevelConsultation()
            ' Zero means the current row has no pending changes.
            IsModified = 0
        End Sub

        Private Sub ScanByConsultationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Filters on the GUID already held in rowConsultation, so at most one row is expected.
            m_WhereString = " WHERE TM1.[ConsultationGUID] = ?"
            ' Statement Assembly
            Dim s As String = "SELECT " & m_SelectString25 & "  FROM [Consultation] TM1" & m_WhereString & "  ORDER BY TM1.[ConsultationGUID] "
            cmConsultationSelect4 = connDefault.GetNewCommand(s, False)
            ' Parameter Assembly
            If cmConsultationSelect4.IDbCommand.Parameters.Count = 0 Then
                cmConsultationSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("ConsultationGUID", SqlDbType.UniqueIdentifier))
            End If
            cmConsultationSelect4.SetParameterGuid(0, Me.rowConsultation("ConsultationGUID"))
            ' Open C
            ConsultationSelect4 = cmConsultationSelect4.FetchData()
            ' Clears the found flag before ScanLoadConsultation works on the newly opened reader.
            RcdFound25 = 0
            ScanLoadConsultation()
        End Sub

        Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Selects every consultation linked to the appointment in rowConsultation, ordered by
            ' ConsultationGUID.
            m_WhereString = " WHERE TM1.[AppointmentGUID] = ?"
            ' Statement Assembly
            Dim s As String = "SELECT " & m_SelectString25 & "  FROM [Consultation] TM1" & m_WhereString & "  ORDER BY TM1.[ConsultationGUID] "
            cmConsultationSelect4 = connDefault.GetNewCommand(s, False)
            ' Parameter Assembly
            If cmConsultationSelect4.IDbCommand.Parameters.Count = 0 Then
                cmConsultationSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
            End If
            cmConsultationSelect4.SetParameterGuid(0, Me.rowConsultation("AppointmentGUID"))
            ' Open C
            ConsultationSelect4 = cmConsultationSelect4.FetchData()
            RcdFound25 = 0
            ScanLoadConsultation()
        End Sub

        Private Sub ScanStartConsultation(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' An empty filter scans the whole table.
            m_WhereString = ""
            ' Statement Assembly
            Dim s As String = "SELECT " & m_SelectString25 & "  FROM [Consultation] TM1" & m_WhereString & "  ORDER BY TM1.[ConsultationGUID] "
            cmConsultationSelect4 = connDefault.GetNewCommand(s, False)

            ' Open C
            ConsultationSelect4 = cmConsultationSelect4.FetchData()
            RcdFound25 = 0
            ScanLoadConsultation()
        End Sub
        Private Sub ScanNextConsultation()
            ' HasMoreRows is False once the reader is exhausted.
            cmConsultationSelect4.HasMoreRows = ConsultationSelect4.Read()
            RcdFound25 = 0
            ScanLoadConsultation()
        End Sub

        Private Sub SkipNextConsultation()
            ' Moves past one row without loading it. RcdFound25 ends as 1 only when a row was
            ' read.
            cmConsultationSelect4.HasMoreRows = ConsultationSelect4.Read()
            RcdFound25 = 0
            If cmConsultationSelect4.HasMoreRows Then
                RcdFound25 = 1
            End If
        End Sub

		
		
		
    End Class 
End Namespace
