''' <summary>
''' Modal dialog that asks for a file name and a document format for saving a letter. The
''' constructor seeds a timestamped default name and a format, taken either from the caller (which
''' then locks the format choice) or from the preferred type in the application settings.
''' DocumentType keeps no value of its own: it reads and writes the radio group's value, so setting
''' it in the constructor already selects a button. On OK, SetValues turns the selected radio value
''' into the type, extension and rich-edit format, then the name is checked and the dialog closes
''' with OK. Cancel clears the name, so callers read the results after the dialog closes.
''' </summary>
Public Class LetterSave

    Dim lClientGUID As Guid


    ''' <summary>
    ''' Passing a DocType other than NotSet fixes the format and disables the format radio group;
    ''' leaving it NotSet lets the user choose, starting from the preferred type.
    ''' </summary>
    Public Sub New(ByVal ClientGUID As Guid, ByVal DefaultFileName As String, Optional ByVal DocType As MPPresenter.ApplicationEnums.DocumentType = MPPresenter.ApplicationEnums.DocumentType.NotSet)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
        'Set the passed Client GUID to the class' private variable

        lClientGUID = ClientGUID

        ' The suffix follows the pattern yyyyMMdd_HHmmss, so a default of "Letter" becomes
        ' "Letter_" followed by the eight-digit date, an underscore and the six-digit time.
        SaveAsFileName = DefaultFileName & "_" & Format(Now, "yyyyMMdd_HHmmss")
        rgrpDocTypeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        If DocType = MPPresenter.ApplicationEnums.DocumentType.NotSet Then
            'get the preferred doctype from the application settings
            Select Case My.MyApplication.LANNEVEL.PreferredDocType.ToLower
                Case "doc"
                    DocumentType = MPPresenter.ApplicationEnums.DocumentType.doc
                    DocumentTypeExtension = ".doc"
                Case "pdf"
                    DocumentType = MPPresenter.ApplicationEnums.DocumentType.pdf
                    DocumentTypeExtension = ".pdf"
                Case "docx"
                    DocumentType = MPPresenter.ApplicationEnums.DocumentType.docx
                    DocumentTypeExtension = ".docx"
                Case "rtf"
                    DocumentType = MPPresenter.ApplicationEnums.DocumentType.rtf
                    DocumentTypeExtension = ".rtf"
                ' Any unrecognised preference falls back to docx.
                Case Else
                    DocumentType = MPPresenter.ApplicationEnums.DocumentType.docx
                    DocumentTypeExtension = ".docx"
            End Select
        Else
            ' In this branch the extension is not set here; SetValues fills it in when OK is
            ' clicked.
            DocumentType = DocType
            rgrpDocType.Enabled = False
        End If
    End Sub

    Public Property SaveAsFileName As String

    Public Property DocumentTypeExtension As String

    Public Property DXDocFormat As DevExpress.XtraRichEdit.DocumentFormat
    Public Property DocumentType As MPPresenter.ApplicationEnums.DocumentType
        Get
            ' With no selection the getter reports NotSet; otherwise the radio value is read as an
            ' integer and cast to the enum.
            If IsNothing(rgrpDocType.EditValue) Then
                Return MPPresenter.ApplicationEnums.DocumentType.NotSet
            Else
                Return CType(CInt(rgrpDocType.EditValue), MPPresenter.ApplicationEnums.DocumentType)
            End If
        End Get
        Set(value As MPPresenter.ApplicationEnums.DocumentType)
            rgrpDocType.EditValue = value
        End Set
    End Property

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Runs before validation, so the type, extension and format are already updated even when
        ' a bad name keeps the dialog open.
        SetValues()

        SaveAsFileName = txtFileName.Text

        ' Only an exactly empty name is rejected here.
        If String.Compare(SaveAsFileName, String.Empty, False) = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter a file name before clicking OK", "No File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Check for invalid filename characters...
        Dim chars As Char() = System.IO.Path.GetInvalidFileNameChars()

        For Each fileChar As Char In chars
            ' The first invalid character found is reported, and the dialog stays open for
            ' correction.
            If SaveAsFileName.Contains(fileChar) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Filename cannot contain the character '{0}'", fileChar), "Invalid Characters found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        ' Clearing the name lets callers tell a cancelled dialog apart from an accepted one.
        SaveAsFileName = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SetValues()
        ' The radio values are 1 for doc, 2 for pdf, 3 for docx and 4 for rtf. No selection
        ' converts to 0, which falls to the docx default.
        Select Case CInt(rgrpDocType.EditValue)
            Case 1
                DocumentType = MPPresenter.ApplicationEnums.DocumentType.doc
                DocumentTypeExtension = ".doc"
                DXDocFormat = DevExpress.XtraRichEdit.DocumentFormat.Doc
            Case 2
                DocumentType = MPPresenter.ApplicationEnums.DocumentType.pdf
                DocumentTypeExtension = ".pdf"
                ' PDF has no rich-edit format counterpart here, so it is left Undefined.
                DXDocFormat = DevExpress.XtraRichEdit.DocumentFormat.Undefined
            Case 3
                DocumentType = MPPresenter.ApplicationEnums.DocumentType.docx
                DocumentTypeExtension = ".docx"
                DXDocFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenXml
            Case 4
                DocumentType = MPPresenter.ApplicationEnums.DocumentType.rtf
                DocumentTypeExtension = ".rtf"
                DXDocFormat = DevExpress.XtraRichEdit.DocumentFormat.Rtf
            Case Else
                DocumentType = MPPresenter.ApplicationEnums.DocumentType.docx
                DocumentTypeExtension = ".docx"
                DXDocFormat = DevExpress.XtraRichEdit.DocumentFormat.OpenXml
        End Select
    End Sub


    Private Sub LetterSave_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Re-selects the constructor's type in the radio group. Selecting the whole name lets the
        ' first keystroke replace the default.
        rgrpDocType.EditValue = CInt(DocumentType)
        txtFileName.EditValue = SaveAsFileName
        txtFileName.SelectAll()
    End Sub
End Class
