' Reports incoming SMS contacts, those with SMSResult 100, whose ContactDate falls in the view's
' range, together with the Completed flag of any linked task. The query runs as raw SQL through
' the unit of work, and the nonpersistent SMSResults class supplies the column definitions for the
' XPDataView that carries the rows to the view. The constructor also loads the client list.
Imports System
Imports vellaLix.Data
Imports System.ComponentModel
Imports DevExpress.Data.Helpers
Imports vellaLix.MPBF
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports System.Globalization

Public Class IncomingSMSReportPresenter
   Implements IDisposable

   ''' <summary>
   ''' Row shape for the report, never stored; its fields mirror the columns selected in GetSMSList,
   ''' in the same order.
   ''' </summary>
   <NonPersistent>
   Public Class SMSResults
      Inherits XPLiteObject

      <Key>
      Public ContactGUID As Guid
      Public ClientGUID As Guid
      Public SMSResult As Integer
      Public ContactDate As DateTime
      Public ContactTime As DateTime
      Public MessageDetail As String
      Public SMSMsgID As String
      Public SMSSessionID As String
      Public ReminderAppointmentDate As DateTime
      Public Completed As Boolean

      Public Sub New(ByVal session As Session)
         MyBase.New(session)
      End Sub

   End Class

   Private _uow As UnitOfWork = New UnitOfWork(XpoDefault.DataLayer)

   Private ReadOnly _view As IIncomingSMSReport

   Public Sub New(view As IIncomingSMSReport)
      _view = view

      _view.ClientList = vwClientList.GetList(True)

   End Sub

   Public Sub Dispose() Implements IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
   End Sub

   Protected Overridable Sub Dispose(disposing As Boolean)
      If disposing AndAlso _uow IsNot Nothing Then
         _uow.Dispose()
         _uow = Nothing
      End If
   End Sub

   Public Sub GetSMSList()

      ' An unset start date defaults the range to the last 30 days.
      If _view.StartDate.Equals(Date.MinValue) Then
         _view.StartDate = Date.Today.AddDays(-30)
         _view.EndDate = Date.Today
      End If

      ' fprmat dates to ODBC canonicol form for SQL
      Dim ReportQueryString As String = String.Format(
                                      "SELECT     Contacts.ContactGUID, Contacts.ClientGUID, Contacts.SMSResult, Contacts.ContactDate, Contacts.ContactTime, Contacts.MessageDetail, " &
                                      "Contacts.SMSMsgID, Contacts.SMSSessionID, Contacts.ReminderAppointmentDate, Task.Completed " &
                                      "FROM Contacts " &
                                      "LEFT OUTER JOIN Task ON Contacts.ContactGUID = Task.ContactGUID " &
                                      "WHERE [ContactDate] >= {0} AND [ContactDate] < {1} " & _
                                      "AND (Contacts.SMSResult = 100)",
                                      "{ts '" + _view.StartDate.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'}",
                                      "{ts '" + DateAdd(DateInterval.Day, 1, _view.EndDate).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'}")

      ' The end bound is EndDate plus one day with a strict <, so a midnight EndDate includes its
      ' whole day; both bounds are ODBC {ts ...} literals built in invariant culture, so the SQL
      ' does not depend on locale.
      Dim r As SelectedData = _uow.ExecuteQuery(ReportQueryString)
      Dim dv As XPDataView = New XPDataView(_uow.Dictionary)
      ' The view's columns are built from SMSResults before the result set is loaded into it.
      dv.PopulateProperties(_uow.GetClassInfo(Of SMSResults))
      dv.LoadData(r)

      _view.SMSList = dv

   End Sub

End Class
