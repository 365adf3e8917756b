' Fills a full client data set, copies only the client rows whose ClientEntryTypeID is 2 into a
' second set with the same schema, and gives that filtered set to the view. MeetingTypeList and
' Update both work on the filtered copy, not on the full set.
Option Strict On
Imports vellaLix.MPBF
Public Class MeetingTypePresenter
    Private _view As IMeetingType

    Private _meetingTypeList As ClientDataSet
    Private dsMeetings As ClientDataSet

    Private _meetingTypeAdapter As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter


    Public Sub New(ByVal view As IMeetingType)
        Me.New(view, New vellaLix.MPBF.ClientDataSet)
    End Sub


    Private Sub New(ByVal view As IMeetingType, ByVal MeetingTypeList As vellaLix.MPBF.ClientDataSet)
        _view = view
        _meetingTypeList = MeetingTypeList
        Init()
    End Sub


    Private Sub Init()
        _meetingTypeAdapter.Fill(_meetingTypeList)

        ' Clone copies the schema without rows; the cast is needed under Option Strict because
        ' Clone returns a plain DataSet.
        dsMeetings = CType(_meetingTypeList.Clone, ClientDataSet)
        Dim drClients As DataRow() = _meetingTypeList.Client.Select("ClientEntryTypeID = 2")
        Dim dtMeetings As DataTable = dsMeetings.Client
        For Each dr As DataRow In drClients
            dtMeetings.ImportRow(dr)
        Next

        _view.MeetingTypeList = dsMeetings
    End Sub

    Public Property MeetingTypeList() As ClientDataSet
        Get
            Return dsMeetings
        End Get
        Set(ByVal value As ClientDataSet)
            dsMeetings = value
        End Set
    End Property

    Public Sub Update()
        _meetingTypeAdapter.Update(dsMeetings)
    End Sub

End Class
