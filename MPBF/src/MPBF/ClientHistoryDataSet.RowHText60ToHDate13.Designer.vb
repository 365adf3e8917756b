Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Public Property HText60() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText60Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText60 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText60Column) = value
            End Set
        End Property
        
        Public Function IsHText60Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText60Column)
        End Function
        
        Public Sub SetHText60Null()
            Me(Me.tableClientHistory.HText60Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText61() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText61Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText61 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText61Column) = value
            End Set
        End Property
        
        Public Function IsHText61Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText61Column)
        End Function
        
        Public Sub SetHText61Null()
            Me(Me.tableClientHistory.HText61Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText62() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText62Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText62 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText62Column) = value
            End Set
        End Property
        
        Public Function IsHText62Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText62Column)
        End Function
        
        Public Sub SetHText62Null()
            Me(Me.tableClientHistory.HText62Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText63() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText63Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText63 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText63Column) = value
            End Set
        End Property
        
        Public Function IsHText63Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText63Column)
        End Function
        
        Public Sub SetHText63Null()
            Me(Me.tableClientHistory.HText63Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText64() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText64Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText64 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText64Column) = value
            End Set
        End Property
        
        Public Function IsHText64Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText64Column)
        End Function
        
        Public Sub SetHText64Null()
            Me(Me.tableClientHistory.HText64Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText65() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText65Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText65 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText65Column) = value
            End Set
        End Property
        
        Public Function IsHText65Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText65Column)
        End Function
        
        Public Sub SetHText65Null()
            Me(Me.tableClientHistory.HText65Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText66() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText66Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText66 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText66Column) = value
            End Set
        End Property
        
        Public Function IsHText66Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText66Column)
        End Function
        
        Public Sub SetHText66Null()
            Me(Me.tableClientHistory.HText66Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText67() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText67Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText67 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText67Column) = value
            End Set
        End Property
        
        Public Function IsHText67Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText67Column)
        End Function
        
        Public Sub SetHText67Null()
            Me(Me.tableClientHistory.HText67Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText68() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText68Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText68 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText68Column) = value
            End Set
        End Property
        
        Public Function IsHText68Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText68Column)
        End Function
        
        Public Sub SetHText68Null()
            Me(Me.tableClientHistory.HText68Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText69() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText69Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText69 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText69Column) = value
            End Set
        End Property
        
        Public Function IsHText69Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText69Column)
        End Function
        
        Public Sub SetHText69Null()
            Me(Me.tableClientHistory.HText69Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText70() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText70Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText70 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText70Column) = value
            End Set
        End Property
        
        Public Function IsHText70Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText70Column)
        End Function
        
        Public Sub SetHText70Null()
            Me(Me.tableClientHistory.HText70Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText71() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText71Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText71 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText71Column) = value
            End Set
        End Property
        
        Public Function IsHText71Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText71Column)
        End Function
        
        Public Sub SetHText71Null()
            Me(Me.tableClientHistory.HText71Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText72() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText72Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText72 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText72Column) = value
            End Set
        End Property
        
        Public Function IsHText72Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText72Column)
        End Function
        
        Public Sub SetHText72Null()
            Me(Me.tableClientHistory.HText72Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText73() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText73Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText73 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText73Column) = value
            End Set
        End Property
        
        Public Function IsHText73Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText73Column)
        End Function
        
        Public Sub SetHText73Null()
            Me(Me.tableClientHistory.HText73Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText74() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText74Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText74 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText74Column) = value
            End Set
        End Property
        
        Public Function IsHText74Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText74Column)
        End Function
        
        Public Sub SetHText74Null()
            Me(Me.tableClientHistory.HText74Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText75() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText75Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText75 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText75Column) = value
            End Set
        End Property
        
        Public Function IsHText75Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText75Column)
        End Function
        
        Public Sub SetHText75Null()
            Me(Me.tableClientHistory.HText75Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText76() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText76Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText76 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText76Column) = value
            End Set
        End Property
        
        Public Function IsHText76Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText76Column)
        End Function
        
        Public Sub SetHText76Null()
            Me(Me.tableClientHistory.HText76Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText77() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText77Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText77 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText77Column) = value
            End Set
        End Property
        
        Public Function IsHText77Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText77Column)
        End Function
        
        Public Sub SetHText77Null()
            Me(Me.tableClientHistory.HText77Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText78() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText78Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText78 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText78Column) = value
            End Set
        End Property
        
        Public Function IsHText78Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText78Column)
        End Function
        
        Public Sub SetHText78Null()
            Me(Me.tableClientHistory.HText78Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText79() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText79Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText79 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText79Column) = value
            End Set
        End Property
        
        Public Function IsHText79Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText79Column)
        End Function
        
        Public Sub SetHText79Null()
            Me(Me.tableClientHistory.HText79Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText80() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText80Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText80 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText80Column) = value
            End Set
        End Property
        
        Public Function IsHText80Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText80Column)
        End Function
        
        Public Sub SetHText80Null()
            Me(Me.tableClientHistory.HText80Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate1Column) = value
            End Set
        End Property
        
        Public Function IsHDate1Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate1Column)
        End Function
        
        Public Sub SetHDate1Null()
            Me(Me.tableClientHistory.HDate1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate2() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate2Column) = value
            End Set
        End Property
        
        Public Function IsHDate2Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate2Column)
        End Function
        
        Public Sub SetHDate2Null()
            Me(Me.tableClientHistory.HDate2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate3() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate3Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate3Column) = value
            End Set
        End Property
        
        Public Function IsHDate3Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate3Column)
        End Function
        
        Public Sub SetHDate3Null()
            Me(Me.tableClientHistory.HDate3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate4() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate4Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate4Column) = value
            End Set
        End Property
        
        Public Function IsHDate4Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate4Column)
        End Function
        
        Public Sub SetHDate4Null()
            Me(Me.tableClientHistory.HDate4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate5() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate5Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate5Column) = value
            End Set
        End Property
        
        Public Function IsHDate5Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate5Column)
        End Function
        
        Public Sub SetHDate5Null()
            Me(Me.tableClientHistory.HDate5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate6() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate6Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate6Column) = value
            End Set
        End Property
        
        Public Function IsHDate6Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate6Column)
        End Function
        
        Public Sub SetHDate6Null()
            Me(Me.tableClientHistory.HDate6Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate7() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate7Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate7Column) = value
            End Set
        End Property
        
        Public Function IsHDate7Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate7Column)
        End Function
        
        Public Sub SetHDate7Null()
            Me(Me.tableClientHistory.HDate7Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate8() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate8Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate8Column) = value
            End Set
        End Property
        
        Public Function IsHDate8Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate8Column)
        End Function
        
        Public Sub SetHDate8Null()
            Me(Me.tableClientHistory.HDate8Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate9() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate9Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate9Column) = value
            End Set
        End Property
        
        Public Function IsHDate9Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate9Column)
        End Function
        
        Public Sub SetHDate9Null()
            Me(Me.tableClientHistory.HDate9Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate10() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate10Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate10Column) = value
            End Set
        End Property
        
        Public Function IsHDate10Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate10Column)
        End Function
        
        Public Sub SetHDate10Null()
            Me(Me.tableClientHistory.HDate10Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate11() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate11Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate11Column) = value
            End Set
        End Property
        
        Public Function IsHDate11Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate11Column)
        End Function
        
        Public Sub SetHDate11Null()
            Me(Me.tableClientHistory.HDate11Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate12() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate12Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate12Column) = value
            End Set
        End Property
        
        Public Function IsHDate12Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate12Column)
        End Function
        
        Public Sub SetHDate12Null()
            Me(Me.tableClientHistory.HDate12Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HDate13() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HDate13Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HDate13Column) = value
            End Set
        End Property
        
        Public Function IsHDate13Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate13Column)
        End Function
        
        Public Sub SetHDate13Null()
            Me(Me.tableClientHistory.HDate13Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
