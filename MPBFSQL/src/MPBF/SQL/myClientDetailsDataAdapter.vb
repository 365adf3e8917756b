' Serves client details lookups by passing each call to one ClientDetailsDataReader and returning
' the IDataReader it produces, unchanged. The wrapper has no other state, so the inner reader is
' the only thing its methods share. Close has to be called on the same wrapper that opened a
' reader, because it reaches only that wrapper's own inner instance.
Option Explicit On 

Namespace MPBF.SQL
''' <summary>
''' Despite the class name, this implements IClientDetailsDataReader by wrapping one
''' ClientDetailsDataReader. SimpleDataReaderFactory.GetClientDetailsDataReader returns it. Close
''' acts on that single reader.
''' </summary>
Public Class myClientDetailsDataAdapter
    Implements vellaLix.MPBF.IClientDetailsDataReader

    ''' <summary>
    ''' This reader is created with the wrapper and never replaced, so every Open method and Close
    ''' on one wrapper reach the same object, and two wrappers never share one.
    ''' </summary>
    Private CDDR As New vellaLix.MPBF.SQL.ClientDetailsDataReader

    ''' <summary>
    ''' This closes only this wrapper's reader; readers opened through any other instance are
    ''' untouched.
    ''' </summary>
    Public Sub Close() Implements MPBF.IClientDetailsDataReader.Close
        CDDR.Close()
    End Sub

    ''' <summary>
    ''' This opens without a key filter, unlike the OpenBy methods, each of which hands its single
    ''' key to the same inner reader.
    ''' </summary>
    Public Function Open() As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.Open
        Return CDDR.Open()
    End Function

    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByBenefitTypeGUID
        Return CDDR.OpenByBenefitTypeGUID(benefitTypeGUID)
    End Function

    ''' <summary>
    ''' clientCreatedBy and clientLastUpdatedBy are Integer keys, unlike the Guid keys used by the
    ''' other lookups. They are passed through unchanged.
    ''' </summary>
    Public Function OpenByClientCreatedBy(ByVal clientCreatedBy As Integer) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByClientCreatedBy
        Return CDDR.OpenByClientCreatedBy(clientCreatedBy)
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByClientGUID
        Return CDDR.OpenByClientGUID(clientGUID)
    End Function

    Public Function OpenByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByClientLastUpdatedBy
        Return CDDR.OpenByClientLastUpdatedBy(clientLastUpdatedBy)
    End Function

    Public Function OpenByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByClientTitleGUID
        Return CDDR.OpenByClientTitleGUID(clientTitleGUID)
    End Function

    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByHealthFundGUID
        Return CDDR.OpenByHealthFundGUID(healthFundGUID)
    End Function

    Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByOccupationGUID
        Return CDDR.OpenByOccupationGUID(occupationGUID)
    End Function

    Public Function OpenByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IClientDetailsDataReader.OpenByPreferredPaymentTypeGUID
        ' Nothing is checked here: whatever key arrives is handed on exactly as given.
        Return CDDR.OpenByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
    End Function

End Class
End Namespace
