' Stand-in for Microsoft.Office.Interop.Outlook. Outlook is a host program these machines lack: this
' Outlook has no window with a selection, so the program finds no mail item to read. The item types are
' interfaces, as in the interop assembly, with the members the program reads.
Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Public ReadOnly Property ActiveExplorer As New Explorer
        Public ReadOnly Property Session As New [NameSpace]
    End Class

    ''' <summary>Outlook's session: with no Outlook here, it opens no message file.</summary>
    Public Class [NameSpace]
        Public Function OpenSharedItem(ByVal path As String) As Object
            Throw New System.Runtime.InteropServices.COMException("Outlook is not installed")
        End Function
    End Class

    ''' <summary>Outlook's main window.</summary>
    Public Class Explorer
        Public ReadOnly Property Selection As New Selection
    End Class

    ''' <summary>The items selected in the window: none.</summary>
    Public Class Selection
        Implements IEnumerable

        Private ReadOnly _items As New List(Of Object)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Interface MailItem
        ReadOnly Property Subject As String
        ReadOnly Property SenderName As String
        ReadOnly Property SenderEmailAddress As String
        ReadOnly Property SentOn As Date
        ReadOnly Property Attachments As Attachments
        Sub SaveAs(path As String)
    End Interface

    ''' <summary>A mail's attachments, numbered from 1.</summary>
    Public Interface Attachments
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Object) As Attachment
    End Interface

    Public Interface Attachment
        ReadOnly Property FileName As String
    End Interface

    Public Interface AppointmentItem
        ReadOnly Property UserProperties As UserProperties
    End Interface

    Public Interface UserProperties
        Inherits IEnumerable
        Function Add(name As String, type As OlUserPropertyType, addToFolderFields As Object, displayFormat As Object) As UserProperty
    End Interface

    Public Interface UserProperty
        ReadOnly Property Name As String
        Property Value As Object
    End Interface

    Public Enum OlUserPropertyType
        olNumber = 3
    End Enum

End Namespace
