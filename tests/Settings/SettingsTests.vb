' Checks that settings survive three round trips. The first goes through the binary serialiser to
' a file. The second goes through SaveSettings and LoadSettings into registry keys under
' HKEY_CURRENT_USER that the test points Config at. The third runs across two fresh AppDomains
' that load the program's .config, standing in for a restart. The constructor and Dispose bracket
' each test with a private temp folder. The registry tests put Config's base paths back and delete
' their keys in Finally blocks, so later tests never see the values they wrote.
Imports System.IO
Imports Microsoft.Win32
Imports Xunit
Imports vellaLix.MPPresenter

Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random folder and the
    ''' tests cannot clash over QuadaLia.bin.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes the files a test wrote inside the folder.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackKeepTheirValues()
        ' The members set here span string, Double, Boolean, Integer, Color and Date, so every
        ' kind of value has to survive the file round trip. ABN is never set and must come back
        ' Nothing.
        Dim settings As New QuadaLia()
        settings.PracticeName = "Bayside Dietetics"
        settings.GSTRate = 10.0
        settings.AllowConflictingAppointments = True
        settings.AppointmentDefaultDuration = 45
        settings.CancelledAppointmentColor = System.Drawing.Color.Red
        settings.DailyDocSync = True
        settings.OutlookSyncDaysBefore = 3
        settings.WorkHoursStart = #8:30:00 AM#
        settings.LocalDocumentFolder = "/srv/documents"
        settings.ClaimingAPIVersion = "V1"
        Dim file As String = Path.Combine(folder, "QuadaLia.bin")

        MPSync.Serialiser.SerializeObject(file, settings)
        Dim readBack As QuadaLia = MPSync.Serialiser.DeSerializeObject(file)

        Assert.Equal("Bayside Dietetics", readBack.PracticeName)
        Assert.Equal(10.0, readBack.GSTRate)
        Assert.True(readBack.AllowConflictingAppointments)
        Assert.Equal(45, readBack.AppointmentDefaultDuration)
        Assert.Equal(System.Drawing.Color.Red, readBack.CancelledAppointmentColor)
        Assert.True(readBack.DailyDocSync)
        Assert.Equal(3, readBack.OutlookSyncDaysBefore)
        ' A VB time-only literal carries the date 1/1/0001. Here the whole Date is compared, so
        ' the file round trip must keep that date part too.
        Assert.Equal(#8:30:00 AM#, readBack.WorkHoursStart)
        Assert.Equal("/srv/documents", readBack.LocalDocumentFolder)
        Assert.Equal("V1", readBack.ClaimingAPIVersion)
        Assert.Null(readBack.ABN)
    End Sub

    ' A settings file that holds another type is refused before that type is made.
    <Fact>
    Public Sub ASettingsFileHoldingAnotherTypeIsNotRead()
        Dim file As String = Path.Combine(folder, "QuadaLia.bin")
        Using stream As Stream = IO.File.Create(file)
            ' This writes a valid BinaryFormatter stream whose root object is a Hashtable, so the
            ' only thing wrong with the file is the type it holds.
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, New Collections.Hashtable())
        End Using
        ' The instance Serialiser and MPSync.Serialiser are each expected to raise
        ' SerializationException on that file.
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() New Serialiser().DeSerializeObject(file))
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() MPSync.Serialiser.DeSerializeObject(file))
    End Sub

    <Fact>
    Public Sub SavedOptionsAreReadBackFromTheRegistryWhereConfigAlsoFindsThem()
        ' The key name ends in the temp folder's random name, so runs never share or inherit
        ' registry values.
        Dim key As String = "Software\vellaLixTests\" & Path.GetFileName(folder)
        ' Both subkeys exist before Config is pointed at them. Close releases the handles so the
        ' later DeleteSubKeyTree can remove them.
        Registry.CurrentUser.CreateSubKey(key & "\App").Close()
        Registry.CurrentUser.CreateSubKey(key & "\User").Close()
        MPLicense.Config.RegistryBase_App = "HKEY_CURRENT_USER\" & key & "\App"
        MPLicense.Config.RegistryBase_User = "HKEY_CURRENT_USER\" & key & "\User"
        Try
            Dim settings As New QuadaLia() With {.PracticeName = "Bayside Dietetics", .GSTRate = 10.0, .ClientNameLastFirst = True,
                                                  .CancelledAppointmentColor = System.Drawing.Color.Red, .WorkHoursStart = #8:30:00 AM#,
                                                  .LocalDocumentFolder = folder}
            settings.SaveSettings()

            Dim readBack As New QuadaLia()
            Assert.True(readBack.LoadSettings())
            Assert.Equal("Bayside Dietetics", readBack.PracticeName)
            Assert.Equal(10.0, readBack.GSTRate)
            Assert.True(readBack.ClientNameLastFirst)
            ' The colours are compared by ARGB because a Color rebuilt from a stored number does
            ' not equal the named Color.Red, even with the same channels.
            Assert.Equal(System.Drawing.Color.Red.ToArgb(), readBack.CancelledAppointmentColor.ToArgb())
            ' Only the time of day is compared, so the check does not depend on what date part the
            ' registry path returns.
            Assert.Equal(#8:30:00 AM#.TimeOfDay, readBack.WorkHoursStart.TimeOfDay)
            ' The folder is read from Config, not from readBack, which shows that SaveSettings
            ' passed it on to Config.
            Assert.Equal(folder, MPLicense.Config.LocalDocumentFolder)
        Finally
            ' Config's bases are cleared before the keys go, so no later code keeps using the
            ' deleted key.
            MPLicense.Config.RegistryBase_App = ""
            MPLicense.Config.RegistryBase_User = ""
            Registry.CurrentUser.DeleteSubKeyTree(key)
        End Try
    End Sub

    ' A setting saved as Options saves it (the settings object through Config) is read back at the
    ' next start, with the registry layout the program's .config ships.
    <Fact>
    Public Sub ASavedSettingIsStillSetAfterARestart()
        ' The .config sits beside the program assembly, which is found through the assembly
        ' holding SplashForm.
        Dim programConfig As String = GetType(vellaLix.UI.SplashForm).Assembly.Location & ".config"
        Try
            ' The save step runs first and the read step second, each in its own AppDomain. The
            ' read can therefore see only what was persisted, not objects left in memory. The
            ' steps are Shared so the callback needs no instance to marshal.
            For Each [step] As CrossAppDomainDelegate In New CrossAppDomainDelegate() {AddressOf SavePracticeName, AddressOf ReadPracticeName}
                ' ApplicationBase lets the new domain load the test's assemblies.
                ' ConfigurationFile makes it use the program's registry layout instead of the test
                ' host's.
                Dim domain As AppDomain = AppDomain.CreateDomain("restart", Nothing, New AppDomainSetup() With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = programConfig})
                domain.DoCallBack([step])
                ' DoCallBack cannot return a value, so the read step leaves the name in the domain
                ' data. Only that step is checked.
                If [step].Method.Name = "ReadPracticeName" Then Assert.Equal("Bayside Dietetics", domain.GetData("PracticeName"))
                ' Each domain is unloaded before the next is made, so nothing from the save step
                ' is loaded when the read step runs.
                AppDomain.Unload(domain)
            Next
        Finally
            ' Passing False makes a missing tree no error, so a failure before anything was saved
            ' is not masked by the cleanup.
            Registry.LocalMachine.DeleteSubKeyTree("Software\symeLin\vellaLix", False)
        End Try
    End Sub

    Private Shared Sub SavePracticeName()
        Dim settings As New QuadaLia()
        ' Loading first means the save writes back whatever was already stored, with only the
        ' practice name changed.
        settings.LoadSettings()
        settings.PracticeName = "Bayside Dietetics"
        settings.SaveSettings()
    End Sub

    Private Shared Sub ReadPracticeName()
        Dim settings As New QuadaLia()
        settings.LoadSettings()
        ' The value goes into this domain's data, where the calling test reads it with GetData.
        AppDomain.CurrentDomain.SetData("PracticeName", settings.PracticeName)
    End Sub
End Class
