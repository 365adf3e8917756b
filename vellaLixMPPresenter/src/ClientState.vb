' Reads appointment update times straight from the database through a command from Config, and
' reads one named value from the UI's user settings section. Each database read opens and closes
' its own connection and returns DateTime.MinValue on any failure.
Imports MPLicense
Imports vellaLix.MPPresenter.ApplicationEnums
Imports System.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class ClientState

  Public Shared Function getLastAppointmentUpdateTime() As DateTime
     Dim lastTime As DateTime

     Dim idb As IDbCommand = Config.getDBCommand
     Dim sql As String = "SELECT MAX([AppointmentLastUpdated]) FROM [Appointments]"
     Try
        idb.CommandText = sql
        idb.Connection.Open()
        ' MAX spans the whole table; an empty table gives NULL, whose conversion to DateTime
        ' throws and so also ends as DateTime.MinValue.
        lastTime = idb.ExecuteScalar
     Catch ex As Exception
        lastTime = DateTime.MinValue
     Finally
        idb.Connection.Close()
        idb.Dispose()
     End Try
     Return lastTime
  End Function

  Public Shared Function getLastAppointmentUpdateTime(ByVal appointmentGUID As Guid) As DateTime
     Dim lastTime As DateTime

     Dim idb As IDbCommand = Config.getDBCommand
     Dim sql As String = "SELECT [AppointmentLastUpdated] FROM [Appointments] WHERE [AppointmentGUID] = '" & appointmentGUID.ToString & "'"
     Try
        idb.CommandText = sql
        idb.Connection.Open()
        ' An unknown GUID makes ExecuteScalar return Nothing, which converts to the default
        ' DateTime, DateTime.MinValue.
        lastTime = idb.ExecuteScalar
     Catch ex As Exception
        lastTime = DateTime.MinValue
     Finally
        idb.Connection.Close()
     End Try
     Return lastTime
  End Function


  Public Shared Function getUserConfigElementValue(ByVal ElementToGet As String) As String

     Dim configSection As System.Configuration.ClientSettingsSection = Configuration.ConfigurationManager.GetSection("userSettings/vellaLix.UI.My.MySettings")
     Dim settings As Configuration.SettingElementCollection = configSection.Settings
     Try
        Dim setting As Configuration.SettingElement = settings.Get(ElementToGet)
        ' A name not in the section makes Get return Nothing, so this line throws and the Catch
        ' returns "".
        Return setting.Value.ValueXml.InnerText
     Catch ex As Exception
        Return ""
     End Try
  End Function


End Class
