Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Partial Public Class InvoiceTemplate
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent has run. Setting a value or
    ''' binding on a control before that call would dereference Nothing.
    ''' </summary>
    Public Sub New()
        ' MyBase.New must be the first statement of a Visual Basic constructor, so the
        ' XtraReport base is set up before any control is created.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub


End Class
