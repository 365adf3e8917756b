Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Public Property HBool49() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool49Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool49 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool49Column) = value
            End Set
        End Property
        
        Public Function IsHBool49Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool49Column)
        End Function
        
        Public Sub SetHBool49Null()
            Me(Me.tableClientHistory.HBool49Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool50() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool50Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool50 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool50Column) = value
            End Set
        End Property
        
        Public Function IsHBool50Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool50Column)
        End Function
        
        Public Sub SetHBool50Null()
            Me(Me.tableClientHistory.HBool50Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool51() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool51Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool51 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool51Column) = value
            End Set
        End Property
        
        Public Function IsHBool51Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool51Column)
        End Function
        
        Public Sub SetHBool51Null()
            Me(Me.tableClientHistory.HBool51Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool52() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool52Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool52 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool52Column) = value
            End Set
        End Property
        
        Public Function IsHBool52Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool52Column)
        End Function
        
        Public Sub SetHBool52Null()
            Me(Me.tableClientHistory.HBool52Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool53() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool53Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool53 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool53Column) = value
            End Set
        End Property
        
        Public Function IsHBool53Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool53Column)
        End Function
        
        Public Sub SetHBool53Null()
            Me(Me.tableClientHistory.HBool53Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool54() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool54Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool54 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool54Column) = value
            End Set
        End Property
        
        Public Function IsHBool54Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool54Column)
        End Function
        
        Public Sub SetHBool54Null()
            Me(Me.tableClientHistory.HBool54Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool55() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool55Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool55 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool55Column) = value
            End Set
        End Property
        
        Public Function IsHBool55Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool55Column)
        End Function
        
        Public Sub SetHBool55Null()
            Me(Me.tableClientHistory.HBool55Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool56() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool56Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool56 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool56Column) = value
            End Set
        End Property
        
        Public Function IsHBool56Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool56Column)
        End Function
        
        Public Sub SetHBool56Null()
            Me(Me.tableClientHistory.HBool56Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool57() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool57Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool57 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool57Column) = value
            End Set
        End Property
        
        Public Function IsHBool57Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool57Column)
        End Function
        
        Public Sub SetHBool57Null()
            Me(Me.tableClientHistory.HBool57Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool58() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool58Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool58 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool58Column) = value
            End Set
        End Property
        
        Public Function IsHBool58Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool58Column)
        End Function
        
        Public Sub SetHBool58Null()
            Me(Me.tableClientHistory.HBool58Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool59() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool59Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool59 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool59Column) = value
            End Set
        End Property
        
        Public Function IsHBool59Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool59Column)
        End Function
        
        Public Sub SetHBool59Null()
            Me(Me.tableClientHistory.HBool59Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool60() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool60Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool60 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool60Column) = value
            End Set
        End Property
        
        Public Function IsHBool60Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool60Column)
        End Function
        
        Public Sub SetHBool60Null()
            Me(Me.tableClientHistory.HBool60Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool61() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool61Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool61 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool61Column) = value
            End Set
        End Property
        
        Public Function IsHBool61Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool61Column)
        End Function
        
        Public Sub SetHBool61Null()
            Me(Me.tableClientHistory.HBool61Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool62() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool62Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool62 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool62Column) = value
            End Set
        End Property
        
        Public Function IsHBool62Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool62Column)
        End Function
        
        Public Sub SetHBool62Null()
            Me(Me.tableClientHistory.HBool62Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool63() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool63Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool63 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool63Column) = value
            End Set
        End Property
        
        Public Function IsHBool63Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool63Column)
        End Function
        
        Public Sub SetHBool63Null()
            Me(Me.tableClientHistory.HBool63Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool64() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool64Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool64 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool64Column) = value
            End Set
        End Property
        
        Public Function IsHBool64Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool64Column)
        End Function
        
        Public Sub SetHBool64Null()
            Me(Me.tableClientHistory.HBool64Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool65() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool65Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool65 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool65Column) = value
            End Set
        End Property
        
        Public Function IsHBool65Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool65Column)
        End Function
        
        Public Sub SetHBool65Null()
            Me(Me.tableClientHistory.HBool65Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool66() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool66Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool66 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool66Column) = value
            End Set
        End Property
        
        Public Function IsHBool66Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool66Column)
        End Function
        
        Public Sub SetHBool66Null()
            Me(Me.tableClientHistory.HBool66Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool67() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool67Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool67 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool67Column) = value
            End Set
        End Property
        
        Public Function IsHBool67Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool67Column)
        End Function
        
        Public Sub SetHBool67Null()
            Me(Me.tableClientHistory.HBool67Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool68() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool68Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool68 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool68Column) = value
            End Set
        End Property
        
        Public Function IsHBool68Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool68Column)
        End Function
        
        Public Sub SetHBool68Null()
            Me(Me.tableClientHistory.HBool68Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool69() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool69Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool69 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool69Column) = value
            End Set
        End Property
        
        Public Function IsHBool69Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool69Column)
        End Function
        
        Public Sub SetHBool69Null()
            Me(Me.tableClientHistory.HBool69Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool70() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool70Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool70 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool70Column) = value
            End Set
        End Property
        
        Public Function IsHBool70Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool70Column)
        End Function
        
        Public Sub SetHBool70Null()
            Me(Me.tableClientHistory.HBool70Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool71() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool71Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool71 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool71Column) = value
            End Set
        End Property
        
        Public Function IsHBool71Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool71Column)
        End Function
        
        Public Sub SetHBool71Null()
            Me(Me.tableClientHistory.HBool71Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool72() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool72Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool72 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool72Column) = value
            End Set
        End Property
        
        Public Function IsHBool72Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool72Column)
        End Function
        
        Public Sub SetHBool72Null()
            Me(Me.tableClientHistory.HBool72Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool73() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool73Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool73 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool73Column) = value
            End Set
        End Property
        
        Public Function IsHBool73Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool73Column)
        End Function
        
        Public Sub SetHBool73Null()
            Me(Me.tableClientHistory.HBool73Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool74() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool74Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool74 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool74Column) = value
            End Set
        End Property
        
        Public Function IsHBool74Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool74Column)
        End Function
        
        Public Sub SetHBool74Null()
            Me(Me.tableClientHistory.HBool74Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool75() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool75Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool75 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool75Column) = value
            End Set
        End Property
        
        Public Function IsHBool75Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool75Column)
        End Function
        
        Public Sub SetHBool75Null()
            Me(Me.tableClientHistory.HBool75Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool76() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool76Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool76 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool76Column) = value
            End Set
        End Property
        
        Public Function IsHBool76Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool76Column)
        End Function
        
        Public Sub SetHBool76Null()
            Me(Me.tableClientHistory.HBool76Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool77() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool77Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool77 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool77Column) = value
            End Set
        End Property
        
        Public Function IsHBool77Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool77Column)
        End Function
        
        Public Sub SetHBool77Null()
            Me(Me.tableClientHistory.HBool77Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool78() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool78Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool78 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool78Column) = value
            End Set
        End Property
        
        Public Function IsHBool78Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool78Column)
        End Function
        
        Public Sub SetHBool78Null()
            Me(Me.tableClientHistory.HBool78Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool79() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool79Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool79 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool79Column) = value
            End Set
        End Property
        
        Public Function IsHBool79Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool79Column)
        End Function
        
        Public Sub SetHBool79Null()
            Me(Me.tableClientHistory.HBool79Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool80() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool80Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool80 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool80Column) = value
            End Set
        End Property
        
        Public Function IsHBool80Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool80Column)
        End Function
        
        Public Sub SetHBool80Null()
            Me(Me.tableClientHistory.HBool80Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool81() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool81Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool81 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool81Column) = value
            End Set
        End Property
        
        Public Function IsHBool81Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool81Column)
        End Function
        
        Public Sub SetHBool81Null()
            Me(Me.tableClientHistory.HBool81Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool82() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool82Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool82 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool82Column) = value
            End Set
        End Property
        
        Public Function IsHBool82Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool82Column)
        End Function
        
        Public Sub SetHBool82Null()
            Me(Me.tableClientHistory.HBool82Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
