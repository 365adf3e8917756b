' Creates a visible, editable calendar-visibility record for a user when none exists yet,
' committing it through an XPO unit of work on the default data layer.
Namespace MPBF
Public Class uNewUser

    Public Shared Sub AddCalendar(ByVal intUserID As Integer)
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

            ' intUserID is an Integer, so joining it into the criteria text gives a plain numeric
            ' comparison.
            Dim cv As vellaLix.Data.CalendarVisibility = uow.FindObject(Of vellaLix.Data.CalendarVisibility) _
                (DevExpress.Data.Filtering.CriteriaOperator.Parse("[UserID] = " & intUserID))

            If IsNothing(cv) Then

                Dim newcv As New vellaLix.Data.CalendarVisibility(uow)

                Dim u As vellaLix.Data.Users

                With newcv
                    .UserID = intUserID
                    .ShowCalendar = True

                    u = uow.GetObjectByKey(Of vellaLix.Data.Users)(intUserID)

                    ' Leaving here skips CommitChanges, so disposing the unit of work drops the
                    ' unsaved newcv and nothing is written for an unknown user.
                    If IsNothing(u) Then
                        Exit Sub
                    End If
                    .Practitioner = uow.GetObjectByKey(Of vellaLix.Data.Users)(intUserID)
                    .CalendarReadOnly = False
                    .CalendarBackColour = -4128832
                End With


                uow.CommitChanges()
            End If
        End Using


    End Sub

End Class
End Namespace
