' Fills a lookup of secure messaging providers from a presenter-supplied table, and enables only
' the ID field and search button that match the selected provider. The presenter assigns the table
' through the write-only property. The EditValueChanged handler then stores the selection in
' SecureMessagingProvider and toggles the controls. Two search buttons open SecureIDSearchForm
' modally and copy the picked address back only when the dialog returns OK. The third button only
' shows guidance text.
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.MPPresenter

Partial Class ReferrersMainView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IReferrers, IMaintenanceControlGrid

    Public WriteOnly Property SecureMessagingProviderList() As DataTable Implements MPPresenter.IReferrers.SecureMessagingProviderList
        Set(ByVal value As DataTable)
            With Me.ReferrerSecureMessagingProviderLookupEdit.Properties

                ' value must not be Nothing and must have at least two columns: the first column
                ' becomes the stored key and the second becomes the text shown in the list.
                CType(Me.ReferrerSecureMessagingProviderLookupEdit.Properties, RepositoryItemLookUpEditBase).DataSource = value

                CType(Me.ReferrerSecureMessagingProviderLookupEdit.Properties, RepositoryItemLookUpEditBase).ValueMember = value.Columns(0).ColumnName
                CType(Me.ReferrerSecureMessagingProviderLookupEdit.Properties, RepositoryItemLookUpEditBase).DisplayMember = value.Columns(1).ColumnName
            End With
        End Set

    End Property

    Private Sub ArgusSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArgusSearchButton.Click

        Dim searchForm As New SecureIDSearchForm(ApplicationEnums.SecureMessagingProvider.A)
        searchForm.StartPosition = FormStartPosition.CenterParent

        Dim result As DialogResult = searchForm.ShowDialog()
        ' Cancelling the dialog leaves the existing address text untouched.
        If result = Windows.Forms.DialogResult.OK Then
            ArgusEmailAddressTextEdit.Text = searchForm.ArgusSelectedAddress
        End If
    End Sub

    Private Sub ReferralNetSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferralNetSearchButton.Click
        Dim searchForm As New SecureIDSearchForm(ApplicationEnums.SecureMessagingProvider.R)
        searchForm.StartPosition = FormStartPosition.CenterParent

        Dim result As DialogResult = searchForm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ReferralNetUserIDTextEdit.Text = searchForm.ReferralNetSelectedAddress
        End If
    End Sub

    Private Sub MedicalObjectsSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedicalObjectsSearchButton.Click
        Dim message As String = "The Medical-Objects ID is usually the Provider Number." & System.Environment.NewLine & _
                        "Please use Medical-Objects 'Trinity' or another method to obtain the correct ID"
        DevExpress.XtraEditors.XtraMessageBox.Show(message, "vellaLix - Medical-Objects ID", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The value stored in SecureMessagingProvider here is what the enabling lines below compare
    ''' against.
    ''' </summary>
    Private Sub ReferrerSecureMessagingProviderLookupEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferrerSecureMessagingProviderLookupEdit.EditValueChanged
        ' A cleared, null or DBNull selection is replaced with SecureMessagingProvider.U, so the
        ' integer conversion below always has something to convert.
        If Me.ReferrerSecureMessagingProviderLookupEdit.EditValue Is Nothing OrElse IsDBNull(Me.ReferrerSecureMessagingProviderLookupEdit.EditValue) OrElse Me.ReferrerSecureMessagingProviderLookupEdit.EditValue.Equals(String.Empty) Then
            Me.ReferrerSecureMessagingProviderLookupEdit.EditValue = ApplicationEnums.SecureMessagingProvider.U
        End If

        ' CInt needs the lookup's key column to hold values convertible to integers that line up
        ' with the enum.
        Me.SecureMessagingProvider = DirectCast(CInt(Me.ReferrerSecureMessagingProviderLookupEdit.EditValue), ApplicationEnums.SecureMessagingProvider)

        ' Each control is enabled only when its provider is selected. Choosing R enables just the
        ' ReferralNet field and button, and a value matching none of A, R or M leaves all six
        ' disabled.
        Me.ArgusEmailAddressTextEdit.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.A)
        ReferralNetUserIDTextEdit.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.R)
        MedicalObjectUserIDTextEdit.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.M)

        Me.ArgusSearchButton.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.A)
        ReferralNetSearchButton.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.R)
        MedicalObjectsSearchButton.Enabled = (Me.SecureMessagingProvider = ApplicationEnums.SecureMessagingProvider.M)
    End Sub

End Class
