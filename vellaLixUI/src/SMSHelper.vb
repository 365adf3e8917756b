''' <summary>
''' Supplies the SMS settings that the presenter layer reads through ISMSHelper, taking the account
''' username and password and the reply and country defaults from the application-wide LANNEVEL
''' settings. The constructor seeds ReplyOption from the global replies setting, and callers may
''' then overwrite it. CountryID falls back to the application country code until a non-empty value
''' is assigned. SMSDetailsEntered tells callers whether both credentials are present before a send
''' is attempted.
''' </summary>
Public Class SMSHelper
    Implements MPPresenter.ISMSHelper

    Public Sub New()
        ReplyOption = My.MyApplication.LANNEVEL.SMSGlobalReplies
    End Sub


    Private _countryID As String
    Public Property CountryID As String Implements MPPresenter.ISMSHelper.CountryID
        Get
            ' Assigning Nothing or "" restores the application default, so the getter never
            ' returns an empty country code.
            If IsNothing(_countryID) OrElse _countryID = String.Empty Then
                Return CStr(My.MyApplication.LANNEVEL.CountryCode)
            Else
                Return _countryID
            End If
        End Get
        Set(ByVal value As String)
            _countryID = value
        End Set
    End Property

    Public Function SMSDetailsEntered() As Boolean Implements MPPresenter.ISMSHelper.SMSDetailsEntered
        ' In VB a Nothing string compares equal to String.Empty, so missing credentials also
        ' return False here.
        If SMSPassword = String.Empty Then Return False
        If SMSUsername = String.Empty Then Return False

        Return True
    End Function

    Public ReadOnly Property SMSUsername As String Implements MPPresenter.ISMSHelper.SMSUsername
        Get
            Return My.MyApplication.LANNEVEL.SMSAUUsername
        End Get
    End Property

    Public ReadOnly Property SMSPassword As String Implements MPPresenter.ISMSHelper.SMSPassword
        Get
            Return My.MyApplication.LANNEVEL.SMSAUPassword
        End Get
    End Property

    Private _replyOption As Integer
    Public Property ReplyOption() As Integer Implements MPPresenter.ISMSHelper.ReplyOption
        Get
            Return _replyOption
        End Get
        Set(ByVal Value As Integer)
            _replyOption = Value
        End Set
    End Property
End Class
