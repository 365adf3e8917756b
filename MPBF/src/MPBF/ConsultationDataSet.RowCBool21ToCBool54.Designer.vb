Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        Public Property CBool21() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool21Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool21 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool21Column) = value
            End Set
        End Property
        
        Public Function IsCBool21Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool21Column)
        End Function
        
        Public Sub SetCBool21Null()
            Me(Me.tableConsultation.CBool21Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool22() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool22Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool22Column) = value
            End Set
        End Property
        
        Public Function IsCBool22Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool22Column)
        End Function
        
        Public Sub SetCBool22Null()
            Me(Me.tableConsultation.CBool22Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool23() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool23Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool23Column) = value
            End Set
        End Property
        
        Public Function IsCBool23Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool23Column)
        End Function
        
        Public Sub SetCBool23Null()
            Me(Me.tableConsultation.CBool23Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool24() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool24Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool24Column) = value
            End Set
        End Property
        
        Public Function IsCBool24Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool24Column)
        End Function
        
        Public Sub SetCBool24Null()
            Me(Me.tableConsultation.CBool24Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool25() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool25Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool25Column) = value
            End Set
        End Property
        
        Public Function IsCBool25Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool25Column)
        End Function
        
        Public Sub SetCBool25Null()
            Me(Me.tableConsultation.CBool25Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool26() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool26Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool26Column) = value
            End Set
        End Property
        
        Public Function IsCBool26Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool26Column)
        End Function
        
        Public Sub SetCBool26Null()
            Me(Me.tableConsultation.CBool26Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool27() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool27Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool27Column) = value
            End Set
        End Property
        
        Public Function IsCBool27Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool27Column)
        End Function
        
        Public Sub SetCBool27Null()
            Me(Me.tableConsultation.CBool27Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool28() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool28Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool28 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool28Column) = value
            End Set
        End Property
        
        Public Function IsCBool28Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool28Column)
        End Function
        
        Public Sub SetCBool28Null()
            Me(Me.tableConsultation.CBool28Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool29() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool29Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool29Column) = value
            End Set
        End Property
        
        Public Function IsCBool29Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool29Column)
        End Function
        
        Public Sub SetCBool29Null()
            Me(Me.tableConsultation.CBool29Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool30() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool30Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool30Column) = value
            End Set
        End Property
        
        Public Function IsCBool30Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool30Column)
        End Function
        
        Public Sub SetCBool30Null()
            Me(Me.tableConsultation.CBool30Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool31() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool31Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool31Column) = value
            End Set
        End Property
        
        Public Function IsCBool31Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool31Column)
        End Function
        
        Public Sub SetCBool31Null()
            Me(Me.tableConsultation.CBool31Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool32() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool32Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool32Column) = value
            End Set
        End Property
        
        Public Function IsCBool32Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool32Column)
        End Function
        
        Public Sub SetCBool32Null()
            Me(Me.tableConsultation.CBool32Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool33() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool33Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool33Column) = value
            End Set
        End Property
        
        Public Function IsCBool33Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool33Column)
        End Function
        
        Public Sub SetCBool33Null()
            Me(Me.tableConsultation.CBool33Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool34() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool34Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool34Column) = value
            End Set
        End Property
        
        Public Function IsCBool34Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool34Column)
        End Function
        
        Public Sub SetCBool34Null()
            Me(Me.tableConsultation.CBool34Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool35() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool35Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool35 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool35Column) = value
            End Set
        End Property
        
        Public Function IsCBool35Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool35Column)
        End Function
        
        Public Sub SetCBool35Null()
            Me(Me.tableConsultation.CBool35Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool36() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool36Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool36Column) = value
            End Set
        End Property
        
        Public Function IsCBool36Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool36Column)
        End Function
        
        Public Sub SetCBool36Null()
            Me(Me.tableConsultation.CBool36Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool37() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool37Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool37Column) = value
            End Set
        End Property
        
        Public Function IsCBool37Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool37Column)
        End Function
        
        Public Sub SetCBool37Null()
            Me(Me.tableConsultation.CBool37Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool38() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool38Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool38Column) = value
            End Set
        End Property
        
        Public Function IsCBool38Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool38Column)
        End Function
        
        Public Sub SetCBool38Null()
            Me(Me.tableConsultation.CBool38Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool39() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool39Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool39Column) = value
            End Set
        End Property
        
        Public Function IsCBool39Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool39Column)
        End Function
        
        Public Sub SetCBool39Null()
            Me(Me.tableConsultation.CBool39Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool40() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool40Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool40Column) = value
            End Set
        End Property
        
        Public Function IsCBool40Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool40Column)
        End Function
        
        Public Sub SetCBool40Null()
            Me(Me.tableConsultation.CBool40Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool41() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool41Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool41 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool41Column) = value
            End Set
        End Property
        
        Public Function IsCBool41Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool41Column)
        End Function
        
        Public Sub SetCBool41Null()
            Me(Me.tableConsultation.CBool41Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool42() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool42Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool42 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool42Column) = value
            End Set
        End Property
        
        Public Function IsCBool42Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool42Column)
        End Function
        
        Public Sub SetCBool42Null()
            Me(Me.tableConsultation.CBool42Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool43() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool43Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool43 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool43Column) = value
            End Set
        End Property
        
        Public Function IsCBool43Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool43Column)
        End Function
        
        Public Sub SetCBool43Null()
            Me(Me.tableConsultation.CBool43Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool44() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool44Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool44 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool44Column) = value
            End Set
        End Property
        
        Public Function IsCBool44Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool44Column)
        End Function
        
        Public Sub SetCBool44Null()
            Me(Me.tableConsultation.CBool44Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool45() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool45Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool45 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool45Column) = value
            End Set
        End Property
        
        Public Function IsCBool45Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool45Column)
        End Function
        
        Public Sub SetCBool45Null()
            Me(Me.tableConsultation.CBool45Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool46() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool46Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool46 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool46Column) = value
            End Set
        End Property
        
        Public Function IsCBool46Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool46Column)
        End Function
        
        Public Sub SetCBool46Null()
            Me(Me.tableConsultation.CBool46Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool47() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool47Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool47 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool47Column) = value
            End Set
        End Property
        
        Public Function IsCBool47Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool47Column)
        End Function
        
        Public Sub SetCBool47Null()
            Me(Me.tableConsultation.CBool47Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool48() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool48Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool48 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool48Column) = value
            End Set
        End Property
        
        Public Function IsCBool48Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool48Column)
        End Function
        
        Public Sub SetCBool48Null()
            Me(Me.tableConsultation.CBool48Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool49() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool49Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool49 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool49Column) = value
            End Set
        End Property
        
        Public Function IsCBool49Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool49Column)
        End Function
        
        Public Sub SetCBool49Null()
            Me(Me.tableConsultation.CBool49Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool50() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool50Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool50 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool50Column) = value
            End Set
        End Property
        
        Public Function IsCBool50Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool50Column)
        End Function
        
        Public Sub SetCBool50Null()
            Me(Me.tableConsultation.CBool50Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool51() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool51Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool51 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool51Column) = value
            End Set
        End Property
        
        Public Function IsCBool51Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool51Column)
        End Function
        
        Public Sub SetCBool51Null()
            Me(Me.tableConsultation.CBool51Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool52() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool52Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool52 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool52Column) = value
            End Set
        End Property
        
        Public Function IsCBool52Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool52Column)
        End Function
        
        Public Sub SetCBool52Null()
            Me(Me.tableConsultation.CBool52Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool53() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool53Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool53 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool53Column) = value
            End Set
        End Property
        
        Public Function IsCBool53Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool53Column)
        End Function
        
        Public Sub SetCBool53Null()
            Me(Me.tableConsultation.CBool53Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool54() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool54Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool54 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool54Column) = value
            End Set
        End Property
        
        Public Function IsCBool54Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool54Column)
        End Function
        
        Public Sub SetCBool54Null()
            Me(Me.tableConsultation.CBool54Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
End Namespace
