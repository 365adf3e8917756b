' Persists one field definition of a custom list: its name, the list it belongs to, and flags that
' choose which inputs come with it (two captioned checkboxes, notes, a date, multiple selection)
' and whether it applies per consult. The owning list is held only as the indexed CustomListGUID
' value, not as an object reference, so callers look fields up by that Guid. AfterConstruction
' resets every option on a newly created field, so each one starts with empty titles and all flags
' off.
Imports System.ComponentModel
Imports DevExpress.Xpo



Namespace Data

    Partial Public Class CustomListField
        Inherits XPLiteObject

        ''' <summary>
        ''' Key(True) together with PersistentAttribute on the private field lets XPO generate the
        ''' Guid and write it to the CustomListFieldGUID column, and the property has no setter.
        ''' </summary>
        <Key(True)> _
        <PersistentAttribute("CustomListFieldGUID")> _
        Private _customListFieldGUID As Guid
        Public ReadOnly Property CustomListFieldGUID As Guid
            Get
                Return _customListFieldGUID
            End Get
        End Property

        Private _customListFieldName As String
        <Size(255)> _
        Public Property CustomListFieldName As String
            Get
                Return _customListFieldName
            End Get
            Set(value As String)
                SetPropertyValue("CustomListFieldName", _customListFieldName, value)
            End Set
        End Property

        Private _perConsult As Boolean = False
        Public Property PerConsult As Boolean
            Get
                Return _perConsult
            End Get
            Set(value As Boolean)
                SetPropertyValue("PerConsult", _perConsult, value)
            End Set
        End Property

        Private _customListGUID As Guid
        ''' <summary>
        ''' The index is non-unique because many fields share one list's Guid, and nothing here
        ''' checks that the Guid names an existing CustomList.
        ''' </summary>
        <Indexed(Unique:=False)>
        Public Property CustomListGUID As Guid
            Get
                Return _customListGUID
            End Get
            Set(value As Guid)
                SetPropertyValue("CustomListGUID", _customListGUID, value)
            End Set
        End Property


        Private _multiSelect As Boolean = False
        Public Property MultiSelect As Boolean
            Get
                Return _multiSelect
            End Get
            Set(value As Boolean)
                SetPropertyValue("MultiSelect", _multiSelect, value)
            End Set
        End Property


        Private _showCheckbox1 As Boolean = False
        Public Property ShowCheckbox1 As Boolean
            Get
                Return _showCheckbox1
            End Get
            Set(value As Boolean)
                SetPropertyValue("ShowCheckbox1", _showCheckbox1, value)
            End Set
        End Property


        Private _showCheckbox2 As Boolean = False
        Public Property ShowCheckbox2 As Boolean
            Get
                Return _showCheckbox2
            End Get
            Set(value As Boolean)
                SetPropertyValue("ShowCheckbox2", _showCheckbox2, value)
            End Set
        End Property

        Private _showNotes As Boolean = False
        Public Property ShowNotes As Boolean
            Get
                Return _showNotes
            End Get
            Set(value As Boolean)
                SetPropertyValue("ShowNotes", _showNotes, value)
            End Set
        End Property


        Private _showDate As Boolean = False
        Public Property ShowDate As Boolean
            Get
                Return _showDate
            End Get
            Set(value As Boolean)
                SetPropertyValue("ShowDate", _showDate, value)
            End Set
        End Property


        ''' <summary>
        ''' Caption for the first checkbox, up to 50 characters, with Checkbox2Title below doing the
        ''' same for the second.
        ''' </summary>
        Private _checkbox1Title As String
        <Size(50)> _
        Public Property Checkbox1Title As String
            Get
                Return _checkbox1Title
            End Get
            Set(value As String)
                SetPropertyValue("Checkbox1Title", _checkbox1Title, value)
            End Set
        End Property

        Private _checkbox2Title As String
        <Size(50)> _
        Public Property Checkbox2Title As String
            Get
                Return _checkbox2Title
            End Get
            Set(value As String)
                SetPropertyValue("Checkbox2Title", _checkbox2Title, value)
            End Set
        End Property


        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Sub New()
            ' Without a session argument the field is bound to Session.DefaultSession.
            MyBase.New(Session.DefaultSession)
        End Sub

        ''' <summary>
        ''' XPO calls AfterConstruction for newly created objects, not for objects loaded from the
        ''' database, so these assignments set the defaults of a fresh field without overwriting
        ''' stored values.
        ''' </summary>
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
            ' Titles start as empty strings rather than Nothing, so a new field never returns
            ' Nothing for them.
            Checkbox1Title = ""
            Checkbox2Title = ""

            ' The flags already default to False through their initializers, and assigning them
            ' again sends each one through SetPropertyValue.
            ShowCheckbox1 = False
            ShowCheckbox2 = False
            ShowDate = False
            ShowNotes = False

            MultiSelect = False
            PerConsult = False
        End Sub

    End Class

End Namespace
