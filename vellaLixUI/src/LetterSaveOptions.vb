' Shows a save dialog that collects a file name, a save option and, when the caller passes a type
' other than doc, pdf or docx, a document format. The format defaults to the application's
' preferred type. The caller reads SaveAsFileName, SaveToClientRecord and DocumentType after the
' dialog closes with OK. With an empty client GUID, the load handler disables the first save
' option and selects the second. Picking the SaveAsPDF option disables the format choice.
Imports vellaLix.MPPresenter.ApplicationEnums
Imports System.IO

Public Class LetterSaveOptions

    Private lClientGUID As Guid
    Public Sub New(ClientGUID As Guid, DocType As DocumentType)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
        lClientGUID = ClientGUID
        ' Writing DocumentType sets rgrpDocType, so the group starts on the caller's type. For
        ' other types, the preferred type below replaces that value.
        Me.DocumentType = DocType

        Select Case DocType
            Case DocumentType.doc,
                 DocumentType.pdf,
                 DocumentType.docx
            ' Only here is the format group made visible. For example, "PDF" lowercases to "pdf"
            ' and selects pdf, while an unrecognised value falls back to doc.
            Case Else
                Me.rgrpDocTypeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Dim sDocType As String = My.MyApplication.LANNEVEL.PreferredDocType
                Dim lDocType As String = sDocType.ToLower
                Select Case lDocType
                    Case "doc"
                        rgrpDocType.EditValue = DocumentType.doc
                    Case "pdf"
                        rgrpDocType.EditValue = DocumentType.pdf
                    Case "docx"
                        rgrpDocType.EditValue = DocumentType.docx
                    Case Else
                        rgrpDocType.EditValue = DocumentType.doc
                End Select
        End Select
    End Sub

    ReadOnly Property SaveToClientRecord As ClientDocumentSaveOptions
        Get
            Return rgrpSaveOptions.EditValue
        End Get
    End Property

    Private _saveAsFileName As String
    Property SaveAsFileName As String
        Get
            Return _saveAsFileName
        End Get
        Set(ByVal strData As String)
            _saveAsFileName = strData
        End Set
    End Property

    Public Property DocumentType As DocumentType
        Get
            ' Returns notset while nothing is selected, so callers never get Nothing back as the
            ' type.
            If IsNothing(rgrpDocType.EditValue) Then Return MPPresenter.ApplicationEnums.DocumentType.notset
            Return rgrpDocType.EditValue
        End Get
        Set(value As DocumentType)
            rgrpDocType.EditValue = value
        End Set
    End Property


    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        SaveAsFileName = txtFileName.Text
        ' Only an exactly empty name is rejected, so a name made only of spaces passes.
        If String.Compare(SaveAsFileName, String.Empty) = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please enter a file name before clicking OK",
                        "No File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Else
            Dim c As Char
            ' Stops at the first invalid character found. For "a/b" it reports '/' and leaves the
            ' dialog open for correction.
            For Each c In Path.GetInvalidFileNameChars
                If SaveAsFileName.Contains(c) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Filename cannot contain the character '" & c & "'",
                            "Invalid Characters found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Next
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cleared so that a cancelled dialog reports no file name.
        SaveAsFileName = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LetterSaveOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not IsNothing(lClientGUID) Then
            ' Any non-empty GUID returns here and keeps the option defaults. Only an empty GUID
            ' reaches the disabling code.
            If Not System.Guid.Empty.Equals(lClientGUID) Then Return
        End If
        rgrpSaveOptions.Properties.Items(0).Description = "Save to Client record disabled - no Client selected"
        rgrpSaveOptions.Properties.Items(0).Enabled = False
        rgrpSaveOptions.EditValue = rgrpSaveOptions.Properties.Items(1).Value
    End Sub

    Private Sub rgrpSaveOptions_EditValueChanged(sender As Object, e As EventArgs) Handles rgrpSaveOptions.EditValueChanged
        ' SaveSOnly and notset leave the format group's enabled state as it was. Every option
        ' other than SaveAsPDF, SaveOnly and notset re-enables it.
        Select Case CType(rgrpSaveOptions.EditValue, ClientDocumentSaveOptions)
            Case ClientDocumentSaveOptions.SaveAsPDF
                rgrpDocType.Enabled = False

            Case ClientDocumentSaveOptions.SaveOnly,
                 ClientDocumentSaveOptions.notset

            Case Else
                rgrpDocType.Enabled = True
        End Select
    End Sub
End Class
