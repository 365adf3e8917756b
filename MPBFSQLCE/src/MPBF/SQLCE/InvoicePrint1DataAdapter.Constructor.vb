' Sets the default sort to ClientGUID ascending and builds the forward and reversed ORDER BY text
' from it.
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
	
''' <include file="AdapterDoc.xml" path="Adapter/*[name()='info']/*"/>
Partial Public Class InvoicePrint1DataAdapter
	
	Public Sub New()
		MyBase.New
		Init_order_Referral()
		Me.orderString = GetOrderString(Me.Order, True)
		Me.reverseOrderString = GetOrderString(Me.Order, False)
	End Sub
	
End Class
End Namespace
