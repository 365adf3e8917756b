Imports DevExpress.XtraEditors.Controls

''' <summary>
''' The ATAPS "Language at Home" picker, written like its siblings (ATAPS_eng_level, ATAPS_education): a combo whose item
''' values equal their captions. Another language's name goes in the separate lang_other field.
''' </summary>
Public Class ATAPS_lang_at_home
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ImageComboBoxEdit1 As New DevExpress.XtraEditors.ImageComboBoxEdit()

    Public Sub New()
        ImageComboBoxEdit1.Dock = DockStyle.Fill
        ImageComboBoxEdit1.Properties.Items.AddRange(New ImageComboBoxItem() {New ImageComboBoxItem("English", "English", -1), New ImageComboBoxItem("Other", "Other", -1), New ImageComboBoxItem("Unknown", "Unknown", -1)})
        Controls.Add(ImageComboBoxEdit1)
        Size = New Size(150, 25)
    End Sub

    Public Property EditValue As String
        Get
            ' Nothing chosen returns an empty string, so callers never receive Nothing.
            If IsNothing(ImageComboBoxEdit1.EditValue) Then Return String.Empty
            Return CStr(ImageComboBoxEdit1.EditValue)
        End Get
        Set(ByVal value As String)
            ImageComboBoxEdit1.EditValue = value
        End Set
    End Property
End Class
