''' <summary>
''' Ends the computer's session after the program (the shutdown the closing dialog offers), through the
''' system's own shutdown command; force also closes programs that have unsaved work.
''' </summary>
Public NotInheritable Class WindowsController

    Public Shared Sub ExitWindows(ByVal how As RestartOptions, ByVal force As Boolean)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start("shutdown", "/s /t 0" & If(force, " /f", ""))
        Else
            Process.Start("shutdown", "-h now")
        End If
    End Sub

End Class
