' Stand-in for NHapi (HL7 v2 for .NET), NHapi.Base.Model: what a message is made of. A message or group
' holds segments and groups, a segment its fields, a composite datatype its components, each part at its
' HL7 position, so that PipeParser can write them in order.
Namespace NHapi.Base.Model

    ''' <summary>Parts held by HL7 position (1, 2, ...), each position with its repetitions.</summary>
    Public MustInherit Class AbstractStructure
        Friend ReadOnly Parts As New SortedDictionary(Of Integer, List(Of Object))

        ''' <summary>Holds a part that occurs once at this position.</summary>
        Protected Function Add(Of T)(position As Integer, part As T) As T
            Parts(position) = New List(Of Object) From {part}
            Return part
        End Function

        ''' <summary>Repetition rep (from 0) at this position, created with those before it when missing.</summary>
        Protected Function Repetition(Of T As New)(position As Integer, rep As Integer) As T
            Dim list As List(Of Object) = Nothing
            If Not Parts.TryGetValue(position, list) Then
                list = New List(Of Object)
                Parts(position) = list
            End If
            While list.Count <= rep
                list.Add(New T)
            End While
            Return DirectCast(list(rep), T)
        End Function
    End Class

    ''' <summary>A datatype holding one text value.</summary>
    Public Class AbstractPrimitive
        Public Property Value As String
    End Class

    ''' <summary>A datatype made of components.</summary>
    Public MustInherit Class AbstractComposite
        Inherits AbstractStructure
    End Class

    ''' <summary>A field whose datatype is chosen by the message (OBX-5, named by OBX-2).</summary>
    Public Class Varies
        Public Property Data As Object
    End Class

    ''' <summary>A segment; its name is its class name.</summary>
    Public MustInherit Class AbstractSegment
        Inherits AbstractStructure
    End Class

    Public MustInherit Class AbstractGroup
        Inherits AbstractStructure
    End Class

    Public MustInherit Class AbstractMessage
        Inherits AbstractGroup
    End Class

End Namespace
