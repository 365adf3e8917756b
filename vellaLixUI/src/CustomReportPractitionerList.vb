' Shows users with AccessLevelID 2 in a checked list, loaded through the form's own unit of work,
' and hands the user's picks to other code through PractitionersSelected.Practitioners. OK stores
' the ticked UserIDs as a comma-separated string, Cancel stores an empty string, and the
' select-all box pushes its check state onto every row.
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports vellaLix.Classes

Public Class CustomReportPractitionerList

    Private ps As PractitionersSelected
    Private xpcUsers As XPCollection(Of Users)
    Private uowUsers As UnitOfWork

    Public Sub New()
        InitializeComponent()

        ps = PractitionersSelected.GetSingleton
        uowUsers = New UnitOfWork(XpoDefault.DataLayer)
        xpcUsers = New XPCollection(Of Users)(uowUsers, DevExpress.Data.Filtering.CriteriaOperator.Parse("[AccessLevelID] = 2"))
        ' This replaces the designer's collection with one of its own unit of work, filtered on
        ' AccessLevelID as the designer's is, so only practitioners are listed.
        PractitionersCheckedListBoxControl.DataSource = xpcUsers
        PractitionersCheckedListBoxControl.CheckOnClick = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The string is cleared first so it is rebuilt from the current ticks instead of being
        ' appended to an earlier choice.
        PractitionersSelected.Practitioners = String.Empty
        For Each u As Users In PractitionersCheckedListBoxControl.CheckedItems
            PractitionersSelected.Practitioners &= u.UserID.ToString & ","
        Next
        ' Drops the trailing comma: ticks on IDs 4 and 7 build "4,7," and leave "4,7".
        If PractitionersSelected.Practitioners.Length > 0 Then
            PractitionersSelected.Practitioners = PractitionersSelected.Practitioners.TrimEnd(",")
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel leaves the same empty value that OK gives when nothing is ticked.
        PractitionersSelected.Practitioners = String.Empty
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub chkSelectAll_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckStateChanged
        ' The row indexes come from xpcUsers because it is the list's data source.
        For i As Integer = 0 To xpcUsers.Count - 1 Step 1
            PractitionersCheckedListBoxControl.SetItemCheckState(i, chkSelectAll.CheckState)
        Next
    End Sub
End Class
