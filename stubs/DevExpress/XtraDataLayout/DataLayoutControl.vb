' Stand-in for DevExpress.XtraDataLayout: a DataLayoutControl is the layout control (see XtraLayout) that also holds the
' DataSource and DataMember its editors are bound to.
Namespace DevExpress.XtraDataLayout
    Public Class DataLayoutControl
        Inherits XtraLayout.LayoutControl

        Public Property DataSource As Object
        Public Property DataMember As String
    End Class
End Namespace
