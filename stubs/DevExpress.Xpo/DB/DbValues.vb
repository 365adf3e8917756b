' Stand-in for DevExpress XPO: how values are stored (the SQL CE stand-in's conventions on SQLite: GUIDs as
' lowercase text, dates as ISO text, booleans as 0/1; an unset date is NULL) and read back.
Imports System.Globalization

Namespace DevExpress.Xpo.DB

    Friend Module DbValues

        Public Function ToDb(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is PersistentBase Then
                Dim target As PersistentBase = DirectCast(value, PersistentBase)
                Return ToDb(target.ClassInfo.KeyProperty.GetValue(target))
            End If
            If TypeOf value Is Guid Then Return DirectCast(value, Guid).ToString("D")
            If TypeOf value Is Date Then
                Dim d As Date = CDate(value)
                If d = Date.MinValue Then Return DBNull.Value
                Return d.ToString("yyyy-MM-dd HH:mm:ss.FFF", CultureInfo.InvariantCulture)
            End If
            If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
            If TypeOf value Is [Enum] Then Return Convert.ToInt32(value)
            If TypeOf value Is Char Then Return value.ToString()
            If TypeOf value Is Decimal Then Return Convert.ToDouble(value)
            If TypeOf value Is TimeSpan Then Return DirectCast(value, TimeSpan).TotalSeconds
            Return value
        End Function

        ''' <summary>Turns a value into the type of the member it is compared with or stored in.</summary>
        Public Function Coerce(ByVal value As Object, ByVal type As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                If type IsNot Nothing AndAlso type.IsValueType AndAlso Nullable.GetUnderlyingType(type) Is Nothing Then
                    If type Is GetType(Date) Then Return Date.MinValue
                    Return Activator.CreateInstance(type)
                End If
                Return Nothing
            End If
            If type Is Nothing OrElse type Is GetType(Object) OrElse type.IsInstanceOfType(value) Then Return value
            type = If(Nullable.GetUnderlyingType(type), type)
            If type.IsInstanceOfType(value) Then Return value
            If GetType(PersistentBase).IsAssignableFrom(type) Then Return value
            If type Is GetType(Guid) Then
                If TypeOf value Is Byte() Then Return New Guid(DirectCast(value, Byte()))
                Return New Guid(value.ToString())
            End If
            If type Is GetType(Date) Then
                If TypeOf value Is String Then Return Date.Parse(CStr(value), CultureInfo.InvariantCulture)
                Return Convert.ToDateTime(value, CultureInfo.InvariantCulture)
            End If
            If type Is GetType(Boolean) Then
                If TypeOf value Is String Then
                    Dim text As String = CStr(value)
                    If text = "1" OrElse text = "0" Then Return text = "1"
                    Return Boolean.Parse(text)
                End If
                Return Convert.ToDecimal(value, CultureInfo.InvariantCulture) <> 0
            End If
            If type Is GetType(Char) Then
                Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
                Return If(text.Length = 0, ChrW(0), text(0))
            End If
            If type.IsEnum Then Return [Enum].ToObject(type, Convert.ToInt32(value, CultureInfo.InvariantCulture))
            If type Is GetType(TimeSpan) Then Return TimeSpan.FromSeconds(Convert.ToDouble(value, CultureInfo.InvariantCulture))
            If type Is GetType(String) Then
                If TypeOf value Is Guid Then Return DirectCast(value, Guid).ToString("D")
                Return Convert.ToString(value, CultureInfo.InvariantCulture)
            End If
            If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
            Return Convert.ChangeType(value, type, CultureInfo.InvariantCulture)
        End Function
    End Module
End Namespace
