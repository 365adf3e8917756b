Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports vellaLix.MPPresenter

Public Class Serialiser

    Public Shared Sub SerializeObject(ByVal filename As String, ByVal objectToSerialize As QuadaLia)
        Using stream As Stream = File.Open(filename, FileMode.Create)
            Dim bFormatter As New BinaryFormatter()
            bFormatter.Serialize(stream, objectToSerialize)
        End Using
    End Sub

    Public Shared Function DeSerializeObject(ByVal filename As String) As QuadaLia
        Dim objectToSerialize As QuadaLia
        Using stream As Stream = File.Open(filename, FileMode.Open)
            Dim bFormatter As New BinaryFormatter() With {.Binder = New SettingsBinder()}
            objectToSerialize = DirectCast(bFormatter.Deserialize(stream), QuadaLia)
        End Using
        Return objectToSerialize
    End Function

    ' Reads only the types SerializeObject writes: the settings and the colour they hold. Any other type in
    ' the file stops the read before an object of it is made.
    Private Class SettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(QuadaLia).FullName Then Return GetType(QuadaLia)
            If typeName = GetType(System.Drawing.Color).FullName Then Return GetType(System.Drawing.Color)
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class

End Class
