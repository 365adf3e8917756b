' Reads the DBServerSolo entry from the application's userSettings configuration section and
' returns its stored text.
Imports System.Data.SqlClient
Imports System.Configuration

Namespace MPBF.SQL
Public Class GetLocalDataFile

    Public Shared Function GetLocation() As String
        Dim usersettings As ClientSettingsSection = ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings")
        Dim mysettings As SettingElementCollection = usersettings.Settings
        Dim localDBs As SettingElement = mysettings.Get("DBServerSolo")
        ' InnerText returns only the text inside the setting's XML value node, without the
        ' surrounding element tags.
        Return localDBs.Value.ValueXml.InnerText
    End Function


End Class
End Namespace
