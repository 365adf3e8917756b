' Holds the command and reader for the row-count query, which GetInternalRecordCount creates,
' reads one value from and closes.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Data.SqlServer
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
Partial Public Class CreditCardTypesDataAdapter


    Private cmCreditCardTypesSelect1 As Deklarit.Data.ReadWriteCommand
    Private CreditCardTypesSelect1 As System.Data.IDataReader

End Class
End Namespace
