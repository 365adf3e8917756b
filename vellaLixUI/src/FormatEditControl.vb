''' <summary>
''' The label text editor of the label wizard and the label setup: a rich-text box whose text is read
''' and set as RTF (FormattedText) or as plain text, and which takes merge fields at the caret.
''' </summary>
Public Class FormatEditControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public ReadOnly Property TextEditor As New DevExpress.XtraRichEdit.RichEditControl

    Public Sub New()
        TextEditor.Dock = DockStyle.Fill
        Controls.Add(TextEditor)
    End Sub

    ''' <summary>
    ''' The text as RTF. A label text that was never formatted (the default label) is plain text, and is
    ''' taken as it is.
    ''' </summary>
    Public Property FormattedText As String
        Get
            Return TextEditor.RtfText
        End Get
        Set(ByVal value As String)
            If value IsNot Nothing AndAlso value.StartsWith("{\rtf") Then
                TextEditor.RtfText = value
            Else
                TextEditor.Text = value
            End If
        End Set
    End Property

    Public Property PlainText As String
        Get
            Return TextEditor.Text
        End Get
        Set(ByVal value As String)
            TextEditor.Text = value
        End Set
    End Property

    Public Sub InsertTextAtCurrentPosition(ByVal text As String)
        TextEditor.SelectedText = text
    End Sub

End Class
