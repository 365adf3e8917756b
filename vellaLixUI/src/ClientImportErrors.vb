' Shows a grid of client import errors and lets the user fix a missing suburb/postcode pair by
' adding it to the postcode table, then export, print or close. The constructor binds the error
' list and decides whether the add-postcode column appears. The add handler reads the focused
' row's error text, saves a new postcode record, and then removes every grid row carrying that
' same error text.
Imports DevExpress.XtraEditors

Public Class ClientImportErrors
    Sub New(ByVal errs As List(Of GridErrors), ByVal Postcodes As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' The Postcodes flag only controls whether the add-to-postcode-table column is shown; the
        ' error list is bound as the grid's data source either way.
        colAddToPostcodeTable.Visible = Postcodes
        ' Add any initialization after the InitializeComponent() call.
        GridControl1.DataSource = errs

    End Sub

    Private Sub btneditAddSuburb_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btneditAddSuburb.ButtonClick
        Try
            Dim errorText As String = Me.GridView1.GetFocusedRowCellDisplayText(colError)
            ' The error text is expected as "Suburb|Postcode", so "Carlton|3053" yields suburb
            ' Carlton and postcode 3053. Text without a pipe makes strNew(1) throw; the Catch
            ' below then shows the exception message.
            Dim strNew() As String = errorText.Split("|"c)
            Dim Suburb As String = strNew(0)
            Dim postcodeText As String = strNew(1)

            Using uoW As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim newPC As New vellaLix.Data.Postcode(uoW)
            newPC.Suburb = Suburb
            newPC.Postcode_ = postcodeText

            ' A state region is assigned only when the country code is 61. Otherwise the record is
            ' committed without one.
            If My.MyApplication.LANNEVEL.CountryCode = 61 Then
                ' The postcode's first character picks the state, so "3053" starts with "3" and
                ' maps to VIC. Both "1" and "2" map to NSW. An empty postcode yields "" and falls
                ' to Case Else.
                Select Case Microsoft.VisualBasic.Left(postcodeText, 1)
                    Case "0"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "NT")
                    Case "1"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "NSW")
                    Case "2"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "NSW")
                    Case "3"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "VIC")
                    Case "4"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "QLD")
                    Case "5"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "SA")
                    Case "6"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "WA")
                    Case "7"
                        newPC.StateRegion = uoW.FindObject(Of Data.StateRegion)(vellaLix.Data.StateRegion.Fields.StateRegion_ = "TAS")
                    Case Else
                        XtraMessageBox.Show("Error adding Suburb/Postcode combination" & Environment.NewLine & _
                                               "All Postcodes must be Numeric and valid (i.e. 4 digits starting with 0 > 7", _
                                               "Suburb/Postcode addition", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Leaving here skips CommitChanges, so disposing the unit of work discards
                        ' the new postcode and the grid rows stay in place.
                        Exit Sub
                End Select
            End If

            uoW.CommitChanges()
            End Using
            ' The focused row's error text is read again before its row is deleted, so it can
            ' serve as the match key for the other rows.
            Dim fieldError As String = Me.GridView1.GetFocusedRowCellDisplayText(colError)
            Me.GridView1.DeleteRow(Me.GridView1.FocusedRowHandle)
            ' The loop walks backwards so that deleting a row does not shift the indices of rows
            ' not yet checked.
            For SubIndex As Integer = (Me.GridView1.RowCount - 1) To 0 Step -1
                If Me.GridView1.GetRowCellDisplayText(SubIndex, colError).Equals(fieldError) Then
                    Me.GridView1.DeleteRow(SubIndex)
                End If
            Next
        Catch ex As Exception
            XtraMessageBox.Show("Error adding Suburb/Postcode combination" & Environment.NewLine & _
                                       ex.Message, _
                                       "Suburb/Postcode addition", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExportToExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportToExcel.Click
        ' The yyyyMMdd_HHmmss timestamp keeps exports made in different seconds from overwriting
        ' each other on the desktop.
        Dim ExportFile As String = String.Format("ClientImportErrors_{0}.xlsx", Format(Now, "yyyyMMdd_HHmmss"))
        Me.GridControl1.ExportToXlsx(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, ExportFile))
        Dim Where As DialogResult = XtraMessageBox.Show(String.Format("Your file is on the desktop.{0}{1}{0}Open it now?", vbNewLine, ExportFile), _
                                "File saved to desktop", MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Information)
        ' Only OK opens the file, using whatever program is associated with .xlsx files.
        If Where = DialogResult.OK Then System.Diagnostics.Process.Start(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, ExportFile))
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' The preview shows the grid as it currently stands, including any rows already removed
        ' after postcodes were added.
        GridControl1.ShowPrintPreview()
    End Sub
End Class
