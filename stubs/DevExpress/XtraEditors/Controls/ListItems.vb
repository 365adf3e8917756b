' Stand-in for DevExpress.XtraEditors.Controls list items: lookup columns, image combo items, combo and checked list items.
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal width As Integer, ByVal caption As String)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer)
            Me.New(fieldName, width, caption)
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment)
            Me.New(fieldName, caption)
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment, ByVal sortOrder As ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment, ByVal sortOrder As ColumnSortOrder, ByVal allowSort As DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment, sortOrder)
            Me.AllowSort = allowSort
        End Sub

        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As ColumnSortOrder
        Public Property AllowSort As DefaultBoolean
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotificationCollection(Of LookUpColumnInfo)

        Public Overloads Sub AddRange(ByVal columns As LookUpColumnInfo())
            MyBase.AddRange(columns)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) c.FieldName = fieldName)
            End Get
        End Property
    End Class

    Public Class ComboBoxItem
        Public Property Value As Object
    End Class

    Public Class ImageComboBoxItem
        Inherits ComboBoxItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal description As String, ByVal value As Object, ByVal imageIndex As Integer)
            Me.Description = description
            Me.Value = value
            Me.ImageIndex = imageIndex
        End Sub

        Public Property Description As String = ""
        Public Property ImageIndex As Integer = -1

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits NotificationCollection(Of ImageComboBoxItem)

        Public Overloads Sub AddRange(ByVal items As ImageComboBoxItem())
            MyBase.AddRange(items)
        End Sub
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotificationCollection(Of Object)

        Public Overloads Sub AddRange(ByVal items As Object())
            MyBase.AddRange(items)
        End Sub

        Public Overloads Sub AddRange(ByVal items As System.Collections.ICollection)
            MyBase.AddRange(items.Cast(Of Object)())
        End Sub
    End Class

    Public Class CheckedListBoxItem
        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String, ByVal checkState As CheckState, ByVal enabled As Boolean)
            Me.New(value, description)
            Me.CheckState = checkState
            Me.Enabled = enabled
        End Sub

        Public Sub New(ByVal value As Object, ByVal checkState As CheckState)
            Me.Value = value
            Me.CheckState = checkState
        End Sub

        Public Sub New(ByVal value As Object, ByVal isChecked As Boolean)
            Me.Value = value
            CheckState = If(isChecked, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
        End Sub

        Private _description As String
        Private _checkState As CheckState

        Public Property Value As Object

        ' A state set in code shows in the list the item is in.
        Friend Event CheckStateChanged As EventHandler

        Public Property CheckState As CheckState
            Get
                Return _checkState
            End Get
            Set(ByVal value As CheckState)
                _checkState = value
                RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' The text shown for the item: its value's text unless a description was given.
        Public Property Description As String
            Get
                Return If(_description, If(Value Is Nothing, "", Value.ToString()))
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property
        Public Property Enabled As Boolean = True

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits NotificationCollection(Of CheckedListBoxItem)

        Public Overloads Sub AddRange(ByVal items As CheckedListBoxItem())
            MyBase.AddRange(items)
        End Sub

        Public Overloads Sub Add(ByVal value As Object)
            MyBase.Add(If(TypeOf value Is CheckedListBoxItem, CType(value, CheckedListBoxItem), New CheckedListBoxItem(value)))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal isChecked As Boolean)
            MyBase.Add(New CheckedListBoxItem(value, isChecked))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal description As String)
            MyBase.Add(New CheckedListBoxItem(value, description))
        End Sub

        Public Overloads Sub Add(ByVal value As Object, ByVal description As String, ByVal checkState As CheckState, ByVal enabled As Boolean)
            MyBase.Add(New CheckedListBoxItem(value, description, checkState, enabled))
        End Sub
    End Class
End Namespace
