' Typed ADO.NET DataSet holding one Templates table, with a typed table, a typed row class and a
' typed event-argument class nested inside it. The DataSet constructor builds the table. The
' table's constructor builds six columns and makes TemplateID the primary key. The DataSet caches
' its table in a field and the table caches its columns in fields; InitVars refreshes both by name
' after cloning or after a table or relation is removed. Every TemplatesRow reads and writes
' through its table's column fields, so those fields must match the table's current columns.
Option Strict Off
Option Explicit On

Namespace MPBF
''' <summary>
''' Typed DataSet of the Templates table, filled and saved by the TemplatesDataAdapter of 003 (SQL) and 007 (SQLCE).
''' </summary>
<Serializable()> _
Public Class TemplatesDataSet
    Inherits DataSet
    ''' <summary>
    ''' Cached reference to the table held in Tables, set by InitClass and refreshed by InitVars;
    ''' the Templates property returns it, so it is stale if the table is swapped without InitVars
    ''' running.
    ''' </summary>
    Private tableTemplates As TemplatesDataTable

    ''' <summary>
    ''' Content visibility lets a designer serialize the table's contents rather than treat the
    ''' property as a plain object reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Templates() As TemplatesDataTable
        Get
            Return Me.tableTemplates
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup, so the table and its columns are
        ' registered as one initialization batch.
        Me.BeginInit()
        Me.InitClass()
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger them.
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The clone's cached table fields are re-bound to its own tables.
        Dim cln As TemplatesDataSet = CType(MyBase.Clone, TemplatesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Re-reads the table by name and then has the table re-read its own column fields. If no table
    ''' named Templates remains, the field becomes Nothing, the Templates property returns Nothing,
    ''' and the column refresh is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableTemplates = CType(Me.Tables("Templates"), TemplatesDataTable)
        If (Not (Me.tableTemplates) Is Nothing) Then
            Me.tableTemplates.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals trigger a rebind. An added table or relation leaves the cached field
    ''' untouched, so a new table added under the same name after a removal is not picked up until
    ''' InitVars runs again.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Names the DataSet and its XML namespace, then creates and registers the single table; the
    ''' table's own constructor has already built its columns by the time it is added.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "TemplatesDataSet"
        Me.Namespace = "http://www.tempuri.org/Templates"
        Me.tableTemplates = New TemplatesDataTable()
        Me.Tables.Add(Me.tableTemplates)
    End Sub

    ''' <summary>
    ''' Signature of the four typed row events: the sender is the table and the argument wraps the
    ''' typed row with its DataRowAction.
    ''' </summary>
    Public Delegate Sub TemplatesRowChangeEventHandler(ByVal sender As Object, ByVal e As TemplatesRowChangeEvent)

    ''' <summary>
    ''' Typed table of six columns; the column fields it caches are the shared state that every
    ''' TemplatesRow accessor and the FindByTemplateID lookup depend on.
    ''' </summary>
    <Serializable()> Public Class TemplatesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Each column field is first set to the column InitClass creates and later re-read by name
        ''' in InitVars; the names used there must match those in InitClass or a field becomes
        ''' Nothing.
        ''' </summary>
        Private columnTemplateID As DataColumn
        Private columnDefaultTemplate As DataColumn
        Private columnTemplateName As DataColumn
        Private columnMessageSubjectLine As DataColumn
        Private columnTemplateText As DataColumn
        Private columnContactTypeID As DataColumn

        ''' <summary>
        ''' These typed events are raised from the overridden OnRow methods below, each after the
        ''' base DataTable has raised its own untyped event for the same change.
        ''' </summary>
        Public Event TemplatesRowChanged As TemplatesRowChangeEventHandler
        Public Event TemplatesRowChanging As TemplatesRowChangeEventHandler
        Public Event TemplatesRowDeleted As TemplatesRowChangeEventHandler
        Public Event TemplatesRowDeleting As TemplatesRowChangeEventHandler

        Public Sub New()
            MyBase.New()
            Me.TableName = "Templates"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted but not yet accepted, so after Delete it
                ' can exceed the number of live templates.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As TemplatesRow
            Get
                ' The index is into Rows, so a Deleted row can come back; reading its current
                ' values then throws, and an index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), TemplatesRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows as Object; a For Each loop typed as TemplatesRow works because
            ' NewRowFromBuilder makes every row of this table a TemplatesRow.
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As TemplatesDataTable = CType(MyBase.Clone, TemplatesDataTable)
            ' The base Clone copies the schema but no rows and builds the copy through
            ' CreateInstance, so the cast holds. The copy's column fields need not point at the
            ' columns it ends up with, which is why they are looked up again by name.
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            ' Lets the base class create copies of this type instead of a plain DataTable.
            Return New TemplatesDataTable()
        End Function

        Public ReadOnly Property TemplateIDColumn() As DataColumn
            Get
                Return Me.columnTemplateID
            End Get
        End Property

        Public ReadOnly Property DefaultTemplateColumn() As DataColumn
            Get
                Return Me.columnDefaultTemplate
            End Get
        End Property

        Public ReadOnly Property TemplateNameColumn() As DataColumn
            Get
                Return Me.columnTemplateName
            End Get
        End Property

        Public ReadOnly Property MessageSubjectLineColumn() As DataColumn
            Get
                Return Me.columnMessageSubjectLine
            End Get
        End Property

        Public ReadOnly Property TemplateTextColumn() As DataColumn
            Get
                Return Me.columnTemplateText
            End Get
        End Property

        Public ReadOnly Property ContactTypeIDColumn() As DataColumn
            Get
                Return Me.columnContactTypeID
            End Get
        End Property

        Public Overloads Sub AddTemplatesRow(ByVal row As TemplatesRow)
            ' Rows.Add enforces the constraints: a row whose TemplateID is already present throws
            ' a ConstraintException, and a row already attached to a table is refused.
            Me.Rows.Add(row)
        End Sub

        Public Function NewTemplatesRow() As TemplatesRow
            ' The new row is detached but already holds the next negative TemplateID and the
            ' default for DefaultTemplate; TemplateName, MessageSubjectLine, TemplateText and
            ' ContactTypeID are DBNull until set.
            Return CType(Me.NewRow(), TemplatesRow)
        End Function

        Public Sub RemoveTemplatesRow(ByVal row As TemplatesRow)
            ' Rows.Remove takes the row out without leaving it in the Deleted state, so no pending
            ' deletion remains for a later update; calling Delete on the row instead keeps it
            ' marked Deleted.
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByTemplateID(ByVal templateID As Integer) As TemplatesRow
            ' Uses the primary key set in InitClass and returns Nothing when no row matches; for
            ' example FindByTemplateID(-1) finds a row only while the first unsaved new row still
            ' holds -1.
            Return CType(Me.Rows.Find(New Object() {templateID}), TemplatesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row this table creates, whether from NewRow or from loading data, is built
            ' here, which is what the casts in Item, NewTemplatesRow, FindByTemplateID and the
            ' event overrides rely on.
            Return New TemplatesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row type so row arrays allocated by the base class are typed
            ' TemplatesRow.
            Return GetType(TemplatesRow)
        End Function

        ''' <summary>
        ''' Called from Clone and from the DataSet's InitVars; a name missing from Columns leaves
        ''' its field Nothing, and the row accessors that use it then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnTemplateID = MyBase.Columns("TemplateID")
            Me.columnDefaultTemplate = MyBase.Columns("DefaultTemplate")
            Me.columnTemplateName = MyBase.Columns("TemplateName")
            Me.columnMessageSubjectLine = MyBase.Columns("MessageSubjectLine")
            Me.columnTemplateText = MyBase.Columns("TemplateText")
            Me.columnContactTypeID = MyBase.Columns("ContactTypeID")
        End Sub

        Private Sub InitClass()
            ' TemplateID is required and unique; the primary key set at the end of this method is
            ' built on it.
            Me.columnTemplateID = New DataColumn("TemplateID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnTemplateID.AllowDBNull = False
            Me.columnTemplateID.Unique = True
            ' A new row gets a negative number; the adapter replaces it with MAX + 1 when it inserts.
            Me.columnTemplateID.AutoIncrement = True
            ' With seed -1 and step -1, three new rows get -1, -2 and -3, so they cannot clash
            ' with keys already loaded as positive numbers.
            Me.columnTemplateID.AutoIncrementSeed = -1
            Me.columnTemplateID.AutoIncrementStep = -1
            Me.columnTemplateID.Caption = "Template ID"
            Me.Columns.Add(Me.columnTemplateID)
            Me.columnDefaultTemplate = New DataColumn("DefaultTemplate", GetType(System.Boolean), Nothing, MappingType.Element)
            Me.columnDefaultTemplate.Caption = "Default Template"
            ' A new template is not the default until it is ticked.
            Me.columnDefaultTemplate.DefaultValue = False
            Me.Columns.Add(Me.columnDefaultTemplate)
            Me.columnTemplateName = New DataColumn("TemplateName", GetType(System.String), Nothing, MappingType.Element)
            Me.columnTemplateName.Caption = "Template Name"
            ' MaxLength is checked on assignment: a 100-character TemplateName is accepted and a
            ' 101-character one throws. MessageSubjectLine allows 200 characters and TemplateText
            ' has no limit set here.
            Me.columnTemplateName.MaxLength = 100
            Me.Columns.Add(Me.columnTemplateName)
            Me.columnMessageSubjectLine = New DataColumn("MessageSubjectLine", GetType(System.String), Nothing, MappingType.Element)
            Me.columnMessageSubjectLine.Caption = "Message Subject Line"
            Me.columnMessageSubjectLine.MaxLength = 200
            Me.Columns.Add(Me.columnMessageSubjectLine)
            Me.columnTemplateText = New DataColumn("TemplateText", GetType(System.String), Nothing, MappingType.Element)
            Me.columnTemplateText.Caption = "Template Text"
            Me.Columns.Add(Me.columnTemplateText)
            ' ContactTypeID has no default, so on a new row it is DBNull until assigned.
            Me.columnContactTypeID = New DataColumn("ContactTypeID", GetType(System.Int32), Nothing, MappingType.Element)
            Me.columnContactTypeID.Caption = "Contact Type ID"
            Me.Columns.Add(Me.columnContactTypeID)
            ' Setting the primary key is what makes Rows.Find, and therefore FindByTemplateID,
            ' work.
            Me.PrimaryKey = New DataColumn() {Me.columnTemplateID}
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged handlers see the change before
            ' TemplatesRowChanged handlers.
            MyBase.OnRowChanged(e)
            RaiseEvent TemplatesRowChanged(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Raised before the change is committed; an exception thrown by a handler of either
            ' changing event stops the change.
            MyBase.OnRowChanging(e)
            RaiseEvent TemplatesRowChanging(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' By the time Deleted fires the row is in the Deleted state and its current values can
            ' no longer be read.
            MyBase.OnRowDeleted(e)
            RaiseEvent TemplatesRowDeleted(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row still holds its values, so handlers that need them must
            ' read them here.
            MyBase.OnRowDeleting(e)
            RaiseEvent TemplatesRowDeleting(Me, New TemplatesRowChangeEvent(CType(e.Row, TemplatesRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Its accessors read and write through the owning table's column fields; the
    ''' nullable columns each get a getter that throws StrongTypingException on DBNull, an IsNull
    ''' test and a SetNull writer.
    ''' </summary>
    Public Class TemplatesRow
        Inherits DataRow
        Private tableTemplates As TemplatesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast relies on the row being built by a TemplatesDataTable through
            ' NewRowFromBuilder; the cached table is then used on every property call.
            Me.tableTemplates = CType(Me.Table, TemplatesDataTable)
        End Sub

        Public Property TemplateID() As Integer
            Get
                ' Unlike the other getters there is no StrongTypingException wrapper here; the
                ' column disallows DBNull, and any cast failure surfaces as a plain
                ' InvalidCastException.
                Return CType(Me(Me.tableTemplates.TemplateIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                ' On a row already in the table, assigning a TemplateID that another row holds is
                ' rejected by the unique constraint.
                Me(Me.tableTemplates.TemplateIDColumn) = value
            End Set
        End Property

        Public Function IsTemplateIDNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateIDColumn)
        End Function

        Public Property DefaultTemplate() As Boolean
            Get
                Try
                    ' Because of the column default a new row returns False here; the read throws
                    ' StrongTypingException only after SetDefaultTemplateNull or when a DBNull is
                    ' loaded.
                    Return CType(Me(Me.tableTemplates.DefaultTemplateColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DefaultTemplate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTemplates.DefaultTemplateColumn) = value
            End Set
        End Property

        Public Function IsDefaultTemplateNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.DefaultTemplateColumn)
        End Function

        Public Sub SetDefaultTemplateNull()
            ' System.Convert.DBNull is DBNull.Value; after this, IsDefaultTemplateNull returns
            ' True.
            Me(Me.tableTemplates.DefaultTemplateColumn) = System.Convert.DBNull
        End Sub

        Public Property TemplateName() As String
            Get
                Try
                    ' A DBNull value makes the cast throw InvalidCastException, which is rethrown
                    ' as StrongTypingException with the original as the inner exception; call
                    ' IsTemplateNameNull first when the name may be missing.
                    Return CType(Me(Me.tableTemplates.TemplateNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TemplateName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplates.TemplateNameColumn) = value
            End Set
        End Property

        Public Function IsTemplateNameNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateNameColumn)
        End Function

        Public Sub SetTemplateNameNull()
            Me(Me.tableTemplates.TemplateNameColumn) = System.Convert.DBNull
        End Sub

        Public Property MessageSubjectLine() As String
            Get
                Try
                    ' A new row's subject line is DBNull, so reading it before it is set throws;
                    ' values longer than 200 characters are refused by the setter.
                    Return CType(Me(Me.tableTemplates.MessageSubjectLineColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MessageSubjectLine because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplates.MessageSubjectLineColumn) = value
            End Set
        End Property

        Public Function IsMessageSubjectLineNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.MessageSubjectLineColumn)
        End Function

        Public Sub SetMessageSubjectLineNull()
            Me(Me.tableTemplates.MessageSubjectLineColumn) = System.Convert.DBNull
        End Sub

        Public Property TemplateText() As String
            Get
                Try
                    ' TemplateText has no length limit, but the same DBNull rule applies: check
                    ' IsTemplateTextNull before reading.
                    Return CType(Me(Me.tableTemplates.TemplateTextColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TemplateText because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTemplates.TemplateTextColumn) = value
            End Set
        End Property

        Public Function IsTemplateTextNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.TemplateTextColumn)
        End Function

        Public Sub SetTemplateTextNull()
            Me(Me.tableTemplates.TemplateTextColumn) = System.Convert.DBNull
        End Sub

        Public Property ContactTypeID() As Integer
            Get
                Try
                    ' ContactTypeID starts as DBNull on new rows, so reading it before it is set
                    ' throws StrongTypingException.
                    Return CType(Me(Me.tableTemplates.ContactTypeIDColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTemplates.ContactTypeIDColumn) = value
            End Set
        End Property

        Public Function IsContactTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableTemplates.ContactTypeIDColumn)
        End Function

        Public Sub SetContactTypeIDNull()
            Me(Me.tableTemplates.ContactTypeIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event argument carrying the changed row and its DataRowAction; both are fixed at
    ''' construction and exposed only through getters.
    ''' </summary>
    Public Class TemplatesRowChangeEvent
        Inherits EventArgs
        Private eventRow As TemplatesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As TemplatesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TemplatesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
