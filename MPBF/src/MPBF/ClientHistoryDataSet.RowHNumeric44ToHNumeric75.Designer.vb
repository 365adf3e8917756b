Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Public Property HNumeric44() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric44Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric44 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric44Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric44Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric44Column)
        End Function
        
        Public Sub SetHNumeric44Null()
            Me(Me.tableClientHistory.HNumeric44Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric45() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric45Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric45 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric45Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric45Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric45Column)
        End Function
        
        Public Sub SetHNumeric45Null()
            Me(Me.tableClientHistory.HNumeric45Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric46() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric46Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric46 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric46Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric46Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric46Column)
        End Function
        
        Public Sub SetHNumeric46Null()
            Me(Me.tableClientHistory.HNumeric46Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric47() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric47Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric47 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric47Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric47Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric47Column)
        End Function
        
        Public Sub SetHNumeric47Null()
            Me(Me.tableClientHistory.HNumeric47Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric48() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric48Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric48 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric48Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric48Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric48Column)
        End Function
        
        Public Sub SetHNumeric48Null()
            Me(Me.tableClientHistory.HNumeric48Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric49() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric49Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric49 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric49Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric49Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric49Column)
        End Function
        
        Public Sub SetHNumeric49Null()
            Me(Me.tableClientHistory.HNumeric49Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric50() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric50Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric50 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric50Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric50Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric50Column)
        End Function
        
        Public Sub SetHNumeric50Null()
            Me(Me.tableClientHistory.HNumeric50Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric51() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric51Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric51 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric51Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric51Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric51Column)
        End Function
        
        Public Sub SetHNumeric51Null()
            Me(Me.tableClientHistory.HNumeric51Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric52() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric52Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric52 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric52Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric52Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric52Column)
        End Function
        
        Public Sub SetHNumeric52Null()
            Me(Me.tableClientHistory.HNumeric52Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric53() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric53Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric53 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric53Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric53Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric53Column)
        End Function
        
        Public Sub SetHNumeric53Null()
            Me(Me.tableClientHistory.HNumeric53Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric54() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric54Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric54 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric54Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric54Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric54Column)
        End Function
        
        Public Sub SetHNumeric54Null()
            Me(Me.tableClientHistory.HNumeric54Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric55() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric55Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric55 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric55Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric55Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric55Column)
        End Function
        
        Public Sub SetHNumeric55Null()
            Me(Me.tableClientHistory.HNumeric55Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric56() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric56Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric56 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric56Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric56Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric56Column)
        End Function
        
        Public Sub SetHNumeric56Null()
            Me(Me.tableClientHistory.HNumeric56Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric57() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric57Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric57 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric57Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric57Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric57Column)
        End Function
        
        Public Sub SetHNumeric57Null()
            Me(Me.tableClientHistory.HNumeric57Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric58() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric58Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric58 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric58Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric58Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric58Column)
        End Function
        
        Public Sub SetHNumeric58Null()
            Me(Me.tableClientHistory.HNumeric58Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric59() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric59Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric59 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric59Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric59Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric59Column)
        End Function
        
        Public Sub SetHNumeric59Null()
            Me(Me.tableClientHistory.HNumeric59Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric60() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric60Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric60 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric60Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric60Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric60Column)
        End Function
        
        Public Sub SetHNumeric60Null()
            Me(Me.tableClientHistory.HNumeric60Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric61() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric61Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric61 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric61Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric61Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric61Column)
        End Function
        
        Public Sub SetHNumeric61Null()
            Me(Me.tableClientHistory.HNumeric61Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric62() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric62Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric62 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric62Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric62Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric62Column)
        End Function
        
        Public Sub SetHNumeric62Null()
            Me(Me.tableClientHistory.HNumeric62Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric63() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric63Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric63 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric63Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric63Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric63Column)
        End Function
        
        Public Sub SetHNumeric63Null()
            Me(Me.tableClientHistory.HNumeric63Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric64() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric64Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric64 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric64Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric64Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric64Column)
        End Function
        
        Public Sub SetHNumeric64Null()
            Me(Me.tableClientHistory.HNumeric64Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric65() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric65Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric65 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric65Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric65Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric65Column)
        End Function
        
        Public Sub SetHNumeric65Null()
            Me(Me.tableClientHistory.HNumeric65Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric66() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric66Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric66 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric66Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric66Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric66Column)
        End Function
        
        Public Sub SetHNumeric66Null()
            Me(Me.tableClientHistory.HNumeric66Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric67() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric67Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric67 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric67Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric67Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric67Column)
        End Function
        
        Public Sub SetHNumeric67Null()
            Me(Me.tableClientHistory.HNumeric67Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric68() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric68Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric68 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric68Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric68Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric68Column)
        End Function
        
        Public Sub SetHNumeric68Null()
            Me(Me.tableClientHistory.HNumeric68Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric69() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric69Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric69 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric69Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric69Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric69Column)
        End Function
        
        Public Sub SetHNumeric69Null()
            Me(Me.tableClientHistory.HNumeric69Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric70() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric70Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric70 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric70Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric70Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric70Column)
        End Function
        
        Public Sub SetHNumeric70Null()
            Me(Me.tableClientHistory.HNumeric70Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric71() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric71Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric71 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric71Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric71Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric71Column)
        End Function
        
        Public Sub SetHNumeric71Null()
            Me(Me.tableClientHistory.HNumeric71Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric72() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric72Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric72 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric72Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric72Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric72Column)
        End Function
        
        Public Sub SetHNumeric72Null()
            Me(Me.tableClientHistory.HNumeric72Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric73() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric73Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric73 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric73Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric73Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric73Column)
        End Function
        
        Public Sub SetHNumeric73Null()
            Me(Me.tableClientHistory.HNumeric73Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric74() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric74Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric74 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric74Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric74Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric74Column)
        End Function
        
        Public Sub SetHNumeric74Null()
            Me(Me.tableClientHistory.HNumeric74Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric75() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric75Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric75 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric75Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric75Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric75Column)
        End Function
        
        Public Sub SetHNumeric75Null()
            Me(Me.tableClientHistory.HNumeric75Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
