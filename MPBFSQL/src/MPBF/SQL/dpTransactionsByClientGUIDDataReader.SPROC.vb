' Builds a SQL ORDER BY clause from a list of sort attributes, putting ORDER BY before the first
' term and commas between the rest.
Imports System
Imports System.Collections
Imports Deklarit.Data
Imports vellaLix.MPBF
Imports Microsoft.VisualBasic


Namespace MPBF.SQL
Partial Public Class dpTransactionsByClientGUIDDataReader

#Region "Implementer la recherche"

    ' Chaîne ORDER BY construite à partir des attributs de tri

    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrderBy As String = ""
        Dim strSeparator As String = ""
        ' An empty list leaves the separator empty, so the function returns an empty string and no
        ' ORDER BY clause.
        If ListOrder.Count > 0 Then
            strSeparator = " ORDER BY "
        End If
        Dim myOrderAttribute As OrderAttribute
        For Each myOrderAttribute In ListOrder
            ' A term gets DESC when its flag differs from AscendingOrder, so passing False
            ' reverses every attribute's direction.
            If myOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                strOrderBy &= strSeparator & " " & myOrderAttribute.OrderAttributeString
            Else
                strOrderBy &= strSeparator & " " & myOrderAttribute.OrderAttributeString & " DESC"
            End If
            ' Example: A ascending, B descending, AscendingOrder True gives " ORDER BY  A,  B
            ' DESC".
            strSeparator = ", "
        Next
        Return strOrderBy
    End Function

#End Region

End Class
End Namespace
