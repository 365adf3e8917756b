Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Public Sub SetHText20Null()
            Me(Me.tableClientHistory.HText20Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText21() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText21 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText21Column) = value
            End Set
        End Property
        
        Public Function IsHText21Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText21Column)
        End Function
        
        Public Sub SetHText21Null()
            Me(Me.tableClientHistory.HText21Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText22() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText22Column) = value
            End Set
        End Property
        
        Public Function IsHText22Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText22Column)
        End Function
        
        Public Sub SetHText22Null()
            Me(Me.tableClientHistory.HText22Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText23() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText23Column) = value
            End Set
        End Property
        
        Public Function IsHText23Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText23Column)
        End Function
        
        Public Sub SetHText23Null()
            Me(Me.tableClientHistory.HText23Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText24() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText24Column) = value
            End Set
        End Property
        
        Public Function IsHText24Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText24Column)
        End Function
        
        Public Sub SetHText24Null()
            Me(Me.tableClientHistory.HText24Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText25() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText25Column) = value
            End Set
        End Property
        
        Public Function IsHText25Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText25Column)
        End Function
        
        Public Sub SetHText25Null()
            Me(Me.tableClientHistory.HText25Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText26() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText26Column) = value
            End Set
        End Property
        
        Public Function IsHText26Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText26Column)
        End Function
        
        Public Sub SetHText26Null()
            Me(Me.tableClientHistory.HText26Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText27() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText27Column) = value
            End Set
        End Property
        
        Public Function IsHText27Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText27Column)
        End Function
        
        Public Sub SetHText27Null()
            Me(Me.tableClientHistory.HText27Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText28() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText28 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText28Column) = value
            End Set
        End Property
        
        Public Function IsHText28Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText28Column)
        End Function
        
        Public Sub SetHText28Null()
            Me(Me.tableClientHistory.HText28Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText29() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText29Column) = value
            End Set
        End Property
        
        Public Function IsHText29Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText29Column)
        End Function
        
        Public Sub SetHText29Null()
            Me(Me.tableClientHistory.HText29Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText30() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText30Column) = value
            End Set
        End Property
        
        Public Function IsHText30Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText30Column)
        End Function
        
        Public Sub SetHText30Null()
            Me(Me.tableClientHistory.HText30Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText31() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText31Column) = value
            End Set
        End Property
        
        Public Function IsHText31Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText31Column)
        End Function
        
        Public Sub SetHText31Null()
            Me(Me.tableClientHistory.HText31Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText32() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText32Column) = value
            End Set
        End Property
        
        Public Function IsHText32Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText32Column)
        End Function
        
        Public Sub SetHText32Null()
            Me(Me.tableClientHistory.HText32Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText33() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText33Column) = value
            End Set
        End Property
        
        Public Function IsHText33Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText33Column)
        End Function
        
        Public Sub SetHText33Null()
            Me(Me.tableClientHistory.HText33Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText34() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText34Column) = value
            End Set
        End Property
        
        Public Function IsHText34Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText34Column)
        End Function
        
        Public Sub SetHText34Null()
            Me(Me.tableClientHistory.HText34Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText35() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText35 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText35Column) = value
            End Set
        End Property
        
        Public Function IsHText35Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText35Column)
        End Function
        
        Public Sub SetHText35Null()
            Me(Me.tableClientHistory.HText35Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText36() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText36Column) = value
            End Set
        End Property
        
        Public Function IsHText36Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText36Column)
        End Function
        
        Public Sub SetHText36Null()
            Me(Me.tableClientHistory.HText36Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText37() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText37Column) = value
            End Set
        End Property
        
        Public Function IsHText37Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText37Column)
        End Function
        
        Public Sub SetHText37Null()
            Me(Me.tableClientHistory.HText37Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText38() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText38Column) = value
            End Set
        End Property
        
        Public Function IsHText38Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText38Column)
        End Function
        
        Public Sub SetHText38Null()
            Me(Me.tableClientHistory.HText38Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText39() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText39Column) = value
            End Set
        End Property
        
        Public Function IsHText39Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText39Column)
        End Function
        
        Public Sub SetHText39Null()
            Me(Me.tableClientHistory.HText39Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText40() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText40Column) = value
            End Set
        End Property
        
        Public Function IsHText40Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText40Column)
        End Function
        
        Public Sub SetHText40Null()
            Me(Me.tableClientHistory.HText40Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool1Column) = value
            End Set
        End Property
        
        Public Function IsHBool1Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool1Column)
        End Function
        
        Public Sub SetHBool1Null()
            Me(Me.tableClientHistory.HBool1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool2Column) = value
            End Set
        End Property
        
        Public Function IsHBool2Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool2Column)
        End Function
        
        Public Sub SetHBool2Null()
            Me(Me.tableClientHistory.HBool2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool3() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool3Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool3Column) = value
            End Set
        End Property
        
        Public Function IsHBool3Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool3Column)
        End Function
        
        Public Sub SetHBool3Null()
            Me(Me.tableClientHistory.HBool3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool4() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool4Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool4Column) = value
            End Set
        End Property
        
        Public Function IsHBool4Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool4Column)
        End Function
        
        Public Sub SetHBool4Null()
            Me(Me.tableClientHistory.HBool4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool5() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool5Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool5Column) = value
            End Set
        End Property
        
        Public Function IsHBool5Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool5Column)
        End Function
        
        Public Sub SetHBool5Null()
            Me(Me.tableClientHistory.HBool5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool6() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool6Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool6Column) = value
            End Set
        End Property
        
        Public Function IsHBool6Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool6Column)
        End Function
        
        Public Sub SetHBool6Null()
            Me(Me.tableClientHistory.HBool6Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool7() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool7Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool7Column) = value
            End Set
        End Property
        
        Public Function IsHBool7Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool7Column)
        End Function
        
        Public Sub SetHBool7Null()
            Me(Me.tableClientHistory.HBool7Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool8() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool8Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool8Column) = value
            End Set
        End Property
        
        Public Function IsHBool8Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool8Column)
        End Function
        
        Public Sub SetHBool8Null()
            Me(Me.tableClientHistory.HBool8Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool9() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool9Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool9Column) = value
            End Set
        End Property
        
        Public Function IsHBool9Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool9Column)
        End Function
        
        Public Sub SetHBool9Null()
            Me(Me.tableClientHistory.HBool9Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool10() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool10Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool10Column) = value
            End Set
        End Property
        
        Public Function IsHBool10Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool10Column)
        End Function
        
        Public Sub SetHBool10Null()
            Me(Me.tableClientHistory.HBool10Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool11() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool11Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool11Column) = value
            End Set
        End Property
        
        Public Function IsHBool11Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool11Column)
        End Function
        
        Public Sub SetHBool11Null()
            Me(Me.tableClientHistory.HBool11Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool12() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool12Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool12Column) = value
            End Set
        End Property
        
        Public Function IsHBool12Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool12Column)
        End Function
        
        Public Sub SetHBool12Null()
            Me(Me.tableClientHistory.HBool12Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool13() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool13Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool13Column) = value
            End Set
        End Property
        
        Public Function IsHBool13Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool13Column)
        End Function
        
        Public Sub SetHBool13Null()
            Me(Me.tableClientHistory.HBool13Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HBool14() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HBool14Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HBool14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HBool14Column) = value
            End Set
        End Property
        
        Public Function IsHBool14Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HBool14Column)
        End Function
        
        Public Sub SetHBool14Null()
            Me(Me.tableClientHistory.HBool14Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
