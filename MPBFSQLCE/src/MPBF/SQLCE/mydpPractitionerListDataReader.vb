' Forwards IdpPractitionerListDataReader calls to one dpPractitionerListDataReader created in the
' constructor. Open passes its enabledUsersOnly flag through unchanged. Order gets and sets the
' inner reader's property, with no storage of its own.
Imports vellaLix.MPBF
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports System.Security.Cryptography

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class mydpPractitionerListDataReader
    Implements IdpPractitionerListDataReader
    Private PLDR As dpPractitionerListDataReader

    Public Sub New()
        PLDR = New dpPractitionerListDataReader
    End Sub

    Public Sub Close() Implements IdpPractitionerListDataReader.Close
        PLDR.Close()
    End Sub

    Public Function Open(ByVal enabledUsersOnly As Boolean) As System.Data.IDataReader Implements IdpPractitionerListDataReader.Open
        Return PLDR.Open(enabledUsersOnly)
    End Function

    Public Property Order() As System.Collections.ArrayList Implements IdpPractitionerListDataReader.Order
        Get
            Return PLDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            PLDR.Order = Value
        End Set
    End Property
End Class

End Namespace
