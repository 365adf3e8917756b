Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Public Property HNumeric12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric12Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric12Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric12Column)
        End Function
        
        Public Sub SetHNumeric12Null()
            Me(Me.tableClientHistory.HNumeric12Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric13Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric13Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric13Column)
        End Function
        
        Public Sub SetHNumeric13Null()
            Me(Me.tableClientHistory.HNumeric13Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric14Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric14Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric14Column)
        End Function
        
        Public Sub SetHNumeric14Null()
            Me(Me.tableClientHistory.HNumeric14Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric15 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric15Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric15Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric15Column)
        End Function
        
        Public Sub SetHNumeric15Null()
            Me(Me.tableClientHistory.HNumeric15Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric16() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric16Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric16 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric16Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric16Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric16Column)
        End Function
        
        Public Sub SetHNumeric16Null()
            Me(Me.tableClientHistory.HNumeric16Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric17 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric17Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric17Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric17Column)
        End Function
        
        Public Sub SetHNumeric17Null()
            Me(Me.tableClientHistory.HNumeric17Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric18 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric18Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric18Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric18Column)
        End Function
        
        Public Sub SetHNumeric18Null()
            Me(Me.tableClientHistory.HNumeric18Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric19 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric19Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric19Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric19Column)
        End Function
        
        Public Sub SetHNumeric19Null()
            Me(Me.tableClientHistory.HNumeric19Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric20 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric20Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric20Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric20Column)
        End Function
        
        Public Sub SetHNumeric20Null()
            Me(Me.tableClientHistory.HNumeric20Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric21() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric21Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric21 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric21Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric21Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric21Column)
        End Function
        
        Public Sub SetHNumeric21Null()
            Me(Me.tableClientHistory.HNumeric21Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric22() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric22Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric22Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric22Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric22Column)
        End Function
        
        Public Sub SetHNumeric22Null()
            Me(Me.tableClientHistory.HNumeric22Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric23Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric23Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric23Column)
        End Function
        
        Public Sub SetHNumeric23Null()
            Me(Me.tableClientHistory.HNumeric23Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric24() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric24Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric24Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric24Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric24Column)
        End Function
        
        Public Sub SetHNumeric24Null()
            Me(Me.tableClientHistory.HNumeric24Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric25Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric25Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric25Column)
        End Function
        
        Public Sub SetHNumeric25Null()
            Me(Me.tableClientHistory.HNumeric25Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric26Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric26Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric26Column)
        End Function
        
        Public Sub SetHNumeric26Null()
            Me(Me.tableClientHistory.HNumeric26Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric27Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric27Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric27Column)
        End Function
        
        Public Sub SetHNumeric27Null()
            Me(Me.tableClientHistory.HNumeric27Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric28() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric28Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric28 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric28Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric28Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric28Column)
        End Function
        
        Public Sub SetHNumeric28Null()
            Me(Me.tableClientHistory.HNumeric28Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric29() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric29Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric29Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric29Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric29Column)
        End Function
        
        Public Sub SetHNumeric29Null()
            Me(Me.tableClientHistory.HNumeric29Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric30Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric30Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric30Column)
        End Function
        
        Public Sub SetHNumeric30Null()
            Me(Me.tableClientHistory.HNumeric30Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric31() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric31Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric31Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric31Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric31Column)
        End Function
        
        Public Sub SetHNumeric31Null()
            Me(Me.tableClientHistory.HNumeric31Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric32() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric32Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric32Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric32Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric32Column)
        End Function
        
        Public Sub SetHNumeric32Null()
            Me(Me.tableClientHistory.HNumeric32Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric33() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric33Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric33Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric33Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric33Column)
        End Function
        
        Public Sub SetHNumeric33Null()
            Me(Me.tableClientHistory.HNumeric33Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric34() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric34Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric34Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric34Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric34Column)
        End Function
        
        Public Sub SetHNumeric34Null()
            Me(Me.tableClientHistory.HNumeric34Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric35() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric35Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric35 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric35Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric35Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric35Column)
        End Function
        
        Public Sub SetHNumeric35Null()
            Me(Me.tableClientHistory.HNumeric35Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric36() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric36Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric36Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric36Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric36Column)
        End Function
        
        Public Sub SetHNumeric36Null()
            Me(Me.tableClientHistory.HNumeric36Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric37() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric37Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric37Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric37Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric37Column)
        End Function
        
        Public Sub SetHNumeric37Null()
            Me(Me.tableClientHistory.HNumeric37Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric38() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric38Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric38Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric38Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric38Column)
        End Function
        
        Public Sub SetHNumeric38Null()
            Me(Me.tableClientHistory.HNumeric38Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric39() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric39Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric39Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric39Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric39Column)
        End Function
        
        Public Sub SetHNumeric39Null()
            Me(Me.tableClientHistory.HNumeric39Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric40() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric40Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric40Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric40Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric40Column)
        End Function
        
        Public Sub SetHNumeric40Null()
            Me(Me.tableClientHistory.HNumeric40Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric41() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric41Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric41 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric41Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric41Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric41Column)
        End Function
        
        Public Sub SetHNumeric41Null()
            Me(Me.tableClientHistory.HNumeric41Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric42() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric42Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric42 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric42Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric42Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric42Column)
        End Function
        
        Public Sub SetHNumeric42Null()
            Me(Me.tableClientHistory.HNumeric42Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric43() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric43Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric43 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric43Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric43Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric43Column)
        End Function
        
        Public Sub SetHNumeric43Null()
            Me(Me.tableClientHistory.HNumeric43Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
