' A dialog that attaches a document to a client, either a file picked from disk or a PDF scanned
' through a TWAIN device, and hands it to ClientDocumentAddPresenter to save. The form and the
' presenter share one MPPresenter.Document: the client dropdown, file box and scan events fill it,
' and btnCloseSave_Click saves it. Scanning goes from btnSelectFile_ButtonClick (button index 1)
' to ScanDocument, then on through device events to ScanCompleted or one of the cancel or failure
' handlers. Each of these ends in CloseDevice. FormClosing works with those handlers so the form
' never closes in the middle of a transfer.
Imports vellaLix.MPData
Imports vellaLix.MPAlert
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports Vintasoft.Twain.TwainEnvironment
Imports Vintasoft.Twain


Public Class ClientDocumentAdd
    Implements vellaLix.MPPresenter.IClientDocumentAdd
    ''' <summary>
    ''' Set only by ClientDocumentAdd_FormClosing when a close was put off because a transfer was
    ''' running. The cancel and user-interface-closed handlers then call Close again, and the
    ''' buttons skip Dispose while it is set.
    ''' </summary>
    Dim isFormClosing As Boolean
    ''' <summary>
    ''' The scanner manager and device live across clicks. SelectScanner, the scan branch,
    ''' CloseDevice and FormClosing each replace, close or clear them.
    ''' </summary>
    Dim scanDeviceManager As Vintasoft.Twain.DeviceManager
    Dim scanDevice As Vintasoft.Twain.Device

    Private presenter As MPPresenter.ClientDocumentAddPresenter
    Private _document As MPPresenter.Document

    ''' <summary>
    ''' These three values are passed to TwainEnvironment.Register in both constructors.
    ''' </summary>
    Private ReadOnly _user As String = MPLicense.Config.getK(8)
    Private ReadOnly _email As String = MPLicense.Config.getK(6)
    Private ReadOnly _regCode As String = MPLicense.Config.getK(1)
    ''' <summary>
    ''' The temp PDF path chosen by ScanDocument. It is read later by the ImageAcquired and
    ''' ScanCompleted handlers.
    ''' </summary>
    Dim filename As String
    Private _isDeviceOpen As Boolean

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        presenter = New MPPresenter.ClientDocumentAddPresenter(Me)
        ' The document must exist before any control can raise an event that writes into it.
        _document = New MPPresenter.Document
        Me.Text = "Document - No Client Selected"
        Me.Icon = My.Resources.mp16
        Vintasoft.Twain.TwainEnvironment.Register(_user, _email, _regCode)
    End Sub

    Public Sub New(ByVal ClientGUID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        presenter = New MPPresenter.ClientDocumentAddPresenter(Me)
        ' Created before EditValue is assigned, because that assignment raises EditValueChanged,
        ' and the handler writes the client name and caption into _document.
        _document = New MPPresenter.Document
        _document.ClientGUID = ClientGUID
        ddClientList.EditValue = _document.ClientGUID
        Me.Icon = My.Resources.mp16

        Vintasoft.Twain.TwainEnvironment.Register(_user, _email, _regCode)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        ' When FormClosing put off the close for a running transfer, the form must stay alive for
        ' the scan handlers to finish it, so it is not disposed.
        If Not isFormClosing Then
            Me.Dispose()
        End If
    End Sub

    Private Sub btnCloseSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSave.Click
        _document.DocumentDescription = txtDocumentDescription.Text
        ' A path typed into the file box counts as the file picked (also when it was put right after a first try).
        If btnSelectFile.Text <> "" AndAlso Not btnSelectFile.Properties.ReadOnly Then _document.DocumentLocation = btnSelectFile.Text
        ' A description is required. Without one, the message is shown and the form stays open.
        If _document.DocumentDescription = "" Then
            XtraMessageBox.Show("No File Description entered", "Add Document", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' With no file picked or scanned, the dialog closes as Cancel and nothing is saved.
            If _document.DocumentLocation <> "" Then
                presenter.SaveDocument()
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
            Me.Close()
            If Not isFormClosing Then
                Me.Dispose()
            End If

            ' After saving, an open ClientForm (looked up by name) refreshes its contacts so it
            ' shows the change.
            If Not IsNothing(My.Application.OpenForms.Item("ClientForm")) Then
                CType(My.Application.OpenForms.Item("ClientForm"), ClientForm).cControl.RefreshContacts()
            End If
        End If

    End Sub


    Public WriteOnly Property ClientList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Client) Implements MPPresenter.IClientDocumentAdd.ClientList
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Client))
            ' The lookup expects columns named ClientFirstLastName and ClientLastFirstName. The
            ' LANNEVEL setting picks which one is displayed and sorted on, and the other is
            ' hidden.
            With ddClientList.Properties
                .ValueMember = "ClientGUID"
                .ShowHeader = False

                If My.Application.LANNEVEL.ClientNameLastFirst Then
                    .DisplayMember = "ClientLastFirstName"
                    .Columns.Item("ClientFirstLastName").Visible = False
                    .Columns.Item("ClientLastFirstName").Visible = True
                    ' The sort is added to the collection passed in, so each assignment adds
                    ' another sort property to it.
                    value.Sorting.Add(New SortProperty("ClientLastFirstName", DevExpress.Xpo.DB.SortingDirection.Ascending))
                Else
                    .DisplayMember = "ClientFirstLastName"
                    .Columns.Item("ClientLastFirstName").Visible = False
                    .Columns.Item("ClientFirstLastName").Visible = True
                    value.Sorting.Add(New SortProperty("ClientFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
                End If

                .DataSource = value

            End With
        End Set

    End Property

    Private Sub ddClientList_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddClientList.EditValueChanged
        _document.ClientGUID = CType(ddClientList.EditValue, Guid)
        _document.ClientName = ddClientList.Text
        ' The caption follows the selected client, so choosing a client changes the title from "No
        ' Client Selected" to "Document - " plus the shown name.
        Me.Text = "Document - " & _document.ClientName
    End Sub

    Public Property Document() As MPPresenter.Document Implements MPPresenter.IClientDocumentAdd.Document
        Get
            Return _document
        End Get
        Set(ByVal value As MPPresenter.Document)
            _document = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the TWAIN source selection dialog and returns True when a device was chosen. On False
    ''' the manager is closed and cleared, so the next call builds a new one.
    ''' </summary>
    Private Function SelectScanner() As Boolean


        If IsNothing(scanDeviceManager) Then
            ' The manager is created lazily, with the form passed to its constructor, and reused
            ' while it stays set.
            Me.scanDeviceManager = New Vintasoft.Twain.DeviceManager(Me)

            If My.Application.LANNEVEL.EnableScannerLogging Then
                Try
                    ' Debug logging goes to scanlog.txt in the local document folder. An
                    ' IOException here is ignored, so scanning still works without the log.
                    Vintasoft.Twain.TwainEnvironment.EnableDebugging(System.IO.Path.Combine(My.Application.LANNEVEL.LocalDocumentFolder, "scanlog.txt"))
                    Vintasoft.Twain.TwainEnvironment.DebugLevel = Vintasoft.Twain.DebugLevel.All
                Catch ex As IO.IOException

                End Try
            End If

        End If
        Me.scanDeviceManager.Open()

        Dim result As Boolean = False
        Try
            ' Any error while listing or choosing devices is shown to the user and leaves result
            ' False.
            result = Me.scanDeviceManager.Devices.Select()
        Catch ex As Exception
            XtraMessageBox.Show("Error getting scanner" & vbCrLf & ex.Message, "Scanner error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        If result Then
            scanDevice = Me.scanDeviceManager.Devices.Current
            My.Application.LANNEVEL.ScannerName = scanDevice.Info.ProductName

        Else
            Me.scanDeviceManager.Close()
            Me.scanDeviceManager = Nothing
        End If

        ' The chosen device is kept in scanDevice, with its manager kept for later closing. Its
        ' product name is saved in settings so later scans can find it again by name.
        Return result
    End Function

    Private Sub btnSelectFile_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnSelectFile.ButtonClick

        Select Case e.Button.Index
            Case 0
                With OpenFileDialog1
                    btnSelectFile.Properties.ReadOnly = False
                    btnSelectFile.Text = ""
                    ' Each pick starts from a cleared, editable box, so a failed or cancelled pick
                    ' leaves the box empty.
                    .InitialDirectory = LastUsedFolder
                    .Multiselect = False
                    .FileName = ""
                    .Filter = "All files (*.*)|*.*"
                    .Title = "Please select a file..."

                    .SupportMultiDottedExtensions = False
                    .ShowReadOnly = False
                    .ShowHelp = False

                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK And .FileName <> "" Then
                        ' The folder of the chosen file is written to the registry, so later
                        ' dialogs open there through LastUsedFolder.
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", My.Computer.FileSystem.GetFileInfo(.FileName).DirectoryName)
                        btnSelectFile.Text = .FileName

                        Document.DocumentLocation = .FileName
                    End If
                End With

            Case 1

                btnSelectFile.Text = "Scanning"
                ' The box stays read-only for the whole scan. ScanCompleted leaves it read-only,
                ' so btnCloseSave_Click does not replace the scanned path with the status text in
                ' the box.
                btnSelectFile.Properties.ReadOnly = True


                Dim scannedDevice As String

                scannedDevice = My.Application.LANNEVEL.ScannerName


                Try
                    If Not IsNothing(scanDevice) Then
                        ' An earlier device is stepped down in order, disabled out of the enabled
                        ' or transfer states first and then closed, before its manager is closed.
                        ' Each scan therefore starts from a new manager.
                        If scanDevice.State = Vintasoft.Twain.DeviceState.Enabled OrElse scanDevice.State = Vintasoft.Twain.DeviceState.Transferring OrElse scanDevice.State = Vintasoft.Twain.DeviceState.Transferred Then
                            scanDevice.Disable()
                        End If
                        If scanDevice.State = Vintasoft.Twain.DeviceState.Opened Then
                            scanDevice.Close()
                        End If
                    End If

                    If Not IsNothing(scanDeviceManager) Then
                        If scanDeviceManager.State <> Vintasoft.Twain.DeviceManagerState.Closed Then
                            scanDeviceManager.Close()
                        End If
                    End If

                    scanDeviceManager = Nothing
                    scanDeviceManager = New DeviceManager
                    scanDevice = Nothing

                    If My.Application.LANNEVEL.EnableScannerLogging Then
                        Try
                            Vintasoft.Twain.TwainEnvironment.EnableDebugging(System.IO.Path.Combine(My.Application.LANNEVEL.LocalDocumentFolder, "scanlog.txt"))
                            Vintasoft.Twain.TwainEnvironment.DebugLevel = Vintasoft.Twain.DebugLevel.All
                        Catch ex As IO.IOException

                        End Try
                    End If

                    ' When TWAIN is not found in TWAIN 2 mode, the manager is switched out of
                    ' TWAIN 2 compatibility before it is opened.
                    If Not scanDeviceManager.IsTwainAvailable Then
                        If scanDeviceManager.IsTwain2Compatible Then
                            scanDeviceManager.IsTwain2Compatible = False
                        End If
                    End If

                    scanDeviceManager.Open()

                    ' With no saved scanner name, the selection dialog is shown. Otherwise the
                    ' first device whose product name equals the saved name is made current.
                    If scannedDevice = "" Then
                        SelectScanner()
                    Else
                        Dim DeviceSelected As Boolean = False
                        For i As Integer = 0 To scanDeviceManager.Devices.Count - 1
                            If scanDeviceManager.Devices.Item(i).Info.ProductName = scannedDevice Then
                                scanDeviceManager.Devices.CurrentIndex = i
                                scanDevice = scanDeviceManager.Devices.Current


                                DeviceSelected = True
                                Exit For

                            End If
                        Next

                        ' When the saved scanner is not found, the user picks one. Cancelling that
                        ' pick leaves the Select without scanning.
                        If Not DeviceSelected Then
                            If Not SelectScanner() Then
                                Exit Select
                            End If
                        End If
                    End If


                    ScanDocument()
                Catch ex As TwainInvalidStateException
                    MsgBox("Invalid State: " & ex.Message & vbCr & ex.StackTrace, , "btnSelectFile_ButtonClick")
                Catch ex As Exception
                    MsgBox(ex.Message & vbCr & ex.StackTrace, , "btnSelectFile_ButtonClick")
                End Try

        End Select
    End Sub

    Private Sub ScanDocument()

        Dim random As New Random
        Dim filenumber As Integer

        filenumber = random.Next


        ' Random.Next gives a non-negative integer, so the path becomes, for example,
        ' Temp\123456789.pdf.
        filename = (IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, filenumber.ToString & ".pdf"))

        Try
            With scanDevice
                ' The acquired images are kept to one at a time. They are cleaned automatically
                ' and written as multi-page PDF with JPEG image compression.
                .AcquiredImages.Capacity = 1
                .AcquiredImages.AutoClean = True
                .AcquiredImages.PdfMultiPage = True
                .AcquiredImages.PdfImageCompression = PdfImageCompression.Jpeg

                .Open()
                ' Handlers are attached after Open and before Acquire, so events from this
                ' acquisition reach the form.
                SubscribeToDeviceEvents()
                .ShowUI = True

                .Acquire()
            End With
        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Private Sub _deviceManager_CurrentDeviceChanging(sender As Object, e As System.EventArgs)
        UnsubscribeFromDeviceEvents()
    End Sub

    Private Sub _deviceManager_CurrentDeviceChanged(sender As Object, e As System.EventArgs)
        SubscribeToDeviceEvents()
        scanDevice = scanDeviceManager.Devices.Current
        If Not scanDevice Is Nothing Then
            scanDevice.AcquiredImages.Clear()
            scanDevice.AcquiredImages.Capacity = 1
        End If
    End Sub

    ''' <summary>
    ''' Sets the PDF metadata and writes the newest image to the path chosen in ScanDocument. Every
    ''' page of one scan goes to that same file.
    ''' </summary>
    Private Sub scanDevice_ImageAcquired(sender As Object, e As Vintasoft.Twain.ImageAcquiredEventArgs)
        ' save the acquired image to the PDF document
        scanDevice.AcquiredImages.PdfDocumentInfo.Author = My.Application.UserName
        scanDevice.AcquiredImages.PdfDocumentInfo.Title = "Document acquired from " & scanDevice.Info.ProductName
        scanDevice.AcquiredImages.PdfDocumentInfo.Creator = "vellaLix Software"
        scanDevice.AcquiredImages.PdfDocumentInfo.CreationDate = Date.Now
        scanDevice.AcquiredImages.PdfDocumentInfo.ModificationDate = Date.Now

        scanDevice.AcquiredImages(0).Save(filename)
    End Sub

    Private Sub scanDevice_ScanCompleted(sender As Object, e As System.EventArgs)
        ScanCompleted()
    End Sub

    ''' <summary>
    ''' The scanned file becomes the document's location. Focus moves to the description box,
    ''' because a description is still required before saving.
    ''' </summary>
    Private Sub ScanCompleted()
        Document.DocumentLocation = filename

        txtDocumentDescription.Select()
        btnSelectFile.Text = "Scanning complete.. Document acquired"

        ' CloseDevice already removes the handlers first. The second call returns early when the
        ' device was cleared.
        CloseDevice()
        UnsubscribeFromDeviceEvents()

    End Sub

    ''' <summary>
    ''' Every scan calls this again on the current device. UnsubscribeFromDeviceEvents must run
    ''' between scans, or handlers would stack and each event would run more than once.
    ''' </summary>
    Private Sub SubscribeToDeviceEvents()
        If scanDevice Is Nothing Then
            Return
        End If
        AddHandler scanDevice.ImageAcquired, New EventHandler(Of Vintasoft.Twain.ImageAcquiredEventArgs)(AddressOf scanDevice_ImageAcquired)
        AddHandler scanDevice.ScanCompleted, AddressOf scanDevice_ScanCompleted
        AddHandler scanDevice.UserInterfaceClosed, AddressOf scanDevice_UserInterfaceClosed
        AddHandler scanDevice.ScanCanceled, AddressOf scanDevice_ScanCancelled
        AddHandler scanDevice.ScanFailed, AddressOf scanDevice_ScanFailed
    End Sub

    Private Sub CloseDevice()
        ' Unsubscribing runs first, while scanDevice is still set, because it does nothing once
        ' the field is Nothing.
        UnsubscribeFromDeviceEvents()
        If Not IsNothing(scanDevice) Then
            ' The device and manager are closed and cleared only when they are in the Opened
            ' state. In any other state the fields stay as they are.
            If scanDevice.State = Vintasoft.Twain.DeviceState.Opened Then
                scanDevice.Close()
                scanDevice = Nothing
            End If

        End If
        If Not IsNothing(scanDeviceManager) Then
            If scanDeviceManager.State = DeviceManagerState.Opened Then
                scanDeviceManager.Close()
                scanDeviceManager = Nothing
            End If

        End If

    End Sub

    Private Sub UnsubscribeFromDeviceEvents()
        If scanDevice Is Nothing Then
            Return
        End If
        RemoveHandler scanDevice.ImageAcquired, New EventHandler(Of Vintasoft.Twain.ImageAcquiredEventArgs)(AddressOf scanDevice_ImageAcquired)
        RemoveHandler scanDevice.ScanCompleted, New EventHandler(AddressOf scanDevice_ScanCompleted)
        RemoveHandler scanDevice.UserInterfaceClosed, AddressOf scanDevice_UserInterfaceClosed
        RemoveHandler scanDevice.ScanCanceled, AddressOf scanDevice_ScanCancelled

        RemoveHandler scanDevice.ScanFailed, New EventHandler(Of Vintasoft.Twain.ScanFailedEventArgs)(AddressOf scanDevice_ScanFailed)
    End Sub

    ''' <summary>
    ''' Puts the file box back to empty and editable. If a form close was put off during a transfer,
    ''' it is finished here.
    ''' </summary>
    Private Sub scanDevice_UserInterfaceClosed(sender As Object, e As System.EventArgs)
        CloseDevice()
        btnSelectFile.Text = ""
        btnSelectFile.Properties.ReadOnly = False
        If isFormClosing Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Handles a cancelled scan the same way: the box is reset and any close put off by FormClosing
    ''' is finished.
    ''' </summary>
    Private Sub scanDevice_ScanCancelled(sender As Object, e As System.EventArgs)
        CloseDevice()
        btnSelectFile.Text = ""
        btnSelectFile.Properties.ReadOnly = False
        If isFormClosing Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Shows the device's error text and resets the box. Unlike the cancel handlers, it does not
    ''' finish a close that was put off.
    ''' </summary>
    Private Sub scanDevice_ScanFailed(sender As Object, e As Vintasoft.Twain.ScanFailedEventArgs)
        CloseDevice()

        XtraMessageBox.Show(e.ErrorString, "Error scanning document", MessageBoxButtons.OK, MessageBoxIcon.Error)
        btnSelectFile.Text = ""
        btnSelectFile.Properties.ReadOnly = False


    End Sub

    Private Sub btnSelectScanner_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectScanner.Click
        If SelectScanner() Then
            ' The button shows the scanner name stored by SelectScanner, so the user can see which
            ' device the next scan will use.
            btnSelectScanner.Text = My.Application.LANNEVEL.ScannerName
        End If

    End Sub

    Private Sub ClientDocumentAdd_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsNothing(scanDevice) Then
            ' A close during a transfer cancels the transfer and the close, and sets
            ' isFormClosing. The cancel or user-interface-closed handler then closes the form.
            If scanDevice.State = DeviceState.Transferred OrElse scanDevice.State = DeviceState.Transferring Then
                scanDevice.CancelTransfer()
                e.Cancel = True
                isFormClosing = True
                Return
            Else
                ' Otherwise the device is stepped down in order: handlers removed, images cleared,
                ' disabled if enabled, closed if opened.
                UnsubscribeFromDeviceEvents()
                scanDevice.AcquiredImages.Clear()
                If scanDevice.State = DeviceState.Enabled Then
                    scanDevice.Disable()
                End If
                If scanDevice.State = DeviceState.Opened Then
                    scanDevice.Close()
                End If
                scanDevice = Nothing
            End If

        End If
        If Not IsNothing(scanDeviceManager) Then
            If scanDeviceManager.State <> DeviceManagerState.Closed Then
                scanDeviceManager.Close()
            End If
            scanDeviceManager = Nothing
        End If

        ' The form drops its references to the icon, document and presenter, then forces a garbage
        ' collection.
        Me.Icon = Nothing
        Me.Document = Nothing
        Me.presenter = Nothing
        GC.Collect()


    End Sub

    Private Sub ClientDocumentAdd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Reads the name from the dropdown text at load, which may already hold the client preset
        ' by the GUID constructor.
        _document.ClientName = ddClientList.Text
        Me.Text = "Document - " & _document.ClientName
        ' A saved scanner name, when present and not empty, is shown on the scanner button.
        If Not IsNothing(My.Application.LANNEVEL.ScannerName) Then
            If My.Application.LANNEVEL.ScannerName.Length > 0 Then
                btnSelectScanner.Text = My.Application.LANNEVEL.ScannerName
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the stored last folder, or the user's My Documents folder when the stored value is
    ''' empty or missing.
    ''' </summary>
    Private ReadOnly Property LastUsedFolder() As String
        Get
            Dim value As String = MPLicense.Config.GetRegistryValue("LastUsedFolder")
            If String.IsNullOrEmpty(value) Then Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Return value
        End Get
    End Property
End Class
