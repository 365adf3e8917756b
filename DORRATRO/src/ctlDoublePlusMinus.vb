''' <summary>
''' Holds two integers, each mirrored in a child control (ctlLeft, ctlRight), plus a caption shown
''' in lblText. A change in either child is read back into LeftValue or RightValue. Those setters
''' store the number, push it to the child with that child's handler detached, and raise the single
''' EditValueChanged event, so listeners are not told which side changed.
''' </summary>
Public Class ctlDoublePlusMinus
    Public Event EditValueChanged()

    ''' <summary>
    ''' This default never reaches lblText; the label changes only when localCaption is assigned.
    ''' </summary>
    Private _caption As String = "Caption"

    Public Property localCaption() As String
        Get
            localCaption = _caption
        End Get
        Set(ByVal value As String)
            _caption = value
            lblText.Text = _caption
        End Set
    End Property
    Private _leftValue As Integer

    Public Property LeftValue() As Integer
        Get
            LeftValue = _leftValue
        End Get
        Set(ByVal value As Integer)
            ' Detached so that writing ctlLeft.EditValue cannot loop back through
            ' ctlLeft_EditValueChanged into this setter.
            RemoveHandler ctlLeft.EditValueChanged, AddressOf Me.ctlLeft_EditValueChanged
            _leftValue = value
            ctlLeft.EditValue = _leftValue
            RaiseEvent EditValueChanged()
            AddHandler ctlLeft.EditValueChanged, AddressOf Me.ctlLeft_EditValueChanged
        End Set
    End Property

    Private _rightValue As Integer

    Public Property RightValue() As Integer
        Get
            RightValue = _rightValue
        End Get
        Set(ByVal value As Integer)
            RemoveHandler ctlRight.EditValueChanged, AddressOf Me.ctlRight_EditValueChanged
            _rightValue = value
            ctlRight.EditValue = _rightValue
            RaiseEvent EditValueChanged()
            AddHandler ctlRight.EditValueChanged, AddressOf Me.ctlRight_EditValueChanged
        End Set
    End Property

    Private Sub ctlLeft_EditValueChanged() Handles ctlLeft.EditValueChanged
        ' Reads the inner rgrpPlusMinus value rather than ctlLeft.EditValue; it is converted to
        ' Integer when assigned.
        LeftValue = ctlLeft.rgrpPlusMinus.EditValue
    End Sub

    Private Sub ctlRight_EditValueChanged() Handles ctlRight.EditValueChanged
        ' Mirrors the left side; routing through RightValue raises EditValueChanged.
        RightValue = ctlRight.rgrpPlusMinus.EditValue
    End Sub
End Class
