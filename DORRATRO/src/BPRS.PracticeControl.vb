' Provides an eighteen-item rating form whose radio groups are bound to numbered fields of one
' consultation row. LoadControl must run first: it takes the host layout, hides the host's
' CNumeric items from customization and adds this control to the host as a hidden layout item.
' LoadConsultation then stores the client name, appointment date and row, and rebinds every rating
' control to its field. Hovering a label copies its tip into the info label, and printing previews
' the form with a header built from those stored values. LoadClient and Save have empty bodies.
Imports System.Collections.Generic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout
Imports System.Linq
Imports System.Windows.Forms
Imports System
Imports vellaLix.MPBF

Partial Public Class BPRS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    Private _consultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow
    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl
        ' The range is inclusive, so nineteen host items, CNumeric21 through CNumeric39, are
        ' hidden from the customization form.
        For i As Integer = 21 To 39
            Dim cnumeric As String = "CNumeric" & i
            hostLayout.Items.FindByName(cnumeric).ShowInCustomizationForm = False
        Next
        ' A local item, so the host layout only ever holds it through HiddenItems.
        Dim btnPrintLayoutItem As New DevExpress.XtraLayout.LayoutControlItem()
        btnPrintLayoutItem.Name = "BPRSLayoutItem"
        Me.hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {btnPrintLayoutItem})
        btnPrintLayoutItem.Control = Me
        btnPrintLayoutItem.Text = "BPRSLayoutItem"
        btnPrintLayoutItem.TextVisible = False
        btnPrintLayoutItem.CustomizationFormText = "BPRSLayoutItem"

    End Sub

    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub
    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        _consultationRow = ConsultationRow

        ' Only the first control is checked, because all eighteen are bound together below.
        ' Removing the old binding before adding a new one is needed on repeated loads, since
        ' WinForms rejects two bindings to the same EditValue property.
        If RbBPRS1.RadioGroup1.DataBindings.Count > 0 Then
            For i As Integer = 1 To 18
                Dim _ctl = CType(LayoutControl1.Controls("RbBPRS" & i), rbBPRS)
                _ctl.RadioGroup1.DataBindings.RemoveAt(0)
            Next
        End If
        For i As Integer = 1 To 18
            Dim _ctl = CType(LayoutControl1.Controls("RbBPRS" & i), rbBPRS)
            ' String concatenation binds looser than addition, so the field is "CNumeric" & (i +
            ' 20): i = 1 gives CNumeric21 and i = 18 gives CNumeric38.
            _ctl.RadioGroup1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow,
             "CNumeric" & i + 20, False))
        Next
    End Sub


    Private Sub LabelControl_MouseEnter(ByVal sender As Object, ByVal  e As EventArgs) Handles LabelControl1.MouseEnter, LabelControl2.MouseEnter, LabelControl3.MouseEnter, LabelControl4.MouseEnter, LabelControl5.MouseEnter, LabelControl6.MouseEnter, LabelControl7.MouseEnter, LabelControl8.MouseEnter, LabelControl9.MouseEnter, LabelControl10.MouseEnter, LabelControl11.MouseEnter, LabelControl12.MouseEnter, LabelControl13.MouseEnter, LabelControl14.MouseEnter, LabelControl15.MouseEnter, LabelControl16.MouseEnter, LabelControl17.MouseEnter, LabelControl18.MouseEnter
        ' Every one of the eighteen labels shares this handler, and the sender is cast to find
        ' which tip to show.
        lblInfoDescription.Text = CType(sender, DevExpress.XtraEditors.LabelControl).SuperTip.ToString()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The current visibility is saved so that Finally can restore it, whether the preview
        ' succeeds or throws.
        Dim _visibility = btnPrintLayoutItem.Visibility
        Try
            ' Hiding the print button's item keeps the button out of the printed layout.
            btnPrintLayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Dim x As New ControlBasePrinting(Me.LayoutControl1)
            ' For example, this gives "BPRS - name - date", using the values saved by
            ' LoadConsultation.
            x.PrintHeader = "BPRS" & " - " & _clientName & " - " & _appointmentDate.ToShortDateString
            x.PrintPreview()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "BPRS btnPrint_Click")
        Finally
            btnPrintLayoutItem.Visibility = _visibility
        End Try

    End Sub

    ''' <summary>
    ''' These three properties only store and return their backing fields for the IPracticeControl
    ''' host.
    ''' </summary>
    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField
        Get
            Return _consultationField
        End Get
        Set(ByVal value As String)
            _consultationField = value
        End Set
    End Property
    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName
        Get
            Return _layoutItemName
        End Get
        Set(ByVal value As String)
            _layoutItemName = value
        End Set
    End Property
    Public Property Title() As String Implements IPracticeControl.Title
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Public Sub Save() Implements IPracticeControl.Save

    End Sub
End Class
