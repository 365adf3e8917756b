''' <summary>
''' Contract letting a caller close a client-merge view's form.
''' </summary>
Public Interface IClientMerger
    Sub CloseForm()
End Interface
