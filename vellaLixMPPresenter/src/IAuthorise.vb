''' <summary>
''' Declares a read-only user ID, a password property and a password setter.
''' </summary>
Public Interface IAuthorise

    Sub SetPassword(ByVal NewPassword As String)
    ReadOnly Property UserID() As Integer
    Property Password() As String
End Interface
