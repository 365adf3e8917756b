' Sends SMS messages through an SMSInfoSMSGlobal instance and records them in the client's contact
' history. The constructor copies credentials from the ISMSHelper before creating that instance,
' and the helper's CountryID later shapes phone numbers. SendMessage strips the number and sends.
' On a non-error message ID it calls AddToContactHistory, which reads the MessageBody, MessageID
' and ClientGUID set earlier; ClientGUID is whatever GetMobilePhone or a caller last set. Other
' members look up mobile numbers, balance and delivery results.
Imports vellaLix.MPBF
Imports System.Collections
Imports System.Windows.Forms

Public Class uSMS
    Implements ISMS
    Private SMS As ISMSInfo
    Private SMSProvider As ApplicationEnums.SMSProvider
    Private _smsHelper As ISMSHelper

    ' The reply options (the SMSGlobalReplies setting) that change how a reminder is sent: replies to
    ' the registered e-mail address go out through the e-mail to SMS gateway.
    Public Enum SMSReplyOptions
        Email2SMS = 1
    End Enum

    Public Property ClientGUID As System.Guid Implements ISMS.ClientGUID

    Public Property MessageBody As String Implements ISMS.MessageBody


    Public Property Username As String Implements ISMS.Username
    Public Property Password As String Implements ISMS.Password

    Public Property APIID As String Implements ISMS.APIID
    Public Property MessageID As String Implements ISMS.MessageID
    Public Property Sendername As String Implements ISMS.Sendername

    ''' <summary>
    ''' Returns the balance as a whole-number string when the provider's reply converts with CInt.
    ''' Any reply that does not convert, such as plain text, gives Not Available.
    ''' </summary>
    Public Function GetSMSBalance() As String Implements ISMS.GetSMSBalance
        Dim x As String = SMS.QueryBalance

        Try
            Return CInt(x)
        Catch ex As Exception
            Return "Not Available"
        End Try

    End Function


    Public Sub AddToContactHistory(ByVal AppointmentGUID As Guid, ByVal MobileNumber As String, ByVal TestMessage As Boolean) Implements ISMS.AddToContactHistory
        Dim appointment As Data.Appointments
        Dim SMSContactHistory As Data.AutoReminderHistory
        ' Both records go into one unit of work and are saved together by CommitChanges. Disposing
        ' it at End Using releases the session.
        Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

            appointment = uow.GetObjectByKey(Of Data.Appointments)(AppointmentGUID)


            Dim dt As New DateTime
            Dim ap As New DateTime
            ' When the appointment key is not found, dt and ap stay at DateTime's default value.
            ' The check below then leaves ReminderAppointmentDate unset.
            If Not IsNothing(appointment) Then
                dt = appointment.AppointmentDate
                ap = appointment.AppointmentStartTime
            End If

            If Not TestMessage Then

                Dim SMSContactEvent As New Data.Contacts(uow)
                With SMSContactEvent
                    .MessageDetail = Me.MessageBody
                    .ContactDate = Date.Today
                    .ContactTime = Now
                    ' The contact type is fetched by key 3 and the client by the ClientGUID
                    ' property, so ClientGUID must be set before this call.
                    .ContactTypes = uow.GetObjectByKey(Of Data.ContactTypes)(3)
                    .Client = uow.GetObjectByKey(Of Data.Client)(Me.ClientGUID)
                    ' An empty UserInfo stores the message ID as 1; otherwise the ID returned by
                    ' the last SendMsg is kept.
                    If SMS.UserInfo = "" Then
                        .SMSMsgID = "1"
                    Else
                        .SMSMsgID = MessageID
                    End If
                    .SMSSessionID = SMS.UserInfo
                    .SMSResult = 0
                    If dt <> Nothing Then
                        .ReminderAppointmentDate = dt


                    End If
                End With

            Else
                ' Test sends skip the Contacts record and log the history under a fixed GUID
                ' instead of the client's. This also overwrites the instance's ClientGUID.
                Me.ClientGUID = New Guid("11111111-1111-1111-1111-111111111111")
            End If

            SMSContactHistory = New Data.AutoReminderHistory(uow)
            With SMSContactHistory
                .ClientGUID = Me.ClientGUID
                .AppointmentGUID = AppointmentGUID
                .AppointmentStartTime = ap

                If SMS.UserInfo = "" Then
                    .InternalSessionID = New Guid("22222222-2222-2222-2222-222222222222")
                Else
                    ' A non-empty UserInfo must be in GUID format, otherwise the Guid constructor
                    ' throws before anything is committed.
                    .InternalSessionID = New Guid(SMS.UserInfo)
                End If

                .NotificationType = "S"
                .SendDateTime = Date.Now
                .SentTo = MobileNumber
                .SMSResultCode = 0

            End With
            uow.CommitChanges()
        End Using
    End Sub

    Public Function CheckInternet() As Boolean Implements ISMS.CheckInternet

        Return SMS.SufficientBalance

    End Function

    Public Function GetMobilePhone(ByVal _ClientGUID As Guid) As String Implements ISMS.GetMobilePhone
        Dim phones As New MPBF.PhoneDataSet
        Dim phoneadapter As MPBF.IPhoneDataAdapter
        phoneadapter = MPBF.DataAdapterFactory.GetPhoneDataAdapter
        Me.ClientGUID = _ClientGUID
        phoneadapter.FillByClientGUID(phones, _ClientGUID)
        Dim phoneTypes As New MPBF.PhoneTypeDataSet
        Dim phoneTypeAdapter As MPBF.IPhoneTypeDataAdapter
        phoneTypeAdapter = MPBF.DataAdapterFactory.GetPhoneTypeDataAdapter
        phoneTypeAdapter.Fill(phoneTypes)

        Dim MobileStr As String
        Dim _phoneTypeGUID As Guid

        ' First pass: returns the first primary phone whose type is flagged as mobile.
        For Each row As PhoneDataSet.PhoneRow In phones.Phone
            If row.PrimaryPhone = True Then
                _phoneTypeGUID = row.PhoneTypeGUID
                For Each ptrow As PhoneTypeDataSet.PhoneTypeRow In phoneTypes.PhoneType
                    If row.PhoneTypeGUID = ptrow.PhoneTypeGUID Then
                        If ptrow.IsMobilePhoneType = True Then
                            MobileStr = GetMobileNo(row)
                            Return MobileStr
                        End If

                    End If
                Next
            End If
        Next

        ' Fallback: with no primary mobile, any mobile-type phone is returned; with none, the
        ' result is an empty string.
        For Each row As PhoneDataSet.PhoneRow In phones.Phone
            _phoneTypeGUID = row.PhoneTypeGUID
            For Each ptrow As PhoneTypeDataSet.PhoneTypeRow In phoneTypes.PhoneType
                If row.PhoneTypeGUID = ptrow.PhoneTypeGUID Then
                    If ptrow.IsMobilePhoneType = True Then
                        MobileStr = GetMobileNo(row)
                        Return MobileStr
                    End If

                End If
            Next
        Next

        Return String.Empty

    End Function
    ''' <summary>
    ''' Normalises a number for sending: spaces and asterisks are removed, one leading zero is
    ''' dropped, and the helper's CountryID is prefixed unless already present. Example with
    ''' CountryID 61: 0412 345 678 becomes 412345678, then 61412345678.
    ''' </summary>
    Private Function GetMobileNo(ByVal PhoneRow As PhoneDataSet.PhoneRow) As String
        Dim _MobileStr As String
        _MobileStr = PhoneRow.PhoneNo
        _MobileStr = Replace(_MobileStr, " ", "") 'remove blanks
        _MobileStr = Replace(_MobileStr, "*", "") 'remove blanks
        If _MobileStr.StartsWith("0") Then
            _MobileStr = Mid(_MobileStr, 2)
        End If

        If Not _MobileStr.StartsWith(_smsHelper.CountryID) Then
            _MobileStr = _smsHelper.CountryID & _MobileStr
        End If

        Return _MobileStr
    End Function
    ''' <summary>
    ''' Lists every mobile-type phone of the client, primary or not, with spaces removed but no
    ''' country prefix. The primary one is marked with a trailing asterisk, which SendMessage and
    ''' GetMobileNo strip again.
    ''' </summary>
    Public Function GetMobilePhones(ByVal ClientGUID As Guid) As ArrayList
        Dim phones As New MPBF.PhoneDataSet
        Dim phoneadapter As MPBF.IPhoneDataAdapter
        phoneadapter = MPBF.DataAdapterFactory.GetPhoneDataAdapter
        Me._clientGUID = ClientGUID
        phoneadapter.FillByClientGUID(phones, _clientGUID)
        Dim phoneTypes As New MPBF.PhoneTypeDataSet
        Dim phoneTypeAdapter As MPBF.IPhoneTypeDataAdapter
        phoneTypeAdapter = MPBF.DataAdapterFactory.GetPhoneTypeDataAdapter
        phoneTypeAdapter.Fill(phoneTypes)
        Dim _phoneTypeGUID As Guid
        Dim MobileStr As String


        'for labtests as we want all the mobiles that can be linked to a client, even if they are not primary
        Dim MobileList As New ArrayList
        For Each row As PhoneDataSet.PhoneRow In phones.Phone
            _phoneTypeGUID = row.PhoneTypeGUID
            For Each ptrow As PhoneTypeDataSet.PhoneTypeRow In phoneTypes.PhoneType
                If row.PhoneTypeGUID = ptrow.PhoneTypeGUID Then
                    If ptrow.IsMobilePhoneType = True Then
                        MobileStr = row.PhoneNo

                        MobileStr = Replace(MobileStr, " ", "") 'remove blanks

                        If row.PrimaryPhone Then
                            MobileStr = MobileStr & "*"
                        End If

                        MobileList.Add(MobileStr)

                    End If
                End If
            Next
        Next
        Return MobileList
    End Function

    Public Function SendMessage(ByVal Message As String, ByVal MobileNumber As String, ByVal HeaderFrom As String, ByVal AppointmentGUID As Guid, Optional ByVal TestMessage As Boolean = False, Optional ByVal ReplyOption As Integer = -1) As String Implements ISMS.SendMessage


        SMS.smsFROM = HeaderFrom
        Me.MessageBody = Message
        MobileNumber = Replace(MobileNumber, " ", "")
        MobileNumber = Replace(MobileNumber, "*", "")
        ' The returned message ID doubles as the send result: an ID starting with ERR is treated
        ' as an error and skips the history entry.
        Me.MessageID = SMS.SendMsg(Message, MobileNumber, HeaderFrom, ReplyOption)
        If Me.MessageID.StartsWith("ERR") = False Then
            ' Test messages are never logged from here.
            If Not TestMessage Then
                AddToContactHistory(AppointmentGUID, MobileNumber, TestMessage)
            End If
        End If

        Return Me.MessageID

    End Function

    ''' <summary>
    ''' Reads the last three characters of the provider reply. ERR maps to 0, and anything else is
    ''' parsed as a number and cast to SMSResultCode, so a reply ending in 003 yields code 3.
    ''' </summary>
    Public Function GetMsgResult(ByVal SMSMsgID As String) As SMSResultCode Implements ISMS.GetMsgResult
        Dim ret As Integer
        Dim res As String = SMS.QueryMsgResult(SMSMsgID)

        If Right(res, 3) = "ERR" Then
            ret = 0
        Else
            ret = CInt(Right(res, 3))
        End If

        Return CType(ret, SMSResultCode)

    End Function

    Public Sub New(ByVal smsHelper As ISMSHelper)
        _smsHelper = smsHelper
        Me.Username = _smsHelper.SMSUsername
        Me.Password = _smsHelper.SMSPassword

        ' Created after Username and Password are set and given this instance, so the credentials
        ' are in place when it is built.
        SMS = New SMSInfoSMSGlobal(Me)

    End Sub

End Class
