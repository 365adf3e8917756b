' A location picker form that lists only active locations as radio items and preselects the user's
' current location. Each selection change updates LocationID.
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.MPBF
Public Class InvoiceLocationSelector
    ''' <summary>
    ''' This value is -1 until LocationList is assigned. The constructor assigns LocationList, so it
    ''' then becomes the user's current location.
    ''' </summary>
    Private _locationID As Integer = -1

    Public Sub New(LocationList As LocationsDataSet)

        ' This call is required by the designer.
        InitializeComponent()
        Me.LocationList = LocationList
        Me.TopMost = True
        Me.Icon = My.Resources.mp16

    End Sub

    Public ReadOnly Property LocationID As Integer
        Get
            Return _locationID
        End Get
    End Property

    Public WriteOnly Property LocationList As LocationsDataSet
        Set(value As LocationsDataSet)
            Dim drLoc As LocationsDataSet.LocationsRow
            For Each drLoc In value.Locations
                If drLoc.LocationInactive = False Then 'don't include inactive locations
                    ' Each item's value is the LocationID, so EditValue holds that ID rather than
                    ' the displayed name.
                    Dim rgi As New RadioGroupItem(drLoc.LocationID, drLoc.Location)
                    rgrpLocations.Properties.Items.Add(rgi)
                End If
            Next
            rgrpLocations.EditValue = My.MyApplication.LANNEVEL.UserCurrentLocation
            ' This is assigned directly so LocationID holds the current location even if EditValue
            ' does not change.
            _locationID = My.MyApplication.LANNEVEL.UserCurrentLocation
        End Set
    End Property

    Private Sub rgrpLocations_EditValueChanged(sender As Object, e As EventArgs) Handles rgrpLocations.EditValueChanged
        _locationID = CInt(rgrpLocations.EditValue)
    End Sub
End Class
