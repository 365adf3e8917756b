<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeetingTypeView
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
        Me.components = New System.ComponentModel.Container()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.MeetingTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ClientDataSet1 = New vellaLix.MPBF.ClientDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colClientID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFirstName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDeceased = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPrivacyFormSigned = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAppointmentQtyOnLoad = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientLastUpdated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientCreated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientCreatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientLastUpdatedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientEntryTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddItems = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MeetingTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.MeetingTypeBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddItems})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'MeetingTypeBindingSource
        '
        Me.MeetingTypeBindingSource.DataMember = "Client"
        '
        'ClientDataSet1
        '
        Me.ClientDataSet1.DataSetName = "ClientDataSet"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colClientID, Me.colFirstName, Me.colLastName, Me.colDeceased, Me.colPrivacyFormSigned, Me.colAppointmentQtyOnLoad, Me.colClientLastUpdated, Me.colClientCreated, Me.colClientCreatedBy, Me.colClientLastUpdatedBy, Me.colClientEntryTypeID})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colClientID
        '
        Me.colClientID.Caption = "ClientGUID"
        Me.colClientID.FieldName = "ClientGUID"
        Me.colClientID.Name = "colClientID"
        '
        'colFirstName
        '
        Me.colFirstName.Caption = "Meeting Description1"
        Me.colFirstName.FieldName = "FirstName"
        Me.colFirstName.Name = "colFirstName"
        Me.colFirstName.Visible = True
        Me.colFirstName.VisibleIndex = 0
        '
        'colLastName
        '
        Me.colLastName.Caption = "Meeting Description2"
        Me.colLastName.FieldName = "LastName"
        Me.colLastName.Name = "colLastName"
        Me.colLastName.Visible = True
        Me.colLastName.VisibleIndex = 1
        '
        'colDeceased
        '
        Me.colDeceased.Caption = "Deceased"
        Me.colDeceased.FieldName = "Deceased"
        Me.colDeceased.Name = "colDeceased"
        '
        'colPrivacyFormSigned
        '
        Me.colPrivacyFormSigned.Caption = "PrivacyFormSigned"
        Me.colPrivacyFormSigned.FieldName = "PrivacyFormSigned"
        Me.colPrivacyFormSigned.Name = "colPrivacyFormSigned"
        '
        'colAppointmentQtyOnLoad
        '
        Me.colAppointmentQtyOnLoad.Caption = "AppointmentQtyOnLoad"
        Me.colAppointmentQtyOnLoad.FieldName = "AppointmentQtyOnLoad"
        Me.colAppointmentQtyOnLoad.Name = "colAppointmentQtyOnLoad"
        '
        'colClientLastUpdated
        '
        Me.colClientLastUpdated.Caption = "ClientLastUpdated"
        Me.colClientLastUpdated.FieldName = "ClientLastUpdated"
        Me.colClientLastUpdated.Name = "colClientLastUpdated"
        '
        'colClientCreated
        '
        Me.colClientCreated.Caption = "ClientCreated"
        Me.colClientCreated.FieldName = "ClientCreated"
        Me.colClientCreated.Name = "colClientCreated"
        '
        'colClientCreatedBy
        '
        Me.colClientCreatedBy.Caption = "ClientCreatedBy"
        Me.colClientCreatedBy.FieldName = "ClientCreatedBy"
        Me.colClientCreatedBy.Name = "colClientCreatedBy"
        '
        'colClientLastUpdatedBy
        '
        Me.colClientLastUpdatedBy.Caption = "ClientLastUpdatedBy"
        Me.colClientLastUpdatedBy.FieldName = "ClientLastUpdatedBy"
        Me.colClientLastUpdatedBy.Name = "colClientLastUpdatedBy"
        '
        'colClientEntryTypeID
        '
        Me.colClientEntryTypeID.Caption = "ClientEntryTypeID"
        Me.colClientEntryTypeID.FieldName = "ClientEntryTypeID"
        Me.colClientEntryTypeID.Name = "colClientEntryTypeID"
        '
        'ddItems
        '
        Me.ddItems.AutoHeight = False
        Me.ddItems.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddItems.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemGUID", "ItemGUID", 52, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Far), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemDescription", "ItemDescription", 81, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ItemLongDescription", "ItemLongDescription", 104, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GSTApplicable", "GSTApplicable", 73, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IsConsultationType", "IsConsultationType", 99, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddItems.DisplayMember = "ItemDescription"
        Me.ddItems.Name = "ddItems"
        Me.ddItems.NullText = ""
        Me.ddItems.ShowHeader = False
        Me.ddItems.ValueMember = "ItemGUID"
        '
        'MeetingTypeView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "MeetingTypeView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MeetingTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MeetingTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ddItems As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colClientID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirstName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLastName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDeceased As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPrivacyFormSigned As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAppointmentQtyOnLoad As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientLastUpdated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientCreated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientCreatedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientLastUpdatedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientEntryTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClientDataSet1 As vellaLix.MPBF.ClientDataSet
End Class
