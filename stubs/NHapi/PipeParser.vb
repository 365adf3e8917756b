' Stand-in for NHapi (HL7 v2 for .NET), NHapi.Base.Parser: writes a message in HL7's pipe format (ER7).
' Segments end with a carriage return; fields, repetitions, components and subcomponents are split by the
' characters MSH-1 and MSH-2 give; separator characters, the escape character and line breaks inside values
' are written as escape sequences; empty trailing parts and segments with no value are left out.
Imports System.Text
Imports NHapi.Base.Model

Namespace NHapi.Base.Parser

    Public Class PipeParser

        ''' <summary>The message in pipe format, one segment a line, each ending in a carriage return.</summary>
        Public Function Encode(message As AbstractMessage) As String
            Dim msh = DirectCast(message.Parts.Values.First()(0), AbstractSegment)
            ' Field, component, repetition, escape and subcomponent separators, in this order.
            Dim separators As String = Text(msh, 1, "|") & Text(msh, 2, "^~\&")
            Dim result As New StringBuilder
            EncodeGroup(message, separators, result)
            Return result.ToString()
        End Function

        Private Shared Function Text(segment As AbstractSegment, position As Integer, defaultValue As String) As String
            Dim value As String = DirectCast(segment.Parts(position)(0), AbstractPrimitive).Value
            Return If(String.IsNullOrEmpty(value), defaultValue, value)
        End Function

        Private Shared Sub EncodeGroup(group As AbstractGroup, separators As String, result As StringBuilder)
            For Each part In group.Parts.Values.SelectMany(Function(reps) reps)
                If TypeOf part Is AbstractGroup Then
                    EncodeGroup(DirectCast(part, AbstractGroup), separators, result)
                Else
                    Dim line As String = EncodeSegment(DirectCast(part, AbstractSegment), separators)
                    If line IsNot Nothing Then result.Append(line).Append(ControlChars.Cr)
                End If
            Next
        End Sub

        ''' <summary>The segment's line, or Nothing when it holds no value.</summary>
        Private Shared Function EncodeSegment(segment As AbstractSegment, separators As String) As String
            Dim name As String = segment.GetType().Name
            Dim fields As New List(Of String)
            Dim first As Integer = 1
            If name = "MSH" Then
                ' MSH-1 is the field separator itself, and MSH-2 stands as it is.
                fields.Add(separators.Substring(1))
                first = 3
            End If
            For position As Integer = first To segment.Parts.Keys.DefaultIfEmpty(0).Max()
                Dim reps As List(Of Object) = Nothing
                segment.Parts.TryGetValue(position, reps)
                fields.Add(JoinTrimmed(If(reps, New List(Of Object)).Select(Function(r) EncodePart(r, separators, 1)), separators(2)))
            Next
            Dim line As String = JoinTrimmed(fields, separators(0))
            If line = "" Then Return Nothing
            Return name & separators(0) & line
        End Function

        ''' <summary>One field (level 1, components split by ^) or one component (level 2, subcomponents split by &amp;).</summary>
        Private Shared Function EncodePart(part As Object, separators As String, level As Integer) As String
            If TypeOf part Is Varies Then Return EncodePart(DirectCast(part, Varies).Data, separators, level)
            If TypeOf part Is AbstractPrimitive Then Return Escape(DirectCast(part, AbstractPrimitive).Value, separators)
            Dim composite = TryCast(part, AbstractComposite)
            If composite Is Nothing Then Return ""
            Dim components As New List(Of String)
            For position As Integer = 1 To composite.Parts.Keys.Max()
                Dim reps As List(Of Object) = Nothing
                components.Add(If(composite.Parts.TryGetValue(position, reps), EncodePart(reps(0), separators, level + 1), ""))
            Next
            Return JoinTrimmed(components, If(level = 1, separators(1), separators(4)))
        End Function

        Private Shared Function JoinTrimmed(values As IEnumerable(Of String), separator As Char) As String
            Return String.Join(separator, values).TrimEnd(separator)
        End Function

        Private Shared Function Escape(value As String, separators As String) As String
            If value Is Nothing Then Return ""
            Dim e As Char = separators(3)
            Dim result As New StringBuilder
            For Each c As Char In value
                Select Case c
                    Case e : result.Append(e).Append("E"c).Append(e)
                    Case separators(0) : result.Append(e).Append("F"c).Append(e)
                    Case separators(1) : result.Append(e).Append("S"c).Append(e)
                    Case separators(2) : result.Append(e).Append("R"c).Append(e)
                    Case separators(4) : result.Append(e).Append("T"c).Append(e)
                    Case ControlChars.Cr : result.Append(e).Append("X0D").Append(e)
                    Case ControlChars.Lf : result.Append(e).Append("X0A").Append(e)
                    Case Else : result.Append(c)
                End Select
            Next
            Return result.ToString()
        End Function

    End Class

End Namespace
