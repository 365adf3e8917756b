' Wraps Windows networking calls from mpr.dll and shlwapi to connect a UNC share with given
' credentials, drop a drive-letter connection, and list logical drives that are network paths.
' MapNetworkShare fills a NETRESOURCE, passes it to WNetAddConnection2, and logs any nonzero
' result through Logger. UnMapDrive and MappedDrives each stand alone, and no state is kept
' between calls.
Imports System.IO
Imports System.Runtime.InteropServices



Public Class MapDrive

    ''' <summary>
    ''' Field order must match the native structure, because it is passed by reference to
    ''' WNetAddConnection2.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure


    Public Declare Function WNetAddConnection2 Lib "mpr.dll" _
                    Alias "WNetAddConnection2A" _
                (ByRef lpNetResource As NETRESOURCE, _
                ByVal lpPassword As String, _
                ByVal lpUserName As String, _
                ByVal dwFlags As Integer) _
            As Integer
    Public Declare Function WNetCancelConnection2 Lib "mpr" _
                Alias "WNetCancelConnection2A" _
            (ByVal lpName As String, _
            ByVal dwFlags As Integer, _
            ByVal fForce As Integer) _
        As Integer

    Public Const ForceDisconnect As Integer = &H1
    Public Const RESOURCETYPE_DISK As Long = &H1
    Private Declare Function PathIsNetworkPath Lib "shlwapi" _
                Alias "PathIsNetworkPathA" (ByVal pszPath As String) As Integer


    Public Function MapNetworkShare(ByVal UNCPath As String _
                        , ByVal user As String _
                        , ByVal pass As String) As Boolean

        Dim nr As New NETRESOURCE
        Dim result, c As Integer
        Dim newtpass As String
        Dim newtuser As String
        newtuser = user
        newtpass = pass

        nr.lpRemoteName = UNCPath
        ' An empty local name makes the connection without assigning a drive letter.
        nr.lpLocalName = ""
        nr.dwType = RESOURCETYPE_DISK

        ' A flags value of 0 means the connection is not saved to the user profile. A zero result
        ' means success, and any other value is a Windows error code.
        result = WNetAddConnection2(nr, newtpass, newtuser, 0)
        If result = 0 Then Return True
        c = result
        Select Case c
            Case 1326
                Logger.fLog("Error mapping drive - Invalid Credentials", False)
            Case 53
                Logger.fLog("Error mapping drive - Invalid/Unavailable Network Path", False)
            Case 1219
                Logger.fLog("Error mapping drive - The share is already mapped (check Windows Explorer or run 'NET USE' from the command prompt) - remove any existing mapping and re-try", False)
            Case Else
                Logger.fLog("Error mapping drive - Undefined Error Number: " & CStr(c), False)
        End Select
        Return False
    End Function

    Public Function UnMapDrive(ByVal DriveLetter As String) As Boolean
        Dim result As Integer
        ' A drive letter such as "Z" becomes "Z:", the local device form this call takes.
        Dim sDriveLetter As String = DriveLetter & ":"
        ' A dwFlags value of 0 leaves any saved profile entry in place. A nonzero fForce cancels
        ' the connection even if files are open.
        result = WNetCancelConnection2(sDriveLetter, 0, ForceDisconnect)
        If result = 0 Then Return True
        Return False
    End Function

    Public ReadOnly Property MappedDrives() As String()
        Get
            Dim oDriveList As New ArrayList()
            Dim sDrive As String
            Dim i As Integer
            Dim sDrives As String() = Directory.GetLogicalDrives()
            For i = 0 To sDrives.Length - 1
                sDrive = sDrives(i)
                ' Roots come back as "C:\" style strings, and a nonzero API result counts as True
                ' here.
                If PathIsNetworkPath(sDrive) Then
                    oDriveList.Add(sDrive)
                End If
            Next
            ' Returns an empty array when no network drives are found.
            Return oDriveList.ToArray(GetType(String))
        End Get
    End Property

End Class
