''' <summary>
''' One entry of a recent-items list (MRUArrayList): the record's text, which opens it when clicked, and a
''' pin that keeps the entry in the list. Tag holds the record's GUID; ToolTip ends with the transaction type.
''' </summary>
Public Class AppMenuFileLabel
    Inherits UserControl

    Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .AutoEllipsis = True, .Cursor = Cursors.Hand, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly _pin As New PictureBox With {.Dock = DockStyle.Right, .Width = 20, .SizeMode = PictureBoxSizeMode.CenterImage, .Cursor = Cursors.Hand}
    Private ReadOnly _toolTip As New ToolTip
    Private ReadOnly _pinnedImage As Image
    Private ReadOnly _unpinnedImage As Image
    Private _checked As Boolean
    Private _toolTipText As String = ""

    Public Event LabelClick As EventHandler

    Public Sub New(ByVal text As String, ByVal guid As String, ByVal transactionType As String, ByVal pinned As Boolean, ByVal pinnedImage As Image, ByVal unpinnedImage As Image)
        _pinnedImage = pinnedImage
        _unpinnedImage = unpinnedImage
        Height = 20
        Controls.Add(_label)
        Controls.Add(_pin)
        Me.Text = text
        Tag = guid
        Me.TransactionType = transactionType
        ToolTip = If(String.IsNullOrEmpty(transactionType), text, text & " - " & transactionType)
        Checked = pinned
        AddHandler _label.Click, Sub(sender, e) RaiseEvent LabelClick(Me, EventArgs.Empty)
        AddHandler _pin.Click, Sub(sender, e) Checked = Not Checked
    End Sub

    Public Overrides Property Text As String
        Get
            Return _label.Text
        End Get
        Set(ByVal value As String)
            _label.Text = value
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return _toolTipText
        End Get
        Set(ByVal value As String)
            _toolTipText = value
            _toolTip.SetToolTip(_label, value)
        End Set
    End Property

    ''' <summary>
    ''' Pinned: the entry stays in the list however many newer ones come.
    ''' </summary>
    Public Property Checked As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            _checked = value
            _pin.Image = If(value, _pinnedImage, _unpinnedImage)
        End Set
    End Property

    Friend Property TransactionType As String

    Public Overrides Function ToString() As String
        Return Text
    End Function

End Class
