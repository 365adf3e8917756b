' Converts a collection of objects into a DataTable for one practitioner by reflection.
' CreateTable makes a leading PractitionerID column followed by one column per public property.
' Those properties come from the first item's runtime type, or from a new T when the collection is
' empty. FillTable adds one row per item with the practitioner ID first. An empty collection
' yields a single placeholder row instead of no rows.
Imports System.Reflection
Imports DevExpress.XtraScheduler

Public Class toDataTable(Of T As {Class, New})

    Private Function Execute() As DevExpress.Utils.NotificationCollection(Of T)
        Return Nothing
    End Function


    Public Function ToDataTable(ByVal Items As DevExpress.Utils.NotificationCollection(Of T), ByVal PractitionerID As Integer) As DataTable
        Dim dt As DataTable = Nothing

        If (Items.Count <> 0) Then
            dt = CreateTable(Items(0))
        Else
            Dim o As New T
            dt = CreateTable(o)
        End If


        Try
            dt = FillTable(dt, Items, False, PractitionerID)
        Catch ex As Exception
            Throw
        End Try

        Return dt
    End Function

    Private Function CreateTable(ByVal genericItem As T) As DataTable
        Dim TypeOfItem As Type = genericItem.GetType
        Dim TableSchema As PropertyInfo() = TypeOfItem.GetProperties()
        Dim table As New DataTable()

        ' Added without a type, this column holds strings, so the integer practitioner ID is
        ' stored as its text.
        table.Columns.Add("PractitionerID")

        For Each pInfo As PropertyInfo In TableSchema
            table.Columns.Add(pInfo.Name, pInfo.PropertyType)
        Next

        Return table
    End Function


    Private Function FillTable(ByVal table As DataTable, ByVal items As DevExpress.Utils.NotificationCollection(Of T), ByVal AllowExceptions As Boolean, ByVal PractitionerID As Integer) As DataTable
        If (items.Count <> 0) Then
            For i As Integer = 0 To items.Count - 1
                ' create a row for each item
                Dim vals As Object()
                Dim TypeOfItem As Type = items(i).GetType
                Dim item As T = items(i)

                ' ReDim takes the upper bound, so the array has one slot more than the property
                ' count: index 0 for the practitioner ID, then one per property. A type with
                ' properties Start and End gives three slots.
                ReDim vals(TypeOfItem.GetProperties.Length)

                vals(0) = PractitionerID
                For c As Integer = 1 To TypeOfItem.GetProperties.Length
                    ' Values are found by column name rather than by position, so property order
                    ' need not match column order.
                    Dim PropertyOfItem As PropertyInfo = TypeOfItem.GetProperty(table.Columns(c).ColumnName)
                    vals(c) = PropertyOfItem.GetValue(item, Nothing)
                Next

                table.Rows.Add(vals)
            Next
        Else
            If AllowExceptions Then
                Throw New Exception("No Results found, Empty DataTable not allowed, try the AllowExceptions overload instead")
            Else
                ' Strings get "No results found", and every other property type gets an instance
                ' from its parameterless constructor, which for value types is the default such as
                ' zero.
                Dim item As New T
                Dim TypeOfItem As Type = item.GetType
                Dim tableInfo As PropertyInfo() = TypeOfItem.GetProperties
                Dim vals As Object()
                ReDim vals(TypeOfItem.GetProperties.Length)

                vals(0) = PractitionerID
                For c As Integer = 1 To vals.Length - 1
                    Dim PropType As Type
                    PropType = tableInfo(c - 1).PropertyType
                    If PropType Is GetType(String) Then
                        vals(c) = "No results found"
                    Else
                        vals(c) = Activator.CreateInstance(PropType)
                    End If
                Next
                table.Rows.Add(vals)
            End If

        End If
        Return table
    End Function

End Class
