Partial Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents btnAddEmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AddEmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddMaritalStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents MaritalStatusLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtAge As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AgeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddNotes As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents ddDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents MedicationsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LayoutViewField3 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField4 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents Item11 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField8 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents Item12 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField5 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewField6 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents colMedicalConditionNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionCurrent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionPast As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicalConditionPastDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicationCurrent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicationPast As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMedicationPastDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents txtPhoneNotes As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents gvPhone As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents colClientGUID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPrimaryPhone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneNotes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvAddress As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents colClientGUID3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAddressGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAddressTypeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAddressLine1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAddressLine2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPostcodeID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStateID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gvEmail As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents colClientGUID2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailAddress As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPrimaryEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MedicareReferenceNumber As DevExpress.XtraEditors.ComboBoxEdit

    Friend WithEvents MedicareReferenceNumberLayoutControl As DevExpress.XtraLayout.LayoutControlItem


    Friend WithEvents MedicareDetailsLastVerifiedDate As DevExpress.XtraEditors.DateEdit

    Friend WithEvents MedicareDetailsLastVerifiedLayoutControl As DevExpress.XtraLayout.LayoutControlItem


    Friend WithEvents btnFileInfo1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents xpcClientMedicalConditions As DevExpress.Xpo.XPCollection
    Friend WithEvents xpcClientMedications As DevExpress.Xpo.XPCollection
    Friend WithEvents txtCancelledQty As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CancelledQtyLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gvReferral1 As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddCurrentReferral As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PreferredNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PreferredNameTextEditLayoutItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents FriendlyIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ClientIDLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colPrintPhoneEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPrint As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnPrintAllContacts As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintAllContactsLayoutItem As DevExpress.XtraLayout.LayoutControlItem
End Class
