Imports vellaLix.MPBF

''' <summary>
''' The SMS result codes that the reminder screens list, each with the description shown beside it.
''' </summary>
Public Class SMSResultCodeMetaData

    Public Shared ReadOnly Property Values() As Array
        Get
            Return [Enum].GetValues(GetType(SMSResultCode))
        End Get
    End Property

    ''' <summary>
    ''' The code's name in words: MessageQueuedForLaterDelivery gives "Message Queued For Later Delivery".
    ''' </summary>
    Public Shared Function GetDescription(ByVal code As SMSResultCode) As String
        Return System.Text.RegularExpressions.Regex.Replace(code.ToString(), "(?<=[a-z])(?=[A-Z])", " ")
    End Function

End Class
