Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.FileIO
Imports vellaLix.Data
Imports vellaLix.MPPresenter.ApplicationEnums

''' <summary>
''' Help › Client Import, the main window's tab "ClientImport": clients read from a CSV file whose first
''' line names its columns (FirstName, LastName, DateOfBirth, AddressLine1, AddressLine2, Suburb, Postcode; any
''' other column is left out). The file's rows are shown once it is picked. Import checks every row first: the
''' rows with no name or a date that is not one, and the suburb and postcode pairs the program's list does not
''' hold, are listed in ClientImportErrors (where a pair can be added to the list), and nothing is imported
''' until no row fails. Then each row becomes a client, with its address when it has one.
''' </summary>
Public Class ClientImport
    Inherits XtraForm

    Private Const SuburbPostcode As String = "Suburb/Postcode"

    Friend WithEvents txtFile As New TextEdit With {.Dock = DockStyle.Fill}
    Friend WithEvents btnBrowse As New SimpleButton With {.Text = "&Browse...", .Dock = DockStyle.Right, .Width = 90}
    Friend WithEvents btnImport As New SimpleButton With {.Text = "&Import", .Dock = DockStyle.Right, .Width = 90}
    Friend ReadOnly grdClients As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        Name = "ClientImport"
        Text = "Client Import"
        ClientSize = New Size(700, 450)
        grdClients.MainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Dim filePanel As New PanelControl With {.Dock = DockStyle.Top, .Height = 28}
        filePanel.Controls.Add(txtFile)
        filePanel.Controls.Add(btnBrowse)
        filePanel.Controls.Add(btnImport)
        Controls.Add(grdClients)
        Controls.Add(filePanel)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Using dlg As New OpenFileDialog With {.Title = "Client Import", .Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"}
            If dlg.ShowDialog() = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub txtFile_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFile.EditValueChanged
        grdClients.DataSource = If(IO.File.Exists(txtFile.Text), ReadFile(txtFile.Text), Nothing)
    End Sub

    ''' <summary>
    ''' The file's rows, one column per name of its first line.
    ''' </summary>
    Private Shared Function ReadFile(ByVal fileName As String) As DataTable
        Dim table As New DataTable("Clients")
        Using parser As New TextFieldParser(fileName) With {.TextFieldType = FieldType.Delimited, .HasFieldsEnclosedInQuotes = True}
            parser.SetDelimiters(",")
            If parser.EndOfData Then Return table
            For Each column As String In parser.ReadFields()
                table.Columns.Add(column.Trim())
            Next
            Do Until parser.EndOfData
                Dim fields() As String = parser.ReadFields()
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To Math.Min(fields.Length, table.Columns.Count) - 1
                    row(i) = fields(i).Trim()
                Next
                table.Rows.Add(row)
            Loop
        End Using
        Return table
    End Function

    Private Shared Function Field(ByVal row As DataRow, ByVal name As String) As String
        If Not row.Table.Columns.Contains(name) OrElse IsDBNull(row(name)) Then Return ""
        Return CStr(row(name))
    End Function

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        Dim table As DataTable = TryCast(grdClients.DataSource, DataTable)
        If table Is Nothing Then
            XtraMessageBox.Show("Please select the CSV file of the clients to import", "Client Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Using uow As New UnitOfWork(XpoDefault.DataLayer)
            Dim errs As New List(Of GridErrors)
            Dim postcodes As New List(Of Postcode)
            For Each row As DataRow In table.Rows
                Dim clientName As String = String.Format("{0} {1}", Field(row, "FirstName"), Field(row, "LastName")).Trim()
                If Field(row, "FirstName") = "" OrElse Field(row, "LastName") = "" Then errs.Add(New GridErrors(clientName, "FirstName/LastName", "A client needs a first and a last name"))
                If Field(row, "DateOfBirth") <> "" AndAlso Not IsDate(Field(row, "DateOfBirth")) Then errs.Add(New GridErrors(clientName, "DateOfBirth", "Not a date: " & Field(row, "DateOfBirth")))
                Dim pc As Postcode = Nothing
                If Field(row, "AddressLine1") <> "" OrElse Field(row, "Suburb") <> "" OrElse Field(row, "Postcode") <> "" Then
                    pc = uow.FindObject(Of Postcode)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Suburb = ? AND Postcode_ = ?", Field(row, "Suburb"), Field(row, "Postcode")))
                    ' The pair is given as "Suburb|Postcode", the form ClientImportErrors adds to the list.
                    If pc Is Nothing Then errs.Add(New GridErrors(clientName, SuburbPostcode, Field(row, "Suburb") & "|" & Field(row, "Postcode")))
                End If
                postcodes.Add(pc)
            Next

            If errs.Count > 0 Then
                Using frm As New ClientImportErrors(errs, errs.Exists(Function(err) err.FieldName = SuburbPostcode))
                    frm.StartPosition = FormStartPosition.CenterScreen
                    frm.ShowDialog()
                End Using
                Exit Sub
            End If

            For i As Integer = 0 To table.Rows.Count - 1
                Dim row As DataRow = table.Rows(i)
                Dim client As New Client(uow)
                With client
                    .ClientGUID = Guid.NewGuid
                    .FirstName = Field(row, "FirstName")
                    .LastName = Field(row, "LastName")
                    If Field(row, "DateOfBirth") <> "" Then .DateOfBirth = CDate(Field(row, "DateOfBirth"))
                    .ClientEntryTypeID = ClientType.Client
                    .ClientCreated = Date.Now
                    .ClientCreatedBy = My.Application.UserID
                    .ClientLastUpdated = .ClientCreated
                    .ClientLastUpdatedBy = My.Application.UserID
                End With
                If postcodes(i) IsNot Nothing Then
                    client.Addresses.Add(New Address(uow) With {.AddressLine1 = Field(row, "AddressLine1"), .AddressLine2 = Field(row, "AddressLine2"), .Postcode = postcodes(i),
                                                                .AddressType = uow.FindObject(Of AddressType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("AddressType_ = ?", "Home"))})
                End If
                'MUST ADD HISTORY ITEM TO CLIENT FOR SYNC TO WORK PROPERLY
                Dim ch As New ClientHistory(uow) With {.ClientHistoryGUID = Guid.NewGuid, .ClientGUID = client.ClientGUID}
            Next
            uow.CommitChanges()
        End Using
        CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Addresses)
        ' A client window already open lists the imported clients too, so one opened from the search shows its name.
        For Each frm As ClientForm In Application.OpenForms.OfType(Of ClientForm)().ToList()
            frm.LoadClients()
        Next

        XtraMessageBox.Show(String.Format("Clients imported: {0}", table.Rows.Count), "Client Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
        grdClients.DataSource = Nothing
        txtFile.Text = ""
    End Sub

End Class
