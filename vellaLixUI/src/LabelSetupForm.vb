' Lets the user edit a label template and a grid layout (columns, rows, label size, page margins,
' gaps) for a sheet of labels, and hands the results back through public properties. The caller
' sets the properties before showing the form, and the Load handler copies them into the editors,
' replacing non-positive numbers with defaults. Editor changes reach the properties only through
' UpdateValues, which runs from the OK and Save buttons. Every spin-edit change re-runs
' CheckValues to enable or disable OK, and DoSave tells the caller which button wrote the values
' last.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API


Partial Public Class LabelSetupForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only sbSave sets this to True, while btnOK resets it to False, so after the form closes it
    ''' is True only when Save was the last button to write the values.
    ''' </summary>
    Public Property DoSave As Boolean = False

    Private _labelText As String
    ''' <summary>
    ''' Holds the editor's FormattedText, so it keeps markup rather than plain text; LabelPlainText
    ''' carries the plain copy.
    ''' </summary>
    Public Property LabelText As String
        Get
            Return _labelText
        End Get
        Set(value As String)
            _labelText = value
        End Set
    End Property
    Private _labelPlainText As String
    Public Property LabelPlainText As String
        Get
            Return _labelPlainText
        End Get
        Set(value As String)
            _labelPlainText = value
        End Set
    End Property
    Private m_NoOfColumns As Integer
    Private m_NoOfRows As Integer
    Private m_LabelHeight As Integer
    Private m_LabelWidth As Integer
    Private m_PageMarginLeft As Integer
    Private m_PageMarginTop As Integer
    Private m_SpaceHorizontal As Integer
    Private m_SpaceVertical As Integer
    Private m_PageWidth As Integer
    Private m_PageHeight As Integer

    Public Property NoOfColumns As Integer
        Get
            Return m_NoOfColumns
        End Get
        Set(value As Integer)
            m_NoOfColumns = value
        End Set
    End Property

    Public Property NoOfRows As Integer
        Get
            Return m_NoOfRows
        End Get
        Set(value As Integer)
            m_NoOfRows = value
        End Set
    End Property

    Public Property LabelHeight As Integer
        Get
            Return m_LabelHeight
        End Get
        Set(value As Integer)
            m_LabelHeight = value
        End Set
    End Property

    Public Property LabelWidth As Integer
        Get
            Return m_LabelWidth
        End Get
        Set(value As Integer)
            m_LabelWidth = value
        End Set
    End Property

    Public Property PageMarginLeft As Integer
        Get
            Return m_PageMarginLeft
        End Get
        Set(value As Integer)
            m_PageMarginLeft = value
        End Set
    End Property

    Public Property PageMarginTop As Integer
        Get
            Return m_PageMarginTop
        End Get
        Set(value As Integer)
            m_PageMarginTop = value
        End Set
    End Property

    Public Property SpaceHorizontal As Integer
        Get
            Return m_SpaceHorizontal
        End Get
        Set(value As Integer)
            m_SpaceHorizontal = value
        End Set
    End Property

    Public Property SpaceVertical As Integer
        Get
            Return m_SpaceVertical
        End Get
        Set(value As Integer)
            m_SpaceVertical = value
        End Set
    End Property

    Public Property PageWidth As Integer
        Get
            Return m_PageWidth
        End Get
        Set(value As Integer)
            m_PageWidth = value
        End Set
    End Property

    Public Property PageHeight As Integer
        Get
            Return m_PageHeight
        End Get
        Set(value As Integer)
            m_PageHeight = value
        End Set
    End Property


    ''' <summary>
    ''' Copies every editor value into the backing fields. PageWidth and PageHeight are not written
    ''' here and keep whatever the caller assigned.
    ''' </summary>
    Private Sub UpdateValues()
        _labelText = editorLabelText.FormattedText
        _labelPlainText = editorLabelText.PlainText
        m_NoOfColumns = Convert.ToInt32(seNumberOfColumns.EditValue)
        m_NoOfRows = Convert.ToInt32(seNumberOfRows.EditValue)
        m_LabelHeight = Convert.ToInt32(seHeight.EditValue)
        m_LabelWidth = Convert.ToInt32(seWidth.EditValue)
        m_PageMarginLeft = Convert.ToInt32(seLeft.EditValue)
        m_PageMarginTop = Convert.ToInt32(seTop.EditValue)
        m_SpaceHorizontal = Convert.ToInt32(seHorizontal.EditValue)
        m_SpaceVertical = Convert.ToInt32(seVertical.EditValue)
    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        UpdateValues()
        Me.DoSave = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling UpdateValues, so the properties keep the values Load set, defaults
    ''' included, or the values from an earlier Save.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns False only when one of the conversions throws, for example on non-numeric spin-edit
    ''' text; any text that converts enables OK.
    ''' </summary>
    Private Function CheckValues() As Boolean
        Try
            ' Example: left 20, 3 columns of width 50, horizontal gap 5 gives 20 + 150 + 2*5 =
            ' 180.
            Dim dblWidth As Double = Convert.ToDouble(seLeft.Text) + Convert.ToDouble(seNumberOfColumns.Value) * Convert.ToDouble(seWidth.Text) + Convert.ToDouble(seNumberOfColumns.Value - 1) * Convert.ToDouble(seHorizontal.Text)
            ' Uses Convert.ToInt32 on text, so fractional text such as "12.5" in top, height or
            ' vertical throws and makes the check fail, unlike the width line, which parses
            ' doubles.
            Dim dblHeight As Double = Convert.ToInt32(seTop.Text) + seNumberOfRows.Value * Convert.ToInt32(seHeight.Text) + (seNumberOfRows.Value - 1) * Convert.ToInt32(seVertical.Text)
        Catch
            Return False
        End Try
        Return True
    End Function

    Private Sub seNumberOfRows_ValueChanged(sender As System.Object, e As System.EventArgs) Handles seNumberOfRows.ValueChanged, seNumberOfColumns.ValueChanged
        btnOK.Enabled = CheckValues()
    End Sub

    Private Sub seWidth_TextChanged(sender As System.Object, e As System.EventArgs) Handles seLeft.TextChanged, seTop.TextChanged, seWidth.TextChanged, seHeight.TextChanged, seHorizontal.TextChanged, seVertical.TextChanged
        btnOK.Enabled = CheckValues()
    End Sub

    ''' <summary>
    ''' Re-checks whenever the form is activated, so OK reflects the values present when the form is
    ''' first shown.
    ''' </summary>
    Private Sub InsertLabelGroup_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        btnOK.Enabled = CheckValues()
    End Sub

    Private Sub InsertLabelGroup_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' In VB a Nothing string compares equal to "", so an unset LabelText also receives the
        ' default address template. Its plain-text copy is set only in that case.
        If _labelText = "" Then
            _labelText = "{Title} {First Name} {Last Name}" & vbNewLine & "{Address Line 1}" & vbNewLine & "{Address Line 2}" & vbNewLine & "{Suburb} {State/Region} {Postal Code}"
            _labelPlainText = _labelText
        End If
        editorLabelText.FormattedText = _labelText

        ' Any value of zero or less counts as unset and is replaced, so a caller cannot keep a
        ' zero or negative setting; 3 columns by 5 rows of 50 by 30 are the defaults.
        If m_NoOfColumns <= 0 Then
            m_NoOfColumns = 3
        End If
        seNumberOfColumns.EditValue = m_NoOfColumns

        If m_NoOfRows <= 0 Then
            m_NoOfRows = 5
        End If
        seNumberOfRows.EditValue = m_NoOfRows

        If m_LabelHeight <= 0 Then
            m_LabelHeight = 30
        End If
        seHeight.EditValue = m_LabelHeight

        If m_LabelWidth <= 0 Then
            m_LabelWidth = 50
        End If
        seWidth.EditValue = m_LabelWidth

        ' Margins default to 20 and gaps to 5 under the same zero-or-less rule.
        If m_PageMarginLeft <= 0 Then
            m_PageMarginLeft = 20
        End If
        seLeft.EditValue = m_PageMarginLeft

        If m_PageMarginTop <= 0 Then
            m_PageMarginTop = 20
        End If
        seTop.EditValue = m_PageMarginTop

        If m_SpaceHorizontal <= 0 Then
            m_SpaceHorizontal = 5
        End If
        seHorizontal.EditValue = m_SpaceHorizontal

        If m_SpaceVertical <= 0 Then
            m_SpaceVertical = 5
        End If
        seVertical.EditValue = m_SpaceVertical


    End Sub

    Private Sub lbDataFields_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lbDataFields.DoubleClick
        Dim listbox As ListBoxControl = CType(sender, ListBoxControl)
        ' The doubled braces in the format string produce literal braces, so the selected item
        ' Suburb is inserted as {Suburb}, matching the placeholder style of the default template.
        editorLabelText.InsertTextAtCurrentPosition(String.Format("{{{0}}}", listbox.Items(listbox.SelectedIndex)))
    End Sub

    ''' <summary>
    ''' Stores the values and sets DoSave but leaves the form open, so the user can keep editing
    ''' after saving.
    ''' </summary>
    Private Sub sbSave_Click(sender As System.Object, e As System.EventArgs) Handles sbSave.Click
        UpdateValues()
        Me.DoSave = True
    End Sub
End Class
