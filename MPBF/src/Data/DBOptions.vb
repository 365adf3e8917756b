' Persists named settings as pairs of strings, each row holding an option name and its value, both
' sized to 50 characters. Rows are created through the session constructors, which can set the
' name and value at construction. They are found with criteria built from the shared Fields
' operands, for example by comparing Fields.DBOption with a wanted name.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System
Imports System.ComponentModel

Namespace Data
    Public Class DBOptions
        Inherits XPLiteObject

        Private fDBOptionID As Integer
        <Key(True)>
        Public Property DBOptionID() As Integer
            Get
                Return fDBOptionID
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("DBOptionID", fDBOptionID, value)

            End Set
        End Property

        Private fDBOption As String
        ''' <summary>
        ''' Size(50) sets the column length to 50 characters. DBOptionValue uses the same limit, so
        ''' longer settings need a wider column.
        ''' </summary>
        <Size(50)>
        Public Property DBOption() As String
            Get
                Return fDBOption
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DBOption", fDBOption, value)

            End Set
        End Property

        Private fDBOptionValue As String
        <Size(50)>
        Public Property DBOptionValue() As String
            Get
                Return fDBOptionValue
            End Get
            Set(ByVal value As String)
                SetPropertyValue("DBOptionValue", fDBOptionValue, value)

            End Set
        End Property


        Public Sub New(ByVal session As Session)
            MyBase.New(session)

        End Sub

        ''' <summary>
        ''' Writes the backing fields directly, which skips SetPropertyValue and raises no change
        ''' notification. The object is new, so XPO still inserts all of its persistent members when
        ''' it is saved.
        ''' </summary>
        Public Sub New(ByVal session As Session, ByVal dbOption As String, ByVal dbOptionValue As String)
            MyBase.New(session)
            Me.fDBOption = dbOption
            Me.fDBOptionValue = dbOptionValue
        End Sub

        ''' <summary>
        ''' The key goes through the property setter and so through SetPropertyValue. The name and
        ''' value go straight into the backing fields, as in the two-value constructor.
        ''' </summary>
        Public Sub New(ByVal session As Session, ByVal _dboptionid As Integer, ByVal dbOption As String, ByVal dbOptionValue As String)
            MyBase.New(session)
            DBOptionID = _dboptionid
            Me.fDBOption = dbOption
            Me.fDBOptionValue = dbOptionValue
        End Sub

        Public Sub New()
            MyBase.New(Session.DefaultSession)
        End Sub
        ''' <summary>
        ''' No defaults are set for new objects, so DBOption and DBOptionValue stay Nothing unless a
        ''' constructor or caller assigns them.
        ''' </summary>
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()

        End Sub


        Private Shared _Fields As FieldsClass
        ''' <summary>
        ''' Lazily creates one shared root FieldsClass, and every later access returns that same
        ''' instance.
        ''' </summary>
        Public Shared ReadOnly Property Fields() As FieldsClass
            Get
                If Object.ReferenceEquals(_Fields, Nothing) Then
                    _Fields = New FieldsClass()
                End If
                Return _Fields
            End Get
        End Property



        Public Class FieldsClass
            Inherits DevExpress.Xpo.PersistentBase.FieldsClass
            Public Sub New()
            End Sub
            Public Sub New(ByVal propertyName As String)
                MyBase.New(propertyName)
            End Sub

            Public ReadOnly Property DBOptionID() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBOptionID"))
                End Get
            End Property
            Public ReadOnly Property DBOption() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBOption"))
                End Get
            End Property
            Public ReadOnly Property DBOptionValue() As OperandProperty
                Get
                    Return New OperandProperty(GetNestedName("DBOptionValue"))
                End Get
            End Property

        End Class

    End Class

End Namespace
