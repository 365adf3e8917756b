' Runs the client screen's referral cards, medical-condition, supplement and medication grids, BMI
' and waist-to-hip calculations, lookup list binding, and the saving and loading of the screen's
' layout. The presenter fills the pick lists through the IClient list properties, and each setter
' binds its editor at once. The grid and editor handlers then change the bound rows in place; the
' client's save stores those changes. LoadLayout either restores clientDetailsLayout from disk or
' falls back to ResetLayout, which writes the default back to that same file. PopulateChartList
' and the permission-based setup then read that file and the loaded history.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.MPPresenter

Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient

#Region "Declarations"

#End Region
#Region "EventsThatCantBeInDesigner"
    Private Sub gvReferral1_CustomDrawCardFieldValue(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvReferral1.CustomDrawCardFieldValue
        ' Only the referrer field of each card is redrawn; every other field keeps the grid's own
        ' text and colours.
        If e.Column.Equals(GridColumn4) Then
            Dim referrerGuid As Object = gvReferral1.GetRowCellValue(e.RowHandle, "ReferrerGUID")

            ' A missing or empty referrer GUID leaves the card's default text, because there is no
            ' referrer row to look up.
            If Not IsNothing(referrerGuid) _
            AndAlso Not referrerGuid.Equals(Guid.Empty) Then
                ' The referrer row is found by key in ReferrerID1LookupEdit's own data source, so
                ' the card shows what that lookup holds; if the key is not in it, the method
                ' returns and the default drawing stays.
                Dim dr As DataRowView = TryCast(ReferrerID1LookupEdit.GetRowByKeyValue(referrerGuid), DataRowView)
                Dim isInactive As Boolean = False
                If dr Is Nothing Then Return

                ' Equals(True) is false for DBNull or False, so a referrer with no inactive flag
                ' is drawn as active.
                If dr("ReferrerInactive").Equals(True) Then
                    e.Appearance.BackColor = Color.FromArgb(&HFF, &HC0, &HC0)
                    e.Appearance.Options.UseBackColor = True
                    isInactive = True
                Else
                    ' Back colour use is switched off explicitly so that active referrers draw
                    ' with the normal background.
                    e.Appearance.Options.UseBackColor = False
                End If

                ' check data in description is not a dbnull value 
                If IsDBNull(dr("ReferrerProviderID")) = False Then
                    If isInactive Then
                        ' For example, an inactive referrer with provider ID P123 shows as "<full
                        ' name> - P123 (Inactive)".
                        e.DisplayText = String.Format("{0} - {1} (Inactive)", CStr(dr("ReferrerFullName")), CStr(dr("ReferrerProviderID")))
                    Else
                        e.DisplayText = String.Format("{0} - {1}", CStr(dr("ReferrerFullName")), CStr(dr("ReferrerProviderID")))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gvReferral1_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvReferral1.CustomDrawEmptyForeground
        ' The card view uses the card variant of the empty-grid painter; the text names the list
        ' that is empty.
        ProcessEmptyDataGrid_Card(sender, e, "referrals")
    End Sub

    Private Sub gvReferral_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvReferral.InitNewRow, gvReferral1.InitNewRow
        ' One handler serves both the grid view and the card view of referrals, so the sender is
        ' cast to whichever view type raised the event.
        If TypeOf sender Is DevExpress.XtraGrid.Views.Card.CardView Then
            ' A newly added referral starts ticked as the current referral.
            CType(sender, DevExpress.XtraGrid.Views.Card.CardView).SetFocusedRowCellValue(colIsCurrentReferral, True)
        Else
            CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).SetFocusedRowCellValue(colIsCurrentReferral, True)
        End If
    End Sub

    Private Sub gvClientMedicalConditions_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvClientMedicalConditions.CustomDrawEmptyForeground
        ProcessEmptyDataGrid(sender, e, "Medical Conditions")
    End Sub

    Private Sub gvClientSupplements_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvClientSupplements.CustomDrawEmptyForeground
        ProcessEmptyDataGrid(sender, e, "Supplements")
    End Sub

    Private Sub gvMedication_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvMedication.CustomDrawEmptyForeground
        ProcessEmptyDataGrid(sender, e, "Medications")
    End Sub
