' Lets the user pick which contact details to export from a grid view: email (with an option from
' a radio group), chosen phone types and chosen address types. It then passes those choices to a
' ContactDetailExport presenter. The checkbox handlers keep each type list's enabled state and
' check marks in step with its parent checkbox. OK turns the checked list entries into quoted
' strings and calls ProcessContactDetails. Whenever ContactDetailList is set to a table with rows,
' its setter opens a ContactDetailsExportGrid on that table and closes this form. The
' AddressTypeList and PhoneTypeList setters fill the two checked lists.
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Public Class ContactDetailExportForm
    Implements IContactDetailExport
    Dim presenter As ContactDetailExport

    ''' <summary>
    ''' gView is assigned before the presenter is created, so the view is already in place when the
    ''' presenter receives this form.
    ''' </summary>
    Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        InitializeComponent()
        gView = view
        Me.Icon = My.Resources.mp16
        presenter = New vellaLix.MPPresenter.ContactDetailExport(Me)
    End Sub

    Private Sub chkPhone_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPhone.CheckedChanged

        ' The handler is detached because ResetPhoneList may uncheck chkPrimaryPhoneOnly. If the
        ' handler stayed attached, it would run ResetPhoneList again and set lstPhone.Enabled to
        ' True, undoing the disable on the next line when chkPhone is unchecked.
        RemoveHandler chkPrimaryPhoneOnly.CheckedChanged, AddressOf chkPrimaryPhoneOnly_CheckedChanged

        lstPhone.Enabled = chkPhone.Checked
        chkPrimaryPhoneOnly.Enabled = chkPhone.Checked

        ResetPhoneList()

        AddHandler chkPrimaryPhoneOnly.CheckedChanged, AddressOf chkPrimaryPhoneOnly_CheckedChanged

    End Sub

    Private Sub chkAddress_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAddress.CheckedChanged
        lstAddress.Enabled = chkAddress.Checked

        ResetAddressList()
    End Sub

    Private Sub chkEmail_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEmail.CheckedChanged
        rgrpEmail.Enabled = chkEmail.Checked
    End Sub

    Dim _contactDetailList As DataTable
    Public Property ContactDetailList As System.Data.DataTable Implements vellaLix.MPPresenter.IContactDetailExport.ContactDetailList
        Get
            Return _contactDetailList
        End Get
        Set(value As System.Data.DataTable)
            _contactDetailList = value

            ' A table that is Nothing or has no rows leaves this form open and shows no grid.
            If Not _contactDetailList Is Nothing AndAlso _contactDetailList.Rows.Count > 0 Then
                Dim contactDetailsExport As New ContactDetailsExportGrid(_contactDetailList)
                contactDetailsExport.MdiParent = MainForm
                contactDetailsExport.Tag = "REPORT"
                contactDetailsExport.Show()
                Me.Close()
            End If
        End Set
    End Property

    Public Property AddressTypeList As vellaLix.MPBF.AddressTypeDataSet Implements vellaLix.MPPresenter.IContactDetailExport.AddressTypeList
        Get
            Return CType(lstAddress.DataSource, AddressTypeDataSet)
        End Get
        Set(value As AddressTypeDataSet)
            ' Sorting the default view by name puts the entries in alphabetical order. Each entry
            ' stores the type GUID as its value and the type name as its visible text, and starts
            ' unchecked.
            value.AddressType.DefaultView.Sort = "AddressType"
            For Each drvAddressType As DataRowView In value.AddressType.DefaultView
                Dim drAddressType As AddressTypeDataSet.AddressTypeRow = CType(drvAddressType.Row, AddressTypeDataSet.AddressTypeRow)
                lstAddress.Items.Add(drAddressType.AddressTypeGUID, drAddressType.AddressType, CheckState.Unchecked, True)
            Next
        End Set
    End Property

    Public Property PhoneTypeList As vellaLix.MPBF.PhoneTypeDataSet Implements vellaLix.MPPresenter.IContactDetailExport.PhoneTypeList
        Get
            Return CType(lstPhone.DataSource, PhoneTypeDataSet)
        End Get
        Set(value As PhoneTypeDataSet)
            ' Built the same way as the address list: sorted by name, with the GUID as the value
            ' and the name as the text.
            value.PhoneType.DefaultView.Sort = "PhoneType"
            For Each drvPhoneType As DataRowView In value.PhoneType.DefaultView
                Dim drPhoneType As PhoneTypeDataSet.PhoneTypeRow = CType(drvPhoneType.Row, PhoneTypeDataSet.PhoneTypeRow)
                lstPhone.Items.Add(drPhoneType.PhoneTypeGUID, drPhoneType.PhoneType, CheckState.Unchecked, True)
            Next
        End Set
    End Property
    

    Dim _gview As DevExpress.XtraGrid.Views.Grid.GridView
    Public Property gView As DevExpress.XtraGrid.Views.Grid.GridView Implements vellaLix.MPPresenter.IContactDetailExport.gView
        Get
            Return _gview
        End Get
        Set(value As DevExpress.XtraGrid.Views.Grid.GridView)
            _gview = value
        End Set
    End Property

    Private Sub chkPrimaryPhoneOnly_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPrimaryPhoneOnly.CheckedChanged
        ResetPhoneList()
        ' With primary-only checked, every phone type is unchecked and the list is locked.
        ' GetTypeList then returns Nothing for phones.
        lstPhone.Enabled = Not chkPrimaryPhoneOnly.Checked
    End Sub

    Private Sub ResetPhoneList()
        Dim lii As CheckedListBoxItem
        Dim idefault As Boolean = True
        Dim ePhone As CheckEdit = chkPhone
        ' idefault is True, so the second case is the checked branch. For example, with chkPhone
        ' checked and primary-only unchecked, every phone type becomes checked.
        Select Case ePhone.Checked
            Case Is = False ' uncheck all items
                For Each lii In lstPhone.Items
                    lii.CheckState = CheckState.Unchecked
                    ' This runs once per item, so with an empty phone list chkPrimaryPhoneOnly
                    ' keeps its current state.
                    chkPrimaryPhoneOnly.Checked = False
                Next
            Case Is = idefault
                For Each lii In lstPhone.Items
                    Select Case (chkPrimaryPhoneOnly.CheckState)
                        Case Is = CheckState.Unchecked
                            lii.CheckState = CheckState.Checked
                        Case Is = CheckState.Checked
                            lii.CheckState = CheckState.Unchecked
                        ' An indeterminate primary-only box is handled the same as a checked one:
                        ' it leaves every type unchecked.
                        Case Is = CheckState.Indeterminate
                            lii.CheckState = CheckState.Unchecked
                    End Select
                Next
        End Select
    End Sub

    Private Sub ResetAddressList()
        Dim lii As CheckedListBoxItem
        For Each lii In lstAddress.Items
            ' Each address item copies the state of chkAddress, with Indeterminate treated as
            ' Unchecked.
            Select Case (chkAddress.CheckState)
                Case Is = CheckState.Unchecked
                    lii.CheckState = CheckState.Unchecked
                Case Is = CheckState.Checked
                    lii.CheckState = CheckState.Checked
                Case Is = CheckState.Indeterminate
                    lii.CheckState = CheckState.Unchecked
            End Select
        Next
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' The non-short-circuit And still works here, because all three operands are plain Boolean
        ' reads.
        If Not chkAddress.Checked And Not chkEmail.Checked And Not chkPhone.Checked Then
            XtraMessageBox.Show("Please select Email, Phone or Addresses to export before clicking OK", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Try
            ' The Finally block hides this wait dialog whether ProcessContactDetails succeeds or
            ' throws.
            MainForm.ShowNewWaitDialog("Generating report...")
            Dim addressTypeCodes As List(Of String)
            Dim phoneTypeCodes As List(Of String)

            addressTypeCodes = Me.GetTypeList(lstAddress)
            phoneTypeCodes = Me.GetTypeList(lstPhone)

            ' The selected email option is read from the radio group's EditValue as a string. Type
            ' lists with nothing checked arrive as Nothing.
            presenter.ProcessContactDetails(chkEmail.Checked, CStr(rgrpEmail.EditValue), chkAddress.Checked, addressTypeCodes, chkPhone.Checked, chkPrimaryPhoneOnly.Checked, phoneTypeCodes)

        Catch ex As Exception
            XtraMessageBox.Show(String.Format("Error retrieving Contact data.{0}{1}", vbCrLf, ex.Message), "Export Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' This returns Nothing, not an empty list, when no entry is checked. Otherwise it wraps each
    ''' checked entry's formatted text in single quotes, so an entry rendering as ABC becomes 'ABC'.
    ''' </summary>
    Private Function GetTypeList(listbox As CheckedListBoxControl) As List(Of String)
        If listbox.CheckedItems.Count = 0 Then
            Return Nothing
        End If

        Dim typeList As New List(Of String)

        For i As Integer = 0 To listbox.CheckedItems.Count - 1
            typeList.Add(String.Format("'{0}'", listbox.CheckedItems(i)))

        Next
        Return typeList

    End Function

End Class
