' Shows and binds the session-detail editors for one consultation inside a host layout, and labels
' the session with its referral type and length band. LoadControl runs first against the client
' layout: it hides the row's generic CBool130-140, CText41-44 and CNumeric67 fields from the
' customization form and registers this control as a hidden layout item. LoadConsultation then
' binds each editor to one of those same fields on the given row, looks up the appointment and its
' referral through XPO, and shows or hides extra therapy options by referral type. The appointment
' fetched for the referral is kept in a field and reused for the duration label.
Imports System.Windows.Forms
Imports vellaLix.Data
Imports vellaLix.Communication
Imports DevExpress.Xpo
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Plugs into the client screen through IPracticeControl; the host calls LoadControl once, then
''' LoadConsultation for each consultation shown.
''' </summary>
Public Class ATAPS_Session
    Implements IPracticeControl

    ''' <summary>
    ''' The client's layout control received in LoadControl, where this control registers its own
    ''' layout item.
    ''' </summary>
    Private hostLayout As DevExpress.XtraLayout.LayoutControl


    ''' <summary>
    ''' Row that every editor is bound to; replaced on each LoadConsultation call.
    ''' </summary>
    Private _consultationRow As ConsultationDataSet.ConsultationRow

    Private _clientName As String
    Private _appointmentDate As Date 

    ''' <summary>
    ''' Referral type text for the current consultation, or the not-defined message when none was
    ''' found.
    ''' </summary>
    Private referralType As String
    Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
    Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName
    Private _Title As String

    ''' <summary>
    ''' Appointment shared by GetReferralType and GetSessionDuration, so the second lookup can be
    ''' skipped.
    ''' </summary>
    Private _appt As Appointments

#Region "Load and Save"
    Public Sub LoadControl(ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        Dim Field As String
        'need to hide CBool,Cnumeric and CText fields that are custom
        hostLayout = ClientLayoutControl

        'all fields Cbool130-140 are hidden - newly unused 
        For i As Integer = 130 To 140
            Field = "CBool" & CStr(i)
            hostLayout.Items.FindByName(Field).ShowInCustomizationForm = False
        Next
        'Ctext41-44 not used
        For i As Integer = 41 To 44 Step 1
            Field = "CText" & CStr(i)
            hostLayout.Items.FindByName(Field).ShowInCustomizationForm = False
        Next
        hostLayout.Items.FindByName("CNumeric67").ShowInCustomizationForm = False

        ' Adding the item to HiddenItems puts it in the customization form's list without placing
        ' it, so the user decides where the control appears.
        Dim thisLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        With thisLayoutItem
            .Name = "ATAPSSessionLayoutItem"
            hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {thisLayoutItem})
            .Control = Me
            .Text = "ATAPSSessionLayoutItem"
            .TextVisible = False
            .CustomizationFormText = "ATAPSSessionLayoutItem"
        End With


    End Sub

    Public Sub LoadClient(ByRef ClientHistoryRow As ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient

    End Sub

    Public Sub LoadConsultation(ByRef ConsultationRow As ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _clientName = ClientName
        ' Cleared so the duration lookup cannot reuse the appointment from a previously loaded
        ' consultation.
        _appt = Nothing
        _appointmentDate = Utils.GetAppointmentDate(ConsultationRow.AppointmentGUID)
        _consultationRow = ConsultationRow

        ' Each editor holds exactly one binding after the first load, so one editor's count stands
        ' for all fifteen. The old bindings must go first because a second binding to the same
        ' EditValue property makes Windows Forms throw.
        If st_cbt_behaviour.DataBindings.Count > 0 Then
            CType(LayoutControl1.Controls.Item(Me.st_cbt_behaviour.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_cbt_cognitive.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_cbt_relaxation.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_cbt_skills.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_diagnosis.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_family_therapy.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_interpersonal.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_narrative.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_parent_behaviour.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_play_therapy.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_psycho_ed.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.RemoveAt(0)

            CType(LayoutControl1.Controls.Item(Me.copayment.Name), DevExpress.XtraEditors.SpinEdit).DataBindings.RemoveAt(0)

            CType(LayoutControl1.Controls.Item(Me.st_other.Name), DevExpress.XtraEditors.MemoEdit).DataBindings.RemoveAt(0)
            CType(LayoutControl1.Controls.Item(Me.st_cbt_other.Name), DevExpress.XtraEditors.MemoEdit).DataBindings.RemoveAt(0)

            CType(LayoutControl1.Controls.Item(Me.AtapS_session_modality1.Name), ATAPS_session_modality).DataBindings.RemoveAt(0)

            CType(Me.LayoutControl1.Controls.Item(Me.session_type.Name), DevExpress.XtraEditors.ComboBoxEdit).DataBindings.RemoveAt(0)

        End If

        ' Field order is not sequential: for example, behaviour maps to CBool138 while diagnosis
        ' maps to CBool140. Edits flow straight into the row through these bindings.
        CType(LayoutControl1.Controls.Item(Me.st_cbt_behaviour.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool138", False))
        CType(LayoutControl1.Controls.Item(Me.st_cbt_cognitive.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool137", False))
        CType(LayoutControl1.Controls.Item(Me.st_cbt_relaxation.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool136", False))
        CType(LayoutControl1.Controls.Item(Me.st_cbt_skills.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool135", False))
        CType(LayoutControl1.Controls.Item(Me.st_diagnosis.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool140", False))
        CType(LayoutControl1.Controls.Item(Me.st_family_therapy.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool132", False))
        CType(LayoutControl1.Controls.Item(Me.st_interpersonal.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool134", False))
        CType(LayoutControl1.Controls.Item(Me.st_narrative.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool133", False))
        CType(LayoutControl1.Controls.Item(Me.st_parent_behaviour.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool130", False))
        CType(LayoutControl1.Controls.Item(Me.st_play_therapy.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool131", False))
        CType(LayoutControl1.Controls.Item(Me.st_psycho_ed.Name), DevExpress.XtraEditors.CheckEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CBool139", False))

        CType(LayoutControl1.Controls.Item(Me.copayment.Name), DevExpress.XtraEditors.SpinEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CNumeric67", False))

        CType(LayoutControl1.Controls.Item(Me.st_other.Name), DevExpress.XtraEditors.MemoEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CText44", False))
        CType(LayoutControl1.Controls.Item(Me.st_cbt_other.Name), DevExpress.XtraEditors.MemoEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CText43", False))

        CType(LayoutControl1.Controls.Item(Me.AtapS_session_modality1.Name), ATAPS_session_modality).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CText41", False))
        CType(LayoutControl1.Controls.Item(Me.session_type.Name), DevExpress.XtraEditors.ComboBoxEdit).DataBindings.Add(New System.Windows.Forms.Binding("EditValue", _consultationRow, "CText42", False))


        ' Must run before GetSessionDuration, since it loads the appointment that
        ' GetSessionDuration then reuses.
        referralType = GetReferralType()

        'If nothing or empty, mark the referral type as not defined
        If IsNothing(referralType) OrElse referralType.Trim().Equals(String.Empty) Then
            referralType = "Not Defined - Check Referral Details"
        End If
        ReferralTypeLabelItem.Text = String.Format("The ATAPS Referral Type designated for this session is {0}", referralType)
        SessionDurationLabel.Text = String.Format("Session duration: {0}", GetSessionDuration())

        ' Everything optional is hidden first so that moving from a "children" consultation to
        ' another one does not leave its options showing.
        grpAdditionalData.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        st_parent_behaviour_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        st_play_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        ' Matching is case-insensitive but untrimmed. For example, "Children" becomes "children"
        ' and shows the group with parent behaviour, play therapy and family therapy; the
        ' not-defined message matches no case and leaves all three hidden.
        Select Case referralType.ToLower()

            Case "perinatel depression"
                grpAdditionalData.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Case "children"
                grpAdditionalData.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                st_parent_behaviour_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                st_play_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        End Select

    End Sub

    ''' <summary>
    ''' Edits reach the consultation row through the bindings set in LoadConsultation, so nothing is
    ''' written here.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save

    End Sub

    Public Property Title As String Implements IPracticeControl.Title
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
        End Set
    End Property

