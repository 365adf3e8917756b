''' <summary>
''' Exposes a message type, a template list and a selected row; contact types can only be assigned.
''' </summary>
Public Interface ITemplates
    Property MessageType As String
    Property TemplateList As MPBF.TemplatesDataSet
    WriteOnly Property ContactTypeList As MPBF.ContactTypesDataSet
    Property Template As MPBF.TemplatesDataSet.TemplatesRow
End Interface
