' Gives each Consultation row typed Boolean access to the columns CBool55 through CBool88, with
' three members per column built on the untyped DataRow indexer. Each getter reads the stored
' Object through the column held by the row's tableConsultation field and converts it with CType.
' A DBNull cell makes that conversion fail, and the getter rethrows the failure as a
' StrongTypingException. Each setter writes a Boolean back through the same indexer. A null cell
' cannot be read as a Boolean, so callers test it first with the matching IsCBoolNNNull function,
' and only the SetCBoolNNNull methods put DBNull into a cell.
Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow 
        
        ''' <summary>
        ''' Reads the cell through the DataRow indexer, which returns Object, and converts it with
        ''' CType under VB's runtime rules. A stored True or False comes back unchanged, while
        ''' DBNull cannot become a Boolean and falls into the Catch.
        ''' </summary>
        Public Property CBool55() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool55Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The InvalidCastException is passed as the inner exception, so a caller
                    ' catching StrongTypingException can still inspect the conversion failure
                    ' behind it.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool55 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Storing through the indexer raises the table's ColumnChanging event before the
                ' value is written and ColumnChanged after it, so handlers on the table see every
                ' assignment made here.
                Me(Me.tableConsultation.CBool55Column) = value
            End Set
        End Property
        
        Public Function IsCBool55Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool55Column)
        End Function
        
        Public Sub SetCBool55Null()
            Me(Me.tableConsultation.CBool55Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Each of these columns has three states: True, False and DBNull. False is an ordinary
        ''' value, so the getter returns it and IsCBool56Null reports False for it.
        ''' </summary>
        Public Property CBool56() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool56Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool56 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool56Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNull tests the cell against DBNull without converting it, so unlike the getter it
        ''' never throws for a null cell.
        ''' </summary>
        Public Function IsCBool56Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool56Column)
        End Function
        
        Public Sub SetCBool56Null()
            Me(Me.tableConsultation.CBool56Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Worked case: on a new row where CBool57 was never set and the column's DefaultValue is
        ''' DBNull, IsCBool57Null returns True and reading CBool57 throws. After CBool57 = True, the
        ''' check returns False and the getter yields True.
        ''' </summary>
        Public Property CBool57() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool57Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool57 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool57Column) = value
            End Set
        End Property
        
        Public Function IsCBool57Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool57Column)
        End Function
        
        ''' <summary>
        ''' Assigning Nothing to the property does not clear the cell, because VB turns Nothing into
        ''' the Boolean False before the setter runs. Storing DBNull needs this method.
        ''' </summary>
        Public Sub SetCBool57Null()
            Me(Me.tableConsultation.CBool57Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Only InvalidCastException is caught here. Anything else the indexer raises, such as
        ''' DeletedRowInaccessibleException when the row has been deleted, reaches the caller as it
        ''' was thrown.
        ''' </summary>
        Public Property CBool58() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool58Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool58 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool58Column) = value
            End Set
        End Property
        
        Public Function IsCBool58Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool58Column)
        End Function
        
        ''' <summary>
        ''' If the column's AllowDBNull is False, the indexer refuses DBNull with
        ''' NoNullAllowedException and the cell keeps its previous value.
        ''' </summary>
        Public Sub SetCBool58Null()
            Me(Me.tableConsultation.CBool58Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' No value is cached on the row object, and every get reads the cell anew through the
        ''' tableConsultation field. The getter therefore also sees values written through the
        ''' untyped indexer or by other code holding the same row.
        ''' </summary>
        Public Property CBool59() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool59Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool59 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' When the row is Unchanged and not inside BeginEdit, this write moves its
                ' RowState to Modified, which is what change tracking such as GetChanges relies
                ' on.
                Me(Me.tableConsultation.CBool59Column) = value
            End Set
        End Property
        
        Public Function IsCBool59Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool59Column)
        End Function
        
        Public Sub SetCBool59Null()
            Me(Me.tableConsultation.CBool59Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Between BeginEdit and EndEdit the indexer reads and writes the proposed version, so the
        ''' getter returns a value just set even though CancelEdit could still discard it.
        ''' </summary>
        Public Property CBool60() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool60Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool60 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool60Column) = value
            End Set
        End Property
        
        Public Function IsCBool60Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool60Column)
        End Function
        
        ''' <summary>
        ''' DBNull is stored as an ordinary change. After AcceptChanges, calling this and then
        ''' RejectChanges puts back the Boolean that was there before.
        ''' </summary>
        Public Sub SetCBool60Null()
            Me(Me.tableConsultation.CBool60Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' With Option Strict Off in the calling file, CBool61 = 1 compiles: VB narrows the Integer
        ''' to True before the setter runs, and 0 becomes False. The setter itself only ever
        ''' receives a Boolean.
        ''' </summary>
        Public Property CBool61() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool61Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool61 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool61Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Callers that must not throw test this first. It returns True only for DBNull and never
        ''' for a stored False.
        ''' </summary>
        Public Function IsCBool61Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool61Column)
        End Function
        
        Public Sub SetCBool61Null()
            Me(Me.tableConsultation.CBool61Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A stored value other than DBNull that VB cannot turn into a Boolean also raises
        ''' InvalidCastException, so it too is rethrown as a StrongTypingException.
        ''' </summary>
        Public Property CBool62() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool62Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' StrongTypingException derives from DataException, so a handler written for
                    ' DataException also catches this failure.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool62 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool62Column) = value
            End Set
        End Property
        
        Public Function IsCBool62Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool62Column)
        End Function
        
        Public Sub SetCBool62Null()
            Me(Me.tableConsultation.CBool62Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' After a set, a DataView that sorts or filters on this column re-evaluates the row, so
        ''' the assignment can move the row into or out of a bound view.
        ''' </summary>
        Public Property CBool63() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool63Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool63 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool63Column) = value
            End Set
        End Property
        
        Public Function IsCBool63Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool63Column)
        End Function
        
        ''' <summary>
        ''' Clearing the cell goes through the same indexer as the setter. It therefore raises
        ''' ColumnChanging and ColumnChanged and changes RowState just as a Boolean assignment
        ''' would.
        ''' </summary>
        Public Sub SetCBool63Null()
            Me(Me.tableConsultation.CBool63Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A null cell and a False cell differ in table expressions too: a filter such as CBool64 =
        ''' False passed to DataTable.Select does not match a row whose CBool64 is DBNull.
        ''' </summary>
        Public Property CBool64() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool64Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool64 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool64Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the way to tell an unset CBool64 from False without catching an exception.
        ''' </summary>
        Public Function IsCBool64Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool64Column)
        End Function
        
        Public Sub SetCBool64Null()
            Me(Me.tableConsultation.CBool64Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Worked case: if CBool65 holds DBNull, the indexer returns DBNull.Value, CType throws
        ''' InvalidCastException, and the Catch rethrows it as StrongTypingException. The row itself
        ''' is left untouched, since reading never writes.
        ''' </summary>
        Public Property CBool65() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool65Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool65 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool65Column) = value
            End Set
        End Property
        
        Public Function IsCBool65Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool65Column)
        End Function
        
        Public Sub SetCBool65Null()
            Me(Me.tableConsultation.CBool65Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Expression columns of the table that refer to this column are recomputed after the
        ''' setter stores a new value.
        ''' </summary>
        Public Property CBool66() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool66Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool66 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool66Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comparing CBool66 with Nothing cannot replace this check, because the comparison reads
        ''' the getter first and throws when the cell is DBNull.
        ''' </summary>
        Public Function IsCBool66Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool66Column)
        End Function
        
        Public Sub SetCBool66Null()
            Me(Me.tableConsultation.CBool66Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The getter has no fallback for null. A caller that wants False for a missing value can
        ''' write If(row.IsCBool67Null(), False, row.CBool67).
        ''' </summary>
        Public Property CBool67() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool67Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool67 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool67Column) = value
            End Set
        End Property
        
        Public Function IsCBool67Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool67Column)
        End Function
        
        ''' <summary>
        ''' After this call IsCBool67Null returns True, and reading CBool67 throws, until a Boolean
        ''' is assigned again.
        ''' </summary>
        Public Sub SetCBool67Null()
            Me(Me.tableConsultation.CBool67Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A Boolean property cannot itself carry null, so the null state of this column is reached
        ''' only through IsCBool68Null and SetCBool68Null.
        ''' </summary>
        Public Property CBool68() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool68Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool68 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool68Column) = value
            End Set
        End Property
        
        Public Function IsCBool68Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool68Column)
        End Function
        
        ''' <summary>
        ''' A ColumnChanging handler sees Convert.DBNull, which is DBNull.Value, as the proposed
        ''' value, and can tell a clearing from a False assignment by it.
        ''' </summary>
        Public Sub SetCBool68Null()
            Me(Me.tableConsultation.CBool68Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Values set on a row that is still Detached, after NewRow and before Rows.Add, are kept
        ''' and become the row's values once it is added.
        ''' </summary>
        Public Property CBool69() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool69Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool69 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool69Column) = value
            End Set
        End Property
        
        Public Function IsCBool69Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool69Column)
        End Function
        
        Public Sub SetCBool69Null()
            Me(Me.tableConsultation.CBool69Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The boxed Boolean reaches ColumnChanging handlers as ProposedValue. A handler that
        ''' replaces ProposedValue changes what the indexer finally stores, so the getter may
        ''' afterwards return something other than what was assigned.
        ''' </summary>
        Public Property CBool70() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool70Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool70 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool70Column) = value
            End Set
        End Property
        
        Public Function IsCBool70Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool70Column)
        End Function
        
        Public Sub SetCBool70Null()
            Me(Me.tableConsultation.CBool70Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The message text names CBool71 by hand. Renaming the property needs the literal changed
        ''' with it, so that the exception still points at the right column.
        ''' </summary>
        Public Property CBool71() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool71Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool71 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool71Column) = value
            End Set
        End Property
        
        Public Function IsCBool71Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool71Column)
        End Function
        
        Public Sub SetCBool71Null()
            Me(Me.tableConsultation.CBool71Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Worked case: starting from DBNull, CBool72 = False leaves IsCBool72Null False and the
        ''' getter returning False. SetCBool72Null then returns both to the null state, with
        ''' IsCBool72Null True and the getter throwing.
        ''' </summary>
        Public Property CBool72() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool72Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool72 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool72Column) = value
            End Set
        End Property
        
        Public Function IsCBool72Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool72Column)
        End Function
        
        Public Sub SetCBool72Null()
            Me(Me.tableConsultation.CBool72Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Nothing in the property checks the row's state before reading, so the outcome for a
        ''' deleted or detached row comes entirely from the DataRow indexer.
        ''' </summary>
        Public Property CBool73() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool73Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool73 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool73Column) = value
            End Set
        End Property
        
        Public Function IsCBool73Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool73Column)
        End Function
        
        Public Sub SetCBool73Null()
            Me(Me.tableConsultation.CBool73Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Setting a value while the row is Deleted is refused by the indexer with
        ''' DeletedRowInaccessibleException, so the setter cannot bring a deleted row back.
        ''' </summary>
        Public Property CBool74() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool74Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool74 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool74Column) = value
            End Set
        End Property
        
        Public Function IsCBool74Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool74Column)
        End Function
        
        ''' <summary>
        ''' SetCBool74Null and the setter both write through the same indexer, so the last call
        ''' wins. No separate null flag is kept beside the value.
        ''' </summary>
        Public Sub SetCBool74Null()
            Me(Me.tableConsultation.CBool74Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The getter returns a Boolean by value, so changing the returned variable has no effect
        ''' on the row. Only the setter writes back.
        ''' </summary>
        Public Property CBool75() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool75Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool75 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool75Column) = value
            End Set
        End Property
        
        Public Function IsCBool75Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool75Column)
        End Function
        
        Public Sub SetCBool75Null()
            Me(Me.tableConsultation.CBool75Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Reading never changes RowState or raises column events. Only the setter and
        ''' SetCBool76Null do.
        ''' </summary>
        Public Property CBool76() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool76Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool76 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool76Column) = value
            End Set
        End Property
        
        Public Function IsCBool76Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool76Column)
        End Function
        
        Public Sub SetCBool76Null()
            Me(Me.tableConsultation.CBool76Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Worked case for the check: for a row whose CBool77 holds True, IsCBool77Null returns
        ''' False. After SetCBool77Null it returns True, and after CBool77 = False it returns False
        ''' again.
        ''' </summary>
        Public Property CBool77() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool77Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool77 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool77Column) = value
            End Set
        End Property
        
        Public Function IsCBool77Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool77Column)
        End Function
        
        Public Sub SetCBool77Null()
            Me(Me.tableConsultation.CBool77Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The getter, the setter, IsCBool78Null and SetCBool78Null all name CBool78Column. Keeping
        ''' them on one column is what makes the check and the clear apply to the same cell the
        ''' property reads.
        ''' </summary>
        Public Property CBool78() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool78Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool78 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool78Column) = value
            End Set
        End Property
        
        Public Function IsCBool78Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool78Column)
        End Function
        
        Public Sub SetCBool78Null()
            Me(Me.tableConsultation.CBool78Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' When the row is Added rather than Unchanged, a set keeps RowState as Added. Only
        ''' Unchanged rows move to Modified.
        ''' </summary>
        Public Property CBool79() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool79Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool79 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool79Column) = value
            End Set
        End Property
        
        Public Function IsCBool79Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool79Column)
        End Function
        
        Public Sub SetCBool79Null()
            Me(Me.tableConsultation.CBool79Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Under BeginEdit, SetCBool80Null writes the proposed version just as the setter does, so
        ''' CancelEdit brings back the earlier Boolean.
        ''' </summary>
        Public Property CBool80() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool80Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool80 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool80Column) = value
            End Set
        End Property
        
        Public Function IsCBool80Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool80Column)
        End Function
        
        Public Sub SetCBool80Null()
            Me(Me.tableConsultation.CBool80Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This getter reads only the default version. The value a cell held before the last change
        ''' is still reachable through the untyped indexer with DataRowVersion.Original once
        ''' AcceptChanges has recorded one.
        ''' </summary>
        Public Property CBool81() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool81Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool81 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool81Column) = value
            End Set
        End Property
        
        Public Function IsCBool81Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool81Column)
        End Function
        
        Public Sub SetCBool81Null()
            Me(Me.tableConsultation.CBool81Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Catching, wrapping and rethrowing an exception costs far more than calling
        ''' IsCBool82Null, so code that reads many rows with possible nulls tests first.
        ''' </summary>
        Public Property CBool82() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool82Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool82 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool82Column) = value
            End Set
        End Property
        
        Public Function IsCBool82Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool82Column)
        End Function
        
        Public Sub SetCBool82Null()
            Me(Me.tableConsultation.CBool82Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The cast works on whatever the column holds. For a column of DataType Boolean that is a
        ''' boxed Boolean or DBNull, which is where the two outcomes of this getter come from.
        ''' </summary>
        Public Property CBool83() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool83Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool83 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool83Column) = value
            End Set
        End Property
        
        Public Function IsCBool83Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool83Column)
        End Function
        
        Public Sub SetCBool83Null()
            Me(Me.tableConsultation.CBool83Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A row returned by DataTable.Select or Rows.Find is the same row object that sits in the
        ''' table, so setting CBool84 on it updates the table directly.
        ''' </summary>
        Public Property CBool84() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool84Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool84 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool84Column) = value
            End Set
        End Property
        
        Public Function IsCBool84Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool84Column)
        End Function
        
        Public Sub SetCBool84Null()
            Me(Me.tableConsultation.CBool84Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' RejectChanges on a Modified row restores CBool85 to its original value, DBNull included,
        ''' so a cell set here can become null again without SetCBool85Null.
        ''' </summary>
        Public Property CBool85() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool85Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool85 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool85Column) = value
            End Set
        End Property
        
        Public Function IsCBool85Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool85Column)
        End Function
        
        Public Sub SetCBool85Null()
            Me(Me.tableConsultation.CBool85Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Inside a ColumnChanged handler for this column, reading CBool86 already returns the
        ''' newly stored value.
        ''' </summary>
        Public Property CBool86() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool86Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool86 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool86Column) = value
            End Set
        End Property
        
        Public Function IsCBool86Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool86Column)
        End Function
        
        Public Sub SetCBool86Null()
            Me(Me.tableConsultation.CBool86Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' ImportRow and Merge copy the cell as it stands. A DBNull here therefore arrives as
        ''' DBNull and still needs the null check on the receiving row.
        ''' </summary>
        Public Property CBool87() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool87Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool87 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool87Column) = value
            End Set
        End Property
        
        Public Function IsCBool87Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool87Column)
        End Function
        
        Public Sub SetCBool87Null()
            Me(Me.tableConsultation.CBool87Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' CBool88 is the last column given typed access in this class. Its members follow the same
        ''' getter, setter, check and clear pattern as the columns above.
        ''' </summary>
        Public Property CBool88() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool88Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool88 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool88Column) = value
            End Set
        End Property
        
        Public Function IsCBool88Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool88Column)
        End Function
        
        ''' <summary>
        ''' Like every clear in this class, this stores the DBNull.Value instance that
        ''' Convert.DBNull returns, which is what IsNull tests for.
        ''' </summary>
        Public Sub SetCBool88Null()
            Me(Me.tableConsultation.CBool88Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