#End Region

#Region "Validation"

    ''' <summary>
    ''' DoValidate runs the editor's validation at once on each change instead of waiting for focus
    ''' to leave; the same pattern follows for the spin, memo and combo editors.
    ''' </summary>
    Private Sub control_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles st_parent_behaviour.EditValueChanged, st_play_therapy.EditValueChanged, st_diagnosis.EditValueChanged, st_psycho_ed.EditValueChanged, _
                                                                                                 st_cbt_behaviour.EditValueChanged, st_cbt_cognitive.EditValueChanged, st_cbt_relaxation.EditValueChanged, st_cbt_skills.EditValueChanged, _
                                                                                                 st_family_therapy.EditValueChanged, st_interpersonal.EditValueChanged, st_narrative.EditValueChanged
        CType(sender, DevExpress.XtraEditors.CheckEdit).DoValidate()
    End Sub

    Private Sub copayment_EditValueChanged(sender As Object, e As EventArgs) Handles copayment.EditValueChanged
        CType(sender, DevExpress.XtraEditors.SpinEdit).DoValidate()
    End Sub

    Private Sub st_textfields_EditValueChanged(sender As Object, e As EventArgs) Handles st_other.EditValueChanged, st_cbt_other.EditValueChanged
        CType(sender, DevExpress.XtraEditors.MemoEdit).DoValidate()
    End Sub

    Private Sub session_type_EditValueChanged(sender As Object, e As EventArgs) Handles session_type.EditValueChanged
        CType(sender, DevExpress.XtraEditors.ComboBoxEdit).DoValidate()
    End Sub


    ''' <summary>
    ''' Reads the appointment for the current row by its GUID, then the referral it points to,
    ''' inside a unit of work that is disposed on return.
    ''' </summary>
    Private Function GetReferralType() As String
        Using _unitofwork As New UnitOfWork(XpoDefault.DataLayer)
            ' Stored in the shared field as well as used locally, which is what lets
            ' GetSessionDuration avoid a second query.
            _appt = _unitofwork.GetObjectByKey(Of Appointments)(_consultationRow.AppointmentGUID)

            Dim _refGuid As Guid = _appt.AppointmentReferralGUID


            If IsDBNull(_refGuid) Then Return String.Empty

            Dim _ref As Referral = _unitofwork.GetObjectByKey(Of Referral)(_refGuid)

            ' A missing referral yields an empty string, which LoadConsultation turns into the
            ' not-defined message.
            If IsNothing(_ref) Then Return String.Empty

            Return _ref.referral_type

        End Using
    End Function

    ''' <summary>
    ''' Returns one of four fixed band labels computed from the appointment's start and end times.
    ''' </summary>
    Private Function GetSessionDuration() As String

        ' Only queries when GetReferralType has not already loaded the appointment for this
        ' consultation.
        If IsNothing(_appt) Then
            Using _unitofwork As New UnitOfWork(XpoDefault.DataLayer)
                _appt = _unitofwork.GetObjectByKey(Of Appointments)(_consultationRow.AppointmentGUID)
            End Using
        End If

        Dim e As DateTime = _appt.AppointmentEndTime
        Dim ts As TimeSpan = e.Subtract(_appt.AppointmentStartTime)
        ' CInt rounds half to even, so 09:00 to 09:30:30 gives 30.5 minutes, rounds to 30 and
        ' stays in the first band, while 31.5 minutes rounds to 32.
        Dim minslen As Integer = CInt(ts.TotalMinutes)
        Dim sessionDuration As String

        ' Upper bounds are inclusive. For example, 09:00 to 09:30 is 30 minutes and shows "0-30
        ' mins", while 09:00 to 09:46 shows "46-60 mins". A negative length, where the end is
        ' before the start, also falls in the first band.
        Select Case minslen
            Case Is <= 30
                sessionDuration = "0-30 mins"
            Case Is <= 45
                sessionDuration = "31-45 mins"
            Case Is <= 60
                sessionDuration = "46-60 mins"
            Case Else
                sessionDuration = "over 60 mins"
        End Select

        Return sessionDuration

    End Function

#End Region


End Class
