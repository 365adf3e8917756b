' Holds the statement mode shared by the write helpers and the column list that every scan
' selects; that list's order fixes the reader column positions.
Imports System.Data
Imports System.Resources
Imports Deklarit.Data

Namespace MPBF.SQLCE
Partial Class CreditCardTypesDataAdapter

    Private Gx_mode, sMode29 As System.Data.StatementType
    Private ReadOnly m_SelectString29 As String = "TM1.[CreditCardTypeID], TM1.[CreditCard], TM1.[CreditCard_CardPrefix], TM1.[MerchantID]"

End Class
End Namespace
