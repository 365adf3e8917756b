' Gives typed access to a run of Decimal and String cells in a ClientHistory row, with a property,
' a null test and a null-clearing method for each cell. Every accessor indexes the row by a
' DataColumn object taken from tableClientHistory, not by column name. Getters convert the stored
' Object with CType and turn a failed conversion, such as a DBNull cell, into
' StrongTypingException. Callers are expected to test IsXNull before reading a cell that may be
' empty, and to use SetXNull to clear one. Option Strict Off lets implicit narrowing conversions
' compile in this file.
Option Strict Off

Imports System
Imports System.Data

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits DataSet

    Partial Public Class ClientHistoryRow
        Inherits DataRow

        ''' <summary>
        ''' Reads and writes the HNumeric76 cell as a Decimal. For example, a cell holding 12.5
        ''' returns 12.5, while an empty cell makes the getter throw instead of returning 0.
        ''' </summary>
        Public Property HNumeric76() As Decimal
            Get
                ' The Catch handles only InvalidCastException. Other failures from the row indexer
                ' pass through unwrapped, such as DeletedRowInaccessibleException on a deleted
                ' row.
                Try
                    ' The indexer returns the default row version. Between BeginEdit and EndEdit
                    ' that is the proposed value, and otherwise the current one, so an uncommitted
                    ' edit is already visible here.
                    Return CType(Me(Me.tableClientHistory.HNumeric76Column), Decimal)
                Catch e As InvalidCastException
                    ' DBNull has no Decimal conversion, so CType raises InvalidCastException. That
                    ' exception is kept as the inner exception, so the original cause stays
                    ' available to the caller.
                    Throw New StrongTypingException("Cannot get value HNumeric76 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' Assigning through the row indexer raises the table's ColumnChanging and
                ' ColumnChanged events. On an Unchanged row attached to a table, it also moves
                ' RowState to Modified.
                Me(Me.tableClientHistory.HNumeric76Column) = value
            End Set
        End Property

        ''' <summary>
        ''' True when the cell holds DBNull. Guard reads with it, for example: If Not
        ''' row.IsHNumeric76Null() Then total += row.HNumeric76.
        ''' </summary>
        Public Function IsHNumeric76Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric76Column)
        End Function

        ''' <summary>
        ''' Stores DBNull through the same indexer. If the column's AllowDBNull is False, the
        ''' DataColumn rejects the value with NoNullAllowedException.
        ''' </summary>
        Public Sub SetHNumeric76Null()
            Me(Me.tableClientHistory.HNumeric76Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' HNumeric77 through HNumeric90 repeat the HNumeric76 shape, each bound to its own column
        ''' object. A change to the pattern has to be made in every copy, including the one in its
        ''' exception message.
        ''' </summary>
        Public Property HNumeric77() As Decimal
            Get
                Try
                    ' Zero and DBNull are distinct: a stored 0 is returned as 0D, and
                    ' IsHNumeric77Null returns False for it. Only DBNull takes the exception path.
                    Return CType(Me(Me.tableClientHistory.HNumeric77Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric77 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' Decimal keeps its scale. So when the column's DataType is Decimal, assigning
                ' 1.50D stores a value whose ToString gives "1.50", not "1.5".
                Me(Me.tableClientHistory.HNumeric77Column) = value
            End Set
        End Property

        Public Function IsHNumeric77Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric77Column)
        End Function

        ''' <summary>
        ''' Clearing a cell counts as a change. After AcceptChanges the row is Unchanged with DBNull
        ''' as its current value, while RejectChanges before that restores the earlier number.
        ''' </summary>
        Public Sub SetHNumeric77Null()
            Me(Me.tableClientHistory.HNumeric77Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A Decimal parameter always holds a number, so this setter can never store DBNull.
        ''' SetHNumeric78Null is the only way here to empty the cell.
        ''' </summary>
        Public Property HNumeric78() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric78Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric78 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' Inside BeginEdit this value stays proposed, and it is checked against table
                ' constraints only at EndEdit.
                Me(Me.tableClientHistory.HNumeric78Column) = value
            End Set
        End Property

        Public Function IsHNumeric78Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric78Column)
        End Function

        Public Sub SetHNumeric78Null()
            Me(Me.tableClientHistory.HNumeric78Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric79() As Decimal
            Get
                Try
                    ' Summing HNumeric76 to HNumeric90 needs an IsXNull test per column. Without
                    ' it, a single empty cell among them aborts the whole loop with
                    ' StrongTypingException.
                    Return CType(Me(Me.tableClientHistory.HNumeric79Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric79 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' On a row that has not yet been added to a table, the value is written while
                ' RowState stays Detached until Rows.Add.
                Me(Me.tableClientHistory.HNumeric79Column) = value
            End Set
        End Property

        Public Function IsHNumeric79Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric79Column)
        End Function

        Public Sub SetHNumeric79Null()
            ' Convert.DBNull is the same object as DBNull.Value, so IsHNumeric79Null sees the cell
            ' as null afterwards.
            Me(Me.tableClientHistory.HNumeric79Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric80() As Decimal
            Get
                Try
                    ' Trace for an empty cell: the indexer yields DBNull, CType throws
                    ' InvalidCastException, and the Catch rethrows it as StrongTypingException
                    ' naming HNumeric80. The caller never receives a default Decimal.
                    Return CType(Me(Me.tableClientHistory.HNumeric80Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric80 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                ' ColumnChanging fires before the value is accepted, so a handler on the table can
                ' change ProposedValue or throw to veto this assignment.
                Me(Me.tableClientHistory.HNumeric80Column) = value
            End Set
        End Property

        Public Function IsHNumeric80Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric80Column)
        End Function

        Public Sub SetHNumeric80Null()
            Me(Me.tableClientHistory.HNumeric80Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric81() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric81Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric81 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric81Column) = value
            End Set
        End Property

        Public Function IsHNumeric81Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric81Column)
        End Function

        Public Sub SetHNumeric81Null()
            Me(Me.tableClientHistory.HNumeric81Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric82() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric82Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric82 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric82Column) = value
            End Set
        End Property

        Public Function IsHNumeric82Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric82Column)
        End Function

        Public Sub SetHNumeric82Null()
            Me(Me.tableClientHistory.HNumeric82Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric83() As Decimal
            Get
                Try
                    ' These accessors read only the default version. To see the value as it was
                    ' before edits, index the row with DataRowVersion.Original instead.
                    Return CType(Me(Me.tableClientHistory.HNumeric83Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric83 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric83Column) = value
            End Set
        End Property

        Public Function IsHNumeric83Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric83Column)
        End Function

        Public Sub SetHNumeric83Null()
            Me(Me.tableClientHistory.HNumeric83Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric84() As Decimal
            Get
                Try
                    ' Reading does not change RowState. Only the setter and SetHNumeric84Null mark
                    ' the row as changed.
                    Return CType(Me(Me.tableClientHistory.HNumeric84Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric84 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric84Column) = value
            End Set
        End Property

        Public Function IsHNumeric84Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric84Column)
        End Function

        Public Sub SetHNumeric84Null()
            Me(Me.tableClientHistory.HNumeric84Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric85() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric85Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric85 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric85Column) = value
            End Set
        End Property

        Public Function IsHNumeric85Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric85Column)
        End Function

        Public Sub SetHNumeric85Null()
            Me(Me.tableClientHistory.HNumeric85Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric86() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric86Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric86 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric86Column) = value
            End Set
        End Property

        Public Function IsHNumeric86Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric86Column)
        End Function

        Public Sub SetHNumeric86Null()
            Me(Me.tableClientHistory.HNumeric86Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric87() As Decimal
            Get
                Try
                    ' Failures inside the setter propagate unwrapped, such as a constraint
                    ' violation or a DataColumn type conversion error, unlike the getter's
                    ' InvalidCastException.
                    Return CType(Me(Me.tableClientHistory.HNumeric87Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric87 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric87Column) = value
            End Set
        End Property

        Public Function IsHNumeric87Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric87Column)
        End Function

        Public Sub SetHNumeric87Null()
            Me(Me.tableClientHistory.HNumeric87Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric88() As Decimal
            Get
                Try
                    ' StrongTypingException derives from DataException, so a handler for
                    ' DataException also catches these getter failures.
                    Return CType(Me(Me.tableClientHistory.HNumeric88Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric88 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric88Column) = value
            End Set
        End Property

        Public Function IsHNumeric88Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric88Column)
        End Function

        Public Sub SetHNumeric88Null()
            Me(Me.tableClientHistory.HNumeric88Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric89() As Decimal
            Get
                Try
                    ' DataRow writes are not synchronized, so setters called on the same table
                    ' from several threads need outside locking.
                    Return CType(Me(Me.tableClientHistory.HNumeric89Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric89 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric89Column) = value
            End Set
        End Property

        Public Function IsHNumeric89Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric89Column)
        End Function

        Public Sub SetHNumeric89Null()
            Me(Me.tableClientHistory.HNumeric89Column) = System.Convert.DBNull
        End Sub

        Public Property HNumeric90() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HNumeric90Column), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HNumeric90 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableClientHistory.HNumeric90Column) = value
            End Set
        End Property

        Public Function IsHNumeric90Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric90Column)
        End Function

        Public Sub SetHNumeric90Null()
            Me(Me.tableClientHistory.HNumeric90Column) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' HText41 to HText59 follow the same shape with String in place of Decimal. The getter
        ''' returns the stored text with no trimming, padding or other change.
        ''' </summary>
        Public Property HText41() As String
            Get
                Try
                    ' CType from DBNull to String also fails with InvalidCastException, so an
                    ' empty text cell throws rather than yielding Nothing or an empty string.
                    Return CType(Me(Me.tableClientHistory.HText41Column), String)
                Catch e As InvalidCastException
                    ' An empty string is a real value, distinct from DBNull. IsHText41Null returns
                    ' False for it, and the getter returns it without error.
                    Throw New StrongTypingException("Cannot get value HText41 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' If the column has a MaxLength, a longer string is rejected by the DataColumn
                ' with ArgumentException.
                Me(Me.tableClientHistory.HText41Column) = value
            End Set
        End Property

        Public Function IsHText41Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText41Column)
        End Function

        Public Sub SetHText41Null()
            Me(Me.tableClientHistory.HText41Column) = System.Convert.DBNull
        End Sub

        Public Property HText42() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText42Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText42 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText42Column) = value
            End Set
        End Property

        Public Function IsHText42Null() As Boolean
            ' Use this rather than comparing HText42 to Nothing, because the getter throws on
            ' DBNull before any comparison could run.
            Return Me.IsNull(Me.tableClientHistory.HText42Column)
        End Function

        Public Sub SetHText42Null()
            ' After this call, HText42 throws until a string is assigned again.
            Me(Me.tableClientHistory.HText42Column) = System.Convert.DBNull
        End Sub

        Public Property HText43() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText43Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText43 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Reassigning the caller's variable later does not affect the cell, since .NET
                ' strings cannot be changed in place.
                Me(Me.tableClientHistory.HText43Column) = value
            End Set
        End Property

        Public Function IsHText43Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText43Column)
        End Function

        Public Sub SetHText43Null()
            Me(Me.tableClientHistory.HText43Column) = System.Convert.DBNull
        End Sub

        Public Property HText44() As String
            Get
                Try
                    ' A common read with a fallback: If row.IsHText44Null() Then s = "" Else s =
                    ' row.HText44.
                    Return CType(Me(Me.tableClientHistory.HText44Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText44 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText44Column) = value
            End Set
        End Property

        Public Function IsHText44Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText44Column)
        End Function

        Public Sub SetHText44Null()
            Me(Me.tableClientHistory.HText44Column) = System.Convert.DBNull
        End Sub

        Public Property HText45() As String
            Get
                Try
                    ' Text is stored with its case as given. The table's CaseSensitive setting
                    ' affects only comparisons, such as unique constraints and Select filters.
                    Return CType(Me(Me.tableClientHistory.HText45Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText45 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText45Column) = value
            End Set
        End Property

        Public Function IsHText45Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText45Column)
        End Function

        Public Sub SetHText45Null()
            Me(Me.tableClientHistory.HText45Column) = System.Convert.DBNull
        End Sub

        Public Property HText46() As String
            Get
                Try
                    ' Leading and trailing spaces are kept both when storing and when reading.
                    Return CType(Me(Me.tableClientHistory.HText46Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText46 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText46Column) = value
            End Set
        End Property

        Public Function IsHText46Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText46Column)
        End Function

        Public Sub SetHText46Null()
            Me(Me.tableClientHistory.HText46Column) = System.Convert.DBNull
        End Sub

        Public Property HText47() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText47Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText47 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText47Column) = value
            End Set
        End Property

        Public Function IsHText47Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText47Column)
        End Function

        Public Sub SetHText47Null()
            Me(Me.tableClientHistory.HText47Column) = System.Convert.DBNull
        End Sub

        Public Property HText48() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText48Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText48 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText48Column) = value
            End Set
        End Property

        Public Function IsHText48Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText48Column)
        End Function

        Public Sub SetHText48Null()
            Me(Me.tableClientHistory.HText48Column) = System.Convert.DBNull
        End Sub

        Public Property HText49() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText49Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText49 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText49Column) = value
            End Set
        End Property

        Public Function IsHText49Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText49Column)
        End Function

        Public Sub SetHText49Null()
            Me(Me.tableClientHistory.HText49Column) = System.Convert.DBNull
        End Sub

        Public Property HText50() As String
            Get
                Try
                    ' A numeric-looking value such as "42" comes back as text. Any conversion to a
                    ' number is left to the caller.
                    Return CType(Me(Me.tableClientHistory.HText50Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText50 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText50Column) = value
            End Set
        End Property

        Public Function IsHText50Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText50Column)
        End Function

        Public Sub SetHText50Null()
            Me(Me.tableClientHistory.HText50Column) = System.Convert.DBNull
        End Sub

        Public Property HText51() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText51Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText51 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText51Column) = value
            End Set
        End Property

        Public Function IsHText51Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText51Column)
        End Function

        Public Sub SetHText51Null()
            Me(Me.tableClientHistory.HText51Column) = System.Convert.DBNull
        End Sub

        Public Property HText52() As String
            Get
                Try
                    ' Reading has no side effects on the row, so calling this getter inside a
                    ' ColumnChanged handler raises no further events.
                    Return CType(Me(Me.tableClientHistory.HText52Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText52 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText52Column) = value
            End Set
        End Property

        Public Function IsHText52Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText52Column)
        End Function

        Public Sub SetHText52Null()
            Me(Me.tableClientHistory.HText52Column) = System.Convert.DBNull
        End Sub

        Public Property HText53() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText53Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText53 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText53Column) = value
            End Set
        End Property

        Public Function IsHText53Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText53Column)
        End Function

        Public Sub SetHText53Null()
            Me(Me.tableClientHistory.HText53Column) = System.Convert.DBNull
        End Sub

        Public Property HText54() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText54Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText54 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText54Column) = value
            End Set
        End Property

        Public Function IsHText54Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText54Column)
        End Function

        Public Sub SetHText54Null()
            Me(Me.tableClientHistory.HText54Column) = System.Convert.DBNull
        End Sub

        Public Property HText55() As String
            Get
                Try
                    ' For Added or Detached rows there is no Original version, but this getter
                    ' reads the default version and so still returns the current text.
                    Return CType(Me(Me.tableClientHistory.HText55Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText55 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText55Column) = value
            End Set
        End Property

        Public Function IsHText55Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText55Column)
        End Function

        Public Sub SetHText55Null()
            Me(Me.tableClientHistory.HText55Column) = System.Convert.DBNull
        End Sub

        Public Property HText56() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText56Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText56 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText56Column) = value
            End Set
        End Property

        Public Function IsHText56Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText56Column)
        End Function

        Public Sub SetHText56Null()
            Me(Me.tableClientHistory.HText56Column) = System.Convert.DBNull
        End Sub

        Public Property HText57() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText57Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText57 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText57Column) = value
            End Set
        End Property

        Public Function IsHText57Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText57Column)
        End Function

        Public Sub SetHText57Null()
            Me(Me.tableClientHistory.HText57Column) = System.Convert.DBNull
        End Sub

        Public Property HText58() As String
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HText58Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText58 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableClientHistory.HText58Column) = value
            End Set
        End Property

        Public Function IsHText58Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText58Column)
        End Function

        Public Sub SetHText58Null()
            Me(Me.tableClientHistory.HText58Column) = System.Convert.DBNull
        End Sub

        Public Property HText59() As String
            Get
                Try
                    ' Trace for the text group: a cell holding "abc" returns "abc". After
                    ' SetHText59Null, IsHText59Null is True and this getter throws
                    ' StrongTypingException naming HText59.
                    Return CType(Me(Me.tableClientHistory.HText59Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value HText59 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning a string after SetHText59Null makes IsHText59Null return False again.
                Me(Me.tableClientHistory.HText59Column) = value
            End Set
        End Property

        Public Function IsHText59Null() As Boolean
            ' Like every IsXNull method above, this checks a single column, so testing a whole row
            ' for empty cells takes one call per column.
            Return Me.IsNull(Me.tableClientHistory.HText59Column)
        End Function

        Public Sub SetHText59Null()
            ' Each SetXNull clears exactly one column, so resetting every cell in this range takes
            ' one call per column.
            Me(Me.tableClientHistory.HText59Column) = System.Convert.DBNull
        End Sub

    End Class

End Class
End Namespace
