' Shows a client's phone numbers in a grid bound to an XPO view of Phone records, filtered by the
' client's GUID. The constructor sets the session before building the view, because the query runs
' through it. In the phone number column, mobile numbers get the SMS button editor and all others
' get the disabled one. Pressing the button opens an SMS dialog for the client.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports DevExpress.XtraGrid.Views.Grid

Public Class ClientPhoneNumbersView
    Dim _session As UnitOfWork
    Dim _clientGUID As String

    Public Sub New(session As UnitOfWork, clientGUID As String, clientName As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16

        ' Assign Parameters
        _session = session
        labelClient.Text = clientName
        _clientGUID = clientGUID

        ' set the Datasource
        gcPhones.DataSource = GetClientPhones(clientGUID)

    End Sub

    Function GetClientPhones(clientGUID As String) As XPView

        Dim phones As New XPView(_session, GetType(Phone))
        ' IsMobilePhoneType is read through the related PhoneType object, so the grid can see the
        ' type without a separate lookup.
        phones.Properties.AddRange(New ViewProperty() {
            New ViewProperty("PhoneGUID", SortDirection.None, "PhoneGUID", False, True),
            New ViewProperty("IsMobilePhoneType", SortDirection.None, "PhoneType.IsMobilePhoneType", False, True),
            New ViewProperty("PhoneNo", SortDirection.None, "PhoneNo", False, True)})

        '----- add criteria
        phones.Criteria = New DevExpress.Data.Filtering.BinaryOperator("Client.ClientGUID", clientGUID)

        Return phones

    End Function

    Private Sub repoSMSSendBE_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles repoSMSSendBE.ButtonClick

        ' The stored GUID string must be in a format Guid can parse, or this throws before the
        ' dialog opens.
        Using dspandsms As New SMSSingle(New Guid(_clientGUID), "", "", labelClient.Text)
            dspandsms.ShowDialog()
        End Using

    End Sub


    Private Sub gvPhones_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvPhones.CustomRowCellEdit

        ' Load the button repository matching the phone type
        If e.Column.Equals(colPhoneNo) Then
            ' Object.Equals gives False for a Nothing or non-Boolean cell, so such rows get the
            ' disabled editor.
            If Object.Equals(gvPhones.GetRowCellValue(e.RowHandle, colMobilePhoneType), True) Then
                e.RepositoryItem = repoSMSSendBE
            Else
                e.RepositoryItem = repoSMSSendBE_Disabled
            End If
        End If

    End Sub


End Class
