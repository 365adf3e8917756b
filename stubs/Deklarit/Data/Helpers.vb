' Stand-in for the Deklarit runtime: small helpers the adapters call on rows and filters.
Namespace Deklarit.Data

    Public NotInheritable Class Helpers
        Private Sub New()
        End Sub

        ''' <summary>Whether the row has a change to save: it, or a row of a level under it (a child row through the data
        ''' set's relations, deleted ones included), is added, modified or deleted; a component saves its levels with
        ''' their parent row.</summary>
        Public Shared Function IsRowChanged(ByVal row As DataRow) As Boolean
            Select Case row.RowState
                Case DataRowState.Added, DataRowState.Modified, DataRowState.Deleted
                    Return True
                Case DataRowState.Unchanged
                    For Each relation As DataRelation In row.Table.ChildRelations
                        If row.GetChildRows(relation).Any(AddressOf IsRowChanged) Then Return True
                        If relation.ChildTable.Select("", "", DataViewRowState.Deleted).Any(Function(child) child.GetParentRow(relation, DataRowVersion.Original) Is row) Then Return True
                    Next
                    Return False
                Case Else
                    Return False
            End Select
        End Function
    End Class

    ''' <summary>Turns a reader's Filter condition into the SQL fragments its queries splice in.</summary>
    Public NotInheritable Class QueryHelper
        Private Sub New()
        End Sub

        ''' <summary>A whole WHERE clause for the condition, or nothing when there is none.</summary>
        Public Shared Function GetFilterString(ByVal filterCondition As String) As String
            If String.IsNullOrEmpty(filterCondition) OrElse filterCondition.Trim().Length = 0 Then Return ""
            Return " WHERE (" & filterCondition & ") "
        End Function

        ''' <summary>The condition put in front of the query's own conditions, or nothing when there is none.</summary>
        Public Shared Function AddFilterString(ByVal filterCondition As String) As String
            If String.IsNullOrEmpty(filterCondition) OrElse filterCondition.Trim().Length = 0 Then Return ""
            Return " (" & filterCondition & ") AND "
        End Function
    End Class

    ''' <summary>
    ''' A transaction of the business framework: while it is open, the adapters on its thread join it
    ''' (each project generates the class that implements it).
    ''' </summary>
    Public Interface IDeklaritTransaction
        Inherits IDisposable

        Sub Commit()
        Sub Rollback()
    End Interface

End Namespace
