' Binds lookup collections passed in through the IClientNew properties to LookUpEdit controls,
' looks for existing clients as the last name is typed, and keeps the lcMain layout in XML files.
' Each lookup setter first runs InitLookUpEdit to set display and value members and popup
' behaviour, then assigns the collection and one visible column. Last-name edits call
' presenter.GetMatches, and a double-clicked match closes this form and opens that client in
' MainForm. LoadLayout restores the user's saved layout or falls back to Resetlayout, which uses
' the default file or the control's built-in layout and then writes the user file. Opening layout
' customization writes a timestamped backup, and closing it saves the user layout.
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils


Partial Public Class ClientNew
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IClientNew

#Region "IClientNew Members"

    ''' <summary>
    ''' InitLookUpEdit runs before DataSource is assigned, so display and value members are set when
    ''' rows bind. Value member "This" makes EditValue the persistent object itself rather than a
    ''' key field.
    ''' </summary>
    Public WriteOnly Property ClientTitleList() As DevExpress.Xpo.XPCollection(Of Data.Titles) Implements IClientNew.ClientTitleList

        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Titles))

            InitLookUpEdit(lueTitle, "Title", "This", "")

            lueTitle.Properties.DataSource = value
            lueTitle.Properties.Columns.Clear()
            ' Clearing first stops columns from an earlier assignment from piling up, so the popup
            ' shows only the display field. Its caption stays hidden because InitLookUpEdit turns
            ' the header off.
            lueTitle.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Title", 100, "Title"))

        End Set

    End Property
    Public WriteOnly Property OccupationList() As XPCollection(Of Data.Occupations) Implements IClientNew.OccupationList

        Set(ByVal value As XPCollection(Of Data.Occupations))

            InitLookUpEdit(lueOccupation, "Occupation", "This", "")

            lueOccupation.Properties.DataSource = value
            lueOccupation.Properties.Columns.Clear()
            lueOccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Occupation", 100, "Occupation"))

        End Set

    End Property
    Public WriteOnly Property EthnicityList() As XPCollection(Of Data.Ethnicity) Implements IClientNew.EthnicityList

        Set(ByVal value As XPCollection(Of Data.Ethnicity))

            ' The field name passed as display member must match the column's field name, here
            ' "Ethnicity_" in both, while "Ethnicity" is only the caption.
            InitLookUpEdit(lueEthnicity, "Ethnicity_", "This", "")

            lueEthnicity.Properties.DataSource = value
            lueEthnicity.Properties.Columns.Clear()
            lueEthnicity.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Ethnicity_", 100, "Ethnicity"))

        End Set

    End Property
    Public WriteOnly Property HelthFundList() As XPCollection(Of Data.HealthFund) Implements IClientNew.HelthFundList

        Set(ByVal value As XPCollection(Of Data.HealthFund))

            InitLookUpEdit(lueHealthFund, "HealthFund_", "This", "")

            lueHealthFund.Properties.DataSource = value
            lueHealthFund.Properties.Columns.Clear()
            lueHealthFund.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HealthFund_", 100, "Health Fund"))

        End Set

    End Property
    Public WriteOnly Property PreferredPaymentTypeList() As XPCollection(Of Data.PaymentTypes) Implements IClientNew.PreferredPaymentTypeList

        Set(ByVal value As XPCollection(Of Data.PaymentTypes))

            InitLookUpEdit(luePaymentType, "PaymentType", "This", "")

            luePaymentType.Properties.DataSource = value
            luePaymentType.Properties.Columns.Clear()
            luePaymentType.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PaymentType", 100, "Payment Type"))

        End Set

    End Property

    ''' <summary>
    ''' The collection is kept in _phoneTypes so it can be read back. There is no Nothing check
    ''' here, so assigning Nothing binds Nothing as the DataSource.
    ''' </summary>
    Public Property PhoneTypes() As XPCollection(Of Data.PhoneType) Implements IClientNew.PhoneTypes

        Get
            Return _phoneTypes
        End Get
        Set(ByVal value As XPCollection(Of Data.PhoneType))

            _phoneTypes = value

            InitLookUpEdit(PhoneTypeIDLookUpEdit, "PhoneType_", "This", "")

            PhoneTypeIDLookUpEdit.Properties.DataSource = value
            PhoneTypeIDLookUpEdit.Properties.Columns.Clear()
            PhoneTypeIDLookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PhoneType_", 100, "Phone Type"))

        End Set
    End Property

    Public Property PractitionerList() As XPCollection(Of Data.Users) Implements IClientNew.PractitionerList

        Get
            Return _practitionerList
        End Get
        Set(ByVal Value As XPCollection(Of Data.Users))

            ' The backing field is set before the Nothing check, so after Nothing is assigned the
            ' getter returns Nothing while the editor keeps its earlier data source and column.
            _practitionerList = Value

            If Value Is Nothing Then
                Exit Property
            End If

            InitLookUpEdit(ddPractitionerList, "UserFirstLastName", "This", "")

            ddPractitionerList.Properties.DataSource = Value
            ddPractitionerList.Properties.Columns.Clear()
            ddPractitionerList.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFirstLastName", 100, "Practitioner"))

        End Set

    End Property

    ''' <summary>
    ''' Every caller in this file passes an empty nullText, so each editor shows "(Select)" when it
    ''' has no value. A non-empty argument leaves NullText as it was.
    ''' </summary>
    Private Sub InitLookUpEdit(lookUpEditor As LookUpEdit, displayMember As String, valueMember As String, nullText As String)

        lookUpEditor.Properties.DisplayMember = displayMember
        lookUpEditor.Properties.ValueMember = valueMember
        ' Hiding the text editor means a value can only be picked from the popup, not typed.
        lookUpEditor.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        lookUpEditor.Properties.ShowHeader = False
        lookUpEditor.Properties.ShowFooter = False
        lookUpEditor.Properties.DropDownRows = 7
        ' Null input lets the user clear a selection, and the next setting shows the prompt for
        ' empty values as well as null ones.
        lookUpEditor.Properties.AllowNullInput = DefaultBoolean.True
        If nullText.Equals(String.Empty) Then lookUpEditor.Properties.NullText = "(Select)"
        lookUpEditor.Properties.NullValuePromptShowForEmptyValue = True

    End Sub

#Region "Matching Client Lastname on Enter"

    ''' <summary>
    ''' Runs on every change to the last name, so a query is made per keystroke. On failure a
    ''' message names the typed text, and the match list keeps whatever it last showed.
    ''' </summary>
    Private Sub LastNameTextEdit_EditValueChanged(sender As Object, e As EventArgs) Handles LastNameTextEdit.EditValueChanged

        Try
            presenter.GetMatches(LastNameTextEdit.Text)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error querying database for match on ""{0}""", LastNameTextEdit.Text), "Matching Name - query error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' The table must have ClientGUID and ClientName columns, because the DoubleClick handler casts
    ''' the ClientGUID value of the chosen row to Guid.
    ''' </summary>
    Public WriteOnly Property PossibleMatchesList() As DataTable Implements IClientNew.PossibleMatchesList

        Set(ByVal value As DataTable)

            With lstPossibleMatches
                .DataSource = value
                .ValueMember = "ClientGUID"
                .DisplayMember = "ClientName"

            End With
        End Set
    End Property

    Private Sub lstPossibleMatches_DoubleClick(sender As Object, e As System.EventArgs) Handles lstPossibleMatches.DoubleClick

        Dim selIndex As Integer
        Dim clientGUID As Guid

        With lstPossibleMatches
            selIndex = .SelectedIndex
            ' A negative index means no item is selected, so a double-click on empty space does
            ' nothing.
            If selIndex < 0 Then Exit Sub
            clientGUID = CType(.GetItemValue(selIndex), Guid)


            ' The GUID is read into a local before Close, and the client view is opened afterwards
            ' from that value.
            Me.Close()

        End With

        ' Needs a form named "MainForm" among the open forms, since the lookup result is cast and
        ' called directly.
        CType(My.Application.OpenForms("MainForm"), MainForm).GetClientView(clientGUID, False)

    End Sub

#End Region

    Private Sub lueSuburb_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles lueSuburb.EditValueChanged

        Dim selPostCode As Data.Postcode = CType(CType(sender, LookUpEdit).EditValue, Data.Postcode)

    End Sub

#Region "Layout"

    ''' <summary>
    ''' Showing the customization form raises ShowCustomization, so a backup is written before any
    ''' change is made.
    ''' </summary>
    Private Sub CustomizeLayout()
        lcMain.ShowCustomizationForm()
    End Sub
    ''' <summary>
    ''' Steps run in order: delete the current user layout, restore from the default file if it
    ''' exists, otherwise use the control's built-in default, then save the result as the user
    ''' layout so the next LoadLayout finds a file.
    ''' </summary>
    Private Sub Resetlayout()
        ClientLayoutHelper.DeleteCurrentNewClientLayout()

        Dim layoutFile As String = ClientLayoutHelper.GetDefaultNewClientLayoutFile

        If IO.File.Exists(layoutFile) Then
            lcMain.RestoreLayoutFromXml(layoutFile)
        Else
            lcMain.RestoreDefaultLayout()
        End If

        ' A layout that cannot be written leaves the restored one on screen: LoadLayout runs this
        ' while the form is built, and New Client must still open.
        Try
            SaveLayout(False)
        Catch ex As Exception
        End Try

    End Sub
    Friend Sub LoadLayout()
        Try

            ' The user file is used only when its name is non-empty and the file exists; otherwise
            ' the layout is rebuilt through Resetlayout.
            If ClientLayoutHelper.GetNewClientLayoutFile <> String.Empty AndAlso My.Computer.FileSystem.FileExists(ClientLayoutHelper.GetNewClientLayoutFile) Then
                lcMain.RestoreLayoutFromXml(ClientLayoutHelper.GetNewClientLayoutFile)
            Else
                Resetlayout()
            End If

        Catch exx As System.Xml.XmlException

            DevExpress.XtraEditors.XtraMessageBox.Show("Error loading Client layout." & vbNewLine & _
                                                       "Layout will be renamed to ClientLayout.xml.old and a new file created", _
                                                       "Error loading layout", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' The copy is made before Resetlayout, which begins by calling
            ' DeleteCurrentNewClientLayout. Overwrite is True, so only the latest bad file is kept
            ' as ".old". Only XmlException is handled here; other errors reach the caller.
            If My.Computer.FileSystem.FileExists(ClientLayoutHelper.GetNewClientLayoutFile) Then
                My.Computer.FileSystem.CopyFile(ClientLayoutHelper.GetNewClientLayoutFile, ClientLayoutHelper.GetNewClientLayoutFile & ".old", True)
            End If

            Resetlayout()
        End Try

        ' The saved form size is applied after whichever restore path ran, as long as nothing
        ' above threw.
        Size = My.Settings.ClientNewFormSize


    End Sub
    ''' <summary>
    ''' With BackupCopyOnly the name ends in a 14-digit stamp of year, month, day, hour (24-hour),
    ''' minute and second, so two backups in the same second write the same file.
    ''' </summary>
    Friend Sub SaveLayout(BackupCopyOnly As Boolean)
        ' The directory is created outside the Try, so a failure here reaches the caller. Write
        ' errors inside the Try are rethrown to the caller.
        Dim dirExists As Boolean = My.Computer.FileSystem.DirectoryExists(userDir)
        If Not dirExists Then
            My.Computer.FileSystem.CreateDirectory(userDir)
        End If

        Try
            Dim file As String

            If BackupCopyOnly Then
                file = String.Format("{0}\NewClientLayout_Backup_{1}.xml", userDir, Format(Now, "yyyyMMddHHmmss"))
            Else
                file = ClientLayoutHelper.GetNewClientLayoutFile
            End If

            lcMain.SaveLayoutToXml(file)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Writes the file that Resetlayout reads first, so later resets restore this layout instead of
    ''' the control's built-in default.
    ''' </summary>
    Friend Sub SaveDefaultLayout()

        Dim dirExists As Boolean = My.Computer.FileSystem.DirectoryExists(userDir)
        If Not dirExists Then
            My.Computer.FileSystem.CreateDirectory(userDir)
        End If

        Try
            Dim file As String = ClientLayoutHelper.GetDefaultNewClientLayoutFile

            lcMain.SaveLayoutToXml(file)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Resetlayout catches failures of its own final save, so this success message only means the
    ''' delete and restore steps did not throw.
    ''' </summary>
    Private Sub bbiResetlayout_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiResetlayout.ItemClick

        Try
            Resetlayout()

            XtraMessageBox.Show("Layout successfully restored to default settings.", "Reset Layout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show("Layout could not be restored." & vbNewLine & ex.Message, "Reset Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    Private Sub ddbLayout_Click(sender As System.Object, e As System.EventArgs) Handles ddbLayout.Click
        CustomizeLayout()
    End Sub
    Private Sub bbiSaveLayout_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveLayout.ItemClick
        Try
            SaveLayout(False)
            XtraMessageBox.Show("Layout successfully saved.", "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show("Layout could not be saved." & vbNewLine & ex.Message, "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub bbiSaveAsDefaultLayout_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveAsDefaultLayout.ItemClick
        Try
            SaveDefaultLayout()
            XtraMessageBox.Show("Default layout successfully saved.", "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show("Default layout could not be saved." & vbNewLine & ex.Message, "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region


    ''' <summary>
    ''' Requires a loaded client. The dialog shares the presenter's session, so the new referral
    ''' belongs to the same session as the bound collection.
    ''' </summary>
    Private Sub ddReferral_Properties_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddReferral.ButtonClick

        If _client Is Nothing Then
            Exit Sub
        End If

        Using frm As New NewReferralForm(presenter.Session, _client, False)

            frm.ShowDialog(Me)

            If frm.DialogResult = Windows.Forms.DialogResult.OK Then

                ' Assumes the editor's DataSource is an XPCollection(Of Data.Referral). Adding to
                ' it first puts the new referral in the list, so it can then be selected as the
                ' EditValue.
                CType(Me.ddReferral.Properties.DataSource, XPCollection(Of Data.Referral)).Add(frm.Referral)
                ddReferral.EditValue = frm.Referral

            End If

        End Using
    End Sub
    Private Sub ddReferral_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ddReferral.KeyDown
        ' Delete closes any open popup and sets the referral to Nothing.
        If e.KeyCode = Keys.Delete Then
            CType(sender, LookUpEdit).CancelPopup()
            CType(sender, LookUpEdit).EditValue = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Closing customization saves over the user layout. Errors are only shown, so the form stays
    ''' usable.
    ''' </summary>
    Private Sub lcMain_HideCustomization(sender As System.Object, e As System.EventArgs) Handles lcMain.HideCustomization
        Try
            SaveLayout(False)
        Catch ex As Exception
            XtraMessageBox.Show("Layout could not be saved." & vbNewLine & ex.Message, "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The backup is taken as customization opens, so the arrangement before any edits can still be
    ''' recovered.
    ''' </summary>
    Private Sub lcMain_ShowCustomization(sender As System.Object, e As System.EventArgs) Handles lcMain.ShowCustomization
        Try
            SaveLayout(True)
        Catch ex As Exception
            XtraMessageBox.Show("Layout backup could not be saved." & vbNewLine & ex.Message, "Save Layout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lueSuburb_Enter(sender As Object, e As EventArgs) Handles lueSuburb.Enter

        Dim llue As LookUpEdit = CType(sender, LookUpEdit)
        ' The presenter is asked for postcodes only while the editor has no DataSource, so the
        ' list loads on first entry and not again once it is bound.
        If llue.Properties.DataSource Is Nothing Then
            presenter.LoadPostalCodeList()
        End If

    End Sub
#End Region

End Class
