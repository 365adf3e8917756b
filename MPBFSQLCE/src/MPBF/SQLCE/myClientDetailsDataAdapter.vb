' Presents ClientDetailsDataReader through IClientDetailsDataReader. One inner reader is created
' in the constructor, and each method passes its argument straight through and returns the result
' unchanged. Keys are GUIDs for client, title, benefit type, health fund, occupation and preferred
' payment type, and integers for the created-by and last-updated-by fields. No checking or
' conversion of arguments happens in this class.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

''' <summary>
''' Named as an adapter but implements the reader interface; SimpleDataReaderFactory returns it from
''' GetClientDetailsDataReader.
''' </summary>
Public Class myClientDetailsDataAdapter
    Implements IClientDetailsDataReader
    Private CDDR As ClientDetailsDataReader

    Public Sub New()
        CDDR = New ClientDetailsDataReader
    End Sub

    Public Sub Close() Implements IClientDetailsDataReader.Close
        CDDR.Close()
    End Sub

    Public Function Open() As IDataReader Implements IClientDetailsDataReader.Open
        Return CDDR.Open
    End Function

    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByBenefitTypeGUID
        Return CDDR.OpenByBenefitTypeGUID(benefitTypeGUID)
    End Function

    ''' <summary>
    ''' The created-by and last-updated-by lookups take Integer IDs, not GUIDs like the other keys
    ''' here.
    ''' </summary>
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As IDataReader Implements IClientDetailsDataReader.OpenByClientCreatedBy
        Return CDDR.OpenByClientCreatedBy(clientCreatedBy)
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByClientGUID
        Return CDDR.OpenByClientGUID(clientGUID)
    End Function

    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As IDataReader Implements IClientDetailsDataReader.OpenByClientLastUpdatedBy
        Return CDDR.OpenByClientLastUpdatedBy(clientLastUpdatedBy)
    End Function

    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByClientTitleGUID
        Return CDDR.OpenByClientTitleGUID(clientTitleGUID)
    End Function

    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByHealthFundGUID
        Return CDDR.OpenByHealthFundGUID(healthFundGUID)
    End Function

    Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByOccupationGUID
        Return CDDR.OpenByOccupationGUID(occupationGUID)
    End Function

    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As IDataReader Implements IClientDetailsDataReader.OpenByPreferredPaymentTypeGUID
        Return CDDR.OpenByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
    End Function
End Class

End Namespace
