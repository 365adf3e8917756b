' Stand-in for the Deklarit runtime: the statement a changed row calls for.
Namespace Deklarit.Utils

    Public NotInheritable Class Mode
        Private Sub New()
        End Sub

        Public Shared Function FromRowState(ByVal state As DataRowState) As StatementType
            Select Case state
                Case DataRowState.Added
                    Return StatementType.Insert
                Case DataRowState.Modified
                    Return StatementType.Update
                Case DataRowState.Deleted
                    Return StatementType.Delete
                Case Else
                    Return StatementType.Select
            End Select
        End Function
    End Class

    Public NotInheritable Class DataSetUtil
        Private Sub New()
        End Sub

        ''' <summary>
        ''' A detached copy of the row holding its original values, so that a deleted row's key
        ''' can still be read.
        ''' </summary>
        Public Shared Function CloneOriginalDataRow(ByVal row As DataRow) As DataRow
            Dim copy As DataRow = row.Table.NewRow()
            Dim version As DataRowVersion = If(row.HasVersion(DataRowVersion.Original), DataRowVersion.Original, DataRowVersion.Default)
            For Each column As DataColumn In row.Table.Columns
                If column.Expression.Length = 0 Then copy(column) = row(column, version)
            Next
            Return copy
        End Function
    End Class

End Namespace
