Imports DevExpress.XtraLayout
Imports vellaLix.MPBF.ConsultationDataSet

''' <summary>
''' What the examination panels written like Knee share: the panel hides its consultation fields from
''' the host's customization form and offers itself as a hidden layout item; each field holds the
''' values of one group of the panel's selectors as integers each followed by ";", rewritten on every
''' change (Knee's format). An empty field loads as all zeros.
''' </summary>
Public MustInherit Class FieldPanel
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    ''' <summary>One selector: its control and how to read and write its one or two values.</summary>
    Protected Class PanelItem
        Public Control As Control
        Public GetValues As Func(Of Integer())
        Public SetValues As Action(Of Integer())
    End Class

    Protected hostLayout As LayoutControl
    Protected _consultationRow As ConsultationRow
    Protected _clientName As String
    Protected ReadOnly Fields As New List(Of String)
    Protected ReadOnly Groups As New List(Of List(Of PanelItem))
    Private ReadOnly _flow As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
    Private _loading As Boolean

    Protected Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ParamArray ConsultationFields As String())
        Me.Title = Title
        Me.LayoutItemName = LayoutItemName
        Fields.AddRange(ConsultationFields)
        Controls.Add(_flow)
        AddLabel(Title, True)
        Size = New Size(420, 400)
    End Sub

    Protected Function AddLabel(ByVal text As String, Optional ByVal bold As Boolean = False) As DevExpress.XtraEditors.LabelControl
        Dim label As New DevExpress.XtraEditors.LabelControl With {.Text = text, .AutoSize = True}
        If bold Then label.Font = New Font(Font, FontStyle.Bold)
        _flow.Controls.Add(label)
        Return label
    End Function

    ''' <summary>Adds a selector to the group of field number <paramref name="group"/>.</summary>
    Protected Sub AddItem(ByVal group As Integer, ByVal item As PanelItem)
        While Groups.Count <= group
            Groups.Add(New List(Of PanelItem))
        End While
        Groups(group).Add(item)
        _flow.Controls.Add(item.Control)
    End Sub

    Public Property Title As String Implements IPracticeControl.Title

    Public Property ConsultationField As String Implements IPracticeControl.ConsultationField
        Get
            Return Fields(0)
        End Get
        Set(ByVal value As String)
            If Fields.Count = 0 Then Fields.Add(value) Else Fields(0) = value
        End Set
    End Property

    Public Property LayoutItemName As String Implements IPracticeControl.LayoutItemName

    Public Overridable Sub LoadControl(ByVal ClientLayoutControl As LayoutControl) Implements IPracticeControl.LoadControl
        hostLayout = ClientLayoutControl
        ' Throws if the host layout has no item named after a field, as Knee does.
        For Each field In Fields
            hostLayout.Items.FindByName(field).ShowInCustomizationForm = False
        Next
        Dim item As New LayoutControlItem With {.Name = LayoutItemName}
        hostLayout.HiddenItems.AddRange(New BaseLayoutItem() {item})
        item.Control = Me
        item.Text = LayoutItemName
        item.TextVisible = False
        item.CustomizationFormText = LayoutItemName
    End Sub

    Public Overridable Sub LoadClient(ByRef ClientHistoryRow As vellaLix.MPBF.ClientHistoryDataSet.ClientHistoryRow) Implements IPracticeControl.LoadClient
    End Sub

    Public Overridable Sub LoadConsultation(ByRef ConsultationRow As ConsultationRow, ByRef ClientName As String) Implements IPracticeControl.LoadConsultation
        _consultationRow = ConsultationRow
        _clientName = ClientName
        _loading = True
        Try
            For g = 0 To Groups.Count - 1
                Dim values = _consultationRow.Item(Fields(g)).ToString.Split(";"c)
                Dim k = 0
                For Each item In Groups(g)
                    Dim count = item.GetValues().Length
                    Dim loaded(count - 1) As Integer
                    For j = 0 To count - 1
                        If k < values.Length AndAlso values(k) <> String.Empty Then loaded(j) = CInt(values(k))
                        k += 1
                    Next
                    item.SetValues(loaded)
                Next
            Next
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>Handlers of the selectors' change events call this; it rewrites every field.</summary>
    Protected Sub ValuesChanged()
        If _loading OrElse _consultationRow Is Nothing Then Return
        _consultationRow.BeginEdit()
        For g = 0 To Groups.Count - 1
            Dim s As New System.Text.StringBuilder
            For Each item In Groups(g)
                For Each v In item.GetValues()
                    s.Append(v.ToString).Append(";")
                Next
            Next
            _consultationRow.Item(Fields(g)) = s.ToString
        Next
        Recorded()
        _consultationRow.EndEdit()
    End Sub

    ''' <summary>Called after the fields are written, inside the row's edit, for panels that also keep totals.</summary>
    Protected Overridable Sub Recorded()
    End Sub

    ''' <summary>Nothing to do: the row is updated on every change.</summary>
    Public Overridable Sub Save() Implements IPracticeControl.Save
    End Sub

    Protected Function LeftRightItem(ByVal caption As String) As PanelItem
        Dim c As New ctlLeftRightP4P With {.Caption = caption}
        AddHandler c.EditValueChanged, AddressOf ValuesChanged
        Return New PanelItem With {.Control = c, .GetValues = Function() {c.EditValue}, .SetValues = Sub(v) c.EditValue = v(0)}
    End Function

    Protected Function PlusMinusItem(ByVal caption As String) As PanelItem
        Dim c As New ctlDoublePlusMinus With {.localCaption = caption}
        AddHandler c.EditValueChanged, AddressOf ValuesChanged
        Return New PanelItem With {.Control = c, .GetValues = Function() {c.LeftValue, c.RightValue},
                                   .SetValues = Sub(v)
                                                    c.LeftValue = v(0)
                                                    c.RightValue = v(1)
                                                End Sub}
    End Function

    Protected Function ReflexItem(ByVal caption As String) As PanelItem
        Dim c As New ReflexesBase With {.Title = caption}
        AddHandler c.EditValueChanged, AddressOf ValuesChanged
        Return New PanelItem With {.Control = c, .GetValues = Function() {c.LeftValue, c.RightValue},
                                   .SetValues = Sub(v)
                                                    c.LeftValue = v(0)
                                                    c.RightValue = v(1)
                                                End Sub}
    End Function
