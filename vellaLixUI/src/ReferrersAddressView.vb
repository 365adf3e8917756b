' Shows one referrer's name, address, postcode, phone and fax in an editing dialog and writes
' edits back to that same object when OK is pressed. The constructor finds the referrer by GUID in
' the collection it is given and copies each field into its editor, using an empty value where the
' field holds DBNull. It then loads all postcodes into the postcode lookup. OK copies the editor
' values back onto the referrer and closes the dialog, while Cancel only closes it.
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports vellaLix.MPBF

Public Class ReferrersAddressView
    ''' <summary>
    ''' The object being edited, taken from the collection rather than copied, so changes made on OK
    ''' are seen by anyone else holding that collection.
    ''' </summary>
    Private _referrer As Referrers
    Private _referrers As XPCollection(Of Referrers)

    Public Sub New(ByVal Referrers As XPCollection(Of Referrers), ByVal ReferrerGUID As Guid)
        InitializeComponent()

        _referrers = Referrers
        ' Lookup searches by key. The GUID passed in must match a referrer in the collection.
        _referrer = _referrers.Lookup(ReferrerGUID)

        ' The name is only displayed in a label, and the OK handler never writes it back.
        If IsDBNull(_referrer.ReferrerFullName) = True Then
            Me.ReferrerFullNameLabel.Text = "No Name entered"
        Else
            Me.ReferrerFullNameLabel.Text = _referrer.ReferrerFullName
        End If


        If IsDBNull(_referrer.ReferrerAddressLine1) = False Then
            Me.AddressLine1TextEdit.EditValue = _referrer.ReferrerAddressLine1
        Else
            Me.AddressLine1TextEdit.EditValue = String.Empty
        End If

        If IsDBNull(_referrer.ReferrerAddressLine2) = False Then
            Me.AddressLine2TextEdit.EditValue = _referrer.ReferrerAddressLine2
        Else
            Me.AddressLine2TextEdit.EditValue = String.Empty
        End If

        ' Nothing leaves the lookup with no selection, rather than pointing at a postcode row.
        If IsDBNull(_referrer.ReferrerPostcodeGUID) = False Then
            Me.PostcodeIDLookUpEdit.EditValue = _referrer.ReferrerPostcodeGUID
        Else
            Me.PostcodeIDLookUpEdit.EditValue = Nothing
        End If

        If IsDBNull(_referrer.ReferrerPhone1) = False Then
            Me.ReferrerPhone1TextEdit.EditValue = _referrer.ReferrerPhone1
        Else
            Me.ReferrerPhone1TextEdit.EditValue = String.Empty
        End If

        If IsDBNull(_referrer.ReferrerPhone2) = False Then
            Me.ReferrerPhone2TextEdit.EditValue = _referrer.ReferrerPhone2
        Else
            Me.ReferrerPhone2TextEdit.EditValue = String.Empty
        End If

        If IsDBNull(_referrer.ReferrerFax) = False Then
            Me.ReferrerFaxTextEdit.EditValue = _referrer.ReferrerFax
        Else
            Me.ReferrerFaxTextEdit.EditValue = String.Empty
        End If


        ' The lookup shows the Suburb column but stores PostcodeGUID as its value. This lets the
        ' GUID assigned above appear as a suburb name once the rows are bound.
        Dim postcodeDS As New PostcodeDataSet
        Dim postcodeDA As IPostcodeDataAdapter
        postcodeDA = DataAdapterFactory.GetPostcodeDataAdapter
        postcodeDA.Fill(postcodeDS)
        With Me.PostcodeIDLookUpEdit.Properties
            .DataSource = postcodeDS.Postcode
            .DisplayMember = postcodeDS.Postcode.SuburbColumn.ColumnName
            .ValueMember = postcodeDS.Postcode.PostcodeGUIDColumn.ColumnName
        End With

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        With _referrer
            ' A postcode is written only when one is selected. Clearing the lookup keeps the
            ' referrer's old GUID.
            If Not IsDBNull(Me.PostcodeIDLookUpEdit.EditValue) And Not Me.PostcodeIDLookUpEdit.EditValue Is Nothing Then
                .ReferrerPostcodeGUID = Me.PostcodeIDLookUpEdit.EditValue
            End If

            If IsDBNull(Me.ReferrerPhone1TextEdit.EditValue) = False Then
                ' The handler reads Text, not EditValue, so an emptied editor stores an empty
                ' string.
                .ReferrerPhone1 = Me.ReferrerPhone1TextEdit.Text
            End If

            If IsDBNull(Me.ReferrerPhone2TextEdit.EditValue) = False Then
                .ReferrerPhone2 = Me.ReferrerPhone2TextEdit.Text
            End If

            If IsDBNull(Me.AddressLine1TextEdit.EditValue) = False Then
                .ReferrerAddressLine1 = Me.AddressLine1TextEdit.Text
            End If

            If IsDBNull(Me.AddressLine2TextEdit.EditValue) = False Then
                .ReferrerAddressLine2 = Me.AddressLine2TextEdit.Text
            End If

            If IsDBNull(Me.ReferrerFaxTextEdit.EditValue) = False Then
                .ReferrerFax = Me.ReferrerFaxTextEdit.Text
            End If

        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing has been copied to the referrer before OK, so closing here drops every edit.
    ''' </summary>
    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub
End Class
