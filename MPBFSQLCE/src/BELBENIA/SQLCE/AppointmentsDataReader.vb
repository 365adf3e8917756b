' Reads appointment rows through IDataReader with one Open method per filter: none, appointment
' GUID, cancellation reason GUID, item GUID, client GUID, practitioner ID, creator ID or label ID.
' Every method follows one path: init_reader resets state and builds the store, a read-write
' connection is taken from it, a command with the shared select list and three left joins is
' created, the single filter value is bound to the only ? placeholder, and the executed reader is
' stored in a field and returned. The fields hold just one live reader, command, connection and
' store at a time, and Dispose or Close releases the reader, connection and store in that order.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE

  ''' <summary>
  ''' Opens forward-only readers over Appointments with the client name, practitioner name and
  ''' title, and item description joined in. Each Open call first releases the reader, connection
  ''' and store of a previous Open still live, then builds a new data store and replaces them.
  ''' </summary>
  Public Class AppointmentsDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Rebuilt by every Open call from Configuration.ConnectionString with a SQL CE handler; the
    ''' connection and command of that call are both obtained from it.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentsSelect10 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' The reader handed to the caller is also kept here so Dispose can close it even when the
    ''' caller never does; a later Open overwrites it after closing the old one.
    ''' </summary>
    Private AppointmentsSelect10 As IDataReader

    Sub New()

    End Sub

    ''' <summary>
    ''' On first use dsDefault is Nothing and Dispose is skipped; afterwards Dispose runs, and it
    ''' does real work only when m_Disposed is still False, for example when the caller never closed
    ''' the previous reader.
    ''' </summary>
    Private Sub init_reader()
      If dsDefault IsNot Nothing Then Dispose()
      Call Initialize()
      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      ' Initialize has already cleared m_Disposed; it stays False from here until the next
      ' Dispose, so that Dispose will release this new store, connection and reader.
      m_Disposed = False
    End Sub


    Public Function Open() As IDataReader
      Call init_reader()

      ' The connection comes from the store just built, so it belongs to this call and is closed
      ' again by Dispose or, through CloseConnection, by closing the reader.
      connDefault = dsDefault.GetReadWriteConnection()

      ' Each LEFT JOIN keeps the appointment even when no related row exists: an appointment whose
      ' ClientGUID matches no Client row is still returned, with LastName and FirstName null, and
      ' the same holds for the practitioner columns from Users and ItemDescription from Items.
      ' Callers read the renamed columns by their aliases, such as PractitionerFirstName and
      ' PractitionerTitleGUID. Rows come ordered by the AppointmentGUID value, not by date or
      ' time.
      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) ORDER BY TM1.[AppointmentGUID] ", False)

      ' CloseConnection asks that the connection close when the returned reader is closed, so a
      ' caller that closes only the reader still frees the connection.
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Same query as Open with an equality filter on AppointmentGUID; a GUID that matches nothing
    ''' yields a reader with no rows rather than an error.
    ''' </summary>
    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentGUID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      ' The parameter is added only while the command has none, so the single positional ?
      ' placeholder is never given a second parameter; the value is then set by index 0, which
      ' must stay the position of that placeholder.
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
      End If
      cmAppointmentsSelect10.SetParameterGuid(0, appointmentGUID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Equality never matches a NULL column in SQL, so appointments with no CancellationReasonGUID
    ''' are never returned here, whatever GUID is passed.
    ''' </summary>
    Public Function OpenByCancellationReasonGUID(ByVal cancellationReasonGUID As System.Guid) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[CancellationReasonGUID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
      End If
      cmAppointmentsSelect10.SetParameterGuid(0, cancellationReasonGUID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Filters on the item GUID stored on the appointment itself, not on the joined Items row, so
    ''' appointments whose item is missing from Items still match and come back with a null
    ''' ItemDescription.
    ''' </summary>
    Public Function OpenByAppointmentItemGUID(ByVal appointmentItemGUID As System.Guid) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentItemGUID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
      End If
      cmAppointmentsSelect10.SetParameter(0, appointmentItemGUID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Filters on TM1.ClientGUID, so an appointment is returned for a client GUID even when no
    ''' Client row carries it; its LastName and FirstName then read as null.
    ''' </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
      End If
      cmAppointmentsSelect10.SetParameterGuid(0, clientGUID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' The filter is on TM1.PractitionerID, not on Users: for example passing 7 returns every
    ''' appointment with PractitionerID 7, and if no Users row has UserID 7 the practitioner name
    ''' and title columns are null.
    ''' </summary>
    Public Function OpenByPractitionerID(ByVal practitionerID As Integer) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[PractitionerID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
      End If
      cmAppointmentsSelect10.SetParameter(0, practitionerID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Matches the integer stored in AppointmentCreatedBy; rows with a NULL there never match, as
    ''' with the other equality filters.
    ''' </summary>
    Public Function OpenByAppointmentCreatedBy(ByVal appointmentCreatedBy As Integer) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentCreatedBy] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentCreatedBy", SqlDbType.Int))
      End If
      cmAppointmentsSelect10.SetParameter(0, appointmentCreatedBy)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' Like the other filtered methods, it differs from Open only in the WHERE clause and the one
    ''' Int parameter, so any change to the select list has to be made in all eight query strings to
    ''' keep the column sets identical.
    ''' </summary>
    Public Function OpenByLabelID(ByVal labelID As Integer) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentsSelect10 = connDefault.GetNewCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 LEFT JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[LabelID] = ? ORDER BY TM1.[AppointmentGUID] ", False)
      If (cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentsSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("LabelID", SqlDbType.Int))
      End If
      cmAppointmentsSelect10.SetParameter(0, labelID)
      AppointmentsSelect10 = cmAppointmentsSelect10.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentsSelect10
    End Function

    ''' <summary>
    ''' A second call, or one made by init_reader after the caller already closed, returns at once
    ''' because m_Disposed is already True.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
      If Not m_Disposed Then
        m_Disposed = True
        ' The nested Try/Finally blocks make the connection close and the store disposal run even
        ' if closing the reader throws, and make the store disposal run even if closing the
        ' connection throws.
        Try
          If AppointmentsSelect10 IsNot Nothing Then AppointmentsSelect10.Close()
        Finally
          Try
            If connDefault IsNot Nothing Then connDefault.Close()
          Finally
            Cleanup()
          End Try
        End Try
      End If
    End Sub

    ''' <summary>
    ''' Close does exactly what Dispose does, so either name ends the reader's use; after either,
    ''' calling an Open method again builds a fresh store.
    ''' </summary>
    Public Sub Close()
      Dispose()
    End Sub

    ''' <summary>
    ''' The store is disposed but the field keeps its reference, so after any Open it stays
    ''' non-null; the next init_reader therefore calls Dispose, which the m_Disposed guard turns
    ''' into a no-op when the caller already closed.
    ''' </summary>
    Protected Sub Cleanup()
      If dsDefault IsNot Nothing Then Call dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets m_Disposed before the new store exists, so the guard in Dispose applies to the
    ''' resources created by this Open.
    ''' </summary>
    Private Sub Initialize()
      m_Disposed = False
      scmdbuf = ""
    End Sub

  End Class

End Namespace
