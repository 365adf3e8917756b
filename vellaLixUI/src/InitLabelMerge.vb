''' <summary>
''' Dialog that asks for a starting column and row, each checked against upper limits the caller
''' puts in NoOfColumns and NoOfRows before showing it. On load, any start below 1 is raised to 1
''' and shown in the two editors. Every editor change and each activation re-runs CheckValues to
''' enable or disable OK. OK copies the editor values into the start fields and closes the form only
''' if they pass the check.
''' </summary>
Public Class InitLabelMerge

    Private _NoOfColumns As Integer
    Private _NoOfRows As Integer

    Private _columnStart As Integer
    Private _rowStart As Integer

    Public Property RowStart() As Integer
        Get
            Return Me._rowStart
        End Get
        Set(ByVal value As Integer)
            Me._rowStart = value
        End Set
    End Property

    Public Property ColumnStart() As Integer
        Get
            Return Me._columnStart
        End Get
        Set(ByVal value As Integer)
            Me._columnStart = value
        End Set
    End Property

    Public Property NoOfColumns() As Integer
        Get
            Return Me._NoOfColumns
        End Get
        Set(ByVal value As Integer)
            Me._NoOfColumns = value
        End Set
    End Property

    Public Property NoOfRows() As Integer
        Get
            Return Me._NoOfRows
        End Get
        Set(ByVal value As Integer)
            Me._NoOfRows = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The start fields are overwritten before the check, so they keep these editor values even
        ' when the form stays open.
        Me._columnStart = Convert.ToInt32(Me.seNumberOfColumns.EditValue)
        Me._rowStart = Convert.ToInt32(Me.seNumberOfRows.EditValue)

        If CheckValues() Then
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Function CheckValues() As Boolean
        ' Only upper bounds are tested, and And evaluates both sides. With NoOfColumns 4, a column
        ' value of 5 gives False. Limits left at 0 reject any value of 1 or more.
        Return (Convert.ToInt32(Me.seNumberOfColumns.EditValue) <= Me._NoOfColumns) And (Convert.ToInt32(Me.seNumberOfRows.EditValue) <= Me._NoOfRows)
    End Function

    Private Sub seNumberOfRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seNumberOfColumns.EditValueChanged, seNumberOfRows.EditValueChanged
        Me.btnOK.Enabled = CheckValues()
    End Sub

    Private Sub InsertLabelGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.btnOK.Enabled = CheckValues()
    End Sub

    Private Sub InitLabelMerge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An unset start of 0 becomes 1 here.
        If Me._columnStart < 1 Then Me._columnStart = 1

        Me.seNumberOfColumns.EditValue = Me._columnStart

        If Me.RowStart < 1 Then Me.RowStart = 1

        Me.seNumberOfRows.EditValue = Me._rowStart
    End Sub
End Class
