' Lets the user pick a label type and tick clients or referrers in a grid, then returns the ticked
' items through SelectedClients. Changing the radio group rebuilds the check-mark helper over a
' newly sorted collection, which drops earlier ticks. The select buttons and OK all act on that
' helper. OK hides rather than closes the form, so a reshown instance keeps its helper and ticks.
Imports DevExpress.XtraGrid.Views.Grid
Public Class InsertLabelSelectionList

    ''' <summary>
    ''' Nothing until RefreshList first runs, and replaced on each label-type change.
    ''' </summary>
    Private TempGridCheckMarksSelection As GridCheckMarksSelectionLabel
    ''' <summary>
    ''' Assigned only in btnOK_Click, so it stays Nothing until OK is first pressed.
    ''' </summary>
    Private _SelectedClients As List(Of AddressDetail)
    Public ReadOnly Property SelectedClients() As List(Of AddressDetail)
        Get
            Return _SelectedClients
        End Get
    End Property
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        TempGridCheckMarksSelection.SelectAll()
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        TempGridCheckMarksSelection.ClearSelection()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Captured at the moment of OK, so later changes to the ticks do not reach
        ' SelectedClients.
        _SelectedClients = TempGridCheckMarksSelection.GetSelectedItems
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub InsertLabelClientList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If TempGridCheckMarksSelection Is Nothing Then 'igual tiene la lista seleccionada de antes
            rgpLabelType.SelectedIndex = 0
        End If
    End Sub

    Private Sub RefreshList(ByVal indexLabelType As Integer)
        ' Index 0 lists addresses and index 1 lists referrers, each ordered by first name and then
        ' last name; any other index gives the helper Nothing.
        Dim tmpDataSource As Object = Nothing
        If indexLabelType = 0 Then '1) Clientes
            tmpDataSource = New DevExpress.Xpo.XPCollection(Of vellaLix.Data.Address)(CType(Nothing, DevExpress.Data.Filtering.CriteriaOperator), _
                                New DevExpress.Xpo.SortProperty("FirstName", DevExpress.Xpo.DB.SortingDirection.Ascending), _
                                New DevExpress.Xpo.SortProperty("LastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ElseIf indexLabelType = 1 Then '2) Referrers
            tmpDataSource = New DevExpress.Xpo.XPCollection(Of vellaLix.Data.Referrers)(CType(Nothing, DevExpress.Data.Filtering.CriteriaOperator), _
                                New DevExpress.Xpo.SortProperty("ReferrerFirstName", DevExpress.Xpo.DB.SortingDirection.Ascending), _
                                New DevExpress.Xpo.SortProperty("ReferrerLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        End If
        ' A new helper starts without the previous selection.
        TempGridCheckMarksSelection = New GridCheckMarksSelectionLabel(gvSelectionList, tmpDataSource)
    End Sub

    Private Sub rgpLabelType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgpLabelType.EditValueChanged
        Dim thisRadioGroup As DevExpress.XtraEditors.RadioGroup = CType(sender, DevExpress.XtraEditors.RadioGroup)
        RefreshList(rgpLabelType.SelectedIndex)
    End Sub
End Class
