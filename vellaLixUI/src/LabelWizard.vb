' Edits the label settings held in a LabelSetupForm and collects the records to print on them. On
' load, the editors are filled from LabelSetupForm, with defaults substituted for empty or
' non-positive values. Moving forward off the label-type page builds a checkmark selection over
' addresses or referrers, and leaving the list page requires at least one ticked item. Finish
' copies the editor values back into LabelSetupForm, stores the ticked items in SelectedClients,
' sets DialogResult to OK and hides the form. LabelSetupForm must be assigned before the form
' loads, because Load reads it straight away.
Imports System.Windows.Forms
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.XtraNavBar

Public Class LabelWizard

    Private _labelSetupForm As LabelSetupForm
    ''' <summary>
    ''' IsFirstChoose and PreviousTypeChoice together decide whether the list must be rebuilt. The
    ''' first forward move always builds it; later moves rebuild it only when the radio index
    ''' differs from the one used last time.
    ''' </summary>
    Private IsFirstChoose As Boolean = True
    Private PreviousTypeChoice As Integer
    ''' <summary>
    ''' Stays Nothing until RefreshList runs, so the select buttons, the list-page check and Finish
    ''' all rely on the type page having been left forward at least once.
    ''' </summary>
    Private TempGridCheckMarksSelection As GridCheckMarksSelectionLabel
    ''' <summary>
    ''' Filled only at Finish, so it stays Nothing if the wizard is cancelled.
    ''' </summary>
    Private _SelectedClients As List(Of AddressDetail)

    Public ReadOnly Property SelectedClients As List(Of AddressDetail)
        Get
            Return _SelectedClients
        End Get
    End Property

    Public Property LabelSetupForm As LabelSetupForm
        Get
            Return _labelSetupForm
        End Get
        Set(value As LabelSetupForm)
            _labelSetupForm = value
        End Set
    End Property

    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        TempGridCheckMarksSelection.SelectAll()
    End Sub

    Private Sub btnSelectNone_Click(sender As Object, e As EventArgs) Handles btnSelectNone.Click
        TempGridCheckMarksSelection.ClearSelection()
    End Sub

    ''' <summary>
    ''' Index 0 loads Data.Address sorted by FirstName, then LastName. Index 1 loads Data.Referrers
    ''' sorted by ReferrerFirstName, then ReferrerLastName. Either way a new selection object
    ''' replaces the old one, so earlier ticks are discarded.
    ''' </summary>
    Private Sub RefreshList(indexLabelType As Integer)
        Dim collection As Object = Nothing
        If indexLabelType = 0 Then
            Dim sort As New SortProperty("FirstName", DevExpress.Xpo.DB.SortingDirection.Ascending)
            Dim sort2 As New SortProperty("LastName", DevExpress.Xpo.DB.SortingDirection.Ascending)
            collection = New XPCollection(Of Data.Address)(Nothing, New SortProperty() {sort, sort2})
        ElseIf indexLabelType = 1 Then
            Dim sort As New SortProperty("ReferrerFirstName", DevExpress.Xpo.DB.SortingDirection.Ascending)
            Dim sort2 As New SortProperty("ReferrerLastName", DevExpress.Xpo.DB.SortingDirection.Ascending)
            collection = New XPCollection(Of Data.Referrers)(Nothing, New SortProperty() {sort, sort2})
        End If
        TempGridCheckMarksSelection = New GridCheckMarksSelectionLabel(gvSelectionList, collection)
    End Sub

    Private Sub lbDataFields_DoubleClick(sender As Object, e As EventArgs) Handles lbDataFields.DoubleClick
        Dim listbox = CType(sender, DevExpress.XtraEditors.ListBoxControl)
        ' Doubled braces in the format string are literal braces, so picking Suburb inserts
        ' {Suburb}, the same placeholder form that the default template in Load uses.
        editorLabelText.InsertTextAtCurrentPosition(String.Format("{{{0}}}", listbox.Items(listbox.SelectedIndex)))
        editorLabelText.TextEditor.Focus()
    End Sub

    Private Sub wizardMain_SelectedPageChanging(sender As Object, e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles wizardMain.SelectedPageChanging
        ' Only forward moves count here. Going Back to the type page and returning with the same
        ' choice keeps the current ticks.
        If e.PrevPage Is wpLabelType And e.Direction = Direction.Forward Then
            If IsFirstChoose Or PreviousTypeChoice <> rgpLabelType.SelectedIndex Then
                RefreshList(rgpLabelType.SelectedIndex)
            End If
            PreviousTypeChoice = rgpLabelType.SelectedIndex
            IsFirstChoose = False
        End If

        If e.PrevPage Is wpListSelection And e.Direction = Direction.Forward Then
            If TempGridCheckMarksSelection.GetSelectedItems().Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select at least one (1) item before you proceed.", "No item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Pointing e.Page back at the list page keeps the user on that page instead of
                ' advancing.
                e.Page = wpListSelection
            End If
        End If
    End Sub

    ' The label under the list says how many records are ticked.
    Private Sub gvSelectionList_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvSelectionList.SelectionChanged
        Dim count As Integer = gvSelectionList.GetSelectedRows().Length
        labelCount.Text = If(count = 0, "There are no items selected.", String.Format("{0} item(s) selected.", count))
    End Sub

    Private Sub wizardMain_SelectedPageChanged(sender As Object, e As DevExpress.XtraWizard.WizardPageChangedEventArgs) Handles wizardMain.SelectedPageChanged
    End Sub

    ''' <summary>
    ''' Its result feeds wpLabelSetup.AllowNext through the spin-edit change handlers below.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Return True
    End Function

    Private Sub seNumberOfRows_ValueChanged(sender As Object, e As EventArgs) Handles seNumberOfRows.ValueChanged, seNumberOfColumns.ValueChanged
        wpLabelSetup.AllowNext = CheckValues()
    End Sub

    Private Sub seWidth_TextChanged(sender As Object, e As EventArgs) Handles seWidth.TextChanged, seHeight.TextChanged, seHorizontal.TextChanged, seLeft.TextChanged, seVertical.TextChanged, seTop.TextChanged
        wpLabelSetup.AllowNext = CheckValues()
    End Sub

    Private Sub wizardMain_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles wizardMain.FinishClick
        ' The selection is read here, at the moment Finish is clicked, so ticks changed after the
        ' list-page check are included.
        _SelectedClients = TempGridCheckMarksSelection.GetSelectedItems()
        _labelSetupForm.LabelText = editorLabelText.FormattedText
        _labelSetupForm.LabelPlainText = editorLabelText.PlainText
        _labelSetupForm.NoOfColumns = Convert.ToInt32(seNumberOfColumns.EditValue)
        _labelSetupForm.NoOfRows = Convert.ToInt32(seNumberOfRows.EditValue)
        _labelSetupForm.LabelHeight = Convert.ToInt32(seHeight.EditValue)
        _labelSetupForm.LabelWidth = Convert.ToInt32(seWidth.EditValue)
        _labelSetupForm.PageMarginLeft = Convert.ToInt32(seLeft.EditValue)
        _labelSetupForm.PageMarginTop = Convert.ToInt32(seTop.EditValue)
        _labelSetupForm.SpaceHorizontal = Convert.ToInt32(seHorizontal.EditValue)
        _labelSetupForm.SpaceVertical = Convert.ToInt32(seVertical.EditValue)
        ' A modal ShowDialog then returns OK, after which the caller can read SelectedClients and
        ' the updated LabelSetupForm.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Hide()
    End Sub

    Private Sub LabelWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty LabelText is replaced by a default address template. The formatted text and the
        ' plain text get the same string, since the template carries no formatting.
        If _labelSetupForm.LabelText = "" Then
            _labelSetupForm.LabelText = "{Title} {First Name} {Last Name}" & vbCrLf & "{Address Line 1}" & vbCrLf & "{Address Line 2}" & vbCrLf & "{Suburb} {State/Region} {Postal Code}"
            _labelSetupForm.LabelPlainText = _labelSetupForm.LabelText
        End If
        editorLabelText.FormattedText = _labelSetupForm.LabelText

        ' Each numeric setting treats zero or a negative value as unset; for example, NoOfColumns
        ' 0 becomes 3, while 4 is kept. The default is written into LabelSetupForm as well as the
        ' editor, so the caller's object changes even if the wizard is later cancelled.
        If _labelSetupForm.NoOfColumns <= 0 Then
            _labelSetupForm.NoOfColumns = 3
        End If
        seNumberOfColumns.EditValue = _labelSetupForm.NoOfColumns

        If _labelSetupForm.NoOfRows <= 0 Then
            _labelSetupForm.NoOfRows = 5
        End If
        seNumberOfRows.EditValue = _labelSetupForm.NoOfRows

        If _labelSetupForm.LabelHeight <= 0 Then
            _labelSetupForm.LabelHeight = 30
        End If
        seHeight.EditValue = _labelSetupForm.LabelHeight

        If _labelSetupForm.LabelWidth <= 0 Then
            _labelSetupForm.LabelWidth = 50
        End If
        seWidth.EditValue = _labelSetupForm.LabelWidth

        If _labelSetupForm.PageMarginLeft <= 0 Then
            _labelSetupForm.PageMarginLeft = 20
        End If
        seLeft.EditValue = _labelSetupForm.PageMarginLeft

        If _labelSetupForm.PageMarginTop <= 0 Then
            _labelSetupForm.PageMarginTop = 20
        End If
        seTop.EditValue = _labelSetupForm.PageMarginTop

        If _labelSetupForm.SpaceHorizontal <= 0 Then
            _labelSetupForm.SpaceHorizontal = 5
        End If
        seHorizontal.EditValue = _labelSetupForm.SpaceHorizontal

        If _labelSetupForm.SpaceVertical <= 0 Then
            _labelSetupForm.SpaceVertical = 5
        End If
        seVertical.EditValue = _labelSetupForm.SpaceVertical
    End Sub
End Class
