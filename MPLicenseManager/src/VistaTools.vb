' Keeps licence-activation and registration details in a pipe-delimited text file in the temp
' folder, and reads them back into shared properties. It also has Windows helpers for checking
' admin rights and the OS version, and for showing the elevation shield on a button. Every
' SaveMPUpdateData overload starts with the one-argument overload, which deletes the file and
' writes the Action line; the larger overloads then append their own key|value lines.
' ReadMPUpdateData parses that file by key into the shared properties, so a save must come before
' a read, because the reader expects the file to exist.
Imports System.IO

Public Class VistaTools

    ''' <summary>
    ''' The path is fixed when the class loads, under the user's temp folder, and every save, delete
    ''' and read uses it.
    ''' </summary>
    Private Shared _mpupdateSettingsFile As String = Path.Combine( _
                My.Computer.FileSystem.SpecialDirectories.Temp, "mpUpdate.txt")

#Region "Declarations"

#Region "DLL Imports"

    ''' <summary>
    ''' Imported by ordinal 680 from shell32; returns True when the current process has
    ''' administrator rights.
    ''' </summary>
    Public Declare Unicode Function IsUserAnAdmin Lib "shell32.dll" _
    Alias "#680" () As Boolean

    Public Declare Unicode Function SendMessage Lib "user32.dll" _
    Alias "SendMessage" _
    (ByVal hWnd As System.Runtime.InteropServices.HandleRef, _
     ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) _
     As IntPtr

#End Region

#End Region

#Region "Getters/Setters"

    Public Shared Property ActivationKey() As String

    Public Shared Property ComputerKey() As String

    Public Shared Property Email() As String

    Public Shared Property Phone() As String

    Public Shared Property FullName() As String

    Public Shared Property FirstName() As String

    Public Shared Property LastName() As String

    ''' <summary>
    ''' Action starts as an empty string, so it can be compared before any read; the other string
    ''' properties stay Nothing until ReadMPUpdateData sets them.
    ''' </summary>
    Public Shared Property Action() As String = String.Empty

    Public Shared Property Auto() As Boolean

    Public Shared Property InternetActivation() As Boolean

    Public Shared Property FoundVia() As String

    Public Shared Property Newsletter() As Boolean

    Public Shared Property EmailCourse() As Boolean

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Vista is NT version 6.0, so any NT major version above 5 counts; for example, XP reports 5.1
    ''' and gives False.
    ''' </summary>
    Public Shared Function AtLeastVista() As Boolean
        Dim os As OperatingSystem = Environment.OSVersion
        Return (os.Platform = PlatformID.Win32NT AndAlso _
                os.Version.Major > 5)
    End Function

    Public Shared Sub SetButtonShield( _
    ByVal btn As Button, ByVal showShield As Boolean)

        ' BCM_SETSHIELD is the button message whose lParam is 1 to show the elevation shield or 0
        ' to hide it; reading btn.Handle creates the window handle if it does not exist yet.
        Dim BCM_SETSHIELD As UInteger = &H160C
        SendMessage(New System.Runtime.InteropServices.HandleRef( _
                    btn, btn.Handle), BCM_SETSHIELD, IntPtr.Zero, _
                    If(showShield, New IntPtr(1), IntPtr.Zero))
    End Sub

    Public Shared Sub SaveMPUpdateData(ByVal act As String, _
                                       ByVal ActivationKey As String, _
                                       ByVal ComputerKey As String, _
                                       ByVal InternetActivation As Boolean)

        ' This resets the file, so it holds only this save's lines, with Action first.
        SaveMPUpdateData(act)

        ' Boolean.ToString writes "True" or "False", which CBool in ReadMPUpdateData converts
        ' back.
        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "InternetActivation" & "|" & InternetActivation.ToString() _
            & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "ActivationKey" & "|" & ActivationKey & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "ComputerKey" & "|" & ComputerKey & Environment.NewLine, True)

    End Sub

    Public Shared Sub SaveMPUpdateData( _
                                       ByVal act As String, _
                                       ByVal firstName As String, _
                                       ByVal lastName As String, _
                                       ByVal emailAddress As String, _
                                       ByVal phone As String, _
                                       ByVal FoundVia As String, _
                                       ByVal EmailCourse As String, _
                                       ByVal Newsletter As String)
        ' The same reset as in the other overloads: the old file is deleted and Action is written
        ' first.
        SaveMPUpdateData(act)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "FirstName" & "|" & firstName & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "LastName" & "|" & lastName & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "Found" & "|" & FoundVia & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "Email" & "|" & emailAddress & Environment.NewLine, True)

        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "Phone" & "|" & phone & Environment.NewLine, True)

        ' EmailCourse and Newsletter arrive as strings but are read back with CBool, so they must
        ' hold text CBool accepts, such as "True", "False" or a number.
        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "EmailCourse" & "|" & EmailCourse & Environment.NewLine, True)
        ' The last line has no trailing newline; the parser still reads it as a record.
        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "Newsletter" & "|" & Newsletter, True)
    End Sub

    ''' <summary>
    ''' Delete, then append: WriteAllText in append mode creates the file when it is missing.
    ''' </summary>
    Public Shared Sub SaveMPUpdateData(ByVal act As String)
        DeleteFile()
        My.Computer.FileSystem.WriteAllText( _
            _mpupdateSettingsFile, _
            "Action" & "|" & act & Environment.NewLine, True)

    End Sub

    Private Shared Sub DeleteFile()
        If File.Exists(_mpupdateSettingsFile) Then
            File.Delete(_mpupdateSettingsFile)
        End If
    End Sub

    Public Shared Sub ReadMPUpdateData()

        Dim currentRecord As String()

        'loop through reading the records, using "|" as the delimiter

        Using reader As FileIO.TextFieldParser = _
       New FileIO.TextFieldParser(_mpupdateSettingsFile)

            reader.SetDelimiters("|")

            ' Blank lines are skipped by the parser; each other line is split on "|" into a key
            ' and its value.
            While Not reader.EndOfData

                currentRecord = reader.ReadFields()

                ' Keys not listed here are ignored, and a repeated key leaves the last value read.
                Select Case (currentRecord(0))
                    Case "Action"
                        ' A line with a key but no "|" gives only one field, so index 1 would
                        ' throw; "Action|" gives an empty value.
                        Action = currentRecord(1)
                    Case "ActivationKey"
                        ActivationKey = currentRecord(1)
                    Case "ComputerKey"
                        ComputerKey = currentRecord(1)
                    Case "Found"
                        FoundVia = currentRecord(1)
                    Case "Email"
                        Email = currentRecord(1)
                    Case "FullName"
                        FullName = currentRecord(1)
                    Case "FirstName"
                        FirstName = currentRecord(1)
                    Case "LastName"
                        LastName = currentRecord(1)
                    Case "Phone"
                        Phone = currentRecord(1)
                    Case "InternetActivation"
                        ' CBool throws InvalidCastException for text that is not a boolean or a
                        ' number.
                        InternetActivation = CBool(currentRecord(1))
                    Case "Newsletter"
                        Newsletter = CBool(currentRecord(1))
                    Case "EmailCourse"
                        EmailCourse = CBool(currentRecord(1))
                End Select
            End While

        End Using

    End Sub

#End Region

End Class
