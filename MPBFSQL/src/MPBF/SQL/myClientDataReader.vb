' Lets callers that depend on IClientDataReader read client rows through the SQL ClientDataReader.
' Each lookup forwards its key unchanged, and the IDataReader it gets back goes straight to the
' caller. All calls share one wrapped instance, so Close ends whatever that instance last opened.
Option Explicit On 

Namespace MPBF.SQL
''' <summary>
''' Implements IClientDataReader by wrapping one ClientDataReader. It has the same lookups as
''' myClientDetailsDataAdapter but targets a different underlying reader. Close acts on that single
''' reader.
''' </summary>
Public Class myClientDataReader
    Implements vellaLix.MPBF.IClientDataReader

    ''' <summary>
    ''' Built with the wrapper and never replaced, so readers from successive Open calls all come
    ''' from this one object.
    ''' </summary>
    Private CDR As New vellaLix.MPBF.SQL.ClientDataReader

    ''' <summary>
    ''' Call this once the caller has finished with the reader returned by an Open method.
    ''' </summary>
    Public Sub Close() Implements MPBF.IClientDataReader.Close
        CDR.Close()
    End Sub

    ''' <summary>
    ''' Takes no key, so this wrapper adds no condition before the wrapped reader opens.
    ''' </summary>
    Public Function Open() As System.Data.IDataReader Implements MPBF.IClientDataReader.Open
        Return CDR.Open()
    End Function

    ''' <summary>
    ''' Each Guid-keyed lookup below follows the same pattern: the key is passed unchanged, and the
    ''' wrapped reader's IDataReader is returned as it is.
    ''' </summary>
    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByBenefitTypeGUID
        Return CDR.OpenByBenefitTypeGUID(benefitTypeGUID)
    End Function

    ''' <summary>
    ''' clientCreatedBy and clientLastUpdatedBy are Integer keys, while the other lookups take
    ''' Guids. All are passed through unchanged.
    ''' </summary>
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByClientCreatedBy
        Return CDR.OpenByClientCreatedBy(clientCreatedBy)
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByClientGUID
        Return CDR.OpenByClientGUID(clientGUID)
    End Function

    ''' <summary>
    ''' Takes an Integer key, like OpenByClientCreatedBy, and passes it through unchanged.
    ''' </summary>
    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByClientLastUpdatedBy
        Return CDR.OpenByClientLastUpdatedBy(clientLastUpdatedBy)
    End Function

    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByClientTitleGUID
        Return CDR.OpenByClientTitleGUID(clientTitleGUID)
    End Function

    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByHealthFundGUID
        Return CDR.OpenByHealthFundGUID(healthFundGUID)
    End Function

    Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByOccupationGUID
        Return CDR.OpenByOccupationGUID(occupationGUID)
    End Function

    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDataReader.OpenByPreferredPaymentTypeGUID
        Return CDR.OpenByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
    End Function

End Class
End Namespace
