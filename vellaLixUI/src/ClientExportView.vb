' Lets the user pick one client export (addresses, emails or phone numbers) and opens a ribbon
' preview of the matching report. Only the first checked option runs, tested in the order
' addresses, email, phones. The address export is filtered by the radio group, whose index is
' mapped to an address type GUID looked up by name. Every preview borrows the look and feel of the
' open MainForm.
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports DevExpress.XtraReports.UI

Public Class ClientExportView

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
  ''' <summary>
  ''' Reloads all address types on every call and returns the GUID of the first row whose name
  ''' equals the argument; with no match, Nothing becomes Guid.Empty.
  ''' </summary>
  Private Function GetAddressTypeGUID(ByVal AddressType As String) As Guid

    Dim da As IAddressTypeDataAdapter = DataAdapterFactory.GetAddressTypeDataAdapter
    Dim ds As New AddressTypeDataSet
    da.Fill(ds)
    For Each row As AddressTypeDataSet.AddressTypeRow In ds.AddressType
      If row.AddressType = AddressType Then Return row.AddressTypeGUID

    Next

    Return Nothing

  End Function

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

    If chkAddresses.Checked Then

      Dim ds As New dpClientAddressExportDataSet

      Dim tbl As IdpClientAddressExportDataAdapter = DataAdapterFactory.GetdpClientAddressExportDataAdapter

      ' Index 0 passes no type filter, 1 looks up "Home" and 2 looks up "Work"; any other value
      ' skips Fill, so the report gets an empty dataset.
      Select Case CInt(Me.rgrpAddressesToInclude.EditValue)
        Case 0
          tbl.Fill(ds, 1, Nothing)

        Case 1

          tbl.Fill(ds, 1, GetAddressTypeGUID("Home"))

        Case 2
          tbl.Fill(ds, 1, GetAddressTypeGUID("Work"))

      End Select


      Dim rpt As New ClientAddressExportReport(ds)
      ' Needs a form named "MainForm" in OpenForms, or LookAndFeel is read from Nothing.
      rpt.ShowRibbonPreviewDialog(CType(My.Application.OpenForms("MainForm"), MainForm).LookAndFeel)

    ElseIf chkEmail.Checked Then

      Dim ds As New dpClientEmailsDataSet
      Dim tbl As IdpClientEmailsDataAdapter = DataAdapterFactory.GetdpClientEmailsDataAdapter
      tbl.Fill(ds, Nothing)
      Dim rpt As New ClientEmailReport(ds)
      rpt.ShowRibbonPreviewDialog(CType(My.Application.OpenForms("MainForm"), MainForm).LookAndFeel)

    ElseIf chkClientPhones.Checked Then


      ' The inner joins yield one row per phone and drop clients without phones and phones without
      ' a matching type.
      Dim sSQL As String = "SELECT Client.ClientGUID, " & _
                           "Client.LastName, " & _
                           "Client.FirstName, " & _
                           "Phone.PhoneNo, " & _
                           "Phone.PhoneExtension, " & _
                           "Phone.PrimaryPhone, " & _
                           "PhoneType.PhoneType " & _
                           "FROM  Client " & _
                           "INNER JOIN Phone ON Client.ClientGUID = Phone.ClientGUID " & _
                           "INNER JOIN PhoneType ON Phone.PhoneTypeGUID = PhoneType.PhoneTypeGUID " & _
                           "WHERE (Client.ClientEntryTypeID = 1) " & _
                           "ORDER BY LastName"

      Dim dtb As New DataTableBuilder
      Dim dt As DataTable = dtb.GetDataTable(sSQL)

      Dim rpt As New ClientPhoneReport(dt)
      rpt.ShowRibbonPreviewDialog(CType(My.Application.OpenForms("MainForm"), MainForm).LookAndFeel)

    End If


  End Sub

  Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub
  ''' <summary>
  ''' Keeps the address filter usable only while addresses are chosen.
  ''' </summary>
  Private Sub chkAddresses_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAddresses.CheckedChanged
    Me.rgrpAddressesToInclude.Enabled = chkAddresses.Checked
  End Sub
End Class
