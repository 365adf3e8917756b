' Loads message templates and contact types for a templates view and saves template edits back.
' Construction fills both lists at once, keeps only templates whose contact type matches the
' view's MessageType, and selects the first as the current template. SaveTemplates pushes the
' shared _templateList through the same adapter that filled it. CheckDefaults keeps one default
' per contact type.
Imports vellaLix
Imports vellaLix.MPBF
Public Class TemplatePresenter

    Private _view As ITemplates

    Private _templateList As TemplatesDataSet
    Private _contactTypesList As ContactTypesDataSet
    Private _templatesDataAdapter As ITemplatesDataAdapter

    Sub New(ByVal view As ITemplates)
        Me.New(view, New TemplatesDataSet, New ContactTypesDataSet)
    End Sub

    ''' <summary>
    ''' Init runs last, after the adapter and both datasets are assigned, because GetTemplates and
    ''' GetContactTypes use them.
    ''' </summary>
    Private Sub New(ByVal view As ITemplates, ByVal TemplatesList As TemplatesDataSet, ByVal ContactTypeList As ContactTypesDataSet)
        _view = view
        _templateList = TemplatesList
        _templatesDataAdapter = MPBF.DataAdapterFactory.GetTemplatesDataAdapter
        _contactTypesList = ContactTypeList
        Init()


    End Sub
    Private Sub Init()
        GetTemplates()
        GetContactTypes()
    End Sub
    Private Sub GetTemplates()
        _templatesDataAdapter.Fill(_templateList)
        Dim ContactTypeID As Integer
        ' Any MessageType other than Email or SMS leaves ContactTypeID at 0, so every template
        ' with a nonzero contact type is removed.
        Select Case _view.MessageType
            Case "Email"
                ContactTypeID = ApplicationEnums.ContactType.Email
            Case "SMS"
                ContactTypeID = ApplicationEnums.ContactType.SMS
            Case Else
                'templates only in Email or SMS
        End Select
        For Each row As TemplatesDataSet.TemplatesRow In _templateList.Templates
            If row.ContactTypeID <> ContactTypeID Then
                row.Delete()
            End If
        Next
        ' AcceptChanges discards the marked deletions, so hidden templates are dropped only from
        ' memory. A later SaveTemplates does not delete them from the database.
        _templateList.AcceptChanges()
        _view.TemplateList = _templateList
        ' With no matching templates, the view gets Nothing as its current template.
        _view.Template = If(_templateList.Templates.Rows.Count > 0, _templateList.Templates(0), Nothing)

    End Sub


    Private Sub GetContactTypes()

        Dim _contactTypeDataAdapter As IContactTypesDataAdapter
        _contactTypeDataAdapter = DataAdapterFactory.GetContactTypesDataAdapter

        _contactTypeDataAdapter.Fill(_contactTypesList)

        _view.ContactTypeList = _contactTypesList
    End Sub


    Public Sub SaveTemplates()
        _templatesDataAdapter.Update(_templateList)
    End Sub

    Public Property TemplateList() As TemplatesDataSet
        Get
            Return _templateList
        End Get
        Set(ByVal value As TemplatesDataSet)
            _templateList = value
        End Set
    End Property

    Public Sub CheckDefaults()
        Dim dr As TemplatesDataSet.TemplatesRow
        ' Runs only when the view's current template is marked default. It then clears the flag on
        ' every other non-deleted template of the same contact type.
        If _view.Template.DefaultTemplate() Then

            For Each dr In _templateList.Templates
                If (dr.RowState <> System.Data.DataRowState.Deleted) AndAlso (dr IsNot _view.Template) AndAlso (dr.ContactTypeID = _view.Template.ContactTypeID) Then
                    dr.DefaultTemplate() = False
                End If
            Next
        End If
    End Sub
End Class
