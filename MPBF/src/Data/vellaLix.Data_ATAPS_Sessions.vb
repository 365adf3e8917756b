' Defines a persistent record of one session's therapy details: two GUID links, a copayment
' amount, a set of Boolean treatment flags, free-text "other" entries, and size-limited modality
' and type strings. Every property setter goes through the base class's SetPropertyValue so the
' persistence layer tracks changes. AfterConstruction clears the flags when a record is created
' rather than loaded. The nested FieldsClass, reached through the shared Fields property, turns
' each property name into a criteria operand for queries against these records. The key is
' ConsultationGUID, which the library never generates, so callers must supply it before saving.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Encapsulates session data.
''' </summary>

Public Class ATAPS_Sessions
    Inherits XPLiteObject

    ' =========================================================================================
    ''' <summary>
    ''' Initializes a new instance of the <see cref="ATAPS_Sessions"/> class.
    ''' </summary>
    ' =========================================================================================
    Public Sub New()
        ' No session is passed here, so the base class's parameterless constructor decides which
        ' session the object joins; unlike AuditLog, this class has no overload that takes an
        ' explicit session.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Backing field for the primary key. The Key attribute below turns off automatic generation,
    ''' so the caller must set the value, and two records given the same GUID would clash as the
    ''' same key.
    ''' </summary>
    Private _consultationGUID As Guid
    ' =========================================================================================
    ''' <summary>
    ''' Gets or sets the consultation GUID.
    ''' </summary>
    ''' <value>
    ''' The consultation GUID.
    ''' </value>
    ' =========================================================================================
    <Key(AutoGenerate:=False)>
    Public Property ConsultationGUID As Guid
        Get
            Return _consultationGUID
        End Get

        Set(value As Guid)
            ' The string passed to SetPropertyValue must match the property name exactly. The base
            ' class uses it to record the change and raise change notifications, so renaming the
            ' property without updating this literal breaks change tracking for it.
            SetPropertyValue(Of Guid)("ConsultationGUID", _consultationGUID, value)
        End Set
    End Property

    Private _appointmentGUID As Guid
    ' =========================================================================================
    ''' <summary>
    ''' Gets or sets the appointment GUID.
    ''' </summary>
    ''' <value>
    ''' The appointment GUID.
    ''' </value>
    ' =========================================================================================
    Public Property AppointmentGUID As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(value As Guid)
            ' Stored as a plain GUID value rather than as a reference to another persistent
            ' object, so loading a session never loads an appointment along with it.
            SetPropertyValue(Of Guid)("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal backing field; new objects start at zero because AfterConstruction does not touch
    ''' it.
    ''' </summary>
    Private _copayment As Decimal
    ' =========================================================================================
    ''' <summary>
    ''' Gets or sets the copayment.
    ''' </summary>
    ' =========================================================================================
    Public Property copayment() As Decimal
        Get
            Return _copayment
        End Get
        Set(ByVal value As Decimal)
            ' This property is the only one here named in all lower case, and FieldsClass repeats
            ' the same "copayment" spelling; this literal and the criteria operand must keep
            ' matching the property name.
            SetPropertyValue(Of Decimal)("copayment", _copayment, value)
        End Set
    End Property

    ''' <summary>
    ''' Each st_ flag below is a Boolean column that AfterConstruction sets to False for new
    ''' records; records loaded from the database keep whatever is stored.
    ''' </summary>
    Private _st_diagnosis As Boolean
    ' =========================================================================================
    ''' Gets or sets the diagnosis flag
    ' =========================================================================================
    Public Property st_diagnosis() As Boolean
        Get
            Return _st_diagnosis
        End Get
        Set(ByVal value As Boolean)
            ' Same pattern as every flag: the literal must equal the property name so change
            ' tracking and notifications refer to the right member.
            SetPropertyValue(Of Boolean)("st_diagnosis", _st_diagnosis, value)
        End Set
    End Property

    Private _st_psycho_ed As Boolean
    ' =========================================================================================
    ''' Gets or sets the psycho-education flag
    ' =========================================================================================
    Public Property st_psycho_ed() As Boolean
        Get
            Return _st_psycho_ed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_psycho_ed", _st_psycho_ed, value)
        End Set
    End Property

    Private _st_cbt_behaviour As Boolean
    ' =========================================================================================
    ''' Gets or sets the CBT behaviour flag
    ' =========================================================================================
    Public Property st_cbt_behaviour() As Boolean
        Get
            Return _st_cbt_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_behaviour", _st_cbt_behaviour, value)
        End Set
    End Property

    Private _st_cbt_cognitive As Boolean
    ' =========================================================================================
    ''' Gets or sets the CBT cognitive flag
    ' =========================================================================================
    Public Property st_cbt_cognitive() As Boolean
        Get
            Return _st_cbt_cognitive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_cognitive", _st_cbt_cognitive, value)
        End Set
    End Property

    Private _st_cbt_relaxation As Boolean
    ' =========================================================================================
    ''' Gets or sets the CBT relaxation flag
    ' =========================================================================================
    Public Property st_cbt_relaxation() As Boolean
        Get
            Return _st_cbt_relaxation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_relaxation", _st_cbt_relaxation, value)
        End Set
    End Property

    Private _st_cbt_skills As Boolean
    ' =========================================================================================
    ''' Gets or sets the CBT skills flag
    ' =========================================================================================
    Public Property st_cbt_skills() As Boolean
        Get
            Return _st_cbt_skills
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_cbt_skills", _st_cbt_skills, value)
        End Set
    End Property

    Private _st_interpersonal As Boolean
    ' =========================================================================================
    ''' Gets or sets the interpersonal flag
    ' =========================================================================================
    Public Property st_interpersonal() As Boolean
        Get
            Return _st_interpersonal
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_interpersonal", _st_interpersonal, value)
        End Set
    End Property

    Private _st_narrative As Boolean
    ' =========================================================================================
    ''' Gets or sets the narrative flag
    ' =========================================================================================
    Public Property st_narrative() As Boolean
        Get
            Return _st_narrative
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_narrative", _st_narrative, value)
        End Set
    End Property

    ''' <summary>
    ''' The two "other" text properties have no Size attribute, so their column length comes from
    ''' the library's default string size rather than the 50 used for modality and type.
    ''' AfterConstruction does not set them, so new records start with Nothing.
    ''' </summary>
    Private _st_cbt_other As String
    ' =========================================================================================
    ''' Gets or sets the other CBT text
    ' =========================================================================================
    Public Property st_cbt_other() As String
        Get
            Return _st_cbt_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_cbt_other", _st_cbt_other, value)
        End Set
    End Property

    Private _st_other As String
    ' =========================================================================================
    ''' Gets or sets the other text
    ' =========================================================================================
    Public Property st_other() As String
        Get
            Return _st_other
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("st_other", _st_other, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(50) sets the column length used when the schema is created, so a modality longer than
    ''' 50 characters does not fit the column.
    ''' </summary>
    Private _session_modality As String
    ' =========================================================================================
    ''' Gets or sets the session modality
    ' =========================================================================================
    <Size(50)>
    Public Property Session_modality() As String
        Get
            Return _session_modality
        End Get
        Set(ByVal value As String)
            ' The stored name starts with a capital S, unlike the lower-case flag names;
            ' FieldsClass.Session_modality repeats the same spelling.
            SetPropertyValue(Of String)("Session_modality", _session_modality, value)
        End Set
    End Property

    Private _st_family_therapy As Boolean
    ' =========================================================================================
    ''' Gets or sets the family therapy flag
    ' =========================================================================================
    Public Property st_family_therapy() As Boolean
        Get
            Return _st_family_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_family_therapy", _st_family_therapy, value)
        End Set
    End Property

    Private _st_play_therapy As Boolean
    ' =========================================================================================
    ''' Gets or sets the play therapy flag
    ' =========================================================================================
    Public Property st_play_therapy() As Boolean
        Get
            Return _st_play_therapy
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_play_therapy", _st_play_therapy, value)
        End Set
    End Property

    Private _st_parent_behaviour As Boolean
    ' =========================================================================================
    ''' Gets or sets the parent behaviour flag
    ' =========================================================================================
    Public Property st_parent_behaviour() As Boolean
        Get
            Return _st_parent_behaviour
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("st_parent_behaviour", _st_parent_behaviour, value)
        End Set
    End Property

    ''' <summary>
    ''' Limited to 50 characters like Session_modality; not set in AfterConstruction, so new records
    ''' start with Nothing.
    ''' </summary>
    Private _type As String
    ' =========================================================================================
    ''' Gets or sets the type
    ' =========================================================================================
    <Size(50)>
    Public Property type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("type", _type, value)
        End Set
    End Property

    ''' <summary>
    ''' The library calls this only when a new object is created, not when one is loaded, so it
    ''' gives new sessions all eleven treatment flags as False without overwriting stored values. It
    ''' assigns through the property setters, so each assignment passes through SetPropertyValue.
    ''' Strings, GUIDs and copayment keep their type defaults.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        st_diagnosis = False
        st_psycho_ed = False
        st_cbt_behaviour = False
        st_cbt_cognitive = False
        st_cbt_relaxation = False
        st_cbt_skills = False
        st_interpersonal = False
        st_narrative = False
        st_family_therapy = False
        st_play_therapy = False
        ' This is the last of the eleven Boolean properties; a flag added to the class later gets
        ' no reset here unless a line is added for it.
        st_parent_behaviour = False
    End Sub
#Region "Static Fields"

    ' =========================================================================================
    '   + Static Fields
    ' =========================================================================================

    ''' <summary>
    ''' Field name is accessed like: MyClass.Fields.FieldName.PropertyName.ToString()
    ''' OR
    ''' Dim cric As CriteriaOperator = MyClass.Fields.PropertyName
    ''' </summary> 

    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Created on first read and then reused, so all callers share one FieldsClass built with the
    ''' parameterless constructor. Its operands therefore carry no path prefix; for example,
    ''' Fields.copayment names "copayment".
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' ReferenceEquals tests whether the instance exists yet without calling any equality
            ' override.
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If

            ' After the first call this returns the same object each time.
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Inherits the library's field helper. The base class holds an optional property path, and
    ''' GetNestedName joins that path to each member name; built with the path "Session", for
    ''' example, the copayment operand would name "Session.copayment".
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        ''' <summary>
        ''' Parameterless form, used by the shared Fields property; operand names come out bare.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Takes the name of a referencing property, so that the operands name nested paths through
        ''' it.
        ''' </summary>
        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each getter builds a new OperandProperty on every call. The operand names a persistent
        ''' property for use in CriteriaOperator expressions such as Fields.ConsultationGUID =
        ''' someGuid, or in sorting.
        ''' </summary>
        Public ReadOnly Property ConsultationGUID As OperandProperty
            Get
                ' The literal must match the persistent property name. A misspelling still
                ' compiles and shows up only when the criteria are used.
                Return New OperandProperty(GetNestedName("ConsultationGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property

        ''' <summary>
        ''' Keeps the lower-case spelling of the copayment property.
        ''' </summary>
        Public ReadOnly Property copayment As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("copayment"))
            End Get
        End Property

        Public ReadOnly Property st_diagnosis As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_diagnosis"))
            End Get
        End Property

        Public ReadOnly Property st_psycho_ed As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_psycho_ed"))
            End Get
        End Property

        Public ReadOnly Property st_cbt_behaviour As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_cbt_behaviour"))
            End Get
        End Property

        Public ReadOnly Property st_cbt_cognitive As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_cbt_cognitive"))
            End Get
        End Property

        Public ReadOnly Property st_cbt_relaxation As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_cbt_relaxation"))
            End Get
        End Property

        Public ReadOnly Property st_cbt_skills As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_cbt_skills"))
            End Get
        End Property

        Public ReadOnly Property st_interpersonal As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_interpersonal"))
            End Get
        End Property

        Public ReadOnly Property st_narrative As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_narrative"))
            End Get
        End Property

        Public ReadOnly Property st_cbt_other As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_cbt_other"))
            End Get
        End Property

        Public ReadOnly Property st_other As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_other"))
            End Get
        End Property

        ''' <summary>
        ''' Capital S, matching the Session_modality property.
        ''' </summary>
        Public ReadOnly Property Session_modality As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Session_modality"))
            End Get
        End Property

        Public ReadOnly Property st_family_therapy As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_family_therapy"))
            End Get
        End Property

        Public ReadOnly Property st_play_therapy As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_play_therapy"))
            End Get
        End Property

        Public ReadOnly Property st_parent_behaviour As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("st_parent_behaviour"))
            End Get
        End Property

        Public ReadOnly Property type As OperandProperty
            Get
                ' Last operand. Each of the 18 persistent properties of the outer class has a
                ' matching operand here, so a new property needs a new entry as well.
                Return New OperandProperty(GetNestedName("type"))
            End Get
        End Property

    End Class

#End Region ' "Static Fields"

End Class
End Namespace
