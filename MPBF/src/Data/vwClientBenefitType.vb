' Turns a client key into the name of that client's benefit type, reading the client first and
' then the benefit type. It returns an empty string when there is no client row, no benefit type
' set, or no benefit type row. The session is disposed on exit, since only a string leaves.
Imports DevExpress.Xpo
Namespace Data
Public Class vwClientBenefitType

    Public Shared Function GetBT(ClientGUID As Guid) As String
        Using uow As New Session(XpoDefault.DataLayer)
        Dim Cl As XPView = New XPView(uow, GetType(Client))
        Cl.CriteriaString = "ClientGUID = '" & ClientGUID.ToString & "'"
        Cl.Properties.AddRange(New ViewProperty() {New ViewProperty("BenefitTypeGUID", DevExpress.Xpo.SortDirection.None, "BenefitTypeGUID", False, True)})

        Dim BTguid As Guid
        If Cl.Count = 0 Then Return ""
        ' Only the first row is read. The only column is the client's BenefitTypeGUID.
        BTguid = Cl(0).Item(0)
        ' A client with no benefit type holds Guid.Empty, so it stops here without a second query.
        If Guid.Empty.Equals(BTguid) Then Return ""

        Dim BT As XPView = New XPView(uow, GetType(BenefitType))
        BT.CriteriaString = "BenefitTypeGUID = '" & BTguid.ToString & "'"
        BT.Properties.AddRange(New ViewProperty() {New ViewProperty("BenefitType", DevExpress.Xpo.SortDirection.None, "BenefitType_", False, True)})
        If BT.Count = 0 Then Return ""
        Return BT(0).Item(0)
        End Using
    End Function

End Class
End Namespace
