''' <summary>
''' Exposes a left and a right child control's integer edit values as LeftValue and RightValue, and
''' relays a change on either side as one EditValueChanged event. A child's change handler feeds the
''' value into the matching setter, which writes it back and raises the event.
''' </summary>
Public Class ReflexesBase

#Region " Constructors "

  Public Sub New()

    InitializeComponent()

  End Sub


#End Region

#Region " Property "

  ' Implements 'left' property.
  Public Event EditValueChanged()
  Public Property LeftValue As Integer
    Get
      Return Ctl0123_Left.EditValue
    End Get

    Set(ByVal value As Integer)
      ' The handler is detached while the child is written so the write cannot re-enter this
      ' setter through the child's own change event.
      RemoveHandler Ctl0123_Left.EditValueChanged, AddressOf Ctl0123_Left_EditValueChanged
      Ctl0123_Left.EditValue = value
      RaiseEvent EditValueChanged()
      AddHandler Ctl0123_Left.EditValueChanged, AddressOf Ctl0123_Left_EditValueChanged
    End Set
  End Property
  Private Sub Ctl0123_Left_EditValueChanged() Handles Ctl0123_Left.EditValueChanged
    ' Reads the child's radio group and routes it through the setter, so the outer event fires.
    LeftValue = CInt(Me.Ctl0123_Left.rgrp0123.EditValue)
  End Sub

  ' Implements 'right' property.
  Public Property RightValue As Integer
    Get
      Return Ctl0123_Right.EditValue
    End Get
    Set(ByVal value As Integer)
      RemoveHandler Ctl0123_Right.EditValueChanged, AddressOf Ctl0123_Right_EditValueChanged
      Ctl0123_Right.EditValue = value
      RaiseEvent EditValueChanged()
      AddHandler Ctl0123_Right.EditValueChanged, AddressOf Ctl0123_Right_EditValueChanged
    End Set
  End Property
  Private Sub Ctl0123_Right_EditValueChanged() Handles Ctl0123_Right.EditValueChanged
    RightValue = CInt(Me.Ctl0123_Right.rgrp0123.EditValue)
  End Sub

  ' Implements 'Title' property for text displayed in title-label.
  Private _title As String = "Title"
  Public Property Title As String
    Get
      Return _title
    End Get
    Set(ByVal value As String)
      _title = value
      ' Keeps the title label in step with the stored text.
      LabelControl1.Text = _title
    End Set
  End Property

#End Region

End Class
