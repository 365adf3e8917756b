''' <summary>
''' A dialog for sending one SMS to a client, driven by SMSSinglePresenter through the ISMSSingle
''' interface. The presenter fills the dialog through the ClientList and MobileNumberList setters,
''' and it reads Message, MobileNumber and CountryID when sending. The constructor creates the
''' presenter, turns the dialog's OK button into a Send button and selects the client through
''' ClientGUID, which also sets the client drop-down. The drop-down handler is attached last, so
''' that initial selection does not run the handler. Choosing another client later reloads that
''' client's numbers. Pressing Send runs OKClose, which passes the message to the presenter.
''' </summary>
Public Class SMSSingle
    Implements ISMSSingle

    Dim _RespID As Integer = 0
    Dim presenter As SMSSinglePresenter

    'constructors
    Sub New(ByVal _SMSClientID As Guid, Optional ByVal _SMSNumber As String = "", Optional ByVal _First As String = "", Optional ByVal _FullName As String = "")

        InitializeComponent()

        presenter = New SMSSinglePresenter(Me)

        If String.Empty.Equals(_FullName) = True Then
            Text = "Send SMS..."
        Else
            Text = "Send SMS - " & _FullName
        End If

        btnPrint.Visible = False
        btnApply.Visible = False
        ' OK takes Cancel's old position before Cancel moves into the hidden Apply slot, so the
        ' buttons stay aligned after Print and Apply are hidden.
        btnOK.Location = btnCancel.Location
        btnCancel.Location = btnApply.Location
        btnOK.Text = "Send"
        ClientGUID = _SMSClientID

        If Not IsNothing(ClientGUID) Then presenter.GetMobileNumbers()

        txtCountryCode.Text = CountryID

        'handle it in here _iswrittingvalues
        AddHandler ddClient.EditValueChanged, AddressOf Me.ddClient_EditValueChanged
    End Sub

#Region " Form button events "

    Protected Overrides Sub OKClose()

        ' The dialog stays open if the send fails or "close after send" is unchecked, so the user
        ' can retry or send again.
        If ProcessMessage() = True Then
            If chkCloseAfterSend.Checked = True Then Me.Close()
        End If

    End Sub

    Private Sub txtMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMsg.TextChanged

        lblSMSCharCount.Text = txtMsg.Text.Length.ToString
        ' Above 160 characters, which is the length of a single standard SMS, the count turns bold
        ' red and the warning appears. For example, 161 characters triggers this branch.
        If txtMsg.Text.Length <= 160 Then
            lblSMSCharCount.ForeColor = System.Drawing.Color.Black
            lblSMSCharCount.Font = New System.Drawing.Font(lblSMSCharCount.Font.FontFamily, lblSMSCharCount.Font.Size, System.Drawing.FontStyle.Regular)
            lblWarning.Visible = False
        Else
            lblSMSCharCount.ForeColor = System.Drawing.Color.Red
            lblSMSCharCount.Font = New System.Drawing.Font(lblSMSCharCount.Font.FontFamily, lblSMSCharCount.Font.Size, System.Drawing.FontStyle.Bold)
            lblWarning.Visible = True
        End If
        ' The field is kept in step with the text box so that the presenter can read Message
        ' without touching the control.
        _message = txtMsg.Text

    End Sub

    Protected Overrides Sub CancelEdit()

        Me.Close()

    End Sub

    Private Function ProcessMessage() As Boolean

        ProcessMessage = presenter.SendMessage()

    End Function

#End Region

#Region " Interface Properties "
    ' this exists to force vellaLix to display the correct default name
    Private _clientGUID As Guid
    Public Property ClientGUID() As Guid Implements ISMSSingle.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            ' The equality check stops a redundant write back to ddClient when its own change
            ' handler sets this property from EditValue.
            If _clientGUID <> value Then
                _clientGUID = value
                ddClient.EditValue = _clientGUID
            End If
        End Set
    End Property

    Private _countryID As String
    Public Property CountryID() As String Implements ISMSSingle.CountryID
        Get
            If IsNothing(_countryID) OrElse _countryID = String.Empty Then
                Return My.MyApplication.LANNEVEL.CountryCode.ToString()
            Else
                Return _countryID
            End If
        End Get
        Set(ByVal value As String)
            _countryID = value
        End Set
    End Property

    Private _message As String
    Public Property Message() As String Implements ISMSSingle.Message
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    Public Property MobileNumber() As String Implements ISMSSingle.MobileNumber
        Get
            Return ddMobileNumber.SelectedItem.ToString
        End Get
        Set(ByVal value As String)
            ddMobileNumber.SelectedItem = value
        End Set
    End Property

#End Region

    Private Sub ddClient_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ClientGUID = ddClient.EditValue
        ' The title shows the chosen client's display name, replacing the name passed to the
        ' constructor.
        Me.Text = ddClient.Properties.GetDisplayText(ClientGUID)
        presenter.GetMobileNumbers()
    End Sub

    Public WriteOnly Property MobileNumberList() As System.Collections.ArrayList Implements ISMSSingle.MobileNumberList
        Set(ByVal value As System.Collections.ArrayList)

            ' Send stays disabled until at least one number is loaded.
            ddMobileNumber.Properties.Items.Clear()
            ddMobileNumber.EditValue = Nothing
            btnOK.Enabled = False

            Dim allNumbers As Integer = value.Count
            If allNumbers > 0 Then
                ddMobileNumber.Properties.Items.AddRange(value)
                ddMobileNumber.SelectedIndex = 0

                ' With several numbers, the first one ending in "*" is preferred over index 0. For
                ' example, {"0400111", "0400222*"} selects the second number.
                If allNumbers > 1 Then
                    For Each Number As String In ddMobileNumber.Properties.Items
                        If Number.EndsWith("*") Then
                            ddMobileNumber.SelectedItem = Number
                            Exit For
                        End If
                    Next
                End If
                btnOK.Enabled = True
            Else
                ' With no numbers, the list stays empty and Send stays disabled.
                ddMobileNumber.Properties.NullText = "No mobile number listed"
            End If

        End Set
    End Property


    Public WriteOnly Property ClientList() As vellaLix.MPBF.dpClientListDataSet Implements ISMSSingle.ClientList
        Set(ByVal value As vellaLix.MPBF.dpClientListDataSet)

            ' The list is sorted and its columns are shown to match the name-order setting, so the
            ' display column and the sort column always agree.
            Dim dv As DataView = value.Client.DefaultView
            With ddClient.Properties
                .DataSource = dv
                .ValueMember = "ClientGUID"

                If My.MyApplication.LANNEVEL.ClientNameLastFirst() Then
                    .DisplayMember = "ClientLastFirstName"
                    .Columns("ClientFirstLastName").Visible = False
                    .Columns("ClientLastFirstName").Visible = True
                    dv.Sort = "ClientLastFirstName"
                Else
                    .DisplayMember = "ClientFirstLastName"
                    .Columns("ClientLastFirstName").Visible = False
                    .Columns("ClientFirstLastName").Visible = True
                    dv.Sort = "ClientFirstLastName"
                End If

            End With

        End Set
    End Property

    Private Sub txtCountryCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountryCode.EditValueChanged
        ' A typed code overrides the default. Clearing the box makes CountryID fall back to the
        ' application country code.
        _countryID = txtCountryCode.Text

    End Sub

End Class
