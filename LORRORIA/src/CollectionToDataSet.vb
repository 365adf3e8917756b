''' <summary>
''' Turns a collection of objects into a DataSet with one table: a column for each public property of
''' the items' type (the array's element type, else the first item's type) and a row for each item.
''' </summary>
Public Class CollectionToDataSet

    Private ReadOnly _collection As IEnumerable

    Public Sub New(ByVal collection As IEnumerable)
        _collection = collection
    End Sub

    Public Function CreateDataSet() As DataSet
        Dim itemType As Type = Nothing
        If TypeOf _collection Is Array Then
            itemType = _collection.GetType().GetElementType()
        Else
            For Each item As Object In _collection
                itemType = item.GetType()
                Exit For
            Next
        End If

        Dim ds As New DataSet
        Dim table As DataTable = ds.Tables.Add(If(itemType Is Nothing, "Table", itemType.Name))
        If itemType Is Nothing Then Return ds

        Dim properties = itemType.GetProperties().Where(Function(p) p.CanRead AndAlso p.GetIndexParameters().Length = 0).ToList()
        For Each prop In properties
            table.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next
        For Each item As Object In _collection
            Dim row As DataRow = table.NewRow()
            For Each prop In properties
                row(prop.Name) = If(prop.GetValue(item, Nothing), DBNull.Value)
            Next
            table.Rows.Add(row)
        Next
        Return ds
    End Function

End Class
