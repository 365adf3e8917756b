''' <summary>
''' Specifies a value in calling the ExitWindowsEx API function
''' </summary>
Public Enum RestartOptions
    LogOff = 0
    PowerOff = 8
    Reboot = 2
    ShutDown = 1
    ''' <summary>
    ''' Suspend and Hibernate are negative, so they never match any of the non-negative values
    ''' above.
    ''' </summary>
    [Suspend] = -1
    [Hibernate] = -2
End Enum
