Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering

''' <summary>
''' Lets the user tick rows of a list grid (the view's check-box row selection); Select All and Select
''' None tick or clear every row, and the ticked rows are read back as the objects they show.
''' </summary>
Public MustInherit Class GridCheckMarksSelection
    Protected ReadOnly _view As GridView

    Protected Sub New(ByVal view As GridView)
        _view = view
        _view.OptionsSelection.MultiSelect = True
        _view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        _view.GridControl.ForceInitialize()
    End Sub

    Public Sub SelectAll()
        _view.SelectAll()
    End Sub

    Public Sub ClearSelection()
        _view.ClearSelection()
    End Sub

    Protected Function SelectedRows() As List(Of Object)
        Return _view.GetSelectedRows().Select(Function(rowHandle) _view.GetRow(rowHandle)).ToList()
    End Function
End Class

''' <summary>
''' The practitioners a client's record is shared with; they are named in a text such as "(3)|(7)".
''' </summary>
Public Class GridCheckMarksSelectionPL
    Inherits GridCheckMarksSelection

    Public Sub New(ByVal view As GridView)
        MyBase.New(view)
    End Sub

    Public Sub GetSelectedItems(ByVal practitioners As List(Of Data.Users))
        practitioners.Clear()
        practitioners.AddRange(SelectedRows().Cast(Of Data.Users)())
    End Sub

    Public Sub SelectSpecified(ByVal practitionersInString As String)
        For rowHandle As Integer = 0 To _view.RowCount - 1
            If practitionersInString.Contains(String.Format("({0})", CType(_view.GetRow(rowHandle), Data.Users).UserID)) Then _view.SelectRow(rowHandle)
        Next
    End Sub
End Class

''' <summary>
''' The clients' addresses or the referrers to print labels for, each shown as an AddressDetail.
''' </summary>
Public Class GridCheckMarksSelectionLabel
    Inherits GridCheckMarksSelection

    Public Sub New(ByVal view As GridView, ByVal collection As Object)
        MyBase.New(view)
        Dim addresses As New List(Of AddressDetail)
        If collection IsNot Nothing Then
            For Each item As Object In CType(collection, IEnumerable)
                addresses.Add(If(TypeOf item Is Data.Referrers, FromReferrer(CType(item, Data.Referrers)), FromAddress(CType(item, Data.Address))))
            Next
        End If
        view.GridControl.DataSource = addresses
    End Sub

    Public Function GetSelectedItems() As List(Of AddressDetail)
        Return SelectedRows().Cast(Of AddressDetail)().ToList()
    End Function

    Private Shared Function FromAddress(ByVal address As Data.Address) As AddressDetail
        Dim detail As New AddressDetail With {.FirstName = address.FirstName, .LastName = address.LastName,
            .AddressLine1 = address.AddressLine1, .AddressLine2 = address.AddressLine2}
        Dim title As Data.Titles = address.Session.FindObject(Of Data.Titles)(CriteriaOperator.Parse("TitleGUID = ?", address.Client.ClientTitleGUID))
        If title IsNot Nothing Then detail.Title = title.Title
        If address.Postcode IsNot Nothing Then
            detail.SubUrb = address.Suburb
            detail.State = address.StateRegion
            detail.PostCode = address.PostalCode
        End If
        Return detail
    End Function

    Private Shared Function FromReferrer(ByVal referrer As Data.Referrers) As AddressDetail
        Return New AddressDetail With {.Title = referrer.ReferrerTitleText, .FirstName = referrer.ReferrerFirstName,
            .LastName = referrer.ReferrerLastName, .AddressLine1 = referrer.ReferrerAddressLine1,
            .AddressLine2 = referrer.ReferrerAddressLine2, .SubUrb = referrer.ReferrerSuburb,
            .State = referrer.ReferrerStateRegion, .PostCode = referrer.ReferrerPostcode}
    End Function
End Class
