Imports System.Data.SqlServerCe
Imports System.IO
Imports DevExpress.Xpo
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPPresenter
Imports Xunit

' Data maintenance: the deletion check the maintenance views make before a lookup row is
' deleted, under the table names the views pass, on a fresh solo database made from the shipped schema.
<Collection("XpoDefault")>
Public Class MaintenanceViewTests
    Implements IDisposable

    Private ReadOnly connectionString As String = SoloDatabase.NewConnectionString()
    Private ReadOnly con As New SqlCeConnection(connectionString)

    Public Sub New()
        MPLicense.Config.CreateSoloDatabase(connectionString)
        con.Open()
        Dim provider As New DefaultConfigurationProvider()
        provider.SetConnectionString(connectionString)
        Configuration.ConfigurationProvider = provider
        DataAdapterFactory.Provider = New SimpleDataAdapterFactory()
        Dim file As String = CStr(New System.Data.Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}("Data Source"))
        XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(file, "x"), AutoCreateOption.None)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        XpoDefault.DataLayer = Nothing
        con.Close()
        Dim builder As New System.Data.Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}
        Directory.Delete(Path.GetDirectoryName(CStr(builder("Data Source"))), True)
    End Sub

    ' TitlesView asks with MaintenanceTables.Titles: a title a client still has is refused, a free one
    ' may go.
    <Fact>
    Public Sub Titles_ATitleInUseIsRefusedDeletion()
        Dim used As Guid = Guid.NewGuid()
        Dim free As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [Titles] ([TitleGUID], [Title]) VALUES (?, ?)", used, "Dr")
        SoloDatabase.Execute(con, "INSERT INTO [Titles] ([TitleGUID], [Title]) VALUES (?, ?)", free, "Mx")
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [ClientTitleGUID]) VALUES (?, ?, ?)", Guid.NewGuid(), "Ann", used)

        Dim integrity As New MaintenanceReferentialIntegrity()
        Assert.False(integrity.OKToDelete(ApplicationEnums.MaintenanceTables.Titles, used))
        Assert.True(integrity.OKToDelete(ApplicationEnums.MaintenanceTables.Titles, free))
    End Sub

    ' TaskTemplateView asks with MaintenanceTables.TaskTemplate: a template a task was made from is
    ' refused, an unused one may go.
    <Fact>
    Public Sub TaskTemplates_ATemplateATaskUsesIsRefusedDeletion()
        Dim used As Guid = Guid.NewGuid()
        Dim free As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [TaskTemplate] ([TaskTemplateGUID], [Name]) VALUES (?, ?)", used, "Call back")
        SoloDatabase.Execute(con, "INSERT INTO [TaskTemplate] ([TaskTemplateGUID], [Name]) VALUES (?, ?)", free, "Review")
        SoloDatabase.Execute(con, "INSERT INTO [Task] ([TaskGUID], [TaskTemplate]) VALUES (?, ?)", Guid.NewGuid(), used)

        Dim integrity As New MaintenanceReferentialIntegrity()
        Assert.False(integrity.OKToDelete(ApplicationEnums.MaintenanceTables.TaskTemplate, used))
        Assert.True(integrity.OKToDelete(ApplicationEnums.MaintenanceTables.TaskTemplate, free))
    End Sub

End Class
