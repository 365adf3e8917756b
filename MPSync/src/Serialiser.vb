' Writes a QuadaLia settings object to a file with BinaryFormatter and reads it back; the read
' sets a SettingsBinder as the formatter's Binder, which picks the type each stored type name maps
' to.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports vellaLix.MPPresenter

Public Class Serialiser

    Public Shared Sub SerializeObject(ByVal filename As String, ByVal objectToSerialize As QuadaLia)
        ' FileMode.Create replaces any existing file at this path.
        Using stream As Stream = File.Open(filename, FileMode.Create)
            Dim bFormatter As New BinaryFormatter()
            bFormatter.Serialize(stream, objectToSerialize)
        End Using
    End Sub

    Public Shared Function DeSerializeObject(ByVal filename As String) As QuadaLia
        Dim objectToSerialize As QuadaLia
        Using stream As Stream = File.Open(filename, FileMode.Open)
            Dim bFormatter As New BinaryFormatter() With {.Binder = New SettingsBinder()}
            ' DirectCast throws InvalidCastException if the stored object is not a QuadaLia.
            objectToSerialize = DirectCast(bFormatter.Deserialize(stream), QuadaLia)
        End Using
        Return objectToSerialize
    End Function

End Class
