' Runs a form that adds or edits a third-party biller, held in a ClientDetailsDataSet that is set
' through the IThirdPartyAddition members. The caller picks the mode by calling LoadThirdParty or
' CreateNewThirdPartyRecord before the form loads. Load then builds the presenter and asks it to
' create or load the record, depending on whether the stored GUID is empty. The ClientDetails
' setter copies the first row of each table into the controls. On OK, ValidateThirdParty copies
' the controls back, adding or deleting phone, address and email rows, before the presenter saves;
' Cancel rejects every pending change to the dataset.
Option Strict On

Imports vellaLix.MPBF
Imports vellaLix.MPPresenter

Public Class ThirdPartyAddition
    Implements MPPresenter.IThirdPartyAddition

    Private presenter As ThirdPartyAdditionPresenter

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The presenter is built here rather than in the constructor, so _thirdPartyGUID must already
    ''' be set by LoadThirdParty or CreateNewThirdPartyRecord. An empty GUID means a new record; any
    ''' other value loads and retitles the form for editing.
    ''' </summary>
    Private Sub ThirdPartyAddition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        presenter = New ThirdPartyAdditionPresenter(Me)
        If _thirdPartyGUID = Guid.Empty Then
            presenter.CreateNewThirdPartyRecord()
        Else
            presenter.LoadThirdPartyRecord()
            Me.Text = "Third Party Biller - Editing"
        End If
    End Sub
    Sub LoadThirdParty(ByVal ThirdPartyGUID As System.Guid)
        _thirdPartyGUID = ThirdPartyGUID
    End Sub
    Sub CreateNewThirdPartyRecord()
        _thirdPartyGUID = Guid.Empty
    End Sub
    ''' <summary>
    ''' Binds the postcode lookup to the table's default view sorted by suburb, so the user picks a
    ''' suburb while EditValue holds the PostcodeGUID.
    ''' </summary>
    Public WriteOnly Property PostcodeList() As PostcodeDataSet Implements IThirdPartyAddition.PostcodeList
        Set(ByVal value As PostcodeDataSet)
            Dim state As DataView = value.Postcode.DefaultView
            state.Sort = value.Postcode.SuburbColumn.ColumnName
            With Me.PostcodeIDLookUpEdit.Properties
                .DataSource = state
                .DisplayMember = value.Postcode.SuburbColumn.ColumnName
                .ValueMember = value.Postcode.PostcodeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property
    ''' <summary>
    ''' The one GUID behind LoadThirdParty, CreateNewThirdPartyRecord, ClientGUID and the Load
    ''' check; Guid.Empty means add mode.
    ''' </summary>
    Private _thirdPartyGUID As Guid
    Public Property ClientGUID() As Guid Implements IThirdPartyAddition.ClientGUID
        Get
            Return _thirdPartyGUID
        End Get
        Set(ByVal value As Guid)
            _thirdPartyGUID = value
        End Set
    End Property
    Private _paymentTypeGUID As Guid
    ''' <summary>
    ''' Tracks the payment dropdown through its EditValueChanged handler, and holds Guid.Empty when
    ''' nothing is chosen.
    ''' </summary>
    Public Property PaymentTypeGUID() As Guid
        Get
            Return _paymentTypeGUID
        End Get
        Set(ByVal value As Guid)
            _paymentTypeGUID = value
        End Set
    End Property
    Private _clientDetails As ClientDetailsDataSet
    ''' <summary>
    ''' The setter reads row 0 of the Client, Address, Phone and Email tables, so each table needs
    ''' at least one row or the indexer throws. A field that is null leaves its control's current
    ''' text unchanged.
    ''' </summary>
    Public Property ClientDetails() As ClientDetailsDataSet Implements IThirdPartyAddition.ClientDetails
        Get
            Return _clientDetails
        End Get
        Set(ByVal value As ClientDetailsDataSet)
            _clientDetails = value
            'Fill in controls here

            Me.FirstNameTextEdit.Text = ClientDetails.Client(0).FirstName
            If Not ClientDetails.Client(0).IsLastNameNull Then
                Me.LastNameTextEdit.Text = ClientDetails.Client(0).LastName
            End If
            If Not ClientDetails.Client(0).IsNotesNull Then
                Me.NotesMemoEdit.Text = ClientDetails.Client(0).Notes
            End If


            If Not ClientDetails.Client(0).IsPreferredPaymentTypeGUIDNull Then
                Me.ddPreferredPaymentMethod.EditValue = ClientDetails.Client(0).PreferredPaymentTypeGUID
            End If

            If Not ClientDetails.Address(0).IsAddressLine1Null Then
                Me.AddressLine1TextEdit.Text = ClientDetails.Address(0).AddressLine1
            End If
            If Not ClientDetails.Address(0).IsAddressLine2Null Then
                Me.AddressLine2TextEdit.Text = ClientDetails.Address(0).AddressLine2
            End If

            If Not ClientDetails.Address(0).IsPostcodeGUIDNull Then
                Me.PostcodeIDLookUpEdit.EditValue = ClientDetails.Address(0).PostcodeGUID
            End If

            If Not ClientDetails.Phone(0).IsPhoneNoNull Then Me.PhoneNoTextEdit.Text = ClientDetails.Phone(0).PhoneNo

            If Not ClientDetails.Email(0).IsEmailAddressNull Then
                Me.EmailAddressTextEdit.Text = ClientDetails.Email(0).EmailAddress
            End If

            ' A second phone row, when present, is shown in the fax field.
            If Not ClientDetails Is Nothing AndAlso ClientDetails.Phone.Rows.Count > 1 Then
                Me.PhoneNoTextEdit1.EditValue = ClientDetails.Phone(1).PhoneNo
            End If


        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A failed save puts this copy back, so the next OK finds the rows deleted for empty fields.
        Dim unsaved As ClientDetailsDataSet = CType(ClientDetails.Copy(), ClientDetailsDataSet)
        ' A failed validation returns before the Try, so the copy is not put back in that case.
        If Not ValidateThirdParty() Then Exit Sub
        Try
            ' ClientGUID is refreshed from the dataset so it carries the saved record's key after
            ' OK.
            Me.ClientGUID = ClientDetails.Client(0).ClientGUID
            presenter.UpdateClient(ClientDetails)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            _clientDetails = unsaved
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error Saving Details", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Writes every control into the dataset before checking anything, so a False return still
    ''' leaves those edits in ClientDetails. Any exception, such as a failed Guid cast or an empty
    ''' phone-type table, is caught and shown, and the function returns False.
    ''' </summary>
    Private Function ValidateThirdParty() As Boolean
        Try
            'Fill in the ClientDataset from the controls, so that the
            'ClientDataset keeps the changes made here
            ClientDetails.Client(0).FirstName = Me.FirstNameTextEdit.Text
            ClientDetails.Client(0).LastName = Me.LastNameTextEdit.Text
            ClientDetails.Client(0).Notes = Me.NotesMemoEdit.Text

            ' The Delete key stores DBNull, which clears the column; Nothing leaves the stored
            ' value as it was.
            If TypeOf Me.ddPreferredPaymentMethod.EditValue Is DBNull Then
                ClientDetails.Client(0).SetPreferredPaymentTypeGUIDNull()
            ElseIf Not Me.ddPreferredPaymentMethod.EditValue Is Nothing Then
                ClientDetails.Client(0).PreferredPaymentTypeGUID = CType(Me.ddPreferredPaymentMethod.EditValue, Guid)
            End If

            ClientDetails.Address(0).AddressLine1 = Me.AddressLine1TextEdit.Text
            ClientDetails.Address(0).AddressLine2 = Me.AddressLine2TextEdit.Text

            ' A value that is neither Nothing nor a Guid makes CType throw, which ends in the
            ' Catch below.
            If Not Me.PostcodeIDLookUpEdit.EditValue Is Nothing Then
                ClientDetails.Address(0).PostcodeGUID = CType(Me.PostcodeIDLookUpEdit.EditValue, Guid)
            End If

            ClientDetails.Phone(0).PhoneNo = Me.PhoneNoTextEdit.Text
            ClientDetails.Phone(0).PhoneTypeGUID = Me.GetPhoneTypeGUID("Work")

            ClientDetails.Email(0).EmailAddress = Me.EmailAddressTextEdit.Text

            If String.IsNullOrEmpty(FirstNameTextEdit.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("First Name or Organisation field must be filled in before saving", "vellaLix", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Return False
            End If

            ' A cleared fax deletes the second phone row, which the fax field showed.
            If String.IsNullOrEmpty(PhoneNoTextEdit1.Text) AndAlso ClientDetails.Phone.Rows.Count > 1 Then ClientDetails.Phone(1).Delete()
            ' Example: with the phone empty and the fax set to 456, row 0 becomes a fax row
            ' holding 456. With both empty, row 0 is deleted.
            If String.IsNullOrEmpty(ClientDetails.Phone(0).PhoneNo) Then
                'If the primary phone is empty, the fax number takes its place, or the phone is deleted
                If String.IsNullOrEmpty(PhoneNoTextEdit1.Text) Then
                    ClientDetails.Phone(0).Delete()
                Else
                    With ClientDetails.Phone(0)
                        .PhoneNo = PhoneNoTextEdit1.Text
                        .PhoneTypeGUID = GetPhoneTypeGUID("Fax")
                    End With
                End If
            Else
                'If the primary phone isn't empty, the fax number goes into a second phone row
                If Not String.IsNullOrEmpty(PhoneNoTextEdit1.Text) Then
                    ' Example: with the phone set to 123, the fax set to 456 and one phone row, a
                    ' new non-primary Fax row is added. If a second row already exists, only its
                    ' number is replaced.
                    If ClientDetails.Phone.Rows.Count > 1 Then
                        ClientDetails.Phone(1).PhoneNo = PhoneNoTextEdit1.Text
                    Else
                        Dim newPhone As ClientDetailsDataSet.PhoneRow = ClientDetails.Phone.NewPhoneRow()
                        With newPhone
                            .ClientGUID = ClientDetails.Client(0).ClientGUID
                            .PrimaryPhone = False
                            .PhoneNo = PhoneNoTextEdit1.Text
                            .PhoneTypeGUID = GetPhoneTypeGUID("Fax")
                        End With
                        ClientDetails.Phone.AddPhoneRow(newPhone)
                    End If

                End If
            End If
            If String.IsNullOrEmpty(ClientDetails.Address(0).AddressLine1) Then
                ClientDetails.Address(0).Delete()
            End If
            If String.IsNullOrEmpty(ClientDetails.Email(0).EmailAddress) Then
                ClientDetails.Email(0).Delete()
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error Validating Information - please check all fields" & Chr(13) & Chr(10) & ex.Message, "Unable to validate entry", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reloads the whole phone-type table on every call and returns the first row, in table order,
    ''' whose name contains PhoneType as a case-sensitive substring. If nothing matches, it falls
    ''' back to the first row; an empty table throws there.
    ''' </summary>
    Private Function GetPhoneTypeGUID(ByVal PhoneType As String) As Guid
        Dim myDataAdapter As IPhoneTypeDataAdapter = DataAdapterFactory.GetPhoneTypeDataAdapter()
        Dim myData As New PhoneTypeDataSet()
        myDataAdapter.Fill(myData)

        For Each myRow As PhoneTypeDataSet.PhoneTypeRow In myData.PhoneType
            If myRow.PhoneType.Contains(PhoneType) Then Return myRow.PhoneTypeGUID
        Next
        Return myData.PhoneType(0).PhoneTypeGUID

    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' RejectChanges reverts field edits and restores rows that ValidateThirdParty deleted or
        ' added, so the dataset is left as it was before the form's changes.
        ClientDetails.RejectChanges()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unlike the postcode list, the payment types are bound without sorting, in table order.
    ''' </summary>
    Public WriteOnly Property PaymentTypeList() As PaymentTypesDataSet Implements IThirdPartyAddition.PaymentTypeList
        Set(ByVal value As PaymentTypesDataSet)
            With Me.ddPreferredPaymentMethod.Properties
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
                .DataSource = value.PaymentTypes
                .ShowHeader = False
            End With
        End Set
    End Property

    Private Sub ddPreferredPaymentMethod_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddPreferredPaymentMethod.EditValueChanged
        ' DBNull or Nothing from a cleared dropdown both map to Guid.Empty.
        If TypeOf Me.ddPreferredPaymentMethod.EditValue Is Guid Then
            Me._paymentTypeGUID = CType(Me.ddPreferredPaymentMethod.EditValue, Guid)
        Else
            Me._paymentTypeGUID = Guid.Empty
        End If
    End Sub

    Private Sub ddPreferredPaymentMethod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ddPreferredPaymentMethod.KeyDown
        ' Pressing Delete clears the dropdown to DBNull, which ValidateThirdParty saves as a null
        ' preferred payment type.
        If e.KeyCode = Windows.Forms.Keys.Delete Then Me.ddPreferredPaymentMethod.EditValue = DBNull.Value
    End Sub

End Class
