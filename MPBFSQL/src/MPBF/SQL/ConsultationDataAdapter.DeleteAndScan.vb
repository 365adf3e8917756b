' Deletes one Consultation row and reads Consultation rows in pages, as one part of a partial
' adapter class whose other parts hold the shared fields. Delete removes the database row keyed by
' the current row's ConsultationGUID, logs it, raises the update event, then marks the in-memory
' row deleted and clears the modified flag. The three scan methods build one of three SELECT
' shapes from startRow and maxRows, keep the open reader in ConsultationSelect5, and pass on to
' ScanLoadConsultation and LoadDataConsultation. ScanNextConsultation advances that same reader.
Imports vellaLix.MPBF.Data
Imports System.Data.SqlTypes
Imports vellaLix.MPBF.SQL
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports System.Transactions
Imports Deklarit.Security
Imports Deklarit.Global
Imports Microsoft.Practices.EnterpriseLibrary.Common

Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter
    Implements IConsultationDataAdapter

    Private Sub Delete()
        Gx_mode = System.Data.StatementType.Delete
        AfterConfirmConsultation()

        Dim cmDelete As ReadWriteCommand
        Dim strSql As String
        strSql = "DELETE FROM [Consultation]  WHERE [ConsultationGUID] = @ConsultationGUID"
        cmDelete = Me.connDefault.GetCommand(strSql, False)
        ' The parameter is added only when the command has none, so a command that already holds
        ' it does not get a duplicate.
        If (cmDelete.IDbCommand.Parameters.Count = 0) Then
            cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationGUID", DbType.Guid))
        End If
        ' The mask flag makes a row that is already gone not count as an error.
        cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreRowAlreadyDeleted

        ' rowConsultation must already be set, since it supplies the key.
        Call cmDelete.SetParameterGuid(0, Me.rowConsultation("ConsultationGUID"))
        cmDelete.ExecuteStmt()
        ' Logging and the event come before the row is marked deleted, so both can still read its
        ' field values.
        Logger.Log("Consultation", "D", rowConsultation)
        OnConsultationUpdated(New ConsultationDataAdapter.ConsultationEventArgs(rowConsultation, System.Data.StatementType.Delete))
        Call rowConsultation.Delete()

        ' Gx_mode is saved and restored around EndLevelConsultation; it is already Delete here, so
        ' it stays Delete.
        Me.sMode25 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelConsultation()
        Gx_mode = Me.sMode25

    End Sub

    Private Sub EndLevelConsultation()
        ' Only clears the modified flag.
        Me.IsModified = 0
    End Sub

    Private Sub ScanByConsultationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ConsultationGUID] = @ConsultationGUID"
        ' With startRow=0 and maxRows=10 the query is TOP 10. With startRow=20 and maxRows=10 it
        ' keeps row numbers 21 to 30. A negative maxRows returns every match, and maxRows=0 at
        ' startRow=0 returns none.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString25 & "  FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID]"
            Else
                ' ROW_NUMBER counts from 1, so the range starts at startRow+1. Every shape orders
                ' by ConsultationGUID, so page limits follow one fixed key order.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString25 & ", ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[ConsultationGUID] ) AS DK_PAGENUM " & "  FROM [Consultation] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString25 & " FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID] "
        End If
        cmConsultationSelect5 = connDefault.GetCommand(scmdbuf, False)
        If cmConsultationSelect5.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationGUID", DbType.Guid))
        End If
        cmConsultationSelect5.SetParameterGuid(0, rowConsultation("ConsultationGUID"))
        ConsultationSelect5 = cmConsultationSelect5.FetchData()
        ' RcdFound25 is reset to 0 before each load.
        RcdFound25 = 0
        ScanLoadConsultation()
        LoadDataConsultation(maxRows)
    End Sub

    Private Sub ScanByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Same paging as ScanByConsultationGUID, but it filters on AppointmentGUID while still
        ' ordering by ConsultationGUID.
        m_WhereString = " WHERE TM1.[AppointmentGUID] = @AppointmentGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString25 & "  FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString25 & ", ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[ConsultationGUID] ) AS DK_PAGENUM " & "  FROM [Consultation] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString25 & " FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID] "
        End If
        cmConsultationSelect5 = connDefault.GetCommand(scmdbuf, False)
        If cmConsultationSelect5.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If
        cmConsultationSelect5.SetParameterGuid(0, rowConsultation("AppointmentGUID"))
        ConsultationSelect5 = cmConsultationSelect5.FetchData()
        RcdFound25 = 0
        ScanLoadConsultation()
        LoadDataConsultation(maxRows)
    End Sub

    Private Sub ScanStartConsultation(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' With an empty filter, the query has no parameter to add or set.
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString25 & "  FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString25 & ", ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[ConsultationGUID] ) AS DK_PAGENUM " & "  FROM [Consultation] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString25 & " FROM [Consultation] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[ConsultationGUID] "
        End If
        cmConsultationSelect5 = connDefault.GetCommand(scmdbuf, False)
        ConsultationSelect5 = cmConsultationSelect5.FetchData()
        RcdFound25 = 0
        ScanLoadConsultation()
        LoadDataConsultation(maxRows)
    End Sub

    Private Sub ScanNextConsultation()
        ' HasMoreRows records whether Read found another row. An earlier scan must have opened
        ' ConsultationSelect5.
        Me.cmConsultationSelect5.HasMoreRows = ConsultationSelect5.Read()
        RcdFound25 = 0
        ScanLoadConsultation()
    End Sub
End Class
End Namespace
