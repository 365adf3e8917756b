Imports vellaLix.MPPresenter.ApplicationEnums

''' <summary>
''' Asks which transactions the Transaction Report exports or prints: the invoices or the payments.
''' The radio items carry the DataToExport values, so Export casts the chosen one.
''' </summary>
Public Class TransactionReportExportOptions

    Public ReadOnly Property Export As DataToExport
        Get
            Return CType(rgrpExport.EditValue, DataToExport)
        End Get
    End Property

End Class
