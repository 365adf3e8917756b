' Persists a named custom list with an XPO-generated Guid key, a description of up to 255
' characters and a flag that marks it as a system list. CustomListField and CustomListItem rows
' refer to it through plain CustomListGUID columns rather than an XPO association, so it has no
' collection property.
Imports System.ComponentModel
Imports DevExpress.Xpo

Namespace Data

    Public Partial Class CustomList
        Inherits XPLiteObject

        ''' <summary>
        ''' The key is kept in a private field mapped to the CustomListGUID column and exposed
        ''' read-only, so only XPO sets it.
        ''' </summary>
        <Key(True)> _
        <PersistentAttribute("CustomListGUID")> _
        Private _customListGUID As Guid
        Public ReadOnly Property CustomListGUID As Guid
            Get
                Return _customListGUID
            End Get
        End Property

        Private _customListDescription As String

        <Size(255)> _
        Public Property CustomListDescription As String
            Get
                Return _customListDescription
            End Get
            Set(value As String)
                SetPropertyValue("CustomListDescription", _customListDescription, value)
            End Set
        End Property

        ''' <summary>
        ''' Starts as False, so a new list is not a system list unless a caller sets this.
        ''' </summary>
        Private _systemList As Boolean = False
        Public Property SystemList As Boolean
            Get
                Return _systemList
            End Get
            Set(value As Boolean)
                SetPropertyValue("SystemList", _systemList, value)
            End Set

        End Property

        Public Sub New()
            MyBase.New()

        End Sub

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        Public Overrides Sub AfterConstruction()

            MyBase.AfterConstruction()
        End Sub

    End Class

End Namespace
