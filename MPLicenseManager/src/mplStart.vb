' Reads the command-line switches and either runs one maintenance action (release, support,
' upgrade or update) or runs the licence check, which decides between full activation and trial.
' Arguments are lowercased into a list, so switch matching ignores case. The switches are tested
' in a fixed order, and the first one that matches ends the run. That makes "release" win over
' "upgrade" if both are given. Outcomes reach the caller as the process exit code, set either
' through Environment.Exit or through the Function's return value.
Imports System.IO

Module mplStart

    Public Function Main() As Integer
        '/upgrade or maintenance checks
        Dim args As New ArrayList
        ' Each argument is lowercased here, so every later Contains and StartsWith test compares
        ' against lowercase literals, and any values taken from the arguments (names, e-mail) are
        ' lowercase too.
        For Each s As String In My.Application.CommandLineArgs
            args.Add(s.ToLower)
        Next
        VistaTools.Auto = args.Contains("auto")
        ' Update data is read only when the "auto" switch is present; VistaTools.Auto keeps the
        ' flag for its own use.
        If VistaTools.Auto Then
            VistaTools.ReadMPUpdateData()
        End If

        Dim iResult As Integer = 0

        '=========================================================================
        ' part for application - checks for licence existing if not returns trial
        Try

            ' Any exception thrown by these switch handlers goes to the Catch below, which shows
            ' it and returns 0 without reaching the licence check.
            If args.Contains("releaseimmediate") Then             ' Release licence (Developer Mode)
                Dim viewer As New MPLicense(False)
                viewer.ReleaseLicense(True)
                'Licence released so end
                Exit Function
            End If

            ' A plain Exit Function returns the Integer default 0 as the exit code.
            If args.Contains("release") Then             ' Release licence 
                Using x As New ReleaseForm
                    x.ShowDialog()

                End Using

                Exit Function
            End If

            If args.Contains("support") Then
                Dim fullName As String = ""
                Dim lastName As String = ""
                Dim eMail As String = ""
                Dim clientVersion As String = FileVersionInfo.GetVersionInfo(IO.Path.Combine(Application.StartupPath, "vellaLix.exe")).FileVersion
                Dim versionType As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix", "VersionType", "Unknown").ToString
                Dim licence As New MPLicense(False)
                ' A value is the second colon-separated piece of a prefixed argument, so "f:abc"
                ' gives "abc" and "e:a:b" gives only "a". When a prefix appears twice, the later
                ' argument wins.
                For Each arg As String In args
                    If arg.ToLower.StartsWith("f:") Then
                        fullName = Split(arg, ":")(1)
                    End If
                    If arg.ToLower.StartsWith("l:") Then
                        lastName = Split(arg, ":")(1)
                    End If
                    If arg.ToLower.StartsWith("e:") Then
                        eMail = Split(arg, ":")(1)
                    End If
                Next


                ' Remote support starts only with a valid maintenance plan; otherwise the switch
                ' ends silently with exit code 0.
                If licence.MaintenancePlanOK Then


                    Dim remoteSys As String

                    remoteSys = "lmir"
                    ' remoteSys is set just above, so the branch taken follows that assignment.
                    Select Case remoteSys.ToUpper
                        Case "LMIR"
                            ' connect to LMIR directly or GoToAssist
                            Dim LMIRpathandfilename As String = Convert.ToString(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Support", "", ""))
                            ' The executable is searched for in three places: first the path in
                            ' the default value of the Support registry key, then the Program
                            ' Files folder, then the Support folder under the application
                            ' directory. If none of them exists, a message is shown and no process
                            ' starts.
                            If String.Empty.Equals(LMIRpathandfilename) OrElse Not My.Computer.FileSystem.FileExists(LMIRpathandfilename) Then
                                LMIRpathandfilename = Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "vellaLix Remote Support\CallingCard.exe")
                                If Not My.Computer.FileSystem.FileExists(LMIRpathandfilename) Then
                                    LMIRpathandfilename = Path.Combine(Application.StartupPath, "Support\CallingCard.exe")
                                    If Not My.Computer.FileSystem.FileExists(LMIRpathandfilename) Then
                                        MsgBox("Remote Support applet cannot be located - please call vellaLix Support: 1800 555 010 or email support@vendor.example")
                                        Exit Function
                                    End If
                                End If
                            End If
                            Process.Start(LMIRpathandfilename)
                        Case "GTA" '  / GoToAssist

                            Dim mplRSExe As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "vellaLix Remote Support\MPRemoteSupport.exe")
                            If Not My.Computer.FileSystem.FileExists(mplRSExe) Then
                                mplRSExe = Path.Combine(Application.StartupPath, "Support\MPRemoteSupport.exe")
                            End If
                            ' The maintenance plan date is passed as yyyy-MM-dd, so a plan ending
                            ' on 5 March of a year becomes e.g. /s:2024-03-05.
                            Dim Params As String = String.Format("/f:{0} /l:{1} /e:{2} /v:{3} /t:{4} /s:{5} /k:{6}", fullName, lastName, eMail, clientVersion, versionType, licence._maintenancePlanDate.ToString("yyyy-MM-dd"), licence.AKey)
                            Process.Start(mplRSExe, Params)

                    End Select

                End If
                Exit Function
            End If

            ' Exit code 0 means the upgrade is allowed and 1 means it is refused. Environment.Exit
            ' ends the process here, so the following Exit Function is never reached.
            If args.Contains("upgrade") Then
                Dim viewer As New MPLicense(False)
                If Not viewer.OKToUpgrade Then
                    iResult = 1
                End If
                Environment.Exit(iResult)
                Exit Function
            End If

            ' Uses the same 0/1 rule as "upgrade", but when allowed it also launches the updater
            ' with the upGradeCheckOK argument. If the updater file is missing, a message is shown
            ' and the code is still 0.
            If args.Contains("update") Then
                Dim viewer As New MPLicense(False)
                If Not viewer.OKToUpgrade Then
                    iResult = 1
                Else
                    Dim startupPath As New ProcessStartInfo
                    startupPath.FileName = Path.Combine(Application.StartupPath, "vellaLixUpdater.exe")


                    startupPath.Arguments = "upGradeCheckOK"
                    If IO.File.Exists(startupPath.FileName) Then
                        Process.Start(startupPath)
                    Else
                        MessageBox.Show("Unable to find vellaLixUpdater.exe" & vbCrLf _
                                        & "Please contact help@updates.example", "MP Updater not located", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If
                Environment.Exit(iResult)
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            Exit Function
        End Try


        Dim Checker As New MPLicense(True)
        ' Reports the licence state through the exit code and stops: 1011 for a full and valid
        ' licence, 1015 for a full licence that is not valid. Without a full licence it falls
        ' through to the trial path below.
        If args.Contains("checklicense") Then
            'checks whether should go direct to vellaLix after checking for valid licence
            'This should be true if licence is valid/ok, false if trial - first time-expired
            'if invalid licence then it should exit and wait to be restarted after user
            'has updated licence key in L1.NET registry area.

            If Checker.HasFullLicense Then
                If Checker.HasValidLicense Then
                    iResult = 1011
                Else
                    If Checker.IsSubscription Then
                        iResult = 1020
                    End If
                    iResult = 1015
                End If
                Environment.Exit(iResult)
            Else
                ' start trial
            End If
        End If
        ' Exit codes are 1 or 2 from ActivateFull, 3 to stay on trial, and 4 to end. A detected
        ' previous trial leads to the activation dialog instead of code 4.
        If Checker.HasFullLicense Then
            iResult = ActivateFull()

        ElseIf Checker.ActivateTrial Then
            iResult = 3 'StayTrial
        Else
            If Checker.lPreviousTrialDetected Then
                iResult = ActivateFull()
            Else
                iResult = 4 'end program
            End If

        End If

        Environment.Exit(iResult)

    End Function

    ''' <summary>
    ''' Shows the activation dialog centred on screen and returns 1 when it closes with OK. Any
    ''' other result, such as Cancel or closing the window, returns 2, which the caller passes on as
    ''' the exit code.
    ''' </summary>
    Private Function ActivateFull() As Integer
        ' next part is if the keys arent loaded properly etc -> then ask for new keys
        Using x As New MPLicenseActivate
            x.StartPosition = FormStartPosition.CenterScreen
            If x.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' user wants to buy
                Return 1 'Activate_MP
            Else
                ' got here so clickled the btnCancel
                ' where they entered bad/stale key - and wanted to try again - so exit and do not launch vellaLix.
                Return 2 'dontActivate_MPexit
            End If
        End Using
    End Function
End Module
