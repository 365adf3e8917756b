' Shows an editable grid of expenses for the date range in the report bar, with New and Save
' buttons added to that bar. The presenter reaches the form only through the IExpensesMasterReport
' members: the dates and the GST rate are read from the form and the settings, and ExpensesList
' keeps the collection and shows it. New adds a row to that kept collection, and Save hands the
' changes to the presenter and then loads the report again.
Imports DevExpress.Xpo
Imports vellaLix.Data

''' <summary>
''' Expenses: the expenses dated between two dates, with their GST worked out from the GST rate.
''' New adds an expense dated today; edits are written with Save.
''' </summary>
Public Class ExpensesMasterReport
    Inherits CustomReportBase
    Implements MPPresenter.IExpensesMasterReport

    Private presenter As MPPresenter.ExpensesMasterReportPresenter
    Private _expensesList As XPCollection(Of Expenses)
    Private _categoryExpenses As XPCollection(Of CategoryExpenses)
    Private WithEvents btnNew As New DevExpress.XtraEditors.SimpleButton With {.Text = "New", .Width = 75}
    Private WithEvents btnSave As New DevExpress.XtraEditors.SimpleButton With {.Text = "Save", .Width = 75}

    ''' <summary>
    ''' The bar and the editable grid are set up before the presenter exists, and the presenter is
    ''' created before LoadReport, which calls it.
    ''' </summary>
    Public Sub New()
        MyBase.New("Expenses")
        AddDateRange()
        AddToBar(btnNew, btnSave)
        gvReport.OptionsBehavior.Editable = True
        presenter = New MPPresenter.ExpensesMasterReportPresenter(Me)
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        presenter.GetExpenseList()
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The new row goes into the collection last given to ExpensesList, so that list has to be
        ' set first. It is created in presenter.Session and dated today.
        _expensesList.Add(New Expenses(presenter.Session) With {.ExpenseDate = Date.Today})
        grdReport.RefreshDataSource()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        presenter.Save()
        ' The reload makes the grid show the list as the presenter returns it after saving.
        LoadReport()
    End Sub

    Private Sub ExpensesMasterReport_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        presenter.Dispose()
    End Sub

    Public WriteOnly Property ExpensesList() As XPCollection(Of Expenses) Implements MPPresenter.IExpensesMasterReport.ExpensesList
        Set(ByVal value As XPCollection(Of Expenses))
            ' The collection is kept so that New can add to it, as well as shown.
            _expensesList = value
            ShowData(value)
        End Set
    End Property

    Public ReadOnly Property GSTRate() As Double Implements MPPresenter.IExpensesMasterReport.GSTRate
        Get
            Return My.MyApplication.LANNEVEL.GSTRate
        End Get
    End Property

    Public Property CategoryExpenses() As XPCollection(Of CategoryExpenses) Implements MPPresenter.IExpensesMasterReport.CategoryExpenses
        Get
            Return _categoryExpenses
        End Get
        Set(ByVal value As XPCollection(Of CategoryExpenses))
            _categoryExpenses = value
        End Set
    End Property

    Public Property StartDate() As Date Implements MPPresenter.IExpensesMasterReport.StartDate
        Get
            ' An empty editor converts to Date's default value and does not throw.
            Return CDate(dteStart.EditValue)
        End Get
        Set(ByVal value As Date)
            dteStart.EditValue = value
        End Set
    End Property

    Public Property EndDate() As Date Implements MPPresenter.IExpensesMasterReport.EndDate
        Get
            Return CDate(dteEnd.EditValue)
        End Get
        Set(ByVal value As Date)
            dteEnd.EditValue = value
        End Set
    End Property
End Class