#End Region
#Region "CalculateBMIandWHR"
    Private Sub gridview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvClientMedicalConditions.KeyDown, _
        gvMedication.KeyDown, gvClientSupplements.KeyDown
        ' Only the Delete key is acted on, and only after the user confirms; Cancel leaves the row
        ' in place.
        If e.KeyCode = Keys.Delete Then
            Select Case XtraMessageBox.Show("Delete Record?", _
                                            "Confirm Delete", _
                                            MessageBoxButtons.OKCancel)
                Case DialogResult.OK
                    With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                        ' The focused row of whichever grid raised the key is removed from its
                        ' data source.
                        .DeleteRow(.FocusedRowHandle)
                    End With
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills the BMI field from height and weight; any blank, Nothing or DBNull input leaves the
    ''' BMI field unchanged.
    ''' </summary>
    Private Sub HeightWeight_EditValueChanged(sender As System.Object, e As System.EventArgs)

        Dim passHeight As Object

        ' The spin edits are looked up by control name in ClientLayout, so they must keep these
        ' names in any saved layout.
        passHeight = CType(CType(ClientLayout.Controls("CNumeric2SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue

        Dim passWeight As Object = CType(CType(ClientLayout.Controls("CNumeric1SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue

        If Not IsDBNull(passHeight) Then
            If passHeight Is Nothing Then
                Exit Sub
            End If
            If CStr(passHeight) = "" Then
                Exit Sub
            End If
            If Not IsDBNull(passWeight) Then
                If passWeight Is Nothing Then
                    Exit Sub
                End If
                If CStr(passWeight) = "" Then
                    Exit Sub
                End If
                Dim bmi As Decimal = 0

                ' A height of zero or below writes a BMI of 0 instead of dividing by zero.
                If CType(passHeight, Decimal) > 0 Then
                    ' CountryCode 1 uses imperial units, pounds and inches, as the 703 factor
                    ' implies; for example, 150 / (65 * 65) * 703 gives about 24.96.
                    Select Case My.MyApplication.LANNEVEL.CountryCode

                        Case 1
                            ' Formula for U.S. is BMI = (w / (h * h)) * 703

                            bmi = CDec(passWeight) / (CDec(passHeight) * CDec(passHeight)) * 703

                        ' Every other country code uses kilograms and centimetres; for example, 70
                        ' kg at 175 cm gives 70 / (1.75 * 1.75), about 22.86.
                        Case Else
                            ' Formula for RSA is BMI = wKg / (hu/100 * hu/100)
                            bmi = CDec(passWeight) / ((CDec(passHeight) / 100) * (CDec(passHeight) / 100))
                    End Select
                Else
                    bmi = 0
                End If
                CType(CType(ClientLayout.Controls("CNumeric3SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue = bmi
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the waist-to-hip ratio field from the waist and hip fields; any blank, Nothing or
    ''' DBNull input leaves the ratio unchanged.
    ''' </summary>
    Private Sub WaistHip_EditValueChanged(sender As System.Object, e As System.EventArgs)
        Dim passWaist As Object
        Dim passHip As Object
        passWaist = CType(CType(ClientLayout.Controls("CNumeric4SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue
        passHip = CType(CType(ClientLayout.Controls("CNumeric6SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue
        If Not IsDBNull(passWaist) Then
            If passWaist Is Nothing Then
                Exit Sub
            End If
            If CStr(passWaist) = "" Then
                Exit Sub
            End If
            If Not IsDBNull(passHip) Then
                If passHip Is Nothing Then
                    Exit Sub
                End If
                If CStr(passHip) = "" Then
                    Exit Sub
                End If

                If CStr(passWaist) <> "" Then
                    If CStr(passHip) = "" Then
                        Exit Sub
                    End If
                    Dim whr As Decimal

                    ' A hip of zero or below writes 0 instead of dividing by zero; otherwise, for
                    ' example, a waist of 80 and a hip of 100 give 0.8.
                    If CType(passHip, Decimal) > 0 Then

                        whr = CDec(passWaist) / CDec(passHip)

                    Else
                        whr = 0
                    End If
                    CType(CType(ClientLayout.Controls("CNumeric5SpinEdit"), Object), DevExpress.XtraEditors.SpinEdit).EditValue = whr

                End If
            End If
        End If
    End Sub
#End Region
#Region "LookupEdit"
    Public Property InsuranceTypeList() As MPBF.InsuranceTypeDataSet Implements MPPresenter.IClient.InsuranceTypeList
        Get
            Return _insuranceTypeList
        End Get
        Set(ByVal value As MPBF.InsuranceTypeDataSet)
            ' The dataset is stored before binding, and its InsuranceType table is read at once,
            ' so value must not be Nothing.
            _insuranceTypeList = value
            With InsuranceTypeLookupEdit
                .DataSource = value.InsuranceType
                ' The lookup shows the insurance type name and stores its ID, with no column
                ' header in the dropdown.
                .DisplayMember = value.InsuranceType.InsuranceTypeColumn.ColumnName
                .ValueMember = value.InsuranceType.InsuranceTypeIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public Property BenefitTypeList() As MPBF.BenefitTypeDataSet Implements MPPresenter.IClient.BenefitTypeList
        Get
            Return _benefitTypeList
        End Get
        Set(ByVal value As MPBF.BenefitTypeDataSet)
            _benefitTypeList = value
            With BenefitTypeLookup.Properties
                .DataSource = value.BenefitType
                .DisplayMember = value.BenefitType.BenefitTypeColumn.ColumnName
                ' Benefit types are keyed by GUID, not by an integer ID.
                .ValueMember = value.BenefitType.BenefitTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property
    Public Property ReferralReasonList() As MPBF.ReferralReasonDataSet Implements MPPresenter.IClient.ReferralReasonList
        Get
            Return _referralReasonList
        End Get
        Set(ByVal value As MPBF.ReferralReasonDataSet)
            ' Sorting the table's DefaultView orders the reasons by name; data binding to a
            ' DataTable lists the rows through that default view.
            Dim sortedView As DataView = value.ReferralReason.DefaultView

            sortedView.Sort = "ReferralReason"

            _referralReasonList = value
            With ReferralReasonLookup
                .DataSource = sortedView.Table
                .DisplayMember = value.ReferralReason.ReferralReasonColumn.ColumnName
                .ValueMember = value.ReferralReason.ReferralReasonGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property
    Public Property MedicalConditionList() As MPBF.MedicalConditionsDataSet Implements MPPresenter.IClient.MedicalConditionList
        Get
            Return _medicalConditionList
        End Get
        Set(ByVal value As MPBF.MedicalConditionsDataSet)
            _medicalConditionList = value
            With ddMedicalConditions1
                .DataSource = value.MedicalConditions
                ' The dropdown is sorted by its second column.
                .SortColumnIndex = 1
            End With
        End Set
    End Property
    ''' <summary>
    ''' Delete clears the lookup, leaving the client with no value for it.
    ''' </summary>
    Private Sub LookUpEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BenefitTypeLookup.KeyDown, EthnicityLookUpEdit.KeyDown, HealthFundIDLookUpEdit.KeyDown,
        OccupationGUIDLookUpEdit.KeyDown, PaymentTypeIDLookUpEdit.KeyDown, ThirdPartyBillLookupEdit.KeyDown, ddMaritalStatus.KeyDown, lueReferredBy.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' CancelPopup closes any open dropdown without committing its highlighted row, so the
            ' cleared value is not overwritten.
            CType(sender, LookUpEdit).CancelPopup()
            CType(sender, LookUpEdit).EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A title with a gender (Mr, Mrs ...) sets the client's gender; a title without one leaves it.
    ''' </summary>
    Private Sub ClientTitleGUIDLookUpEdit_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ClientTitleGUIDLookUpEdit.EditValueChanged
        ' TryCast yields Nothing when no row is selected or the row is not a Titles object, and in
        ' that case the gender is left alone.
        Dim title As Data.Titles = TryCast(ClientTitleGUIDLookUpEdit.GetSelectedDataRow(), Data.Titles)
        If title IsNot Nothing AndAlso Not String.IsNullOrEmpty(title.TitleGender) Then rgrpGender.EditValue = title.TitleGender
    End Sub

    ''' <summary>
    ''' The referring client is kept on the client's XPO record, which SaveClient commits.
    ''' </summary>
    Private Sub lueReferredBy_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lueReferredBy.EditValueChanged
        ' Before a client is loaded there is no record to update, so the change is ignored.
        If thisClient Is Nothing Then Exit Sub
        ' A cleared lookup (Nothing or DBNull) is stored as Guid.Empty.
        thisClient.ReferredByClient = If(lueReferredBy.EditValue Is Nothing OrElse IsDBNull(lueReferredBy.EditValue), Guid.Empty, CType(lueReferredBy.EditValue, Guid))
    End Sub

    ''' <summary>
    ''' The Delete and "Clear assigned Practitioner" buttons take the practitioner off the client, so every
    ''' practitioner may see the client's details.
    ''' </summary>
    Private Sub cboPractitioner_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboPractitioner.ButtonClick
        Select Case e.Button.Kind
            ' Any other button kind leaves the assigned practitioner unchanged.
            Case DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis
                cboPractitioner.EditValue = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The referral lookups' Close button is "Refresh Referrers": the referrers are read again, so one added
    ''' in Data Maintenance meanwhile can be picked.
    ''' </summary>
    Private Sub ReferralLookups_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ReferralReasonLookup.ButtonClick, ReferrerID1LookupEdit.ButtonClick
        ' Other buttons on these lookups keep their normal behaviour.
        If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Close Then presenter.UpdateReferrers()
    End Sub

    ''' <summary>
    ''' One referral is the current one: ticking it clears the others.
    ''' </summary>
    Private Sub ddCurrentReferral_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddCurrentReferral.CheckedChanged
        ' Unticking does nothing to the other referrals, so a client can be left with no current
        ' referral.
        If Not CType(sender, CheckEdit).Checked Then Exit Sub
        Dim current As Object = ClientReferralBindingSource.Current
        ' Rows are compared by reference with the binding source's current row; for example,
        ' ticking the second of three referrals sets the first and third to False.
        For Each referral As DataRowView In ClientReferralBindingSource.List
            If referral IsNot current Then referral("IsCurrentReferral") = False
        Next
    End Sub

    ''' <summary>
    ''' Delete asks first, then takes the referral off the client's appointments and removes it; the client's
    ''' save stores the removal.
    ''' </summary>
    Private Sub gvReferral_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gvReferral.KeyDown, gvReferral1.KeyDown
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Dim referralGUID As Object = view.GetFocusedRowCellValue("ReferralGUID")
        ' A row with no ReferralGUID yet (not saved) is not deleted at all, and no confirmation is
        ' shown.
        If referralGUID Is Nothing OrElse IsDBNull(referralGUID) Then Exit Sub
        If XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' The appointment links are removed before the row itself, while its GUID can still be
            ' read.
            presenter.RemoveAppointmentReferralLinks(CType(referralGUID, Guid))
            view.DeleteRow(view.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' A referral layout saved by an older version brings back the insurance type column, which the constructor hides.
    ''' </summary>
    Private Sub gvReferral_LayoutUpgrade(ByVal sender As Object, ByVal e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles gvReferral.LayoutUpgrade, gvReferral1.LayoutUpgrade
        CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView).Columns("InsuranceTypeID").Visible = False
    End Sub
    Public Property SupplementList() As MPBF.SupplementsDataSet Implements MPPresenter.IClient.SupplementList
        Get
            Return _supplementList
        End Get
        Set(ByVal value As MPBF.SupplementsDataSet)
            ' Bound the same way as the medical conditions: the Supplements table, sorted by its
            ' second column.
            _supplementList = value
            With ddSupplements1
                .DataSource = value.Supplements
                .SortColumnIndex = 1
            End With
        End Set
    End Property
#End Region
#Region "InitNewRow"
    Private Sub gvClientMedicalConditions_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvClientMedicalConditions.InitNewRow
        ' New rows are stamped with the loaded client's GUID, so they belong to that client when
        ' saved.
        gvClientMedicalConditions.SetFocusedRowCellValue(colMedicalClientID, ClientGUID)
    End Sub

    Private Sub gvClientSupplements_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvClientSupplements.InitNewRow
        gvClientSupplements.SetFocusedRowCellValue(colSupplementClientID, ClientGUID)
    End Sub

    Private Sub gvMedication_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvMedication.InitNewRow
        gvMedication.SetFocusedRowCellValue(colClientID7, ClientGUID)
    End Sub
#End Region
#Region "Layout"
    ''' <summary>
    ''' Restores the saved client layout, or the default one when no path is set or the file is
    ''' missing.
    ''' </summary>
    Friend Sub LoadLayout()
        Try
            If clientDetailsLayout <> [String].Empty Then
                If My.Computer.FileSystem.FileExists(clientDetailsLayout) Then
                    ClientLayout.RestoreLayoutFromXml(clientDetailsLayout)
                Else
                    ResetLayout()
                End If
            Else
                ResetLayout()
            End If
        Catch ex As System.Xml.XmlException
            XtraMessageBox.Show("Error loading Client layout." & ControlChars.NewLine & _
                                "Layout will be renamed to ClientLayout.xml.old and a new file created", _
                                "Error loading layout", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If My.Computer.FileSystem.FileExists(clientDetailsLayout) Then
                ' The bad file is copied to .old, overwriting an earlier .old, before ResetLayout
                ' replaces the layout.
                My.Computer.FileSystem.CopyFile(clientDetailsLayout, clientDetailsLayout + ".old", True)
            End If
            ResetLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the chart field list from the numeric fields recorded in the layout file on disk,
    ''' so unsaved layout changes are not reflected.
    ''' </summary>
    Private Sub PopulateChartList()
        With ClientCharts1
            ' Clearing both the list and the series first stops fields and plotted series from an
            ' earlier client piling up.
            .ChartListBox.Items.Clear()
            .ChartHost.Series.Clear()
        End With
        Dim lp As New LayoutProcessor
        Dim dt As DataTable = lp.GetNumericFieldListFromLayoutFile(clientDetailsLayout)

        Dim iD As String
        Dim fieldName As String
        Dim field As String
        For Each dr As DataRow In dt.Rows
            iD = dr("ID").ToString
            fieldName = dr("FieldName").ToString
            field = dr("Field").ToString
            ' Each field is added checked and enabled, with FieldName as the item value and Field
            ' as its shown text.
            ClientCharts1.ChartListBox.Items.Add(fieldName, _
                                            String.Format("{0}", field), CheckState.Checked, True)
        Next
    End Sub

    Private Sub LoadClientLayoutBasedOnPermissions()
        Try
            ' Without history permission, the appointments, history and medical history groups are
            ' hidden in both the screen and its customisation.
            If Not presenter.AllowedToViewClientHistoryDetails Then
                tbpAppointments.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                tbpHistory.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                grpMedicalHistory.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Else
                tbpAppointments.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                tbpHistory.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                grpMedicalHistory.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                tbpAppointments.ShowInCustomizationForm = True
                tbpHistory.ShowInCustomizationForm = True
                grpMedicalHistory.ShowInCustomizationForm = True
                DisableConsulationTabControl()

                If PracticeSpecificControls IsNot Nothing Then
                    ' The practice-specific controls receive the first row of the loaded history;
                    ' if there is none, the exception ends up in the Catch below.
                    PracticeSpecificControls.LoadClient(ClientHistory.ClientHistory.Item(0))
                End If

                ' The charts tab may have been removed from a saved layout, so it is only dressed
                ' and filled when present.
                If tbcClient.TabPages.FindByName("tbpCharts") IsNot Nothing Then
                    CType(tbcClient.TabPages.FindByName("tbpCharts"), DevExpress.XtraLayout.LayoutGroup).CaptionImage = My.Resources.statistic_16

                    PopulateChartList()
                End If

                If My.MyApplication.LANNEVEL.ShowBodyChart Then
                    If tbcClient.TabPages.FindByName("tbpBodyChart") IsNot Nothing Then
                        CType(tbcClient.TabPages.FindByName("tbpBodyChart"), DevExpress.XtraLayout.LayoutGroup).CaptionImage = My.Resources.BodyChartIcon
                        tbcClient.TabPages.FindByName("tbpBodyChart").RestoreFromCustomization()
                        ' The body chart is built only once per view; later loads clear its images
                        ' and reload them for the new client.
                        If (IsNothing(BodyChart)) Then
                            BodyChart = New BodyChart(presenter.LocalSaveLocation)
                            Dim layoutItem As New DevExpress.XtraLayout.LayoutControlItem
                            Dim itemName As String = "BodyChartLayoutItem"
                            layoutItem.Name = itemName
                            ' The item is added to the hidden items first, so that
                            ' RestoreFromCustomization below can move it into the tab page.
                            ClientLayout.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {layoutItem})
                            layoutItem.Control = BodyChart
                            layoutItem.Text = itemName
                            layoutItem.TextVisible = False
                            layoutItem.CustomizationFormText = itemName
                            layoutItem.Control.Name = String.Format("{0}Control", itemName)
                            ' Into the tab page of that name: in the first window the layout upgrade adds it
                            ' as a new page, not the designer's hidden tbpBodyChart.
                            layoutItem.RestoreFromCustomization(tbcClient.TabPages.FindByName("tbpBodyChart"))
                        Else
                            ' Images are disposed as they are cleared, before the new client's
                            ' images are loaded.
                            BodyChart.pageImageViewer.Images.ClearAndDisposeItems()
                            BodyChart.LoadClient(presenter.LocalSaveLocation)
                        End If
                    End If
                End If
            End If
            ' The documents and contacts grids, with their print buttons, are disabled by
            ' MainForm's permission checks.
            If Not CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1019, True) Then
                grdDocuments.Enabled = False
                btnPrintAllDocs.Enabled = False
            End If
            If Not CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1020, True) Then
                grdContacts.Enabled = False
                btnPrintAllContacts.Enabled = False
            End If
        Catch ex As Exception
            ' Any failure skips the remaining steps and is reported with this method's name as the
            ' caption.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "LoadClientLayoutBasedOnPermissions")
        End Try
    End Sub


    ''' <summary>
    ''' Makes check, spin and memo editors read-only when their layout item caption is in the
    ''' helper's non-editable list.
    ''' </summary>
    Private Sub SetupNonEditableControls()
        Dim arr As ArrayList = ClientLayoutHelper.NonEditableControlList()
        For Each item As DevExpress.XtraLayout.BaseLayoutItem In ClientLayout.Items
            If TypeOf item Is DevExpress.XtraLayout.LayoutControlItem Then
                ' Matching is by the item's caption text, so renaming a caption in the layout
                ' changes which fields are locked.
                If arr.Contains(item.Text) Then

                    ' The exact runtime type name is compared, so subclasses of these editors and
                    ' any other editor type stay editable.
                    Select Case CType(item, DevExpress.XtraLayout.LayoutControlItem).Control.GetType.ToString
                        Case "DevExpress.XtraEditors.CheckEdit"
                            CType(CType(item, DevExpress.XtraLayout.LayoutControlItem).Control, DevExpress.XtraEditors.CheckEdit).Properties.ReadOnly = True
                        Case "DevExpress.XtraEditors.SpinEdit"
                            CType(CType(item, DevExpress.XtraLayout.LayoutControlItem).Control, DevExpress.XtraEditors.SpinEdit).Properties.ReadOnly = True
                        Case "DevExpress.XtraEditors.MemoEdit"
                            CType(CType(item, DevExpress.XtraLayout.LayoutControlItem).Control, DevExpress.XtraEditors.MemoEdit).Properties.ReadOnly = True
                        Case Else

                    End Select

                End If
            End If
        Next
    End Sub

    Friend Sub SaveLayout(ByVal BackupCopyOnly As Boolean)
        Dim layoutFile As String
        ' The user directory is created outside the Try, so a failure there reaches the caller,
        ' while failures while saving are swallowed.
        Dim dirExists As Boolean = My.Computer.FileSystem.DirectoryExists(userDir)
        If Not dirExists Then
            My.Computer.FileSystem.CreateDirectory(userDir)
        End If
        Try
            If BackupCopyOnly Then
                ' Backup names carry a timestamp to the second, so two backups within one second
                ' share a name.
                layoutFile = userDir & "\ClientDetailsLayout_Backup_" & Format(Now, "yyyyMMddHHmmss") & ".xml"
            Else
                layoutFile = clientDetailsLayout
            End If
            ClientLayout.SaveLayoutToXml(layoutFile)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The layout as it stood is kept as a backup before the user customises it.
    ''' </summary>
    Private Sub ClientLayout_ShowCustomization(ByVal sender As Object, ByVal e As EventArgs) Handles ClientLayout.ShowCustomization
        SaveLayout(True)
    End Sub
    Friend Sub ShowCustomiseForm()
        ' Opening the form raises ShowCustomization, which saves a backup first.
        ClientLayout.ShowCustomizationForm()
    End Sub

    Friend Sub ResetLayout()
        ' The current layout is removed before the default is applied.
        ClientLayoutHelper.DeleteCurrentLayout()
        Dim defaultLayoutFile As String = ClientLayoutHelper.GetLayoutFile()
        If defaultLayoutFile <> String.Empty Then
            ' An external default layout file is preferred; without one, the designer's built-in
            ' layout is restored.
            ClientLayout.RestoreLayoutFromXml(defaultLayoutFile)
        Else
            ClientLayout.RestoreDefaultLayout()
        End If
        SaveLayout(False) ' so that the initial layout will select again.
    End Sub
#End Region
#Region "Helper"
    Public ReadOnly Property ClientFullName As String Implements MPPresenter.IClient.ClientFullName
        Get
            ' First and last names are joined with a space, so an empty first name gives a leading
            ' space.
            Return String.Format("{0} {1}", FirstNameTextEdit.Text, LastNameTextEdit.Text)
        End Get
    End Property
    Public ReadOnly Property CurrentUserID As Integer Implements MPPresenter.IClient.CurrentUserID
        Get
            ' These values come from the application-wide login state, not from the client being
            ' shown.
            Return My.MyApplication.UserID
        End Get
    End Property
    Public ReadOnly Property CurrentUserIsAdmin As Boolean Implements MPPresenter.IClient.CurrentUserIsAdmin
        Get
            Return My.MyApplication.IsAdmin
        End Get
    End Property
    Public ReadOnly Property UserAccessLevel As Integer Implements MPPresenter.IClient.UserAccessLevel
        Get
            Return My.MyApplication.AccessLevel
        End Get
    End Property
#End Region
    Private Sub LoadContacts()
        ' Loading contacts is left entirely to the presenter.
        presenter.LoadContacts()
    End Sub


End Class
