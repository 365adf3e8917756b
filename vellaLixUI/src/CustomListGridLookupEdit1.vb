' Shows and edits one custom list field's stored value for a single client or consultation. The
' constructor opens two units of work: one loads the field's list items into ddItemList, and the
' other loads the matching CustomListValue rows into the grid lookup. The Load handler reads the
' same field to set which columns show and what their captions are, so the field must already be
' stored. The control disposes both units of work when it is disposed.
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.Data.Filtering
Imports vellaLix.Data
Public Class CustomListGridLookupEdit1

    Sub New(ByVal Field As CustomListField, ByVal lookupGuid As Guid, ByVal ClientOrConsultValue As ClientOrConsult)
        InitializeComponent()
        FieldToLinkTo = Field
        LookupGUID = lookupGuid
        Dim uow As UnitOfWork = New UnitOfWork
        _uowItems = uow
        ' The criteria text keeps only items whose CustomListGUID matches the linked field's list,
        ' with the GUID placed inside quotes.
        Dim itemCollection As XPCollection(Of CustomListItem) = New XPCollection(Of CustomListItem)(uow, CriteriaOperator.Parse("CustomListGUID = '" & FieldToLinkTo.CustomListGUID.ToString & "'"))
        ddItemList.DataSource = itemCollection

        _uowCLV = New UnitOfWork
        ' Any ClientOrConsult value other than these two leaves _customListValue as Nothing, so
        ' the grid lookup gets no rows.
        Select Case ClientOrConsultValue
            Case ClientOrConsult.Client
                _customListValue = New XPCollection(Of CustomListValue)(_uowCLV, CriteriaOperator.Parse("ClientGUID = '" & lookupGuid.ToString & "' AND CustomListFieldGUID = '" & FieldToLinkTo.CustomListFieldGUID.ToString & "'"))
                ' If no value exists yet for this owner and field, one is created and added so the
                ' grid has a row to edit. This branch keys it by ClientGUID, and the Consult
                ' branch keys it by ConsultationGUID.
                If _customListValue.Count = 0 Then
                    Dim customListfieldValue As New CustomListValue
                    customListfieldValue.ClientGUID = lookupGuid
                    customListfieldValue.CustomListFieldGUID = FieldToLinkTo.CustomListFieldGUID
                    _customListValue.Add(customListfieldValue)
                End If
            Case ClientOrConsult.Consult
                _customListValue = New XPCollection(Of CustomListValue)(_uowCLV, CriteriaOperator.Parse("ConsultationGUID = '" & lookupGuid.ToString & "' AND CustomListFieldGUID = '" & FieldToLinkTo.CustomListFieldGUID.ToString & "'"))
                If _customListValue.Count = 0 Then
                    Dim customListfieldValue As New CustomListValue
                    customListfieldValue.ConsultationGUID = lookupGuid
                    customListfieldValue.CustomListFieldGUID = FieldToLinkTo.CustomListFieldGUID
                    _customListValue.Add(customListfieldValue)
                End If
        End Select

        GridLookUpEdit1.Properties.DataSource = _customListValue
    End Sub
    Private _customListValue As XPCollection(Of CustomListValue)
    Private FieldToLinkTo As CustomListField
    Private _uowItems As UnitOfWork

    ''' <summary>
    ''' Each unit of work is checked for Nothing before disposal because _uowCLV is a public
    ''' property that outside code can set.
    ''' </summary>
    Private Sub CustomListGridLookupEdit1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _uowItems IsNot Nothing Then _uowItems.Dispose()
        If _uowCLV IsNot Nothing Then _uowCLV.Dispose()
    End Sub

    Public Property _uowCLV As UnitOfWork

    Private Sub CustomListGridLookupEdit1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Columns are looked up by persistent property name, so the view must contain columns with
        ' those names or this line fails.
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueCheckbox1.PropertyName).Visible = FieldToLinkTo.ShowCheckbox1
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueCheckbox2.PropertyName).Visible = FieldToLinkTo.ShowCheckbox2
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueCheckbox1.PropertyName).Caption = FieldToLinkTo.Checkbox1Title
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueCheckbox2.PropertyName).Caption = FieldToLinkTo.Checkbox2Title
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueDate.PropertyName).Visible = FieldToLinkTo.ShowDate
        GridLookUpEdit1View.Columns(CustomListValue.Fields.ValueNotes.PropertyName).Visible = FieldToLinkTo.ShowNotes
        GridLookUpEdit1View.Columns(CustomListValue.Fields.CustomListItemGUID.PropertyName).Caption = FieldToLinkTo.CustomListFieldName
    End Sub

    Public Property LookupGUID As Guid
End Class
