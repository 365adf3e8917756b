Option Strict Off
Option Explicit On

Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
	Implements System.Data.IDataAdapter, IConsultationDataAdapter
	
	Private ConsultationSet As ConsultationDataSet
	Private rowConsultation As ConsultationDataSet.ConsultationRow
	
	
	Public Event ConsultationUpdating As ConsultationUpdateEventHandler
	Public Event ConsultationUpdated As ConsultationUpdateEventHandler
	Private RcdFound25 As Short
	Private dsDefault As Deklarit.Data.DataStore
	Private ConsultationSelect5 As IDataReader
	Private Gx_mode As System.Data.StatementType
	Private Sub ScanEndConsultation()
		ConsultationSelect5.Close()
	End Sub
	Private Sub AfterConfirmConsultation()
		Call OnConsultationUpdating(New ConsultationEventArgs(rowConsultation, Gx_mode))
	End Sub
	Private Sub CreateNewRowConsultation()
		rowConsultation = ConsultationSet.Consultation.NewConsultationRow
	End Sub
	Private Sub LoadChildConsultation(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowConsultation()
		Dim enforceConstraints As Boolean = ConsultationSet.EnforceConstraints
		ConsultationSet.Consultation.BeginLoadData()
		ScanStartConsultation(startRow, maxRows)
		ConsultationSet.Consultation.EndLoadData()
		ConsultationSet.EnforceConstraints = enforceConstraints
		
	End Sub
	Private Sub LoadDataConsultation(ByVal maxRows As Integer)
		Dim rowscount As Integer = 0
		If (RcdFound25 <> 0) Then
			ScanLoadConsultation()
			Do While ((RcdFound25 <> 0) AndAlso (rowscount <> maxRows))
				rowscount += 1
				LoadRowConsultation()
				CreateNewRowConsultation()
				ScanNextConsultation()
			Loop
		End If
		If (rowscount > 0) Then
			RcdFound25 = 1
		End If
		ScanEndConsultation()
		If (ConsultationSet.Consultation.Count > 0) Then
			rowConsultation = ConsultationSet.Consultation.Item(ConsultationSet.Consultation.Count - 1)
		End If
		
	End Sub
	Private Sub LoadByConsultationGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		
		Dim enforceConstraints As Boolean = ConsultationSet.EnforceConstraints
		ConsultationSet.Consultation.BeginLoadData()
		ScanByConsultationGUID(startRow, maxRows)
		ConsultationSet.Consultation.EndLoadData()
		ConsultationSet.EnforceConstraints = enforceConstraints
		If (ConsultationSet.Consultation.Count > 0) Then
			rowConsultation = ConsultationSet.Consultation.Item(ConsultationSet.Consultation.Count - 1)
		End If
	End Sub
	
	Private Sub LoadByAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		
		Dim enforceConstraints As Boolean = ConsultationSet.EnforceConstraints
		ConsultationSet.Consultation.BeginLoadData()
		ScanByAppointmentGUID(startRow, maxRows)
		ConsultationSet.Consultation.EndLoadData()
		ConsultationSet.EnforceConstraints = enforceConstraints
		If (ConsultationSet.Consultation.Count > 0) Then
			rowConsultation = ConsultationSet.Consultation.Item(ConsultationSet.Consultation.Count - 1)
		End If
	End Sub
	
	Private Sub AddRowConsultation()
		ConsultationSet.Consultation.AddConsultationRow(rowConsultation)
	End Sub
	
	Private Sub OnConsultationUpdated(ByVal e As ConsultationEventArgs)
		
		If Not (ConsultationUpdatedEvent Is Nothing) Then
			RaiseEvent ConsultationUpdated(Me, e)
		End If
		
	End Sub
	
	Private Sub OnConsultationUpdating(ByVal e As ConsultationEventArgs)
		
		If Not (ConsultationUpdatingEvent Is Nothing) Then
			RaiseEvent ConsultationUpdating(Me, e)
		End If
		
	End Sub
	
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
End Class
End Namespace
