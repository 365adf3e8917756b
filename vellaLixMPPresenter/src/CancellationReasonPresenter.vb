''' <summary>
''' Fills a CancellationReasonDataSet through an adapter obtained from DataAdapterFactory when the
''' field initializes, passes it to the view, and sends its changes back with Update. The public
''' constructor creates an empty dataset for the private one, which stores the view and the dataset
''' before calling Init, so Init always has both. Replacing CancelReasonList changes which dataset
''' Update saves.
''' </summary>
Public Class CancellationReasonPresenter

    Private _view As ICancellationReason
    Private _cancelReasonList As MPBF.CancellationReasonDataSet
    Private _cancelReasonAdapter As MPBF.ICancellationReasonDataAdapter = MPBF.DataAdapterFactory.GetCancellationReasonDataAdapter

    Public Sub New(ByVal view As ICancellationReason)
        Me.New(view, New MPBF.CancellationReasonDataSet)

    End Sub
    Private Sub New(ByVal view As ICancellationReason, ByVal CancelReasonlist As MPBF.CancellationReasonDataSet)

        _view = view
        _cancelReasonList = CancelReasonlist
        Init()

    End Sub

    Private Sub Init()

        _cancelReasonAdapter.Fill(_cancelReasonList)
        _view.CancelReasonList = _cancelReasonList

    End Sub

    Public Property CancelReasonList() As MPBF.CancellationReasonDataSet
        Get
            Return _cancelReasonList
        End Get
        Set(value As MPBF.CancellationReasonDataSet)
            _cancelReasonList = value
        End Set
    End Property

    Public Sub Update()

        _cancelReasonAdapter.Update(_cancelReasonList)

    End Sub

End Class
