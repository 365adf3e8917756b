' Stand-in for Microsoft.Office.Interop.Word. Word is a host program these machines lack: a document this
' Word opens holds the compatibility mode the program sets; it changes no file.
Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit(Optional saveChanges As Object = Nothing, Optional originalFormat As Object = Nothing, Optional routeDocument As Object = Nothing)
        End Sub
    End Class

    Public Class Documents
        Public Function Open(fileName As Object, Optional confirmConversions As Object = Nothing, Optional [readOnly] As Object = Nothing,
                             Optional addToRecentFiles As Object = Nothing, Optional passwordDocument As Object = Nothing,
                             Optional passwordTemplate As Object = Nothing, Optional revert As Object = Nothing,
                             Optional writePasswordDocument As Object = Nothing, Optional writePasswordTemplate As Object = Nothing,
                             Optional format As Object = Nothing, Optional encoding As Object = Nothing, Optional visible As Object = Nothing) As Document
            ' Reads no file: each call gives a new Document with CompatibilityMode 0, whereas Word
            ' takes the mode from the file.
            Return New Document
        End Function

        ''' <summary>
        ''' Writes no file, unlike Word.
        ''' </summary>
        Public Sub Save(Optional noPrompt As Object = Nothing, Optional originalFormat As Object = Nothing)
        End Sub

        Public Sub Close(Optional saveChanges As Object = Nothing, Optional originalFormat As Object = Nothing, Optional routeDocument As Object = Nothing)
        End Sub
    End Class

    Public Class Document
        Public ReadOnly Property CompatibilityMode As Integer

        Public Sub Activate()
        End Sub

        Public Sub SetCompatibilityMode(mode As Integer)
            _CompatibilityMode = mode
        End Sub
    End Class

    Public Enum WdCompatibilityMode
        wdCurrent = 65535
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
    End Enum

End Namespace
