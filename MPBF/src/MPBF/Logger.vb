' Writes audit entries into the AuditLog table, both for changes to data rows and for free-form
' actions. Log with a DataRow reads the row state. Added, deleted or detached rows become one
' row-level entry through a logRow overload, while modified rows are compared column by column and
' each changed column becomes a field-level entry through logField. The user comes from the
' LastUser user setting through GetUserID. For Consultation rows the client is looked up from the
' appointment and kept in the shared _clientGUID. Every entry is saved at once through the shared
' daAuditLog adapter.
Imports System.Configuration

Namespace MPBF
Public Class Logger

    Dim Shared auditLog As AuditLogDataSet
    ''' <summary>
    ''' Built once when the class is initialised and reused for every save.
    ''' </summary>
    Dim Shared daAuditLog As IAuditLogDataAdapter = DataAdapterFactory.GetAuditLogDataAdapter

    Dim Shared _userID As Integer
    Dim Shared _clientGUID As Guid

    ''' <summary>
    ''' Falls back to user 1 when the LastUser setting is missing or empty. Otherwise the text must
    ''' convert to Integer, or CType throws InvalidCastException. Also caches the result in _userID,
    ''' which logField and the three-argument logRow read.
    ''' </summary>
    Public Shared Function GetUserID() As Integer
        Dim settings As ClientSettingsSection = ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings")

        Dim settingElementCollection As SettingElementCollection = settings.Settings
        Dim settingElement As SettingElement = settingElementCollection.Get("LastUser")

        If IsNothing(settingElement) OrElse String.IsNullOrEmpty(settingElement.Value.ValueXml.InnerText) Then
            _userID = 1
        Else
            _userID = CType(settingElement.Value.ValueXml.InnerText, Integer)

        End If

        Return _userID


    End Function

    Public Shared Sub Log(ByVal TableOrAction As String, ByVal AuditAction As String, ByVal ClientGUID As Guid, ByVal Message As String)
        logRow(TableOrAction, AuditAction, ClientGUID, Message)
    End Sub

    Public Shared Sub Log(ByVal tablename As String, ByVal AuditAction As String, ByVal drw As DataRow)
        Dim _appointmentGUID As Guid
        ' Deleted rows cannot be read through the Default version, so their values come from the
        ' Original version.
        Dim ver As DataRowVersion = If(drw.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Default)

        ' Refreshes the cached _userID, which the three-argument logRow and logField read without
        ' calling GetUserID themselves.
        GetUserID()

        ' For Consultation rows the client is not read from the row. It is resolved from the row's
        ' AppointmentGUID and left in _clientGUID for the branches below.
        If (String.Compare(tablename, "Consultation", False) = 0) Then
            _appointmentGUID = CType(drw("AppointmentGUID", ver), Guid)

            GetClientGUID(_appointmentGUID)
        End If

        ' logField adds to this shared set instead of creating its own, so the set has to exist
        ' before the per-column loop runs.
        auditLog = New AuditLogDataSet

        Dim col As DataColumn

        ' Unchanged rows match no branch and produce no entry.
        If drw.RowState = DataRowState.Added _
                Or drw.RowState = DataRowState.Deleted _
                Or drw.RowState = DataRowState.Detached Then

            Select Case tablename

                Case "Consultation"
                    logRow(tablename, AuditAction, _clientGUID)
                Case "Appointments"
                    ' The start and end times are passed as objects and converted to text for the
                    ' String parameters.
                    logRow(tablename, AuditAction, CType(drw("ClientGUID", ver), Guid), "", CType(drw("AppointmentGUID", ver), Guid).ToString, drw("AppointmentStartTime", ver), drw("AppointmentEndTime", ver))
                Case Else
                    logRow(tablename, AuditAction, CType(drw("ClientGUID", ver), Guid))
            End Select
        ElseIf drw.RowState = DataRowState.Modified Then

            ' Every column of the table is compared, so a row with three edited columns produces
            ' three entries, each saved by its own Update.
            For Each col In drw.Table.Columns

                HasFieldInDataRowBeenModified(tablename, drw, col.ColumnName)

            Next

        End If

    End Sub

    Private Shared Sub HasFieldInDataRowBeenModified(ByVal tablename As String, ByVal dr As DataRow, ByVal fieldname As String)
        Dim _currentValue As String
        Dim _originalValue As String

        If dr Is Nothing Then
            Throw New ArgumentNullException("dr")
        End If

        If fieldname.Trim.Length = 0 Then
            Throw New ArgumentException("field cannot be empty")
        End If

        ' A missing version counts as an empty string, and both values are trimmed, so a change
        ' from "Smith " to "Smith" compares equal and is not logged.
        _currentValue = If(dr.HasVersion(DataRowVersion.Current), dr(fieldname).ToString.Trim, String.Empty)
        _originalValue = If(dr.HasVersion(DataRowVersion.Original), dr(fieldname, DataRowVersion.Original).ToString.Trim, String.Empty)

        If Not _currentValue Is Nothing AndAlso Not _originalValue Is Nothing Then

            ' The entry is skipped only when the trimmed texts match exactly, so "smith" against
            ' "Smith" fails Equals and is logged as an update.
            If _currentValue.Equals(_originalValue) AndAlso String.Compare(_currentValue, _originalValue, False) = 0 Then
                If String.Compare(_currentValue, _originalValue, True) = 0 Then
                    Exit Sub
                End If
            End If
            Select Case tablename
                Case "Consultation"
                    logField(tablename, _clientGUID, fieldname, _currentValue, _originalValue)

                Case Else
                    ' Outside Consultation the row must have a ClientGUID column whose value
                    ' converts to Guid, or this line throws.
                    logField(tablename, CType(dr("ClientGUID"), Guid), fieldname, _currentValue, _originalValue)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Stores Message as the current value, with a blank original value and field name, and reads
    ''' the user ID fresh through GetUserID. The local set shadows the shared auditLog field.
    ''' </summary>
    Private Shared Sub logRow(ByVal tablename As String, ByVal AuditAction As String, ByVal ClientGUID As Guid, ByVal Message As String)
        Using auditLog As New AuditLogDataSet
            Dim log As AuditLogDataSet.AuditLogRow = auditLog.AuditLog.NewAuditLogRow
            With log
                .AuditItem = tablename
                .AuditAction = AuditAction
                .AuditDateTime = Date.Now
                .AuditClientGUID = ClientGUID
                .AuditCurrValue = Message
                .AuditOrigValue = ""
                .AuditFieldName = ""
                .AuditUserID = GetUserID()
            End With
            auditLog.AuditLog.AddAuditLogRow(log)
            daAuditLog.Update(auditLog)
        End Using
    End Sub

    Private Shared Sub logRow(ByVal tablename As String, ByVal AuditAction As String, ByVal ClientGUID As Guid, ByVal Message As String, ByVal AppointmentGUID As String, ByVal StartTime As String, ByVal EndTime As String)
        Using auditLog As New AuditLogDataSet
            Dim log As AuditLogDataSet.AuditLogRow = auditLog.AuditLog.NewAuditLogRow
            With log
                .AuditItem = tablename

                .AuditAction = AuditAction
                .AuditDateTime = Date.Now
                .AuditClientGUID = ClientGUID

                ' Only "I" and "D" set a current-value text, and any other action leaves
                ' AuditCurrValue unassigned.
                Select Case AuditAction
                    Case "I"
                        .AuditCurrValue = "Row Added"
                    Case "D"
                        .AuditCurrValue = "Row Deleted"
                End Select
                ' The times go into the original-value column as "Start: <start> End: <end>", and
                ' the appointment id goes into the field-name column as "ApptID: " followed by the
                ' Guid text.
                .AuditOrigValue = "Start: " & StartTime & " End: " & EndTime
                .AuditFieldName = "ApptID: " & AppointmentGUID
                .AuditUserID = GetUserID()

            End With
            auditLog.AuditLog.AddAuditLogRow(log)
            daAuditLog.Update(auditLog)
        End Using
    End Sub

    Private Shared Sub logRow(ByVal tablename As String, ByVal AuditAction As String, ByVal ClientGuid As Guid)
        Using auditLog As New AuditLogDataSet
            Dim log As AuditLogDataSet.AuditLogRow = auditLog.AuditLog.NewAuditLogRow
            With log
                .AuditItem = tablename

                .AuditAction = AuditAction
                .AuditDateTime = Date.Now
                .AuditClientGUID = ClientGuid
                Select Case AuditAction
                    Case "I"
                        .AuditCurrValue = "Row Added"
                    Case "D"
                        .AuditCurrValue = "Row Deleted"
                End Select
                .AuditOrigValue = ""
                .AuditFieldName = ""
                ' Uses the cached _userID, so a caller must run GetUserID first, as Log does.
                ' Otherwise the value from an earlier call is stored, or 0 if there has been none.
                .AuditUserID = _userID


            End With
            auditLog.AuditLog.AddAuditLogRow(log)
            daAuditLog.Update(auditLog)
        End Using
    End Sub

    Private Shared Sub logField(ByVal tablename As String, ByVal ClientGUID As Guid, ByVal FieldName As String, ByVal CurrentValue As String, ByVal OriginalValue As String)
        ' Uses the shared auditLog set that Log creates. Reached before any Log call, auditLog is
        ' Nothing and this line throws.
        Dim log As AuditLogDataSet.AuditLogRow = auditLog.AuditLog.NewAuditLogRow
        With log
            .AuditItem = tablename
            .AuditAction = "U"
            .AuditDateTime = Date.Now
            .AuditClientGUID = ClientGUID
            .AuditFieldName = FieldName
            .AuditOrigValue = OriginalValue
            .AuditCurrValue = CurrentValue

            .AuditUserID = _userID
        End With
        auditLog.AuditLog.AddAuditLogRow(log)
        daAuditLog.Update(auditLog)
    End Sub

    Private Shared Sub GetClientGUID(ByVal AppointmentGUID As Guid)
        Dim apptClients As IdpAppointmentClientsDataAdapter = DataAdapterFactory.GetdpAppointmentClientsDataAdapter
        Using dsDAL As New dpAppointmentClientsDataSet
            ' Only the first Appointments row is used, and if the fill returns no rows, indexing
            ' row 0 throws.
            apptClients.Fill(dsDAL, AppointmentGUID)

            ClientGUID = dsDAL.Appointments(0).ClientGUID
        End Using
    End Sub

    Private Shared Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property

End Class
End Namespace
