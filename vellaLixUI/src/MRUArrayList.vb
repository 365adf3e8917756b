''' <summary>
''' The records (clients or transactions) last opened, listed in a panel of the main window with the most
''' recent on top: one AppMenuFileLabel each, at most the given number unless pinned. An entry is given as
''' "GUID|text|pinned|transaction type" (the last two may be left out or empty).
''' </summary>
Public Class MRUArrayList
    Inherits ArrayList

    Private ReadOnly _panel As Control
    Private ReadOnly _pinnedImage As Image
    Private ReadOnly _unpinnedImage As Image
    Private ReadOnly _maxCount As Integer

    ''' <summary>
    ''' An entry's text was clicked (the sender is its AppMenuFileLabel).
    ''' </summary>
    Public Event LabelClicked As EventHandler

    Public Sub New(ByVal panel As DevExpress.XtraEditors.PanelControl, ByVal pinnedImage As Image, ByVal unpinnedImage As Image, ByVal maxCount As Integer)
        _panel = panel
        _pinnedImage = pinnedImage
        _unpinnedImage = unpinnedImage
        _maxCount = maxCount
    End Sub

    ''' <summary>
    ''' Puts the entry on top. An entry of the same record already listed moves there, its pin kept; past the
    ''' limit the oldest entries that are not pinned leave the list.
    ''' </summary>
    Public Sub InsertElement(ByVal element As String)
        Dim parts() As String = element.Split("|"c)
        Dim text As String = If(parts.Length > 1, parts(1), "")
        Dim pinned As Boolean
        If parts.Length > 2 Then Boolean.TryParse(parts(2), pinned)

        Dim label As AppMenuFileLabel = Labels.FirstOrDefault(Function(l) CStr(l.Tag) = parts(0))
        If label Is Nothing Then
            label = New AppMenuFileLabel(text, parts(0), If(parts.Length > 3, parts(3), ""), pinned, _pinnedImage, _unpinnedImage)
            AddHandler label.LabelClick, Sub(sender, e) RaiseEvent LabelClicked(sender, e)
        Else
            Remove(label)
            If text <> "" Then label.Text = text
            label.Checked = pinned OrElse label.Checked
        End If
        Insert(0, label)

        For i As Integer = Count - 1 To 0 Step -1
            If Count <= _maxCount Then Exit For
            If Not CType(Item(i), AppMenuFileLabel).Checked Then RemoveAt(i)
        Next
        ShowLabels()
    End Sub

    ''' <summary>
    ''' Takes the entry of the record with this GUID off the list.
    ''' </summary>
    Public Sub RemoveElement(ByVal guid As String)
        Remove(Labels.FirstOrDefault(Function(l) CStr(l.Tag) = guid))
        ShowLabels()
    End Sub

    Public Function GetLabelGUID(ByVal text As String) As String
        Dim label As AppMenuFileLabel = LabelOf(text)
        Return If(label Is Nothing, String.Empty, CStr(label.Tag))
    End Function

    Public Function GetLabelChecked(ByVal text As String) As Boolean
        Dim label As AppMenuFileLabel = LabelOf(text)
        Return label IsNot Nothing AndAlso label.Checked
    End Function

    Public Function GetTransactionType(ByVal text As String) As String
        Dim label As AppMenuFileLabel = LabelOf(text)
        Return If(label Is Nothing, String.Empty, label.TransactionType)
    End Function

    Private ReadOnly Property Labels As IEnumerable(Of AppMenuFileLabel)
        Get
            Return Me.Cast(Of AppMenuFileLabel)()
        End Get
    End Property

    Private Function LabelOf(ByVal text As String) As AppMenuFileLabel
        Return Labels.FirstOrDefault(Function(l) l.Text = text)
    End Function

    ''' <summary>
    ''' The panel shows the list's labels, one under the other, in the list's order.
    ''' </summary>
    Private Sub ShowLabels()
        _panel.SuspendLayout()
        For Each gone As AppMenuFileLabel In _panel.Controls.OfType(Of AppMenuFileLabel)().Where(Function(l) Not Contains(l)).ToList()
            gone.Dispose()
        Next
        For i As Integer = 0 To Count - 1
            Dim label As AppMenuFileLabel = CType(Item(i), AppMenuFileLabel)
            label.SetBounds(0, i * label.Height, _panel.ClientSize.Width, label.Height)
            label.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            If label.Parent Is Nothing Then _panel.Controls.Add(label)
        Next
        _panel.ResumeLayout()
    End Sub

End Class
