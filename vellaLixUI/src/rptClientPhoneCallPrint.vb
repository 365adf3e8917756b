' Binds the report to phone-call rows fetched by client or by single contact, then titles the
' header with the first row's client name before printing.
Imports vellaLix.Data
Imports DevExpress.Xpo

Public Class rptClientPhoneCallPrint
    Private vw As XPView

    Private msgType As vellaLix.MPPresenter.ApplicationEnums.ContactType


    Public Sub New(contactID As Guid, All As Boolean)
        MyBase.New()
        InitializeComponent()
        Using pv As New vwClientPhonePrint
            ' When All is true, contactID is looked up as a client GUID; otherwise it is looked up
            ' as a contact GUID.
            If All Then
                vw = vwClientPhonePrint.GetByClientGUID(contactID)
            Else
                vw = vwClientPhonePrint.GetByContactGUID(contactID)
            End If
            Me.DataSource = vw


        End Using

    End Sub


    Private Sub rptClientPhoneCallPrint_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
        ' With no rows there is no vw(0), so the header keeps its designer text.
        If vw.Count = 0 Then
            Exit Sub
        End If
        XrHeader.Text = "Contact Report - " & String.Format("{0} {1}", vw(0)("ClientFirstName"), vw(0)("ClientLastName"))

    End Sub
End Class
