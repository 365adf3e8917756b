' Holds the scan command and its open reader, which the scan and load methods share while a fill
' walks rows.
Imports System.Data
Imports System.Resources
Imports Deklarit.Data


Namespace MPBF.SQLCE
Partial Class CreditCardTypesDataAdapter

    Private cmCreditCardTypesSelect4 As Deklarit.Data.ReadWriteCommand
    Private CreditCardTypesSelect4 As System.Data.IDataReader
End Class
End Namespace
