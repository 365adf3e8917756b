' Edits one client's record and that client's referrals through XPO, and shapes the referral form
' to the chosen referral type. LoadControl attaches the control to a host layout and binds the
' postcode and referrer lookups. LoadClient then loads the client and the referrals, each into its
' own UnitOfWork, and Save commits those two units. The new-referral button depends on referralUOW
' and clientGUID, so it needs LoadClient to have run first. The referral-type handler hides every
' optional field, clears the referrer-type choices, and then rebuilds both for the selected type.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.MPBF.Common
Partial Public Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    Public Property ConsultationField() As String Implements IPracticeControl.ConsultationField

    Public Property LayoutItemName() As String Implements IPracticeControl.LayoutItemName

    Public Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl) Implements IPracticeControl.LoadControl
        ' The host layout is kept in a field so the hidden item below can be added to it.
        hostLayout = ClientLayoutControl

        ' Make a layout item so that any button clicking in this UserControl works
        Dim ATAPSLayoutItem As New DevExpress.XtraLayout.LayoutControlItem
        With ATAPSLayoutItem
            .Name = "ATAPSLayoutItem"
            ' HiddenItems registers the item with the host layout without placing it on the
            ' visible form.
            hostLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {ATAPSLayoutItem})
            .Control = Me
            .Text = "ATAPSLayoutItem"
            .TextVisible = False
            .CustomizationFormText = "ATAPSLayoutItem"
        End With

        ' Postcodes and referrers each get a separate UnitOfWork on the default data layer. With
        ' no criteria, each collection holds every stored row of its type.
        postcodesUOW = New UnitOfWork(XpoDefault.DataLayer)
        postcodes = New XPCollection(Of vellaLix.Data.Postcode)(postcodesUOW)
        ddPostcode.DataSource = postcodes

        referrersUOW = New UnitOfWork(XpoDefault.DataLayer)
        referrers = New XPCollection(Of vellaLix.Data.Referrers)(referrersUOW)
        ReferrerGUIDTextEdit.Properties.DataSource = referrers

    End Sub

    ''' <summary>
    ''' Only ClientGUID is read from the row. The ByRef row is never reassigned.
    ''' </summary>
    Public Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
        clientGUID = ClientHistoryRow.ClientGUID
        clientUOW = New UnitOfWork(XpoDefault.DataLayer)
        ' The criteria match on ClientGUID, so the binding source sees only the client rows that
        ' have this key.
        client = New XPCollection(Of vellaLix.Data.Client)(clientUOW, New BinaryOperator("ClientGUID", clientGUID))
        ClientBindingSource.DataSource = client

        referralUOW = New UnitOfWork(XpoDefault.DataLayer)
        ' Referrals are matched by their Client reference against the client's key and sorted
        ' newest ReferralDate first. Index 0 is therefore the most recent referral.
        referrals = New XPCollection(Of vellaLix.Data.Referral)(referralUOW, New BinaryOperator("Client", clientGUID), New SortProperty("ReferralDate", DevExpress.Xpo.DB.SortingDirection.Descending))
        ReferralsBindingSource.DataSource = referrals

        ' With no referrals there is nothing to edit, so the detail layout stays disabled. A later
        ' selection change in lstReferrals enables it again.
        If referrals.Count = 0 Then
            DataLayoutControl1.Enabled = False
        Else
            DataLayoutControl1.Enabled = True
            ' Selecting the first entry shows the newest referral in the details on load.
            lstReferrals.SelectedIndex = 0
        End If
    End Sub

    Public Sub LoadConsultation(ByRef ConsultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        ' do nothing, so far
    End Sub

    Public Property Title() As String Implements IPracticeControl.Title

    ''' <summary>
    ''' Save can be called before LoadClient: a UnitOfWork that is still Nothing is skipped. The
    ''' client is committed before the referrals, so if the client commit throws, the referral
    ''' changes stay uncommitted.
    ''' </summary>
    Public Sub Save() Implements IPracticeControl.Save
        Try
            If Not IsNothing(clientUOW) Then
                ' EndEdit pushes any pending edit in the bound controls into the XPO object.
                ' Without it, the last field being edited would be left out of the commit.
                ClientBindingSource.EndEdit()
                clientUOW.CommitChanges()
            End If
            If Not IsNothing(referralUOW) Then
                ReferralsBindingSource.EndEdit()
                referralUOW.CommitChanges()
            End If
        Catch ex As Exception
            ' The error is shown to the user and then rethrown, so the caller still sees that the
            ' save failed.
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, "Error saving ATAPS Main screen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw ex
        End Try
    End Sub

    Private Sub btnNewReferral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewReferral.Click
        ReferralsBindingSource.AddNew()
        ' A BindingSource's AddNew makes the new referral (the collection's last) the current one; Mono's leaves the position where it was.
        ReferralsBindingSource.Position = ReferralsBindingSource.Count - 1

        ' The client is looked up through referralUOW, not clientUOW, because an XPO reference
        ' must point to an object from the same session as the referral. If no client has this
        ' GUID, the new referral's Client is Nothing.
        Dim thisClient As vellaLix.Data.Client = referralUOW.FindObject(Of vellaLix.Data.Client)(New BinaryOperator("ClientGUID", clientGUID))
        ' After the position change above, Current is the referral that AddNew just created.
        CType(ReferralsBindingSource.Current, vellaLix.Data.Referral).Client = thisClient
    End Sub

    Private Sub lstReferrals_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstReferrals.SelectedIndexChanged
        ' Any selection change re-enables the detail layout that LoadClient may have disabled.
        DataLayoutControl1.Enabled = True
    End Sub

    Private Sub AtapS_referral_type1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AtapS_referral_type1.EditValueChanged

        ' Every optional item is hidden first, so each type starts from the same state. Without
        ' this reset, fields shown for a previous type would stay visible.
        Me.icd_no_formal_diagnosis_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.due_birth_date_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.birth_date_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.st_parent_behaviour_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.st_play_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.AdditionalStrategy_LayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        ' All referrer-type items are removed one by one from the front until the list is empty,
        ' so each type's choices replace the old ones rather than adding to them.
        While Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.Count > 0
            Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.RemoveAt(0)
        End While

        ' Matching is exact and case-sensitive. A Nothing EditValue becomes an empty string, which
        ' matches no case, leaving the referrer list empty and every optional item hidden.
        Select Case CStr(Me.AtapS_referral_type1.EditValue)
            Case "Suicide Prevention"
                ' In each item, the display text and the value are the same string, so the stored
                ' referrer type equals what the user sees. An image index of -1 means the item
                ' shows no image.
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Community Mental Health", "Community Mental Health", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Psychiatrist", "Psychiatrist", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Emergency Department", "Emergency Department", -1)})
                Me.icd_no_formal_diagnosis_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Case "General ATAPS"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Community Mental Health", "Community Mental Health", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Psychiatrist", "Psychiatrist", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Emergency Department", "Emergency Department", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Case Manager", "Case Manager", -1)})
            ' Worked case: "Perinatal Depression" offers four referrer types and shows the
            ' due-date and birth-date fields. It also shows the additional-strategy group with
            ' only family therapy, because parent behaviour and play therapy stay hidden from the
            ' reset.
            Case "Perinatal Depression"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Midwife", "Midwife", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Obstetrician", "Obstetrician", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Maternal health nurse", "Maternal health nurse", -1)})
                Me.due_birth_date_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.birth_date_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.AdditionalStrategy_LayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            ' Bushfire, Homelessness, General ATAPS and the Aboriginal & TSI type change only the
            ' referrer choices. Every optional field stays hidden for them.
            Case "Bushfire"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Case Manager", "Case Manager", -1)})
            Case "Homelessness"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NGO", "NGO", -1)})
            Case "Aboriginal & TSI"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Community Mental Health", "Community Mental Health", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Psychiatrist", "Psychiatrist", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Emergency Department", "Emergency Department", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Case Manager", "Case Manager", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Midwife", "Midwife", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Obstetrician", "Obstetrician", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Maternal health nurse", "Maternal health nurse", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NGO", "NGO", -1)})
            Case "Rural"
                ' Rural offers a single referrer type, NGO.
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NGO", "NGO", -1)})
            ' Children shows the additional-strategy group with all three strategy items: parent
            ' behaviour, play therapy and family therapy.
            Case "Children"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Community Mental Health", "Community Mental Health", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Psychiatrist", "Psychiatrist", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Emergency Department", "Emergency Department", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Case Manager", "Case Manager", -1)})
                Me.AdditionalStrategy_LayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.st_parent_behaviour_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.st_play_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.st_family_therapy_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            ' This type adds Self and two service-based referrer types, and it shows the
            ' no-formal-diagnosis item, as Suicide Prevention does.
            Case "2010-11 Floods and Cyclone Yasi"
                Me.AtapS_referrer_type1.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("GP", "GP", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Self", "Self", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Centrelink Social Workers", "Centrelink Social Workers", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("State Mental Health Services", "State Mental Health Services", -1)})
                Me.icd_no_formal_diagnosis_LayoutItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Select

    End Sub
End Class
