' Shows and edits the message templates of one type ("Email" or "SMS") in a form, through a
' binding source over the Templates table that a TemplatePresenter supplies and saves. The
' constructor wires the check box binding and creates the presenter; Load moves to the first
' template of the form's type. Navigator buttons and the OK, Apply and Cancel buttons drive the
' binding source and call SaveTemplates. Merge fields are dragged from the list into the template
' text. Position handlers lock the default box when only one template is left.
Imports vellaLix.MPBF
Imports vellaLix.MPBF.TemplatesDataSet
Imports vellaLix.MPPresenter

Public Class Templates
    Implements MPPresenter.ITemplates

    Private _dataObj As DataObject

#Region " Data Members "

    ''' <summary>
    ''' Created near the end of the constructor; until then TemplateList returns Nothing, which is
    ''' why the position handler checks it first.
    ''' </summary>
    Private presenter As TemplatePresenter

#End Region

#Region " Constructors "

    Public Sub New(ByVal MessageType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MessageType = MessageType

        ' Mono's binding does not turn the Boolean into the check box's CheckState, and back, as .NET's formatting does;
        ' and it pushes a new row's value after PositionChanged has ticked and locked a lone template's box, where the tick
        ' stands.
        With DefaultTemplateCheckBox.DataBindings("CheckState")
            ' While the box is disabled (a lone template, locked as checked), the box's own state
            ' is pushed back, so the row's value cannot untick it; otherwise True becomes Checked
            ' and False becomes Unchecked.
            AddHandler .Format, Sub(s, e)
                                    If Not DefaultTemplateCheckBox.Enabled Then
                                        e.Value = DefaultTemplateCheckBox.CheckState
                                    ElseIf TypeOf e.Value Is Boolean Then
                                        e.Value = If(CBool(e.Value), CheckState.Checked, CheckState.Unchecked)
                                    End If
                                End Sub
            ' Writing back, Checked becomes True and both Unchecked and Indeterminate become
            ' False.
            AddHandler .Parse, Sub(s, e) If TypeOf e.Value Is CheckState Then e.Value = (CType(e.Value, CheckState) = CheckState.Checked)
        End With

        ' SMS templates have no subject, so the subject box stays read-only for them.
        If Me.MessageType = "SMS" Then
            MessageSubjectLineTextEdit.Enabled = False
        End If

        ' For example, a MessageType of "SMS" gives "Default SMS Template".
        DefaultTemplateLabel.Text = String.Format("Default {0} Template", MessageType)

        presenter = New TemplatePresenter(Me)

        ' Wired by hand because the handler below has no Handles clause.
        AddHandler lstMergeFields.MouseDown, AddressOf lstMergeFields_MouseDown

    End Sub

#End Region

#Region " Public Properties "

    Public Property MessageType() As String Implements MPPresenter.ITemplates.MessageType

    ''' <summary>
    ''' The setter needs a non-null data set, since it reads its table name; both the binding source
    ''' and the navigator point at the same Templates table.
    ''' </summary>
    Public Property TemplateList() As TemplatesDataSet Implements MPPresenter.ITemplates.TemplateList
        Get
            If IsNothing(presenter) Then
                Return Nothing
            End If
            Return presenter.TemplateList
        End Get
        Set(ByVal value As TemplatesDataSet)
            TemplatesBindingSource.DataSource = value
            TemplatesBindingSource.DataMember = value.Templates.TableName
            DataNavigator1.DataSource = value
            DataNavigator1.DataMember = value.Templates.TableName
        End Set
    End Property

    Public WriteOnly Property ContactTypeList() As ContactTypesDataSet Implements MPPresenter.ITemplates.ContactTypeList
        Set(ByVal value As ContactTypesDataSet)
            'blank row
            value.ContactTypes.Rows(3).Delete()
            ' Index 3 goes before index 0, so it still names the intended row even if a deletion
            ' takes its row out at once; AcceptChanges then commits both deletions before the
            ' table is bound.
            value.ContactTypes.Rows(0).Delete()
            value.AcceptChanges()

            ContactTypesBindingSource.DataSource = value
            ContactTypesBindingSource.DataMember = value.ContactTypes.TableName
        End Set
    End Property

#End Region

#Region " Private Methods "


    ''' <summary>
    ''' EndEdit first pushes pending edits from the bound controls into the current row; otherwise
    ''' the presenter would save without them.
    ''' </summary>
    Private Sub SaveTemplates()
        'Save Changes to database
        TemplatesBindingSource.EndEdit()
        presenter.SaveTemplates()
    End Sub

    Private Sub DataNavigator1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DataNavigator1.ButtonClick
        Select Case e.Button.ButtonType
            Case DevExpress.XtraEditors.NavigatorButtonType.Append
                TemplatesBindingSource.AddNew()
                ' A BindingSource's AddNew makes the new row (a data view's last) the current one; Mono's leaves the position where it was.
                TemplatesBindingSource.Position = TemplatesBindingSource.Count - 1
                ' Setting the lookup's text to the form's type, such as "SMS", gives the new row
                ' that contact type without the user picking it.
                ContactTypeIDLookUpEdit.Text = Me.MessageType
                ContactTypeIDLookUpEdit.ClosePopup()
            Case DevExpress.XtraEditors.NavigatorButtonType.First
                TemplatesBindingSource.MoveFirst()
            Case DevExpress.XtraEditors.NavigatorButtonType.Last
                TemplatesBindingSource.MoveLast()
            ' The navigator's EndEdit button saves, just as Apply does.
            Case DevExpress.XtraEditors.NavigatorButtonType.EndEdit
                SaveTemplates()
            Case DevExpress.XtraEditors.NavigatorButtonType.Remove
                ' The row leaves the data only when SaveTemplates runs later; the position handler
                ' then recounts the remaining rows.
                TemplatesBindingSource.RemoveCurrent()
            Case DevExpress.XtraEditors.NavigatorButtonType.Prev
                TemplatesBindingSource.MovePrevious()
            Case DevExpress.XtraEditors.NavigatorButtonType.Next
                TemplatesBindingSource.MoveNext()
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveTemplates()
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveTemplates()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only the current row's pending edit is undone; nothing is saved, so changes since the
        ' last save are not written.
        TemplatesBindingSource.CancelEdit()
        Me.Close()
    End Sub

    Private Sub TemplateTextMemoEdit_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TemplateTextMemoEdit.DragDrop
        ' Anything other than text, such as files, is ignored.
        If e.Data.GetDataPresent(GetType(String)) = False Then Exit Sub
        e.Effect = DragDropEffects.Copy

        ''Convert the drop to x,y 
        Dim strText As String

        Dim txt As DevExpress.XtraEditors.MemoEdit = DirectCast(sender, DevExpress.XtraEditors.MemoEdit)
        ' The same sender is cast as a TextEdit to reach its MaskBox, the inner box that holds the
        ' caret and takes the paste.
        Dim txtEdit As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)

        With txtEdit.MaskBox
            strText = CStr(e.Data.GetData(GetType(String)))
            ' The drop point is in screen coordinates; once it is made client-relative, the
            ' character under it becomes the caret, so the text goes in where it was dropped
            ' instead of at the old caret.
            .SelectionStart = .GetCharIndexFromPosition(.PointToClient(New System.Drawing.Point(e.X, e.Y)))
            .SelectionLength = 0
            .Paste(strText)
        End With

    End Sub

    ''' <summary>
    ''' Only text drags show the copy cursor; others are refused before a drop.
    ''' </summary>
    Private Sub TemplateTextMemoEdit_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TemplateTextMemoEdit.DragOver
        If e.Data.GetDataPresent(GetType(String)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    Const EM_CHARFROMPOS As Int32 = &HD7

    Private Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" _
                    (ByVal hWnd As IntPtr, _
                    ByVal wMsg As Int32, _
                    ByVal wParam As Int32, _
                    ByVal lParam As Int32) As Long

    ' In VB6, POINT type is already defined under Windows API.
    ' However, this type is not defined in VB.Net, thus it must
    ' be declared manually
    Private Structure POINTAPI
        Dim X As Int32
        Dim Y As Int32
    End Structure


    'A helper function to quickly calculate the current cursor position within a
    'MemoEdit   

    Public Function TextBoxCursorPos(ByVal txt As DevExpress.XtraEditors.MemoEdit, ByVal X As Int32, ByVal Y As Int32) As Long

        ' Return the character index for the current cursor's position in the text box  
        Dim vsPnt As Point
        vsPnt = Me.TemplateTextMemoEdit.PointToClient(New Point(X, Y)) 'to screen to client coordinates
        ' The point is packed as X in the low 16 bits and Y in the high ones, so (5, 2) gives 5 +
        ' 2 * 65536 = 131077; the And keeps the low 16 bits of the reply.
        Return SendMessageLong(txt.Handle, EM_CHARFROMPOS, 0, (vsPnt.X + vsPnt.Y * &H10000)) And &HFFFF&
    End Function

    Dim p As Point = Point.Empty

    Private Sub TemplateTextMemoEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateTextMemoEdit.TextChanged
        'displaying number of characters in message template for SMS

        If ContactTypeIDLookUpEdit.Text = "SMS" Then
            ' The count is updated only while the lookup reads "SMS"; for other types the label
            ' keeps its last value, hidden.
            Me.lblChrCount.Text = Len(Me.TemplateTextMemoEdit.Text).ToString
        End If


    End Sub

    Private Sub ContactTypeIDLookUpEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContactTypeIDLookUpEdit.EditValueChanged

        ' The count and SMS warning labels show only for SMS templates, and each change of type
        ' updates them.
        If ContactTypeIDLookUpEdit.Text = "SMS" Then
            Me.lblChr.Visible = True
            Me.lblChrCount.Visible = True
            Me.lblSMSWarning.Visible = True
        Else
            Me.lblChr.Visible = False
            Me.lblChrCount.Visible = False
            Me.lblSMSWarning.Visible = False
        End If

    End Sub

#End Region

#Region " Public Methods "

    Public Property Template() As vellaLix.MPBF.TemplatesDataSet.TemplatesRow Implements MPPresenter.ITemplates.Template
        Set(ByVal value As vellaLix.MPBF.TemplatesDataSet.TemplatesRow)
            TemplatesBindingSource.SuspendBinding()
            Dim templateRow As TemplatesRow = value
            TemplatesBindingSource.ResumeBinding()
        End Set
        Get
            ' Ending the edit first makes the row returned hold what the controls show.
            If TemplatesBindingSource.Current Is Nothing Then Return Nothing
            TemplatesBindingSource.EndEdit()
            ' The ID is read from the bound text box, so it is the current row's; CInt throws if
            ' the box is empty.
            Return TemplateList.Templates.FindByTemplateID(CInt(TemplateIDTextBox.Text))
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The presenter, given the click, settles which templates stay default.
    ''' </summary>
    Private Sub DefaultTemplateCheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultTemplateCheckBox.Click
        presenter.CheckDefaults()
    End Sub

    Private Sub Templates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'load template from type clicked
        Dim contactType As Integer
        ' Any other type leaves contactType at 0, so only a row with ContactTypeID 0 would be
        ' selected.
        Select Case Me.MessageType
            Case "Email"
                contactType = 2
            Case "SMS"
                contactType = 3
        End Select

        Dim item As TemplatesRow
        Dim counter As Integer = 0
        ' The counter matches the binding position only while the binding source neither sorts nor
        ' filters, so that table order and list order agree.
        For Each item In TemplateList.Templates
            If item.ContactTypeID = contactType Then
                Template = TemplateList.Templates.FindByTemplateID(item.TemplateID)
                TemplatesBindingSource.CurrencyManager.Position = counter
                Exit For
            End If
            counter += 1
        Next
    End Sub

    ' A merge field pressed in the list is dragged as its text, for TemplateTextMemoEdit_DragDrop to drop.
    Private Sub lstMergeFields_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A press outside any item gives a negative index, and no drag starts.
        Dim index As Integer = lstMergeFields.IndexFromPoint(e.Location)
        If e.Button = MouseButtons.Left AndAlso index >= 0 Then
            ' DoDragDrop returns only when the drop ends or is cancelled.
            lstMergeFields.DoDragDrop(lstMergeFields.GetItemText(index), DragDropEffects.Copy)
        End If
    End Sub

    Private Sub lstMergeFields_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMergeFields.MouseMove

    End Sub

    ''' <summary>
    ''' A new row may be set as default or not, so the box is unlocked before the row arrives and
    ''' the Format handler takes the row's value.
    ''' </summary>
    Private Sub TemplatesBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles TemplatesBindingSource.AddingNew
        DefaultTemplateCheckBox.Enabled = True
    End Sub

    ''' <summary>
    ''' Both events run this handler, because a removal raises only CurrentChanged on Mono.
    ''' </summary>
    Private Sub TemplatesBindingSource_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplatesBindingSource.PositionChanged, TemplatesBindingSource.CurrentChanged
        If IsNothing(TemplateList) Then Exit Sub
        ' A lone template is forced to be the default and locked, so each type always has one.
        ' Select leaves out the templates removed before saving; Mono raises only CurrentChanged for a removal.
        If TemplateList.Templates.Select().Length = 1 Then
            DefaultTemplateCheckBox.Checked = True
            DefaultTemplateCheckBox.Enabled = False
        ElseIf TemplateList.Templates.Select().Length > 1 Then
            DefaultTemplateCheckBox.Enabled = True
        End If

    End Sub
End Class
