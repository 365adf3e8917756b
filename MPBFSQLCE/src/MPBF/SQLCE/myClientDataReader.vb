' Exposes client lookups through IClientDataReader by forwarding each call to one ClientDataReader
' created in the constructor. Each Open method returns the wrapped reader's IDataReader unchanged,
' and Close goes to that same instance, so a caller opens, reads, then closes through this one
' object.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

''' <summary>
''' Wraps ClientDataReader behind IClientDataReader. Only Close, Open and OpenByClientGUID implement
''' the interface. The other lookups exist only on this concrete type, so code holding the factory's
''' IClientDataReader must cast to reach them.
''' </summary>
Public Class myClientDataReader
    Implements IClientDataReader
    ''' <summary>
    ''' The only state: set once in the constructor and never replaced, so every call reaches the
    ''' same wrapped reader.
    ''' </summary>
    Private CDR As ClientDataReader

    Public Sub New()
        CDR = New ClientDataReader
    End Sub

    ''' <summary>
    ''' Forwards to the wrapped instance; the wrapper holds no reader of its own to release.
    ''' </summary>
    Public Sub Close() Implements IClientDataReader.Close
        CDR.Close()
    End Sub

    Public Function Open() As IDataReader Implements IClientDataReader.Open
        ' Returns the wrapped reader's result as it is, without caching anything here.
        Return CDR.Open
    End Function

    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByBenefitTypeGUID
        Return CDR.OpenByBenefitTypeGUID(benefitTypeGUID)
    End Function

    ''' <summary>
    ''' Integer key, unlike the Guid-keyed lookups around it.
    ''' </summary>
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As IDataReader Implements IClientDataReader.OpenByClientCreatedBy
        Return CDR.OpenByClientCreatedBy(clientCreatedBy)
    End Function

    ''' <summary>
    ''' The Guid is passed through unchanged, including Guid.Empty.
    ''' </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByClientGUID
        Return CDR.OpenByClientGUID(clientGUID)
    End Function

    ''' <summary>
    ''' The integer key is passed as given; no range check happens here.
    ''' </summary>
    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As IDataReader Implements IClientDataReader.OpenByClientLastUpdatedBy
        Return CDR.OpenByClientLastUpdatedBy(clientLastUpdatedBy)
    End Function

    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByClientTitleGUID
        Return CDR.OpenByClientTitleGUID(clientTitleGUID)
    End Function

    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByHealthFundGUID
        Return CDR.OpenByHealthFundGUID(healthFundGUID)
    End Function

    Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByOccupationGUID
        Return CDR.OpenByOccupationGUID(occupationGUID)
    End Function

    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As IDataReader Implements IClientDataReader.OpenByPreferredPaymentTypeGUID
        Return CDR.OpenByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
    End Function
End Class

End Namespace
