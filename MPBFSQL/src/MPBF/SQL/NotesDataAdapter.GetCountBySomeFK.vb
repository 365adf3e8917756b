' Counts Notes rows that match one to four filter values, each with a SELECT COUNT(*) under a
' NOLOCK hint. Each public method wraps a private worker in InitializeMembers and Cleanup, so the
' DataStore behind the query is created and disposed within the call, and the Finally block
' disposes it even when the query throws. The workers get a connection bound to the adapter's
' transaction, attach typed parameters, bind the arguments by position and read the single scalar
' from the first column.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes


Namespace MPBF.SQL
  Partial Public Class NotesDataAdapter

#Region " Get Count By "

#Region " Methods "

#Region " GetRecordCountBySendToUserID "

    ' retrieve the number of records in the table
    Public Overridable Function GetRecordCountBySendToUserID(ByVal sendToUserID As System.Int32) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserID

      Try
        ' Must run before the worker, because it creates dsDefault, which the worker uses for both
        ' its connection and its parameters.
        InitializeMembers()

        Return GetInternalRecordCountBySendToUserID(sendToUserID)
      Finally
        Cleanup()

      End Try
    End Function

    ' StandardSelect
    Private Function GetInternalRecordCountBySendToUserID(ByVal sendToUserID As System.Int32) As Integer

      ' Passes the adapter's transaction, so the count runs inside it when one is set.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' generate a standard select using fields from the Notes table
      cmNotesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) WHERE [SendToUserID] = @SendToUserID ", False)

      ' Parameters are added only when the command comes back with none, so a command that already
      ' holds them is not given a second set; SetParameter then addresses them by index.
      If cmNotesSelect1.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
      End If

      cmNotesSelect1.SetParameter(0, sendToUserID)

      NotesSelect1 = cmNotesSelect1.FetchData()
      ' COUNT(*) returns one row; a NULL in it is read as 0 instead of being passed to GetInt32.
      If NotesSelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect1.GetInt32(0)
      End If
      ' Closing the reader here frees the connection for the next command issued on it.
      NotesSelect1.Close()

      Return recordCount
    End Function

#End Region ' GetRecordCountBySendToUserID

#Region " GetRecordCountBySendToUserIDUserAcknowledged "

    ' retrieve the number of records in the table
    Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledged(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledged

      Try
        InitializeMembers()

        Return GetInternalRecordCountBySendToUserIDUserAcknowledged(sendToUserID, userAcknowledged)
      Finally
        Cleanup()

      End Try
    End Function

    ' StandardSelect
    Private Function GetInternalRecordCountBySendToUserIDUserAcknowledged(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' generate a standard select using fields from the Notes table
      cmNotesSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) WHERE [UserAcknowledged] = @UserAcknowledged and [SendToUserID] = @SendToUserID ", False)

      ' Index order follows the WHERE clause, not the argument list: index 0 is @UserAcknowledged
      ' and index 1 is @SendToUserID, so the SetParameter calls below must keep that order.
      If cmNotesSelect2.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmNotesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
      End If

      cmNotesSelect2.SetParameter(0, userAcknowledged)
      cmNotesSelect2.SetParameter(1, sendToUserID)

      ' WITH (NOLOCK) reads without shared locks, so the count can include rows written by
      ' transactions that have not committed yet.
      NotesSelect2 = cmNotesSelect2.FetchData()
      If NotesSelect2.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect2.GetInt32(0)
      End If
      NotesSelect2.Close()

      Return recordCount
    End Function

#End Region ' GetRecordCountBySendToUserIDUserAcknowledged

#Region " GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup "

    ' retrieve the number of records in the table
    Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup

      Try
        InitializeMembers()

        Return GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(sendToUserID, userAcknowledged, sendAsPopup)
      Finally
        Cleanup()

      End Try
    End Function

    ' StandardSelect
    Private Function GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' generate a standard select using fields from the Notes table
      cmNotesSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) WHERE [SendAsPopup] = @SendAsPopup and [UserAcknowledged] = @UserAcknowledged and [SendToUserID] = @SendToUserID ", False)

      If cmNotesSelect3.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
      End If

      ' Example: sendToUserID 7, userAcknowledged False, sendAsPopup True binds True at 0, False
      ' at 1 and 7 at 2, matching the placeholders in the order they were added.
      cmNotesSelect3.SetParameter(0, sendAsPopup)
      cmNotesSelect3.SetParameter(1, userAcknowledged)
      cmNotesSelect3.SetParameter(2, sendToUserID)

      NotesSelect3 = cmNotesSelect3.FetchData()
      If NotesSelect3.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect3.GetInt32(0)
      End If
      NotesSelect3.Close()

      Return recordCount
    End Function

#End Region ' GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup

#Region " GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate "

    ' retrieve the number of records in the table
    Public Overridable Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean, ByVal noteDate As System.DateTime) As Integer Implements INotesDataAdapter.GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate

      Try
        InitializeMembers()

        Return GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(sendToUserID, userAcknowledged, sendAsPopup, noteDate)
      Finally
        Cleanup()

      End Try
    End Function

    ' StandardSelect
    Private Function GetInternalRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As System.Int32, ByVal userAcknowledged As System.Boolean, ByVal sendAsPopup As System.Boolean, ByVal noteDate As System.DateTime) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' generate a standard select using fields from the Notes table
      cmNotesSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [Notes] WITH (NOLOCK) WHERE [SendAsPopup] = @SendAsPopup and [UserAcknowledged] = @UserAcknowledged and [NoteDate] = @NoteDate and [SendToUserID] = @SendToUserID ", False)

      If cmNotesSelect4.IDbCommand.Parameters.Count = 0 Then
        cmNotesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendAsPopup", DbType.Boolean))
        cmNotesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserAcknowledged", DbType.Boolean))
        ' NoteDate is typed DbType.Date and is bound with SetParameterDate below, while the other
        ' values use SetParameter.
        cmNotesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
        cmNotesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))
      End If

      cmNotesSelect4.SetParameter(0, sendAsPopup)
      cmNotesSelect4.SetParameter(1, userAcknowledged)
      ' noteDate is bound as given; the FillBy method for the same filter first passes its date
      ' through ResetTime.
      cmNotesSelect4.SetParameterDate(2, noteDate)
      cmNotesSelect4.SetParameter(3, sendToUserID)

      NotesSelect4 = cmNotesSelect4.FetchData()
      If NotesSelect4.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = NotesSelect4.GetInt32(0)
      End If
      NotesSelect4.Close()

      Return recordCount
    End Function

#End Region ' GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate

#End Region ' Methods

#End Region ' Get Count By


  End Class

End Namespace
