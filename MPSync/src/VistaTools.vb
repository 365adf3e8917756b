' Holds Windows helpers and saves a QuadaLia's settings to a pipe-delimited file in the temp
' folder. SaveMPUpdateData writes each readable, non-null property as a name|value line, and
' ReadMPUpdateData reads those lines back into a QuadaLia by property name, so it needs a prior
' save.
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports vellaLix.MPPresenter

Public Class VistaTools
    Private Shared _Auto As [Boolean]
    Private Shared ReadOnly _quadaLiaFile As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "quadaLia.txt")

    <DllImport("shell32.dll", EntryPoint:="#680", CharSet:=CharSet.Unicode)> _
    Public Shared Function IsUserAnAdmin() As Boolean
    End Function

    Public Shared Function AtLeastVista() As Boolean
        ' Major version 6 and above means Vista or later, major 5 covers XP and Server 2003, and
        ' non-NT platforms return False.
        If System.Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse System.Environment.OSVersion.Version.Major <= 5 Then
            Return False
        End If

        Return True
    End Function

    Public Shared Sub SaveMPUpdateData(ByVal settings As QuadaLia)
        ' Lines are appended below, so the old file has to go first or each save would add to the
        ' previous one.
        DeleteFile()
        Dim Fields As System.Reflection.PropertyInfo() = settings.GetType().GetProperties()
        For Each field In Fields
            Try 'the property may not be readable through late binding - ignore this 
                Dim result = CallByName(settings, field.Name, CallType.Get)
                ' Null values are left out, so on reading back those properties keep whatever
                ' value the passed settings already hold.
                If Not IsNothing(result) Then
                    My.Computer.FileSystem.WriteAllText(_quadaLiaFile, $"{field.Name}|{result}{Environment.NewLine}", True)
                End If
            Catch ex As MissingMemberException
                'quadaLia does not have these fields
            End Try
        Next
    End Sub

    Private Shared Sub DeleteFile()
        If IO.File.Exists(_quadaLiaFile) Then
            IO.File.Delete(_quadaLiaFile)
        End If
    End Sub

    Public Shared Function ReadMPUpdateData(ByVal settings As QuadaLia) As QuadaLia
        Dim currentRow As String()
        Dim lineValue As String = _quadaLiaFile
        ' TextFieldParser needs the file to exist, so SaveMPUpdateData must have run first.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(lineValue)
            MyReader.SetDelimiters("|")
            MyReader.HasFieldsEnclosedInQuotes = False
            MyReader.TrimWhiteSpace = False
            While Not MyReader.EndOfData
                currentRow = MyReader.ReadFields()
                If currentRow.Length < 2 Then Continue While
                Dim currentField As String = currentRow(0)
                Try 'the property may no longer exist in quadaLia - ignore this 
                    ' Fields after the name are rejoined with |, so a value containing the
                    ' delimiter survives: Path|a|b parses as Path, a, b and sets Path to a|b. Late
                    ' binding converts the string to the property's type.
                    CallByName(settings, currentRow(0), CallType.[Set], String.Join("|", currentRow, 1, currentRow.Length - 1))
                Catch ex As MissingMemberException
                    'our settings file specifies these fields but also other data that no longer exists in quadaLia    
                End Try

            End While
        End Using
        Return settings
    End Function


    Public Shared Property Auto() As [Boolean]
        Get
            Return _Auto
        End Get
        Set(value As [Boolean])
            _Auto = value
        End Set
    End Property

    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Unicode)> _
    Public Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

End Class
