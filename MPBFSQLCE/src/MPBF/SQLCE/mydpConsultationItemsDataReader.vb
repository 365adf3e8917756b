' Exposes dpConsultationItemsDataReader through IdpConsultationItemsDataReader. Filter and Order
' have no storage in this class; they read and write the inner reader's own properties. Open takes
' no arguments, which leaves Filter and Order as the only inputs this wrapper passes on.
Imports vellaLix.MPBF
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports System.Security.Cryptography

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class mydpConsultationItemsDataReader
    Implements IdpConsultationItemsDataReader
    Private CIDR As dpConsultationItemsDataReader

    Public Sub New()
        CIDR = New dpConsultationItemsDataReader
    End Sub

    Public Sub Close() Implements IdpConsultationItemsDataReader.Close
        CIDR.Close()
    End Sub

    ''' <summary>
    ''' No field here backs this property; get and set go directly to CIDR.
    ''' </summary>
    Public Property Filter() As String Implements IdpConsultationItemsDataReader.Filter
        Get
            Return CIDR.Filter
        End Get
        Set(ByVal Value As String)
            CIDR.Filter = Value
        End Set
    End Property
    Public Function Open() As IDataReader Implements IdpConsultationItemsDataReader.Open
        Return CIDR.Open
    End Function

    Public Property Order() As System.Collections.ArrayList Implements IdpConsultationItemsDataReader.Order
        Get
            Return CIDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            CIDR.Order = Value
        End Set
    End Property
End Class

End Namespace
