Imports System.IO
Imports System.IO.Compression
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.MPBF
Imports vellaLix.Data

''' <summary>
''' Presenter of the Options screen: the lists its tabs edit (postcodes, calendars, users, health
''' funds, locations, provider numbers, practice options) and the backups of the database, the
''' documents and the settings, which the main window also makes on its own when it closes.
''' Backup files are named by what they hold, as the screen's backup list reads them:
''' mpdb_local / mpdb_network, mpdocs_local / mpdocs_network and mpsettings, each with its time.
''' </summary>
Public Class OptionsPresenter

    Private Const OPTION_AllPractitionersAllClients As String = "AllPractitionersCanViewAllClients"
    Private Const OPTION_DivisionOfGP As String = "DivisionOfGeneralPractice"
    Private Const STR_Network As String = "Network"

    Private _view As IOptions
    Private _postcodes As PostcodeDataSet
    Private _calendars As CalendarVisibilityDataSet
    Private _myCalendarViewers As CalendarVisibilityDataSet
    Private _users As dpUserListDataSet
    Private _healthFunds As HealthFundDataSet
    Private _locations As LocationsDataSet
    Private _practitionerProviders As ProviderDetailsDataSet
    Private _dbOptionsAllPractitionersAllClients As DBOptionsDataSet
    Private _dbOptionsDivisionOfGP As DBOptionsDataSet
    Private _calendarAdapter As ICalendarVisibilityDataAdapter
    Private _backupLocation As String

#Region "Constructors"

    ''' <summary>
    ''' Without a view the presenter only makes backups.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal view As IOptions)
        _view = view
        _postcodes = New PostcodeDataSet
        DataAdapterFactory.GetPostcodeDataAdapter.Fill(_postcodes)
        _calendarAdapter = DataAdapterFactory.GetCalendarVisibilityDataAdapter
        RefreshCalendarList()
        RefreshUsers()
        _healthFunds = New HealthFundDataSet
        DataAdapterFactory.GetHealthFundDataAdapter.Fill(_healthFunds)
        _locations = New LocationsDataSet
        DataAdapterFactory.GetLocationsDataAdapter.Fill(_locations)
        _practitionerProviders = New ProviderDetailsDataSet
        DataAdapterFactory.GetProviderDetailsDataAdapter.Fill(_practitionerProviders)
        _dbOptionsAllPractitionersAllClients = GetDBOption(OPTION_AllPractitionersAllClients)
        _dbOptionsDivisionOfGP = GetDBOption(OPTION_DivisionOfGP)
    End Sub

#End Region

#Region "Models"

    Public ReadOnly Property ModelPostcodes() As PostcodeDataSet
        Get
            Return _postcodes
        End Get
    End Property

    ''' <summary>
    ''' The calendars the user sees.
    ''' </summary>
    Public ReadOnly Property ModelCalendars() As CalendarVisibilityDataSet
        Get
            Return _calendars
        End Get
    End Property

    ''' <summary>
    ''' The users who see the user's own calendar.
    ''' </summary>
    Public ReadOnly Property ModelMycalendarViewers() As CalendarVisibilityDataSet
        Get
            Return _myCalendarViewers
        End Get
    End Property

    Public ReadOnly Property ModelUsers() As dpUserListDataSet.UsersDataTable
        Get
            Return _users.Users
        End Get
    End Property

    Public ReadOnly Property ModelHealthFunds() As HealthFundDataSet
        Get
            Return _healthFunds
        End Get
    End Property

    Public ReadOnly Property ModelLocations() As LocationsDataSet
        Get
            Return _locations
        End Get
    End Property

    Public ReadOnly Property PractitionerProviders() As ProviderDetailsDataSet
        Get
            Return _practitionerProviders
        End Get
    End Property

    Public ReadOnly Property ModelDBOptionsAllPractitionersAllClients() As DBOptionsDataSet
        Get
            Return _dbOptionsAllPractitionersAllClients
        End Get
    End Property

    Public ReadOnly Property ModelDBOptionsDivisionOfGP() As DBOptionsDataSet
        Get
            Return _dbOptionsDivisionOfGP
        End Get
    End Property

#End Region

#Region "Lists"

    Public Sub RefreshCalendarList()
        _calendars = New CalendarVisibilityDataSet
        _calendarAdapter.FillByUserID(_calendars, _view.UserID)
        _myCalendarViewers = New CalendarVisibilityDataSet
        _calendarAdapter.FillByPractitionerID(_myCalendarViewers, _view.UserID)
    End Sub

    Public Sub RefreshUsers()
        _users = New dpUserListDataSet
        DataAdapterFactory.GetdpUserListDataAdapter.Fill(_users, True)
    End Sub

    ''' <summary>
    ''' Saves the edits of both calendar lists: the calendars the user sees and the users who see
    ''' the user's own calendar.
    ''' </summary>
    Public Sub Update_MyCalendarViewers()
        _calendarAdapter.Update(_myCalendarViewers)
        _calendarAdapter.Update(_calendars)
    End Sub

    Public Sub CancelCalendarUpdates()
        _calendars.RejectChanges()
        _myCalendarViewers.RejectChanges()
    End Sub

    Public Sub Update_PractitionerProviders()
        DataAdapterFactory.GetProviderDetailsDataAdapter.Update(_practitionerProviders)
    End Sub

    ''' <summary>
    ''' Saves the locations when any changed, and tells whether they did.
    ''' </summary>
    Public Function UpdateLocations() As Boolean
        If Not _locations.HasChanges Then Return False
        DataAdapterFactory.GetLocationsDataAdapter.Update(_locations)
        Return True
    End Function

    ''' <summary>
    ''' One more than the highest LocationID stored or added on the screen.
    ''' </summary>
    Public Function GetNextLocationID() As Integer
        Dim highest As Integer = 0
        For Each location As DataRow In _locations.Locations.Rows
            If location.RowState <> DataRowState.Deleted AndAlso CInt(location("LocationID")) > highest Then highest = CInt(location("LocationID"))
        Next
        Return highest + 1
    End Function

    Public Sub UpdateAllPractitionersAllClients()
        SetDBOption(OPTION_AllPractitionersAllClients, _view.AllPractitionersCanViewAllClients.ToString())
        _dbOptionsAllPractitionersAllClients = GetDBOption(OPTION_AllPractitionersAllClients)
    End Sub

    Public Sub Update_DivisionOfGP()
        SetDBOption(OPTION_DivisionOfGP, _view.DivisionOfGeneralPractice)
        _dbOptionsDivisionOfGP = GetDBOption(OPTION_DivisionOfGP)
    End Sub

    Private Function GetDBOption(ByVal dbOption As String) As DBOptionsDataSet
        Dim options As New DBOptionsDataSet
        DataAdapterFactory.GetDBOptionsDataAdapter.FillByDBOption(options, dbOption)
        Return options
    End Function

    Private Sub SetDBOption(ByVal dbOption As String, ByVal value As String)
        Using uow As New UnitOfWork(XpoDefault.DataLayer)
            Dim stored As DBOptions = uow.FindObject(Of DBOptions)(CriteriaOperator.Parse("DBOption = ?", dbOption))
            If stored Is Nothing Then
                stored = New DBOptions(uow, dbOption, value)
            Else
                stored.DBOptionValue = value
            End If
            uow.CommitChanges()
        End Using
    End Sub

#End Region

#Region "Backup and restore"

    ''' <summary>
    ''' The backup folder: the screen's, or without one the folder of the database backup made
    ''' just before (the main window's backup on closing).
    ''' </summary>
    Private Function BackupLocation() As String
        Dim location As String = If(_view Is Nothing, _backupLocation, _view.BackupLocation)
        Directory.CreateDirectory(location)
        Return location
    End Function

    Private Shared Function BackupFileName(ByVal backupLocation As String, ByVal name As String, ByVal extension As String) As String
        Return Path.Combine(backupLocation, String.Format("{0}_{1:yyyyMMdd_HHmmss}{2}", name, Now, extension))
    End Function

    ''' <summary>
    ''' The solo database file is copied (mpdb_local); the network version's server writes its own
    ''' backup (mpdb_network).
    ''' </summary>
    Public Sub DatabaseBackup(ByVal backupLocation As String, ByVal versionType As String, ByVal quiet As Boolean, ByVal isClosing As Boolean)
        _backupLocation = backupLocation
        Directory.CreateDirectory(backupLocation)
        If versionType = STR_Network Then
            RunOnServer("BACKUP DATABASE @database TO DISK = @file", BackupFileName(backupLocation, "mpdb_network", ".bak"))
        Else
            File.Copy(MPLicense.Config.getSoloDBFilePath(), BackupFileName(backupLocation, "mpdb_local", ".bak"))
        End If
    End Sub

    ''' <summary>
    ''' The document folder zipped into the backup folder.
    ''' </summary>
    Public Sub DocumentBackup(ByVal documentFolder As String, ByVal versionType As String)
        ZipFolder(documentFolder, If(versionType = STR_Network, "mpdocs_network", "mpdocs_local"))
    End Sub

    Public Sub SettingsBackup(ByVal settingsFolder As String)
        ZipFolder(settingsFolder, "mpsettings")
    End Sub

    ''' <summary>
    ''' A folder zipped into the backup folder; a backup folder kept inside it (as a fresh machine keeps
    ''' it among the documents) is left out of the zip, which is written there.
    ''' </summary>
    Private Sub ZipFolder(ByVal folder As String, ByVal name As String)
        Dim location As String = Path.GetFullPath(BackupLocation()).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        folder = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Using archive As ZipArchive = ZipFile.Open(BackupFileName(location, name, ".zip"), ZipArchiveMode.Create)
            For Each file As String In Directory.GetFiles(folder, "*", SearchOption.AllDirectories)
                If file.StartsWith(location) Then Continue For
                archive.CreateEntryFromFile(file, file.Substring(folder.Length).Replace(Path.DirectorySeparatorChar, "/"c))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Puts a backup back in its place: the database file (or the server's database), the document
    ''' folder or the settings folder, overwriting what is there. restoreType is the backup list's
    ''' group: Databases, Documents or Settings; versionType is Local or Network. A restoreLocation
    ''' given (the folder the user picked instead) takes the place of the document or settings folder.
    ''' </summary>
    Public Function RestoreFile(ByVal backupFile As String, ByVal versionType As String, ByVal restoreType As String, Optional ByVal restoreLocation As String = "") As Boolean
        Select Case restoreType
            Case "Databases"
                If versionType = STR_Network Then
                    RunOnServer("RESTORE DATABASE @database FROM DISK = @file WITH REPLACE", backupFile)
                Else
                    File.Copy(backupFile, MPLicense.Config.getSoloDBFilePath(), True)
                End If
            Case "Documents"
                Unzip(backupFile, If(restoreLocation <> "", restoreLocation, If(versionType = STR_Network, _view.DocumentStorageNetwork, _view.DocumentStorageLocal)))
            Case "Settings"
                Unzip(backupFile, If(restoreLocation <> "", restoreLocation, _view.SettingsAndTemplatesLocation))
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Shared Sub Unzip(ByVal zipFileName As String, ByVal folder As String)
        Using archive As ZipArchive = ZipFile.OpenRead(zipFileName)
            For Each entry As ZipArchiveEntry In archive.Entries
                Dim target As String = Path.Combine(folder, entry.FullName)
                If entry.Name = "" Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    entry.ExtractToFile(target, True)
                End If
            Next
        End Using
    End Sub

    Private Shared Sub RunOnServer(ByVal sql As String, ByVal backupFile As String)
        Using command As SqlClient.SqlCommand = MPLicense.Config.getNetworkDBCommandForRestore()
            command.CommandText = sql
            command.Parameters.AddWithValue("@database", MPLicense.Config.getNetworkDBName())
            command.Parameters.AddWithValue("@file", backupFile)
            command.Connection.Open()
            Try
                command.ExecuteNonQuery()
            Finally
                command.Connection.Close()
            End Try
        End Using
    End Sub

#End Region

End Class
