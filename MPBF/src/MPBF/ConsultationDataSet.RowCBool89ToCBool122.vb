' Gives typed Boolean access to thirty-four columns of a ConsultationRow, CBool89 through
' CBool122, each through the same three members: a property that reads and writes the value, an
' IsXNull test and a SetXNull clearer. Every member reaches the DataRow storage through the row's
' indexer, keyed by the column object that tableConsultation exposes, so all of them share the
' row's versions, RowState and change events. Reading a property while its column holds DBNull
' throws StrongTypingException, so callers that may meet an empty value call IsXNull first. Writes
' go through the property setter, and clearing goes through SetXNull, because a Boolean argument
' cannot carry DBNull.
Option Strict On
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The getter unboxes the stored value and the setter writes it back through the same
        ''' DataRow indexer, so both see the version the row currently exposes.
        ''' </summary>
        Public Property CBool89() As Boolean
            Get
                Try 
                    ' The indexer returns Object, and under Option Strict CType converts it to
                    ' Boolean; a DBNull value makes that conversion throw InvalidCastException,
                    ' which the Catch turns into the typed-row exception.
                    Return CType(Me(Me.tableConsultation.CBool89Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The InvalidCastException is kept as the inner exception, so its stack trace
                    ' survives; callers catch StrongTypingException, not InvalidCastException.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool89 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' On an Unchanged row this write moves RowState to Modified. For example, load a
                ' row holding False and set CBool89 = True: the current version reads True, and
                ' the Original version keeps False until AcceptChanges.
                Me(Me.tableConsultation.CBool89Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns True only when the stored value is DBNull; a stored False is a real value, so
        ''' IsCBool89Null() is False and the getter returns False.
        ''' </summary>
        Public Function IsCBool89Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool89Column)
        End Function
        
        ''' <summary>
        ''' Clears the column by storing DBNull, the only way to do so here, since the property
        ''' setter takes a non-nullable Boolean.
        ''' </summary>
        Public Sub SetCBool89Null()
            Me(Me.tableConsultation.CBool89Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The getter has no null fallback, so test IsCBool90Null before reading instead of
        ''' expecting a default.
        ''' </summary>
        Public Property CBool90() As Boolean
            Get
                Try 
                    ' Only InvalidCastException is caught; an exception of another type raised
                    ' while reading the indexer, such as DeletedRowInaccessibleException on a
                    ' deleted row, reaches the caller unchanged.
                    Return CType(Me(Me.tableConsultation.CBool90Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool90 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool90Column) = value
            End Set
        End Property
        
        Public Function IsCBool90Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool90Column)
        End Function
        
        Public Sub SetCBool90Null()
            ' If the column's AllowDBNull is False, storing Convert.DBNull throws
            ' NoNullAllowedException and the previous value stays.
            Me(Me.tableConsultation.CBool90Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Between BeginEdit and EndEdit the setter writes the Proposed version, and the getter
        ''' reads the default version, which is then the proposed one, so a read right after a write
        ''' in the same edit returns the new value.
        ''' </summary>
        Public Property CBool91() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool91Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool91 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool91Column) = value
            End Set
        End Property
        
        Public Function IsCBool91Null() As Boolean
            ' IsNull is given the column object, so no name lookup happens; the column has to
            ' belong to this row's table.
            Return Me.IsNull(Me.tableConsultation.CBool91Column)
        End Function
        
        Public Sub SetCBool91Null()
            Me(Me.tableConsultation.CBool91Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Round trip: after SetCBool92Null() and then CBool92 = True, IsCBool92Null() returns
        ''' False and the getter returns True, since the assignment replaces the DBNull.
        ''' </summary>
        Public Property CBool92() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool92Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool92 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool92Column) = value
            End Set
        End Property
        
        Public Function IsCBool92Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool92Column)
        End Function
        
        Public Sub SetCBool92Null()
            ' Convert.DBNull is the same object as DBNull.Value, which is what IsNull tests for,
            ' so this clear and IsCBool92Null agree.
            Me(Me.tableConsultation.CBool92Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool93() As Boolean
            Get
                Try 
                    ' A stored Boolean is simply unboxed; the Try only turns the DBNull case into
                    ' a clearer exception type.
                    Return CType(Me(Me.tableConsultation.CBool93Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool93 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool93Column) = value
            End Set
        End Property
        
        Public Function IsCBool93Null() As Boolean
            ' Reports on this column alone; clearing CBool93 leaves CBool94 and the other columns
            ' as they were.
            Return Me.IsNull(Me.tableConsultation.CBool93Column)
        End Function
        
        Public Sub SetCBool93Null()
            Me(Me.tableConsultation.CBool93Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' After RejectChanges, a read returns the value the row held before its pending changes,
        ''' which may itself be DBNull and then throws.
        ''' </summary>
        Public Property CBool94() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool94Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool94 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Handlers of the table's ColumnChanging event run before the value is stored, so
                ' an exception from one of them surfaces from this assignment.
                Me(Me.tableConsultation.CBool94Column) = value
            End Set
        End Property
        
        Public Function IsCBool94Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool94Column)
        End Function
        
        Public Sub SetCBool94Null()
            Me(Me.tableConsultation.CBool94Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Code copying CBool95 between rows tests IsCBool95Null on the source first and calls
        ''' SetCBool95Null on the target when it returns True, because the getter fails on DBNull
        ''' while the setter cannot store it.
        ''' </summary>
        Public Property CBool95() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool95Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool95 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool95Column) = value
            End Set
        End Property
        
        Public Function IsCBool95Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool95Column)
        End Function
        
        Public Sub SetCBool95Null()
            ' From here until a value is assigned again, IsCBool95Null() returns True.
            Me(Me.tableConsultation.CBool95Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' If the column's default is DBNull, a row from NewRow reads as null here, and CBool96
        ''' throws StrongTypingException until it is given a value.
        ''' </summary>
        Public Property CBool96() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool96Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool96 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool96Column) = value
            End Set
        End Property
        
        Public Function IsCBool96Null() As Boolean
            ' DataRow.IsNull reads the default version, so during an edit it reports on the
            ' proposed value.
            Return Me.IsNull(Me.tableConsultation.CBool96Column)
        End Function
        
        Public Sub SetCBool96Null()
            Me(Me.tableConsultation.CBool96Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool97() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool97Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column, which is how a caller tells which of the many
                    ' CBool columns was empty.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool97 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' On an Added row the state stays Added after this write; only an Unchanged row
                ' becomes Modified.
                Me(Me.tableConsultation.CBool97Column) = value
            End Set
        End Property
        
        Public Function IsCBool97Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool97Column)
        End Function
        
        Public Sub SetCBool97Null()
            Me(Me.tableConsultation.CBool97Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A Boolean has two values, so reading three states (True, False, unset) needs both this
        ''' property and IsCBool98Null.
        ''' </summary>
        Public Property CBool98() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool98Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool98 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool98Column) = value
            End Set
        End Property
        
        Public Function IsCBool98Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool98Column)
        End Function
        
        Public Sub SetCBool98Null()
            ' Storing DBNull changes RowState just as a value assignment does, so a clear counts
            ' as a change when the table's changes are collected.
            Me(Me.tableConsultation.CBool98Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The property holds no value of its own; each access resolves the column through
        ''' tableConsultation, so nothing is cached, and a change made through the raw indexer shows
        ''' on the next read.
        ''' </summary>
        Public Property CBool99() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool99Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool99 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool99Column) = value
            End Set
        End Property
        
        Public Function IsCBool99Null() As Boolean
            ' Unlike the getter, this check has no exception path, so loops over many rows call it
            ' first.
            Return Me.IsNull(Me.tableConsultation.CBool99Column)
        End Function
        
        Public Sub SetCBool99Null()
            Me(Me.tableConsultation.CBool99Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' If CBool100 holds True, the getter returns True; after SetCBool100Null() the same read
        ''' raises StrongTypingException with the InvalidCastException inside.
        ''' </summary>
        Public Property CBool100() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool100Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool100 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool100Column) = value
            End Set
        End Property
        
        Public Function IsCBool100Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool100Column)
        End Function
        
        Public Sub SetCBool100Null()
            Me(Me.tableConsultation.CBool100Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' There is no nullable Boolean accessor; callers needing one combine IsCBool101Null and
        ''' CBool101 themselves.
        ''' </summary>
        Public Property CBool101() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool101Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool101 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool101Column) = value
            End Set
        End Property
        
        Public Function IsCBool101Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool101Column)
        End Function
        
        Public Sub SetCBool101Null()
            ' Storing DBNull raises ColumnChanging and ColumnChanged like any assignment, so
            ' handlers see the clear as an ordinary change whose proposed value is DBNull.
            Me(Me.tableConsultation.CBool101Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool102() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool102Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool102 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool102Column) = value
            End Set
        End Property
        
        Public Function IsCBool102Null() As Boolean
            ' True after SetCBool102Null, or when the column was never filled and its default is
            ' DBNull.
            Return Me.IsNull(Me.tableConsultation.CBool102Column)
        End Function
        
        Public Sub SetCBool102Null()
            Me(Me.tableConsultation.CBool102Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' On a deleted row, both read and write fail in the indexer, before any cast runs.
        ''' </summary>
        Public Property CBool103() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool103Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool103 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool103Column) = value
            End Set
        End Property
        
        Public Function IsCBool103Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool103Column)
        End Function
        
        Public Sub SetCBool103Null()
            ' Only the current value is cleared; on a row that was Unchanged, the Original version
            ' keeps the old Boolean until AcceptChanges.
            Me(Me.tableConsultation.CBool103Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Order for reading: call IsCBool104Null, and read CBool104 only when it returned False.
        ''' </summary>
        Public Property CBool104() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool104Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool104 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Outside an edit the write takes effect at once; inside one it stays proposed
                ' until EndEdit commits it or CancelEdit discards it.
                Me(Me.tableConsultation.CBool104Column) = value
            End Set
        End Property
        
        Public Function IsCBool104Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool104Column)
        End Function
        
        Public Sub SetCBool104Null()
            Me(Me.tableConsultation.CBool104Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Three states: when unset, IsCBool105Null() is True; after CBool105 = False it is False
        ''' and the getter returns False; after CBool105 = True the getter returns True.
        ''' </summary>
        Public Property CBool105() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool105Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool105 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool105Column) = value
            End Set
        End Property
        
        Public Function IsCBool105Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool105Column)
        End Function
        
        Public Sub SetCBool105Null()
            ' To mark the value unknown, use this rather than an assignment; assigning False
            ' stores a definite answer.
            Me(Me.tableConsultation.CBool105Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool106() As Boolean
            Get
                Try 
                    ' The Catch does not inspect the value; any InvalidCastException from this
                    ' line is reported with the DBNull message.
                    Return CType(Me(Me.tableConsultation.CBool106Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool106 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool106Column) = value
            End Set
        End Property
        
        Public Function IsCBool106Null() As Boolean
            ' Does not throw for DBNull, which makes it the check to call before reading CBool106.
            Return Me.IsNull(Me.tableConsultation.CBool106Column)
        End Function
        
        Public Sub SetCBool106Null()
            Me(Me.tableConsultation.CBool106Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool107() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool107Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool107 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Because the argument is a Boolean, Nothing passed from VB arrives as False, not
                ' DBNull; clearing needs SetCBool107Null.
                Me(Me.tableConsultation.CBool107Column) = value
            End Set
        End Property
        
        Public Function IsCBool107Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool107Column)
        End Function
        
        Public Sub SetCBool107Null()
            Me(Me.tableConsultation.CBool107Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' RejectChanges on the row restores CBool108 to its Original version, whether that held a
        ''' Boolean or DBNull.
        ''' </summary>
        Public Property CBool108() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool108Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool108 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool108Column) = value
            End Set
        End Property
        
        Public Function IsCBool108Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool108Column)
        End Function
        
        Public Sub SetCBool108Null()
            ' After AcceptChanges the cleared state becomes the Original version too, so
            ' RejectChanges no longer brings back the old Boolean.
            Me(Me.tableConsultation.CBool108Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool109() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool109Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool109 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool109Column) = value
            End Set
        End Property
        
        Public Function IsCBool109Null() As Boolean
            ' Gives the same answer as comparing the indexer value with DBNull.Value, without the
            ' cast the getter performs.
            Return Me.IsNull(Me.tableConsultation.CBool109Column)
        End Function
        
        Public Sub SetCBool109Null()
            Me(Me.tableConsultation.CBool109Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Counting True values over rows where some were cleared skips the cleared ones via
        ''' IsCBool110Null; otherwise the loop stops at the first exception.
        ''' </summary>
        Public Property CBool110() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool110Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool110 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool110Column) = value
            End Set
        End Property
        
        Public Function IsCBool110Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool110Column)
        End Function
        
        Public Sub SetCBool110Null()
            Me(Me.tableConsultation.CBool110Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool111() As Boolean
            Get
                Try 
                    ' For a stored DBNull only the conversion fails; the indexer read itself
                    ' returns DBNull.Value without error.
                    Return CType(Me(Me.tableConsultation.CBool111Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool111 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool111Column) = value
            End Set
        End Property
        
        Public Function IsCBool111Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool111Column)
        End Function
        
        Public Sub SetCBool111Null()
            ' Whether this clear is allowed depends on the column's AllowDBNull setting.
            Me(Me.tableConsultation.CBool111Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' For DBNull the getter gives no default; a caller wanting False when unset writes
        ''' If(row.IsCBool112Null(), False, row.CBool112).
        ''' </summary>
        Public Property CBool112() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool112Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool112 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' A ColumnChanging handler can replace or reject the proposed value before it is
                ' stored.
                Me(Me.tableConsultation.CBool112Column) = value
            End Set
        End Property
        
        Public Function IsCBool112Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool112Column)
        End Function
        
        Public Sub SetCBool112Null()
            Me(Me.tableConsultation.CBool112Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Only the default version is exposed; reading the Original version needs the raw indexer
        ''' with a DataRowVersion.
        ''' </summary>
        Public Property CBool113() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool113Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool113 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool113Column) = value
            End Set
        End Property
        
        Public Function IsCBool113Null() As Boolean
            ' Returns False for both stored True and stored False; it separates set from unset,
            ' not the two Boolean values.
            Return Me.IsNull(Me.tableConsultation.CBool113Column)
        End Function
        
        Public Sub SetCBool113Null()
            Me(Me.tableConsultation.CBool113Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool114() As Boolean
            Get
                Try 
                    ' A stored True is unboxed to True with no exception, so the Catch is not
                    ' entered on the normal path.
                    Return CType(Me(Me.tableConsultation.CBool114Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool114 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool114Column) = value
            End Set
        End Property
        
        Public Function IsCBool114Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool114Column)
        End Function
        
        Public Sub SetCBool114Null()
            Me(Me.tableConsultation.CBool114Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The property, IsCBool115Null and SetCBool115Null all address the same column object, so
        ''' they act on one cell.
        ''' </summary>
        Public Property CBool115() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool115Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool115 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' On an Unchanged row the first write creates a separate current record, so the
                ' loaded value stays available as the Original version.
                Me(Me.tableConsultation.CBool115Column) = value
            End Set
        End Property
        
        Public Function IsCBool115Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool115Column)
        End Function
        
        Public Sub SetCBool115Null()
            Me(Me.tableConsultation.CBool115Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool116() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool116Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool116 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool116Column) = value
            End Set
        End Property
        
        Public Function IsCBool116Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool116Column)
        End Function
        
        Public Sub SetCBool116Null()
            ' Clears this row only; other rows of the table keep their CBool116 values.
            Me(Me.tableConsultation.CBool116Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool117() As Boolean
            Get
                Try 
                    ' The StrongTypingException arises when the visible version of CBool117 is
                    ' DBNull, whether it got there through SetCBool117Null, loading or a default.
                    Return CType(Me(Me.tableConsultation.CBool117Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool117 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool117Column) = value
            End Set
        End Property
        
        Public Function IsCBool117Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool117Column)
        End Function
        
        Public Sub SetCBool117Null()
            Me(Me.tableConsultation.CBool117Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' To toggle, write If Not row.IsCBool118Null() Then row.CBool118 = Not row.CBool118;
        ''' without the test, an unset value throws on the read.
        ''' </summary>
        Public Property CBool118() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool118Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool118 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool118Column) = value
            End Set
        End Property
        
        Public Function IsCBool118Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool118Column)
        End Function
        
        Public Sub SetCBool118Null()
            ' Inside an edit this clear is only proposed, and CancelEdit brings back the prior
            ' value.
            Me(Me.tableConsultation.CBool118Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool119() As Boolean
            Get
                Try 
                    ' Option Strict requires this explicit CType; an implicit narrowing from
                    ' Object to Boolean would not compile.
                    Return CType(Me(Me.tableConsultation.CBool119Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool119 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool119Column) = value
            End Set
        End Property
        
        Public Function IsCBool119Null() As Boolean
            ' This checks the same column and the same default version the getter reads, so a True
            ' here means the getter would throw.
            Return Me.IsNull(Me.tableConsultation.CBool119Column)
        End Function
        
        Public Sub SetCBool119Null()
            Me(Me.tableConsultation.CBool119Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The setter and SetCBool120Null are the two write paths and store into the same cell, so
        ''' whichever runs last decides the value.
        ''' </summary>
        Public Property CBool120() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool120Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool120 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool120Column) = value
            End Set
        End Property
        
        Public Function IsCBool120Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool120Column)
        End Function
        
        Public Sub SetCBool120Null()
            ' Afterwards IsCBool120Null() returns True and reading CBool120 throws, until the
            ' setter runs again.
            Me(Me.tableConsultation.CBool120Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' To copy between rows, write If source.IsCBool121Null() Then target.SetCBool121Null()
        ''' Else target.CBool121 = source.CBool121, which carries the unset state across instead of
        ''' throwing.
        ''' </summary>
        Public Property CBool121() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool121Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool121 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool121Column) = value
            End Set
        End Property
        
        Public Function IsCBool121Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool121Column)
        End Function
        
        Public Sub SetCBool121Null()
            Me(Me.tableConsultation.CBool121Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Last column of the range; it keeps the same contract as CBool89 through CBool121.
        ''' </summary>
        Public Property CBool122() As Boolean
            Get
                Try 
                    ' A failed read leaves the row as it was; reading changes neither RowState nor
                    ' any version.
                    Return CType(Me(Me.tableConsultation.CBool122Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool122 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool122Column) = value
            End Set
        End Property
        
        Public Function IsCBool122Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool122Column)
        End Function
        
        Public Sub SetCBool122Null()
            ' When the clear is refused, because AllowDBNull is False, NoNullAllowedException is
            ' thrown and CBool122 keeps its value.
            Me(Me.tableConsultation.CBool122Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
