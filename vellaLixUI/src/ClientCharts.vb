Imports vellaLix.MPPresenter
Public Class ClientCharts
    Implements MPPresenter.IClientCharts
#Region "Variables"
    ''' <summary>
    ''' Created on the first Show Chart click, with this control as its view, and reused on later
    ''' clicks.
    ''' </summary>
    Private presenter As ClientChartsPresenter
#End Region

#Region "Methods"
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Client Specific Components"

    Public ReadOnly Property ClientGUID As System.Guid Implements IClientCharts.ClientGUID
        Get
            ' The owning UI.ClientForm is expected exactly four parents up. DirectCast throws if
            ' that ancestor is another type, and a missing ancestor fails on Nothing.
            Return DirectCast(Me.Parent.Parent.Parent.Parent, UI.ClientForm).ClientGUID
        End Get
    End Property
    Public Property ChartData As System.Data.DataTable Implements IClientCharts.ChartData
        Get
            Return chrtClient.DataSource
        End Get
        Set(value As System.Data.DataTable)
            chrtClient.DataSource = value
        End Set
    End Property

    Public Property ChartListBox As DevExpress.XtraEditors.CheckedListBoxControl Implements IClientCharts.ChartListBox
        Get
            Return lstCharts
        End Get
        Set(value As DevExpress.XtraEditors.CheckedListBoxControl)
            lstCharts = value
        End Set
    End Property

    Public Overloads Property ChartHost As DevExpress.XtraCharts.ChartControl
        Get
            Return chrtClient
        End Get
        Set(value As DevExpress.XtraCharts.ChartControl)
            chrtClient = value
        End Set
    End Property

#End Region
    Private Sub btnShowChart_Click(sender As Object, e As EventArgs) Handles btnShowChart.Click
        Dim iCount As Integer
        Dim nSeries As DevExpress.XtraCharts.Series
        If presenter Is Nothing Then
            presenter = New ClientChartsPresenter(Me)
        End If
        ' The data is fetched again for the current client on every click, so the chart reflects
        ' the latest rows.
        ChartData = presenter.GetChartData(ClientGUID)

        'remove old series
        For i As Integer = chrtClient.Series.Count - 1 To 0 Step -1
            chrtClient.Series.RemoveAt(0)
        Next i

        ' Each checked item becomes one line series. The item's Description names the series, and
        ' its Value names the data column plotted on the Y axis.
        For iCount = 0 To lstCharts.Items.Count - 1
            If lstCharts.Items(iCount).CheckState() = CheckState.Checked Then
                'create a new series
                nSeries = New DevExpress.XtraCharts.Series(lstCharts.Items(iCount).Description.ToString, DevExpress.XtraCharts.ViewType.Line)
                chrtClient.Series.Add(nSeries)

                'set the data source
                nSeries.DataSource = ChartData

                'set the argument fields
                nSeries.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
                ' Every series shares the "AppointmentDate" column as its DateTime X axis.
                nSeries.ArgumentDataMember = "AppointmentDate"

                'set the value fields
                nSeries.ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                nSeries.ValueDataMembers.AddRange(New String() {lstCharts.Items(iCount).Value.ToString})

                'set the chart type and set others
                DirectCast(nSeries.View, DevExpress.XtraCharts.LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True

                'make current series visible
                chrtClient.Series.Item(lstCharts.Items(iCount).Description.ToString).Visible = True
            End If
        Next
    End Sub

    Private Sub sbSelectAll_Click(sender As Object, e As EventArgs) Handles sbSelectAll.Click
        For i As Integer = 0 To lstCharts.Items.Count - 1
            ' Only the check marks change here; the chart is rebuilt when Show Chart is clicked.
            lstCharts.Items(i).CheckState() = CheckState.Checked
        Next i
    End Sub
    Private Sub sbClearSelection_Click(sender As Object, e As EventArgs) Handles sbClearSelection.Click
        For i As Integer = 0 To lstCharts.Items.Count - 1
            lstCharts.Items(i).CheckState() = CheckState.Unchecked
        Next i
    End Sub

    ''' <summary>
    ''' The chart is rendered to PNG in memory, not to a file, and then turned into a bitmap for the
    ''' clipboard.
    ''' </summary>
    Private Sub bbiCopyChart_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCopyChart.ItemClick
        Dim ms As New IO.MemoryStream
        Try
            chrtClient.ExportToImage(ms, System.Drawing.Imaging.ImageFormat.Png)
            ' The stream is rewound because the export leaves its position at the end, where the
            ' Bitmap would find nothing to read.
            ms.Seek(0, IO.SeekOrigin.Begin)
            Using img As New System.Drawing.Bitmap(ms)
                Clipboard.Clear()
                Clipboard.SetImage(img)
            End Using
        Finally
            ' This runs even when export or the clipboard call throws, so the stream is always
            ' closed.
            ms.Close()
        End Try
    End Sub
#End Region
End Class
