' Saves a QuadaLia object to a file in binary form and loads it back, with SettingsBinder
' resolving the stored types on load.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Public Class Serialiser

    Public Sub SerializeObject(ByVal filename As String, objectToSerialize As QuadaLia)
        ' FileMode.Create replaces any existing file, so each save overwrites the previous one.
        Using stream As Stream = File.Open(filename, FileMode.Create)
            Dim bFormatter As New BinaryFormatter()
            bFormatter.Serialize(stream, objectToSerialize)
        End Using
    End Sub

    Public Function DeSerializeObject(ByVal filename As String) As QuadaLia
        Dim objectToSerialize As QuadaLia
        ' FileMode.Open throws when the file is missing, and a root object of another type makes
        ' the CType below throw.
        Using stream As Stream = File.Open(filename, FileMode.Open)
            Dim bFormatter As New BinaryFormatter() With {.Binder = New SettingsBinder()}
            objectToSerialize = CType(bFormatter.Deserialize(stream), QuadaLia)
        End Using
        Return objectToSerialize
    End Function

End Class
