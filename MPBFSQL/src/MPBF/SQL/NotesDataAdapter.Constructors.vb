' Holds the adapter's per-call state and sets it up. InitializeMembers gives NotesSet a new empty
' set, resets flags, counters and the saved original column values through Initialize, and then
' builds a new SQL Server DataStore from Configuration.ConnectionString. Each method in the class
' that opens a connection calls InitializeMembers first and Cleanup last, so these fields are
' rebuilt on every such call.
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Transactions
Imports vellaLix.Configuration


Namespace MPBF.SQL
  Partial Public Class NotesDataAdapter

    ''' <summary>
    ''' Created anew by each InitializeMembers call and disposed by Cleanup; connections and
    ''' parameters all come from it.
    ''' </summary>
    Dim dsDefault As DataStore


#Region "Resources"
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
#End Region

#Region "Default Statements"
    Private connDefault As ReadWriteConnection

#Region " Default Select Statements "
#Region "SQLNotesSelect1"


    ''' <summary>
    ''' Command and reader for the count by SendToUserID; the pairs numbered 2 to 6 serve the other
    ''' count queries the same way.
    ''' </summary>
    Private cmNotesSelect1 As ReadWriteCommand
    Private NotesSelect1 As IDataReader

#End Region
#Region "SQLNotesSelect2"


    Private cmNotesSelect2 As ReadWriteCommand
    Private NotesSelect2 As IDataReader

#End Region
#Region "SQLNotesSelect3"


    Private cmNotesSelect3 As ReadWriteCommand
    Private NotesSelect3 As IDataReader

#End Region
#Region "SQLNotesSelect4"


    Private cmNotesSelect4 As ReadWriteCommand
    Private NotesSelect4 As IDataReader

#End Region
#Region "SQLNotesSelect5"


    Private cmNotesSelect5 As ReadWriteCommand
    Private NotesSelect5 As IDataReader

#End Region
#Region "SQLNotesSelect6"


    Private cmNotesSelect6 As ReadWriteCommand
    Private NotesSelect6 As IDataReader

#End Region
#Region " Plain Select Statement "


    ''' <summary>
    ''' Shared by every Scan method and by ScanNextNotes, LoadDataNotes and ScanEndNotes, which read
    ''' and close whatever query the last scan opened.
    ''' </summary>
    Private cmNotesSelect9 As ReadWriteCommand
    Private NotesSelect9 As IDataReader

    ' End Plain Select Statement

#End Region
#End Region ' Default Select Statements

#End Region

#Region " Constructor "
    Sub New()
      MyBase.New()
    End Sub
#End Region ' Constructor

#Region " Methods "
#Region " Initialization "
    Private Sub InitializeMembers()

      Me.NotesSet = New NotesDataSet
      Initialize()
      ' Built after Initialize, so Initialize cannot use the store; the slot name passed here is
      ' the one Initialize reads the ambient transaction from.
      dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
      ' initialize any state variables here
      Me.RcdFound50 = 0
      Me.scmdbuf = ""
      Me.recordCount = 0
      Me._Gxremove = False

      ' initialization of member variables
      Me.m__NoteCreatedOriginal = New Object
      Me.m__IsPublicOriginal = New Object
      Me.m__SendAsPopupOriginal = New Object
      Me.m__UserAcknowledgedOriginal = New Object
      Me.m__NoteTextOriginal = New Object
      Me.m__NoteDateOriginal = New Object
      Me.m__SendToUserIDOriginal = New Object
      Me.m__UserAcknowledgedTimeOriginal = New Object
      Me.m__UserIDOriginal = New Object


      ' Initialize variables
      Me._Condition = False
      Me.IsModified = 0

      ' always start with a where clause that does nothing in case
      ' the client whats to append to it
      Me.m_WhereString = ""


      ' get the current transaction from thread local storage
      If Transaction Is Nothing Then
        ' Runs only when no transaction was set through the Transaction property; once found, the
        ' transaction stays in the field for later calls on this instance.
        Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If

    End Sub


#End Region 'Initialization

#End Region

  End Class
End Namespace
