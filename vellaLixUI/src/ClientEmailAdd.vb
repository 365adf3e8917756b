' Provides a dialog that records an email against a client, where the user picks the client from a
' dropdown and drops a mail message onto the memo field. The constructors create the presenter
' through LoadClientList. Dropping a message stores its details in the memo and sets
' _isOutlookMsg, plus _OEMsg for MIME sources. Saving then picks the presenter overload from that
' flag. The Load handler and the dropdown's change handler keep the client name and window title
' in line with the selected GUID.
Imports vellaLix.MPPresenter
Imports LumiSoft.Net.Mime
Imports System.IO

Public Class ClientEmailAdd
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IClientEmailAdd

    Private presenter As ClientEmailAddPresenter
    Private _email As Email

    ''' <summary>
    ''' Set by the drop handler. True means the Outlook-format drop, which carries no parsed
    ''' message.
    ''' </summary>
    Private _isOutlookMsg As Boolean
    ''' <summary>
    ''' Parsed MIME message from a Windows Mail style drop or an .eml file. It stays Nothing until
    ''' one of those is dropped.
    ''' </summary>
    Private _OEMsg As Mime

#Region " New "
    Sub New()

        InitializeComponent()
        _email = New Email
        LoadClientList()
        Me.Text = "Email - No Client Selected"
        AddEmptyContextMenu()
    End Sub

    Sub New(ClientGUID As Guid)

        InitializeComponent()
        _email = New Email
        _email.ClientGUID = ClientGUID
        LoadClientList()
        ' Setting EditValue raises ddClientList_EditValueChanged, which fills in ClientName and
        ' the window title.
        Me.ddClientList.EditValue = _email.ClientGUID
        AddEmptyContextMenu()
    End Sub

    Private Sub AddEmptyContextMenu()
        Me.Icon = My.Resources.Resources.mp16
        Me.MemoEdit1.AllowDrop = True
        ' An empty ContextMenu takes the place of the editor's default right-click menu on the
        ' memo.
        Dim cmEmpty As New ContextMenu
        Me.MemoEdit1.ContextMenu = cmEmpty
    End Sub
#End Region

#Region " Dialog Buttons "
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Dim r As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Close without saving?", "Cancel email addition", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If r = Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The memo text becomes the document description before saving. When nothing was dropped,
    ''' _isOutlookMsg is still False, so SaveEmail gets _OEMsg, which is then Nothing.
    ''' </summary>
    Private Sub btnCloseSave_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseSave.Click
        Dim isOutlook As Boolean
        isOutlook = True
        _email.DocumentDescription = Me.MemoEdit1.Text
        Select Case _isOutlookMsg
            Case False
                presenter.SaveEmail(_OEMsg)
            ' isOutlook is always True, so this branch matches exactly when _isOutlookMsg is True.
            Case isOutlook
                presenter.SaveEmail()
        End Select
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        ' After this dialog closes, an open form named ClientForm, if any, is told to refresh its
        ' contacts.
        If IsNothing(My.Application.OpenForms.Item("ClientForm")) = False Then
            Dim cf = CType(My.Application.OpenForms.Item("ClientForm"), ClientForm)
            cf.cControl.RefreshContacts()
        End If

    End Sub
#End Region

#Region " Implemented Interface Methods "
    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements IClientEmailAdd.ClientList
        Set(value As MPBF.dpClientListDataSet)
            ' The dropdown binds to the table's default view, so the Sort set below decides the
            ' row order.
            Dim dv = value.Client.DefaultView
            With Me.ddClientList.Properties
                .DataSource = dv
                .ValueMember = "ClientGUID"

                ' The setting picks one name format for display and sorting. For example, when
                ' ClientNameLastFirst is True, only ClientLastFirstName is shown and rows sort by
                ' it.
                If My.MyApplication.LANNEVEL.ClientNameLastFirst = True Then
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

    Public Sub LoadClientList()
        ' The presenter gets this form as its view. It must exist before any drop or save, because
        ' both call into it.
        presenter = New ClientEmailAddPresenter(Me)
    End Sub

    Private Sub ddClientList_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles ddClientList.EditValueChanged


        _email.ClientGUID = Me.ddClientList.EditValue
        _email.ClientName = Me.ddClientList.Text
        Me.Text = "Email - " & _email.ClientName


    End Sub

    Public Property Email() As MPPresenter.Email Implements MPPresenter.IClientEmailAdd.Email
        Get
            Return _email
        End Get
        Set(value As MPPresenter.Email)
            _email = value
        End Set
    End Property

#End Region

#Region " Drag and Drop of email into text field "
    Private Sub MemoEdit1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MemoEdit1.DragDrop

        ' Only the first format the drag data offers chooses the branch.
        Select Case e.Data.GetFormats(False)(0)

            Case "RenPrivateSourceFolder"
                ' This branch calls GetEmailDetails with no message, so the presenter has to find
                ' the Outlook item without help from this form.
                _isOutlookMsg = True
                Me.MemoEdit1.Text = presenter.GetEmailDetails
            Case "Windows Mail Messages", "Outlook Express Messages", "Windows Live Mail Messages"
                _isOutlookMsg = False

                With e.Data
                    'Get mail message bytes and load the mime message.
                    _OEMsg = Mime.Parse(DirectCast(.GetData("Internet Message (rfc822/rfc1522)"), MemoryStream))
                End With
                Me.MemoEdit1.Text = presenter.GetEmailDetails(_OEMsg)
            Case Else
                ' A saved .eml file is the message itself.
                If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso (CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString.EndsWith(".eml") Then
                    _isOutlookMsg = False
                    _OEMsg = Mime.Parse(New MemoryStream(File.ReadAllBytes((CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString)))
                    Me.MemoEdit1.Text = presenter.GetEmailDetails(_OEMsg)
                End If
        End Select

    End Sub

    Private Sub MemoEdit1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MemoEdit1.DragOver

        ' These tests mirror the DragDrop branches. Copy shows that a drop is accepted, and None
        ' refuses it.
        If (e.Data).GetFormats(False)(0) = "RenPrivateSourceFolder" Then 'Outlook 
            e.Effect = DragDropEffects.Copy
        ElseIf (e.Data).GetFormats(False)(0) = "Windows Live Mail Messages" Then
            e.Effect = DragDropEffects.Copy
        ElseIf (e.Data).GetFormats(False)(0) = "Windows Mail Messages" Then
            e.Effect = DragDropEffects.Copy
        ElseIf (e.Data).GetFormats(False)(0) = "Outlook Express Messages" Then 'Outlook Express
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso (CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString.EndsWith(".eml") Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso (CType(e.Data.GetData(DataFormats.FileDrop), Array)).GetValue(0).ToString.EndsWith(".msg") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
#End Region

    Private Sub ClientEmailAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The client name comes from the dropdown's display text for the current GUID, which also
        ' covers the constructor that set EditValue before the form loaded.
        _email.ClientName = CType(ddClientList.Properties.GetDisplayValueByKeyValue(_email.ClientGUID), String)
        Me.Text = "Email - " & _email.ClientName

    End Sub
End Class
