' Loads Consultation records from an open scan into the Consultation table of ConsultationSet and
' raises the update events. Each loader opens a scan, either by start position or by
' ConsultationGUID or AppointmentGUID. It then hands off to LoadDataConsultation, which skips
' startRow records, copies up to maxRows of them into fresh rows, and closes the reader.
' Found-record state is shared through RcdFound25, and the row being filled is held in
' rowConsultation.
Namespace MPBF.SQLCE
Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter, IConsultationDataAdapter


#Region "Base"
#Region "DataSet"


#End Region
#Region "Event handlers"

    Private Sub OnConsultationUpdated(ByVal e As ConsultationEventArgs)
        RaiseEvent ConsultationUpdated(Me, e)
    End Sub

    Private Sub OnConsultationUpdating(ByVal e As ConsultationEventArgs)
        RaiseEvent ConsultationUpdating(Me, e)
    End Sub

#End Region

    Private Sub ScanEndConsultation()
        Me.ConsultationSelect4.Close()
    End Sub
    Private Sub AfterConfirmConsultation()
        ' Listeners receive the row currently held in rowConsultation, together with the current
        ' Gx_mode.
        Me.OnConsultationUpdating(New ConsultationEventArgs(Me.rowConsultation, Me.Gx_mode))
    End Sub

    Private Sub CreateNewRowConsultation()
        Me.rowConsultation = Me.ConsultationSet.Consultation.NewConsultationRow
    End Sub

    ''' <summary>
    ''' A blank row is prepared first so the load loop has a row to fill. EnforceConstraints is
    ''' saved before BeginLoadData and restored after EndLoadData, so the dataset keeps its setting
    ''' after the bulk load.
    ''' </summary>
    Private Sub LoadChildConsultation(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowConsultation()
        Dim e As Boolean = Me.ConsultationSet.EnforceConstraints
        Me.ConsultationSet.Consultation.BeginLoadData()
        Me.ScanStartConsultation(startRow, maxRows)
        Me.LoadDataConsultation(startRow, maxRows)
        Me.ConsultationSet.Consultation.EndLoadData()
        Me.ConsultationSet.EnforceConstraints = e
    End Sub

    Private Sub LoadDataConsultation(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Skipping stops early if the scan runs out, and then nothing is loaded.
        While (Me.RcdFound25 <> 0 AndAlso startRow > 0)
            Me.SkipNextConsultation()
            startRow = (startRow - 1)
        End While
        Dim r As Integer = 0
        If (Me.RcdFound25 <> 0) Then
            Me.ScanLoadConsultation()
            ' A negative maxRows never equals r, so every remaining record is loaded, and a
            ' maxRows of 0 loads none. Example: startRow 2, maxRows 3 loads the third to fifth
            ' records.
            While (Me.RcdFound25 <> 0 AndAlso r <> maxRows)
                r = (r + 1)
                Me.LoadRowConsultation()
                ' Each loaded row gets a new row object, so the next record does not overwrite the
                ' previous one.
                Me.CreateNewRowConsultation()
                Me.ScanNextConsultation()
            End While
        End If
        ' The load loop usually ends with RcdFound25 at 0 because the scan ran out. Setting it
        ' back to 1 records that at least one row was loaded.
        If (r > 0) Then
            Me.RcdFound25 = 1
        End If
        ' The reader is closed on every path, including when no record matched.
        Me.ScanEndConsultation()
    End Sub

    Private Sub LoadByConsultationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim e As Boolean = Me.ConsultationSet.EnforceConstraints
        Me.ConsultationSet.Consultation.BeginLoadData()
        Me.ScanByConsultationGUID(startRow, maxRows)
        Me.LoadDataConsultation(startRow, maxRows)
        Me.ConsultationSet.Consultation.EndLoadData()
        Me.ConsultationSet.EnforceConstraints = e
    End Sub

    Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim e As Boolean = Me.ConsultationSet.EnforceConstraints
        Me.ConsultationSet.Consultation.BeginLoadData()
        Me.ScanByAppointmentGUID(startRow, maxRows)
        Me.LoadDataConsultation(startRow, maxRows)
        Me.ConsultationSet.Consultation.EndLoadData()
        Me.ConsultationSet.EnforceConstraints = e
    End Sub

    Private Sub AddRowConsultation()
        Me.ConsultationSet.Consultation.AddConsultationRow(Me.rowConsultation)
    End Sub

    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

#End Region

End Class
End Namespace
