' Stand-in for Vintasoft Twain (scanning through TWAIN). A scanner is a device these machines lack: the
' device manager opens and finds no TWAIN source, so there is no device to select, open or acquire from.
Namespace Vintasoft.Twain

    Public NotInheritable Class TwainEnvironment
        Private Sub New()
        End Sub

        ''' <summary>Takes the library's registration; the stand-in has nothing to unlock.</summary>
        Public Shared Sub Register(user As String, email As String, registrationCode As String)
        End Sub

        Public Shared Property DebugLevel As DebugLevel

        ''' <summary>Starts the TWAIN log; with no TWAIN source there is nothing to write to it.</summary>
        Public Shared Sub EnableDebugging(fileName As String)
        End Sub
    End Class

    Public Enum DebugLevel
        None
        All
    End Enum

    Public Enum DeviceManagerState
        Closed
        Opened
    End Enum

    Public Enum DeviceState
        Closed
        Opened
        Enabled
        Transferring
        Transferred
    End Enum

    Public Enum PdfImageCompression
        Jpeg
    End Enum

    ''' <summary>The TWAIN device manager of a machine with no TWAIN source.</summary>
    Public Class DeviceManager
        Public Sub New()
        End Sub

        Public Sub New(owner As System.Windows.Forms.IWin32Window)
        End Sub

        Public ReadOnly Property State As DeviceManagerState
        Public ReadOnly Property Devices As New DeviceCollection

        Public ReadOnly Property IsTwainAvailable As Boolean
            Get
                Return False
            End Get
        End Property

        Public Property IsTwain2Compatible As Boolean = True

        Public Sub Open()
            _State = DeviceManagerState.Opened
        End Sub

        Public Sub Close()
            _State = DeviceManagerState.Closed
        End Sub
    End Class

    ''' <summary>The TWAIN sources found: none.</summary>
    Public Class DeviceCollection
        Private ReadOnly _devices As New List(Of Device)

        Public ReadOnly Property Count As Integer
            Get
                Return _devices.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Device
            Get
                Return _devices(index)
            End Get
        End Property

        Public Property CurrentIndex As Integer = -1

        Public ReadOnly Property Current As Device
            Get
                Return If(CurrentIndex >= 0 AndAlso CurrentIndex < Count, _devices(CurrentIndex), Nothing)
            End Get
        End Property

        ''' <summary>The source chooser; with no source there is nothing to choose, so False.</summary>
        Public Function [Select]() As Boolean
            Return Count > 0
        End Function
    End Class

    ''' <summary>A TWAIN source. The stand-in finds none, so none is ever made.</summary>
    Public Class Device
        Friend Sub New()
        End Sub

        Public ReadOnly Property Info As New DeviceInfo
        Public ReadOnly Property State As DeviceState
        Public ReadOnly Property AcquiredImages As New AcquiredImageCollection
        Public Property ShowUI As Boolean

        Public Event ImageAcquired As EventHandler(Of ImageAcquiredEventArgs)
        Public Event ScanCompleted As EventHandler
        Public Event UserInterfaceClosed As EventHandler
        Public Event ScanCanceled As EventHandler
        Public Event ScanFailed As EventHandler(Of ScanFailedEventArgs)

        Public Sub Open()
            _State = DeviceState.Opened
        End Sub

        Public Sub Close()
            _State = DeviceState.Closed
        End Sub

        Public Sub Disable()
            _State = DeviceState.Opened
        End Sub

        Public Sub Acquire()
            RaiseEvent ScanFailed(Me, New ScanFailedEventArgs("No scanner is attached to this machine."))
        End Sub

        Public Sub CancelTransfer()
            RaiseEvent ScanCanceled(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DeviceInfo
        Public Property ProductName As String = ""
    End Class

    ''' <summary>The images a device acquired, and how they are written to PDF.</summary>
    Public Class AcquiredImageCollection
        Private ReadOnly _images As New List(Of AcquiredImage)

        Public Property Capacity As Integer
        Public Property AutoClean As Boolean
        Public Property PdfMultiPage As Boolean
        Public Property PdfImageCompression As PdfImageCompression
        Public ReadOnly Property PdfDocumentInfo As New PdfDocumentInfo

        Default Public ReadOnly Property Item(index As Integer) As AcquiredImage
            Get
                Return _images(index)
            End Get
        End Property

        Public Sub Clear()
            _images.Clear()
        End Sub
    End Class

    ''' <summary>An acquired image; with no scanner none is ever acquired.</summary>
    Public Class AcquiredImage
        Friend Sub New()
        End Sub

        Public Sub Save(fileName As String)
            Throw New NotSupportedException("No scanner is attached to this machine.")
        End Sub
    End Class

    Public Class PdfDocumentInfo
        Public Property Author As String
        Public Property Title As String
        Public Property Creator As String
        Public Property CreationDate As Date
        Public Property ModificationDate As Date
    End Class

    Public Class ImageAcquiredEventArgs
        Inherits EventArgs
    End Class

    Public Class ScanFailedEventArgs
        Inherits EventArgs

        Public Sub New(errorString As String)
            Me.ErrorString = errorString
        End Sub

        Public ReadOnly Property ErrorString As String
    End Class

    Public Class TwainInvalidStateException
        Inherits Exception
    End Class

End Namespace
