' Gives ClientHistoryRow typed access to thirty-four Boolean columns, HBool15 through HBool48,
' each reached through a column object taken from the row's tableClientHistory field. Every column
' has a read/write Boolean property, a null test and a null-clearing method, and all three work on
' the same cell through the DataRow indexer keyed by that column object. Reads convert the stored
' object to Boolean and turn the InvalidCastException raised for DBNull into a
' StrongTypingException. Callers that may meet empty cells must therefore call the matching
' IsHBoolNNull test before reading. Writes and clears both go through the same indexer, so they
' follow the DataRow's normal change tracking and column rules.
Option Strict On
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' HBool15 reads and writes one cell of this row. The getter always yields True or False,
        ''' never Nothing, so a missing value can only be detected through IsHBool15Null.
        ''' </summary>
        Public Property HBool15() As Boolean
            Get
                Try 
                    ' Under Option Strict the Object from the indexer needs an explicit
                    ' conversion. CType to Boolean succeeds for a stored True or False, but throws
                    ' InvalidCastException when the cell holds DBNull.Value, which the Catch below
                    ' relies on.
                    Return CType(Me(Me.tableClientHistory.HBool15Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception. Exceptions
                    ' of other types, such as one raised by the indexer itself for a deleted row,
                    ' are not caught here and reach the caller unchanged.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool15 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning through the DataRow indexer applies the column's rules and the table's
                ' change events, and the value lands in the row's current version.
                Me(Me.tableClientHistory.HBool15Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Call this before reading HBool15 whenever the cell may be empty. A True result means the
        ''' getter would throw StrongTypingException rather than return False.
        ''' </summary>
        Public Function IsHBool15Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool15Column)
        End Function

        ''' <summary>
        ''' Stores DBNull.Value rather than False, keeping "no value" distinct from a false flag.
        ''' Afterwards IsHBool15Null returns True and the getter throws until a Boolean is written
        ''' again. If the column disallows nulls, the DataRow rejects this assignment.
        ''' </summary>
        Public Sub SetHBool15Null()
            Me(Me.tableClientHistory.HBool15Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' HBool16 uses the same access pattern on its own column object, so reading or writing it
        ''' leaves every other HBool cell in the row untouched.
        ''' </summary>
        Public Property HBool16() As Boolean
            Get
                Try 
                    ' Trace: after SetHBool16Null the cell holds DBNull.Value, CType fails, and
                    ' the Catch converts the failure. After HBool16 = True the same line returns
                    ' True.
                    Return CType(Me(Me.tableClientHistory.HBool16Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool16 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool16Column) = value
            End Set
        End Property

        Public Function IsHBool16Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool16Column)
        End Function

        Public Sub SetHBool16Null()
            Me(Me.tableClientHistory.HBool16Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool17() As Boolean
            Get
                Try 
                    ' The conversion result is returned directly with no fallback, so there is no
                    ' path on which an empty HBool17 cell reads as False.
                    Return CType(Me(Me.tableClientHistory.HBool17Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column. The cause is passed as the second argument, so
                    ' handlers can still inspect the failed conversion.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool17 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool17Column) = value
            End Set
        End Property

        Public Function IsHBool17Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool17Column)
        End Function

        Public Sub SetHBool17Null()
            Me(Me.tableClientHistory.HBool17Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool18() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool18Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool18 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The Boolean is boxed into an Object for the indexer, and the getter later
                ' converts that same object back, so True written here reads back as True.
                Me(Me.tableClientHistory.HBool18Column) = value
            End Set
        End Property

        ''' <summary>
        ''' This test and the HBool18 getter read the same cell, so a check followed by a read
        ''' agrees unless other code changes the row in between.
        ''' </summary>
        Public Function IsHBool18Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool18Column)
        End Function

        Public Sub SetHBool18Null()
            Me(Me.tableClientHistory.HBool18Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool19() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool19Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool19 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool19Column) = value
            End Set
        End Property

        Public Function IsHBool19Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool19Column)
        End Function

        ''' <summary>
        ''' Clearing and then writing HBool19 = False leaves a real False, after which IsHBool19Null
        ''' returns False again. Null and False are told apart only by this null state.
        ''' </summary>
        Public Sub SetHBool19Null()
            Me(Me.tableClientHistory.HBool19Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool20() As Boolean
            Get
                Try 
                    ' The cell is picked by the column object held in tableClientHistory, not by a
                    ' name string, so no name lookup happens on each read.
                    Return CType(Me(Me.tableClientHistory.HBool20Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool20 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool20Column) = value
            End Set
        End Property

        Public Function IsHBool20Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool20Column)
        End Function

        Public Sub SetHBool20Null()
            Me(Me.tableClientHistory.HBool20Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool21() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool21Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool21 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter accepts only a Boolean, so the property itself cannot put DBNull into
                ' the cell. SetHBool21Null is what does that for this column.
                Me(Me.tableClientHistory.HBool21Column) = value
            End Set
        End Property

        Public Function IsHBool21Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool21Column)
        End Function

        Public Sub SetHBool21Null()
            Me(Me.tableClientHistory.HBool21Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool22() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool22Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' A caller that catches StrongTypingException around HBool22 can treat it as
                    ' an empty cell, since the only exception rewrapped here is the failed Boolean
                    ' conversion.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool22Column) = value
            End Set
        End Property

        Public Function IsHBool22Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool22Column)
        End Function

        Public Sub SetHBool22Null()
            Me(Me.tableClientHistory.HBool22Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool23() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool23Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool23Column) = value
            End Set
        End Property

        Public Function IsHBool23Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool23Column)
        End Function

        ''' <summary>
        ''' Writing DBNull is an ordinary change to the row. Like any other write, it can be undone
        ''' with the row's RejectChanges if the change has not yet been accepted.
        ''' </summary>
        Public Sub SetHBool23Null()
            Me(Me.tableClientHistory.HBool23Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool24() As Boolean
            Get
                Try 
                    ' Worked case: three rows holding True, False and DBNull in HBool24 read back
                    ' as True, False and a thrown StrongTypingException. IsHBool24Null gives
                    ' False, False and True for them.
                    Return CType(Me(Me.tableClientHistory.HBool24Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool24Column) = value
            End Set
        End Property

        Public Function IsHBool24Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool24Column)
        End Function

        Public Sub SetHBool24Null()
            Me(Me.tableClientHistory.HBool24Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool25() As Boolean
            Get
                Try 
                    ' Each read converts afresh from the stored object and nothing is cached on
                    ' the row, so a value changed through another path, such as the column name,
                    ' is seen on the next read.
                    Return CType(Me(Me.tableClientHistory.HBool25Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool25Column) = value
            End Set
        End Property

        Public Function IsHBool25Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool25Column)
        End Function

        Public Sub SetHBool25Null()
            Me(Me.tableClientHistory.HBool25Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool26() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool26Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool26Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Only inspects the current cell value and changes nothing, so it can be called before
        ''' every read of HBool26.
        ''' </summary>
        Public Function IsHBool26Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool26Column)
        End Function

        Public Sub SetHBool26Null()
            Me(Me.tableClientHistory.HBool26Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool27() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool27Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The Try covers only the read, so for an empty HBool27 cell a caller sees
                    ' StrongTypingException, not the raw InvalidCastException.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool27Column) = value
            End Set
        End Property

        Public Function IsHBool27Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool27Column)
        End Function

        Public Sub SetHBool27Null()
            Me(Me.tableClientHistory.HBool27Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool28() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool28Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool28 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' No check against the other HBool columns is made here. Any constraint on the
                ' value comes only from the DataRow and the column definition.
                Me(Me.tableClientHistory.HBool28Column) = value
            End Set
        End Property

        Public Function IsHBool28Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool28Column)
        End Function

        Public Sub SetHBool28Null()
            Me(Me.tableClientHistory.HBool28Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool29() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool29Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool29Column) = value
            End Set
        End Property

        Public Function IsHBool29Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool29Column)
        End Function

        ''' <summary>
        ''' Calling this on a cell that is already DBNull stores DBNull again and leaves
        ''' IsHBool29Null True.
        ''' </summary>
        Public Sub SetHBool29Null()
            Me(Me.tableClientHistory.HBool29Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool30() As Boolean
            Get
                Try 
                    ' Because the getter returns a non-nullable Boolean, code that needs a
                    ' three-state value must combine IsHBool30Null with this read, for example
                    ' Nothing when null and otherwise HBool30.
                    Return CType(Me(Me.tableClientHistory.HBool30Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool30Column) = value
            End Set
        End Property

        Public Function IsHBool30Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool30Column)
        End Function

        Public Sub SetHBool30Null()
            Me(Me.tableClientHistory.HBool30Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool31() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool31Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool31Column) = value
            End Set
        End Property

        ''' <summary>
        ''' When scanning many rows, those for which this returns True are exactly the ones whose
        ''' HBool31 read would throw.
        ''' </summary>
        Public Function IsHBool31Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool31Column)
        End Function

        Public Sub SetHBool31Null()
            Me(Me.tableClientHistory.HBool31Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool32() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool32Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool32Column) = value
            End Set
        End Property

        Public Function IsHBool32Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool32Column)
        End Function

        Public Sub SetHBool32Null()
            ' The null state lasts only until the next write. A later HBool32 = True makes the
            ' cell readable again.
            Me(Me.tableClientHistory.HBool32Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool33() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool33Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The message is fixed text naming HBool33, so a logged failure can be matched
                    ' to this property.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool33Column) = value
            End Set
        End Property

        Public Function IsHBool33Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool33Column)
        End Function

        Public Sub SetHBool33Null()
            Me(Me.tableClientHistory.HBool33Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool34() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool34Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool34Column) = value
            End Set
        End Property

        Public Function IsHBool34Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool34Column)
        End Function

        Public Sub SetHBool34Null()
            ' Pairs with IsHBool34Null: clearing here and then testing there returns True, while
            ' the test alone never alters the cell.
            Me(Me.tableClientHistory.HBool34Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool35() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool35Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool35 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The new value becomes the row's current version. Until the row's changes are
                ' accepted, the earlier value remains available as the original version.
                Me(Me.tableClientHistory.HBool35Column) = value
            End Set
        End Property

        Public Function IsHBool35Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool35Column)
        End Function

        Public Sub SetHBool35Null()
            Me(Me.tableClientHistory.HBool35Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool36() As Boolean
            Get
                Try 
                    ' Trace for HBool36: a stored True lets the Try complete and return True. A
                    ' stored DBNull raises InvalidCastException inside the Try, and control moves
                    ' to the Catch.
                    Return CType(Me(Me.tableClientHistory.HBool36Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool36Column) = value
            End Set
        End Property

        Public Function IsHBool36Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool36Column)
        End Function

        Public Sub SetHBool36Null()
            Me(Me.tableClientHistory.HBool36Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool37() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool37Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool37Column) = value
            End Set
        End Property

        Public Function IsHBool37Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool37Column)
        End Function

        ''' <summary>
        ''' This method and the HBool37 setter write the same cell through the same indexer, so
        ''' whichever runs last decides what the test and the getter see.
        ''' </summary>
        Public Sub SetHBool37Null()
            Me(Me.tableClientHistory.HBool37Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool38() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool38Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool38Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Looks at the row's current value only. It does not show whether the cell was null when
        ''' the row was loaded if the cell has been changed since.
        ''' </summary>
        Public Function IsHBool38Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool38Column)
        End Function

        Public Sub SetHBool38Null()
            Me(Me.tableClientHistory.HBool38Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool39() As Boolean
            Get
                Try 
                    ' As in every getter here, the result is only True or False. There is no third
                    ' value for an empty HBool39 cell.
                    Return CType(Me(Me.tableClientHistory.HBool39Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool39Column) = value
            End Set
        End Property

        Public Function IsHBool39Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool39Column)
        End Function

        Public Sub SetHBool39Null()
            Me(Me.tableClientHistory.HBool39Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool40() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool40Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool40Column) = value
            End Set
        End Property

        Public Function IsHBool40Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool40Column)
        End Function

        Public Sub SetHBool40Null()
            ' Only the HBool40 cell becomes DBNull; the other columns of the row keep their
            ' values.
            Me(Me.tableClientHistory.HBool40Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool41() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool41Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' Rewrapping instead of returning a default means an empty HBool41 is never
                    ' silently read as False, and the failure arrives as a typed exception.
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool41 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool41Column) = value
            End Set
        End Property

        Public Function IsHBool41Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool41Column)
        End Function

        Public Sub SetHBool41Null()
            Me(Me.tableClientHistory.HBool41Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool42() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool42Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool42 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool42Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Example: after HBool42 = False this returns False, after SetHBool42Null it returns True,
        ''' and after HBool42 = True it returns False again.
        ''' </summary>
        Public Function IsHBool42Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool42Column)
        End Function

        Public Sub SetHBool42Null()
            Me(Me.tableClientHistory.HBool42Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool43() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool43Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool43 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' With both Get and Set, the property works in expressions such as HBool43 = Not
                ' HBool43, which throws on the read if the cell is empty.
                Me(Me.tableClientHistory.HBool43Column) = value
            End Set
        End Property

        Public Function IsHBool43Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool43Column)
        End Function

        Public Sub SetHBool43Null()
            Me(Me.tableClientHistory.HBool43Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool44() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool44Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool44 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool44Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Checks this row's cell only. Another row of the same table can be null in HBool44 while
        ''' this one is not.
        ''' </summary>
        Public Function IsHBool44Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool44Column)
        End Function

        Public Sub SetHBool44Null()
            Me(Me.tableClientHistory.HBool44Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool45() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool45Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool45 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' No conversion is needed on write. The conversion back from Object happens only
                ' in the getter.
                Me(Me.tableClientHistory.HBool45Column) = value
            End Set
        End Property

        Public Function IsHBool45Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool45Column)
        End Function

        Public Sub SetHBool45Null()
            Me(Me.tableClientHistory.HBool45Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool46() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool46Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool46 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool46Column) = value
            End Set
        End Property

        Public Function IsHBool46Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool46Column)
        End Function

        ''' <summary>
        ''' Inside a BeginEdit on the row, this DBNull sits in the proposed version until EndEdit,
        ''' and IsHBool46Null reflects that pending value.
        ''' </summary>
        Public Sub SetHBool46Null()
            Me(Me.tableClientHistory.HBool46Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HBool47() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool47Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool47 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool47Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Test-then-read pattern: If Not row.IsHBool47Null() Then flag = row.HBool47. This never
        ''' reaches the getter's Catch for an empty cell.
        ''' </summary>
        Public Function IsHBool47Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool47Column)
        End Function

        Public Sub SetHBool47Null()
            Me(Me.tableClientHistory.HBool47Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' HBool48 follows the same get, test and clear pattern as HBool15, on its own column
        ''' object.
        ''' </summary>
        Public Property HBool48() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool48Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool48 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool48Column) = value
            End Set
        End Property

        Public Function IsHBool48Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool48Column)
        End Function

        Public Sub SetHBool48Null()
            ' Returns nothing and gives no sign whether the HBool48 cell was already DBNull before
            ' this call.
            Me(Me.tableClientHistory.HBool48Column) = Global.System.Convert.DBNull
        End Sub


    End Class

End Class
End Namespace
