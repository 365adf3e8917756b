' Lets the user search one secure messaging provider's directory, pick one person, and return that
' person's address or ID to the caller. The constructor stores the provider in _provider, and each
' button handler branches on it, so Argus and ReferralNet each have their own search and selection
' routine. A search binds a DataTable to GridControl1, which shows it through CardView1. OK reads
' the focused card, stores the value in the matching field and closes the form with
' DialogResult.OK. Callers should check for OK before reading either property, because Cancel
' leaves both unset.
Imports DevExpress.XtraEditors

Public Class SecureIDSearchForm

    Public Sub New(MessagingProvider As MPPresenter.ApplicationEnums.SecureMessagingProvider)

        InitializeComponent()

        _provider = MessagingProvider

        ' Only the two known providers change the designer's button text and tooltip; any other
        ' value keeps the defaults.
        Select Case _provider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                btnOK.Text = "Add/Update Argus mail Address"
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                btnOK.Text = "Add/Update ReferralNet User ID"
                TextEdit1.ToolTipTitle = "Search for ReferralNet User"
        End Select
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        Select Case _provider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                ArgusSearch()
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                ReferralNetSearch()
        End Select

    End Sub

    Private Sub ReferralNetSearch()
        Dim mysearchstring As String = TextEdit1.Text

        ' Only a zero-length term is refused, so a term made only of spaces is still sent to the
        ' service.
        If mysearchstring.Length = 0 Then
            XtraMessageBox.Show("Please enter a search term before searching", "No Search Term entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim refNet As New LORRORIA.HL7_ReferralNet
        Try
            ' Credentials come from application-level settings, not from this form.
            Dim dt As DataTable = refNet.Search(My.MyApplication.LANNEVEL.ReferralNetID, My.MyApplication.LANNEVEL.ReferralNetPassword, mysearchstring)

            ' Only a Nothing result counts as not found. An empty table is still bound, so the
            ' user just sees no cards.
            If Not IsNothing(dt) Then
                GridControl1.DataSource = dt

                ' These column names must match the table the search returns, or the lookups here
                ' fail into the general Catch below.
                CardView1.Columns("Status").Visible = False
                CardView1.Columns("Address").Visible = False
                CardView1.Columns("TelephoneNumber").Visible = False
                CardView1.Columns("StatusMessage").Visible = False
                CardView1.Columns("firstName").Caption = "First Name"
                CardView1.Columns("middleName").Caption = "Middle Name"
                CardView1.Columns("lastName").Caption = "Last Name"

                ' Making the cards read-only keeps the user from editing a result before it is
                ' read back on OK.
                CardView1.OptionsBehavior.Editable = False

            Else
                XtraMessageBox.Show("No matching person found in the ReferralNet Web Service", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error attempting Search", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

     End Sub

    Private Sub ArgusSearch()
        Try
            ' When Argus is not available, the search does nothing and shows no message.
            If My.MyApplication.ArgusExists() Then

                Dim m As New LORRORIA.HL7_Argus()
                ' The connection is opened before the empty-term check, so an empty search still
                ' connects.
                m.ConnectToArgusDB()

                Dim mysearchstring As String = TextEdit1.Text

                If mysearchstring.Length = 0 Then
                    XtraMessageBox.Show("Please enter a search term before searching", "No Search Term entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim dt As DataTable = m.FindArgusUser(mysearchstring)

                ' Unlike the ReferralNet search, an empty table is reported as not found here as
                ' well as Nothing.
                If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then

                    GridControl1.DataSource = dt
                Else

                    XtraMessageBox.Show("No matching person found in your Argus Address Book" & ControlChars.CrLf & "Please make sure that the Argus Address book is populated before adding to vellaLix", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        Catch ex As IndexOutOfRangeException
            ' The code reads an IndexOutOfRangeException from connecting or searching as a sign
            ' that the local database service is down, and shows that advice instead of the raw
            ' message.
            XtraMessageBox.Show("Please check that the 'ArgusPostgresql' service is running (Control Panel > Administrative Tools > Services)", "Error attempting Search", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error attempting Search", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Select Case _provider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                ProcessArgusAddress()
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                ProcessReferralNetID()
        End Select

    End Sub

    Private Sub ProcessArgusAddress()
        ' A negative row handle means no data row is focused, so the form stays open until a card
        ' is chosen or Cancel is pressed.
        If CardView1.FocusedRowHandle < 0 Then
            XtraMessageBox.Show("Please select an Argus user before proceeding - or click cancel to close this form", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The display text of the Mail cell is taken, so it is the value exactly as shown on
            ' the card.
            _argusSelectedAddress = CardView1.GetFocusedRowCellDisplayText("Mail")

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ProcessReferralNetID()
        If CardView1.FocusedRowHandle < 0 Then
            XtraMessageBox.Show("Please select an ReferralNet user before proceeding - or click cancel to close this form", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Keeps only the part of the shown id after its first eleven characters.
            _referralNetSelectedAddress = CardView1.GetFocusedRowCellDisplayText("id").Substring(11)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Set once in the constructor; every handler branches on it.
    ''' </summary>
    Private _provider As MPPresenter.ApplicationEnums.SecureMessagingProvider
    Private _argusSelectedAddress As String
    Private _referralNetSelectedAddress As String

    ''' <summary>
    ''' Holds a value only after an Argus selection closed the form with OK; otherwise it is
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property ArgusSelectedAddress As String
        Get
            Return _argusSelectedAddress
        End Get
    End Property

    ''' <summary>
    ''' Holds a value only after a ReferralNet selection closed the form with OK; otherwise it is
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property ReferralNetSelectedAddress As String
        Get
            Return _referralNetSelectedAddress
        End Get
    End Property

    ''' <summary>
    ''' Runs the same provider-specific selection as the OK button.
    ''' </summary>
    Private Sub GridView1_DoubleClick(sender As Object, e As EventArgs)

        Select Case _provider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                ProcessArgusAddress()
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                ProcessReferralNetID()
        End Select

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Leaves both selected values untouched, so the caller gets Cancel and no selection.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
