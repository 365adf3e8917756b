' Prepares a ConsultationDataAdapter, which works against SQL Server Compact, for use, and defines
' the event-argument type that pairs a consultation row with a statement type. The private
' Initialize routine loads two resource managers and clears the adapter's counters, flags and text
' buffers. It gives each per-column "Original" holder a fresh placeholder object and adopts a
' transaction from the current thread when none is already set. All of this state lives in fields
' declared elsewhere in the partial class, so Initialize must run before those fields are read.
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports Deklarit.Utils
Imports Microsoft.VisualBasic


Namespace MPBF.SQLCE

Partial Public Class ConsultationDataAdapter
	Implements System.Data.IDataAdapter
	Implements IConsultationDataAdapter

	''' <summary>
	''' Resets the adapter to a known starting state. Calling it again on a live adapter discards
	''' any Original values and where-clause text it was holding. It keeps a Transaction that is
	''' already assigned, because the thread slot is read only when the field is Nothing.
	''' </summary>
	Private Sub Initialize()


		' Shares the library's single ResourceManager instance rather than building a new one for
		' each adapter.
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		' Looks up resources under the base name "Tables" in the assembly that contains this code.
		' The resource set is located when a string is first requested, not here.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		' Cleared before any command is built, so a count or buffer left from an earlier use of
		' the adapter cannot leak into the next one.
		RcdFound25 = 0
		scmdbuf = ""
		' Starts the adapter's record count at zero for each fresh initialization.
		Me.recordCount = 0
		Me._Gxremove = False
		' Every Original holder for the 70 numeric, 65 text and 140 boolean columns, plus the
		' appointment GUID, gets its own new Object instead of Nothing. No two of these
		' placeholders are the same reference, and none equals a real column value. Because each
		' holder is already non-null, code that reads one before a real value is stored will not
		' meet a null reference.
		Me.m__CNumeric1Original = New Object()
		Me.m__CNumeric2Original = New Object()
		Me.m__CNumeric3Original = New Object()
		Me.m__CNumeric4Original = New Object()
		Me.m__CNumeric5Original = New Object()
		Me.m__CNumeric6Original = New Object()
		Me.m__CNumeric7Original = New Object()
		Me.m__CNumeric8Original = New Object()
		Me.m__CNumeric9Original = New Object()
		Me.m__CNumeric10Original = New Object()
		Me.m__CNumeric11Original = New Object()
		Me.m__CNumeric12Original = New Object()
		Me.m__CNumeric13Original = New Object()
		Me.m__CNumeric14Original = New Object()
		Me.m__CNumeric15Original = New Object()
		' Text-column holders follow the same pattern; the numbering is not contiguous with the
		' groups below, so match fields by name, not by position.
		Me.m__CText1Original = New Object()
		Me.m__CText2Original = New Object()
		Me.m__CText3Original = New Object()
		Me.m__CText4Original = New Object()
		Me.m__CText5Original = New Object()
		Me.m__CText6Original = New Object()
		Me.m__CText7Original = New Object()
		Me.m__CText8Original = New Object()
		Me.m__CText9Original = New Object()
		Me.m__CText10Original = New Object()
		Me.m__CText11Original = New Object()
		Me.m__CText12Original = New Object()
		Me.m__CText13Original = New Object()
		Me.m__CText14Original = New Object()
		Me.m__CText15Original = New Object()
		Me.m__CText16Original = New Object()
		Me.m__CText17Original = New Object()
		Me.m__CText18Original = New Object()
		Me.m__CText19Original = New Object()
		Me.m__CText20Original = New Object()
		' The boolean holders are split into two runs, 1 to 10 and 11 to 140, with the text
		' columns 21 to 65 in between. A new column needs its own line here.
		Me.m__CBool1Original = New Object()
		Me.m__CBool2Original = New Object()
		Me.m__CBool3Original = New Object()
		Me.m__CBool4Original = New Object()
		Me.m__CBool5Original = New Object()
		Me.m__CBool6Original = New Object()
		Me.m__CBool7Original = New Object()
		Me.m__CBool8Original = New Object()
		Me.m__CBool9Original = New Object()
		Me.m__CBool10Original = New Object()
		Me.m__CText21Original = New Object()
		Me.m__CText22Original = New Object()
		Me.m__CText23Original = New Object()
		Me.m__CText24Original = New Object()
		Me.m__CText25Original = New Object()
		Me.m__CText26Original = New Object()
		Me.m__CText27Original = New Object()
		Me.m__CText28Original = New Object()
		Me.m__CText29Original = New Object()
		Me.m__CText30Original = New Object()
		Me.m__CText31Original = New Object()
		Me.m__CText32Original = New Object()
		Me.m__CText33Original = New Object()
		Me.m__CText34Original = New Object()
		Me.m__CText35Original = New Object()
		Me.m__CText36Original = New Object()
		Me.m__CText37Original = New Object()
		Me.m__CText38Original = New Object()
		Me.m__CText39Original = New Object()
		Me.m__CText40Original = New Object()
		Me.m__CText41Original = New Object()
		Me.m__CText42Original = New Object()
		Me.m__CText43Original = New Object()
		Me.m__CText44Original = New Object()
		Me.m__CText45Original = New Object()
		Me.m__CText46Original = New Object()
		Me.m__CText47Original = New Object()
		Me.m__CText48Original = New Object()
		Me.m__CText49Original = New Object()
		Me.m__CText50Original = New Object()
		Me.m__CText51Original = New Object()
		Me.m__CText52Original = New Object()
		Me.m__CText53Original = New Object()
		Me.m__CText54Original = New Object()
		Me.m__CText55Original = New Object()
		Me.m__CText56Original = New Object()
		Me.m__CText57Original = New Object()
		Me.m__CText58Original = New Object()
		Me.m__CText59Original = New Object()
		Me.m__CText60Original = New Object()
		Me.m__CText61Original = New Object()
		Me.m__CText62Original = New Object()
		Me.m__CText63Original = New Object()
		Me.m__CText64Original = New Object()
		Me.m__CText65Original = New Object()
		Me.m__CBool11Original = New Object()
		Me.m__CBool12Original = New Object()
		Me.m__CBool13Original = New Object()
		Me.m__CBool14Original = New Object()
		Me.m__CBool15Original = New Object()
		Me.m__CBool16Original = New Object()
		Me.m__CBool17Original = New Object()
		Me.m__CBool18Original = New Object()
		Me.m__CBool19Original = New Object()
		Me.m__CBool20Original = New Object()
		Me.m__CBool21Original = New Object()
		Me.m__CBool22Original = New Object()
		Me.m__CBool23Original = New Object()
		Me.m__CBool24Original = New Object()
		Me.m__CBool25Original = New Object()
		Me.m__CBool26Original = New Object()
		Me.m__CBool27Original = New Object()
		Me.m__CBool28Original = New Object()
		Me.m__CBool29Original = New Object()
		Me.m__CBool30Original = New Object()
		Me.m__CBool31Original = New Object()
		Me.m__CBool32Original = New Object()
		Me.m__CBool33Original = New Object()
		Me.m__CBool34Original = New Object()
		Me.m__CBool35Original = New Object()
		Me.m__CBool36Original = New Object()
		Me.m__CBool37Original = New Object()
		Me.m__CBool38Original = New Object()
		Me.m__CBool39Original = New Object()
		Me.m__CBool40Original = New Object()
		Me.m__CBool41Original = New Object()
		Me.m__CBool42Original = New Object()
		Me.m__CBool43Original = New Object()
		Me.m__CBool44Original = New Object()
		Me.m__CBool45Original = New Object()
		Me.m__CBool46Original = New Object()
		Me.m__CBool47Original = New Object()
		Me.m__CBool48Original = New Object()
		Me.m__CBool49Original = New Object()
		Me.m__CBool50Original = New Object()
		Me.m__CBool51Original = New Object()
		Me.m__CBool52Original = New Object()
		Me.m__CBool53Original = New Object()
		Me.m__CBool54Original = New Object()
		Me.m__CBool55Original = New Object()
		Me.m__CBool56Original = New Object()
		Me.m__CBool57Original = New Object()
		Me.m__CBool58Original = New Object()
		Me.m__CBool59Original = New Object()
		Me.m__CBool60Original = New Object()
		Me.m__CBool61Original = New Object()
		Me.m__CBool62Original = New Object()
		Me.m__CBool63Original = New Object()
		Me.m__CBool64Original = New Object()
		Me.m__CBool65Original = New Object()
		Me.m__CBool66Original = New Object()
		Me.m__CBool67Original = New Object()
		Me.m__CBool68Original = New Object()
		Me.m__CBool69Original = New Object()
		Me.m__CBool70Original = New Object()
		Me.m__CBool71Original = New Object()
		Me.m__CBool72Original = New Object()
		Me.m__CBool73Original = New Object()
		Me.m__CBool74Original = New Object()
		Me.m__CBool75Original = New Object()
		Me.m__CBool76Original = New Object()
		Me.m__CBool77Original = New Object()
		Me.m__CBool78Original = New Object()
		Me.m__CBool79Original = New Object()
		Me.m__CBool80Original = New Object()
		Me.m__CBool81Original = New Object()
		Me.m__CBool82Original = New Object()
		Me.m__CBool83Original = New Object()
		Me.m__CBool84Original = New Object()
		Me.m__CBool85Original = New Object()
		Me.m__CBool86Original = New Object()
		Me.m__CBool87Original = New Object()
		Me.m__CBool88Original = New Object()
		Me.m__CBool89Original = New Object()
		Me.m__CBool90Original = New Object()
		Me.m__CBool91Original = New Object()
		Me.m__CBool92Original = New Object()
		Me.m__CBool93Original = New Object()
		Me.m__CBool94Original = New Object()
		Me.m__CBool95Original = New Object()
		Me.m__CBool96Original = New Object()
		Me.m__CBool97Original = New Object()
		Me.m__CBool98Original = New Object()
		Me.m__CBool99Original = New Object()
		Me.m__CBool100Original = New Object()
		Me.m__CBool101Original = New Object()
		Me.m__CBool102Original = New Object()
		Me.m__CBool103Original = New Object()
		Me.m__CBool104Original = New Object()
		Me.m__CBool105Original = New Object()
		Me.m__CBool106Original = New Object()
		Me.m__CBool107Original = New Object()
		Me.m__CBool108Original = New Object()
		Me.m__CBool109Original = New Object()
		Me.m__CBool110Original = New Object()
		Me.m__CBool111Original = New Object()
		Me.m__CBool112Original = New Object()
		Me.m__CBool113Original = New Object()
		Me.m__CBool114Original = New Object()
		Me.m__CBool115Original = New Object()
		Me.m__CBool116Original = New Object()
		Me.m__CBool117Original = New Object()
		Me.m__CBool118Original = New Object()
		Me.m__CBool119Original = New Object()
		Me.m__CBool120Original = New Object()
		Me.m__CBool121Original = New Object()
		Me.m__CBool122Original = New Object()
		Me.m__CBool123Original = New Object()
		Me.m__CBool124Original = New Object()
		Me.m__CBool125Original = New Object()
		Me.m__CBool126Original = New Object()
		Me.m__CBool127Original = New Object()
		Me.m__CBool128Original = New Object()
		Me.m__CBool129Original = New Object()
		Me.m__CBool130Original = New Object()
		Me.m__CBool131Original = New Object()
		Me.m__CBool132Original = New Object()
		Me.m__CBool133Original = New Object()
		Me.m__CBool134Original = New Object()
		Me.m__CBool135Original = New Object()
		Me.m__CBool136Original = New Object()
		Me.m__CBool137Original = New Object()
		Me.m__CBool138Original = New Object()
		Me.m__CBool139Original = New Object()
		Me.m__CBool140Original = New Object()
		' Numeric columns 16 to 70 continue the numeric series after the text and boolean runs.
		Me.m__CNumeric16Original = New Object()
		Me.m__CNumeric17Original = New Object()
		Me.m__CNumeric18Original = New Object()
		Me.m__CNumeric19Original = New Object()
		Me.m__CNumeric20Original = New Object()
		Me.m__CNumeric21Original = New Object()
		Me.m__CNumeric22Original = New Object()
		Me.m__CNumeric23Original = New Object()
		Me.m__CNumeric24Original = New Object()
		Me.m__CNumeric25Original = New Object()
		Me.m__CNumeric26Original = New Object()
		Me.m__CNumeric27Original = New Object()
		Me.m__CNumeric28Original = New Object()
		Me.m__CNumeric29Original = New Object()
		Me.m__CNumeric30Original = New Object()
		Me.m__CNumeric31Original = New Object()
		Me.m__CNumeric32Original = New Object()
		Me.m__CNumeric33Original = New Object()
		Me.m__CNumeric34Original = New Object()
		Me.m__CNumeric35Original = New Object()
		Me.m__CNumeric36Original = New Object()
		Me.m__CNumeric37Original = New Object()
		Me.m__CNumeric38Original = New Object()
		Me.m__CNumeric39Original = New Object()
		Me.m__CNumeric40Original = New Object()
		Me.m__CNumeric41Original = New Object()
		Me.m__CNumeric42Original = New Object()
		Me.m__CNumeric43Original = New Object()
		Me.m__CNumeric44Original = New Object()
		Me.m__CNumeric45Original = New Object()
		Me.m__CNumeric46Original = New Object()
		Me.m__CNumeric47Original = New Object()
		Me.m__CNumeric48Original = New Object()
		Me.m__CNumeric49Original = New Object()
		Me.m__CNumeric50Original = New Object()
		Me.m__CNumeric51Original = New Object()
		Me.m__CNumeric52Original = New Object()
		Me.m__CNumeric53Original = New Object()
		Me.m__CNumeric54Original = New Object()
		Me.m__CNumeric55Original = New Object()
		Me.m__CNumeric56Original = New Object()
		Me.m__CNumeric57Original = New Object()
		Me.m__CNumeric58Original = New Object()
		Me.m__CNumeric59Original = New Object()
		Me.m__CNumeric60Original = New Object()
		Me.m__CNumeric61Original = New Object()
		Me.m__CNumeric62Original = New Object()
		Me.m__CNumeric63Original = New Object()
		Me.m__CNumeric64Original = New Object()
		Me.m__CNumeric65Original = New Object()
		Me.m__CNumeric66Original = New Object()
		Me.m__CNumeric67Original = New Object()
		Me.m__CNumeric68Original = New Object()
		Me.m__CNumeric69Original = New Object()
		Me.m__CNumeric70Original = New Object()
		' The appointment GUID holder is reset the same way as the typed columns.
		Me.m__AppointmentGUIDOriginal = New Object()
		' Cleared as an integer flag, so the adapter starts out with no recorded modification.
		Me.IsModified = 0
		' An empty filter string means no where-clause text carries over from a previous use.
		m_WhereString = ""
		' An explicitly assigned transaction takes priority; the thread slot is only a fallback.
		If Transaction Is Nothing Then
			' GetNamedDataSlot creates the slot if it does not exist yet, and GetData returns
			' Nothing when nothing was stored on this thread. In that case Transaction stays
			' Nothing. The value is per-thread, so an adapter initialized on one thread does not
			' see a transaction stored on another.
			Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub

	Partial Public Class ConsultationEventArgs
		Inherits System.EventArgs


		''' <summary>
		''' Captures the row and the kind of statement applied to it, for example
		''' StatementType.Insert for a new row, so that a handler can tell the operations apart.
		''' </summary>
		Public Sub New(ByVal row As vellaLix.MPBF.ConsultationDataSet.ConsultationRow, ByVal statementType As System.Data.StatementType)
			MyBase.New()
			' The row is stored by reference, so a handler sees the live ConsultationRow and any
			' changes made to it afterwards.
			m_dataRow = row
			m_statementType = statementType
		End Sub

		''' <summary>
		''' Held as System.Data.StatementType (Select, Insert, Update, Delete or Batch), as passed
		''' to the constructor.
		''' </summary>
		Private m_statementType As System.Data.StatementType

		Private m_dataRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow

		''' <summary>
		''' Read-only, so a handler can inspect the statement type but cannot change it after the
		''' arguments are created.
		''' </summary>
		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				Return m_statementType
			End Get
		End Property

	End Class

End Class
End Namespace
