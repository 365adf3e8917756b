' Forwards IdpUserPasswordDataReader calls to one dpUserPasswordDataReader created in the
' constructor. Open takes the integer user ID and passes it straight on. Filter and Order keep
' nothing here and get or set the inner reader's properties, so values set through this wrapper
' are the ones that inner instance holds when Open is forwarded.
Imports vellaLix.MPBF
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports System.Security.Cryptography

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class mydpUserPasswordDataReader
    Implements IdpUserPasswordDataReader

    Private UPDR As dpUserPasswordDataReader

    Public Sub New()
        UPDR = New dpUserPasswordDataReader
    End Sub

    Public Sub Close() Implements IdpUserPasswordDataReader.Close
        UPDR.Close()
    End Sub

    Public Property Filter() As String Implements IdpUserPasswordDataReader.Filter
        Get
            Return UPDR.Filter
        End Get
        Set(ByVal Value As String)
            UPDR.Filter = Value
        End Set
    End Property
    Public Function Open(ByVal userID As Integer) As IDataReader Implements IdpUserPasswordDataReader.Open
        Return UPDR.Open(userID)
    End Function

    Public Property Order() As System.Collections.ArrayList Implements IdpUserPasswordDataReader.Order
        Get
            Return UPDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            UPDR.Order = Value
        End Set
    End Property
End Class
End Namespace
