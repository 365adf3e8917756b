' Defines one stored consultation record for DevExpress XPO, along with a nested set of typed
' criteria operands for querying it. Each public property keeps its value in a private field. The
' getter reads that field, and the setter goes through SetPropertyValue so the owning session sees
' the change and writes it when that session or unit of work commits. The record is keyed by a
' generated Guid and points to an appointment only through a second stored Guid. The shared Fields
' instance, and any FieldsClass built with a path, turn member names into OperandProperty objects
' that can be combined into criteria. A persistent property and its operand have to be renamed
' together, or queries naming the old member fail only when they run.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Persistent record built on XPLiteObject, which has no optimistic-locking or deferred-deletion
''' fields. Concurrent edits are therefore not caught by a lock column, and deleting an object
''' removes its row. The numbered CNumeric, CText and CBool fields carry no fixed meaning in this
''' class. Their declaration order does not follow their numbers: CText10 comes after CBool10, for
''' example. Nothing here depends on that order, because XPO and the criteria below find every
''' member by name.
''' </summary>
Public Class Consultation
	Inherits XPLiteObject
	''' <summary>
	''' Decimal fields default to 0, so an unset value reads the same as a stored zero.
	''' </summary>
	Private fCNumeric1 As Decimal
	''' <summary>
	''' XPO maps this public property to a column, not the private field above it. There is no
	''' Persistent attribute, so the column name follows the property name. Renaming CNumeric1
	''' therefore points XPO at a column other than the one existing rows were written to. Code that
	''' reaches the member by its string name, such as criteria text or GetMemberValue, also has to
	''' change with it.
	''' </summary>
	Public Property CNumeric1() As Decimal
		Get
			' Reads come straight from the field and never call into the session. Reading a
			' property does not mark the object as modified and does not query the database once
			' the object is loaded. A value shown here can be older than the database row if
			' another session has saved since this object was loaded.
			Return fCNumeric1
		End Get
		Set(ByVal value As Decimal)
			' SetPropertyValue writes the backing field by reference and raises the change
			' notification that marks the object as modified in its session. Assigning fCNumeric1
			' directly would skip that notification, so the change would not be saved. The name
			' string must equal the property name exactly. Every setter in this class follows the
			' same rule.
			SetPropertyValue("CNumeric1", fCNumeric1, value)
		End Set
	End Property
	''' <summary>
	''' XPO does not map private fields on their own, so renaming this field alone leaves the
	''' database column unchanged. The column comes from the public property that wraps the field,
	''' and the field only holds the current in-memory value.
	''' </summary>
	Private fCNumeric2 As Decimal
	''' <summary>
	''' Worked example: assigning CNumeric2 = 12.5D on an object that belongs to a UnitOfWork marks
	''' the object modified. The 12.5 reaches the database only when that unit of work commits, and
	''' it is lost if the unit of work is dropped without committing.
	''' </summary>
	Public Property CNumeric2() As Decimal
		Get
			Return fCNumeric2
		End Get
		Set(ByVal value As Decimal)
			' SetPropertyValue compares the incoming value with the current one. Assigning the
			' same Decimal again, for example 3 after 3, does not mark the object modified, so
			' repeated assignments from a form that did not really change anything do not cause an
			' update on their own.
			SetPropertyValue("CNumeric2", fCNumeric2, value)
		End Set
	End Property
	Private fCNumeric3 As Decimal
	''' <summary>
	''' Decimal keeps an exact base-10 value with up to 28 or 29 significant digits, so 0.1 is held
	''' exactly in memory, which a Double cannot do. How many decimal places survive a save depends
	''' on the column type the database provider creates for a Decimal member, not on this class.
	''' </summary>
	Public Property CNumeric3() As Decimal
		Get
			Return fCNumeric3
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric3", fCNumeric3, value)
		End Set
	End Property
	Private fCNumeric4 As Decimal
	''' <summary>
	''' Visual Basic turns Nothing assigned to a Decimal into 0. A statement such as CNumeric4 =
	''' Nothing therefore stores 0 rather than a database null, and later reads cannot tell it apart
	''' from a real zero.
	''' </summary>
	Public Property CNumeric4() As Decimal
		Get
			Return fCNumeric4
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric4", fCNumeric4, value)
		End Set
	End Property
	Private fCNumeric5 As Decimal
	''' <summary>
	''' The setter does not limit the range. Negative values, very large values and values with many
	''' decimal places are all accepted exactly as given, so any bound such as 0 to 100 has to be
	''' checked by the caller before assigning.
	''' </summary>
	Public Property CNumeric5() As Decimal
		Get
			Return fCNumeric5
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric5", fCNumeric5, value)
		End Set
	End Property
	Private fCNumeric6 As Decimal
	Public Property CNumeric6() As Decimal
		Get
			Return fCNumeric6
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric6", fCNumeric6, value)
		End Set
	End Property
	Private fCNumeric7 As Decimal
	Public Property CNumeric7() As Decimal
		Get
			Return fCNumeric7
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric7", fCNumeric7, value)
		End Set
	End Property
	Private fCNumeric8 As Decimal
	Public Property CNumeric8() As Decimal
		Get
			Return fCNumeric8
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric8", fCNumeric8, value)
		End Set
	End Property
	Private fCNumeric9 As Decimal
	''' <summary>
	''' The first numeric block ends at CNumeric9. CNumeric10 to CNumeric15 and CNumeric16 to
	''' CNumeric70 are declared further down, so the numbering runs from 1 to 70 without gaps. That
	''' gives 70 numeric properties in all.
	''' </summary>
	Public Property CNumeric9() As Decimal
		Get
			Return fCNumeric9
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric9", fCNumeric9, value)
		End Set
	End Property
	''' <summary>
	''' Text fields start as Nothing until assigned, so readers must handle a missing value as well
	''' as an empty one.
	''' </summary>
	Private fCText1 As String
	''' <summary>
	''' Size(-1) gives the column unlimited length instead of XPO's default string length. Every
	''' CText field carries it. Removing it would let XPO fall back to the default length for the
	''' column.
	''' </summary>
	<Size(- 1)> _
	Public Property CText1() As String
		Get
			' A text property returns the stored reference, which is Nothing on a new object. It
			' can also be Nothing after a load when the column holds a database null. For example,
			' CText1.Trim() on a fresh object throws NullReferenceException, while
			' String.IsNullOrEmpty(CText1) returns True for both Nothing and an empty string.
			Return fCText1
		End Get
		Set(ByVal value As String)
			' SetPropertyValue treats Nothing and an empty string as different values. Changing
			' CText1 from Nothing to "" therefore marks the object modified and changes what is
			' stored, even though both look blank on screen.
			SetPropertyValue("CText1", fCText1, value)
		End Set
	End Property
	Private fCText2 As String
	''' <summary>
	''' The Size attribute is on the property and not on fCText2, because XPO reads mapping
	''' attributes from the mapped member. An attribute placed on the private field would not change
	''' the column.
	''' </summary>
	<Size(- 1)> _
	Public Property CText2() As String
		Get
			Return fCText2
		End Get
		Set(ByVal value As String)
			' Worked example: a 10,000-character note assigned here is kept whole in memory and
			' saved without being cut to a default length, because the column is created without a
			' length limit.
			SetPropertyValue("CText2", fCText2, value)
		End Set
	End Property
	Private fCText3 As String
	<Size(- 1)> _
	Public Property CText3() As String
		Get
			Return fCText3
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText3", fCText3, value)
		End Set
	End Property
	Private fCText4 As String
	<Size(- 1)> _
	Public Property CText4() As String
		Get
			Return fCText4
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText4", fCText4, value)
		End Set
	End Property
	Private fCText5 As String
	<Size(- 1)> _
	Public Property CText5() As String
		Get
			Return fCText5
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText5", fCText5, value)
		End Set
	End Property
	Private fCText6 As String
	<Size(- 1)> _
	Public Property CText6() As String
		Get
			Return fCText6
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText6", fCText6, value)
		End Set
	End Property
	Private fCText7 As String
	<Size(- 1)> _
	Public Property CText7() As String
		Get
			Return fCText7
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText7", fCText7, value)
		End Set
	End Property
	Private fCText8 As String
	<Size(- 1)> _
	Public Property CText8() As String
		Get
			Return fCText8
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText8", fCText8, value)
		End Set
	End Property
	Private fCText9 As String
	<Size(- 1)> _
	Public Property CText9() As String
		Get
			Return fCText9
		End Get
		Set(ByVal value As String)
			' The first text block ends at CText9. CText10 to CText20, CText21 to CText40 and
			' CText41 to CText65 follow in later blocks, which gives 65 text properties numbered
			' without gaps, each with the same Size(-1) attribute.
			SetPropertyValue("CText9", fCText9, value)
		End Set
	End Property
	Private fConsultationGUID As System.Guid
	''' <summary>
	''' Key(True) makes this the primary key and lets XPO generate its value for new objects, so
	''' callers need not assign it.
	''' </summary>
	<Key(True)> _
	Public Property ConsultationGUID() As System.Guid
		Get
			' A known key can be looked up with session.GetObjectByKey(Of Consultation)(id). That
			' call can return an object already loaded in the session without a criteria search,
			' and it returns Nothing when no record has that key.
			Return fConsultationGUID
		End Get
		Set(ByVal value As System.Guid)
			' This is the primary key column, so two stored consultations can never share a value,
			' and an insert with a key that is already present fails in the database. Criteria on
			' this value select at most one record.
			SetPropertyValue("ConsultationGUID", fConsultationGUID, value)
		End Set
	End Property
	Private fAppointmentGUID As System.Guid
	''' <summary>
	''' Stored as a plain Guid, not as an XPO reference. Loading a consultation does not load its
	''' appointment, and XPO defines no association for this link. Keeping the value matched to an
	''' existing appointment is up to the code that sets it.
	''' </summary>
	Public Property AppointmentGUID() As System.Guid
		Get
			' Because the link is a plain value, reaching the appointment takes a separate lookup
			' by this Guid in the class that holds appointments. The consultation holds no object
			' reference, so nothing here is loaded or kept in step when the appointment changes.
			Return fAppointmentGUID
		End Get
		Set(ByVal value As System.Guid)
			' Nothing here makes this value unique or checks it against an existing appointment.
			' Several consultations may carry the same AppointmentGUID, so an appointment can have
			' none, one or many consultations.
			SetPropertyValue("AppointmentGUID", fAppointmentGUID, value)
		End Set
	End Property
	''' <summary>
	''' Boolean fields default to False, so a flag that was never set reads the same as one that was
	''' cleared.
	''' </summary>
	Private fCBool1 As Boolean
	''' <summary>
	''' Each yes/no property maps to its own Boolean column. The XPO provider chooses how the
	''' database stores it, while code here always sees True or False. Queries for a flag need an
	''' equality criterion, as shown with the operands below.
	''' </summary>
	Public Property CBool1() As Boolean
		Get
			Return fCBool1
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool1", fCBool1, value)
		End Set
	End Property
	Private fCBool2 As Boolean
	Public Property CBool2() As Boolean
		Get
			Return fCBool2
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool2", fCBool2, value)
		End Set
	End Property
	Private fCBool3 As Boolean
	Public Property CBool3() As Boolean
		Get
			Return fCBool3
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool3", fCBool3, value)
		End Set
	End Property
	Private fCBool4 As Boolean
	Public Property CBool4() As Boolean
		Get
			Return fCBool4
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool4", fCBool4, value)
		End Set
	End Property
	Private fCBool5 As Boolean
	Public Property CBool5() As Boolean
		Get
			Return fCBool5
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool5", fCBool5, value)
		End Set
	End Property
	Private fCBool6 As Boolean
	Public Property CBool6() As Boolean
		Get
			Return fCBool6
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool6", fCBool6, value)
		End Set
	End Property
	Private fCBool7 As Boolean
	Public Property CBool7() As Boolean
		Get
			Return fCBool7
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool7", fCBool7, value)
		End Set
	End Property
	Private fCBool8 As Boolean
	Public Property CBool8() As Boolean
		Get
			Return fCBool8
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool8", fCBool8, value)
		End Set
	End Property
	Private fCBool9 As Boolean
	Public Property CBool9() As Boolean
		Get
			Return fCBool9
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool9", fCBool9, value)
		End Set
	End Property
	Private fCBool10 As Boolean
	Public Property CBool10() As Boolean
		Get
			Return fCBool10
		End Get
		Set(ByVal value As Boolean)
			' The first yes/no block stops at CBool10. CBool11 to CBool20 and CBool21 to CBool140
			' come later, which gives 140 flags numbered without gaps. Code that reaches them by
			' name, for example GetMemberValue("CBool" & i.ToString()), finds a member only for i
			' from 1 to 140.
			SetPropertyValue("CBool10", fCBool10, value)
		End Set
	End Property
	''' <summary>
	''' Second block of text fields. These follow the same size and null rules as CText1 even though
	''' they are declared after the first yes/no block.
	''' </summary>
	Private fCText10 As String
	<Size(- 1)> _
	Public Property CText10() As String
		Get
			Return fCText10
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText10", fCText10, value)
		End Set
	End Property
	Private fCText11 As String
	<Size(- 1)> _
	Public Property CText11() As String
		Get
			Return fCText11
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText11", fCText11, value)
		End Set
	End Property
	Private fCText12 As String
	<Size(- 1)> _
	Public Property CText12() As String
		Get
			Return fCText12
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText12", fCText12, value)
		End Set
	End Property
	Private fCText13 As String
	<Size(- 1)> _
	Public Property CText13() As String
		Get
			Return fCText13
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText13", fCText13, value)
		End Set
	End Property
	Private fCText14 As String
	<Size(- 1)> _
	Public Property CText14() As String
		Get
			Return fCText14
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText14", fCText14, value)
		End Set
	End Property
	Private fCText15 As String
	<Size(- 1)> _
	Public Property CText15() As String
		Get
			Return fCText15
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText15", fCText15, value)
		End Set
	End Property
	Private fCText16 As String
	<Size(- 1)> _
	Public Property CText16() As String
		Get
			Return fCText16
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText16", fCText16, value)
		End Set
	End Property
	Private fCText17 As String
	<Size(- 1)> _
	Public Property CText17() As String
		Get
			Return fCText17
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText17", fCText17, value)
		End Set
	End Property
	Private fCText18 As String
	<Size(- 1)> _
	Public Property CText18() As String
		Get
			Return fCText18
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText18", fCText18, value)
		End Set
	End Property
	Private fCText19 As String
	<Size(- 1)> _
	Public Property CText19() As String
		Get
			Return fCText19
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText19", fCText19, value)
		End Set
	End Property
	Private fCText20 As String
	<Size(- 1)> _
	Public Property CText20() As String
		Get
			Return fCText20
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText20", fCText20, value)
		End Set
	End Property
	''' <summary>
	''' The second numeric block continues straight on from CNumeric9, so the numbers stay
	''' contiguous even though other kinds of fields sit between the blocks.
	''' </summary>
	Private fCNumeric10 As Decimal
	Public Property CNumeric10() As Decimal
		Get
			Return fCNumeric10
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric10", fCNumeric10, value)
		End Set
	End Property
	Private fCNumeric11 As Decimal
	Public Property CNumeric11() As Decimal
		Get
			Return fCNumeric11
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric11", fCNumeric11, value)
		End Set
	End Property
	Private fCNumeric12 As Decimal
	Public Property CNumeric12() As Decimal
		Get
			Return fCNumeric12
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric12", fCNumeric12, value)
		End Set
	End Property
	Private fCNumeric13 As Decimal
	Public Property CNumeric13() As Decimal
		Get
			Return fCNumeric13
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric13", fCNumeric13, value)
		End Set
	End Property
	Private fCNumeric14 As Decimal
	Public Property CNumeric14() As Decimal
		Get
			Return fCNumeric14
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric14", fCNumeric14, value)
		End Set
	End Property
	Private fCNumeric15 As Decimal
	Public Property CNumeric15() As Decimal
		Get
			Return fCNumeric15
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric15", fCNumeric15, value)
		End Set
	End Property
	Private fCText21 As String
	<Size(- 1)> _
	Public Property CText21() As String
		Get
			Return fCText21
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText21", fCText21, value)
		End Set
	End Property
	Private fCText22 As String
	<Size(- 1)> _
	Public Property CText22() As String
		Get
			Return fCText22
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText22", fCText22, value)
		End Set
	End Property
	Private fCText23 As String
	<Size(- 1)> _
	Public Property CText23() As String
		Get
			Return fCText23
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText23", fCText23, value)
		End Set
	End Property
	Private fCText24 As String
	<Size(- 1)> _
	Public Property CText24() As String
		Get
			Return fCText24
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText24", fCText24, value)
		End Set
	End Property
	Private fCText25 As String
	<Size(- 1)> _
	Public Property CText25() As String
		Get
			Return fCText25
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText25", fCText25, value)
		End Set
	End Property
	Private fCText26 As String
	<Size(- 1)> _
	Public Property CText26() As String
		Get
			Return fCText26
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText26", fCText26, value)
		End Set
	End Property
	Private fCText27 As String
	<Size(- 1)> _
	Public Property CText27() As String
		Get
			Return fCText27
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText27", fCText27, value)
		End Set
	End Property
	Private fCText28 As String
	<Size(- 1)> _
	Public Property CText28() As String
		Get
			Return fCText28
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText28", fCText28, value)
		End Set
	End Property
	Private fCText29 As String
	<Size(- 1)> _
	Public Property CText29() As String
		Get
			Return fCText29
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText29", fCText29, value)
		End Set
	End Property
	Private fCText30 As String
	<Size(- 1)> _
	Public Property CText30() As String
		Get
			Return fCText30
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText30", fCText30, value)
		End Set
	End Property
	Private fCText31 As String
	<Size(- 1)> _
	Public Property CText31() As String
		Get
			Return fCText31
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText31", fCText31, value)
		End Set
	End Property
	Private fCText32 As String
	<Size(- 1)> _
	Public Property CText32() As String
		Get
			Return fCText32
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText32", fCText32, value)
		End Set
	End Property
	Private fCText33 As String
	<Size(- 1)> _
	Public Property CText33() As String
		Get
			Return fCText33
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText33", fCText33, value)
		End Set
	End Property
	Private fCText34 As String
	<Size(- 1)> _
	Public Property CText34() As String
		Get
			Return fCText34
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText34", fCText34, value)
		End Set
	End Property
	Private fCText35 As String
	<Size(- 1)> _
	Public Property CText35() As String
		Get
			Return fCText35
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText35", fCText35, value)
		End Set
	End Property
	Private fCText36 As String
	<Size(- 1)> _
	Public Property CText36() As String
		Get
			Return fCText36
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText36", fCText36, value)
		End Set
	End Property
	Private fCText37 As String
	<Size(- 1)> _
	Public Property CText37() As String
		Get
			Return fCText37
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText37", fCText37, value)
		End Set
	End Property
	Private fCText38 As String
	<Size(- 1)> _
	Public Property CText38() As String
		Get
			Return fCText38
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText38", fCText38, value)
		End Set
	End Property
	Private fCText39 As String
	<Size(- 1)> _
	Public Property CText39() As String
		Get
			Return fCText39
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText39", fCText39, value)
		End Set
	End Property
	Private fCText40 As String
	<Size(- 1)> _
	Public Property CText40() As String
		Get
			Return fCText40
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText40", fCText40, value)
		End Set
	End Property
	Private fCBool11 As Boolean
	Public Property CBool11() As Boolean
		Get
			Return fCBool11
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool11", fCBool11, value)
		End Set
	End Property
	Private fCBool12 As Boolean
	Public Property CBool12() As Boolean
		Get
			Return fCBool12
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool12", fCBool12, value)
		End Set
	End Property
	Private fCBool13 As Boolean
	Public Property CBool13() As Boolean
		Get
			Return fCBool13
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool13", fCBool13, value)
		End Set
	End Property
	Private fCBool14 As Boolean
	Public Property CBool14() As Boolean
		Get
			Return fCBool14
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool14", fCBool14, value)
		End Set
	End Property
	Private fCBool15 As Boolean
	Public Property CBool15() As Boolean
		Get
			Return fCBool15
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool15", fCBool15, value)
		End Set
	End Property
	Private fCBool16 As Boolean
	Public Property CBool16() As Boolean
		Get
			Return fCBool16
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool16", fCBool16, value)
		End Set
	End Property
	Private fCBool17 As Boolean
	Public Property CBool17() As Boolean
		Get
			Return fCBool17
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool17", fCBool17, value)
		End Set
	End Property
	Private fCBool18 As Boolean
	Public Property CBool18() As Boolean
		Get
			Return fCBool18
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool18", fCBool18, value)
		End Set
	End Property
	Private fCBool19 As Boolean
	Public Property CBool19() As Boolean
		Get
			Return fCBool19
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool19", fCBool19, value)
		End Set
	End Property
	Private fCBool20 As Boolean
	Public Property CBool20() As Boolean
		Get
			Return fCBool20
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool20", fCBool20, value)
		End Set
	End Property
	Private fCNumeric16 As Decimal
	''' <summary>
	''' Arithmetic on these Decimal values stays exact in memory. For example, 0.1D + 0.2D equals
	''' 0.3D exactly, whereas the same sum in Double gives 0.30000000000000004 and fails an equality
	''' test against 0.3.
	''' </summary>
	Public Property CNumeric16() As Decimal
		Get
			Return fCNumeric16
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric16", fCNumeric16, value)
		End Set
	End Property
	Private fCNumeric17 As Decimal
	Public Property CNumeric17() As Decimal
		Get
			Return fCNumeric17
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric17", fCNumeric17, value)
		End Set
	End Property
	Private fCNumeric18 As Decimal
	Public Property CNumeric18() As Decimal
		Get
			Return fCNumeric18
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric18", fCNumeric18, value)
		End Set
	End Property
	Private fCNumeric19 As Decimal
	Public Property CNumeric19() As Decimal
		Get
			Return fCNumeric19
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric19", fCNumeric19, value)
		End Set
	End Property
	Private fCNumeric20 As Decimal
	Public Property CNumeric20() As Decimal
		Get
			Return fCNumeric20
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric20", fCNumeric20, value)
		End Set
	End Property
	Private fCNumeric21 As Decimal
	Public Property CNumeric21() As Decimal
		Get
			Return fCNumeric21
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric21", fCNumeric21, value)
		End Set
	End Property
	Private fCNumeric22 As Decimal
	Public Property CNumeric22() As Decimal
		Get
			Return fCNumeric22
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric22", fCNumeric22, value)
		End Set
	End Property
	Private fCNumeric23 As Decimal
	Public Property CNumeric23() As Decimal
		Get
			Return fCNumeric23
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric23", fCNumeric23, value)
		End Set
	End Property
	Private fCNumeric24 As Decimal
	Public Property CNumeric24() As Decimal
		Get
			Return fCNumeric24
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric24", fCNumeric24, value)
		End Set
	End Property
	Private fCNumeric25 As Decimal
	Public Property CNumeric25() As Decimal
		Get
			Return fCNumeric25
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric25", fCNumeric25, value)
		End Set
	End Property
	Private fCNumeric26 As Decimal
	Public Property CNumeric26() As Decimal
		Get
			Return fCNumeric26
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric26", fCNumeric26, value)
		End Set
	End Property
	Private fCNumeric27 As Decimal
	Public Property CNumeric27() As Decimal
		Get
			Return fCNumeric27
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric27", fCNumeric27, value)
		End Set
	End Property
	Private fCNumeric28 As Decimal
	Public Property CNumeric28() As Decimal
		Get
			Return fCNumeric28
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric28", fCNumeric28, value)
		End Set
	End Property
	Private fCNumeric29 As Decimal
	Public Property CNumeric29() As Decimal
		Get
			Return fCNumeric29
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric29", fCNumeric29, value)
		End Set
	End Property
	Private fCNumeric30 As Decimal
	Public Property CNumeric30() As Decimal
		Get
			Return fCNumeric30
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric30", fCNumeric30, value)
		End Set
	End Property
	Private fCNumeric31 As Decimal
	Public Property CNumeric31() As Decimal
		Get
			Return fCNumeric31
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric31", fCNumeric31, value)
		End Set
	End Property
	Private fCNumeric32 As Decimal
	Public Property CNumeric32() As Decimal
		Get
			Return fCNumeric32
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric32", fCNumeric32, value)
		End Set
	End Property
	Private fCNumeric33 As Decimal
	Public Property CNumeric33() As Decimal
		Get
			Return fCNumeric33
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric33", fCNumeric33, value)
		End Set
	End Property
	Private fCNumeric34 As Decimal
	Public Property CNumeric34() As Decimal
		Get
			Return fCNumeric34
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric34", fCNumeric34, value)
		End Set
	End Property
	Private fCNumeric35 As Decimal
	Public Property CNumeric35() As Decimal
		Get
			Return fCNumeric35
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric35", fCNumeric35, value)
		End Set
	End Property
	Private fCNumeric36 As Decimal
	Public Property CNumeric36() As Decimal
		Get
			Return fCNumeric36
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric36", fCNumeric36, value)
		End Set
	End Property
	Private fCNumeric37 As Decimal
	Public Property CNumeric37() As Decimal
		Get
			Return fCNumeric37
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric37", fCNumeric37, value)
		End Set
	End Property
	Private fCNumeric38 As Decimal
	Public Property CNumeric38() As Decimal
		Get
			Return fCNumeric38
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric38", fCNumeric38, value)
		End Set
	End Property
	Private fCNumeric39 As Decimal
	Public Property CNumeric39() As Decimal
		Get
			Return fCNumeric39
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric39", fCNumeric39, value)
		End Set
	End Property
	Private fCNumeric40 As Decimal
	''' <summary>
	''' Decimal arithmetic that goes past about 7.9 × 10^28 throws OverflowException rather than
	''' wrapping around. Totals built from these fields therefore fail with an exception at that
	''' size instead of giving a wrong number.
	''' </summary>
	Public Property CNumeric40() As Decimal
		Get
			Return fCNumeric40
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric40", fCNumeric40, value)
		End Set
	End Property
	Private fCNumeric41 As Decimal
	Public Property CNumeric41() As Decimal
		Get
			Return fCNumeric41
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric41", fCNumeric41, value)
		End Set
	End Property
	Private fCNumeric42 As Decimal
	Public Property CNumeric42() As Decimal
		Get
			Return fCNumeric42
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric42", fCNumeric42, value)
		End Set
	End Property
	Private fCNumeric43 As Decimal
	Public Property CNumeric43() As Decimal
		Get
			Return fCNumeric43
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric43", fCNumeric43, value)
		End Set
	End Property
	Private fCNumeric44 As Decimal
	Public Property CNumeric44() As Decimal
		Get
			Return fCNumeric44
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric44", fCNumeric44, value)
		End Set
	End Property
	Private fCNumeric45 As Decimal
	Public Property CNumeric45() As Decimal
		Get
			Return fCNumeric45
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric45", fCNumeric45, value)
		End Set
	End Property
	Private fCNumeric46 As Decimal
	Public Property CNumeric46() As Decimal
		Get
			Return fCNumeric46
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric46", fCNumeric46, value)
		End Set
	End Property
	Private fCNumeric47 As Decimal
	Public Property CNumeric47() As Decimal
		Get
			Return fCNumeric47
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric47", fCNumeric47, value)
		End Set
	End Property
	Private fCNumeric48 As Decimal
	Public Property CNumeric48() As Decimal
		Get
			Return fCNumeric48
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric48", fCNumeric48, value)
		End Set
	End Property
	Private fCNumeric49 As Decimal
	Public Property CNumeric49() As Decimal
		Get
			Return fCNumeric49
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric49", fCNumeric49, value)
		End Set
	End Property
	Private fCNumeric50 As Decimal
	Public Property CNumeric50() As Decimal
		Get
			Return fCNumeric50
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric50", fCNumeric50, value)
		End Set
	End Property
	Private fCNumeric51 As Decimal
	Public Property CNumeric51() As Decimal
		Get
			Return fCNumeric51
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric51", fCNumeric51, value)
		End Set
	End Property
	Private fCNumeric52 As Decimal
	Public Property CNumeric52() As Decimal
		Get
			Return fCNumeric52
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric52", fCNumeric52, value)
		End Set
	End Property
	Private fCNumeric53 As Decimal
	Public Property CNumeric53() As Decimal
		Get
			Return fCNumeric53
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric53", fCNumeric53, value)
		End Set
	End Property
	Private fCNumeric54 As Decimal
	Public Property CNumeric54() As Decimal
		Get
			Return fCNumeric54
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric54", fCNumeric54, value)
		End Set
	End Property
	Private fCNumeric55 As Decimal
	Public Property CNumeric55() As Decimal
		Get
			Return fCNumeric55
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric55", fCNumeric55, value)
		End Set
	End Property
	Private fCNumeric56 As Decimal
	Public Property CNumeric56() As Decimal
		Get
			Return fCNumeric56
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric56", fCNumeric56, value)
		End Set
	End Property
	Private fCNumeric57 As Decimal
	Public Property CNumeric57() As Decimal
		Get
			Return fCNumeric57
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric57", fCNumeric57, value)
		End Set
	End Property
	Private fCNumeric58 As Decimal
	Public Property CNumeric58() As Decimal
		Get
			Return fCNumeric58
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric58", fCNumeric58, value)
		End Set
	End Property
	Private fCNumeric59 As Decimal
	Public Property CNumeric59() As Decimal
		Get
			Return fCNumeric59
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric59", fCNumeric59, value)
		End Set
	End Property
	Private fCNumeric60 As Decimal
	Public Property CNumeric60() As Decimal
		Get
			Return fCNumeric60
		End Get
		Set(ByVal value As Decimal)
			' Math.Round on a Decimal rounds half to even by default: Math.Round(2.5D) gives 2 and
			' Math.Round(3.5D) gives 4. This matters if values here are rounded before display or
			' before being assigned back.
			SetPropertyValue("CNumeric60", fCNumeric60, value)
		End Set
	End Property
	Private fCNumeric61 As Decimal
	Public Property CNumeric61() As Decimal
		Get
			Return fCNumeric61
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric61", fCNumeric61, value)
		End Set
	End Property
	Private fCNumeric62 As Decimal
	Public Property CNumeric62() As Decimal
		Get
			Return fCNumeric62
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric62", fCNumeric62, value)
		End Set
	End Property
	Private fCNumeric63 As Decimal
	Public Property CNumeric63() As Decimal
		Get
			Return fCNumeric63
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric63", fCNumeric63, value)
		End Set
	End Property
	Private fCNumeric64 As Decimal
	Public Property CNumeric64() As Decimal
		Get
			Return fCNumeric64
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric64", fCNumeric64, value)
		End Set
	End Property
	Private fCNumeric65 As Decimal
	Public Property CNumeric65() As Decimal
		Get
			Return fCNumeric65
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric65", fCNumeric65, value)
		End Set
	End Property
	Private fCNumeric66 As Decimal
	Public Property CNumeric66() As Decimal
		Get
			Return fCNumeric66
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric66", fCNumeric66, value)
		End Set
	End Property
	Private fCNumeric67 As Decimal
	Public Property CNumeric67() As Decimal
		Get
			Return fCNumeric67
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric67", fCNumeric67, value)
		End Set
	End Property
	Private fCNumeric68 As Decimal
	Public Property CNumeric68() As Decimal
		Get
			Return fCNumeric68
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric68", fCNumeric68, value)
		End Set
	End Property
	Private fCNumeric69 As Decimal
	Public Property CNumeric69() As Decimal
		Get
			Return fCNumeric69
		End Get
		Set(ByVal value As Decimal)
			SetPropertyValue("CNumeric69", fCNumeric69, value)
		End Set
	End Property
	Private fCNumeric70 As Decimal
	Public Property CNumeric70() As Decimal
		Get
			Return fCNumeric70
		End Get
		Set(ByVal value As Decimal)
			' CNumeric70 is the last numeric property. A new numeric member needs a field, a
			' property whose setter passes the exact property name, and a matching operand in
			' FieldsClass; without the operand, criteria cannot name it through Fields.
			SetPropertyValue("CNumeric70", fCNumeric70, value)
		End Set
	End Property
	Private fCBool21 As Boolean
	''' <summary>
	''' Each flag is its own column, not a bit packed into a shared number. Setting CBool21
	''' therefore never affects another flag, and criteria test flags one column at a time,
	''' combining them with GroupOperator when several must hold.
	''' </summary>
	Public Property CBool21() As Boolean
		Get
			Return fCBool21
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool21", fCBool21, value)
		End Set
	End Property
	Private fCBool22 As Boolean
	Public Property CBool22() As Boolean
		Get
			Return fCBool22
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool22", fCBool22, value)
		End Set
	End Property
	Private fCBool23 As Boolean
	Public Property CBool23() As Boolean
		Get
			Return fCBool23
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool23", fCBool23, value)
		End Set
	End Property
	Private fCBool24 As Boolean
	Public Property CBool24() As Boolean
		Get
			Return fCBool24
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool24", fCBool24, value)
		End Set
	End Property
	Private fCBool25 As Boolean
	Public Property CBool25() As Boolean
		Get
			Return fCBool25
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool25", fCBool25, value)
		End Set
	End Property
	Private fCBool26 As Boolean
	Public Property CBool26() As Boolean
		Get
			Return fCBool26
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool26", fCBool26, value)
		End Set
	End Property
	Private fCBool27 As Boolean
	Public Property CBool27() As Boolean
		Get
			Return fCBool27
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool27", fCBool27, value)
		End Set
	End Property
	Private fCBool28 As Boolean
	Public Property CBool28() As Boolean
		Get
			Return fCBool28
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool28", fCBool28, value)
		End Set
	End Property
	Private fCBool29 As Boolean
	Public Property CBool29() As Boolean
		Get
			Return fCBool29
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool29", fCBool29, value)
		End Set
	End Property
	Private fCBool30 As Boolean
	Public Property CBool30() As Boolean
		Get
			Return fCBool30
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool30", fCBool30, value)
		End Set
	End Property
	Private fCBool31 As Boolean
	Public Property CBool31() As Boolean
		Get
			Return fCBool31
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool31", fCBool31, value)
		End Set
	End Property
	Private fCBool32 As Boolean
	Public Property CBool32() As Boolean
		Get
			Return fCBool32
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool32", fCBool32, value)
		End Set
	End Property
	Private fCBool33 As Boolean
	Public Property CBool33() As Boolean
		Get
			Return fCBool33
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool33", fCBool33, value)
		End Set
	End Property
	Private fCBool34 As Boolean
	Public Property CBool34() As Boolean
		Get
			Return fCBool34
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool34", fCBool34, value)
		End Set
	End Property
	Private fCBool35 As Boolean
	Public Property CBool35() As Boolean
		Get
			Return fCBool35
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool35", fCBool35, value)
		End Set
	End Property
	Private fCBool36 As Boolean
	Public Property CBool36() As Boolean
		Get
			Return fCBool36
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool36", fCBool36, value)
		End Set
	End Property
	Private fCBool37 As Boolean
	Public Property CBool37() As Boolean
		Get
			Return fCBool37
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool37", fCBool37, value)
		End Set
	End Property
	Private fCBool38 As Boolean
	Public Property CBool38() As Boolean
		Get
			Return fCBool38
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool38", fCBool38, value)
		End Set
	End Property
	Private fCBool39 As Boolean
	Public Property CBool39() As Boolean
		Get
			Return fCBool39
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool39", fCBool39, value)
		End Set
	End Property
	Private fCBool40 As Boolean
	Public Property CBool40() As Boolean
		Get
			Return fCBool40
		End Get
		Set(ByVal value As Boolean)
			' Code can also reach a flag by name through GetMemberValue("CBool40"), which returns
			' the boxed Boolean. A misspelled name there is not caught by the compiler, unlike the
			' typed property.
			SetPropertyValue("CBool40", fCBool40, value)
		End Set
	End Property
	Private fCBool41 As Boolean
	Public Property CBool41() As Boolean
		Get
			Return fCBool41
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool41", fCBool41, value)
		End Set
	End Property
	Private fCBool42 As Boolean
	Public Property CBool42() As Boolean
		Get
			Return fCBool42
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool42", fCBool42, value)
		End Set
	End Property
	Private fCBool43 As Boolean
	Public Property CBool43() As Boolean
		Get
			Return fCBool43
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool43", fCBool43, value)
		End Set
	End Property
	Private fCBool44 As Boolean
	Public Property CBool44() As Boolean
		Get
			Return fCBool44
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool44", fCBool44, value)
		End Set
	End Property
	Private fCBool45 As Boolean
	Public Property CBool45() As Boolean
		Get
			Return fCBool45
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool45", fCBool45, value)
		End Set
	End Property
	Private fCBool46 As Boolean
	Public Property CBool46() As Boolean
		Get
			Return fCBool46
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool46", fCBool46, value)
		End Set
	End Property
	Private fCBool47 As Boolean
	Public Property CBool47() As Boolean
		Get
			Return fCBool47
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool47", fCBool47, value)
		End Set
	End Property
	Private fCBool48 As Boolean
	Public Property CBool48() As Boolean
		Get
			Return fCBool48
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool48", fCBool48, value)
		End Set
	End Property
	Private fCBool49 As Boolean
	Public Property CBool49() As Boolean
		Get
			Return fCBool49
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool49", fCBool49, value)
		End Set
	End Property
	Private fCBool50 As Boolean
	Public Property CBool50() As Boolean
		Get
			Return fCBool50
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool50", fCBool50, value)
		End Set
	End Property
	Private fCBool51 As Boolean
	Public Property CBool51() As Boolean
		Get
			Return fCBool51
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool51", fCBool51, value)
		End Set
	End Property
	Private fCBool52 As Boolean
	Public Property CBool52() As Boolean
		Get
			Return fCBool52
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool52", fCBool52, value)
		End Set
	End Property
	Private fCBool53 As Boolean
	Public Property CBool53() As Boolean
		Get
			Return fCBool53
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool53", fCBool53, value)
		End Set
	End Property
	Private fCBool54 As Boolean
	Public Property CBool54() As Boolean
		Get
			Return fCBool54
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool54", fCBool54, value)
		End Set
	End Property
	Private fCBool55 As Boolean
	Public Property CBool55() As Boolean
		Get
			Return fCBool55
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool55", fCBool55, value)
		End Set
	End Property
	Private fCBool56 As Boolean
	Public Property CBool56() As Boolean
		Get
			Return fCBool56
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool56", fCBool56, value)
		End Set
	End Property
	Private fCBool57 As Boolean
	Public Property CBool57() As Boolean
		Get
			Return fCBool57
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool57", fCBool57, value)
		End Set
	End Property
	Private fCBool58 As Boolean
	Public Property CBool58() As Boolean
		Get
			Return fCBool58
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool58", fCBool58, value)
		End Set
	End Property
	Private fCBool59 As Boolean
	Public Property CBool59() As Boolean
		Get
			Return fCBool59
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool59", fCBool59, value)
		End Set
	End Property
	Private fCBool60 As Boolean
	Public Property CBool60() As Boolean
		Get
			Return fCBool60
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool60", fCBool60, value)
		End Set
	End Property
	Private fCBool61 As Boolean
	Public Property CBool61() As Boolean
		Get
			Return fCBool61
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool61", fCBool61, value)
		End Set
	End Property
	Private fCBool62 As Boolean
	Public Property CBool62() As Boolean
		Get
			Return fCBool62
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool62", fCBool62, value)
		End Set
	End Property
	Private fCBool63 As Boolean
	Public Property CBool63() As Boolean
		Get
			Return fCBool63
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool63", fCBool63, value)
		End Set
	End Property
	Private fCBool64 As Boolean
	Public Property CBool64() As Boolean
		Get
			Return fCBool64
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool64", fCBool64, value)
		End Set
	End Property
	Private fCBool65 As Boolean
	Public Property CBool65() As Boolean
		Get
			Return fCBool65
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool65", fCBool65, value)
		End Set
	End Property
	Private fCBool66 As Boolean
	Public Property CBool66() As Boolean
		Get
			Return fCBool66
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool66", fCBool66, value)
		End Set
	End Property
	Private fCBool67 As Boolean
	Public Property CBool67() As Boolean
		Get
			Return fCBool67
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool67", fCBool67, value)
		End Set
	End Property
	Private fCBool68 As Boolean
	Public Property CBool68() As Boolean
		Get
			Return fCBool68
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool68", fCBool68, value)
		End Set
	End Property
	Private fCBool69 As Boolean
	Public Property CBool69() As Boolean
		Get
			Return fCBool69
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool69", fCBool69, value)
		End Set
	End Property
	Private fCBool70 As Boolean
	Public Property CBool70() As Boolean
		Get
			Return fCBool70
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool70", fCBool70, value)
		End Set
	End Property
	Private fCBool71 As Boolean
	Public Property CBool71() As Boolean
		Get
			Return fCBool71
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool71", fCBool71, value)
		End Set
	End Property
	Private fCBool72 As Boolean
	Public Property CBool72() As Boolean
		Get
			Return fCBool72
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool72", fCBool72, value)
		End Set
	End Property
	Private fCBool73 As Boolean
	Public Property CBool73() As Boolean
		Get
			Return fCBool73
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool73", fCBool73, value)
		End Set
	End Property
	Private fCBool74 As Boolean
	Public Property CBool74() As Boolean
		Get
			Return fCBool74
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool74", fCBool74, value)
		End Set
	End Property
	Private fCBool75 As Boolean
	Public Property CBool75() As Boolean
		Get
			Return fCBool75
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool75", fCBool75, value)
		End Set
	End Property
	Private fCBool76 As Boolean
	Public Property CBool76() As Boolean
		Get
			Return fCBool76
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool76", fCBool76, value)
		End Set
	End Property
	Private fCBool77 As Boolean
	Public Property CBool77() As Boolean
		Get
			Return fCBool77
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool77", fCBool77, value)
		End Set
	End Property
	Private fCBool78 As Boolean
	Public Property CBool78() As Boolean
		Get
			Return fCBool78
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool78", fCBool78, value)
		End Set
	End Property
	Private fCBool79 As Boolean
	Public Property CBool79() As Boolean
		Get
			Return fCBool79
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool79", fCBool79, value)
		End Set
	End Property
	Private fCBool80 As Boolean
	Public Property CBool80() As Boolean
		Get
			Return fCBool80
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool80", fCBool80, value)
		End Set
	End Property
	Private fCBool81 As Boolean
	Public Property CBool81() As Boolean
		Get
			Return fCBool81
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool81", fCBool81, value)
		End Set
	End Property
	Private fCBool82 As Boolean
	Public Property CBool82() As Boolean
		Get
			Return fCBool82
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool82", fCBool82, value)
		End Set
	End Property
	Private fCBool83 As Boolean
	Public Property CBool83() As Boolean
		Get
			Return fCBool83
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool83", fCBool83, value)
		End Set
	End Property
	Private fCBool84 As Boolean
	Public Property CBool84() As Boolean
		Get
			Return fCBool84
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool84", fCBool84, value)
		End Set
	End Property
	Private fCBool85 As Boolean
	Public Property CBool85() As Boolean
		Get
			Return fCBool85
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool85", fCBool85, value)
		End Set
	End Property
	Private fCBool86 As Boolean
	Public Property CBool86() As Boolean
		Get
			Return fCBool86
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool86", fCBool86, value)
		End Set
	End Property
	Private fCBool87 As Boolean
	Public Property CBool87() As Boolean
		Get
			Return fCBool87
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool87", fCBool87, value)
		End Set
	End Property
	Private fCBool88 As Boolean
	Public Property CBool88() As Boolean
		Get
			Return fCBool88
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool88", fCBool88, value)
		End Set
	End Property
	Private fCBool89 As Boolean
	Public Property CBool89() As Boolean
		Get
			Return fCBool89
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool89", fCBool89, value)
		End Set
	End Property
	Private fCBool90 As Boolean
	Public Property CBool90() As Boolean
		Get
			Return fCBool90
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool90", fCBool90, value)
		End Set
	End Property
	Private fCBool91 As Boolean
	Public Property CBool91() As Boolean
		Get
			Return fCBool91
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool91", fCBool91, value)
		End Set
	End Property
	Private fCBool92 As Boolean
	Public Property CBool92() As Boolean
		Get
			Return fCBool92
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool92", fCBool92, value)
		End Set
	End Property
	Private fCBool93 As Boolean
	Public Property CBool93() As Boolean
		Get
			Return fCBool93
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool93", fCBool93, value)
		End Set
	End Property
	Private fCBool94 As Boolean
	Public Property CBool94() As Boolean
		Get
			Return fCBool94
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool94", fCBool94, value)
		End Set
	End Property
	Private fCBool95 As Boolean
	Public Property CBool95() As Boolean
		Get
			Return fCBool95
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool95", fCBool95, value)
		End Set
	End Property
	Private fCBool96 As Boolean
	Public Property CBool96() As Boolean
		Get
			Return fCBool96
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool96", fCBool96, value)
		End Set
	End Property
	Private fCBool97 As Boolean
	Public Property CBool97() As Boolean
		Get
			Return fCBool97
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool97", fCBool97, value)
		End Set
	End Property
	Private fCBool98 As Boolean
	Public Property CBool98() As Boolean
		Get
			Return fCBool98
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool98", fCBool98, value)
		End Set
	End Property
	Private fCBool99 As Boolean
	Public Property CBool99() As Boolean
		Get
			Return fCBool99
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool99", fCBool99, value)
		End Set
	End Property
	Private fCBool100 As Boolean
	Public Property CBool100() As Boolean
		Get
			Return fCBool100
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool100", fCBool100, value)
		End Set
	End Property
	Private fCBool101 As Boolean
	Public Property CBool101() As Boolean
		Get
			Return fCBool101
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool101", fCBool101, value)
		End Set
	End Property
	Private fCBool102 As Boolean
	Public Property CBool102() As Boolean
		Get
			Return fCBool102
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool102", fCBool102, value)
		End Set
	End Property
	Private fCBool103 As Boolean
	Public Property CBool103() As Boolean
		Get
			Return fCBool103
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool103", fCBool103, value)
		End Set
	End Property
	Private fCBool104 As Boolean
	Public Property CBool104() As Boolean
		Get
			Return fCBool104
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool104", fCBool104, value)
		End Set
	End Property
	Private fCBool105 As Boolean
	Public Property CBool105() As Boolean
		Get
			Return fCBool105
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool105", fCBool105, value)
		End Set
	End Property
	Private fCBool106 As Boolean
	Public Property CBool106() As Boolean
		Get
			Return fCBool106
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool106", fCBool106, value)
		End Set
	End Property
	Private fCBool107 As Boolean
	Public Property CBool107() As Boolean
		Get
			Return fCBool107
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool107", fCBool107, value)
		End Set
	End Property
	Private fCBool108 As Boolean
	Public Property CBool108() As Boolean
		Get
			Return fCBool108
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool108", fCBool108, value)
		End Set
	End Property
	Private fCBool109 As Boolean
	Public Property CBool109() As Boolean
		Get
			Return fCBool109
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool109", fCBool109, value)
		End Set
	End Property
	Private fCBool110 As Boolean
	Public Property CBool110() As Boolean
		Get
			Return fCBool110
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool110", fCBool110, value)
		End Set
	End Property
	Private fCBool111 As Boolean
	Public Property CBool111() As Boolean
		Get
			Return fCBool111
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool111", fCBool111, value)
		End Set
	End Property
	Private fCBool112 As Boolean
	Public Property CBool112() As Boolean
		Get
			Return fCBool112
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool112", fCBool112, value)
		End Set
	End Property
	Private fCBool113 As Boolean
	Public Property CBool113() As Boolean
		Get
			Return fCBool113
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool113", fCBool113, value)
		End Set
	End Property
	Private fCBool114 As Boolean
	Public Property CBool114() As Boolean
		Get
			Return fCBool114
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool114", fCBool114, value)
		End Set
	End Property
	Private fCBool115 As Boolean
	Public Property CBool115() As Boolean
		Get
			Return fCBool115
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool115", fCBool115, value)
		End Set
	End Property
	Private fCBool116 As Boolean
	Public Property CBool116() As Boolean
		Get
			Return fCBool116
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool116", fCBool116, value)
		End Set
	End Property
	Private fCBool117 As Boolean
	Public Property CBool117() As Boolean
		Get
			Return fCBool117
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool117", fCBool117, value)
		End Set
	End Property
	Private fCBool118 As Boolean
	Public Property CBool118() As Boolean
		Get
			Return fCBool118
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool118", fCBool118, value)
		End Set
	End Property
	Private fCBool119 As Boolean
	Public Property CBool119() As Boolean
		Get
			Return fCBool119
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool119", fCBool119, value)
		End Set
	End Property
	Private fCBool120 As Boolean
	Public Property CBool120() As Boolean
		Get
			Return fCBool120
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool120", fCBool120, value)
		End Set
	End Property
	Private fCBool121 As Boolean
	Public Property CBool121() As Boolean
		Get
			Return fCBool121
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool121", fCBool121, value)
		End Set
	End Property
	Private fCBool122 As Boolean
	Public Property CBool122() As Boolean
		Get
			Return fCBool122
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool122", fCBool122, value)
		End Set
	End Property
	Private fCBool123 As Boolean
	Public Property CBool123() As Boolean
		Get
			Return fCBool123
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool123", fCBool123, value)
		End Set
	End Property
	Private fCBool124 As Boolean
	Public Property CBool124() As Boolean
		Get
			Return fCBool124
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool124", fCBool124, value)
		End Set
	End Property
	Private fCBool125 As Boolean
	Public Property CBool125() As Boolean
		Get
			Return fCBool125
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool125", fCBool125, value)
		End Set
	End Property
	Private fCBool126 As Boolean
	Public Property CBool126() As Boolean
		Get
			Return fCBool126
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool126", fCBool126, value)
		End Set
	End Property
	Private fCBool127 As Boolean
	Public Property CBool127() As Boolean
		Get
			Return fCBool127
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool127", fCBool127, value)
		End Set
	End Property
	Private fCBool128 As Boolean
	Public Property CBool128() As Boolean
		Get
			Return fCBool128
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool128", fCBool128, value)
		End Set
	End Property
	Private fCBool129 As Boolean
	Public Property CBool129() As Boolean
		Get
			Return fCBool129
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool129", fCBool129, value)
		End Set
	End Property
	Private fCBool130 As Boolean
	Public Property CBool130() As Boolean
		Get
			Return fCBool130
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool130", fCBool130, value)
		End Set
	End Property
	Private fCBool131 As Boolean
	Public Property CBool131() As Boolean
		Get
			Return fCBool131
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool131", fCBool131, value)
		End Set
	End Property
	Private fCBool132 As Boolean
	Public Property CBool132() As Boolean
		Get
			Return fCBool132
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool132", fCBool132, value)
		End Set
	End Property
	Private fCBool133 As Boolean
	Public Property CBool133() As Boolean
		Get
			Return fCBool133
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool133", fCBool133, value)
		End Set
	End Property
	Private fCBool134 As Boolean
	Public Property CBool134() As Boolean
		Get
			Return fCBool134
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool134", fCBool134, value)
		End Set
	End Property
	Private fCBool135 As Boolean
	Public Property CBool135() As Boolean
		Get
			Return fCBool135
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool135", fCBool135, value)
		End Set
	End Property
	Private fCBool136 As Boolean
	Public Property CBool136() As Boolean
		Get
			Return fCBool136
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool136", fCBool136, value)
		End Set
	End Property
	Private fCBool137 As Boolean
	Public Property CBool137() As Boolean
		Get
			Return fCBool137
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool137", fCBool137, value)
		End Set
	End Property
	Private fCBool138 As Boolean
	Public Property CBool138() As Boolean
		Get
			Return fCBool138
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool138", fCBool138, value)
		End Set
	End Property
	Private fCBool139 As Boolean
	Public Property CBool139() As Boolean
		Get
			Return fCBool139
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("CBool139", fCBool139, value)
		End Set
	End Property
	Private fCBool140 As Boolean
	Public Property CBool140() As Boolean
		Get
			Return fCBool140
		End Get
		Set(ByVal value As Boolean)
			' CBool140 is the highest flag number. A new CBool141 would need both a property here
			' and an operand of the same name in FieldsClass, with the same string in each
			' SetPropertyValue and GetNestedName call.
			SetPropertyValue("CBool140", fCBool140, value)
		End Set
	End Property
	''' <summary>
	''' Last block of text fields. These carry the same unlimited size as the others, so none of the
	''' text columns has a length limit.
	''' </summary>
	Private fCText41 As String
	<Size(- 1)> _
	Public Property CText41() As String
		Get
			Return fCText41
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText41", fCText41, value)
		End Set
	End Property
	Private fCText42 As String
	<Size(- 1)> _
	Public Property CText42() As String
		Get
			Return fCText42
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText42", fCText42, value)
		End Set
	End Property
	Private fCText43 As String
	<Size(- 1)> _
	Public Property CText43() As String
		Get
			Return fCText43
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText43", fCText43, value)
		End Set
	End Property
	Private fCText44 As String
	<Size(- 1)> _
	Public Property CText44() As String
		Get
			Return fCText44
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText44", fCText44, value)
		End Set
	End Property
	Private fCText45 As String
	<Size(- 1)> _
	Public Property CText45() As String
		Get
			Return fCText45
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText45", fCText45, value)
		End Set
	End Property
	Private fCText46 As String
	<Size(- 1)> _
	Public Property CText46() As String
		Get
			Return fCText46
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText46", fCText46, value)
		End Set
	End Property
	Private fCText47 As String
	<Size(- 1)> _
	Public Property CText47() As String
		Get
			Return fCText47
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText47", fCText47, value)
		End Set
	End Property
	Private fCText48 As String
	<Size(- 1)> _
	Public Property CText48() As String
		Get
			Return fCText48
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText48", fCText48, value)
		End Set
	End Property
	Private fCText49 As String
	<Size(- 1)> _
	Public Property CText49() As String
		Get
			Return fCText49
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText49", fCText49, value)
		End Set
	End Property
	Private fCText50 As String
	<Size(- 1)> _
	Public Property CText50() As String
		Get
			Return fCText50
		End Get
		Set(ByVal value As String)
			' Under the default Option Compare Binary, comparing text in Visual Basic is
			' case-sensitive: "Abc" = "abc" is False in memory. A criterion on the same field is
			' compared by the database, which may follow a collation that treats the two as equal.
			SetPropertyValue("CText50", fCText50, value)
		End Set
	End Property
	Private fCText51 As String
	<Size(- 1)> _
	Public Property CText51() As String
		Get
			Return fCText51
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText51", fCText51, value)
		End Set
	End Property
	Private fCText52 As String
	<Size(- 1)> _
	Public Property CText52() As String
		Get
			Return fCText52
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText52", fCText52, value)
		End Set
	End Property
	Private fCText53 As String
	<Size(- 1)> _
	Public Property CText53() As String
		Get
			Return fCText53
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText53", fCText53, value)
		End Set
	End Property
	Private fCText54 As String
	<Size(- 1)> _
	Public Property CText54() As String
		Get
			Return fCText54
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText54", fCText54, value)
		End Set
	End Property
	Private fCText55 As String
	<Size(- 1)> _
	Public Property CText55() As String
		Get
			Return fCText55
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText55", fCText55, value)
		End Set
	End Property
	Private fCText56 As String
	<Size(- 1)> _
	Public Property CText56() As String
		Get
			Return fCText56
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText56", fCText56, value)
		End Set
	End Property
	Private fCText57 As String
	<Size(- 1)> _
	Public Property CText57() As String
		Get
			Return fCText57
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText57", fCText57, value)
		End Set
	End Property
	Private fCText58 As String
	<Size(- 1)> _
	Public Property CText58() As String
		Get
			Return fCText58
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText58", fCText58, value)
		End Set
	End Property
	Private fCText59 As String
	<Size(- 1)> _
	Public Property CText59() As String
		Get
			Return fCText59
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText59", fCText59, value)
		End Set
	End Property
	Private fCText60 As String
	<Size(- 1)> _
	Public Property CText60() As String
		Get
			Return fCText60
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText60", fCText60, value)
		End Set
	End Property
	Private fCText61 As String
	<Size(- 1)> _
	Public Property CText61() As String
		Get
			Return fCText61
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText61", fCText61, value)
		End Set
	End Property
	Private fCText62 As String
	<Size(- 1)> _
	Public Property CText62() As String
		Get
			Return fCText62
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText62", fCText62, value)
		End Set
	End Property
	Private fCText63 As String
	<Size(- 1)> _
	Public Property CText63() As String
		Get
			Return fCText63
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText63", fCText63, value)
		End Set
	End Property
	Private fCText64 As String
	<Size(- 1)> _
	Public Property CText64() As String
		Get
			Return fCText64
		End Get
		Set(ByVal value As String)
			SetPropertyValue("CText64", fCText64, value)
		End Set
	End Property
	Private fCText65 As String
	<Size(- 1)> _
	Public Property CText65() As String
		Get
			Return fCText65
		End Get
		Set(ByVal value As String)
			' CText65 is the last persistent property. XPO adds a column for a new property only
			' when the data layer is allowed to update the schema; otherwise that column has to
			' exist before objects of this class can be loaded or saved.
			SetPropertyValue("CText65", fCText65, value)
		End Set
	End Property
	''' <summary>
	''' XPO uses this constructor when it loads objects. Callers should also use it to create a
	''' consultation inside a specific session or unit of work.
	''' </summary>
	Public Sub New(ByVal session As Session)
		' Passing the session to the base constructor ties the new object to that session. It is
		' saved when that session or its unit of work commits, and criteria-based loads through
		' the same session can return it alongside stored records.
		MyBase.New(session)
	End Sub
	''' <summary>
	''' Binds the object to Session.DefaultSession rather than to the caller's unit of work. XPO
	''' rejects mixing such an object with objects that belong to another session.
	''' </summary>
	Public Sub New()
		MyBase.New(Session.DefaultSession)
	End Sub
	''' <summary>
	''' XPO calls AfterConstruction only for newly created objects, not for ones loaded from the
	''' database. Defaults for new records therefore belong here, after the base call. None are set
	''' now, so numeric fields start at 0, yes/no fields at False and text fields at Nothing.
	''' </summary>
	Public Overrides Sub AfterConstruction()
		' Defaults added after this call should go through the property setters, for example
		' CBool1 = True, so the session records them like any other assignment. Writing the
		' private fields directly here would skip that.
		MyBase.AfterConstruction()
	End Sub
	''' <summary>
	''' The shared field set is kept for the whole process, across every Consultation object. It
	''' holds no per-record data, only the root name builder that the Fields property returns.
	''' </summary>
	Private Shared _Fields As FieldsClass
	''' <summary>
	''' Built on first read and then reused, so criteria built from the top level all share one
	''' instance.
	''' </summary>
	Public Shared ReadOnly Property Fields() As FieldsClass
		Get
			' ReferenceEquals tests for Nothing without going through any overloaded equality.
			' Nothing means the instance has not been built yet.
			If Object.ReferenceEquals(_Fields, Nothing) Then
				' The root set is built with the parameterless constructor, so
				' Consultation.Fields.CBool2 names "CBool2" with no prefix and matches the
				' property on this class directly.
				_Fields = New FieldsClass()
			End If
			Return _Fields
		End Get
	End Property
	''' <summary>
	''' Typed field names for building criteria. For example, Consultation.Fields.CText1 yields an
	''' OperandProperty for "CText1". The names here must be kept in step with the persistent
	''' properties above when either side is renamed.
	''' </summary>
	Public Class FieldsClass
		Inherits PersistentBase.FieldsClass
		''' <summary>
		''' Root field set: names come out with no prefix.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Nested field set: propertyName is the path from another persistent class to a
		''' consultation, and every name returned is prefixed with it.
		''' </summary>
		Public Sub New(ByVal propertyName As String)
			' MyBase.New keeps the path that GetNestedName later puts in front of every name. A
			' two-level path such as "Visit.Parent" gives "Visit.Parent.CText3". Each New
			' FieldsClass(path) builds a separate instance; only the root set is cached, by the
			' shared Fields property.
			MyBase.New(propertyName)
		End Sub
		Public ReadOnly Property CNumeric1() As OperandProperty
			Get
				' GetNestedName puts the constructor's path in front of the name. With the path
				' "Parent" this returns "Parent.CNumeric1"; with the parameterless constructor it
				' returns "CNumeric1". The string must match the persistent property name, because
				' a wrong name only fails when the criterion is evaluated. A new operand is built
				' on every read.
				Return New OperandProperty(GetNestedName("CNumeric1"))
			End Get
		End Property
		Public ReadOnly Property CNumeric2() As OperandProperty
			Get
				' Worked example: New BinaryOperator(Consultation.Fields.CNumeric2, New
				' OperandValue(10D), BinaryOperatorType.Greater) matches consultations whose
				' CNumeric2 is above 10. A record holding exactly 10 is left out; GreaterOrEqual
				' would include it.
				Return New OperandProperty(GetNestedName("CNumeric2"))
			End Get
		End Property
		Public ReadOnly Property CNumeric3() As OperandProperty
			Get
				' New BetweenOperator(Consultation.Fields.CNumeric3, New OperandValue(1D), New
				' OperandValue(5D)) includes both ends. Values 1 and 5 match, and 5.01 does not.
				Return New OperandProperty(GetNestedName("CNumeric3"))
			End Get
		End Property
		Public ReadOnly Property CNumeric4() As OperandProperty
			Get
				' An unset CNumeric4 is saved as 0, so a criterion testing CNumeric4 = 0 also
				' matches records where no value was ever assigned. No criterion on this field
				' alone can separate the two cases.
				Return New OperandProperty(GetNestedName("CNumeric4"))
			End Get
		End Property
		Public ReadOnly Property CNumeric5() As OperandProperty
			Get
				' New InOperator(Consultation.Fields.CNumeric5, New OperandValue(1D), New
				' OperandValue(2D), New OperandValue(3D)) matches a record whose CNumeric5 equals
				' any listed value. For example, 2 matches and 2.5 does not.
				Return New OperandProperty(GetNestedName("CNumeric5"))
			End Get
		End Property
		Public ReadOnly Property CNumeric6() As OperandProperty
			Get
				' Two operands can be compared with each other. New
				' BinaryOperator(Consultation.Fields.CNumeric6, Consultation.Fields.CNumeric7,
				' BinaryOperatorType.Less) keeps rows where CNumeric6 is below CNumeric7 in the
				' same record, for example 3 against 4, and drops 4 against 4.
				Return New OperandProperty(GetNestedName("CNumeric6"))
			End Get
		End Property
		Public ReadOnly Property CNumeric7() As OperandProperty
			Get
				' A new OperandProperty is created on every read. Holding one in a local variable
				' and reusing it across several criteria gives the same result and only saves the
				' extra allocations.
				Return New OperandProperty(GetNestedName("CNumeric7"))
			End Get
		End Property
		Public ReadOnly Property CNumeric8() As OperandProperty
			Get
				' The same operand drives sorting: New SortProperty(Consultation.Fields.CNumeric8,
				' SortingDirection.Descending) puts the largest values first. Records with equal
				' values have no fixed order among themselves unless a second sort property is
				' added.
				Return New OperandProperty(GetNestedName("CNumeric8"))
			End Get
		End Property
		Public ReadOnly Property CNumeric9() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric9"))
			End Get
		End Property
		Public ReadOnly Property CText1() As OperandProperty
			Get
				' New NullOperator(Consultation.Fields.CText1) matches records where CText1 holds
				' a database null. A record holding an empty string is not null, so it needs its
				' own equality test against "".
				Return New OperandProperty(GetNestedName("CText1"))
			End Get
		End Property
		Public ReadOnly Property CText2() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.Contains, Consultation.Fields.CText2,
				' New OperandValue("abc")) finds "xabcx". Whether "xABCx" also matches depends on
				' the database's string collation, not on this code.
				Return New OperandProperty(GetNestedName("CText2"))
			End Get
		End Property
		Public ReadOnly Property CText3() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.StartsWith,
				' Consultation.Fields.CText3, New OperandValue("Re")) matches "Review" but not
				' "Pre-review", because only the start of the text is compared.
				Return New OperandProperty(GetNestedName("CText3"))
			End Get
		End Property
		Public ReadOnly Property CText4() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.IsNullOrEmpty,
				' Consultation.Fields.CText4) catches both Nothing and "" in one test. That covers
				' the two blank states that the text properties can hold.
				Return New OperandProperty(GetNestedName("CText4"))
			End Get
		End Property
		Public ReadOnly Property CText5() As OperandProperty
			Get
				' Several conditions join with New GroupOperator(GroupOperatorType.And, a, b). A
				' record matches only when every part holds, for example CText5 equal to "x" and
				' CNumeric1 above 0 together.
				Return New OperandProperty(GetNestedName("CText5"))
			End Get
		End Property
		Public ReadOnly Property CText6() As OperandProperty
			Get
				' With GroupOperatorType.Or, a record matches when any part holds. A record that
				' satisfies two of three conditions is returned once, not twice.
				Return New OperandProperty(GetNestedName("CText6"))
			End Get
		End Property
		Public ReadOnly Property CText7() As OperandProperty
			Get
				' The text form CriteriaOperator.Parse("[CText7] = ?", value) builds the same
				' comparison with a parameter. This keeps quotes inside the value from breaking
				' the expression, but the name inside the string is not checked by the compiler,
				' unlike this operand.
				Return New OperandProperty(GetNestedName("CText7"))
			End Get
		End Property
		Public ReadOnly Property CText8() As OperandProperty
			Get
				' Consultation.Fields.CText8.ToString() gives "[CText8]", the bracketed property
				' reference used in criteria text. Printing a finished criterion this way shows
				' which member names it uses.
				Return New OperandProperty(GetNestedName("CText8"))
			End Get
		End Property
		Public ReadOnly Property CText9() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText9"))
			End Get
		End Property
		''' <summary>
		''' Criteria on this operand compare against the primary key.
		''' </summary>
		Public ReadOnly Property ConsultationGUID() As OperandProperty
			Get
				' Single lookups by id are simpler through GetObjectByKey. This operand suits
				' criteria that combine the id with other tests or list several ids in an
				' InOperator.
				Return New OperandProperty(GetNestedName("ConsultationGUID"))
			End Get
		End Property
		''' <summary>
		''' Compares only the stored Guid. There is no reference path to follow, so conditions on
		''' appointment data itself cannot be written through this operand.
		''' </summary>
		Public ReadOnly Property AppointmentGUID() As OperandProperty
			Get
				' To list the consultations of one appointment, compare this operand with that
				' appointment's Guid: New BinaryOperator(Consultation.Fields.AppointmentGUID, New
				' OperandValue(id), BinaryOperatorType.Equal) can match many records.
				Return New OperandProperty(GetNestedName("AppointmentGUID"))
			End Get
		End Property
		Public ReadOnly Property CBool1() As OperandProperty
			Get
				' A flag compares with New OperandValue(True) or New OperandValue(False). A record
				' whose flag was never assigned reads False, so it is returned by a test for
				' False.
				Return New OperandProperty(GetNestedName("CBool1"))
			End Get
		End Property
		Public ReadOnly Property CBool2() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool2"))
			End Get
		End Property
		Public ReadOnly Property CBool3() As OperandProperty
			Get
				' New UnaryOperator(UnaryOperatorType.Not, Consultation.Fields.CBool3) keeps
				' records whose CBool3 is False. It is written as Not [CBool3] in criteria text.
				Return New OperandProperty(GetNestedName("CBool3"))
			End Get
		End Property
		Public ReadOnly Property CBool4() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool4"))
			End Get
		End Property
		Public ReadOnly Property CBool5() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool5"))
			End Get
		End Property
		Public ReadOnly Property CBool6() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool6"))
			End Get
		End Property
		Public ReadOnly Property CBool7() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool7"))
			End Get
		End Property
		Public ReadOnly Property CBool8() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool8"))
			End Get
		End Property
		Public ReadOnly Property CBool9() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool9"))
			End Get
		End Property
		Public ReadOnly Property CBool10() As OperandProperty
			Get
				' A typing slip in the name string, such as "CBool1O" instead of "CBool10", still
				' compiles here. The mistake shows only when a criterion using this operand is
				' run, which is why each name string is kept identical to its property name.
				Return New OperandProperty(GetNestedName("CBool10"))
			End Get
		End Property
		Public ReadOnly Property CText10() As OperandProperty
			Get
				' A finished criterion loads records through New XPCollection(Of
				' Consultation)(session, criteria). Only matching rows become objects in that
				' session, and an empty result gives an empty collection rather than Nothing.
				Return New OperandProperty(GetNestedName("CText10"))
			End Get
		End Property
		Public ReadOnly Property CText11() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText11"))
			End Get
		End Property
		Public ReadOnly Property CText12() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText12"))
			End Get
		End Property
		Public ReadOnly Property CText13() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText13"))
			End Get
		End Property
		Public ReadOnly Property CText14() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText14"))
			End Get
		End Property
		Public ReadOnly Property CText15() As OperandProperty
			Get
				' CriteriaOperator.Parse("[CText15] = 'x'") and a BinaryOperator built from this
				' operand with New OperandValue("x") describe the same comparison. The operand
				' form keeps the member name in one checked place.
				Return New OperandProperty(GetNestedName("CText15"))
			End Get
		End Property
		Public ReadOnly Property CText16() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText16"))
			End Get
		End Property
		Public ReadOnly Property CText17() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText17"))
			End Get
		End Property
		Public ReadOnly Property CText18() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText18"))
			End Get
		End Property
		Public ReadOnly Property CText19() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText19"))
			End Get
		End Property
		Public ReadOnly Property CText20() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText20"))
			End Get
		End Property
		Public ReadOnly Property CNumeric10() As OperandProperty
			Get
				' New BinaryOperator(Consultation.Fields.CNumeric10, New OperandValue(0D),
				' BinaryOperatorType.LessOrEqual) also returns every record where CNumeric10 was
				' never assigned, because those were saved as 0.
				Return New OperandProperty(GetNestedName("CNumeric10"))
			End Get
		End Property
		Public ReadOnly Property CNumeric11() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric11"))
			End Get
		End Property
		Public ReadOnly Property CNumeric12() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric12"))
			End Get
		End Property
		Public ReadOnly Property CNumeric13() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric13"))
			End Get
		End Property
		Public ReadOnly Property CNumeric14() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric14"))
			End Get
		End Property
		Public ReadOnly Property CNumeric15() As OperandProperty
			Get
				' A NotEqual test against 0 keeps records with a nonzero CNumeric15. For example,
				' 0.01 and -3 match, while both unset records and records holding a real zero are
				' left out.
				Return New OperandProperty(GetNestedName("CNumeric15"))
			End Get
		End Property
		Public ReadOnly Property CText21() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.EndsWith, Consultation.Fields.CText21,
				' New OperandValue(".")) matches text ending in a full stop. A null CText21 is not
				' returned as a match.
				Return New OperandProperty(GetNestedName("CText21"))
			End Get
		End Property
		Public ReadOnly Property CText22() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText22"))
			End Get
		End Property
		Public ReadOnly Property CText23() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText23"))
			End Get
		End Property
		Public ReadOnly Property CText24() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText24"))
			End Get
		End Property
		Public ReadOnly Property CText25() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText25"))
			End Get
		End Property
		Public ReadOnly Property CText26() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText26"))
			End Get
		End Property
		Public ReadOnly Property CText27() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText27"))
			End Get
		End Property
		Public ReadOnly Property CText28() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText28"))
			End Get
		End Property
		Public ReadOnly Property CText29() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText29"))
			End Get
		End Property
		Public ReadOnly Property CText30() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.Len, Consultation.Fields.CText30)
				' gives the text length as an operand. Compared Greater than New OperandValue(0),
				' it leaves out records holding an empty string.
				Return New OperandProperty(GetNestedName("CText30"))
			End Get
		End Property
		Public ReadOnly Property CText31() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText31"))
			End Get
		End Property
		Public ReadOnly Property CText32() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText32"))
			End Get
		End Property
		Public ReadOnly Property CText33() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText33"))
			End Get
		End Property
		Public ReadOnly Property CText34() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText34"))
			End Get
		End Property
		Public ReadOnly Property CText35() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText35"))
			End Get
		End Property
		Public ReadOnly Property CText36() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText36"))
			End Get
		End Property
		Public ReadOnly Property CText37() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText37"))
			End Get
		End Property
		Public ReadOnly Property CText38() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText38"))
			End Get
		End Property
		Public ReadOnly Property CText39() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText39"))
			End Get
		End Property
		Public ReadOnly Property CText40() As OperandProperty
			Get
				' Wrapping both sides in FunctionOperatorType.Upper, as in Upper([CText40]) =
				' Upper('abc'), makes the comparison match "ABC", "abc" and "Abc" alike, whatever
				' the database collation.
				Return New OperandProperty(GetNestedName("CText40"))
			End Get
		End Property
		Public ReadOnly Property CBool11() As OperandProperty
			Get
				' To find records with at least one of several flags set, join equality tests with
				' GroupOperatorType.Or. With CBool11, CBool12 and CBool13, a record with only
				' CBool12 True matches.
				Return New OperandProperty(GetNestedName("CBool11"))
			End Get
		End Property
		Public ReadOnly Property CBool12() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool12"))
			End Get
		End Property
		Public ReadOnly Property CBool13() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool13"))
			End Get
		End Property
		Public ReadOnly Property CBool14() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool14"))
			End Get
		End Property
		Public ReadOnly Property CBool15() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool15"))
			End Get
		End Property
		Public ReadOnly Property CBool16() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool16"))
			End Get
		End Property
		Public ReadOnly Property CBool17() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool17"))
			End Get
		End Property
		Public ReadOnly Property CBool18() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool18"))
			End Get
		End Property
		Public ReadOnly Property CBool19() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool19"))
			End Get
		End Property
		Public ReadOnly Property CBool20() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool20"))
			End Get
		End Property
		Public ReadOnly Property CNumeric16() As OperandProperty
			Get
				' Operands also combine arithmetically: New
				' BinaryOperator(Consultation.Fields.CNumeric16, Consultation.Fields.CNumeric17,
				' BinaryOperatorType.Plus) is their per-record sum. Compared Greater than 100, a
				' record holding 60 and 50 matches because 110 exceeds 100.
				Return New OperandProperty(GetNestedName("CNumeric16"))
			End Get
		End Property
		Public ReadOnly Property CNumeric17() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric17"))
			End Get
		End Property
		Public ReadOnly Property CNumeric18() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric18"))
			End Get
		End Property
		Public ReadOnly Property CNumeric19() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric19"))
			End Get
		End Property
		Public ReadOnly Property CNumeric20() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric20"))
			End Get
		End Property
		Public ReadOnly Property CNumeric21() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric21"))
			End Get
		End Property
		Public ReadOnly Property CNumeric22() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric22"))
			End Get
		End Property
		Public ReadOnly Property CNumeric23() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric23"))
			End Get
		End Property
		Public ReadOnly Property CNumeric24() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric24"))
			End Get
		End Property
		Public ReadOnly Property CNumeric25() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric25"))
			End Get
		End Property
		Public ReadOnly Property CNumeric26() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric26"))
			End Get
		End Property
		Public ReadOnly Property CNumeric27() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric27"))
			End Get
		End Property
		Public ReadOnly Property CNumeric28() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric28"))
			End Get
		End Property
		Public ReadOnly Property CNumeric29() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric29"))
			End Get
		End Property
		Public ReadOnly Property CNumeric30() As OperandProperty
			Get
				' BinaryOperatorType.Multiply builds a product in the same way. For example,
				' CNumeric30 times New OperandValue(2D) compared Greater than 10 matches a stored
				' 5.5, since 11 exceeds 10, but not a stored 5.
				Return New OperandProperty(GetNestedName("CNumeric30"))
			End Get
		End Property
		Public ReadOnly Property CNumeric31() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric31"))
			End Get
		End Property
		Public ReadOnly Property CNumeric32() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric32"))
			End Get
		End Property
		Public ReadOnly Property CNumeric33() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric33"))
			End Get
		End Property
		Public ReadOnly Property CNumeric34() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric34"))
			End Get
		End Property
		Public ReadOnly Property CNumeric35() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric35"))
			End Get
		End Property
		Public ReadOnly Property CNumeric36() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric36"))
			End Get
		End Property
		Public ReadOnly Property CNumeric37() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric37"))
			End Get
		End Property
		Public ReadOnly Property CNumeric38() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric38"))
			End Get
		End Property
		Public ReadOnly Property CNumeric39() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric39"))
			End Get
		End Property
		Public ReadOnly Property CNumeric40() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric40"))
			End Get
		End Property
		Public ReadOnly Property CNumeric41() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric41"))
			End Get
		End Property
		Public ReadOnly Property CNumeric42() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric42"))
			End Get
		End Property
		Public ReadOnly Property CNumeric43() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric43"))
			End Get
		End Property
		Public ReadOnly Property CNumeric44() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric44"))
			End Get
		End Property
		Public ReadOnly Property CNumeric45() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric45"))
			End Get
		End Property
		Public ReadOnly Property CNumeric46() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric46"))
			End Get
		End Property
		Public ReadOnly Property CNumeric47() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric47"))
			End Get
		End Property
		Public ReadOnly Property CNumeric48() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric48"))
			End Get
		End Property
		Public ReadOnly Property CNumeric49() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric49"))
			End Get
		End Property
		Public ReadOnly Property CNumeric50() As OperandProperty
			Get
				' An open range uses two tests joined with And. CNumeric50 Greater than 0 and Less
				' than 10 matches 9.99 but not 0 or 10, unlike BetweenOperator, which includes
				' both ends.
				Return New OperandProperty(GetNestedName("CNumeric50"))
			End Get
		End Property
		Public ReadOnly Property CNumeric51() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric51"))
			End Get
		End Property
		Public ReadOnly Property CNumeric52() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric52"))
			End Get
		End Property
		Public ReadOnly Property CNumeric53() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric53"))
			End Get
		End Property
		Public ReadOnly Property CNumeric54() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric54"))
			End Get
		End Property
		Public ReadOnly Property CNumeric55() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric55"))
			End Get
		End Property
		Public ReadOnly Property CNumeric56() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric56"))
			End Get
		End Property
		Public ReadOnly Property CNumeric57() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric57"))
			End Get
		End Property
		Public ReadOnly Property CNumeric58() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric58"))
			End Get
		End Property
		Public ReadOnly Property CNumeric59() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric59"))
			End Get
		End Property
		Public ReadOnly Property CNumeric60() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric60"))
			End Get
		End Property
		Public ReadOnly Property CNumeric61() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric61"))
			End Get
		End Property
		Public ReadOnly Property CNumeric62() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric62"))
			End Get
		End Property
		Public ReadOnly Property CNumeric63() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric63"))
			End Get
		End Property
		Public ReadOnly Property CNumeric64() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric64"))
			End Get
		End Property
		Public ReadOnly Property CNumeric65() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric65"))
			End Get
		End Property
		Public ReadOnly Property CNumeric66() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric66"))
			End Get
		End Property
		Public ReadOnly Property CNumeric67() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric67"))
			End Get
		End Property
		Public ReadOnly Property CNumeric68() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric68"))
			End Get
		End Property
		Public ReadOnly Property CNumeric69() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CNumeric69"))
			End Get
		End Property
		Public ReadOnly Property CNumeric70() As OperandProperty
			Get
				' In criteria text this member is written [CNumeric70], the same bracketed form
				' that its operand prints. Hand-written criteria strings and this operand
				' therefore have to use identical spelling.
				Return New OperandProperty(GetNestedName("CNumeric70"))
			End Get
		End Property
		Public ReadOnly Property CBool21() As OperandProperty
			Get
				' With a path, the name gains a prefix. New
				' Consultation.FieldsClass("Parent").CBool21 names "Parent.CBool21", which only
				' works in criteria for a class whose Parent member leads to a Consultation.
				Return New OperandProperty(GetNestedName("CBool21"))
			End Get
		End Property
		Public ReadOnly Property CBool22() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool22"))
			End Get
		End Property
		Public ReadOnly Property CBool23() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool23"))
			End Get
		End Property
		Public ReadOnly Property CBool24() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool24"))
			End Get
		End Property
		Public ReadOnly Property CBool25() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool25"))
			End Get
		End Property
		Public ReadOnly Property CBool26() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool26"))
			End Get
		End Property
		Public ReadOnly Property CBool27() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool27"))
			End Get
		End Property
		Public ReadOnly Property CBool28() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool28"))
			End Get
		End Property
		Public ReadOnly Property CBool29() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool29"))
			End Get
		End Property
		Public ReadOnly Property CBool30() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool30"))
			End Get
		End Property
		Public ReadOnly Property CBool31() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool31"))
			End Get
		End Property
		Public ReadOnly Property CBool32() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool32"))
			End Get
		End Property
		Public ReadOnly Property CBool33() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool33"))
			End Get
		End Property
		Public ReadOnly Property CBool34() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool34"))
			End Get
		End Property
		Public ReadOnly Property CBool35() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool35"))
			End Get
		End Property
		Public ReadOnly Property CBool36() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool36"))
			End Get
		End Property
		Public ReadOnly Property CBool37() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool37"))
			End Get
		End Property
		Public ReadOnly Property CBool38() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool38"))
			End Get
		End Property
		Public ReadOnly Property CBool39() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool39"))
			End Get
		End Property
		Public ReadOnly Property CBool40() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool40"))
			End Get
		End Property
		Public ReadOnly Property CBool41() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool41"))
			End Get
		End Property
		Public ReadOnly Property CBool42() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool42"))
			End Get
		End Property
		Public ReadOnly Property CBool43() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool43"))
			End Get
		End Property
		Public ReadOnly Property CBool44() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool44"))
			End Get
		End Property
		Public ReadOnly Property CBool45() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool45"))
			End Get
		End Property
		Public ReadOnly Property CBool46() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool46"))
			End Get
		End Property
		Public ReadOnly Property CBool47() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool47"))
			End Get
		End Property
		Public ReadOnly Property CBool48() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool48"))
			End Get
		End Property
		Public ReadOnly Property CBool49() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool49"))
			End Get
		End Property
		Public ReadOnly Property CBool50() As OperandProperty
			Get
				' session.FindObject(Of Consultation)(criteria) returns one matching record, or
				' Nothing when none matches. When several records have CBool50 True, which of them
				' comes back is not fixed by this code.
				Return New OperandProperty(GetNestedName("CBool50"))
			End Get
		End Property
		Public ReadOnly Property CBool51() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool51"))
			End Get
		End Property
		Public ReadOnly Property CBool52() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool52"))
			End Get
		End Property
		Public ReadOnly Property CBool53() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool53"))
			End Get
		End Property
		Public ReadOnly Property CBool54() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool54"))
			End Get
		End Property
		Public ReadOnly Property CBool55() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool55"))
			End Get
		End Property
		Public ReadOnly Property CBool56() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool56"))
			End Get
		End Property
		Public ReadOnly Property CBool57() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool57"))
			End Get
		End Property
		Public ReadOnly Property CBool58() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool58"))
			End Get
		End Property
		Public ReadOnly Property CBool59() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool59"))
			End Get
		End Property
		Public ReadOnly Property CBool60() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool60"))
			End Get
		End Property
		Public ReadOnly Property CBool61() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool61"))
			End Get
		End Property
		Public ReadOnly Property CBool62() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool62"))
			End Get
		End Property
		Public ReadOnly Property CBool63() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool63"))
			End Get
		End Property
		Public ReadOnly Property CBool64() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool64"))
			End Get
		End Property
		Public ReadOnly Property CBool65() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool65"))
			End Get
		End Property
		Public ReadOnly Property CBool66() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool66"))
			End Get
		End Property
		Public ReadOnly Property CBool67() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool67"))
			End Get
		End Property
		Public ReadOnly Property CBool68() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool68"))
			End Get
		End Property
		Public ReadOnly Property CBool69() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool69"))
			End Get
		End Property
		Public ReadOnly Property CBool70() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool70"))
			End Get
		End Property
		Public ReadOnly Property CBool71() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool71"))
			End Get
		End Property
		Public ReadOnly Property CBool72() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool72"))
			End Get
		End Property
		Public ReadOnly Property CBool73() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool73"))
			End Get
		End Property
		Public ReadOnly Property CBool74() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool74"))
			End Get
		End Property
		Public ReadOnly Property CBool75() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool75"))
			End Get
		End Property
		Public ReadOnly Property CBool76() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool76"))
			End Get
		End Property
		Public ReadOnly Property CBool77() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool77"))
			End Get
		End Property
		Public ReadOnly Property CBool78() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool78"))
			End Get
		End Property
		Public ReadOnly Property CBool79() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool79"))
			End Get
		End Property
		Public ReadOnly Property CBool80() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool80"))
			End Get
		End Property
		Public ReadOnly Property CBool81() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool81"))
			End Get
		End Property
		Public ReadOnly Property CBool82() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool82"))
			End Get
		End Property
		Public ReadOnly Property CBool83() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool83"))
			End Get
		End Property
		Public ReadOnly Property CBool84() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool84"))
			End Get
		End Property
		Public ReadOnly Property CBool85() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool85"))
			End Get
		End Property
		Public ReadOnly Property CBool86() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool86"))
			End Get
		End Property
		Public ReadOnly Property CBool87() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool87"))
			End Get
		End Property
		Public ReadOnly Property CBool88() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool88"))
			End Get
		End Property
		Public ReadOnly Property CBool89() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool89"))
			End Get
		End Property
		Public ReadOnly Property CBool90() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool90"))
			End Get
		End Property
		Public ReadOnly Property CBool91() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool91"))
			End Get
		End Property
		Public ReadOnly Property CBool92() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool92"))
			End Get
		End Property
		Public ReadOnly Property CBool93() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool93"))
			End Get
		End Property
		Public ReadOnly Property CBool94() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool94"))
			End Get
		End Property
		Public ReadOnly Property CBool95() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool95"))
			End Get
		End Property
		Public ReadOnly Property CBool96() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool96"))
			End Get
		End Property
		Public ReadOnly Property CBool97() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool97"))
			End Get
		End Property
		Public ReadOnly Property CBool98() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool98"))
			End Get
		End Property
		Public ReadOnly Property CBool99() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool99"))
			End Get
		End Property
		Public ReadOnly Property CBool100() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.Iif, Consultation.Fields.CBool100, New
				' OperandValue(1), New OperandValue(0)) turns the flag into 1 or 0. Summing that
				' over records gives how many have CBool100 set.
				Return New OperandProperty(GetNestedName("CBool100"))
			End Get
		End Property
		Public ReadOnly Property CBool101() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool101"))
			End Get
		End Property
		Public ReadOnly Property CBool102() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool102"))
			End Get
		End Property
		Public ReadOnly Property CBool103() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool103"))
			End Get
		End Property
		Public ReadOnly Property CBool104() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool104"))
			End Get
		End Property
		Public ReadOnly Property CBool105() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool105"))
			End Get
		End Property
		Public ReadOnly Property CBool106() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool106"))
			End Get
		End Property
		Public ReadOnly Property CBool107() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool107"))
			End Get
		End Property
		Public ReadOnly Property CBool108() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool108"))
			End Get
		End Property
		Public ReadOnly Property CBool109() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool109"))
			End Get
		End Property
		Public ReadOnly Property CBool110() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool110"))
			End Get
		End Property
		Public ReadOnly Property CBool111() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool111"))
			End Get
		End Property
		Public ReadOnly Property CBool112() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool112"))
			End Get
		End Property
		Public ReadOnly Property CBool113() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool113"))
			End Get
		End Property
		Public ReadOnly Property CBool114() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool114"))
			End Get
		End Property
		Public ReadOnly Property CBool115() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool115"))
			End Get
		End Property
		Public ReadOnly Property CBool116() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool116"))
			End Get
		End Property
		Public ReadOnly Property CBool117() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool117"))
			End Get
		End Property
		Public ReadOnly Property CBool118() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool118"))
			End Get
		End Property
		Public ReadOnly Property CBool119() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool119"))
			End Get
		End Property
		Public ReadOnly Property CBool120() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool120"))
			End Get
		End Property
		Public ReadOnly Property CBool121() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool121"))
			End Get
		End Property
		Public ReadOnly Property CBool122() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool122"))
			End Get
		End Property
		Public ReadOnly Property CBool123() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool123"))
			End Get
		End Property
		Public ReadOnly Property CBool124() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool124"))
			End Get
		End Property
		Public ReadOnly Property CBool125() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool125"))
			End Get
		End Property
		Public ReadOnly Property CBool126() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool126"))
			End Get
		End Property
		Public ReadOnly Property CBool127() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool127"))
			End Get
		End Property
		Public ReadOnly Property CBool128() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool128"))
			End Get
		End Property
		Public ReadOnly Property CBool129() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool129"))
			End Get
		End Property
		Public ReadOnly Property CBool130() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool130"))
			End Get
		End Property
		Public ReadOnly Property CBool131() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool131"))
			End Get
		End Property
		Public ReadOnly Property CBool132() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool132"))
			End Get
		End Property
		Public ReadOnly Property CBool133() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool133"))
			End Get
		End Property
		Public ReadOnly Property CBool134() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool134"))
			End Get
		End Property
		Public ReadOnly Property CBool135() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool135"))
			End Get
		End Property
		Public ReadOnly Property CBool136() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool136"))
			End Get
		End Property
		Public ReadOnly Property CBool137() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool137"))
			End Get
		End Property
		Public ReadOnly Property CBool138() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool138"))
			End Get
		End Property
		Public ReadOnly Property CBool139() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CBool139"))
			End Get
		End Property
		Public ReadOnly Property CBool140() As OperandProperty
			Get
				' CBool140 is the last yes/no operand, matching the last flag property. Any flag
				' added to the record needs an operand added here under the same name before
				' Fields can reach it.
				Return New OperandProperty(GetNestedName("CBool140"))
			End Get
		End Property
		Public ReadOnly Property CText41() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.IsNull, Consultation.Fields.CText41,
				' New OperandValue("")) yields "" in place of a null. Later comparisons can then
				' treat a missing value and an empty string alike.
				Return New OperandProperty(GetNestedName("CText41"))
			End Get
		End Property
		Public ReadOnly Property CText42() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText42"))
			End Get
		End Property
		Public ReadOnly Property CText43() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText43"))
			End Get
		End Property
		Public ReadOnly Property CText44() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText44"))
			End Get
		End Property
		Public ReadOnly Property CText45() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText45"))
			End Get
		End Property
		Public ReadOnly Property CText46() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText46"))
			End Get
		End Property
		Public ReadOnly Property CText47() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText47"))
			End Get
		End Property
		Public ReadOnly Property CText48() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText48"))
			End Get
		End Property
		Public ReadOnly Property CText49() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText49"))
			End Get
		End Property
		Public ReadOnly Property CText50() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText50"))
			End Get
		End Property
		Public ReadOnly Property CText51() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText51"))
			End Get
		End Property
		Public ReadOnly Property CText52() As OperandProperty
			Get
				' New FunctionOperator(FunctionOperatorType.Concat, Consultation.Fields.CText52,
				' New OperandValue(" "), Consultation.Fields.CText53) joins two text fields with a
				' space. For example, "a" and "b" give "a b".
				Return New OperandProperty(GetNestedName("CText52"))
			End Get
		End Property
		Public ReadOnly Property CText53() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText53"))
			End Get
		End Property
		Public ReadOnly Property CText54() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText54"))
			End Get
		End Property
		Public ReadOnly Property CText55() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText55"))
			End Get
		End Property
		Public ReadOnly Property CText56() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText56"))
			End Get
		End Property
		Public ReadOnly Property CText57() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText57"))
			End Get
		End Property
		Public ReadOnly Property CText58() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText58"))
			End Get
		End Property
		Public ReadOnly Property CText59() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText59"))
			End Get
		End Property
		Public ReadOnly Property CText60() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText60"))
			End Get
		End Property
		Public ReadOnly Property CText61() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText61"))
			End Get
		End Property
		Public ReadOnly Property CText62() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText62"))
			End Get
		End Property
		Public ReadOnly Property CText63() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText63"))
			End Get
		End Property
		Public ReadOnly Property CText64() As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("CText64"))
			End Get
		End Property
		Public ReadOnly Property CText65() As OperandProperty
			Get
				' The operands mirror the persistent properties one for one and in the same order.
				' That is 277 in all: 70 numeric, 65 text, 140 yes/no and the two Guids. A
				' property without an operand cannot be named through Fields, and an operand
				' without a property fails when used.
				Return New OperandProperty(GetNestedName("CText65"))
			End Get
		End Property
	End Class
End Class
End Namespace
