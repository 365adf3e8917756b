' Keeps locations and postcodes in typed data sets that are filled through factory adapters and
' pushed to the view, while a separate XPO unit of work is used only to work out the next free
' location ID. Init clears each set before filling, so LoadData can be called again to reload
' without doubling rows. Update writes back the locations set only.
Option Strict On
Imports vellaLix.MPBF
Imports DevExpress.Xpo
Imports vellaLix.Data
Public Class LocationsPresenter
    Dim _session As New UnitOfWork(XpoDefault.DataLayer)
    Private _view As ILocations
    Private _locationsList As LocationsDataSet
    Private _postcodeList As PostcodeDataSet
    Private _locationsAdapter As ILocationsDataAdapter
    Private _postcodeAdapter As IPostcodeDataAdapter

    Public Property Session() As UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As UnitOfWork)
            _session = value
        End Set
    End Property

    ''' <summary>
    ''' Reads every Locations object through the session and returns the highest LocationID plus
    ''' one; starting from -1 means an empty table yields 0, and IDs 3, 7 and 5 yield 8.
    ''' </summary>
    Public Function GetNextLocationID() As Integer
        Dim newlocationID As Integer = -1
        Dim allLocations As New XPCollection(Of Locations)(_session)

        For Each location As Locations In allLocations
            If location.LocationID > newlocationID Then
                newlocationID = location.LocationID
            End If
        Next

        Return newlocationID + 1
    End Function

    Public Sub New(ByVal view As ILocations)
        Me.New(view, New LocationsDataSet, New PostcodeDataSet)
    End Sub

    Private Sub New(ByVal view As ILocations, ByVal locationslist As LocationsDataSet, ByVal postcodeList As PostcodeDataSet)
        _view = view
        _locationsList = locationslist
        _postcodeList = postcodeList
        Init()
    End Sub

    Public Sub LoadData()
        Init()
    End Sub
    Private Sub Init()
        ' Each call asks the factory for the adapter again before filling.
        _locationsAdapter = MPBF.DataAdapterFactory.GetLocationsDataAdapter
        ' Clearing first keeps a repeat call from appending a second copy of each row.
        _locationsList.Clear()
        _locationsAdapter.Fill(_locationsList)
        _view.LocationsList = Me.LocationsList

        _postcodeAdapter = MPBF.DataAdapterFactory.GetPostcodeDataAdapter
        _postcodeList.Clear()
        _postcodeAdapter.Fill(_postcodeList)
        _view.PostcodeList = Me.PostcodeList
    End Sub

    Public Property LocationsList() As LocationsDataSet
        Get
            Return _locationsList
        End Get
        Set(ByVal value As LocationsDataSet)
            _locationsList = value
        End Set
    End Property
    Public Property PostcodeList() As PostcodeDataSet
        Get
            Return _postcodeList
        End Get
        Set(ByVal value As PostcodeDataSet)
            _postcodeList = value
        End Set
    End Property

    Public Sub Update()
        Try
            _locationsAdapter.Update(_locationsList)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
