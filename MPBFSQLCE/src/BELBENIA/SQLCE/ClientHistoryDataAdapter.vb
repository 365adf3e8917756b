' Validates the client-history row in rowClientHistory before it is written. One check rejects
' empty ClientHistoryGUID and ClientGUID values. The other looks up the row's ClientGUID in the
' Client table through connDefault. Problems are reported only by throwing exceptions whose
' messages come from resourceManager.
Namespace MPBF.SQLCE
Partial Public Class ClientHistoryDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientHistoryDataAdapter



    Private Sub CheckExtendedTableClienthistory()
        Dim guidDummy As Guid
        Dim strParamValue As String

        guidDummy = Guid.Empty
        ' Each key is compared with Guid.Empty, and a match throws EmptyNotAllowedException with
        ' the field name formatted into the message.
        If guidDummy.Equals(rowClientHistory.ClientHistoryGUID) Then
            strParamValue = resourceManager.GetString("notnullempty")
            Throw New Deklarit.EmptyNotAllowedException(String.Format(strParamValue, "Client History GUID"))
        End If

        guidDummy = Guid.Empty
        If guidDummy.Equals(rowClientHistory.ClientGUID) Then
            strParamValue = resourceManager.GetString("notnullempty")
            Throw New Deklarit.EmptyNotAllowedException(String.Format(strParamValue, "Client GUID"))
        End If

    End Sub


    Private Sub CheckIntegrityErrorsClienthistory()
        Dim retcommand0 As Deklarit.Data.ReadWriteCommand
        Dim reader0 As System.Data.IDataReader

        retcommand0 = connDefault.GetNewCommand("SELECT " & _
                    "[ClientGUID]" & _
                    " FROM [Client] WHERE [ClientGUID] = ? ", False)

        ' The parameter is added only when the command has none, so a command that already carries
        ' it gets no duplicate for the single ? placeholder.
        If retcommand0.IDbCommand.Parameters.Count = 0 Then
             retcommand0.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        retcommand0.SetParameterGuid(0, rowClientHistory("ClientGUID"))

        reader0 = retcommand0.FetchData()
        ' No matching Client row means ClientGUID refers to no client; the reader is closed before
        ' throwing so it is not left open.
        If Not retcommand0.HasMoreRows Then
            reader0.Close()
            Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
        End If
        reader0.Close()

        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub


End Class
End Namespace
