' Runs the client screen's consultation, contacts, documents and tasks tabs. The IClient property
' setters take datasets from the presenter, bind them to binding sources, grids and layout
' editors, and set the filters that split contact rows between the documents grid and the
' phone/e-mail/SMS grid. Grid handlers open, print, add or delete records through the presenter
' and helper classes, then call RefreshContacts so the presenter reloads the lists.
' ContactsDocDataset and its copy ContactsPhoneDataset are the shared state behind the two contact
' grids. _mostPreviousConsult feeds the "Last Appt" hints, which sit in the ErrorText of editors
' named by field prefix and index.
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Localization
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Card
Imports vellaLix.MPPresenter.ColumnValidationFunctions
Imports System.IO
Imports System.Text


Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient

#Region "Controls"
#End Region

#Region "Variables"

#Region "Literals"
    ''' <summary>
    ''' The prefixes below do double duty: joined to an index they name both a consultation column
    ''' and its layout editor. For example, "CNumeric" &amp; 3 gives column CNumeric3, and adding
    ''' "SpinEdit" gives control CNumeric3SpinEdit.
    ''' </summary>
    Private Const STR__LastApptNoDataAvailable As String = "Last Appt: No Data Available"
    Private Const STR__LastAppt As String = "Last Appt: "
    Private Const STR__CText As String = "CText"
    Private Const STR__CNumeric As String = "CNumeric"
    Private Const STR__SpinEdit As String = "SpinEdit"
    Private Const STR__MemoEdit As String = "MemoEdit"
    Private Const STR__CBool As String = "CBool"
    Private Const STR__LastAppt1 As String = "Last Appt: {0}"
#End Region
#Region "Constants"
#End Region


#End Region

#Region "Contacts Tab"
#End Region

#Region "Consultation Tab"

    ''' <summary>
    ''' Copies each numbered field of the previous consultation's first row into the ErrorText of
    ''' the matching editor, so the editor's error indicator carries last time's value.
    ''' TextMemoEdit_DoubleClick later reads that text back. The method needs row 0 in
    ''' _mostPreviousConsult.Consultation, and a column and a ClientLayout control for every index
    ''' up to each quantity. A missing control makes DirectCast yield Nothing and the ErrorText
    ''' assignment fail.
    ''' </summary>
    Private Sub SetPreviousConsultDetails()
        ' Indexes run from 1, so a quantity of 0 skips the loop entirely.
        For I As Integer = 1 To _consultSpinEditQty
            Dim cNumeric As Object = _mostPreviousConsult.Consultation(0)(STR__CNumeric & I.ToString)

            ' A stored 0 counts as no data, just like null. So CNumeric2 = 5 shows "Last Appt: 5",
            ' but CNumeric2 = 0 shows "Last Appt: No Data Available".
            If Not IsDBNull(cNumeric) AndAlso CInt(cNumeric) <> 0 Then
                DirectCast(ClientLayout.Controls(String.Format("CNumeric{0}SpinEdit", I)), SpinEdit).ErrorText = String.Format("{0}{1}", STR__LastAppt, _mostPreviousConsult.Consultation(0)(String.Format("{0}{1}", STR__CNumeric, I)))
            Else
                DirectCast(ClientLayout.Controls(STR__CNumeric & I.ToString & STR__SpinEdit), SpinEdit).ErrorText = STR__LastApptNoDataAvailable
            End If
        Next

        For I As Integer = 1 To _consultMemoEditQty
            Dim cTextEdit As Object = _mostPreviousConsult.Consultation(0)(STR__CText & I.ToString)

            ' Text made only of spaces is not empty to IsNullOrEmpty, so it still shows as "Last
            ' Appt: " followed by the spaces.
            If Not IsDBNull(cTextEdit) AndAlso Not String.IsNullOrEmpty(CStr(cTextEdit)) Then
                DirectCast(ClientLayout.Controls(STR__CText & I.ToString & STR__MemoEdit), MemoEdit).ErrorText = String.Format("{0}{1}", STR__LastAppt, _mostPreviousConsult.Consultation(0)(String.Format("{0}{1}", STR__CText, I)))
            Else
                DirectCast(ClientLayout.Controls(STR__CText & I.ToString & STR__MemoEdit), MemoEdit).ErrorText = STR__LastApptNoDataAvailable
            End If
        Next

        For I As Integer = 1 To _consultCheckEditQty
            Dim cCheck As Object = _mostPreviousConsult.Consultation(0)(STR__CBool & I.ToString)

            ' A stored False converts to the text "False", which is not empty, so it shows as
            ' "Last Appt: False". Only a null or an empty string counts as no data here.
            If Not IsDBNull(cCheck) AndAlso Not String.IsNullOrEmpty(CStr(cCheck)) Then
                ' TextMemoEdit_DoubleClick exits for names ending in CheckEdit, so this text does
                ' not open in the detail dialog.
                DirectCast(ClientLayout.Controls(String.Format("CBool{0}CheckEdit", I)), CheckEdit).ErrorText = String.Format(STR__LastAppt1, _mostPreviousConsult.Consultation(0)(String.Format("{0}{1}", STR__CBool, I)))
            Else
                DirectCast(ClientLayout.Controls(String.Format("CBool{0}CheckEdit", I)), CheckEdit).ErrorText = STR__LastApptNoDataAvailable
            End If
        Next
    End Sub

    ''' <summary>
    ''' The getter gives back whatever dataset the binding source holds, and gives Nothing while no
    ''' presenter is attached.
    ''' </summary>
    Public Property Consultation() As MPBF.ConsultationDataSet Implements MPPresenter.IClient.Consultation
        Get
            If presenter Is Nothing Then Return Nothing

            Return DirectCast(ConsultationBindingSource.DataSource, MPBF.ConsultationDataSet)
        End Get
        Set(value As MPBF.ConsultationDataSet)
            ' Binding is suspended while DataSource and DataMember both change, so bound editors
            ' are not refreshed against a half-set source. ResetBindings(False) then makes them
            ' re-read values without rebuilding their schema.
            ConsultationBindingSource.SuspendBinding()
            ConsultationBindingSource.DataSource = value
            ' The setter dereferences value at once, so it must not be Nothing.
            ConsultationBindingSource.DataMember = value.Consultation.TableName
            ConsultationBindingSource.ResumeBinding()
            ConsultationBindingSource.ResetBindings(False)
            BindLayoutEditors(ConsultationBindingSource)

            ' Only a single-row result is positioned on row 0 and passed to the practice-specific
            ' controls. An empty or multi-row table skips both steps, yet consultationLoaded is
            ' still set below.
            If value.Consultation.Rows.Count = 1 Then
                ConsultationBindingSource.Position = 0

                If PracticeSpecificControls IsNot Nothing Then
                    PracticeSpecificControls.LoadConsultation(value.Consultation(0), Me.ClientFullName)
                End If
            End If
            consultationLoaded = True
        End Set
    End Property

#End Region

#Region "Contacts Tab"

    ''' <summary>
    ''' Returns the dataset handed to the setter, which backs the documents grid; it never returns
    ''' the copy behind the contacts grid.
    ''' </summary>
    Public Property Contacts As MPBF.ContactsDataSet Implements MPPresenter.IClient.Contacts
        Get
            If IsNothing(ContactsDocDataset) Then Return Nothing

            Return ContactsDocDataset
        End Get
        Set(value As MPBF.ContactsDataSet)
            ' DataTable.DefaultView is a single view per table, so one table cannot carry two
            ' filters at once. The copy gives the phone grid its own table and view. Edits made in
            ' grdContacts land in the copy, not in the dataset the Contacts getter returns.
            ContactsDocDataset = value
            Me.ContactsBindingSource.DataSource = value

            ContactsPhoneDataset = DirectCast(value.Copy, ContactsDataSet)

            ' VB concatenation turns the enum into its number, so the filter reads "ContactTypeID
            ' = n". The documents grid keeps only document rows, and the contacts grid keeps every
            ' other contact type.
            ContactsDocDataset.Contacts.DefaultView.RowFilter = "ContactTypeID = " & ApplicationEnums.ContactType.Document
            ContactsPhoneDataset.Contacts.DefaultView.RowFilter = "ContactTypeID <> " & ApplicationEnums.ContactType.Document

            ' DataMember is cleared because the data source is already a single DataView, not a
            ' dataset with several tables.
            Me.grdDocuments.DataSource = ContactsDocDataset.Contacts.DefaultView
            Me.grdDocuments.DataMember = ""

            Me.grdContacts.DataSource = ContactsPhoneDataset.Contacts.DefaultView
            Me.grdContacts.DataMember = ""
        End Set
    End Property

    ''' <summary>
    ''' Follows the same suspend, rebind and reset sequence as Consultation, but always moves to the
    ''' first row, however many rows arrived.
    ''' </summary>
    Public Property ClientHistory() As MPBF.ClientHistoryDataSet Implements MPPresenter.IClient.ClientHistory
        Get
            If presenter Is Nothing Then Return Nothing

            Return DirectCast(ClientHistoryBindingSource1.DataSource, ClientHistoryDataSet)
        End Get
        Set(value As MPBF.ClientHistoryDataSet)
            Me.ClientHistoryBindingSource1.SuspendBinding()
            Me.ClientHistoryBindingSource1.DataSource = value
            Me.ClientHistoryBindingSource1.DataMember = value.ClientHistory.TableName
            Me.ClientHistoryBindingSource1.ResumeBinding()
            Me.ClientHistoryBindingSource1.ResetBindings(False)
            BindLayoutEditors(ClientHistoryBindingSource1)
            Me.ClientHistoryBindingSource1.Position = 0
        End Set
    End Property

    ''' <summary>
    ''' The list is kept in _medicationsList for the getter and becomes the medication drop-down's
    ''' source. SortColumnIndex 1 sorts by the drop-down's second column, since indexes count from
    ''' zero.
    ''' </summary>
    Public Property MedicationsList As MedicationsDataSet Implements IClient.MedicationsList
        Get
            Return _medicationsList
        End Get
        Set(value As MedicationsDataSet)
            _medicationsList = value
            With ddMedication
                .DataSource = value.Medications
                .SortColumnIndex = 1
            End With
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Only records the version the restored layout was saved with in _layoutversion; the handler
    ''' changes nothing in the layout itself.
    ''' </summary>
    Private Sub ClientLayout_LayoutUpgrade(sender As Object, e As LayoutUpgadeEventArgs) Handles ClientLayout.LayoutUpgrade

        _layoutversion = e.PreviousVersion

        Return
    End Sub

    ''' <summary>
    ''' Removes a layout item together with every control hosted by it or by the items nested inside
    ''' it. FlatItemsList flattens that tree into one list. Each hosted control is detached from its
    ''' parent and disposed before the item itself is disposed. BeginUpdate and EndUpdate make the
    ''' layout recalculate once, at the end. The item's Owner must be a LayoutControl; a Nothing
    ''' item is ignored.
    ''' </summary>
    Private Sub RemoveItem(ByVal Item As BaseLayoutItem)
        If Item Is Nothing Then Return
        Dim fl = New DevExpress.XtraLayout.Helpers.FlatItemsList()
        Dim il As List(Of BaseLayoutItem) = fl.GetItemsList(Item)
        Dim lc As LayoutControl = CType(Item.Owner, LayoutControl)
        lc.BeginUpdate()

        For Each item1 As BaseLayoutItem In il
            If TypeOf item1 Is LayoutControlItem Then
                Dim c As Control = CType(item1, LayoutControlItem).Control
                If c IsNot Nothing Then
                    c.Parent = Nothing
                    c.Dispose()
                End If
            End If
        Next item1

        Item.Dispose()

        lc.EndUpdate()
    End Sub

    ''' <summary>
    ''' Passes only when the cell holds text that is not blank after trimming. DBNull, Nothing, ""
    ''' and "   " all set a critical column error such as "Phone No can't be empty" and return
    ''' False. A pass clears the column's error. Non-string values are converted with CStr before
    ''' the check.
    ''' </summary>
    Private Function Validate_EmptyStringRule(ByVal field As String, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs,
                                              ByVal col As GridColumn,
                                              ByVal view As CardView) As Boolean

        If Not IsDBNull(view.GetRowCellValue(e.RowHandle, col)) Then
            If Not IsNothing(view.GetRowCellValue(e.RowHandle, col)) AndAlso CStr(view.GetRowCellValue(e.RowHandle, col)).Trim.Length <> 0 Then
                GoTo OK
            End If
        End If
        view.SetColumnError(col, String.Format("{0} can't be empty", field), ErrorType.Critical)
        Return False
OK:
        view.SetColumnError(col, "")
        Return True
    End Function

    ''' <summary>
    ''' The ID-column rule treats DBNull, Nothing and Guid.Empty as empty. For example, a phone type
    ''' left at Guid.Empty gives "Phone Type can't be empty".
    ''' </summary>
    Private Function Validate_EmptyRule(ByVal field As String, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs,
                                        ByVal col As GridColumn,
                                        ByVal view As CardView) As Boolean

        If Not IsDBNull(view.GetRowCellValue(e.RowHandle, col)) Then
            If Not IsNothing(view.GetRowCellValue(e.RowHandle, col)) AndAlso Not view.GetRowCellValue(e.RowHandle, col).Equals(System.Guid.Empty) Then
                GoTo OK
            End If
        End If
        view.SetColumnError(col, String.Format("{0} can't be empty", field), ErrorType.Critical)
        Return False
OK:
        view.SetColumnError(col, "")
        Return True
    End Function

#Region "Phones"
    ''' <summary>
    ''' Both rules always run, with no short-circuit, so both columns can show their errors at once.
    ''' Any failure sets e.Valid to False, which keeps the card from being committed.
    ''' </summary>
    Private Sub gvPhone_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvPhone.ValidateRow
        Dim view As CardView = DirectCast(gvPhone, CardView)

        If Not Validate_EmptyStringRule("Phone No", e, colPhoneNo, view) Then e.Valid = False
        If Not Validate_EmptyRule("Phone Type", e, colPhoneTypeID, view) Then e.Valid = False

    End Sub
#End Region

    ''' <summary>
    ''' Keeps the customization-form caption equal to the item's text, so a renamed item shows its
    ''' new name in the customization list.
    ''' </summary>
    Private Sub ClientLayoutItems_TextChanged(sender As Object, e As EventArgs)
        Dim d As BaseLayoutItem = DirectCast(sender, BaseLayoutItem)

        d.CustomizationFormText = d.Text
    End Sub

    ''' <summary>
    ''' Shows the "Last Appt" hint of the double-clicked editor in a modal ConsultationPrevDetail
    ''' window. The editor is looked up by its name in ClientLayout.Controls, so it must sit
    ''' directly in that collection under that name.
    ''' </summary>
    Private Sub TextMemoEdit_DoubleClick(sender As Object, e As EventArgs)

        Dim name As String = DirectCast(sender, Control).Name
        Dim errorText As String

        ' The suffix test ignores case. Names ending in neither MemoEdit nor SpinEdit leave
        ' without showing anything.
        If name.EndsWith(STR__MemoEdit, System.StringComparison.CurrentCultureIgnoreCase) Then
            errorText = DirectCast(ClientLayout.Controls(name), MemoEdit).ErrorText

        ElseIf name.EndsWith(STR__SpinEdit, System.StringComparison.CurrentCultureIgnoreCase) Then
            errorText = DirectCast(ClientLayout.Controls(name), SpinEdit).ErrorText
        Else
            Exit Sub
        End If

        ' An editor with no hint text has nothing to show.
        If errorText = String.Empty Then Exit Sub

        Dim f As ConsultationPrevDetail = New ConsultationPrevDetail(errorText)
        f.StartPosition = FormStartPosition.CenterScreen
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()

    End Sub

    ''' <summary>
    ''' In customization mode, greys out Rename on the context menu of any item whose caption
    ''' appears in NonRenamableControlList. The match is on the item's current Text.
    ''' </summary>
    Private Sub ClientLayout_ShowContextMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraLayout.PopupMenuShowingEventArgs) Handles ClientLayout.PopupMenuShowing

        Dim excludeMenuItems As ArrayList = ClientLayoutHelper.NonRenamableControlList()
        If excludeMenuItems.Contains(e.HitInfo.Item.Text) AndAlso DirectCast(ClientLayout, DevExpress.XtraLayout.ILayoutControl).EnableCustomizationMode Then
            Dim renameItem As DXMenuItem = GetItemByStringId(e.Menu, LayoutStringId.MenuItemRename)
            If renameItem IsNot Nothing Then renameItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Finds the item by comparing captions with the active localizer's string for the ID, so the
    ''' lookup works whatever language the layout strings use. Returns Nothing when no top-level
    ''' item matches.
    ''' </summary>
    Private Function GetItemByStringId(ByVal menu As DXPopupMenu, ByVal id As LayoutStringId) As DXMenuItem
        For Each item As DXMenuItem In (CType(menu, DXSubMenuItem)).Items
            If item.Caption = LayoutLocalizer.Active.GetLocalizedString(id) Then
                Return item
            End If
        Next
        Return Nothing
    End Function


#Region "Contacts"
    ''' <summary>
    ''' Opens the file stored in the focused document row's DocumentLocation, passing the client's
    ''' GUID along.
    ''' </summary>
    Private Sub btnOpenDoc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnOpenDoc.ButtonClick

        DocumentManagement.OpenEditDocument(CStr(gvDocuments.GetFocusedRowCellValue(colDocumentLocation)), ClientGUID)
    End Sub

    ''' <summary>
    ''' Builds a details message for the focused document. It checks the local document folder
    ''' first, then the network share if the application is online. Each failure path shows a
    ''' message and exits.
    ''' </summary>
    Private Sub btnFileInfo1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnFileInfo1.ButtonClick
        ' GET the file's Details

        If Not IsDBNull(gvDocuments.GetFocusedRowCellValue(colDocumentLocation)) Then
            Dim DocumentName As String = ""
            Dim fileFullName As String = ""
            Dim FileToUseLocal As String
            Dim strRemoteDocumentPath As String

            Dim fileExists As Boolean


            DocumentName = CStr(gvDocuments.GetFocusedRowCellValue(colDocumentLocation))

            ' The location is appended without a separator, so either the folder setting or the
            ' stored location must supply the backslash.
            FileToUseLocal = My.MyApplication.LANNEVEL.LocalDocumentFolder & DocumentName


            fileExists = False

            'Network Load
            If My.MyApplication.LANNEVEL.RemoteDocumentPath.ToLower.EndsWith("documents") Then
                strRemoteDocumentPath = My.MyApplication.LANNEVEL.RemoteDocumentPath & DocumentName
            Else
                If My.MyApplication.LANNEVEL.RemoteDocumentPath.EndsWith("\") Then
                    strRemoteDocumentPath = My.MyApplication.LANNEVEL.RemoteDocumentPath & "Documents" & DocumentName
                Else
                    strRemoteDocumentPath = My.MyApplication.LANNEVEL.RemoteDocumentPath & "\Documents" & DocumentName
                End If

            End If

            ' A local copy wins whenever it exists; the share is checked only when that fails and
            ' the application is online.
            fileExists = My.Computer.FileSystem.FileExists(FileToUseLocal)

            If fileExists Then
                fileFullName = FileToUseLocal
            Else
                'check for remote access
                If My.MyApplication.Online Then
                    fileExists = My.Computer.FileSystem.FileExists(strRemoteDocumentPath)
                    If fileExists Then
                        fileFullName = strRemoteDocumentPath
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("File Not found on your computer or on the Network Document Location", "File not Found", _
                               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("File Not found on your computer and we are currently not connected to your Network File Share", "File not Found", _
                               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            'Current File location
            Dim cfile As IO.FileInfo = Nothing
            ' If file info cannot be read, the method shows a message and exits.
            Try
                cfile = My.Computer.FileSystem.GetFileInfo(fileFullName)

            Catch
                DevExpress.XtraEditors.XtraMessageBox.Show("File Not found on your computer", "File not Found", _
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Exit Sub

            End Try

            ' Details to display
            Dim sb As New StringBuilder

            ' Filename
            With sb
                .AppendLine("File Name = " & cfile.Name)
                .AppendLine("")
                .AppendLine("Directory = " & cfile.DirectoryName)
                .AppendLine("")
                ' Size divides bytes by 1000 as a Double, so 2,560 bytes shows as "2.56Kb".
                .AppendLine("Size = " & (cfile.Length / 1000).ToString & "Kb")
                .AppendLine("")
                ' Both timestamps use the current culture's date and time format.
                .AppendLine("Created: " & cfile.CreationTime.ToString)
                .AppendLine("")
                .AppendLine("Modified: " & cfile.LastWriteTime.ToString)

            End With


            DevExpress.XtraEditors.XtraMessageBox.Show(sb.ToString, "File Details", _
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

#End Region


#Region "Contacts"

    ''' <summary>
    ''' Runs when this control raises RefreshAllContacts, as well as when called directly. It does
    ''' nothing while no presenter is attached.
    ''' </summary>
    Public Sub RefreshContacts() Handles Me.RefreshAllContacts
        If DirectCast(presenter, ClientPresenter) Is Nothing Then Exit Sub

        presenter.LoadContacts()
    End Sub

#Region "phone grid"

    Private Sub btnEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnEdit.ButtonClick
        OpenEditPhoneEmail()
    End Sub

    ''' <summary>
    ''' Acts only when a row is focused and the main form grants CanEditPhoneCalls. The action then
    ''' depends on ContactTypeID: phone calls, SMS messages and e-mails without a stored file open
    ''' in ClientPhoneCallEdit, while e-mails with a stored file open that file. Each dialog that
    ''' ends with OK reloads the contacts.
    ''' </summary>
    Private Sub OpenEditPhoneEmail()

        ' With no focused row this returns Nothing and nothing opens.
        If gvContacts.GetFocusedRowCellValue(colContactGUID) IsNot Nothing Then
            If DirectCast(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(Permissions.CanEditPhoneCalls, False) Then
                ' Contact types other than Phone, Email and SMS fall through with no action.
                Select Case CInt(gvContacts.GetFocusedRowCellValue("ContactTypeID"))
                    Case ApplicationEnums.ContactType.Phone
                        ' A PhoneCall carries the row's GUID, client and notes into the edit
                        ' dialog; null notes become "".
                        Dim c As New PhoneCall
                        c.ClientGUID = Me.ClientGUID
                        c.PhoneCallGUID = CType(gvContacts.GetFocusedRowCellValue(colContactGuidContacts), Guid)
                        c.ClientName = ClientFullName

                        If IsDBNull(gvContacts.GetFocusedRowCellValue(colContactNotesContacts)) Then
                            c.CallNotes = ""
                        Else
                            c.CallNotes = CStr(gvContacts.GetFocusedRowCellValue(colContactNotesContacts))
                        End If

                        ' Phone calls pass False here, while the e-mail and SMS branches pass
                        ' True.
                        Dim p As New ClientPhoneCallEdit(c, False)
                        If p.ShowDialog() = DialogResult.OK Then presenter.LoadContacts()
                        p.Dispose()

                    Case ApplicationEnums.ContactType.Email
                        ' An e-mail without a stored message file is edited as a call record; one
                        ' with a file opens that file instead.
                        If IsDBNull(gvContacts.GetFocusedRowCellValue("DocumentLocation")) Then


                            Dim c As New PhoneCall
                            c.ClientGUID = Me.ClientGUID
                            c.PhoneCallGUID = CType(gvContacts.GetFocusedRowCellValue(colContactGuidContacts), Guid)
                            c.ClientName = ClientFullName

                            If IsDBNull(gvContacts.GetFocusedRowCellValue(colContactNotesContacts)) Then
                                c.CallNotes = ""
                            Else
                                c.CallNotes = CStr(gvContacts.GetFocusedRowCellValue(colContactNotesContacts))
                            End If

                            Dim p As New ClientPhoneCallEdit(c, True)
                            If p.ShowDialog() = DialogResult.OK Then presenter.LoadContacts()
                            p.Dispose()
                        Else

                            Dim sDocumentLocation As String = CStr(gvContacts.GetFocusedRowCellValue("DocumentLocation"))

                            ' EndsWith here is case-sensitive, so a location ending in "MSG" skips
                            ' the registry check and opens directly.
                            If sDocumentLocation.EndsWith("msg") Then
                                Dim bShowOutlookInstallNotice As Boolean = False
                                Dim outlookKey As Microsoft.Win32.RegistryKey = Nothing
                                Try
                                    ' Reads the mail client's App Paths entry under
                                    ' HKEY_LOCAL_MACHINE. A present key lets the .msg file open,
                                    ' and its absence shows the notice. The Finally block closes
                                    ' the key even if the lookup throws.
                                    outlookKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE")
                                    If outlookKey IsNot Nothing Then bShowOutlookInstallNotice = True
                                Finally
                                    If outlookKey IsNot Nothing Then outlookKey.Close()
                                End Try

                                If bShowOutlookInstallNotice Then
                                    DocumentManagement.OpenEditDocument(sDocumentLocation, Me.ClientGUID)
                                Else
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Outlook not installed on this computer - cannot open email message", "Outlook not installed", _
                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                            Else
                                DocumentManagement.OpenEditDocument(sDocumentLocation, Me.ClientGUID)
                            End If


                        End If


                    Case ApplicationEnums.ContactType.SMS
                        Dim c As New PhoneCall
                        c.ClientGUID = Me.ClientGUID
                        c.PhoneCallGUID = CType(gvContacts.GetFocusedRowCellValue(colContactGuidContacts), Guid)
                        c.ClientName = ClientFullName

                        If IsDBNull(gvContacts.GetFocusedRowCellValue(colContactNotesContacts)) Then
                            c.CallNotes = ""
                        Else
                            c.CallNotes = CStr(gvContacts.GetFocusedRowCellValue(colContactNotesContacts))
                        End If

                        Dim p As New ClientPhoneCallEdit(c, True)
                        If p.ShowDialog() = DialogResult.OK Then presenter.LoadContacts()
                        p.Dispose()

                End Select

            End If
        End If
    End Sub


    ''' <summary>
    ''' When the grid has no rows, writes the help text into the empty-rows area. Any grid with rows
    ''' draws normally.
    ''' </summary>
    Private Sub gvContacts_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvContacts.CustomDrawEmptyForeground
        Const text As String = "No Phone calls/Emails/SMS messages recorded for the selected Client" _
                                & ControlChars.CrLf & ControlChars.CrLf & "You can add a new Phone Call record by clicking the button above," _
                                & ControlChars.CrLf & "or you can drag and drop an email from Outlook, Windows Mail or Outlook Express straight into the list here"

        Dim gv As GridView = CType(sender, GridView)
        If gv.RowCount > 0 Then Exit Sub
        Dim vi As GridViewInfo = CType(gv.GetViewInfo(), GridViewInfo)
        ' The font is created for each paint and disposed once the text is drawn.
        Dim font As Font = New Font("Tahoma", 8, FontStyle.Regular)

        ' Use the 'Grid.ViewInfo.ViewInfoBase.ViewRects.EmptyRows' property for the text bounds 
        Dim r As Rectangle = vi.ViewRects.EmptyRows

        ' Draw text 
        e.Graphics.DrawString(text, font, Brushes.Black, r)
        font.Dispose()
    End Sub

    Private Sub gvContacts_DoubleClick(sender As Object, e As EventArgs) Handles gvContacts.DoubleClick
        OpenEditPhoneEmail()
    End Sub

    Private Sub gvContacts_KeyDown(sender As Object, e As KeyEventArgs) Handles gvContacts.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteContact()
    End Sub

    ''' <summary>
    ''' Asks first, then deletes the focused contact record and saves at once.
    ''' </summary>
    Private Sub DeleteContact()
        If gvContacts.GetFocusedRowCellValue(colContactGuidContacts) Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' Contacts and documents share one delete path through DeleteDocumentRecord, keyed by
            ' the row's GUID.
            presenter.DeleteDocumentRecord(CType(gvContacts.GetFocusedRowCellValue(colContactGuidContacts), Guid))
        End If
    End Sub

    ''' <summary>
    ''' The empty-grid message of the client's list grids, drawn like the contacts grid's.
    ''' </summary>
    Private Sub ProcessEmptyDataGrid(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs, ByVal listName As String)
        ' For example, listName "Documents" draws "No Documents recorded for the selected Client"
        ' in the grid's empty-rows area.
        If CType(sender, GridView).RowCount > 0 Then Exit Sub
        Dim vi As GridViewInfo = CType(CType(sender, GridView).GetViewInfo(), GridViewInfo)
        Using f As New Font("Tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString(String.Format("No {0} recorded for the selected Client", listName), f, Brushes.Black, vi.ViewRects.EmptyRows)
        End Using
    End Sub

    ''' <summary>
    ''' The same message for a card view, drawn over the whole empty view.
    ''' </summary>
    Private Sub ProcessEmptyDataGrid_Card(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs, ByVal listName As String)
        ' Card views have no empty-rows rectangle, so the text fills the event's whole bounds.
        If CType(sender, CardView).RowCount > 0 Then Exit Sub
        Using f As New Font("Tahoma", 8, FontStyle.Regular)
            e.Graphics.DrawString(String.Format("No {0} recorded for the selected Client", listName), f, Brushes.Black, e.Bounds)
        End Using
    End Sub


    ''' <summary>
    ''' The whole add-a-call flow is handed to ClientContact with the client's GUID and name.
    ''' </summary>
    Private Sub btnAddPhone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddPhone.Click
        Dim contact As New ClientContact
        contact.ProcessPhoneCall(ClientGUID, ClientFullName)
    End Sub

    Private Sub btnAddEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddEmail.Click
        Dim contact As New ClientContact
        contact.AddEmail(ClientGUID)
    End Sub

    Private Sub btnDeletePhoneEmail_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDeletePhoneEmail.ButtonClick
        DeleteContact()
    End Sub

    ''' <summary>
    ''' The contact report of the phone call, e-mail or SMS in the row.
    ''' </summary>
    Private Sub btnPrint_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPrint.ButtonClick
        If gvContacts.GetFocusedRowCellValue(colContactGuidContacts) Is Nothing Then Exit Sub
        ' The same report class serves both buttons. Here it gets the contact's GUID with False;
        ' Print All passes the client's GUID with True.
        Dim report As New rptClientPhoneCallPrint(CType(gvContacts.GetFocusedRowCellValue(colContactGuidContacts), Guid), False)
        report.ShowPreview()
    End Sub

    ''' <summary>
    ''' The contact report of every contact recorded for the client.
    ''' </summary>
    Private Sub btnPrintAllContacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintAllContacts.Click
        Dim report As New rptClientPhoneCallPrint(ClientGUID, True)
        report.ShowPreview()
    End Sub

    ''' <summary>
    ''' An e-mail dragged onto the list (a saved .eml file, or a message from Outlook, Outlook Express or
    ''' Windows Mail) is recorded for the client, as Attach Email records it.
    ''' </summary>
    Private Sub grdContacts_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grdContacts.DragOver
        ' Only the first native format offered decides the drop; GetFormats(False) lists no
        ' converted formats. Mail programs' own formats are accepted as they are. Otherwise the
        ' drop must be files that all end in ".eml", case ignored, so dropping a.eml together with
        ' b.pdf is refused.
        Select Case e.Data.GetFormats(False)(0)
            Case "RenPrivateSourceFolder", "Windows Live Mail Messages", "Windows Mail Messages", "Outlook Express Messages"
                e.Effect = DragDropEffects.Copy
            Case Else
                If e.Data.GetDataPresent(DataFormats.FileDrop) AndAlso CType(e.Data.GetData(DataFormats.FileDrop), String()).All(Function(f) f.EndsWith(".eml", StringComparison.OrdinalIgnoreCase)) Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Dispatches on the same first format as DragOver, so every accepted drop lands in a matching
    ''' branch.
    ''' </summary>
    Private Sub grdContacts_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grdContacts.DragDrop
        Dim emailSave As New ClientEmailSave
        Select Case e.Data.GetFormats(False)(0)
            Case "RenPrivateSourceFolder"
                ' For this format only the client's GUID is passed; no message object is handed
                ' over.
                emailSave.SaveEmail(ClientGUID)
            Case "Windows Live Mail Messages", "Windows Mail Messages", "Outlook Express Messages"
                ' The message arrives as a MemoryStream under the RFC 822 format name and is
                ' parsed by the LumiSoft MIME parser before saving.
                emailSave.SaveEmail(ClientGUID, LumiSoft.Net.Mime.Mime.Parse(DirectCast(e.Data.GetData("Internet Message (rfc822/rfc1522)"), MemoryStream)))
            Case Else
                For Each emlFile As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                    ' Each dropped .eml file is read whole into memory and parsed, then saved on
                    ' its own. The list is refreshed once after all files.
                    emailSave.SaveEmail(ClientGUID, LumiSoft.Net.Mime.Mime.Parse(New MemoryStream(File.ReadAllBytes(emlFile))))
                Next
        End Select
        RefreshContacts()
    End Sub

#End Region

#Region "Documents"

    ''' <summary>
    ''' The add-document flow is handed to ClientContact with the client's GUID.
    ''' </summary>
    Private Sub btnAddDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddDocument.Click
        Dim contact As New ClientContact
        contact.AddDocument(ClientGUID)
    End Sub

    Private Sub btnRefreshDocs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefreshDocs.Click
        RefreshContacts()
    End Sub

    Private Sub gvDocuments_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvDocuments.DoubleClick
        DocumentManagement.OpenEditDocument(CStr(gvDocuments.GetFocusedRowCellValue(colDocumentLocation)), ClientGUID)
    End Sub

    Private Sub gvDocuments_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gvDocuments.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteDocument()
    End Sub

    Private Sub btnDeleteDoc_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDeleteDoc.ButtonClick
        DeleteDocument()
    End Sub

    ''' <summary>
    ''' Asks first, then deletes the focused document's record and saves at once; the stored file stays.
    ''' </summary>
    Private Sub DeleteDocument()
        ' No focused row means Nothing here, and nothing is asked or deleted.
        If gvDocuments.GetFocusedRowCellValue(colContactGUID) Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            presenter.DeleteDocumentRecord(CType(gvDocuments.GetFocusedRowCellValue(colContactGUID), Guid))
        End If
    End Sub

    ''' <summary>
    ''' The description typed into the row is saved with the record.
    ''' </summary>
    Private Sub ddDescriptionEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddDescriptionEdit.ButtonClick
        ' PostEditor pushes the value still in the open cell editor into the row first; without it
        ' the typed description would not be in the dataset yet. Contacts returns the document
        ' dataset, so that is what gets saved.
        gvDocuments.PostEditor()
        presenter.UpdateContacts(Contacts)
    End Sub

    ''' <summary>
    ''' The record of the document in the row, printed as the contact report prints a contact.
    ''' </summary>
    Private Sub btnPrintDoc_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPrintDoc.ButtonClick
        If gvDocuments.GetFocusedRowCellValue(colContactGUID) Is Nothing Then Exit Sub
        Dim report As New rptClientPhoneCallPrint(CType(gvDocuments.GetFocusedRowCellValue(colContactGUID), Guid), False)
        report.ShowPreview()
    End Sub

    ''' <summary>
    ''' The list of the client's documents.
    ''' </summary>
    Private Sub btnPrintAllDocs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrintAllDocs.Click
        ' Previews the grid view as currently shown, with the document filter and any sorting
        ' applied.
        gvDocuments.ShowPrintPreview()
    End Sub

    Private Sub gvDocuments_CustomDrawEmptyForeground(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvDocuments.CustomDrawEmptyForeground
        ProcessEmptyDataGrid(sender, e, "Documents")
    End Sub

    ''' <summary>
    ''' Files dragged onto the list are stored in the client's folder and listed, each described by its name.
    ''' </summary>
    Private Sub grdDocuments_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles grdDocuments.DragOver
        ' Any file drop is accepted here, unlike the contacts grid, which takes only .eml files.
        e.Effect = If(e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    Private Sub grdDocuments_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles grdDocuments.DragDrop
        Dim documentSave As New ClientDocumentSave
        For Each document As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' The file name without extension becomes the description, so "C:\Scans\Referral
            ' letter.pdf" is listed as "Referral letter". The Document type puts the row under the
            ' documents grid's filter.
            documentSave.SaveDocumentProcess(ClientGUID, document, Path.GetFileNameWithoutExtension(document), ApplicationEnums.ContactType.Document)
        Next
        RefreshContacts()
    End Sub

    ''' <summary>
    ''' The photo comes from a file (made small enough to keep) or is deleted; a webcam is a device this
    ''' screen does not reach.
    ''' </summary>
    Private Sub btnAddImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddImage.Click
        ' Choice 1 lets the user pick a file, resizes it, saves it through the presenter and shows
        ' the image the presenter returns. Choice 2 deletes the stored image and shows the
        ' anonymous placeholder. Any other value does nothing. Both presenter calls get the
        ' current Online flag.
        Using imageDialog As New ClientImageDialog
        If imageDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Select Case imageDialog.UseWebcam
            Case 1
                Using fileDialog As New OpenFileDialog With {.Title = "Please select an image...", .Filter = "Image files|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files (*.*)|*.*", .InitialDirectory = DocumentManagement.LastUsedFolder}
                    If fileDialog.ShowDialog() = DialogResult.OK Then PictureEdit1.Image = presenter.SaveClientImage(presenter.ResizeClientImage(fileDialog.FileName), My.MyApplication.Online)
                End Using
            Case 2
                presenter.DeleteClientImage(My.MyApplication.Online)
                PictureEdit1.Image = My.Resources.anonymous
        End Select
        End Using
    End Sub

#End Region

#Region "Tasks"

    ''' <summary>
    ''' A new task is the client's, made today by the user.
    ''' </summary>
    Private Sub gvTasks_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvTasks.InitNewRow
        ' Today carries no time part, so DateCreated holds midnight of the current day.
        gvTasks.SetRowCellValue(e.RowHandle, colClientGUIDTask, ClientGUID)
        gvTasks.SetRowCellValue(e.RowHandle, colDateCreated, Today)
        gvTasks.SetRowCellValue(e.RowHandle, colCreatedBy, CurrentUserID)
    End Sub

    ''' <summary>
    ''' A task needs its due date.
    ''' </summary>
    Private Sub gvTasks_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvTasks.ValidateRow
        ' Nothing, DBNull and Date.MinValue, the value of an unset Date, all count as missing. A
        ' missing date marks the column with an error and blocks the commit; a valid one clears
        ' the error.
        Dim dateDue As Object = gvTasks.GetRowCellValue(e.RowHandle, colDateDue)
        If dateDue Is Nothing OrElse IsDBNull(dateDue) OrElse CDate(dateDue) = Date.MinValue Then
            gvTasks.SetColumnError(colDateDue, "Due Date can't be empty", ErrorType.Critical)
            e.Valid = False
        Else
            gvTasks.SetColumnError(colDateDue, "")
        End If
    End Sub

    ''' <summary>
    ''' A task shows its template's colour.
    ''' </summary>
    Private Sub gvTasks_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvTasks.RowStyle
        ' Negative handles are not data rows, so they keep the default style.
        If e.RowHandle < 0 Then Exit Sub
        Dim task As Data.Task = TryCast(gvTasks.GetRow(e.RowHandle), Data.Task)
        ' The template colour is an ARGB integer, and 0 means no colour. HighPriority lets this
        ' background win over the view's other row appearances.
        If task IsNot Nothing AndAlso task.TaskTemplate IsNot Nothing AndAlso task.TaskTemplate.Colour <> 0 Then
            e.Appearance.BackColor = Color.FromArgb(task.TaskTemplate.Colour)
            e.HighPriority = True
        End If
    End Sub

    ''' <summary>
    ''' The new row has no task to delete yet, and a task without an attached resource has nothing to view.
    ''' </summary>
    Private Sub gvTasks_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvTasks.CustomRowCellEdit
        ' Swaps in disabled buttons per cell: the new item row gets a disabled Delete, and a task
        ' with no FileAttachment gets a disabled View. CStr(Nothing) is Nothing, so a missing
        ' attachment counts as empty.
        If e.Column Is colDeleteTask AndAlso gvTasks.IsNewItemRow(e.RowHandle) Then
            e.RepositoryItem = repoDisabledDeleteBE
        ElseIf e.Column Is colViewResource AndAlso String.IsNullOrEmpty(CStr(gvTasks.GetRowCellValue(e.RowHandle, colFileAttachment))) Then
            e.RepositoryItem = repoDisabledViewBE
        End If
    End Sub

    Private Sub gvTasks_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gvTasks.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteTask()
    End Sub

    Private Sub repoDeleteBE_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoDeleteBE.ButtonClick
        DeleteTask()
    End Sub

    ''' <summary>
    ''' Asks first; the deletion is stored with the client's save.
    ''' </summary>
    Private Sub DeleteTask()
        ' The focused row must be a Data.Task. The new item row, or no focus at all, gives Nothing
        ' and nothing is deleted.
        Dim task As Data.Task = TryCast(gvTasks.GetRow(gvTasks.FocusedRowHandle), Data.Task)
        If task Is Nothing Then Exit Sub
        If XtraMessageBox.Show("Are you sure you want to delete this Task?", "Confirm Delete", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            ' The task is deleted through its own Session, then UpdateTaskCount runs.
            task.Session.Delete(task)
            UpdateTaskCount()
        End If
    End Sub

    Private Sub repoViewBE_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoViewBE.ButtonClick
        ' Opens the focused task's FileAttachment through DocumentManagement with the client's
        ' GUID.
        DocumentManagement.OpenEditResource(CStr(gvTasks.GetFocusedRowCellValue(colFileAttachment)), ClientGUID)
    End Sub

    ''' <summary>
    ''' The template picked gives the task its message, its due date (today and the template's delay) and its resource.
    ''' </summary>
    Private Sub repoTaskTemplateLUE_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles repoTaskTemplateLUE.EditValueChanged
        ' Clearing the lookup gives no template, which leaves the row as it is. A chosen template
        ' overwrites the focused row's message, due date and attachment. For example, a
        ' DefaultDelay of 7 makes the task due seven days from today.
        Dim template As Data.TaskTemplate = TryCast(CType(sender, LookUpEdit).GetSelectedDataRow(), Data.TaskTemplate)
        If template Is Nothing Then Exit Sub
        gvTasks.SetFocusedRowCellValue(colMessage, template.DefaultMessage)
        gvTasks.SetFocusedRowCellValue(colDateDue, Today.AddDays(template.DefaultDelay))
        gvTasks.SetFocusedRowCellValue(colFileAttachment, template.FileName)
    End Sub


#End Region

#End Region

End Class
