' Builds simple tabular client-list reports. ClientListReport takes a title, a data source with
' its data member, and matching arrays of column captions and field names. It lays out a page
' header with the title and a one-row caption table above a detail band holding one bound cell per
' field. Each subclass only fixes the title, data member and columns for one data set.
Imports DevExpress.XtraReports.UI
Imports vellaLix.MPBF

''' <summary>
''' The client lists the export screen previews (addresses, emails, phone numbers): a page header with
''' the title and the column captions, then one line per row with the columns given.
''' </summary>
Public Class ClientListReport
    Inherits XtraReport

    ''' <summary>
    ''' Captions and fields are paired by index, and the loop runs over fields, so captions must
    ''' have at least as many entries as fields.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal captions As String(), ByVal fields As String())
        Me.DataSource = dataSource
        Me.DataMember = dataMember
        DisplayName = title

        Dim captionRow As New XRTableRow
        Dim fieldRow As New XRTableRow
        For i As Integer = 0 To fields.Length - 1
            captionRow.Cells.Add(New XRTableCell With {.Text = captions(i)})
            Dim cell As New XRTableCell
            ' The binding has no data source of its own, so it reads from the report's DataSource
            ' and DataMember and shows the current row's field on each detail line.
            cell.DataBindings.Add(New XRBinding("Text", Nothing, fields(i)))
            fieldRow.Cells.Add(cell)
        Next

        Dim header As New PageHeaderBand
        header.Controls.Add(New XRLabel With {.Text = title})
        Dim captionTable As New XRTable
        captionTable.Rows.Add(captionRow)
        header.Controls.Add(captionTable)

        Dim detail As New DetailBand
        Dim fieldTable As New XRTable
        fieldTable.Rows.Add(fieldRow)
        detail.Controls.Add(fieldTable)

        Bands.AddRange(New Band() {header, detail})
    End Sub

End Class

Public Class ClientAddressExportReport
    Inherits ClientListReport

    Public Sub New(ByVal addresses As dpClientAddressExportDataSet)
        ' The empty caption leaves the AddressLine2 column without a heading, so the two address
        ' lines read as one address.
        MyBase.New("Client Addresses", addresses, "Address",
                   {"Last Name", "First Name", "Address", "", "Suburb", "State", "Postcode"},
                   {"LastName", "FirstName", "AddressLine1", "AddressLine2", "Suburb", "StateRegion", "Postcode"})
    End Sub

End Class

Public Class ClientEmailReport
    Inherits ClientListReport

    Public Sub New(ByVal emails As dpClientEmailsDataSet)
        MyBase.New("Client Emails", emails, "Email",
                   {"Last Name", "First Name", "Email Address", "Primary"},
                   {"LastName", "FirstName", "EmailAddress", "PrimaryEmail"})
    End Sub

End Class

Public Class ClientPhoneReport
    Inherits ClientListReport

    ''' <summary>
    ''' The rows of the export screen's client phone query (LastName, FirstName, PhoneNo,
    ''' PhoneExtension, PrimaryPhone, PhoneType).
    ''' </summary>
    Public Sub New(ByVal phones As DataTable)
        ' The data member is empty because the DataTable itself is the row list.
        MyBase.New("Client Phone Numbers", phones, "",
                   {"Last Name", "First Name", "Phone Type", "Phone No", "Ext", "Primary"},
                   {"LastName", "FirstName", "PhoneType", "PhoneNo", "PhoneExtension", "PrimaryPhone"})
    End Sub

End Class
