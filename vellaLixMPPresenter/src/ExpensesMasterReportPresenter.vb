' Loads expenses dated within the view's range into an XPO unit of work, fills in each one's GST
' amount from the view's GST rate, and gives the collection to the view for editing. Edits and
' removals stay in the unit of work until Save commits them; Dispose releases it.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data
Imports System.ComponentModel

Public Class ExpensesMasterReportPresenter
   Implements IDisposable

   Private ReadOnly _view As IExpensesMasterReport
   Private ReadOnly _gstRate As Double
   Private _Session As UnitOfWork = New UnitOfWork(XpoDefault.DataLayer)

   Public Property Session() As UnitOfWork
      Get
         Return _Session
      End Get
      Set(ByVal value As UnitOfWork)
         _Session = value
      End Set
   End Property

   Public Sub Dispose() Implements IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
   End Sub

   Protected Overridable Sub Dispose(disposing As Boolean)
      If disposing AndAlso Session IsNot Nothing Then
         Session.Dispose()
         Session = Nothing
      End If
   End Sub

   Public Sub New(view As IExpensesMasterReport)
      _view = view
      _gstRate = _view.GSTRate
      Init()
   End Sub

   Private Sub Init()
      _view.CategoryExpenses = New XPCollection(Of CategoryExpenses)(Session)
   End Sub

   Public Sub GetExpenseList()

      ' An unset start date means first use: the range defaults to today through 30 days ahead.
      If _view.StartDate.Equals(Date.MinValue) Then
         _view.StartDate = Date.Today
         _view.EndDate = Date.Today.AddDays(30)
      End If

      ' Adding 86399 seconds moves the end bound to 23:59:59 of the end day, so a midnight EndDate
      ' includes that whole day.
      Dim ExpensesList As XPCollection(Of Expenses) = New XPCollection(Of Expenses)(Session,
                                                         CriteriaOperator.Parse("[ExpenseDate] >= ? AND [ExpenseDate] <= ?",
                                                         _view.StartDate,
                                                         DateAdd(DateInterval.Second, 86399, _view.EndDate)))

      Dim e As Expenses
      For Each e In ExpensesList
         If e.IsGSTIncluded Then
            ' Extracts the tax from a tax-inclusive total, rounded to 4 decimals: at a rate of 10,
            ' a total of 110 gives 110 - 110/1.1 = 10.
            e.GSTAmount = CType(FormatNumber((CType(e.TotalAmount, Double) - CType(e.TotalAmount, Double) / (1 + (_gstRate / 100))), 4, TriState.True, TriState.UseDefault, TriState.UseDefault), Decimal)
         Else
            e.GSTAmount = 0
         End If
      Next

      ' Removing a row from the collection deletes the object in the unit of work; the deletion is
      ' applied at the next Save.
      ExpensesList.DeleteObjectOnRemove = True

      _view.ExpensesList = ExpensesList

   End Sub

   Public Sub Save()
      Session.CommitChanges()
   End Sub

End Class