End Class

''' <summary>Palpation for pain: left and right tenderness by region (ctlLeftRightP4P: 1 left, 2 right, 3 both).</summary>
Public Class P4P
    Inherits FieldPanel

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)
        MyBase.New(Title, LayoutItemName, ConsultationField)
        For Each area In {"Cervical", "Thoracic", "Lumbar", "Sacroiliac", "Shoulder", "Elbow", "Wrist", "Hip", "Knee", "Ankle"}
            AddItem(0, LeftRightItem(area))
        Next
    End Sub
End Class

''' <summary>Manipulation by spinal segment, left and right: one field for each of the cervical, thoracic and lumbar spine.</summary>
Public Class Spine
    Inherits FieldPanel

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal CervicalField As String, ByVal ThoracicField As String, ByVal LumbarField As String)
        MyBase.New(Title, LayoutItemName, CervicalField, ThoracicField, LumbarField)
        Dim regions = {New With {.Prefix = "C", .Count = 7}, New With {.Prefix = "T", .Count = 12}, New With {.Prefix = "L", .Count = 5}}
        For g = 0 To regions.Length - 1
            For i = 1 To regions(g).Count
                AddItem(g, LeftRightItem(regions(g).Prefix & i))
            Next
        Next
    End Sub
End Class

''' <summary>Deep tendon reflexes graded 0 to 3 on each side (ReflexesBase).</summary>
Public Class Reflexes
    Inherits FieldPanel

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)
        MyBase.New(Title, LayoutItemName, ConsultationField)
        For Each reflex In {"Biceps (C5)", "Brachioradialis (C6)", "Triceps (C7)", "Patellar (L4)", "Achilles (S1)"}
            AddItem(0, ReflexItem(reflex))
        Next
    End Sub
End Class

''' <summary>Lumbar spine and pelvis tests, positive or negative on each side (ctlDoublePlusMinus, as Knee).</summary>
Public Class LSpinePelvis
    Inherits FieldPanel

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)
        MyBase.New(Title, LayoutItemName, ConsultationField)
        For Each test In {"Straight leg raise", "Slump", "FABER", "Gaenslen", "SI compression", "Kemp"}
            AddItem(0, PlusMinusItem(test))
        Next
    End Sub
End Class

''' <summary>Shoulder tests, positive or negative on each side (ctlDoublePlusMinus, as Knee).</summary>
Public Class Shoulder
    Inherits FieldPanel

    Public Sub New(ByVal Title As String, ByVal LayoutItemName As String, ByVal ConsultationField As String)
        MyBase.New(Title, LayoutItemName, ConsultationField)
        For Each test In {"Empty can", "Neer", "Hawkins-Kennedy", "Speed", "Yergason", "Apprehension", "Drop arm"}
            AddItem(0, PlusMinusItem(test))
        Next
    End Sub
End Class
