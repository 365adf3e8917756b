' Defines exception types nested in InvoiceDetailsDataAdapter, each a thin subclass of a Deklarit
' data-access exception, so a failure can be raised and caught by the table it concerns and by its
' kind: not found, foreign key missing, locked, changed, duplicate key or invalid delete. Every
' class has the same four constructors, and each hands its arguments unchanged to the matching
' base constructor, holding no state of its own. The Serializable attribute and the protected
' SerializationInfo constructor work as a pair so instances can be serialized and rebuilt. Code
' outside the adapter refers to these types through the adapter's name.
Imports System.Runtime.Serialization

Namespace MPBF.SQL
	Partial Public Class InvoiceDetailsDataAdapter


#Region " Exception Classes "
#Region "GeneralLedger Data Adapter"
		''' <summary>
		''' Because it derives from Deklarit.DataNotFoundException, a handler written for that base
		''' type also catches this one, so the specific type is a refinement rather than a
		''' replacement.
		''' </summary>
		<Serializable()> _
		Public Class GeneralLedgerNotFoundException
			Inherits Deklarit.DataNotFoundException
			''' <summary>
			''' The parameterless constructor leaves the message to whatever default the base
			''' supplies.
			''' </summary>
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			''' <summary>
			''' The inner exception keeps the underlying failure, such as a provider error,
			''' reachable through InnerException after this one is thrown in its place.
			''' </summary>
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			''' <summary>
			''' Deserialization calls this constructor through reflection, so removing it breaks
			''' serialization, even though no code here calls it directly. Protected access keeps
			''' ordinary callers on the public constructors while still letting subclasses chain to
			''' it.
			''' </summary>
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Like the other foreign-key types below, this one shares
		''' Deklarit.ForeignKeyNotFoundException as its base, so one handler for that base covers
		''' all of them.
		''' </summary>
		<Serializable()> _
		Public Class ItemsForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		<Serializable()> _
		Public Class AppointmentsForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class
		''' <summary>
		''' Inside InvoiceDetailsDataAdapter, the unqualified name ForeignKeyNotFoundException
		''' resolves to this nested class, not the Deklarit one. The Inherits line therefore has to
		''' keep the Deklarit qualifier, or the class would name itself as its base.
		''' </summary>
		<Serializable()> _
		Public Class ForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' DataLockedException and DataChangedException are separate bases, so callers can handle a
		''' row held by another session apart from a row altered since it was read.
		''' </summary>
		<Serializable()> _
	   Public Class InvoicesItemsDataLockedException
			Inherits Deklarit.DataLockedException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		<Serializable()> _
	   Public Class InvoicesItemsDataChangedException
			Inherits Deklarit.DataChangedException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' Deriving from Deklarit.DuplicateKeyException lets generic duplicate-key handling treat
		''' this the same as other tables' duplicates.
		''' </summary>
		<Serializable()> _
	   Public Class InvoicesItemsDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' This class differs from the other foreign-key types only in its name, which identifies
		''' the referenced table to the catch block.
		''' </summary>
		<Serializable()> _
		Public Class ClientForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		<Serializable()> _
		Public Class UsersForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		<Serializable()> _
		Public Class LocationsForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' This is the GeneralLedger counterpart of InvoicesItemsDataLockedException, with the same
		''' constructor set.
		''' </summary>
		<Serializable()> _
		Public Class GeneralLedgerDataLockedException
			Inherits Deklarit.DataLockedException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' This matches InvoicesItemsDataChangedException but is a distinct type, so a catch for
		''' one does not catch the other.
		''' </summary>
		<Serializable()> _
	   Public Class GeneralLedgerDataChangedException
			Inherits Deklarit.DataChangedException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		<Serializable()> _
	   Public Class GeneralLedgerDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				MyBase.New(info, context)
			End Sub
		End Class

		''' <summary>
		''' This is the single type here built on Deklarit.InvalidDeleteException, for a delete that
		''' the data layer rejects.
		''' </summary>
		<Serializable()> _
	   Public Class GeneralLedgerPaymentInvalidDeleteException
			Inherits Deklarit.InvalidDeleteException
			Public Sub New()
				MyBase.new()
			End Sub
			Public Sub New(ByVal message As String)
				MyBase.new(message)
			End Sub
			Public Sub New(ByVal message As String, ByVal inner As Exception)
				MyBase.new(message, inner)
			End Sub
			Protected Sub New(ByVal info As SerializationInfo, _
						ByVal context As StreamingContext)
				' As with every class in this file, the serialization constructor passes info and
				' context through unchanged, because the class adds no fields of its own that
				' would need to be restored.
				MyBase.New(info, context)
			End Sub
		End Class
#End Region
#End Region


	End Class
End Namespace
