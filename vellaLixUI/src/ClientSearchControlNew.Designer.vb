<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientSearchControlNew
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientSearchControlNew))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl()
        Me.ceWrapResults = New DevExpress.XtraEditors.CheckEdit()
        Me.ceATAPSno = New DevExpress.XtraEditors.CheckEdit()
        Me.ceReferralNo = New DevExpress.XtraEditors.CheckEdit()
        Me.ceClientID = New DevExpress.XtraEditors.CheckEdit()
        Me.gcResults = New DevExpress.XtraGrid.GridControl()
        Me.gvResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFriendlyClientID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhoneNumbers = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoPhoneBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAppointments = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoAppointmentsHLE = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.colInvoices = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoInvoicesHLE = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.colClientRecord = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoClientRecordHLE = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.colClientGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReferralNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colReferralATAPSNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEAPReferralNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoPhoneHLE = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.repoUnavailableBE = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repoSendSMSHE = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.abgvResults = New DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView()
        Me.gridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.bcolFirstName = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolFriendlyClientID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand3 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.bcolLastName = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolPhoneNumbers = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.bcolReferralNo = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolEAPReferralNumber = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolClientGUID = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolSpace = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand4 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.bcolClientRecord = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolReferralATAPSNo = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.gridBand5 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.bcolAppointments = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.bcolInvoices = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ceName = New DevExpress.XtraEditors.CheckEdit()
        Me.cePhone = New DevExpress.XtraEditors.CheckEdit()
        Me.ceAll = New DevExpress.XtraEditors.CheckEdit()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.teSearch = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lcgResult = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lciScrollInfo = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lcgSearchBy = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.ceWrapResults.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceATAPSno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceReferralNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceClientID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoPhoneBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoAppointmentsHLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoInvoicesHLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoClientRecordHLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoPhoneHLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoUnavailableBE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoSendSMSHE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.abgvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cePhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lciScrollInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcgSearchBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.ceWrapResults)
        Me.lcMain.Controls.Add(Me.ceATAPSno)
        Me.lcMain.Controls.Add(Me.ceReferralNo)
        Me.lcMain.Controls.Add(Me.ceClientID)
        Me.lcMain.Controls.Add(Me.gcResults)
        Me.lcMain.Controls.Add(Me.ceName)
        Me.lcMain.Controls.Add(Me.cePhone)
        Me.lcMain.Controls.Add(Me.ceAll)
        Me.lcMain.Controls.Add(Me.btnPrint)
        Me.lcMain.Controls.Add(Me.teSearch)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        Me.lcMain.LayoutVersion = "4"
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(-1621, 121, 250, 350)
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(1006, 646)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'ceWrapResults
        '
        Me.ceWrapResults.Location = New System.Drawing.Point(578, 118)
        Me.ceWrapResults.Name = "ceWrapResults"
        Me.ceWrapResults.Properties.Caption = "Wrap results across 2 lines"
        Me.ceWrapResults.Size = New System.Drawing.Size(416, 19)
        Me.ceWrapResults.StyleController = Me.lcMain
        Me.ceWrapResults.TabIndex = 1
        '
        'ceATAPSno
        '
        Me.ceATAPSno.Location = New System.Drawing.Point(736, 89)
        Me.ceATAPSno.Name = "ceATAPSno"
        Me.ceATAPSno.Properties.Caption = "ATAPS Number"
        Me.ceATAPSno.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ceATAPSno.Properties.RadioGroupIndex = 5
        Me.ceATAPSno.Size = New System.Drawing.Size(145, 19)
        Me.ceATAPSno.StyleController = Me.lcMain
        Me.ceATAPSno.TabIndex = 16
        Me.ceATAPSno.TabStop = False
        Me.ceATAPSno.Visible = False
        '
        'ceReferralNo
        '
        Me.ceReferralNo.Location = New System.Drawing.Point(736, 66)
        Me.ceReferralNo.Name = "ceReferralNo"
        Me.ceReferralNo.Properties.Caption = "Referral Number"
        Me.ceReferralNo.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ceReferralNo.Properties.RadioGroupIndex = 4
        Me.ceReferralNo.Size = New System.Drawing.Size(145, 19)
        Me.ceReferralNo.StyleController = Me.lcMain
        Me.ceReferralNo.TabIndex = 4
        Me.ceReferralNo.TabStop = False
        '
        'ceClientID
        '
        Me.ceClientID.Location = New System.Drawing.Point(736, 43)
        Me.ceClientID.Name = "ceClientID"
        Me.ceClientID.Properties.Caption = "Client ID"
        Me.ceClientID.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ceClientID.Properties.RadioGroupIndex = 3
        Me.ceClientID.Size = New System.Drawing.Size(145, 19)
        Me.ceClientID.StyleController = Me.lcMain
        Me.ceClientID.TabIndex = 2
        Me.ceClientID.TabStop = False
        '
        'gcResults
        '
        Me.gcResults.Location = New System.Drawing.Point(13, 196)
        Me.gcResults.MainView = Me.gvResults
        Me.gcResults.Name = "gcResults"
        Me.gcResults.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoAppointmentsHLE, Me.repoInvoicesHLE, Me.repoPhoneHLE, Me.repoClientRecordHLE, Me.repoUnavailableBE, Me.repoSendSMSHE, Me.repoPhoneBE, Me.RepositoryItemButtonEdit1})
        Me.gcResults.Size = New System.Drawing.Size(980, 401)
        Me.gcResults.TabIndex = 2
        Me.gcResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvResults, Me.abgvResults})
        '
        'gvResults
        '
        Me.gvResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFriendlyClientID, Me.colPhoneNumbers, Me.colFirstName, Me.colLastName, Me.colAppointments, Me.colInvoices, Me.colClientRecord, Me.colClientGUID, Me.colReferralNo, Me.colReferralATAPSNo, Me.colEAPReferralNumber})
        Me.gvResults.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvResults.GridControl = Me.gcResults
        Me.gvResults.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvResults.IndicatorWidth = 40
        Me.gvResults.Name = "gvResults"
        Me.gvResults.OptionsFind.FindFilterColumns = "FriendlyClientID;FirstName;LastName;PhoneNo;ReferralOrderNo;EAPReferralNumber;Ref" & _
            "erralATAPSNo;"
        Me.gvResults.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvResults.OptionsView.ColumnAutoWidth = False
        Me.gvResults.OptionsView.EnableAppearanceEvenRow = True
        Me.gvResults.OptionsView.ShowGroupPanel = False
        Me.gvResults.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colFirstName, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colLastName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colFriendlyClientID
        '
        Me.colFriendlyClientID.AppearanceCell.Options.UseTextOptions = True
        Me.colFriendlyClientID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFriendlyClientID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colFriendlyClientID.AppearanceHeader.Options.UseFont = True
        Me.colFriendlyClientID.AppearanceHeader.Options.UseTextOptions = True
        Me.colFriendlyClientID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFriendlyClientID.Caption = "Client ID"
        Me.colFriendlyClientID.FieldName = "FriendlyClientID"
        Me.colFriendlyClientID.MaxWidth = 100
        Me.colFriendlyClientID.MinWidth = 100
        Me.colFriendlyClientID.Name = "colFriendlyClientID"
        Me.colFriendlyClientID.OptionsColumn.AllowEdit = False
        Me.colFriendlyClientID.OptionsColumn.AllowFocus = False
        Me.colFriendlyClientID.Visible = True
        Me.colFriendlyClientID.VisibleIndex = 0
        Me.colFriendlyClientID.Width = 100
        '
        'colPhoneNumbers
        '
        Me.colPhoneNumbers.AppearanceCell.Options.UseTextOptions = True
        Me.colPhoneNumbers.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.colPhoneNumbers.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colPhoneNumbers.AppearanceHeader.Options.UseFont = True
        Me.colPhoneNumbers.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhoneNumbers.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhoneNumbers.ColumnEdit = Me.repoPhoneBE
        Me.colPhoneNumbers.FieldName = "PhoneNo"
        Me.colPhoneNumbers.MinWidth = 120
        Me.colPhoneNumbers.Name = "colPhoneNumbers"
        Me.colPhoneNumbers.Visible = True
        Me.colPhoneNumbers.VisibleIndex = 3
        Me.colPhoneNumbers.Width = 120
        '
        'repoPhoneBE
        '
        Me.repoPhoneBE.AutoHeight = False
        Me.repoPhoneBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("repoPhoneBE.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "View all phone numbers", Nothing, Nothing, True)})
        Me.repoPhoneBE.Name = "repoPhoneBE"
        Me.repoPhoneBE.NullValuePrompt = "(Unavailable)"
        Me.repoPhoneBE.NullValuePromptShowForEmptyValue = True
        Me.repoPhoneBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colFirstName
        '
        Me.colFirstName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colFirstName.AppearanceCell.Options.UseFont = True
        Me.colFirstName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colFirstName.AppearanceHeader.Options.UseFont = True
        Me.colFirstName.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirstName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirstName.FieldName = "FirstName"
        Me.colFirstName.MinWidth = 100
        Me.colFirstName.Name = "colFirstName"
        Me.colFirstName.OptionsColumn.AllowEdit = False
        Me.colFirstName.OptionsColumn.AllowFocus = False
        Me.colFirstName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colFirstName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colFirstName.Visible = True
        Me.colFirstName.VisibleIndex = 1
        Me.colFirstName.Width = 100
        '
        'colLastName
        '
        Me.colLastName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colLastName.AppearanceCell.Options.UseFont = True
        Me.colLastName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colLastName.AppearanceHeader.Options.UseFont = True
        Me.colLastName.AppearanceHeader.Options.UseTextOptions = True
        Me.colLastName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colLastName.FieldName = "LastName"
        Me.colLastName.MinWidth = 100
        Me.colLastName.Name = "colLastName"
        Me.colLastName.OptionsColumn.AllowEdit = False
        Me.colLastName.OptionsColumn.AllowFocus = False
        Me.colLastName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colLastName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.colLastName.Visible = True
        Me.colLastName.VisibleIndex = 2
        Me.colLastName.Width = 116
        '
        'colAppointments
        '
        Me.colAppointments.AppearanceCell.Options.UseTextOptions = True
        Me.colAppointments.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointments.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colAppointments.AppearanceHeader.Options.UseFont = True
        Me.colAppointments.AppearanceHeader.Options.UseTextOptions = True
        Me.colAppointments.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAppointments.Caption = "Appointments"
        Me.colAppointments.ColumnEdit = Me.repoAppointmentsHLE
        Me.colAppointments.FieldName = "ClientGUID"
        Me.colAppointments.MaxWidth = 100
        Me.colAppointments.MinWidth = 100
        Me.colAppointments.Name = "colAppointments"
        Me.colAppointments.OptionsColumn.ReadOnly = True
        Me.colAppointments.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colAppointments.Visible = True
        Me.colAppointments.VisibleIndex = 7
        Me.colAppointments.Width = 100
        '
        'repoAppointmentsHLE
        '
        Me.repoAppointmentsHLE.AutoHeight = False
        Me.repoAppointmentsHLE.Caption = "View"
        Me.repoAppointmentsHLE.Name = "repoAppointmentsHLE"
        Me.repoAppointmentsHLE.NullText = "View"
        Me.repoAppointmentsHLE.SingleClick = True
        Me.repoAppointmentsHLE.StartLinkOnClickingEmptySpace = False
        '
        'colInvoices
        '
        Me.colInvoices.AppearanceCell.Options.UseTextOptions = True
        Me.colInvoices.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoices.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colInvoices.AppearanceHeader.Options.UseFont = True
        Me.colInvoices.AppearanceHeader.Options.UseTextOptions = True
        Me.colInvoices.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colInvoices.Caption = "Invoices"
        Me.colInvoices.ColumnEdit = Me.repoInvoicesHLE
        Me.colInvoices.MaxWidth = 100
        Me.colInvoices.MinWidth = 100
        Me.colInvoices.Name = "colInvoices"
        Me.colInvoices.OptionsColumn.ReadOnly = True
        Me.colInvoices.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colInvoices.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.colInvoices.Visible = True
        Me.colInvoices.VisibleIndex = 9
        Me.colInvoices.Width = 100
        '
        'repoInvoicesHLE
        '
        Me.repoInvoicesHLE.AutoHeight = False
        Me.repoInvoicesHLE.Caption = "View"
        Me.repoInvoicesHLE.Name = "repoInvoicesHLE"
        Me.repoInvoicesHLE.NullText = "View"
        Me.repoInvoicesHLE.SingleClick = True
        Me.repoInvoicesHLE.StartLinkOnClickingEmptySpace = False
        '
        'colClientRecord
        '
        Me.colClientRecord.AppearanceCell.Options.UseTextOptions = True
        Me.colClientRecord.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientRecord.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colClientRecord.AppearanceHeader.Options.UseFont = True
        Me.colClientRecord.AppearanceHeader.Options.UseTextOptions = True
        Me.colClientRecord.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientRecord.Caption = "Client Record"
        Me.colClientRecord.ColumnEdit = Me.repoClientRecordHLE
        Me.colClientRecord.MaxWidth = 100
        Me.colClientRecord.MinWidth = 100
        Me.colClientRecord.Name = "colClientRecord"
        Me.colClientRecord.OptionsColumn.ReadOnly = True
        Me.colClientRecord.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colClientRecord.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.colClientRecord.Visible = True
        Me.colClientRecord.VisibleIndex = 8
        Me.colClientRecord.Width = 100
        '
        'repoClientRecordHLE
        '
        Me.repoClientRecordHLE.AutoHeight = False
        Me.repoClientRecordHLE.Caption = "View / Edit"
        Me.repoClientRecordHLE.Name = "repoClientRecordHLE"
        Me.repoClientRecordHLE.NullText = "View / Edit"
        Me.repoClientRecordHLE.SingleClick = True
        Me.repoClientRecordHLE.StartLinkOnClickingEmptySpace = False
        '
        'colClientGUID
        '
        Me.colClientGUID.AppearanceCell.Options.UseTextOptions = True
        Me.colClientGUID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientGUID.FieldName = "ClientGUID"
        Me.colClientGUID.Name = "colClientGUID"
        Me.colClientGUID.OptionsColumn.AllowEdit = False
        Me.colClientGUID.OptionsColumn.AllowFocus = False
        '
        'colReferralNo
        '
        Me.colReferralNo.AppearanceCell.Options.UseTextOptions = True
        Me.colReferralNo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colReferralNo.AppearanceHeader.Options.UseFont = True
        Me.colReferralNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colReferralNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralNo.Caption = "Referral No."
        Me.colReferralNo.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colReferralNo.FieldName = "ReferralOrderNo"
        Me.colReferralNo.MinWidth = 100
        Me.colReferralNo.Name = "colReferralNo"
        Me.colReferralNo.OptionsColumn.AllowEdit = False
        Me.colReferralNo.OptionsColumn.AllowFocus = False
        Me.colReferralNo.Visible = True
        Me.colReferralNo.VisibleIndex = 4
        Me.colReferralNo.Width = 100
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.RepositoryItemButtonEdit1.Appearance.Options.UseTextOptions = True
        Me.RepositoryItemButtonEdit1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'colReferralATAPSNo
        '
        Me.colReferralATAPSNo.AppearanceCell.Options.UseTextOptions = True
        Me.colReferralATAPSNo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralATAPSNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colReferralATAPSNo.AppearanceHeader.Options.UseFont = True
        Me.colReferralATAPSNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colReferralATAPSNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReferralATAPSNo.Caption = "ATAPS No."
        Me.colReferralATAPSNo.FieldName = "ReferralATAPSNo"
        Me.colReferralATAPSNo.MinWidth = 100
        Me.colReferralATAPSNo.Name = "colReferralATAPSNo"
        Me.colReferralATAPSNo.OptionsColumn.AllowEdit = False
        Me.colReferralATAPSNo.OptionsColumn.AllowFocus = False
        Me.colReferralATAPSNo.Visible = True
        Me.colReferralATAPSNo.VisibleIndex = 6
        Me.colReferralATAPSNo.Width = 100
        '
        'colEAPReferralNumber
        '
        Me.colEAPReferralNumber.AppearanceCell.Options.UseTextOptions = True
        Me.colEAPReferralNumber.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEAPReferralNumber.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.colEAPReferralNumber.AppearanceHeader.Options.UseFont = True
        Me.colEAPReferralNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.colEAPReferralNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEAPReferralNumber.Caption = "EAP Number"
        Me.colEAPReferralNumber.FieldName = "EAPReferralNumber"
        Me.colEAPReferralNumber.MinWidth = 100
        Me.colEAPReferralNumber.Name = "colEAPReferralNumber"
        Me.colEAPReferralNumber.OptionsColumn.AllowEdit = False
        Me.colEAPReferralNumber.OptionsColumn.AllowFocus = False
        Me.colEAPReferralNumber.Visible = True
        Me.colEAPReferralNumber.VisibleIndex = 5
        Me.colEAPReferralNumber.Width = 100
        '
        'repoPhoneHLE
        '
        Me.repoPhoneHLE.AutoHeight = False
        Me.repoPhoneHLE.Caption = "View"
        Me.repoPhoneHLE.Name = "repoPhoneHLE"
        Me.repoPhoneHLE.NullText = "View"
        Me.repoPhoneHLE.SingleClick = True
        Me.repoPhoneHLE.StartLinkOnClickingEmptySpace = False
        '
        'repoUnavailableBE
        '
        Me.repoUnavailableBE.AutoHeight = False
        Me.repoUnavailableBE.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.repoUnavailableBE.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "(Unavailable)", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.repoUnavailableBE.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.repoUnavailableBE.Name = "repoUnavailableBE"
        Me.repoUnavailableBE.ReadOnly = True
        Me.repoUnavailableBE.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repoSendSMSHE
        '
        Me.repoSendSMSHE.AutoHeight = False
        Me.repoSendSMSHE.Caption = "Send SMS"
        Me.repoSendSMSHE.Name = "repoSendSMSHE"
        Me.repoSendSMSHE.NullText = "Send SMS"
        Me.repoSendSMSHE.SingleClick = True
        Me.repoSendSMSHE.StartLinkOnClickingEmptySpace = False
        '
        'abgvResults
        '
        Me.abgvResults.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand2, Me.gridBand3, Me.GridBand1, Me.gridBand4, Me.gridBand5})
        Me.abgvResults.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.bcolFriendlyClientID, Me.bcolPhoneNumbers, Me.bcolFirstName, Me.bcolLastName, Me.bcolAppointments, Me.bcolInvoices, Me.bcolClientRecord, Me.bcolClientGUID, Me.bcolReferralNo, Me.bcolReferralATAPSNo, Me.bcolEAPReferralNumber, Me.bcolSpace})
        Me.abgvResults.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.abgvResults.GridControl = Me.gcResults
        Me.abgvResults.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.abgvResults.IndicatorWidth = 40
        Me.abgvResults.Name = "abgvResults"
        Me.abgvResults.OptionsFind.FindFilterColumns = "FriendlyClientID;FirstName;LastName;PhoneNo;ReferralOrderNo;EAPReferralNumber;Ref" & _
            "erralATAPSNo;"
        Me.abgvResults.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.abgvResults.OptionsView.EnableAppearanceEvenRow = True
        Me.abgvResults.OptionsView.EnableAppearanceOddRow = True
        Me.abgvResults.OptionsView.ShowBands = False
        Me.abgvResults.OptionsView.ShowGroupPanel = False
        Me.abgvResults.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.abgvResults.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.abgvResults.RowSeparatorHeight = 8
        '
        'gridBand2
        '
        Me.gridBand2.Caption = " "
        Me.gridBand2.Columns.Add(Me.bcolFirstName)
        Me.gridBand2.Columns.Add(Me.bcolFriendlyClientID)
        Me.gridBand2.Name = "gridBand2"
        Me.gridBand2.Width = 154
        '
        'bcolFirstName
        '
        Me.bcolFirstName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolFirstName.AppearanceCell.Options.UseFont = True
        Me.bcolFirstName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolFirstName.AppearanceHeader.Options.UseFont = True
        Me.bcolFirstName.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolFirstName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolFirstName.FieldName = "FirstName"
        Me.bcolFirstName.MinWidth = 100
        Me.bcolFirstName.Name = "bcolFirstName"
        Me.bcolFirstName.OptionsColumn.AllowEdit = False
        Me.bcolFirstName.OptionsColumn.AllowFocus = False
        Me.bcolFirstName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.bcolFirstName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.bcolFirstName.Visible = True
        Me.bcolFirstName.Width = 154
        '
        'bcolFriendlyClientID
        '
        Me.bcolFriendlyClientID.AppearanceCell.Options.UseTextOptions = True
        Me.bcolFriendlyClientID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolFriendlyClientID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolFriendlyClientID.AppearanceHeader.Options.UseFont = True
        Me.bcolFriendlyClientID.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolFriendlyClientID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolFriendlyClientID.Caption = "Client ID"
        Me.bcolFriendlyClientID.FieldName = "FriendlyClientID"
        Me.bcolFriendlyClientID.MinWidth = 100
        Me.bcolFriendlyClientID.Name = "bcolFriendlyClientID"
        Me.bcolFriendlyClientID.OptionsColumn.AllowEdit = False
        Me.bcolFriendlyClientID.OptionsColumn.AllowFocus = False
        Me.bcolFriendlyClientID.RowIndex = 1
        Me.bcolFriendlyClientID.Visible = True
        Me.bcolFriendlyClientID.Width = 154
        '
        'gridBand3
        '
        Me.gridBand3.Caption = " "
        Me.gridBand3.Columns.Add(Me.bcolLastName)
        Me.gridBand3.Columns.Add(Me.bcolPhoneNumbers)
        Me.gridBand3.Name = "gridBand3"
        Me.gridBand3.Width = 134
        '
        'bcolLastName
        '
        Me.bcolLastName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolLastName.AppearanceCell.Options.UseFont = True
        Me.bcolLastName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolLastName.AppearanceHeader.Options.UseFont = True
        Me.bcolLastName.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolLastName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolLastName.FieldName = "LastName"
        Me.bcolLastName.MinWidth = 100
        Me.bcolLastName.Name = "bcolLastName"
        Me.bcolLastName.OptionsColumn.AllowEdit = False
        Me.bcolLastName.OptionsColumn.AllowFocus = False
        Me.bcolLastName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.bcolLastName.SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
        Me.bcolLastName.Visible = True
        Me.bcolLastName.Width = 134
        '
        'bcolPhoneNumbers
        '
        Me.bcolPhoneNumbers.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolPhoneNumbers.AppearanceHeader.Options.UseFont = True
        Me.bcolPhoneNumbers.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolPhoneNumbers.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolPhoneNumbers.ColumnEdit = Me.repoPhoneBE
        Me.bcolPhoneNumbers.FieldName = "PhoneNo"
        Me.bcolPhoneNumbers.MinWidth = 120
        Me.bcolPhoneNumbers.Name = "bcolPhoneNumbers"
        Me.bcolPhoneNumbers.RowIndex = 1
        Me.bcolPhoneNumbers.Visible = True
        Me.bcolPhoneNumbers.Width = 134
        '
        'GridBand1
        '
        Me.GridBand1.Caption = " "
        Me.GridBand1.Columns.Add(Me.bcolReferralNo)
        Me.GridBand1.Columns.Add(Me.bcolEAPReferralNumber)
        Me.GridBand1.Columns.Add(Me.bcolClientGUID)
        Me.GridBand1.Columns.Add(Me.bcolSpace)
        Me.GridBand1.Name = "GridBand1"
        Me.GridBand1.Width = 136
        '
        'bcolReferralNo
        '
        Me.bcolReferralNo.AppearanceCell.Options.UseTextOptions = True
        Me.bcolReferralNo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolReferralNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolReferralNo.AppearanceHeader.Options.UseFont = True
        Me.bcolReferralNo.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolReferralNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolReferralNo.Caption = "Referral No."
        Me.bcolReferralNo.FieldName = "ReferralOrderNo"
        Me.bcolReferralNo.MinWidth = 100
        Me.bcolReferralNo.Name = "bcolReferralNo"
        Me.bcolReferralNo.OptionsColumn.AllowEdit = False
        Me.bcolReferralNo.OptionsColumn.AllowFocus = False
        Me.bcolReferralNo.Visible = True
        Me.bcolReferralNo.Width = 136
        '
        'bcolEAPReferralNumber
        '
        Me.bcolEAPReferralNumber.AppearanceCell.Options.UseTextOptions = True
        Me.bcolEAPReferralNumber.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolEAPReferralNumber.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolEAPReferralNumber.AppearanceHeader.Options.UseFont = True
        Me.bcolEAPReferralNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolEAPReferralNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolEAPReferralNumber.Caption = "EAP Number"
        Me.bcolEAPReferralNumber.FieldName = "EAPReferralNumber"
        Me.bcolEAPReferralNumber.MinWidth = 100
        Me.bcolEAPReferralNumber.Name = "bcolEAPReferralNumber"
        Me.bcolEAPReferralNumber.OptionsColumn.AllowEdit = False
        Me.bcolEAPReferralNumber.OptionsColumn.AllowFocus = False
        Me.bcolEAPReferralNumber.RowIndex = 1
        Me.bcolEAPReferralNumber.Visible = True
        Me.bcolEAPReferralNumber.Width = 136
        '
        'bcolClientGUID
        '
        Me.bcolClientGUID.AppearanceCell.Options.UseTextOptions = True
        Me.bcolClientGUID.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolClientGUID.FieldName = "ClientGUID"
        Me.bcolClientGUID.Name = "bcolClientGUID"
        Me.bcolClientGUID.OptionsColumn.AllowEdit = False
        Me.bcolClientGUID.OptionsColumn.AllowFocus = False
        Me.bcolClientGUID.RowIndex = 1
        Me.bcolClientGUID.Width = 241
        '
        'bcolSpace
        '
        Me.bcolSpace.Caption = " "
        Me.bcolSpace.Name = "bcolSpace"
        Me.bcolSpace.OptionsColumn.AllowEdit = False
        Me.bcolSpace.OptionsColumn.AllowFocus = False
        Me.bcolSpace.RowIndex = 1
        Me.bcolSpace.Width = 102
        '
        'gridBand4
        '
        Me.gridBand4.Caption = " "
        Me.gridBand4.Columns.Add(Me.bcolClientRecord)
        Me.gridBand4.Columns.Add(Me.bcolReferralATAPSNo)
        Me.gridBand4.Name = "gridBand4"
        Me.gridBand4.Width = 146
        '
        'bcolClientRecord
        '
        Me.bcolClientRecord.AppearanceCell.Options.UseTextOptions = True
        Me.bcolClientRecord.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolClientRecord.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolClientRecord.AppearanceHeader.Options.UseFont = True
        Me.bcolClientRecord.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolClientRecord.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolClientRecord.Caption = "Client Record"
        Me.bcolClientRecord.ColumnEdit = Me.repoClientRecordHLE
        Me.bcolClientRecord.MinWidth = 100
        Me.bcolClientRecord.Name = "bcolClientRecord"
        Me.bcolClientRecord.OptionsColumn.ReadOnly = True
        Me.bcolClientRecord.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.bcolClientRecord.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.bcolClientRecord.Visible = True
        Me.bcolClientRecord.Width = 146
        '
        'bcolReferralATAPSNo
        '
        Me.bcolReferralATAPSNo.AppearanceCell.Options.UseTextOptions = True
        Me.bcolReferralATAPSNo.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolReferralATAPSNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolReferralATAPSNo.AppearanceHeader.Options.UseFont = True
        Me.bcolReferralATAPSNo.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolReferralATAPSNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolReferralATAPSNo.Caption = "ATAPS No."
        Me.bcolReferralATAPSNo.FieldName = "ReferralATAPSNo"
        Me.bcolReferralATAPSNo.MinWidth = 100
        Me.bcolReferralATAPSNo.Name = "bcolReferralATAPSNo"
        Me.bcolReferralATAPSNo.OptionsColumn.AllowEdit = False
        Me.bcolReferralATAPSNo.OptionsColumn.AllowFocus = False
        Me.bcolReferralATAPSNo.RowIndex = 1
        Me.bcolReferralATAPSNo.Visible = True
        Me.bcolReferralATAPSNo.Width = 146
        '
        'gridBand5
        '
        Me.gridBand5.Caption = " "
        Me.gridBand5.Columns.Add(Me.bcolAppointments)
        Me.gridBand5.Columns.Add(Me.bcolInvoices)
        Me.gridBand5.Name = "gridBand5"
        Me.gridBand5.Width = 100
        '
        'bcolAppointments
        '
        Me.bcolAppointments.AppearanceCell.Options.UseTextOptions = True
        Me.bcolAppointments.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolAppointments.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolAppointments.AppearanceHeader.Options.UseFont = True
        Me.bcolAppointments.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolAppointments.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolAppointments.Caption = "Appointments"
        Me.bcolAppointments.ColumnEdit = Me.repoAppointmentsHLE
        Me.bcolAppointments.FieldName = "ClientGUID"
        Me.bcolAppointments.MinWidth = 100
        Me.bcolAppointments.Name = "bcolAppointments"
        Me.bcolAppointments.OptionsColumn.ReadOnly = True
        Me.bcolAppointments.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.bcolAppointments.Visible = True
        Me.bcolAppointments.Width = 100
        '
        'bcolInvoices
        '
        Me.bcolInvoices.AppearanceCell.Options.UseTextOptions = True
        Me.bcolInvoices.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolInvoices.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bcolInvoices.AppearanceHeader.Options.UseFont = True
        Me.bcolInvoices.AppearanceHeader.Options.UseTextOptions = True
        Me.bcolInvoices.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.bcolInvoices.Caption = "Invoices"
        Me.bcolInvoices.ColumnEdit = Me.repoInvoicesHLE
        Me.bcolInvoices.MinWidth = 100
        Me.bcolInvoices.Name = "bcolInvoices"
        Me.bcolInvoices.OptionsColumn.ReadOnly = True
        Me.bcolInvoices.RowIndex = 1
        Me.bcolInvoices.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.bcolInvoices.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.bcolInvoices.Visible = True
        Me.bcolInvoices.Width = 100
        '
        'ceName
        '
        Me.ceName.Location = New System.Drawing.Point(590, 66)
        Me.ceName.Name = "ceName"
        Me.ceName.Properties.Caption = "Name"
        Me.ceName.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ceName.Properties.RadioGroupIndex = 1
        Me.ceName.Size = New System.Drawing.Size(142, 19)
        Me.ceName.StyleController = Me.lcMain
        Me.ceName.TabIndex = 3
        Me.ceName.TabStop = False
        '
        'cePhone
        '
        Me.cePhone.Location = New System.Drawing.Point(590, 89)
        Me.cePhone.Name = "cePhone"
        Me.cePhone.Properties.Caption = "Phone"
        Me.cePhone.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.cePhone.Properties.RadioGroupIndex = 2
        Me.cePhone.Size = New System.Drawing.Size(142, 19)
        Me.cePhone.StyleController = Me.lcMain
        Me.cePhone.TabIndex = 5
        Me.cePhone.TabStop = False
        '
        'ceAll
        '
        Me.ceAll.Location = New System.Drawing.Point(590, 43)
        Me.ceAll.Name = "ceAll"
        Me.ceAll.Properties.Caption = "All"
        Me.ceAll.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.ceAll.Properties.RadioGroupIndex = 0
        Me.ceAll.Size = New System.Drawing.Size(142, 19)
        Me.ceAll.StyleController = Me.lcMain
        Me.ceAll.TabIndex = 1
        Me.ceAll.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer_16
        Me.btnPrint.Location = New System.Drawing.Point(13, 611)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(143, 22)
        Me.btnPrint.StyleController = Me.lcMain
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Print list..."
        '
        'teSearch
        '
        Me.teSearch.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[True]
        Me.teSearch.Location = New System.Drawing.Point(48, 12)
        Me.teSearch.Name = "teSearch"
        Me.teSearch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Search", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Search16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.teSearch.Properties.NullValuePrompt = "Enter at least 3 characters..."
        Me.teSearch.Properties.NullValuePromptShowForEmptyValue = True
        Me.teSearch.Size = New System.Drawing.Size(306, 22)
        Me.teSearch.StyleController = Me.lcMain
        Me.teSearch.TabIndex = 0
        Me.teSearch.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.teSearch.ToolTipTitle = "Search Text"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ceATAPSno
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(146, 46)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcgResult, Me.lcgSearchBy, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1006, 646)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lcgResult
        '
        Me.lcgResult.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcgResult.AppearanceGroup.Options.UseFont = True
        Me.lcgResult.CaptionImage = CType(resources.GetObject("lcgResult.CaptionImage"), System.Drawing.Image)
        Me.lcgResult.CaptionImagePadding = New DevExpress.XtraLayout.Utils.Padding(0, 2, 1, 2)
        Me.lcgResult.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lcgResult.CustomizationFormText = "Search Result"
        Me.lcgResult.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.lciScrollInfo, Me.EmptySpaceItem6, Me.LayoutControlItem4, Me.EmptySpaceItem1})
        Me.lcgResult.Location = New System.Drawing.Point(0, 129)
        Me.lcgResult.Name = "lcgResult"
        Me.lcgResult.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lcgResult.Size = New System.Drawing.Size(986, 497)
        Me.lcgResult.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lcgResult.Text = "Search Result"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gcResults
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(984, 405)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'lciScrollInfo
        '
        Me.lciScrollInfo.AllowHotTrack = False
        Me.lciScrollInfo.AppearanceItemCaption.BackColor = System.Drawing.Color.NavajoWhite
        Me.lciScrollInfo.AppearanceItemCaption.Options.UseBackColor = True
        Me.lciScrollInfo.CustomizationFormText = "Please scroll to the right for additional options..."
        Me.lciScrollInfo.Image = My.Resources.Resources.information
        Me.lciScrollInfo.Location = New System.Drawing.Point(0, 0)
        Me.lciScrollInfo.MaxSize = New System.Drawing.Size(0, 29)
        Me.lciScrollInfo.MinSize = New System.Drawing.Size(10, 29)
        Me.lciScrollInfo.Name = "lciScrollInfo"
        Me.lciScrollInfo.Size = New System.Drawing.Size(984, 29)
        Me.lciScrollInfo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lciScrollInfo.Text = "Additional details may be available by scrolling to the right..."
        Me.lciScrollInfo.TextSize = New System.Drawing.Size(33, 0)
        Me.lciScrollInfo.TextVisible = True
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 434)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(0, 10)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(10, 10)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(984, 10)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(147, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(147, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(147, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(147, 444)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(837, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lcgSearchBy
        '
        Me.lcgSearchBy.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lcgSearchBy.AppearanceGroup.Options.UseFont = True
        Me.lcgSearchBy.CaptionImage = My.Resources.Resources.ok_16
        Me.lcgSearchBy.CustomizationFormText = "LayoutControlGroup2"
        Me.lcgSearchBy.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.EmptySpaceItem5})
        Me.lcgSearchBy.Location = New System.Drawing.Point(566, 0)
        Me.lcgSearchBy.Name = "lcgSearchBy"
        Me.lcgSearchBy.Padding = New DevExpress.XtraLayout.Utils.Padding(9, 3, 3, 3)
        Me.lcgSearchBy.Size = New System.Drawing.Size(420, 106)
        Me.lcgSearchBy.Text = "Search by:"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ceAll
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ceReferralNo
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(146, 23)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ceClientID
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(146, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(149, 23)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ceName
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cePhone
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(146, 23)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(295, 23)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(295, 0)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(107, 46)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(107, 46)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(107, 69)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 106)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(0, 22)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(10, 22)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(566, 23)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 26)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(346, 80)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.teSearch
        Me.LayoutControlItem1.CustomizationFormText = "Search"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(346, 26)
        Me.LayoutControlItem1.Text = "Search"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(33, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(346, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(220, 106)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.SupportHorzAlignment
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ceWrapResults
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(566, 106)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(420, 23)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "BandedGridColumn1"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.Visible = True
        '
        'ClientSearchControlNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lcMain)
        Me.Name = "ClientSearchControlNew"
        Me.Size = New System.Drawing.Size(1006, 646)
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.ceWrapResults.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceATAPSno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceReferralNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceClientID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoPhoneBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoAppointmentsHLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoInvoicesHLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoClientRecordHLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoPhoneHLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoUnavailableBE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoSendSMSHE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.abgvResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cePhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lciScrollInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcgSearchBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddInvoiceID As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

    Friend WithEvents ceName As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cePhone As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ceAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lcgSearchBy As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gcResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colPhoneNumbers As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointments As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInvoices As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientRecord As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFriendlyClientID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferralNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferralATAPSNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEAPReferralNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoAppointmentsHLE As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents repoInvoicesHLE As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents repoPhoneHLE As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents repoClientRecordHLE As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents lcgResult As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ceClientID As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents repoUnavailableBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents teSearch As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ceReferralNo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ceATAPSno As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ceWrapResults As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents abgvResults As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolPhoneNumbers As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolFirstName As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolLastName As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolAppointments As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolInvoices As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolClientRecord As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolFriendlyClientID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolClientGUID As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolReferralNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolReferralATAPSNo As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolEAPReferralNumber As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents bcolSpace As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents lciScrollInfo As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents repoSendSMSHE As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents repoPhoneBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand5 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
