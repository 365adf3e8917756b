' Reads the "DBServerSolo" setting from the named userSettings configuration section and returns
' its stored text, without any conversion.
Imports System.Configuration

Namespace MPBF.SQLCE

Public Class GetLocalDataFile

	Public Shared Function GetLocation() As String

		Dim sctn As ClientSettingsSection = ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings")

		Dim colSettings As System.Configuration.SettingElementCollection = sctn.Settings

		' Get returns Nothing when no such setting exists, so the next line would then throw.
		Dim eCon As System.Configuration.SettingElement = colSettings.Get("DBServerSolo")

		Return eCon.Value.ValueXml.InnerText

	End Function

End Class
End Namespace
