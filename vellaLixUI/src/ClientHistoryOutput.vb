' Builds a DevExpress report that lists a client's history as pairs of table rows, a caption
' followed by its value. The constructor loads a saved layout from the template folder if one
' exists, then points its control fields at the controls of the same name in that layout. It then
' fills the details table from the field list and history row, and sets the practice and client
' name labels. Relinking runs after the layout loads and before the table and labels are filled.
Imports DevExpress.XtraReports.UI
Imports vellaLix.MPBF
Imports System.IO

Public Class ClientHistoryOutput

    Private _clientHistory As ClientHistoryDataSet.ClientHistoryRow
    Private _fieldList As DataTable

    Public Sub New(ByVal ClientName As String, ByVal FieldList As DataTable, ByVal ClientHistoryRow As ClientHistoryDataSet.ClientHistoryRow)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim defaultClientHistoryLayout As String = Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, "ClientHistoryOutput.repx")

        If My.Computer.FileSystem.FileExists(defaultClientHistoryLayout) Then
            Me.LoadLayout(defaultClientHistoryLayout)
            ' Each field is replaced by the layout's control with the same name, if one is found.
            tblDetails = Relink(tblDetails)
            lblPracticeName = Relink(lblPracticeName)
            lblClientName = Relink(lblClientName)
        End If

        _fieldList = FieldList
        _clientHistory = ClientHistoryRow
        GenerateDetails()

        PracticeAndClientName(ClientName)

    End Sub

    ''' <summary>
    ''' Searches nested controls by the current control's name; if no control of type T is found,
    ''' the existing reference is kept.
    ''' </summary>
    Private Function Relink(Of T As XRControl)(ByVal current As T) As T
        Dim found As T = TryCast(Me.FindControl(current.Name, True), T)
        If found Is Nothing Then Return current
        Return found
    End Function

    Private Sub PracticeAndClientName(ByVal ClientName As String)
        lblPracticeName.Text = My.MyApplication.LANNEVEL.PracticeName
        lblClientName.Text = ClientName
    End Sub

    Private Sub GenerateDetails()

        tblDetails.Rows.Clear()
        tblDetails.CanGrow = True
        tblDetails.CanShrink = True
        tblDetails.BeginInit()

        Dim RowCount As Integer = 0
        Dim fieldName As String

        ' Each field-list row gives a caption in column 1 and a history column name in column 2.
        For Each field As DataRow In _fieldList.Rows

            fieldName = field(2).ToString

            ' A field whose value is null or empty text adds no rows.
            If Not IsDBNull(_clientHistory(fieldName)) Then
                If _clientHistory(fieldName).ToString <> "" Then

                    Dim tblFieldRow As New XRTableRow
                    Dim tblFieldCell As New XRTableCell
                    tblFieldRow.Cells.Add(tblFieldCell)
                    tblFieldRow.Styles.Style = styleFieldName
                    tblDetails.Rows.Add(tblFieldRow)
                    ' RowCount indexes the caption row just added; after two shown fields it is 4,
                    ' so this caption goes in row 4 and its value in row 5.
                    tblDetails.Rows(RowCount).Cells(0).Text = field(1).ToString

                    Dim tblContentRow As New XRTableRow
                    Dim tblContentCell As New XRTableCell
                    tblContentCell.WordWrap = True
                    tblContentCell.CanGrow = True
                    tblContentCell.Multiline = True
                    tblContentRow.Styles.Style = styleContent
                    tblContentRow.Cells.Add(tblContentCell)
                    tblContentRow.CanGrow = True
                    tblDetails.Rows.Add(tblContentRow)
                    tblDetails.Rows(RowCount + 1).Cells(0).Text = _clientHistory(fieldName).ToString

                    RowCount = RowCount + 2
                End If
            End If
        Next

        tblDetails.EndInit()

    End Sub

End Class
