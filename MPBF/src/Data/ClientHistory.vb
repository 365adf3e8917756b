' Stores a client's history as one wide XPO persistent object: numbered text, number, yes/no and
' date fields, a Guid key of its own and a Guid that points at the client. Each field follows the
' same path: a private backing field that its getter reads directly and that is written only
' through SetPropertyValue, so the bound session learns of each change. A record is bound to a
' session when it is constructed, either the caller's session or the shared default one, and later
' saves run through it. The nested FieldsClass, reached through the shared Fields property, turns
' each field name into a handle for building query criteria.
Namespace Data
''' <summary>
''' Persistent record of one client's history. XPO maps the class to a table named ClientHistory,
''' and each property below to a column with the same name. It has 80 text, 90 number, 115 yes/no
''' and 40 date fields, which is 325 numbered fields, plus two Guid columns. XPLiteObject has no
''' optimistic-lock column, so two sessions saving the same row are not checked against each other.
''' Deletes remove the row rather than marking it.
''' </summary>
Public Class ClientHistory : Inherits DevExpress.Xpo.XPLiteObject
    ''' <summary>
    ''' Text fields, first block (HText1 to HText30). The backing field starts as Nothing, not an
    ''' empty string, so readers and filters must treat Nothing and "" as two possible "blank"
    ''' values.
    ''' </summary>
    Private fHText1 As String
    ''' <summary>
    ''' Size -1 is XPO's unlimited size, so the column is created as the provider's large text type.
    ''' Without it, XPO would limit the column to its default of 100 characters, and longer text
    ''' could be cut or rejected on save.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText1() As String
        Get
            ' Returns the stored value as is. There is no lazy loading or conversion, so a record
            ' that was never given a value returns Nothing.
            Return fHText1
        End Get
        Set(ByVal value As String)
            ' Every setter in this class follows the same pattern. The first argument must match
            ' the property name exactly, because XPO uses it to record which member changed. The
            ' ByRef field must be the same field the getter returns, or reads will not see the
            ' write. Assigning a value equal to the current one raises no change notice and does
            ' not mark the record modified.
            SetPropertyValue(Of String)("HText1", fHText1, value)
        End Set
    End Property
    ''' <summary>
    ''' The numbering runs by type, not by position in the class. HText31 to HText40 come after the
    ''' first number block further down.
    ''' </summary>
    Private fHText2 As String
    ''' <summary>
    ''' Every HText property carries this attribute separately. If one of them lost it, a database
    ''' built from the class would give only that column the default size while its neighbours stay
    ''' unlimited, so a long value could fit in one field and fail in the next.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText2() As String
        Get
            ' Rules such as whether case matters depend on where the comparison runs. A query
            ' filter on HText2 is judged by the database column's rules, while code comparing the
            ' returned string in memory uses .NET string rules, so the two checks can disagree for
            ' the same pair of values.
            Return fHText2
        End Get
        Set(ByVal value As String)
            ' The setter stores exactly what it is given. A value with a leading space, such as "
            ' abc", keeps that space, and a later equality filter for "abc" will not find it
            ' unless callers trim before assigning.
            SetPropertyValue(Of String)("HText2", fHText2, value)
        End Set
    End Property
    ''' <summary>
    ''' Code inside the class that assigns fHText3 directly skips SetPropertyValue. No change notice
    ''' is raised and the session is not told the record changed, so every write should go through
    ''' the property.
    ''' </summary>
    Private fHText3 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText3() As String
        Get
            ' Getters only read the field. No property here is marked for delayed loading, so
            ' every column, including all 80 unlimited text columns, is fetched whenever a record
            ' is loaded, even when only one field is wanted.
            Return fHText3
        End Get
        Set(ByVal value As String)
            ' Example: a record loaded with HText3 = "Open" and then given "Closed" holds "Closed"
            ' in memory at once. The database keeps "Open" until the record is saved through its
            ' session.
            SetPropertyValue(Of String)("HText3", fHText3, value)
        End Set
    End Property
    Private fHText4 As String
    ''' <summary>
    ''' Because the column size is unlimited, nothing in this class refuses a long string. Any
    ''' length rule, for example a limit of 500 characters for a field shown on one line, has to be
    ''' checked before the setter is called.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText4() As String
        Get
            Return fHText4
        End Get
        Set(ByVal value As String)
            ' Renaming HText4 means changing the property name, this literal and the FieldsClass
            ' entry together. The column name follows the property name, so rows saved before a
            ' rename keep their text in a column the renamed class no longer reads.
            SetPropertyValue(Of String)("HText4", fHText4, value)
        End Set
    End Property
    Private fHText5 As String
    ''' <summary>
    ''' The mapping attribute sits on the public property, which is the persistent member XPO maps.
    ''' The private backing field carries no attributes of its own.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText5() As String
        Get
            ' The returned string is immutable, so a caller cannot alter the stored text through
            ' it. Only assigning the property changes the value the session will save.
            Return fHText5
        End Get
        Set(ByVal value As String)
            ' Assigning Nothing after a value clears it. On save the column is written as null
            ' rather than as an empty string, so a later load gives Nothing back.
            SetPropertyValue(Of String)("HText5", fHText5, value)
        End Set
    End Property
    Private fHText6 As String
    ''' <summary>
    ''' HText values may hold line breaks and tabs, since no character is filtered out. Code that
    ''' writes them into one-line outputs, such as a grid cell or a delimited export, must handle
    ''' embedded newlines itself.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText6() As String
        Get
            ' The getter reads only the backing field and makes no session call. It returns the
            ' value held in memory whatever the state of the session the record came from.
            Return fHText6
        End Get
        Set(ByVal value As String)
            ' The name passed here is also the name carried by the property-changed notice, so a
            ' bound editor listening for "HText6" refreshes on this write. A wrong literal would
            ' leave that editor showing the old text while the field holds the new one.
            SetPropertyValue(Of String)("HText6", fHText6, value)
        End Set
    End Property
    ''' <summary>
    ''' Finding a word inside HText7 needs a contains-style criterion on Fields.HText7 rather than
    ''' equality. On a column of unlimited size the database may have to read the full text of each
    ''' row it scans to answer it.
    ''' </summary>
    Private fHText7 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText7() As String
        Get
            Return fHText7
        End Get
        Set(ByVal value As String)
            ' Text made only of spaces, such as "   ", is stored as given and is neither Nothing
            ' nor empty. A blank test that checks only for those two values treats it as filled
            ' in.
            SetPropertyValue(Of String)("HText7", fHText7, value)
        End Set
    End Property
    ''' <summary>
    ''' The grouping into blocks affects only the layout of the class. XPO maps each property to its
    ''' column by name, so moving a property within the class does not change which column it uses.
    ''' </summary>
    Private fHText8 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText8() As String
        Get
            ' Reads never touch the database. If another session or program changes HText8 in the
            ' stored row, this record keeps the value it loaded until it is loaded again.
            Return fHText8
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText8", fHText8, value)
        End Set
    End Property
    ''' <summary>
    ''' Two records of the same client may hold different HText9 values. Nothing here links a
    ''' field's value across records that share one ClientGUID, so any "latest value" view must
    ''' choose a record itself.
    ''' </summary>
    Private fHText9 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText9() As String
        Get
            Return fHText9
        End Get
        Set(ByVal value As String)
            ' On a record that was never saved, setting HText9 changes only memory. The value
            ' first reaches the table when the record is saved, and the row is then inserted with
            ' every other field's current value.
            SetPropertyValue(Of String)("HText9", fHText9, value)
        End Set
    End Property
    Private fHText10 As String
    ''' <summary>
    ''' The size attribute governs how the column is created. It does not check values in memory, so
    ''' a string too long for a column created some other way is caught only when the save runs.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText10() As String
        Get
            Return fHText10
        End Get
        Set(ByVal value As String)
            ' The numbering carries no meaning in the code. Which screen or report a given HText
            ' number belongs to is decided entirely by the callers that read and write it.
            SetPropertyValue(Of String)("HText10", fHText10, value)
        End Set
    End Property
    Private fHText11 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText11() As String
        Get
            Return fHText11
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText11", fHText11, value)
        End Set
    End Property
    ''' <summary>
    ''' Text fields hold strings only. A number or date written into an HText field is kept as the
    ''' text the caller produced, so sorting by that column orders it as text, for example "10"
    ''' before "9".
    ''' </summary>
    Private fHText12 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText12() As String
        Get
            Return fHText12
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText12", fHText12, value)
        End Set
    End Property
    ''' <summary>
    ''' HText13 can carry text in any script. Whether every character survives a save depends on the
    ''' character set of the column the provider creates for the unlimited text type.
    ''' </summary>
    Private fHText13 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText13() As String
        Get
            Return fHText13
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText13", fHText13, value)
        End Set
    End Property
    ''' <summary>
    ''' fHText14 is Nothing both on a new record and on a loaded record whose column holds null, and
    ''' the getter cannot tell these two cases apart.
    ''' </summary>
    Private fHText14 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText14() As String
        Get
            Return fHText14
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText14", fHText14, value)
        End Set
    End Property
    ''' <summary>
    ''' No index is declared on HText15 or any other field, so filtering on them relies on whatever
    ''' the database does without one, which can mean reading every row of the table.
    ''' </summary>
    Private fHText15 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText15() As String
        Get
            Return fHText15
        End Get
        Set(ByVal value As String)
            ' A change is visible before saving to any code holding the same record object, for
            ' example a second form that shows it, because both work on the one object.
            SetPropertyValue(Of String)("HText15", fHText15, value)
        End Set
    End Property
    ''' <summary>
    ''' HText16 has no validation attribute, so empty, very long and arbitrary text are all accepted
    ''' alike. Required-field rules have to be enforced by the screens or services that fill the
    ''' record.
    ''' </summary>
    Private fHText16 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText16() As String
        Get
            Return fHText16
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText16", fHText16, value)
        End Set
    End Property
    ''' <summary>
    ''' Copying a history record field by field, for example to start a new record from an old one,
    ''' must name each of the 80 text fields. The class offers no bulk copy.
    ''' </summary>
    Private fHText17 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText17() As String
        Get
            Return fHText17
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText17", fHText17, value)
        End Set
    End Property
    ''' <summary>
    ''' Concatenation with VB's &amp; operator treats a Nothing value as empty text, while a method
    ''' call such as Trim on a returned Nothing throws NullReferenceException.
    ''' </summary>
    Private fHText18 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText18() As String
        Get
            Return fHText18
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText18", fHText18, value)
        End Set
    End Property
    ''' <summary>
    ''' String.Length counts UTF-16 code units, so a limit measured in bytes by another system can
    ''' be exceeded by text that looks short here.
    ''' </summary>
    Private fHText19 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText19() As String
        Get
            Return fHText19
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText19", fHText19, value)
        End Set
    End Property
    ''' <summary>
    ''' An exact match on HText20 depends on the stored case and spacing. A lookup value typed
    ''' differently by a user matches only if both sides are normalised the same way before
    ''' comparing.
    ''' </summary>
    Private fHText20 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText20() As String
        Get
            ' Repeated reads return the same string reference until a setter replaces it, so
            ' calling the getter in a loop costs only the field read.
            Return fHText20
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText20", fHText20, value)
        End Set
    End Property
    ''' <summary>
    ''' Deleting a record removes HText21 together with every other field. The class keeps no
    ''' earlier values, so text that is overwritten and saved is gone.
    ''' </summary>
    Private fHText21 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText21() As String
        Get
            Return fHText21
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText21", fHText21, value)
        End Set
    End Property
    Private fHText22 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText22() As String
        Get
            Return fHText22
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText22", fHText22, value)
        End Set
    End Property
    Private fHText23 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText23() As String
        Get
            Return fHText23
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText23", fHText23, value)
        End Set
    End Property
    Private fHText24 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText24() As String
        Get
            Return fHText24
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText24", fHText24, value)
        End Set
    End Property
    Private fHText25 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText25() As String
        Get
            Return fHText25
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText25", fHText25, value)
        End Set
    End Property
    Private fHText26 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText26() As String
        Get
            Return fHText26
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText26", fHText26, value)
        End Set
    End Property
    Private fHText27 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText27() As String
        Get
            Return fHText27
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText27", fHText27, value)
        End Set
    End Property
    Private fHText28 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText28() As String
        Get
            Return fHText28
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText28", fHText28, value)
        End Set
    End Property
    Private fHText29 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText29() As String
        Get
            Return fHText29
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText29", fHText29, value)
        End Set
    End Property
    Private fHText30 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText30() As String
        Get
            Return fHText30
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText30", fHText30, value)
        End Set
    End Property
    ''' <summary>
    ''' Primary key of the history record itself. It is separate from ClientGUID, which only points
    ''' at the owning client.
    ''' </summary>
    Private fClientHistoryGUID As Guid
    ''' <summary>
    ''' True asks XPO to generate the key, so code that creates a record should not assign one.
    ''' Changing it on a saved record would break every filter and lookup that holds the old value.
    ''' </summary>
    <DevExpress.Xpo.KeyAttribute(True)> _
    Public Property ClientHistoryGUID() As Guid
        Get
            Return fClientHistoryGUID
        End Get
        Set(ByVal value As Guid)
            ' Key writes go through SetPropertyValue like any other field, so the session sees the
            ' change. The value is still the row's identity, not ordinary data.
            SetPropertyValue(Of Guid)("ClientHistoryGUID", fClientHistoryGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Link to the client as a plain Guid column. It carries no association or constraint, so
    ''' nothing here stops it naming a client that does not exist. Several history records may share
    ''' one ClientGUID. Until it is set it holds Guid.Empty.
    ''' </summary>
    Private fClientGUID As Guid
    ''' <summary>
    ''' To find a client's history, filter on Fields.ClientGUID. There is no collection property to
    ''' navigate from the client side.
    ''' </summary>
    Public Property ClientGUID() As Guid
        Get
            Return fClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientGUID", fClientGUID, value)
        End Set
    End Property
    ''' <summary>
    ''' Number fields, first block (HNumeric1 to HNumeric10). Decimal is a value type that starts at
    ''' 0, so a stored 0 cannot be told apart from a field that was never entered.
    ''' </summary>
    Private fHNumeric1 As Decimal
    Public Property HNumeric1() As Decimal
        Get
            Return fHNumeric1
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric1", fHNumeric1, value)
        End Set
    End Property
    Private fHNumeric2 As Decimal
    Public Property HNumeric2() As Decimal
        Get
            Return fHNumeric2
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric2", fHNumeric2, value)
        End Set
    End Property
    Private fHNumeric3 As Decimal
    Public Property HNumeric3() As Decimal
        Get
            Return fHNumeric3
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric3", fHNumeric3, value)
        End Set
    End Property
    Private fHNumeric4 As Decimal
    Public Property HNumeric4() As Decimal
        Get
            Return fHNumeric4
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric4", fHNumeric4, value)
        End Set
    End Property
    Private fHNumeric5 As Decimal
    Public Property HNumeric5() As Decimal
        Get
            Return fHNumeric5
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric5", fHNumeric5, value)
        End Set
    End Property
    Private fHNumeric6 As Decimal
    Public Property HNumeric6() As Decimal
        Get
            Return fHNumeric6
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric6", fHNumeric6, value)
        End Set
    End Property
    Private fHNumeric7 As Decimal
    Public Property HNumeric7() As Decimal
        Get
            Return fHNumeric7
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric7", fHNumeric7, value)
        End Set
    End Property
    Private fHNumeric8 As Decimal
    Public Property HNumeric8() As Decimal
        Get
            Return fHNumeric8
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric8", fHNumeric8, value)
        End Set
    End Property
    Private fHNumeric9 As Decimal
    Public Property HNumeric9() As Decimal
        Get
            Return fHNumeric9
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric9", fHNumeric9, value)
        End Set
    End Property
    Private fHNumeric10 As Decimal
    Public Property HNumeric10() As Decimal
        Get
            Return fHNumeric10
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric10", fHNumeric10, value)
        End Set
    End Property
    ''' <summary>
    ''' Second text block (HText31 to HText40). Like every HText field, it uses unlimited size and
    ''' starts as Nothing.
    ''' </summary>
    Private fHText31 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText31() As String
        Get
            Return fHText31
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText31", fHText31, value)
        End Set
    End Property
    ''' <summary>
    ''' In VB the = operator treats a Nothing string as equal to "", so If rec.HText32 = "" is True
    ''' for both blanks, while String.Equals and database filters keep the two apart.
    ''' </summary>
    Private fHText32 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText32() As String
        Get
            Return fHText32
        End Get
        Set(ByVal value As String)
            ' Setting HText32 from a computed value that may be Nothing stores a null column.
            ' Callers that want "" instead must convert before assigning, because the setter
            ' passes the value through unchanged.
            SetPropertyValue(Of String)("HText32", fHText32, value)
        End Set
    End Property
    Private fHText33 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText33() As String
        Get
            Return fHText33
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText33", fHText33, value)
        End Set
    End Property
    ''' <summary>
    ''' Trim, ToUpper and similar calls on HText34 return new strings. The record changes only when
    ''' the result is assigned back through the property.
    ''' </summary>
    Private fHText34 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText34() As String
        Get
            Return fHText34
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText34", fHText34, value)
        End Set
    End Property
    Private fHText35 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText35() As String
        Get
            Return fHText35
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText35", fHText35, value)
        End Set
    End Property
    ''' <summary>
    ''' Ordering a list by HText36 follows the database's text rules, and null values sort together
    ''' at one end; which end depends on the database.
    ''' </summary>
    Private fHText36 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText36() As String
        Get
            Return fHText36
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText36", fHText36, value)
        End Set
    End Property
    ''' <summary>
    ''' HText37 carries no display attribute, so a tool or report that lists properties by
    ''' reflection shows it under its bare name.
    ''' </summary>
    Private fHText37 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText37() As String
        Get
            Return fHText37
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText37", fHText37, value)
        End Set
    End Property
    Private fHText38 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText38() As String
        Get
            Return fHText38
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText38", fHText38, value)
        End Set
    End Property
    ''' <summary>
    ''' A record holds one value per field. Keeping several notes of the same kind needs several
    ''' records or several numbered fields, because the class has no list-valued property.
    ''' </summary>
    Private fHText39 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText39() As String
        Get
            Return fHText39
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText39", fHText39, value)
        End Set
    End Property
    ''' <summary>
    ''' HText40 ends the second text block. The text numbers resume at HText41 after the yes/no
    ''' block and the second number block.
    ''' </summary>
    Private fHText40 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText40() As String
        Get
            Return fHText40
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText40", fHText40, value)
        End Set
    End Property
    ''' <summary>
    ''' Yes/no fields, first block (HBool1 to HBool40). Boolean starts as False, so False also
    ''' stands for "never set". There is no third state in the shown code.
    ''' </summary>
    Private fHBool1 As Boolean
    ''' <summary>
    ''' HBool1 is a plain Boolean, not Nullable(Of Boolean). An answer with three outcomes, such as
    ''' yes, no and not asked, needs a second flag used as an "answered" marker, or a number field.
    ''' </summary>
    Public Property HBool1() As Boolean
        Get
            Return fHBool1
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool1", fHBool1, value)
        End Set
    End Property
    ''' <summary>
    ''' Example: of 10 records, 3 set HBool2 to True, 2 set it to False and 5 never touched it. A
    ''' count of records where HBool2 is False returns 7.
    ''' </summary>
    Private fHBool2 As Boolean
    Public Property HBool2() As Boolean
        Get
            Return fHBool2
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool2", fHBool2, value)
        End Set
    End Property
    ''' <summary>
    ''' A checkbox bound to HBool3 shows unchecked both for False and for a field never set, so the
    ''' screen cannot show the difference either.
    ''' </summary>
    Private fHBool3 As Boolean
    Public Property HBool3() As Boolean
        Get
            Return fHBool3
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool3", fHBool3, value)
        End Set
    End Property
    ''' <summary>
    ''' In VB, CInt(True) is -1, so summing flags cast with CInt counts downwards. If(rec.HBool4, 1,
    ''' 0) counts each True as 1.
    ''' </summary>
    Private fHBool4 As Boolean
    Public Property HBool4() As Boolean
        Get
            Return fHBool4
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool4", fHBool4, value)
        End Set
    End Property
    ''' <summary>
    ''' The provider chooses the column type for Boolean. Databases without a native boolean type
    ''' store it as a small number, and raw SQL against the table must compare with that form.
    ''' </summary>
    Private fHBool5 As Boolean
    Public Property HBool5() As Boolean
        Get
            Return fHBool5
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool5", fHBool5, value)
        End Set
    End Property
    ''' <summary>
    ''' Not rec.HBool6 flips the value only in memory. The flip is recorded only if the result is
    ''' assigned back through the property.
    ''' </summary>
    Private fHBool6 As Boolean
    Public Property HBool6() As Boolean
        Get
            Return fHBool6
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool6", fHBool6, value)
        End Set
    End Property
    ''' <summary>
    ''' Flags such as HBool7 are independent. Setting one never sets or clears another, so a rule
    ''' such as "only one of these may be True" must be enforced by the caller.
    ''' </summary>
    Private fHBool7 As Boolean
    Public Property HBool7() As Boolean
        Get
            Return fHBool7
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool7", fHBool7, value)
        End Set
    End Property
    ''' <summary>
    ''' The property type cannot hold Nothing, so in code HBool8 is always either True or False and
    ''' a null test on the in-memory value has no meaning.
    ''' </summary>
    Private fHBool8 As Boolean
    Public Property HBool8() As Boolean
        Get
            Return fHBool8
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool8", fHBool8, value)
        End Set
    End Property
    ''' <summary>
    ''' When a form sets many flags in one pass, each setter that changes a value raises its own
    ''' notice. A listener therefore sees one event per changed field, not one for the whole batch.
    ''' </summary>
    Private fHBool9 As Boolean
    Public Property HBool9() As Boolean
        Get
            Return fHBool9
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool9", fHBool9, value)
        End Set
    End Property
    Private fHBool10 As Boolean
    Public Property HBool10() As Boolean
        Get
            Return fHBool10
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool10", fHBool10, value)
        End Set
    End Property
    Private fHBool11 As Boolean
    Public Property HBool11() As Boolean
        Get
            Return fHBool11
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool11", fHBool11, value)
        End Set
    End Property
    ''' <summary>
    ''' Reports that show HBool12 as Yes or No must choose the words themselves. Boolean.ToString
    ''' gives "True" or "False" whatever the user's language.
    ''' </summary>
    Private fHBool12 As Boolean
    Public Property HBool12() As Boolean
        Get
            Return fHBool12
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool12", fHBool12, value)
        End Set
    End Property
    ''' <summary>
    ''' Boolean.Parse accepts only "True" or "False", in any case and with surrounding spaces. Text
    ''' such as "yes" or "1" throws FormatException, so imported answers need their own mapping
    ''' before they are assigned to HBool13.
    ''' </summary>
    Private fHBool13 As Boolean
    Public Property HBool13() As Boolean
        Get
            Return fHBool13
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool13", fHBool13, value)
        End Set
    End Property
    Private fHBool14 As Boolean
    Public Property HBool14() As Boolean
        Get
            Return fHBool14
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool14", fHBool14, value)
        End Set
    End Property
    ''' <summary>
    ''' Like every property here, HBool15 has no caption or default attribute, so a generic editor
    ''' shows the raw name.
    ''' </summary>
    Private fHBool15 As Boolean
    Public Property HBool15() As Boolean
        Get
            Return fHBool15
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool15", fHBool15, value)
        End Set
    End Property
    ''' <summary>
    ''' A default of True for HBool16 on new records would belong in AfterConstruction, which leaves
    ''' loaded rows untouched.
    ''' </summary>
    Private fHBool16 As Boolean
    Public Property HBool16() As Boolean
        Get
            Return fHBool16
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool16", fHBool16, value)
        End Set
    End Property
    Private fHBool17 As Boolean
    Public Property HBool17() As Boolean
        Get
            Return fHBool17
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool17", fHBool17, value)
        End Set
    End Property
    ''' <summary>
    ''' CBool turns any non-zero number into True, so importing 2 or -1 into HBool18 stores True,
    ''' and only 0 becomes False.
    ''' </summary>
    Private fHBool18 As Boolean
    Public Property HBool18() As Boolean
        Get
            Return fHBool18
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool18", fHBool18, value)
        End Set
    End Property
    ''' <summary>
    ''' In VB, AndAlso and OrElse over HBool values stop as soon as the result is known, while And
    ''' and Or always evaluate both sides.
    ''' </summary>
    Private fHBool19 As Boolean
    Public Property HBool19() As Boolean
        Get
            Return fHBool19
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool19", fHBool19, value)
        End Set
    End Property
    Private fHBool20 As Boolean
    Public Property HBool20() As Boolean
        Get
            Return fHBool20
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool20", fHBool20, value)
        End Set
    End Property
    ''' <summary>
    ''' Grouping records by HBool21 gives at most two groups, True and False, because the property
    ''' cannot hold a null.
    ''' </summary>
    Private fHBool21 As Boolean
    Public Property HBool21() As Boolean
        Get
            Return fHBool21
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool21", fHBool21, value)
        End Set
    End Property
    Private fHBool22 As Boolean
    Public Property HBool22() As Boolean
        Get
            Return fHBool22
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool22", fHBool22, value)
        End Set
    End Property
    ''' <summary>
    ''' A history row with every flag False looks the same as one where no flag was ever touched.
    ''' Code that needs to know whether a record was filled in must look at some other field.
    ''' </summary>
    Private fHBool23 As Boolean
    Public Property HBool23() As Boolean
        Get
            Return fHBool23
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool23", fHBool23, value)
        End Set
    End Property
    Private fHBool24 As Boolean
    Public Property HBool24() As Boolean
        Get
            Return fHBool24
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool24", fHBool24, value)
        End Set
    End Property
    ''' <summary>
    ''' In a criteria string a Boolean field is compared with True or False. Using the handle from
    ''' FieldsClass keeps the name HBool25 out of hand-typed strings.
    ''' </summary>
    Private fHBool25 As Boolean
    Public Property HBool25() As Boolean
        Get
            Return fHBool25
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool25", fHBool25, value)
        End Set
    End Property
    Private fHBool26 As Boolean
    Public Property HBool26() As Boolean
        Get
            Return fHBool26
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool26", fHBool26, value)
        End Set
    End Property
    Private fHBool27 As Boolean
    Public Property HBool27() As Boolean
        Get
            Return fHBool27
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool27", fHBool27, value)
        End Set
    End Property
    ''' <summary>
    ''' Flag numbers above 40 are in the second yes/no block further down. HBool28 and its
    ''' neighbours here form only the first part of the sequence.
    ''' </summary>
    Private fHBool28 As Boolean
    Public Property HBool28() As Boolean
        Get
            Return fHBool28
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool28", fHBool28, value)
        End Set
    End Property
    Private fHBool29 As Boolean
    Public Property HBool29() As Boolean
        Get
            Return fHBool29
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool29", fHBool29, value)
        End Set
    End Property
    Private fHBool30 As Boolean
    Public Property HBool30() As Boolean
        Get
            Return fHBool30
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool30", fHBool30, value)
        End Set
    End Property
    ''' <summary>
    ''' A serialiser writes the value False for a flag never set, so a consumer of exported data
    ''' also cannot tell "no" from "never asked".
    ''' </summary>
    Private fHBool31 As Boolean
    Public Property HBool31() As Boolean
        Get
            Return fHBool31
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool31", fHBool31, value)
        End Set
    End Property
    Private fHBool32 As Boolean
    Public Property HBool32() As Boolean
        Get
            Return fHBool32
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool32", fHBool32, value)
        End Set
    End Property
    Private fHBool33 As Boolean
    Public Property HBool33() As Boolean
        Get
            Return fHBool33
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool33", fHBool33, value)
        End Set
    End Property
    Private fHBool34 As Boolean
    Public Property HBool34() As Boolean
        Get
            Return fHBool34
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool34", fHBool34, value)
        End Set
    End Property
    Private fHBool35 As Boolean
    Public Property HBool35() As Boolean
        Get
            Return fHBool35
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool35", fHBool35, value)
        End Set
    End Property
    Private fHBool36 As Boolean
    Public Property HBool36() As Boolean
        Get
            Return fHBool36
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool36", fHBool36, value)
        End Set
    End Property
    Private fHBool37 As Boolean
    Public Property HBool37() As Boolean
        Get
            Return fHBool37
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool37", fHBool37, value)
        End Set
    End Property
    ''' <summary>
    ''' Each flag takes one column, so the 115 flags take 115 columns of the one table. Adding flags
    ''' widens the table; it does not add rows.
    ''' </summary>
    Private fHBool38 As Boolean
    Public Property HBool38() As Boolean
        Get
            Return fHBool38
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool38", fHBool38, value)
        End Set
    End Property
    Private fHBool39 As Boolean
    Public Property HBool39() As Boolean
        Get
            Return fHBool39
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool39", fHBool39, value)
        End Set
    End Property
    ''' <summary>
    ''' HBool40 ends the first yes/no block. The numbering continues at HBool41, after the number,
    ''' text and date blocks that follow.
    ''' </summary>
    Private fHBool40 As Boolean
    Public Property HBool40() As Boolean
        Get
            Return fHBool40
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool40", fHBool40, value)
        End Set
    End Property
    ''' <summary>
    ''' Second number block (HNumeric11 to HNumeric40). As above, an unset value reads as 0.
    ''' </summary>
    Private fHNumeric11 As Decimal
    ''' <summary>
    ''' Sorting by HNumeric11 places never-entered records, which read 0, among the real zeros,
    ''' between the negative and the positive values rather than at one end.
    ''' </summary>
    Public Property HNumeric11() As Decimal
        Get
            Return fHNumeric11
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric11", fHNumeric11, value)
        End Set
    End Property
    Private fHNumeric12 As Decimal
    Public Property HNumeric12() As Decimal
        Get
            Return fHNumeric12
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric12", fHNumeric12, value)
        End Set
    End Property
    ''' <summary>
    ''' Percentages are stored at whatever scale the caller chose. 0.15 and 15 are both valid values
    ''' and the class records no unit, so readers and writers must agree on one.
    ''' </summary>
    Private fHNumeric13 As Decimal
    Public Property HNumeric13() As Decimal
        Get
            Return fHNumeric13
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric13", fHNumeric13, value)
        End Set
    End Property
    ''' <summary>
    ''' Multiplying two HNumeric values can produce more decimal places than either has. Decimal
    ''' keeps up to 28, so a result may need rounding before it is assigned if the column keeps
    ''' fewer.
    ''' </summary>
    Private fHNumeric14 As Decimal
    Public Property HNumeric14() As Decimal
        Get
            Return fHNumeric14
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric14", fHNumeric14, value)
        End Set
    End Property
    ''' <summary>
    ''' Comparing HNumeric15 with a Double constant in code converts one side. A Decimal literal
    ''' such as 1.1D avoids that conversion.
    ''' </summary>
    Private fHNumeric15 As Decimal
    Public Property HNumeric15() As Decimal
        Get
            Return fHNumeric15
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric15", fHNumeric15, value)
        End Set
    End Property
    Private fHNumeric16 As Decimal
    Public Property HNumeric16() As Decimal
        Get
            Return fHNumeric16
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric16", fHNumeric16, value)
        End Set
    End Property
    ''' <summary>
    ''' rec.HNumeric17 += 1 reads through the getter and writes through the setter. From a
    ''' never-entered 0 the first increment gives 1, and it is tracked like any other assignment.
    ''' </summary>
    Private fHNumeric17 As Decimal
    Public Property HNumeric17() As Decimal
        Get
            Return fHNumeric17
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric17", fHNumeric17, value)
        End Set
    End Property
    ''' <summary>
    ''' A money amount stored here carries no currency code; the class stores only the number.
    ''' </summary>
    Private fHNumeric18 As Decimal
    Public Property HNumeric18() As Decimal
        Get
            Return fHNumeric18
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric18", fHNumeric18, value)
        End Set
    End Property
    ''' <summary>
    ''' CInt rounds halves to the even neighbour, so CInt(2.5) is 2 and CInt(3.5) is 4, while
    ''' Decimal.Truncate drops the fraction and gives 2 and 3.
    ''' </summary>
    Private fHNumeric19 As Decimal
    Public Property HNumeric19() As Decimal
        Get
            Return fHNumeric19
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric19", fHNumeric19, value)
        End Set
    End Property
    Private fHNumeric20 As Decimal
    Public Property HNumeric20() As Decimal
        Get
            Return fHNumeric20
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric20", fHNumeric20, value)
        End Set
    End Property
    Private fHNumeric21 As Decimal
    Public Property HNumeric21() As Decimal
        Get
            Return fHNumeric21
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric21", fHNumeric21, value)
        End Set
    End Property
    ''' <summary>
    ''' A between criterion on HNumeric22 with bounds 1 and 10 includes both ends, and never-entered
    ''' rows at 0 fall outside it.
    ''' </summary>
    Private fHNumeric22 As Decimal
    Public Property HNumeric22() As Decimal
        Get
            Return fHNumeric22
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric22", fHNumeric22, value)
        End Set
    End Property
    Private fHNumeric23 As Decimal
    Public Property HNumeric23() As Decimal
        Get
            Return fHNumeric23
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric23", fHNumeric23, value)
        End Set
    End Property
    ''' <summary>
    ''' No rounding happens in the getter or setter, so 1D / 3D assigned here holds
    ''' 0.3333333333333333333333333333, with 28 places, until it is saved.
    ''' </summary>
    Private fHNumeric24 As Decimal
    Public Property HNumeric24() As Decimal
        Get
            Return fHNumeric24
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric24", fHNumeric24, value)
        End Set
    End Property
    Private fHNumeric25 As Decimal
    Public Property HNumeric25() As Decimal
        Get
            Return fHNumeric25
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric25", fHNumeric25, value)
        End Set
    End Property
    Private fHNumeric26 As Decimal
    Public Property HNumeric26() As Decimal
        Get
            Return fHNumeric26
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric26", fHNumeric26, value)
        End Set
    End Property
    Private fHNumeric27 As Decimal
    Public Property HNumeric27() As Decimal
        Get
            Return fHNumeric27
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric27", fHNumeric27, value)
        End Set
    End Property
    ''' <summary>
    ''' ToString("N2") groups digits and shows two places by the current culture, so 1234.5 becomes
    ''' "1,234.50" under one regional setting and "1.234,50" under another.
    ''' </summary>
    Private fHNumeric28 As Decimal
    Public Property HNumeric28() As Decimal
        Get
            Return fHNumeric28
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric28", fHNumeric28, value)
        End Set
    End Property
    Private fHNumeric29 As Decimal
    Public Property HNumeric29() As Decimal
        Get
            Return fHNumeric29
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric29", fHNumeric29, value)
        End Set
    End Property
    Private fHNumeric30 As Decimal
    Public Property HNumeric30() As Decimal
        Get
            Return fHNumeric30
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric30", fHNumeric30, value)
        End Set
    End Property
    Private fHNumeric31 As Decimal
    Public Property HNumeric31() As Decimal
        Get
            Return fHNumeric31
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric31", fHNumeric31, value)
        End Set
    End Property
    ''' <summary>
    ''' A count or code stored in a Decimal field stays exact, but reading it as an integer needs a
    ''' conversion, and CInt throws OverflowException above Integer's limit of about 2.1 billion.
    ''' </summary>
    Private fHNumeric32 As Decimal
    Public Property HNumeric32() As Decimal
        Get
            Return fHNumeric32
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric32", fHNumeric32, value)
        End Set
    End Property
    Private fHNumeric33 As Decimal
    Public Property HNumeric33() As Decimal
        Get
            Return fHNumeric33
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric33", fHNumeric33, value)
        End Set
    End Property
    ''' <summary>
    ''' Rounding a computed value to the places the screen shows, before assigning it, keeps the
    ''' stored and displayed values equal. Otherwise an equality filter on the shown figure may miss
    ''' the row.
    ''' </summary>
    Private fHNumeric34 As Decimal
    Public Property HNumeric34() As Decimal
        Get
            Return fHNumeric34
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric34", fHNumeric34, value)
        End Set
    End Property
    Private fHNumeric35 As Decimal
    Public Property HNumeric35() As Decimal
        Get
            Return fHNumeric35
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric35", fHNumeric35, value)
        End Set
    End Property
    ''' <summary>
    ''' A number field cannot be left empty by assigning Nothing. VB converts Nothing to the Decimal
    ''' 0, so rec.HNumeric36 = Nothing stores 0.
    ''' </summary>
    Private fHNumeric36 As Decimal
    Public Property HNumeric36() As Decimal
        Get
            Return fHNumeric36
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric36", fHNumeric36, value)
        End Set
    End Property
    Private fHNumeric37 As Decimal
    Public Property HNumeric37() As Decimal
        Get
            Return fHNumeric37
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric37", fHNumeric37, value)
        End Set
    End Property
    ''' <summary>
    ''' Min and Max over a client's history include never-entered rows as 0, so the minimum of
    ''' positive amounts comes out 0 whenever one record left HNumeric38 blank.
    ''' </summary>
    Private fHNumeric38 As Decimal
    Public Property HNumeric38() As Decimal
        Get
            Return fHNumeric38
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric38", fHNumeric38, value)
        End Set
    End Property
    Private fHNumeric39 As Decimal
    Public Property HNumeric39() As Decimal
        Get
            Return fHNumeric39
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric39", fHNumeric39, value)
        End Set
    End Property
    ''' <summary>
    ''' HNumeric40 closes the second number block. The third block, HNumeric41 to HNumeric90, comes
    ''' after the date fields.
    ''' </summary>
    Private fHNumeric40 As Decimal
    Public Property HNumeric40() As Decimal
        Get
            Return fHNumeric40
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric40", fHNumeric40, value)
        End Set
    End Property
    ''' <summary>
    ''' Third text block (HText41 to HText60).
    ''' </summary>
    Private fHText41 As String
    ''' <summary>
    ''' The third text block begins here. The unlimited size attribute is repeated on each property;
    ''' it is not inherited from any earlier field.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText41() As String
        Get
            Return fHText41
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText41", fHText41, value)
        End Set
    End Property
    ''' <summary>
    ''' String.IsNullOrWhiteSpace(rec.HText42) is the in-memory test that treats Nothing, "" and
    ''' text of only spaces all as blank.
    ''' </summary>
    Private fHText42 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText42() As String
        Get
            Return fHText42
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText42", fHText42, value)
        End Set
    End Property
    ''' <summary>
    ''' When related data is split across several HText fields, for example a name in one and a code
    ''' in another, keeping them consistent is left to the caller; no field here checks another.
    ''' </summary>
    Private fHText43 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText43() As String
        Get
            Return fHText43
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText43", fHText43, value)
        End Set
    End Property
    Private fHText44 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText44() As String
        Get
            Return fHText44
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText44", fHText44, value)
        End Set
    End Property
    ''' <summary>
    ''' rec.HText45.Equals(x) throws NullReferenceException when the field is Nothing.
    ''' String.Equals(a, b) or VB's = operator handle Nothing without throwing.
    ''' </summary>
    Private fHText45 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText45() As String
        Get
            Return fHText45
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText45", fHText45, value)
        End Set
    End Property
    Private fHText46 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText46() As String
        Get
            Return fHText46
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText46", fHText46, value)
        End Set
    End Property
    ''' <summary>
    ''' A starts-with filter on Fields.HText47 matches from the first stored character, so a stored
    ''' leading space or a different case can make it miss.
    ''' </summary>
    Private fHText47 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText47() As String
        Get
            Return fHText47
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText47", fHText47, value)
        End Set
    End Property
    Private fHText48 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText48() As String
        Get
            Return fHText48
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText48", fHText48, value)
        End Set
    End Property
    Private fHText49 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText49() As String
        Get
            Return fHText49
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText49", fHText49, value)
        End Set
    End Property
    ''' <summary>
    ''' Text is kept with characters such as &lt; and &amp; exactly as typed, so writing HText50
    ''' into HTML or other markup requires encoding it at that point.
    ''' </summary>
    Private fHText50 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText50() As String
        Get
            Return fHText50
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText50", fHText50, value)
        End Set
    End Property
    Private fHText51 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText51() As String
        Get
            Return fHText51
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText51", fHText51, value)
        End Set
    End Property
    Private fHText52 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText52() As String
        Get
            Return fHText52
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText52", fHText52, value)
        End Set
    End Property
    Private fHText53 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText53() As String
        Get
            Return fHText53
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText53", fHText53, value)
        End Set
    End Property
    ''' <summary>
    ''' Text length per record is not capped, so one record can grow large. Loading many records at
    ''' once also loads all of their text, which matters for memory on long lists.
    ''' </summary>
    Private fHText54 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText54() As String
        Get
            Return fHText54
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText54", fHText54, value)
        End Set
    End Property
    Private fHText55 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText55() As String
        Get
            Return fHText55
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText55", fHText55, value)
        End Set
    End Property
    Private fHText56 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText56() As String
        Get
            Return fHText56
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText56", fHText56, value)
        End Set
    End Property
    Private fHText57 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText57() As String
        Get
            Return fHText57
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText57", fHText57, value)
        End Set
    End Property
    ''' <summary>
    ''' Text concatenated by hand into a criteria string would need its quotes escaped. Building the
    ''' criterion from Fields.HText58 with a value operand keeps the text out of the string
    ''' altogether.
    ''' </summary>
    Private fHText58 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText58() As String
        Get
            Return fHText58
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText58", fHText58, value)
        End Set
    End Property
    Private fHText59 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText59() As String
        Get
            Return fHText59
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText59", fHText59, value)
        End Set
    End Property
    ''' <summary>
    ''' HText60 ends the third text block. The date fields HDate1 to HDate10 come next, then HText61
    ''' onward.
    ''' </summary>
    Private fHText60 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText60() As String
        Get
            Return fHText60
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText60", fHText60, value)
        End Set
    End Property
    ''' <summary>
    ''' Date fields, first block (HDate1 to HDate10). Date is a value type that starts at
    ''' Date.MinValue. Code that shows or compares these dates must treat that value as "not
    ''' entered", since the type has no empty state.
    ''' </summary>
    Private fHDate1 As Date
    ''' <summary>
    ''' Date here is System.DateTime, which holds a time of day as well as the day. A value set from
    ''' Now keeps hours and minutes, while one set from Today is at midnight, and the two compare as
    ''' different.
    ''' </summary>
    Public Property HDate1() As Date
        Get
            Return fHDate1
        End Get
        Set(ByVal value As Date)
            ' DateTime equality compares ticks only and ignores Kind, so in .NET a local value and
            ' a UTC value with the same clock reading count as equal.
            SetPropertyValue(Of Date)("HDate1", fHDate1, value)
        End Set
    End Property
    ''' <summary>
    ''' To match one calendar day when times are stored, filter HDate2 as at least that day's
    ''' midnight and less than the next midnight. An equality test against the day alone misses a
    ''' value such as that day at 14:30.
    ''' </summary>
    Private fHDate2 As Date
    Public Property HDate2() As Date
        Get
            Return fHDate2
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate2", fHDate2, value)
        End Set
    End Property
    ''' <summary>
    ''' Subtracting a never-entered HDate3 from a real date does not fail. It gives a TimeSpan of
    ''' about two thousand years, which then flows into any age or duration worked out from it.
    ''' </summary>
    Private fHDate3 As Date
    Public Property HDate3() As Date
        Get
            Return fHDate3
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate3", fHDate3, value)
        End Set
    End Property
    ''' <summary>
    ''' No time zone is recorded; the class keeps the DateTime's clock reading. Values written on
    ''' machines in different zones compare correctly only if callers agree on one zone.
    ''' </summary>
    Private fHDate4 As Date
    Public Property HDate4() As Date
        Get
            Return fHDate4
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate4", fHDate4, value)
        End Set
    End Property
    ''' <summary>
    ''' HDate5.AddDays(-1) on a never-entered value throws ArgumentOutOfRangeException, because
    ''' Date.MinValue has no earlier day.
    ''' </summary>
    Private fHDate5 As Date
    Public Property HDate5() As Date
        Get
            Return fHDate5
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate5", fHDate5, value)
        End Set
    End Property
    ''' <summary>
    ''' ToString on HDate6 follows the current culture, so day and month swap places between
    ''' regional settings. A fixed format string keeps exports the same on every machine.
    ''' </summary>
    Private fHDate6 As Date
    Public Property HDate6() As Date
        Get
            Return fHDate6
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate6", fHDate6, value)
        End Set
    End Property
    Private fHDate7 As Date
    Public Property HDate7() As Date
        Get
            Return fHDate7
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate7", fHDate7, value)
        End Set
    End Property
    ''' <summary>
    ''' An ascending sort by HDate8 lists never-entered records first, since they hold the earliest
    ''' possible value; a descending sort lists them last.
    ''' </summary>
    Private fHDate8 As Date
    Public Property HDate8() As Date
        Get
            Return fHDate8
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate8", fHDate8, value)
        End Set
    End Property
    Private fHDate9 As Date
    Public Property HDate9() As Date
        Get
            Return fHDate9
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate9", fHDate9, value)
        End Set
    End Property
    ''' <summary>
    ''' HDate10 ends the first date block. The second, HDate11 to HDate40, comes after the fourth
    ''' text block.
    ''' </summary>
    Private fHDate10 As Date
    Public Property HDate10() As Date
        Get
            Return fHDate10
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate10", fHDate10, value)
        End Set
    End Property
    ''' <summary>
    ''' Fourth text block (HText61 to HText80). HText80 is the highest text number, so text fields
    ''' run 1 to 80 with no gaps.
    ''' </summary>
    Private fHText61 As String
    ''' <summary>
    ''' The fourth and last text block begins here. A new text field needs the same size attribute,
    ''' a setter literal matching its name, and a FieldsClass handle.
    ''' </summary>
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText61() As String
        Get
            Return fHText61
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText61", fHText61, value)
        End Set
    End Property
    ''' <summary>
    ''' Text typed into a WinForms TextBox comes back as "" rather than Nothing, because
    ''' TextBox.Text never returns Nothing. Copying it into HText62 on save turns a null column into
    ''' an empty string.
    ''' </summary>
    Private fHText62 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText62() As String
        Get
            Return fHText62
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText62", fHText62, value)
        End Set
    End Property
    Private fHText63 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText63() As String
        Get
            Return fHText63
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText63", fHText63, value)
        End Set
    End Property
    ''' <summary>
    ''' A search across several text fields needs one criterion per field joined with Or; no single
    ''' handle covers all 80.
    ''' </summary>
    Private fHText64 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText64() As String
        Get
            Return fHText64
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText64", fHText64, value)
        End Set
    End Property
    Private fHText65 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText65() As String
        Get
            Return fHText65
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText65", fHText65, value)
        End Set
    End Property
    Private fHText66 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText66() As String
        Get
            Return fHText66
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText66", fHText66, value)
        End Set
    End Property
    ''' <summary>
    ''' Converting HText67 to a number with Decimal.Parse throws FormatException on non-numeric text
    ''' and ArgumentNullException on Nothing. Decimal.TryParse returns False for both.
    ''' </summary>
    Private fHText67 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText67() As String
        Get
            Return fHText67
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText67", fHText67, value)
        End Set
    End Property
    Private fHText68 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText68() As String
        Get
            Return fHText68
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText68", fHText68, value)
        End Set
    End Property
    ''' <summary>
    ''' Many emoji take two UTF-16 code units, so String.Length on HText69 counts each of them as
    ''' two characters.
    ''' </summary>
    Private fHText69 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText69() As String
        Get
            Return fHText69
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText69", fHText69, value)
        End Set
    End Property
    Private fHText70 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText70() As String
        Get
            Return fHText70
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText70", fHText70, value)
        End Set
    End Property
    Private fHText71 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText71() As String
        Get
            Return fHText71
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText71", fHText71, value)
        End Set
    End Property
    ''' <summary>
    ''' Substring(0, 10) on HText72 throws ArgumentOutOfRangeException for text shorter than ten
    ''' characters, and NullReferenceException on Nothing, so check the value first.
    ''' </summary>
    Private fHText72 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText72() As String
        Get
            Return fHText72
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText72", fHText72, value)
        End Set
    End Property
    Private fHText73 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText73() As String
        Get
            Return fHText73
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText73", fHText73, value)
        End Set
    End Property
    Private fHText74 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText74() As String
        Get
            Return fHText74
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText74", fHText74, value)
        End Set
    End Property
    ''' <summary>
    ''' Nothing in the class ties HText75 to any other field, so clearing it leaves related numbers,
    ''' dates and flags as they were.
    ''' </summary>
    Private fHText75 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText75() As String
        Get
            Return fHText75
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText75", fHText75, value)
        End Set
    End Property
    Private fHText76 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText76() As String
        Get
            Return fHText76
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText76", fHText76, value)
        End Set
    End Property
    Private fHText77 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText77() As String
        Get
            Return fHText77
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText77", fHText77, value)
        End Set
    End Property
    Private fHText78 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText78() As String
        Get
            Return fHText78
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText78", fHText78, value)
        End Set
    End Property
    Private fHText79 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText79() As String
        Get
            Return fHText79
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText79", fHText79, value)
        End Set
    End Property
    ''' <summary>
    ''' HText80 is the last text field. The next block holds the remaining thirty date fields.
    ''' </summary>
    Private fHText80 As String
    <DevExpress.Xpo.SizeAttribute(-1)> _
    Public Property HText80() As String
        Get
            Return fHText80
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("HText80", fHText80, value)
        End Set
    End Property
    ''' <summary>
    ''' Second date block (HDate11 to HDate40). HDate40 is the highest date number.
    ''' </summary>
    Private fHDate11 As Date
    ''' <summary>
    ''' HDate11 onward follow the first date block's pattern exactly. The split into two blocks has
    ''' no effect on storage or queries.
    ''' </summary>
    Public Property HDate11() As Date
        Get
            ' Date is a value type, so the getter hands back a copy. Calling AddDays on it
            ' produces a new value and leaves the record unchanged until that value is assigned.
            Return fHDate11
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate11", fHDate11, value)
        End Set
    End Property
    Private fHDate12 As Date
    Public Property HDate12() As Date
        Get
            Return fHDate12
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate12", fHDate12, value)
        End Set
    End Property
    ''' <summary>
    ''' In memory a Date has a resolution of 100 nanoseconds, and many database date types keep
    ''' less. A value read back after a save can therefore differ in its smallest digits from the
    ''' copy that was assigned.
    ''' </summary>
    Private fHDate13 As Date
    Public Property HDate13() As Date
        Get
            Return fHDate13
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate13", fHDate13, value)
        End Set
    End Property
    Private fHDate14 As Date
    Public Property HDate14() As Date
        Get
            Return fHDate14
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate14", fHDate14, value)
        End Set
    End Property
    ''' <summary>
    ''' Comparing two date fields to see which came first works only when both were entered, because
    ''' an unset one always appears earlier.
    ''' </summary>
    Private fHDate15 As Date
    Public Property HDate15() As Date
        Get
            Return fHDate15
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate15", fHDate15, value)
        End Set
    End Property
    Private fHDate16 As Date
    Public Property HDate16() As Date
        Get
            Return fHDate16
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate16", fHDate16, value)
        End Set
    End Property
    ''' <summary>
    ''' A date picker that returns only the date part stores midnight, which suits day-based
    ''' filters. A value from Now stores the current time and needs the range form of filter.
    ''' </summary>
    Private fHDate17 As Date
    Public Property HDate17() As Date
        Get
            Return fHDate17
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate17", fHDate17, value)
        End Set
    End Property
    Private fHDate18 As Date
    Public Property HDate18() As Date
        Get
            Return fHDate18
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate18", fHDate18, value)
        End Set
    End Property
    ''' <summary>
    ''' AddMonths clamps to the last day of a shorter month, so the last day of a 31-day month plus
    ''' one month gives the last day of the next month.
    ''' </summary>
    Private fHDate19 As Date
    Public Property HDate19() As Date
        Get
            Return fHDate19
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate19", fHDate19, value)
        End Set
    End Property
    Private fHDate20 As Date
    Public Property HDate20() As Date
        Get
            Return fHDate20
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate20", fHDate20, value)
        End Set
    End Property
    Private fHDate21 As Date
    Public Property HDate21() As Date
        Get
            Return fHDate21
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate21", fHDate21, value)
        End Set
    End Property
    Private fHDate22 As Date
    Public Property HDate22() As Date
        Get
            Return fHDate22
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate22", fHDate22, value)
        End Set
    End Property
    ''' <summary>
    ''' Grouping records by HDate23 groups by the exact stored moment. Grouping by day needs the
    ''' date part taken first, or records from the same day at different times fall into separate
    ''' groups.
    ''' </summary>
    Private fHDate23 As Date
    Public Property HDate23() As Date
        Get
            Return fHDate23
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate23", fHDate23, value)
        End Set
    End Property
    Private fHDate24 As Date
    Public Property HDate24() As Date
        Get
            Return fHDate24
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate24", fHDate24, value)
        End Set
    End Property
    ''' <summary>
    ''' DateTime.Parse reads user text by the current culture, so the same string can give a
    ''' day-first or a month-first reading. ParseExact with a fixed pattern gives one reading
    ''' everywhere.
    ''' </summary>
    Private fHDate25 As Date
    Public Property HDate25() As Date
        Get
            Return fHDate25
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate25", fHDate25, value)
        End Set
    End Property
    Private fHDate26 As Date
    Public Property HDate26() As Date
        Get
            Return fHDate26
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate26", fHDate26, value)
        End Set
    End Property
    Private fHDate27 As Date
    Public Property HDate27() As Date
        Get
            Return fHDate27
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate27", fHDate27, value)
        End Set
    End Property
    Private fHDate28 As Date
    Public Property HDate28() As Date
        Get
            Return fHDate28
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate28", fHDate28, value)
        End Set
    End Property
    ''' <summary>
    ''' Nullable(Of Date) is not used, so clearing HDate29 in code means assigning Date.MinValue, or
    ''' Nothing, which VB converts to that same value.
    ''' </summary>
    Private fHDate29 As Date
    Public Property HDate29() As Date
        Get
            Return fHDate29
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate29", fHDate29, value)
        End Set
    End Property
    Private fHDate30 As Date
    Public Property HDate30() As Date
        Get
            Return fHDate30
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate30", fHDate30, value)
        End Set
    End Property
    Private fHDate31 As Date
    Public Property HDate31() As Date
        Get
            Return fHDate31
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate31", fHDate31, value)
        End Set
    End Property
    Private fHDate32 As Date
    Public Property HDate32() As Date
        Get
            Return fHDate32
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate32", fHDate32, value)
        End Set
    End Property
    ''' <summary>
    ''' Subtracting one date field from another gives a TimeSpan. Its Days property counts whole
    ''' days, while TotalDays includes the fraction that comes from the times of day.
    ''' </summary>
    Private fHDate33 As Date
    Public Property HDate33() As Date
        Get
            Return fHDate33
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate33", fHDate33, value)
        End Set
    End Property
    Private fHDate34 As Date
    Public Property HDate34() As Date
        Get
            Return fHDate34
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate34", fHDate34, value)
        End Set
    End Property
    Private fHDate35 As Date
    Public Property HDate35() As Date
        Get
            Return fHDate35
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate35", fHDate35, value)
        End Set
    End Property
    Private fHDate36 As Date
    Public Property HDate36() As Date
        Get
            Return fHDate36
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate36", fHDate36, value)
        End Set
    End Property
    ''' <summary>
    ''' When looking for the newest of several dates, Date.MinValue never wins, so unset fields drop
    ''' out of a "latest" check on their own. In an "earliest" check they win every time.
    ''' </summary>
    Private fHDate37 As Date
    Public Property HDate37() As Date
        Get
            Return fHDate37
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate37", fHDate37, value)
        End Set
    End Property
    Private fHDate38 As Date
    Public Property HDate38() As Date
        Get
            Return fHDate38
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate38", fHDate38, value)
        End Set
    End Property
    Private fHDate39 As Date
    Public Property HDate39() As Date
        Get
            Return fHDate39
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate39", fHDate39, value)
        End Set
    End Property
    ''' <summary>
    ''' HDate40 is the last date field. The class continues with the third number block.
    ''' </summary>
    Private fHDate40 As Date
    Public Property HDate40() As Date
        Get
            Return fHDate40
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("HDate40", fHDate40, value)
        End Set
    End Property
    ''' <summary>
    ''' Third number block (HNumeric41 to HNumeric90). HNumeric90 is the highest number field, so
    ''' number fields run 1 to 90.
    ''' </summary>
    Private fHNumeric41 As Decimal
    ''' <summary>
    ''' HNumeric41 opens the third and largest number block, fifty fields up to HNumeric90, which
    ''' behave the same as the first two blocks.
    ''' </summary>
    Public Property HNumeric41() As Decimal
        Get
            Return fHNumeric41
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric41", fHNumeric41, value)
        End Set
    End Property
    ''' <summary>
    ''' Decimal.Round(value, 2) also rounds halves to the even neighbour by default, so 0.125
    ''' becomes 0.12 and 0.135 becomes 0.14.
    ''' </summary>
    Private fHNumeric42 As Decimal
    Public Property HNumeric42() As Decimal
        Get
            Return fHNumeric42
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric42", fHNumeric42, value)
        End Set
    End Property
    Private fHNumeric43 As Decimal
    Public Property HNumeric43() As Decimal
        Get
            Return fHNumeric43
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric43", fHNumeric43, value)
        End Set
    End Property
    ''' <summary>
    ''' A quantity and its unit price kept in two fields give a total only when code multiplies
    ''' them; no field here is computed from others.
    ''' </summary>
    Private fHNumeric44 As Decimal
    Public Property HNumeric44() As Decimal
        Get
            Return fHNumeric44
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric44", fHNumeric44, value)
        End Set
    End Property
    Private fHNumeric45 As Decimal
    Public Property HNumeric45() As Decimal
        Get
            Return fHNumeric45
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric45", fHNumeric45, value)
        End Set
    End Property
    Private fHNumeric46 As Decimal
    Public Property HNumeric46() As Decimal
        Get
            Return fHNumeric46
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric46", fHNumeric46, value)
        End Set
    End Property
    Private fHNumeric47 As Decimal
    Public Property HNumeric47() As Decimal
        Get
            Return fHNumeric47
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric47", fHNumeric47, value)
        End Set
    End Property
    Private fHNumeric48 As Decimal
    Public Property HNumeric48() As Decimal
        Get
            Return fHNumeric48
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric48", fHNumeric48, value)
        End Set
    End Property
    Private fHNumeric49 As Decimal
    Public Property HNumeric49() As Decimal
        Get
            Return fHNumeric49
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric49", fHNumeric49, value)
        End Set
    End Property
    ''' <summary>
    ''' VB's \ operator converts Decimal operands to Long before dividing, and Option Strict On
    ''' refuses it. So 7.5 \ 2 gives 4 (7.5 rounds to 8, then 8 \ 2), where / gives 3.75.
    ''' </summary>
    Private fHNumeric50 As Decimal
    Public Property HNumeric50() As Decimal
        Get
            Return fHNumeric50
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric50", fHNumeric50, value)
        End Set
    End Property
    Private fHNumeric51 As Decimal
    Public Property HNumeric51() As Decimal
        Get
            Return fHNumeric51
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric51", fHNumeric51, value)
        End Set
    End Property
    Private fHNumeric52 As Decimal
    Public Property HNumeric52() As Decimal
        Get
            Return fHNumeric52
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric52", fHNumeric52, value)
        End Set
    End Property
    Private fHNumeric53 As Decimal
    Public Property HNumeric53() As Decimal
        Get
            Return fHNumeric53
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric53", fHNumeric53, value)
        End Set
    End Property
    ''' <summary>
    ''' Values from a Single or Double source, such as 0.1, are not held exactly by binary types.
    ''' Converting them to Decimal once, where they enter, keeps later comparisons with these fields
    ''' consistent.
    ''' </summary>
    Private fHNumeric54 As Decimal
    Public Property HNumeric54() As Decimal
        Get
            Return fHNumeric54
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric54", fHNumeric54, value)
        End Set
    End Property
    Private fHNumeric55 As Decimal
    Public Property HNumeric55() As Decimal
        Get
            Return fHNumeric55
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric55", fHNumeric55, value)
        End Set
    End Property
    Private fHNumeric56 As Decimal
    Public Property HNumeric56() As Decimal
        Get
            Return fHNumeric56
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric56", fHNumeric56, value)
        End Set
    End Property
    Private fHNumeric57 As Decimal
    Public Property HNumeric57() As Decimal
        Get
            Return fHNumeric57
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric57", fHNumeric57, value)
        End Set
    End Property
    ''' <summary>
    ''' Numbers exported as text should use an invariant culture format, or a reader on another
    ''' machine may parse 1.5 as 15 or fail.
    ''' </summary>
    Private fHNumeric58 As Decimal
    Public Property HNumeric58() As Decimal
        Get
            Return fHNumeric58
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric58", fHNumeric58, value)
        End Set
    End Property
    Private fHNumeric59 As Decimal
    Public Property HNumeric59() As Decimal
        Get
            Return fHNumeric59
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric59", fHNumeric59, value)
        End Set
    End Property
    Private fHNumeric60 As Decimal
    Public Property HNumeric60() As Decimal
        Get
            Return fHNumeric60
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric60", fHNumeric60, value)
        End Set
    End Property
    Private fHNumeric61 As Decimal
    Public Property HNumeric61() As Decimal
        Get
            Return fHNumeric61
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric61", fHNumeric61, value)
        End Set
    End Property
    ''' <summary>
    ''' VB's Mod keeps the sign of the dividend, so -7 Mod 3 is -1, not 2, which matters if
    ''' HNumeric62 feeds cycles or buckets.
    ''' </summary>
    Private fHNumeric62 As Decimal
    Public Property HNumeric62() As Decimal
        Get
            Return fHNumeric62
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric62", fHNumeric62, value)
        End Set
    End Property
    Private fHNumeric63 As Decimal
    Public Property HNumeric63() As Decimal
        Get
            Return fHNumeric63
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric63", fHNumeric63, value)
        End Set
    End Property
    Private fHNumeric64 As Decimal
    Public Property HNumeric64() As Decimal
        Get
            Return fHNumeric64
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric64", fHNumeric64, value)
        End Set
    End Property
    Private fHNumeric65 As Decimal
    Public Property HNumeric65() As Decimal
        Get
            Return fHNumeric65
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric65", fHNumeric65, value)
        End Set
    End Property
    ''' <summary>
    ''' Decimal.Parse rejects exponent forms such as "1E3" unless NumberStyles.Float is passed, so
    ''' text from scientific tools may need that style.
    ''' </summary>
    Private fHNumeric66 As Decimal
    Public Property HNumeric66() As Decimal
        Get
            Return fHNumeric66
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric66", fHNumeric66, value)
        End Set
    End Property
    Private fHNumeric67 As Decimal
    Public Property HNumeric67() As Decimal
        Get
            Return fHNumeric67
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric67", fHNumeric67, value)
        End Set
    End Property
    Private fHNumeric68 As Decimal
    Public Property HNumeric68() As Decimal
        Get
            Return fHNumeric68
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric68", fHNumeric68, value)
        End Set
    End Property
    Private fHNumeric69 As Decimal
    Public Property HNumeric69() As Decimal
        Get
            Return fHNumeric69
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric69", fHNumeric69, value)
        End Set
    End Property
    ''' <summary>
    ''' A number field used as a category code compares by value, so 1 and 1.0 match. Code that
    ''' mixes text and number forms of the same code should compare the numbers.
    ''' </summary>
    Private fHNumeric70 As Decimal
    Public Property HNumeric70() As Decimal
        Get
            Return fHNumeric70
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric70", fHNumeric70, value)
        End Set
    End Property
    Private fHNumeric71 As Decimal
    Public Property HNumeric71() As Decimal
        Get
            Return fHNumeric71
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric71", fHNumeric71, value)
        End Set
    End Property
    Private fHNumeric72 As Decimal
    Public Property HNumeric72() As Decimal
        Get
            Return fHNumeric72
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric72", fHNumeric72, value)
        End Set
    End Property
    Private fHNumeric73 As Decimal
    Public Property HNumeric73() As Decimal
        Get
            Return fHNumeric73
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric73", fHNumeric73, value)
        End Set
    End Property
    ''' <summary>
    ''' Summing fifty fields such as HNumeric41 to HNumeric90 in code means naming each property,
    ''' because the class offers no indexed access to them.
    ''' </summary>
    Private fHNumeric74 As Decimal
    Public Property HNumeric74() As Decimal
        Get
            Return fHNumeric74
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric74", fHNumeric74, value)
        End Set
    End Property
    Private fHNumeric75 As Decimal
    Public Property HNumeric75() As Decimal
        Get
            Return fHNumeric75
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric75", fHNumeric75, value)
        End Set
    End Property
    Private fHNumeric76 As Decimal
    Public Property HNumeric76() As Decimal
        Get
            Return fHNumeric76
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric76", fHNumeric76, value)
        End Set
    End Property
    Private fHNumeric77 As Decimal
    Public Property HNumeric77() As Decimal
        Get
            Return fHNumeric77
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric77", fHNumeric77, value)
        End Set
    End Property
    ''' <summary>
    ''' Math.Abs keeps both the Decimal type and its scale, so Math.Abs(-2.50D) is 2.50.
    ''' </summary>
    Private fHNumeric78 As Decimal
    Public Property HNumeric78() As Decimal
        Get
            Return fHNumeric78
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric78", fHNumeric78, value)
        End Set
    End Property
    Private fHNumeric79 As Decimal
    Public Property HNumeric79() As Decimal
        Get
            Return fHNumeric79
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric79", fHNumeric79, value)
        End Set
    End Property
    Private fHNumeric80 As Decimal
    Public Property HNumeric80() As Decimal
        Get
            Return fHNumeric80
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric80", fHNumeric80, value)
        End Set
    End Property
    Private fHNumeric81 As Decimal
    Public Property HNumeric81() As Decimal
        Get
            Return fHNumeric81
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric81", fHNumeric81, value)
        End Set
    End Property
    ''' <summary>
    ''' Ceiling rounds toward positive infinity and Floor toward negative infinity, so
    ''' Math.Ceiling(-1.2D) is -1 and Math.Floor(-1.2D) is -2.
    ''' </summary>
    Private fHNumeric82 As Decimal
    Public Property HNumeric82() As Decimal
        Get
            Return fHNumeric82
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric82", fHNumeric82, value)
        End Set
    End Property
    Private fHNumeric83 As Decimal
    Public Property HNumeric83() As Decimal
        Get
            Return fHNumeric83
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric83", fHNumeric83, value)
        End Set
    End Property
    Private fHNumeric84 As Decimal
    Public Property HNumeric84() As Decimal
        Get
            Return fHNumeric84
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric84", fHNumeric84, value)
        End Set
    End Property
    Private fHNumeric85 As Decimal
    Public Property HNumeric85() As Decimal
        Get
            Return fHNumeric85
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric85", fHNumeric85, value)
        End Set
    End Property
    ''' <summary>
    ''' A whole number stored here stays exact, but ToString("N0") adds grouping, turning 12345 into
    ''' "12,345" under cultures that use a comma.
    ''' </summary>
    Private fHNumeric86 As Decimal
    Public Property HNumeric86() As Decimal
        Get
            Return fHNumeric86
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric86", fHNumeric86, value)
        End Set
    End Property
    Private fHNumeric87 As Decimal
    Public Property HNumeric87() As Decimal
        Get
            Return fHNumeric87
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric87", fHNumeric87, value)
        End Set
    End Property
    Private fHNumeric88 As Decimal
    Public Property HNumeric88() As Decimal
        Get
            Return fHNumeric88
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric88", fHNumeric88, value)
        End Set
    End Property
    Private fHNumeric89 As Decimal
    Public Property HNumeric89() As Decimal
        Get
            Return fHNumeric89
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric89", fHNumeric89, value)
        End Set
    End Property
    ''' <summary>
    ''' HNumeric90 is the last number field. The remaining properties form the second yes/no block.
    ''' </summary>
    Private fHNumeric90 As Decimal
    Public Property HNumeric90() As Decimal
        Get
            Return fHNumeric90
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("HNumeric90", fHNumeric90, value)
        End Set
    End Property
    ''' <summary>
    ''' Second yes/no block (HBool41 to HBool115). HBool115 is the highest yes/no number.
    ''' </summary>
    Private fHBool41 As Boolean
    ''' <summary>
    ''' HBool41 starts the second and largest yes/no block, seventy-five flags ending at HBool115.
    ''' </summary>
    Public Property HBool41() As Boolean
        Get
            Return fHBool41
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool41", fHBool41, value)
        End Set
    End Property
    Private fHBool42 As Boolean
    Public Property HBool42() As Boolean
        Get
            Return fHBool42
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool42", fHBool42, value)
        End Set
    End Property
    ''' <summary>
    ''' A flag can take a comparison result directly, as in rec.HBool43 = amount &gt; 0. The setter
    ''' sees only the final Boolean.
    ''' </summary>
    Private fHBool43 As Boolean
    Public Property HBool43() As Boolean
        Get
            Return fHBool43
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool43", fHBool43, value)
        End Set
    End Property
    Private fHBool44 As Boolean
    Public Property HBool44() As Boolean
        Get
            Return fHBool44
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool44", fHBool44, value)
        End Set
    End Property
    Private fHBool45 As Boolean
    Public Property HBool45() As Boolean
        Get
            Return fHBool45
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool45", fHBool45, value)
        End Set
    End Property
    Private fHBool46 As Boolean
    Public Property HBool46() As Boolean
        Get
            Return fHBool46
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool46", fHBool46, value)
        End Set
    End Property
    ''' <summary>
    ''' Xor on two flags is True when exactly one of them is set, which expresses "one or the other
    ''' but not both" across HBool fields.
    ''' </summary>
    Private fHBool47 As Boolean
    Public Property HBool47() As Boolean
        Get
            Return fHBool47
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool47", fHBool47, value)
        End Set
    End Property
    Private fHBool48 As Boolean
    Public Property HBool48() As Boolean
        Get
            Return fHBool48
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool48", fHBool48, value)
        End Set
    End Property
    Private fHBool49 As Boolean
    Public Property HBool49() As Boolean
        Get
            Return fHBool49
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool49", fHBool49, value)
        End Set
    End Property
    Private fHBool50 As Boolean
    Public Property HBool50() As Boolean
        Get
            Return fHBool50
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool50", fHBool50, value)
        End Set
    End Property
    ''' <summary>
    ''' A filter on several flags at once, such as HBool51 and HBool52 both True, joins one
    ''' criterion per handle, and the database answers it from the separate columns.
    ''' </summary>
    Private fHBool51 As Boolean
    Public Property HBool51() As Boolean
        Get
            Return fHBool51
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool51", fHBool51, value)
        End Set
    End Property
    Private fHBool52 As Boolean
    Public Property HBool52() As Boolean
        Get
            Return fHBool52
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool52", fHBool52, value)
        End Set
    End Property
    Private fHBool53 As Boolean
    Public Property HBool53() As Boolean
        Get
            Return fHBool53
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool53", fHBool53, value)
        End Set
    End Property
    Private fHBool54 As Boolean
    Public Property HBool54() As Boolean
        Get
            Return fHBool54
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool54", fHBool54, value)
        End Set
    End Property
    ''' <summary>
    ''' Convert.ToInt32(True) gives 1, unlike VB's CInt, which gives -1, so code that turns flags
    ''' into numbers elsewhere should use one of the two consistently.
    ''' </summary>
    Private fHBool55 As Boolean
    Public Property HBool55() As Boolean
        Get
            Return fHBool55
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool55", fHBool55, value)
        End Set
    End Property
    Private fHBool56 As Boolean
    Public Property HBool56() As Boolean
        Get
            Return fHBool56
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool56", fHBool56, value)
        End Set
    End Property
    Private fHBool57 As Boolean
    Public Property HBool57() As Boolean
        Get
            Return fHBool57
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool57", fHBool57, value)
        End Set
    End Property
    Private fHBool58 As Boolean
    Public Property HBool58() As Boolean
        Get
            Return fHBool58
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool58", fHBool58, value)
        End Set
    End Property
    ''' <summary>
    ''' A record with HBool59 True and a related detail field blank is accepted. The class does not
    ''' check that a flag and any related fields agree.
    ''' </summary>
    Private fHBool59 As Boolean
    Public Property HBool59() As Boolean
        Get
            Return fHBool59
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool59", fHBool59, value)
        End Set
    End Property
    Private fHBool60 As Boolean
    Public Property HBool60() As Boolean
        Get
            Return fHBool60
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool60", fHBool60, value)
        End Set
    End Property
    Private fHBool61 As Boolean
    Public Property HBool61() As Boolean
        Get
            Return fHBool61
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool61", fHBool61, value)
        End Set
    End Property
    Private fHBool62 As Boolean
    Public Property HBool62() As Boolean
        Get
            Return fHBool62
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool62", fHBool62, value)
        End Set
    End Property
    Private fHBool63 As Boolean
    Public Property HBool63() As Boolean
        Get
            Return fHBool63
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool63", fHBool63, value)
        End Set
    End Property
    Private fHBool64 As Boolean
    Public Property HBool64() As Boolean
        Get
            Return fHBool64
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool64", fHBool64, value)
        End Set
    End Property
    ''' <summary>
    ''' Counting how many flags in a range are set means reading each property in turn with If(flag,
    ''' 1, 0), because there is no collection of flags to loop over.
    ''' </summary>
    Private fHBool65 As Boolean
    Public Property HBool65() As Boolean
        Get
            Return fHBool65
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool65", fHBool65, value)
        End Set
    End Property
    Private fHBool66 As Boolean
    Public Property HBool66() As Boolean
        Get
            Return fHBool66
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool66", fHBool66, value)
        End Set
    End Property
    Private fHBool67 As Boolean
    Public Property HBool67() As Boolean
        Get
            Return fHBool67
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool67", fHBool67, value)
        End Set
    End Property
    Private fHBool68 As Boolean
    Public Property HBool68() As Boolean
        Get
            Return fHBool68
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool68", fHBool68, value)
        End Set
    End Property
    ''' <summary>
    ''' When code sets a flag from other fields, the flag does not follow later changes to those
    ''' fields; nothing here recomputes it.
    ''' </summary>
    Private fHBool69 As Boolean
    Public Property HBool69() As Boolean
        Get
            Return fHBool69
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool69", fHBool69, value)
        End Set
    End Property
    Private fHBool70 As Boolean
    Public Property HBool70() As Boolean
        Get
            Return fHBool70
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool70", fHBool70, value)
        End Set
    End Property
    Private fHBool71 As Boolean
    Public Property HBool71() As Boolean
        Get
            Return fHBool71
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool71", fHBool71, value)
        End Set
    End Property
    Private fHBool72 As Boolean
    Public Property HBool72() As Boolean
        Get
            Return fHBool72
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool72", fHBool72, value)
        End Set
    End Property
    Private fHBool73 As Boolean
    Public Property HBool73() As Boolean
        Get
            Return fHBool73
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool73", fHBool73, value)
        End Set
    End Property
    Private fHBool74 As Boolean
    Public Property HBool74() As Boolean
        Get
            Return fHBool74
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool74", fHBool74, value)
        End Set
    End Property
    ''' <summary>
    ''' HBool75 and its neighbours are not grouped by meaning in code. Any screen that shows them
    ''' together decides that grouping itself.
    ''' </summary>
    Private fHBool75 As Boolean
    Public Property HBool75() As Boolean
        Get
            Return fHBool75
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool75", fHBool75, value)
        End Set
    End Property
    Private fHBool76 As Boolean
    Public Property HBool76() As Boolean
        Get
            Return fHBool76
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool76", fHBool76, value)
        End Set
    End Property
    Private fHBool77 As Boolean
    Public Property HBool77() As Boolean
        Get
            Return fHBool77
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool77", fHBool77, value)
        End Set
    End Property
    Private fHBool78 As Boolean
    Public Property HBool78() As Boolean
        Get
            Return fHBool78
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool78", fHBool78, value)
        End Set
    End Property
    ''' <summary>
    ''' A criterion that tests HBool79 for True matches only records where it was set to True. New
    ''' records saved without touching it never match.
    ''' </summary>
    Private fHBool79 As Boolean
    Public Property HBool79() As Boolean
        Get
            Return fHBool79
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool79", fHBool79, value)
        End Set
    End Property
    Private fHBool80 As Boolean
    Public Property HBool80() As Boolean
        Get
            Return fHBool80
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool80", fHBool80, value)
        End Set
    End Property
    Private fHBool81 As Boolean
    Public Property HBool81() As Boolean
        Get
            Return fHBool81
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool81", fHBool81, value)
        End Set
    End Property
    Private fHBool82 As Boolean
    Public Property HBool82() As Boolean
        Get
            Return fHBool82
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool82", fHBool82, value)
        End Set
    End Property
    ''' <summary>
    ''' IIf(rec.HBool83, a, b) evaluates both a and b before choosing, while If(rec.HBool83, a, b)
    ''' evaluates only the branch it picks.
    ''' </summary>
    Private fHBool83 As Boolean
    Public Property HBool83() As Boolean
        Get
            Return fHBool83
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool83", fHBool83, value)
        End Set
    End Property
    Private fHBool84 As Boolean
    Public Property HBool84() As Boolean
        Get
            Return fHBool84
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool84", fHBool84, value)
        End Set
    End Property
    Private fHBool85 As Boolean
    Public Property HBool85() As Boolean
        Get
            Return fHBool85
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool85", fHBool85, value)
        End Set
    End Property
    Private fHBool86 As Boolean
    Public Property HBool86() As Boolean
        Get
            Return fHBool86
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool86", fHBool86, value)
        End Set
    End Property
    ''' <summary>
    ''' A flag can be set any number of times before saving. Only the value held at save time
    ''' reaches the database.
    ''' </summary>
    Private fHBool87 As Boolean
    Public Property HBool87() As Boolean
        Get
            Return fHBool87
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool87", fHBool87, value)
        End Set
    End Property
    Private fHBool88 As Boolean
    Public Property HBool88() As Boolean
        Get
            Return fHBool88
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool88", fHBool88, value)
        End Set
    End Property
    Private fHBool89 As Boolean
    Public Property HBool89() As Boolean
        Get
            Return fHBool89
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool89", fHBool89, value)
        End Set
    End Property
    Private fHBool90 As Boolean
    Public Property HBool90() As Boolean
        Get
            Return fHBool90
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool90", fHBool90, value)
        End Set
    End Property
    ''' <summary>
    ''' CBool(DBNull.Value) throws InvalidCastException, so code copying raw rows into HBool91
    ''' outside XPO must map DBNull to a Boolean first.
    ''' </summary>
    Private fHBool91 As Boolean
    Public Property HBool91() As Boolean
        Get
            Return fHBool91
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool91", fHBool91, value)
        End Set
    End Property
    Private fHBool92 As Boolean
    Public Property HBool92() As Boolean
        Get
            Return fHBool92
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool92", fHBool92, value)
        End Set
    End Property
    Private fHBool93 As Boolean
    Public Property HBool93() As Boolean
        Get
            Return fHBool93
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool93", fHBool93, value)
        End Set
    End Property
    Private fHBool94 As Boolean
    Public Property HBool94() As Boolean
        Get
            Return fHBool94
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool94", fHBool94, value)
        End Set
    End Property
    Private fHBool95 As Boolean
    Public Property HBool95() As Boolean
        Get
            Return fHBool95
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool95", fHBool95, value)
        End Set
    End Property
    Private fHBool96 As Boolean
    Public Property HBool96() As Boolean
        Get
            Return fHBool96
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool96", fHBool96, value)
        End Set
    End Property
    ''' <summary>
    ''' Two records with the same HBool97 setting are not otherwise related; apart from ClientGUID,
    ''' no field links records.
    ''' </summary>
    Private fHBool97 As Boolean
    Public Property HBool97() As Boolean
        Get
            Return fHBool97
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool97", fHBool97, value)
        End Set
    End Property
    Private fHBool98 As Boolean
    Public Property HBool98() As Boolean
        Get
            Return fHBool98
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool98", fHBool98, value)
        End Set
    End Property
    Private fHBool99 As Boolean
    Public Property HBool99() As Boolean
        Get
            Return fHBool99
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool99", fHBool99, value)
        End Set
    End Property
    Private fHBool100 As Boolean
    Public Property HBool100() As Boolean
        Get
            Return fHBool100
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool100", fHBool100, value)
        End Set
    End Property
    ''' <summary>
    ''' From HBool100 on the names have three digits, and sorting names as text places HBool100
    ''' between HBool10 and HBool11. Code that lists fields by name should sort by the numeric
    ''' suffix.
    ''' </summary>
    Private fHBool101 As Boolean
    Public Property HBool101() As Boolean
        Get
            Return fHBool101
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool101", fHBool101, value)
        End Set
    End Property
    Private fHBool102 As Boolean
    Public Property HBool102() As Boolean
        Get
            Return fHBool102
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool102", fHBool102, value)
        End Set
    End Property
    Private fHBool103 As Boolean
    Public Property HBool103() As Boolean
        Get
            Return fHBool103
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool103", fHBool103, value)
        End Set
    End Property
    Private fHBool104 As Boolean
    Public Property HBool104() As Boolean
        Get
            Return fHBool104
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool104", fHBool104, value)
        End Set
    End Property
    Private fHBool105 As Boolean
    Public Property HBool105() As Boolean
        Get
            Return fHBool105
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool105", fHBool105, value)
        End Set
    End Property
    Private fHBool106 As Boolean
    Public Property HBool106() As Boolean
        Get
            Return fHBool106
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool106", fHBool106, value)
        End Set
    End Property
    ''' <summary>
    ''' Clearing all flags on a record means assigning False to each one, and each assignment that
    ''' changes a value raises its own notice.
    ''' </summary>
    Private fHBool107 As Boolean
    Public Property HBool107() As Boolean
        Get
            Return fHBool107
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool107", fHBool107, value)
        End Set
    End Property
    Private fHBool108 As Boolean
    Public Property HBool108() As Boolean
        Get
            Return fHBool108
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool108", fHBool108, value)
        End Set
    End Property
    Private fHBool109 As Boolean
    Public Property HBool109() As Boolean
        Get
            Return fHBool109
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool109", fHBool109, value)
        End Set
    End Property
    Private fHBool110 As Boolean
    Public Property HBool110() As Boolean
        Get
            Return fHBool110
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool110", fHBool110, value)
        End Set
    End Property
    ''' <summary>
    ''' A flag that should start True on new records has to be set in AfterConstruction; as written,
    ''' every flag starts False.
    ''' </summary>
    Private fHBool111 As Boolean
    Public Property HBool111() As Boolean
        Get
            Return fHBool111
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool111", fHBool111, value)
        End Set
    End Property
    Private fHBool112 As Boolean
    Public Property HBool112() As Boolean
        Get
            Return fHBool112
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool112", fHBool112, value)
        End Set
    End Property
    Private fHBool113 As Boolean
    Public Property HBool113() As Boolean
        Get
            Return fHBool113
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool113", fHBool113, value)
        End Set
    End Property
    Private fHBool114 As Boolean
    Public Property HBool114() As Boolean
        Get
            Return fHBool114
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool114", fHBool114, value)
        End Set
    End Property
    ''' <summary>
    ''' Last persistent field. Adding a field needs three matching pieces: a backing field, a
    ''' property whose setter passes its own name, and an entry in FieldsClass below.
    ''' </summary>
    Private fHBool115 As Boolean
    ''' <summary>
    ''' The handle list in FieldsClass also ends with HBool115, so comparing the last entry of each
    ''' list is a quick check that they still end together.
    ''' </summary>
    Public Property HBool115() As Boolean
        Get
            Return fHBool115
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("HBool115", fHBool115, value)
        End Set
    End Property
    ''' <summary>
    ''' Binds the record to the given session. Loads, saves and deletes then run through that
    ''' session's unit of work. Use this form when the record must be saved together with other
    ''' objects from the same session.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        ' XPO calls this constructor when it loads existing rows. Work that should run only for
        ' new records belongs in AfterConstruction, not here.
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Binds the record to the shared default session. A record made this way cannot be mixed with
    ''' objects from another session in one save.
    ''' </summary>
    Public Sub New()
        ' DefaultSession is one Shared session for the whole program, so records built with this
        ' constructor share its object cache. Loading the same row again through it gives back the
        ' object it already holds.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' XPO calls this only for records created in code, not for rows loaded from the database.
    ''' Defaults placed here apply to new records only.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base call must stay first so base set-up finishes before any default is set here.
        MyBase.AfterConstruction()
    End Sub
    ''' <summary>
    ''' Shared entry point for building filters, for example Fields.ClientGUID = someGuid. The names
    ''' it produces carry no prefix, so they apply to ClientHistory queries directly.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Built on first read and reused afterwards. Each field read still returns a new
            ' OperandProperty, so callers can combine them freely.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                ' The instance is built with the parameterless constructor, so handles read
                ' through Fields produce names with no prefix.
                _Fields = New FieldsClass()
            End If
            ' Every read of Fields returns this one instance, so Fields.HText1 read in two places
            ' comes from the same FieldsClass; only the OperandProperty built by each read is new.
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Only this property writes the backing field. Until the first read it stays Nothing.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Named handles for every persistent field, used to build criteria without typing property
    ''' names as strings. The list must match the persistent properties one for one. A missing entry
    ''' leaves that field reachable only by a raw string. A misspelled one compiles but fails when
    ''' the query runs.
    ''' </summary>
    Public Class FieldsClass : Inherits DevExpress.Xpo.PersistentBase.FieldsClass
        ''' <summary>
        ''' With no prefix, GetNestedName returns the bare name, so HText1 yields "HText1".
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' For use when ClientHistory is reached through another object's property. The given name
        ''' becomes a prefix, for example "History" turns HText1 into "History.HText1".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            ' The prefix must name a property that leads to a ClientHistory from the object being
            ' queried. A wrong name compiles and fails only when the query runs.
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Each getter builds a new OperandProperty on every read. The literal must equal the
        ''' persistent property name, because XPO resolves the path at query time, not at compile
        ''' time.
        ''' </summary>
        Public ReadOnly Property HText1() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' GetNestedName adds the prefix given to the constructor, if any. That lets the
                ' same list serve both direct and nested queries.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText1"))
            End Get
        End Property
        ''' <summary>
        ''' Reading Fields.HText2 twice gives two distinct OperandProperty objects that name the
        ''' same property, so either can be used in the same expression.
        ''' </summary>
        Public ReadOnly Property HText2() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText2"))
            End Get
        End Property
        Public ReadOnly Property HText3() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A handle names a property but holds no value. A criterion comes from pairing it
                ' with a value, for example in a BinaryOperator with an OperandValue.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText3"))
            End Get
        End Property
        Public ReadOnly Property HText4() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText4"))
            End Get
        End Property
        Public ReadOnly Property HText5() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A SortProperty can be built from this handle, which keeps the name HText5 in one
                ' place for both filtering and sorting.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText5"))
            End Get
        End Property
        Public ReadOnly Property HText6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText6"))
            End Get
        End Property
        Public ReadOnly Property HText7() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Criteria built from these handles turn into readable text with ToString, which
                ' helps when logging the exact filter a screen applied.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText7"))
            End Get
        End Property
        Public ReadOnly Property HText8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText8"))
            End Get
        End Property
        Public ReadOnly Property HText9() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A handle can also stand on the right side of a comparison, so two fields of one
                ' record can be compared, such as HText9 equal to HText10.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText9"))
            End Get
        End Property
        Public ReadOnly Property HText10() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText10"))
            End Get
        End Property
        Public ReadOnly Property HText11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText11"))
            End Get
        End Property
        Public ReadOnly Property HText12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText12"))
            End Get
        End Property
        Public ReadOnly Property HText13() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The same handle works for collections, single-object lookups and queries alike,
                ' because it is only a named path and is not bound to any session.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText13"))
            End Get
        End Property
        Public ReadOnly Property HText14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText14"))
            End Get
        End Property
        Public ReadOnly Property HText15() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' CriteriaOperator.Parse reads a criterion's text form back into an object, and
                ' the names in that text are these same literals.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText15"))
            End Get
        End Property
        Public ReadOnly Property HText16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText16"))
            End Get
        End Property
        Public ReadOnly Property HText17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText17"))
            End Get
        End Property
        Public ReadOnly Property HText18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText18"))
            End Get
        End Property
        Public ReadOnly Property HText19() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A handle does not check the type of the value it is compared with. Comparing
                ' HText19 with a number compiles and is judged only when the query runs.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText19"))
            End Get
        End Property
        Public ReadOnly Property HText20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText20"))
            End Get
        End Property
        Public ReadOnly Property HText21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText21"))
            End Get
        End Property
        Public ReadOnly Property HText22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText22"))
            End Get
        End Property
        Public ReadOnly Property HText23() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A handle has no case option of its own. Matching HText23 regardless of case
                ' needs a function criterion, such as one that converts both sides to upper case.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText23"))
            End Get
        End Property
        Public ReadOnly Property HText24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText24"))
            End Get
        End Property
        Public ReadOnly Property HText25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText25"))
            End Get
        End Property
        Public ReadOnly Property HText26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText26"))
            End Get
        End Property
        Public ReadOnly Property HText27() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' CriteriaOperator.And and CriteriaOperator.Or skip a Nothing operand, so optional
                ' filters can be joined without checking each one first.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText27"))
            End Get
        End Property
        Public ReadOnly Property HText28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText28"))
            End Get
        End Property
        Public ReadOnly Property HText29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText29"))
            End Get
        End Property
        Public ReadOnly Property HText30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText30"))
            End Get
        End Property
        ''' <summary>
        ''' Handle for the record key. Use it to fetch or exclude one specific history record.
        ''' </summary>
        Public ReadOnly Property ClientHistoryGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' An equality filter on this handle matches at most one record, because the key is
                ' unique in the table.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ClientHistoryGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Handle for the client link. This is the usual filter for listing one client's history.
        ''' </summary>
        Public ReadOnly Property ClientGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Listing a client's history pairs this handle with the client's Guid. Ordering
                ' the result needs a separate sort, since no field here defines an order.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("ClientGUID"))
            End Get
        End Property
        ''' <summary>
        ''' Number handles, first block. Filters on these compare against 0 for fields that were
        ''' never entered.
        ''' </summary>
        Public ReadOnly Property HNumeric1() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric1"))
            End Get
        End Property
        Public ReadOnly Property HNumeric2() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Number handles compare numerically in the database: HNumeric2 > 100 compares
                ' values, not text, and never-entered rows at 0 fail it.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric2"))
            End Get
        End Property
        Public ReadOnly Property HNumeric3() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric3"))
            End Get
        End Property
        Public ReadOnly Property HNumeric4() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A BetweenOperator on HNumeric4 with bounds 10 and 20 includes both 10 and 20.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric4"))
            End Get
        End Property
        Public ReadOnly Property HNumeric5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric5"))
            End Get
        End Property
        Public ReadOnly Property HNumeric6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric6"))
            End Get
        End Property
        Public ReadOnly Property HNumeric7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric7"))
            End Get
        End Property
        Public ReadOnly Property HNumeric8() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Aggregates such as Sum or Avg can take this handle as their expression, so the
                ' database does the arithmetic in the column's own type without loading records.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric8"))
            End Get
        End Property
        Public ReadOnly Property HNumeric9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric9"))
            End Get
        End Property
        Public ReadOnly Property HNumeric10() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric10"))
            End Get
        End Property
        ''' <summary>
        ''' Text handles, second block. A blank test on text fields must cover both null and empty
        ''' string.
        ''' </summary>
        Public ReadOnly Property HText31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText31"))
            End Get
        End Property
        Public ReadOnly Property HText32() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' An In criterion on HText32 with a list of values matches a row whose text equals
                ' any one of them, with the same exactness as a single equality.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText32"))
            End Get
        End Property
        Public ReadOnly Property HText33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText33"))
            End Get
        End Property
        Public ReadOnly Property HText34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText34"))
            End Get
        End Property
        Public ReadOnly Property HText35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText35"))
            End Get
        End Property
        Public ReadOnly Property HText36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText36"))
            End Get
        End Property
        Public ReadOnly Property HText37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText37"))
            End Get
        End Property
        Public ReadOnly Property HText38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText38"))
            End Get
        End Property
        Public ReadOnly Property HText39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText39"))
            End Get
        End Property
        Public ReadOnly Property HText40() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText40"))
            End Get
        End Property
        ''' <summary>
        ''' Yes/no handles, first block. A test for False also matches records where the field was
        ''' never set.
        ''' </summary>
        Public ReadOnly Property HBool1() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool1"))
            End Get
        End Property
        Public ReadOnly Property HBool2() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool2"))
            End Get
        End Property
        Public ReadOnly Property HBool3() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool3"))
            End Get
        End Property
        Public ReadOnly Property HBool4() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool4"))
            End Get
        End Property
        Public ReadOnly Property HBool5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool5"))
            End Get
        End Property
        Public ReadOnly Property HBool6() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Counting records with a flag set can be left to the database, with a Count
                ' aggregate and this handle in its condition, instead of loading every record.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool6"))
            End Get
        End Property
        Public ReadOnly Property HBool7() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool7"))
            End Get
        End Property
        Public ReadOnly Property HBool8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool8"))
            End Get
        End Property
        Public ReadOnly Property HBool9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool9"))
            End Get
        End Property
        Public ReadOnly Property HBool10() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool10"))
            End Get
        End Property
        Public ReadOnly Property HBool11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool11"))
            End Get
        End Property
        Public ReadOnly Property HBool12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool12"))
            End Get
        End Property
        Public ReadOnly Property HBool13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool13"))
            End Get
        End Property
        Public ReadOnly Property HBool14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool14"))
            End Get
        End Property
        Public ReadOnly Property HBool15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool15"))
            End Get
        End Property
        Public ReadOnly Property HBool16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool16"))
            End Get
        End Property
        Public ReadOnly Property HBool17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool17"))
            End Get
        End Property
        Public ReadOnly Property HBool18() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Handles for the same field from two FieldsClass instances, one with a prefix and
                ' one without, are not interchangeable: each resolves from the object its query
                ' starts at.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool18"))
            End Get
        End Property
        Public ReadOnly Property HBool19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool19"))
            End Get
        End Property
        Public ReadOnly Property HBool20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool20"))
            End Get
        End Property
        Public ReadOnly Property HBool21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool21"))
            End Get
        End Property
        Public ReadOnly Property HBool22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool22"))
            End Get
        End Property
        Public ReadOnly Property HBool23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool23"))
            End Get
        End Property
        Public ReadOnly Property HBool24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool24"))
            End Get
        End Property
        Public ReadOnly Property HBool25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool25"))
            End Get
        End Property
        Public ReadOnly Property HBool26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool26"))
            End Get
        End Property
        Public ReadOnly Property HBool27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool27"))
            End Get
        End Property
        Public ReadOnly Property HBool28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool28"))
            End Get
        End Property
        Public ReadOnly Property HBool29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool29"))
            End Get
        End Property
        Public ReadOnly Property HBool30() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Each read of a handle property allocates a small object. Code that builds
                ' criteria in a loop can keep one handle rather than reading the property on every
                ' pass.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool30"))
            End Get
        End Property
        Public ReadOnly Property HBool31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool31"))
            End Get
        End Property
        Public ReadOnly Property HBool32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool32"))
            End Get
        End Property
        Public ReadOnly Property HBool33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool33"))
            End Get
        End Property
        Public ReadOnly Property HBool34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool34"))
            End Get
        End Property
        Public ReadOnly Property HBool35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool35"))
            End Get
        End Property
        Public ReadOnly Property HBool36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool36"))
            End Get
        End Property
        Public ReadOnly Property HBool37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool37"))
            End Get
        End Property
        Public ReadOnly Property HBool38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool38"))
            End Get
        End Property
        Public ReadOnly Property HBool39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool39"))
            End Get
        End Property
        Public ReadOnly Property HBool40() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' HBool40 ends the first block of flag handles. The list continues with number
                ' handles in the same order as the properties above.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool40"))
            End Get
        End Property
        ''' <summary>
        ''' Number handles, second block (HNumeric11 to HNumeric40).
        ''' </summary>
        Public ReadOnly Property HNumeric11() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The handles follow the block order of the persistent properties, so a missing
                ' handle is easiest to spot by comparing the two lists block by block.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric11"))
            End Get
        End Property
        Public ReadOnly Property HNumeric12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric12"))
            End Get
        End Property
        Public ReadOnly Property HNumeric13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric13"))
            End Get
        End Property
        Public ReadOnly Property HNumeric14() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Arithmetic can be written into criteria with these handles, such as HNumeric14 +
                ' HNumeric15 > 100, and the database works it out row by row.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric14"))
            End Get
        End Property
        Public ReadOnly Property HNumeric15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric15"))
            End Get
        End Property
        Public ReadOnly Property HNumeric16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric16"))
            End Get
        End Property
        Public ReadOnly Property HNumeric17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric17"))
            End Get
        End Property
        Public ReadOnly Property HNumeric18() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric18"))
            End Get
        End Property
        Public ReadOnly Property HNumeric19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric19"))
            End Get
        End Property
        Public ReadOnly Property HNumeric20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric20"))
            End Get
        End Property
        Public ReadOnly Property HNumeric21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric21"))
            End Get
        End Property
        Public ReadOnly Property HNumeric22() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A descending sort on this handle puts the largest values first, and
                ' never-entered rows at 0 fall after the positives and before the negatives.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric22"))
            End Get
        End Property
        Public ReadOnly Property HNumeric23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric23"))
            End Get
        End Property
        Public ReadOnly Property HNumeric24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric24"))
            End Get
        End Property
        Public ReadOnly Property HNumeric25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric25"))
            End Get
        End Property
        Public ReadOnly Property HNumeric26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric26"))
            End Get
        End Property
        Public ReadOnly Property HNumeric27() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric27"))
            End Get
        End Property
        Public ReadOnly Property HNumeric28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric28"))
            End Get
        End Property
        Public ReadOnly Property HNumeric29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric29"))
            End Get
        End Property
        Public ReadOnly Property HNumeric30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric30"))
            End Get
        End Property
        Public ReadOnly Property HNumeric31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric31"))
            End Get
        End Property
        Public ReadOnly Property HNumeric32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric32"))
            End Get
        End Property
        Public ReadOnly Property HNumeric33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric33"))
            End Get
        End Property
        Public ReadOnly Property HNumeric34() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' These handles serve wherever XPO accepts a criteria expression, including
                ' sorting and grouping, not only filters.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric34"))
            End Get
        End Property
        Public ReadOnly Property HNumeric35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric35"))
            End Get
        End Property
        Public ReadOnly Property HNumeric36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric36"))
            End Get
        End Property
        Public ReadOnly Property HNumeric37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric37"))
            End Get
        End Property
        Public ReadOnly Property HNumeric38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric38"))
            End Get
        End Property
        Public ReadOnly Property HNumeric39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric39"))
            End Get
        End Property
        Public ReadOnly Property HNumeric40() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric40"))
            End Get
        End Property
        ''' <summary>
        ''' Text handles, third block (HText41 to HText60).
        ''' </summary>
        Public ReadOnly Property HText41() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText41"))
            End Get
        End Property
        Public ReadOnly Property HText42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText42"))
            End Get
        End Property
        Public ReadOnly Property HText43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText43"))
            End Get
        End Property
        Public ReadOnly Property HText44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText44"))
            End Get
        End Property
        Public ReadOnly Property HText45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText45"))
            End Get
        End Property
        Public ReadOnly Property HText46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText46"))
            End Get
        End Property
        Public ReadOnly Property HText47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText47"))
            End Get
        End Property
        Public ReadOnly Property HText48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText48"))
            End Get
        End Property
        Public ReadOnly Property HText49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText49"))
            End Get
        End Property
        Public ReadOnly Property HText50() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText50"))
            End Get
        End Property
        Public ReadOnly Property HText51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText51"))
            End Get
        End Property
        Public ReadOnly Property HText52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText52"))
            End Get
        End Property
        Public ReadOnly Property HText53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText53"))
            End Get
        End Property
        Public ReadOnly Property HText54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText54"))
            End Get
        End Property
        Public ReadOnly Property HText55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText55"))
            End Get
        End Property
        Public ReadOnly Property HText56() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A handle is a plain object and can be stored, for example in a dictionary from a
                ' column caption to its handle, when a screen lets users choose the field to
                ' filter on.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText56"))
            End Get
        End Property
        Public ReadOnly Property HText57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText57"))
            End Get
        End Property
        Public ReadOnly Property HText58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText58"))
            End Get
        End Property
        Public ReadOnly Property HText59() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText59"))
            End Get
        End Property
        Public ReadOnly Property HText60() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText60"))
            End Get
        End Property
        ''' <summary>
        ''' Date handles, first block. A filter such as "before a date" also matches unset dates,
        ''' because they hold Date.MinValue.
        ''' </summary>
        Public ReadOnly Property HDate1() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A BetweenOperator on a date handle includes both end points, so a range ending
                ' at a day's midnight still includes rows stamped exactly at that midnight.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate1"))
            End Get
        End Property
        Public ReadOnly Property HDate2() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate2"))
            End Get
        End Property
        Public ReadOnly Property HDate3() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate3"))
            End Get
        End Property
        Public ReadOnly Property HDate4() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A date handle can be wrapped in a function that takes the date part of a value,
                ' so a criterion can compare days while ignoring the times stored in the column.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate4"))
            End Get
        End Property
        Public ReadOnly Property HDate5() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate5"))
            End Get
        End Property
        Public ReadOnly Property HDate6() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate6"))
            End Get
        End Property
        Public ReadOnly Property HDate7() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Excluding unset dates from a filter needs an extra condition that the date is
                ' greater than Date.MinValue.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate7"))
            End Get
        End Property
        Public ReadOnly Property HDate8() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate8"))
            End Get
        End Property
        Public ReadOnly Property HDate9() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate9"))
            End Get
        End Property
        Public ReadOnly Property HDate10() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate10"))
            End Get
        End Property
        ''' <summary>
        ''' Text handles, fourth block (HText61 to HText80).
        ''' </summary>
        Public ReadOnly Property HText61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText61"))
            End Get
        End Property
        Public ReadOnly Property HText62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText62"))
            End Get
        End Property
        Public ReadOnly Property HText63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText63"))
            End Get
        End Property
        Public ReadOnly Property HText64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText64"))
            End Get
        End Property
        Public ReadOnly Property HText65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText65"))
            End Get
        End Property
        Public ReadOnly Property HText66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText66"))
            End Get
        End Property
        Public ReadOnly Property HText67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText67"))
            End Get
        End Property
        Public ReadOnly Property HText68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText68"))
            End Get
        End Property
        Public ReadOnly Property HText69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText69"))
            End Get
        End Property
        Public ReadOnly Property HText70() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText70"))
            End Get
        End Property
        Public ReadOnly Property HText71() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Assigning a new criterion to a collection's Criteria replaces the previous one,
                ' while joining the two with And keeps both.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText71"))
            End Get
        End Property
        Public ReadOnly Property HText72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText72"))
            End Get
        End Property
        Public ReadOnly Property HText73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText73"))
            End Get
        End Property
        Public ReadOnly Property HText74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText74"))
            End Get
        End Property
        Public ReadOnly Property HText75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText75"))
            End Get
        End Property
        Public ReadOnly Property HText76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText76"))
            End Get
        End Property
        Public ReadOnly Property HText77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText77"))
            End Get
        End Property
        Public ReadOnly Property HText78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText78"))
            End Get
        End Property
        Public ReadOnly Property HText79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText79"))
            End Get
        End Property
        Public ReadOnly Property HText80() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HText80"))
            End Get
        End Property
        ''' <summary>
        ''' Date handles, second block (HDate11 to HDate40).
        ''' </summary>
        Public ReadOnly Property HDate11() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate11"))
            End Get
        End Property
        Public ReadOnly Property HDate12() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate12"))
            End Get
        End Property
        Public ReadOnly Property HDate13() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate13"))
            End Get
        End Property
        Public ReadOnly Property HDate14() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate14"))
            End Get
        End Property
        Public ReadOnly Property HDate15() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate15"))
            End Get
        End Property
        Public ReadOnly Property HDate16() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate16"))
            End Get
        End Property
        Public ReadOnly Property HDate17() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate17"))
            End Get
        End Property
        Public ReadOnly Property HDate18() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A comparison between two date handles, such as HDate18 before HDate19, is
                ' evaluated per row by the database and needs no values loaded first.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate18"))
            End Get
        End Property
        Public ReadOnly Property HDate19() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate19"))
            End Get
        End Property
        Public ReadOnly Property HDate20() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate20"))
            End Get
        End Property
        Public ReadOnly Property HDate21() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate21"))
            End Get
        End Property
        Public ReadOnly Property HDate22() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate22"))
            End Get
        End Property
        Public ReadOnly Property HDate23() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate23"))
            End Get
        End Property
        Public ReadOnly Property HDate24() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate24"))
            End Get
        End Property
        Public ReadOnly Property HDate25() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate25"))
            End Get
        End Property
        Public ReadOnly Property HDate26() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate26"))
            End Get
        End Property
        Public ReadOnly Property HDate27() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A criterion comparing a date handle with the current time through a function is
                ' evaluated by the database, whose clock and time zone may differ from the client
                ' machine's.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate27"))
            End Get
        End Property
        Public ReadOnly Property HDate28() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate28"))
            End Get
        End Property
        Public ReadOnly Property HDate29() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate29"))
            End Get
        End Property
        Public ReadOnly Property HDate30() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate30"))
            End Get
        End Property
        Public ReadOnly Property HDate31() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate31"))
            End Get
        End Property
        Public ReadOnly Property HDate32() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate32"))
            End Get
        End Property
        Public ReadOnly Property HDate33() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate33"))
            End Get
        End Property
        Public ReadOnly Property HDate34() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate34"))
            End Get
        End Property
        Public ReadOnly Property HDate35() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate35"))
            End Get
        End Property
        Public ReadOnly Property HDate36() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate36"))
            End Get
        End Property
        Public ReadOnly Property HDate37() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate37"))
            End Get
        End Property
        Public ReadOnly Property HDate38() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate38"))
            End Get
        End Property
        Public ReadOnly Property HDate39() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate39"))
            End Get
        End Property
        Public ReadOnly Property HDate40() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HDate40"))
            End Get
        End Property
        ''' <summary>
        ''' Number handles, third block (HNumeric41 to HNumeric90).
        ''' </summary>
        Public ReadOnly Property HNumeric41() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Third block of number handles, fifty in all, matching HNumeric41 to HNumeric90
                ' above.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric41"))
            End Get
        End Property
        Public ReadOnly Property HNumeric42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric42"))
            End Get
        End Property
        Public ReadOnly Property HNumeric43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric43"))
            End Get
        End Property
        Public ReadOnly Property HNumeric44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric44"))
            End Get
        End Property
        Public ReadOnly Property HNumeric45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric45"))
            End Get
        End Property
        Public ReadOnly Property HNumeric46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric46"))
            End Get
        End Property
        Public ReadOnly Property HNumeric47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric47"))
            End Get
        End Property
        Public ReadOnly Property HNumeric48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric48"))
            End Get
        End Property
        Public ReadOnly Property HNumeric49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric49"))
            End Get
        End Property
        Public ReadOnly Property HNumeric50() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' An In criterion on HNumeric50 with 1, 2 and 3 matches rows holding any of them,
                ' and a stored 2.0 matches 2 because numbers compare by value.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric50"))
            End Get
        End Property
        Public ReadOnly Property HNumeric51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric51"))
            End Get
        End Property
        Public ReadOnly Property HNumeric52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric52"))
            End Get
        End Property
        Public ReadOnly Property HNumeric53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric53"))
            End Get
        End Property
        Public ReadOnly Property HNumeric54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric54"))
            End Get
        End Property
        Public ReadOnly Property HNumeric55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric55"))
            End Get
        End Property
        Public ReadOnly Property HNumeric56() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric56"))
            End Get
        End Property
        Public ReadOnly Property HNumeric57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric57"))
            End Get
        End Property
        Public ReadOnly Property HNumeric58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric58"))
            End Get
        End Property
        Public ReadOnly Property HNumeric59() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric59"))
            End Get
        End Property
        Public ReadOnly Property HNumeric60() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Handles can be wrapped in functions such as rounding or absolute value, so the
                ' database can compare a derived number without loading records.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric60"))
            End Get
        End Property
        Public ReadOnly Property HNumeric61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric61"))
            End Get
        End Property
        Public ReadOnly Property HNumeric62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric62"))
            End Get
        End Property
        Public ReadOnly Property HNumeric63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric63"))
            End Get
        End Property
        Public ReadOnly Property HNumeric64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric64"))
            End Get
        End Property
        Public ReadOnly Property HNumeric65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric65"))
            End Get
        End Property
        Public ReadOnly Property HNumeric66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric66"))
            End Get
        End Property
        Public ReadOnly Property HNumeric67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric67"))
            End Get
        End Property
        Public ReadOnly Property HNumeric68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric68"))
            End Get
        End Property
        Public ReadOnly Property HNumeric69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric69"))
            End Get
        End Property
        Public ReadOnly Property HNumeric70() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A total over one client's history can take the client handle for its condition
                ' and a number handle for the summed expression.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric70"))
            End Get
        End Property
        Public ReadOnly Property HNumeric71() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric71"))
            End Get
        End Property
        Public ReadOnly Property HNumeric72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric72"))
            End Get
        End Property
        Public ReadOnly Property HNumeric73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric73"))
            End Get
        End Property
        Public ReadOnly Property HNumeric74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric74"))
            End Get
        End Property
        Public ReadOnly Property HNumeric75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric75"))
            End Get
        End Property
        Public ReadOnly Property HNumeric76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric76"))
            End Get
        End Property
        Public ReadOnly Property HNumeric77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric77"))
            End Get
        End Property
        Public ReadOnly Property HNumeric78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric78"))
            End Get
        End Property
        Public ReadOnly Property HNumeric79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric79"))
            End Get
        End Property
        Public ReadOnly Property HNumeric80() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A query run against the database judges the stored column. A record changed in
                ' memory but not yet saved is matched by its old stored value.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric80"))
            End Get
        End Property
        Public ReadOnly Property HNumeric81() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric81"))
            End Get
        End Property
        Public ReadOnly Property HNumeric82() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric82"))
            End Get
        End Property
        Public ReadOnly Property HNumeric83() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric83"))
            End Get
        End Property
        Public ReadOnly Property HNumeric84() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric84"))
            End Get
        End Property
        Public ReadOnly Property HNumeric85() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric85"))
            End Get
        End Property
        Public ReadOnly Property HNumeric86() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric86"))
            End Get
        End Property
        Public ReadOnly Property HNumeric87() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric87"))
            End Get
        End Property
        Public ReadOnly Property HNumeric88() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric88"))
            End Get
        End Property
        Public ReadOnly Property HNumeric89() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric89"))
            End Get
        End Property
        Public ReadOnly Property HNumeric90() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HNumeric90"))
            End Get
        End Property
        ''' <summary>
        ''' Yes/no handles, second block (HBool41 to HBool115).
        ''' </summary>
        Public ReadOnly Property HBool41() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Second block of flag handles, matching HBool41 to HBool115 above.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool41"))
            End Get
        End Property
        Public ReadOnly Property HBool42() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool42"))
            End Get
        End Property
        Public ReadOnly Property HBool43() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool43"))
            End Get
        End Property
        Public ReadOnly Property HBool44() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool44"))
            End Get
        End Property
        Public ReadOnly Property HBool45() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool45"))
            End Get
        End Property
        Public ReadOnly Property HBool46() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool46"))
            End Get
        End Property
        Public ReadOnly Property HBool47() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool47"))
            End Get
        End Property
        Public ReadOnly Property HBool48() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool48"))
            End Get
        End Property
        Public ReadOnly Property HBool49() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool49"))
            End Get
        End Property
        Public ReadOnly Property HBool50() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool50"))
            End Get
        End Property
        Public ReadOnly Property HBool51() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool51"))
            End Get
        End Property
        Public ReadOnly Property HBool52() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool52"))
            End Get
        End Property
        Public ReadOnly Property HBool53() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool53"))
            End Get
        End Property
        Public ReadOnly Property HBool54() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool54"))
            End Get
        End Property
        Public ReadOnly Property HBool55() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool55"))
            End Get
        End Property
        Public ReadOnly Property HBool56() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool56"))
            End Get
        End Property
        Public ReadOnly Property HBool57() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool57"))
            End Get
        End Property
        Public ReadOnly Property HBool58() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool58"))
            End Get
        End Property
        Public ReadOnly Property HBool59() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' A filter that combines a flag with the client handle, such as one client's
                ' records where HBool59 is True, narrows by both columns in one query.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool59"))
            End Get
        End Property
        Public ReadOnly Property HBool60() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool60"))
            End Get
        End Property
        Public ReadOnly Property HBool61() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool61"))
            End Get
        End Property
        Public ReadOnly Property HBool62() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool62"))
            End Get
        End Property
        Public ReadOnly Property HBool63() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool63"))
            End Get
        End Property
        Public ReadOnly Property HBool64() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool64"))
            End Get
        End Property
        Public ReadOnly Property HBool65() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool65"))
            End Get
        End Property
        Public ReadOnly Property HBool66() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool66"))
            End Get
        End Property
        Public ReadOnly Property HBool67() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool67"))
            End Get
        End Property
        Public ReadOnly Property HBool68() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool68"))
            End Get
        End Property
        Public ReadOnly Property HBool69() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool69"))
            End Get
        End Property
        Public ReadOnly Property HBool70() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool70"))
            End Get
        End Property
        Public ReadOnly Property HBool71() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Each read builds a fresh handle, so a criterion kept and edited later has no
                ' effect on handles read elsewhere.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool71"))
            End Get
        End Property
        Public ReadOnly Property HBool72() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool72"))
            End Get
        End Property
        Public ReadOnly Property HBool73() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool73"))
            End Get
        End Property
        Public ReadOnly Property HBool74() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool74"))
            End Get
        End Property
        Public ReadOnly Property HBool75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool75"))
            End Get
        End Property
        Public ReadOnly Property HBool76() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool76"))
            End Get
        End Property
        Public ReadOnly Property HBool77() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool77"))
            End Get
        End Property
        Public ReadOnly Property HBool78() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool78"))
            End Get
        End Property
        Public ReadOnly Property HBool79() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool79"))
            End Get
        End Property
        Public ReadOnly Property HBool80() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool80"))
            End Get
        End Property
        Public ReadOnly Property HBool81() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool81"))
            End Get
        End Property
        Public ReadOnly Property HBool82() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool82"))
            End Get
        End Property
        Public ReadOnly Property HBool83() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool83"))
            End Get
        End Property
        Public ReadOnly Property HBool84() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool84"))
            End Get
        End Property
        Public ReadOnly Property HBool85() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool85"))
            End Get
        End Property
        Public ReadOnly Property HBool86() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool86"))
            End Get
        End Property
        Public ReadOnly Property HBool87() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool87"))
            End Get
        End Property
        Public ReadOnly Property HBool88() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool88"))
            End Get
        End Property
        Public ReadOnly Property HBool89() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The name from GetNestedName can be read back through the handle's PropertyName,
                ' which helps when mapping a criterion back to a grid column.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool89"))
            End Get
        End Property
        Public ReadOnly Property HBool90() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool90"))
            End Get
        End Property
        Public ReadOnly Property HBool91() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool91"))
            End Get
        End Property
        Public ReadOnly Property HBool92() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool92"))
            End Get
        End Property
        Public ReadOnly Property HBool93() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool93"))
            End Get
        End Property
        Public ReadOnly Property HBool94() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool94"))
            End Get
        End Property
        Public ReadOnly Property HBool95() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool95"))
            End Get
        End Property
        Public ReadOnly Property HBool96() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool96"))
            End Get
        End Property
        Public ReadOnly Property HBool97() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool97"))
            End Get
        End Property
        Public ReadOnly Property HBool98() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool98"))
            End Get
        End Property
        Public ReadOnly Property HBool99() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool99"))
            End Get
        End Property
        Public ReadOnly Property HBool100() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' From HBool100 on the names have three digits. A literal missing one digit, such
                ' as "HBool10" written for "HBool100", still names a real field, so the query runs
                ' and filters on the wrong column.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool100"))
            End Get
        End Property
        Public ReadOnly Property HBool101() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool101"))
            End Get
        End Property
        Public ReadOnly Property HBool102() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool102"))
            End Get
        End Property
        Public ReadOnly Property HBool103() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool103"))
            End Get
        End Property
        Public ReadOnly Property HBool104() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool104"))
            End Get
        End Property
        Public ReadOnly Property HBool105() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool105"))
            End Get
        End Property
        Public ReadOnly Property HBool106() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool106"))
            End Get
        End Property
        Public ReadOnly Property HBool107() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool107"))
            End Get
        End Property
        Public ReadOnly Property HBool108() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool108"))
            End Get
        End Property
        Public ReadOnly Property HBool109() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool109"))
            End Get
        End Property
        Public ReadOnly Property HBool110() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool110"))
            End Get
        End Property
        Public ReadOnly Property HBool111() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool111"))
            End Get
        End Property
        Public ReadOnly Property HBool112() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Entries at the end of the list are as easily missed as those at the start when
                ' fields are added. Checking the last handle against the last property confirms
                ' the two lists still end together.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool112"))
            End Get
        End Property
        Public ReadOnly Property HBool113() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool113"))
            End Get
        End Property
        Public ReadOnly Property HBool114() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool114"))
            End Get
        End Property
        ''' <summary>
        ''' Last handle. The count here must stay equal to the persistent fields above: 80 text, 90
        ''' number, 115 yes/no, 40 date and 2 Guids, or 327 in all.
        ''' </summary>
        Public ReadOnly Property HBool115() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' The handle list ends here, as the property list does. A field added after
                ' HBool115 needs its handle added after this one.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("HBool115"))
            End Get
        End Property
    End Class
End Class
End Namespace
