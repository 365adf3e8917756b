' Declares two command and reader pairs: pair 1 runs the record count query, and pair 2 runs the
' row select that loads referrals.
Namespace MPBF.SQL
Partial Public Class InvoicePrint1DataAdapter
	
#Region "Select"
	Dim cmReferralSelect1 As Deklarit.Data.ReadWriteCommand
	Dim ReferralSelect1 As System.Data.IDataReader
	Dim cmReferralSelect2 As Deklarit.Data.ReadWriteCommand
	Dim ReferralSelect2 As System.Data.IDataReader
#End Region

End Class
End Namespace
