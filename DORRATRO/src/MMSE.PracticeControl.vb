' Embeds a scoring form for a consultation in a client layout. LoadControl registers the form as a
' hidden item of the host layout. LoadConsultation then binds its spin edits to fields CNumeric49
' to CNumeric61 of a consultation row. Every spin edit change rewrites the total, so
' LoadConsultation must run before any edit. Printing uses the client name and appointment date
' stored at load time.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports vellaLix.MPBF.ClientHistoryDataSet
Imports vellaLix.MPBF.ConsultationDataSet

Partial Public Class MMSE
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

	''' <summary>
	''' Adds SpinEdit1 through SpinEdit11 and writes the sum to CNumeric61; values 3 and 2 with the
	''' rest at zero give 5.
	''' </summary>
	Private Sub SpinEdit_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit1.EditValueChanged, SpinEdit10.EditValueChanged, SpinEdit11.EditValueChanged, SpinEdit2.EditValueChanged, SpinEdit3.EditValueChanged, SpinEdit4.EditValueChanged, SpinEdit5.EditValueChanged, SpinEdit6.EditValueChanged, SpinEdit7.EditValueChanged, SpinEdit8.EditValueChanged, SpinEdit9.EditValueChanged
		Dim score As Integer
		score = CInt(SpinEdit1.EditValue) + _
		CInt(SpinEdit10.EditValue) + _
		CInt(SpinEdit11.EditValue) + _
		CInt(SpinEdit2.EditValue) + _
		CInt(SpinEdit3.EditValue) + _
		CInt(SpinEdit4.EditValue) + _
		CInt(SpinEdit5.EditValue) + _
		CInt(SpinEdit6.EditValue) + _
		CInt(SpinEdit7.EditValue) + _
		CInt(SpinEdit8.EditValue) + _
		CInt(SpinEdit9.EditValue)
		' Assigning to the row does not notify txtScore's binding, so ReadValue pulls the new
		' total into it before the edit is committed.
		consultationRow.BeginEdit()
		consultationRow.CNumeric61 = score
		If txtScore.DataBindings.Count > 0 Then
			txtScore.DataBindings(0).ReadValue()
		End If
		consultationRow.EndEdit()
	End Sub

	Public Sub LoadControl(ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl

		Me.hostLayout = ClientLayoutControl

		' Integer-only spin values keep the summed score whole.
		For i = 1 To 12
			DirectCast(LayoutControl1.Controls("SpinEdit" & i), SpinEdit).Properties.IsFloatValue = False
		Next

		Dim item As BaseLayoutItem
		' Hides the host items for the same fields this control binds from the customization form.
		For i = 49 To 61
			item = hostLayout.Items.FindByName("CNumeric" & i)
			item.ShowInCustomizationForm = False
		Next

		'add in single section layout item - hidden
		Dim ControlItem As New LayoutControlItem
		ControlItem.Name = "MMSELayoutItem"
		' Placing the item in HiddenItems keeps it off the visible layout while the host can still
		' find it by name.
		Me.hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {ControlItem})
		ControlItem.Control = Me
		ControlItem.Text = "MMSELayoutItem"
		ControlItem.TextVisible = False
		ControlItem.CustomizationFormText = "MMSELayoutItem"

	End Sub

	Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
	End Sub
	Public Sub LoadConsultation(ByRef Row As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation

		_clientName = ClientName
		_appointmentDate = Utils.GetAppointmentDate(Row.AppointmentGUID)

		consultationRow = Row

		' Bindings from an earlier consultation are removed so a reload binds to the new row; the
		' check on SpinEdit1 assumes all thirteen editors were bound together.
		If SpinEdit1.DataBindings.Count > 0 Then
			For i = 1 To 12
				DirectCast(LayoutControl1.Controls("SpinEdit" & i), SpinEdit).DataBindings.RemoveAt(0)
			Next
			DirectCast(LayoutControl1.Controls("txtScore"), SpinEdit).DataBindings.RemoveAt(0)

		End If


		' The + is evaluated before &, so SpinEdit1 binds to CNumeric49 and SpinEdit12 to
		' CNumeric60.
		For i = 1 To 12
			DirectCast(LayoutControl1.Controls("SpinEdit" & i), SpinEdit).DataBindings.Add(New Binding("EditValue", consultationRow, "CNumeric" & i + 48, False))
		Next

		DirectCast(LayoutControl1.Controls("txtScore"), SpinEdit).DataBindings.Add(New Binding("EditValue", consultationRow, "CNumeric61", False))
	End Sub

	Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
		' Hides the print button for the preview and restores its earlier visibility in Finally,
		' even if the preview fails.
		Dim l As LayoutVisibility = Me.btnPrintLayoutItem.Visibility
		Try
			Me.btnPrintLayoutItem.Visibility = LayoutVisibility.Never
			Dim p As New ControlBasePrinting(Me.LayoutControl1)
			p.PrintHeader = "MMSE - " & Me._clientName & " - " & Me._appointmentDate.ToShortDateString
			p.PrintPreview()
		Catch ex As Exception
			XtraMessageBox.Show(ex.Message, "MMSE btnPrint_Click")
		Finally
			Me.btnPrintLayoutItem.Visibility = l
		End Try
	End Sub

	Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
		Get
			Return _consultationField
		End Get
		Set(value As String)
			_consultationField = value
		End Set
	End Property

	Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName
		Get
			Return _layoutItemName
		End Get
		Set(value As String)
			_layoutItemName = value
		End Set
	End Property

	Public Property Title As String Implements IPracticeControl.Title
		Get
			Return _title
		End Get
		Set(value As String)
			_title = value
		End Set
	End Property

	Public Sub Save() Implements IPracticeControl.Save

	End Sub
End Class
