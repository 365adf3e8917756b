Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        Public Function IsCNumeric31Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric31Column)
        End Function
        
        Public Sub SetCNumeric31Null()
            Me(Me.tableConsultation.CNumeric31Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric32() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric32Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric32Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric32Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric32Column)
        End Function
        
        Public Sub SetCNumeric32Null()
            Me(Me.tableConsultation.CNumeric32Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric33() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric33Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric33Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric33Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric33Column)
        End Function
        
        Public Sub SetCNumeric33Null()
            Me(Me.tableConsultation.CNumeric33Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric34() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric34Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric34Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric34Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric34Column)
        End Function
        
        Public Sub SetCNumeric34Null()
            Me(Me.tableConsultation.CNumeric34Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric35() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric35Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric35 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric35Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric35Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric35Column)
        End Function
        
        Public Sub SetCNumeric35Null()
            Me(Me.tableConsultation.CNumeric35Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric36() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric36Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric36Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric36Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric36Column)
        End Function
        
        Public Sub SetCNumeric36Null()
            Me(Me.tableConsultation.CNumeric36Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric37() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric37Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric37Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric37Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric37Column)
        End Function
        
        Public Sub SetCNumeric37Null()
            Me(Me.tableConsultation.CNumeric37Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric38() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric38Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric38Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric38Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric38Column)
        End Function
        
        Public Sub SetCNumeric38Null()
            Me(Me.tableConsultation.CNumeric38Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric39() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric39Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric39Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric39Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric39Column)
        End Function
        
        Public Sub SetCNumeric39Null()
            Me(Me.tableConsultation.CNumeric39Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric40() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric40Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric40Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric40Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric40Column)
        End Function
        
        Public Sub SetCNumeric40Null()
            Me(Me.tableConsultation.CNumeric40Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric41() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric41Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric41 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric41Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric41Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric41Column)
        End Function
        
        Public Sub SetCNumeric41Null()
            Me(Me.tableConsultation.CNumeric41Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric42() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric42Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric42 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric42Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric42Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric42Column)
        End Function
        
        Public Sub SetCNumeric42Null()
            Me(Me.tableConsultation.CNumeric42Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric43() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric43Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric43 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric43Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric43Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric43Column)
        End Function
        
        Public Sub SetCNumeric43Null()
            Me(Me.tableConsultation.CNumeric43Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric44() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric44Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric44 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric44Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric44Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric44Column)
        End Function
        
        Public Sub SetCNumeric44Null()
            Me(Me.tableConsultation.CNumeric44Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric45() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric45Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric45 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric45Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric45Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric45Column)
        End Function
        
        Public Sub SetCNumeric45Null()
            Me(Me.tableConsultation.CNumeric45Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric46() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric46Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric46 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric46Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric46Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric46Column)
        End Function
        
        Public Sub SetCNumeric46Null()
            Me(Me.tableConsultation.CNumeric46Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric47() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric47Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric47 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric47Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric47Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric47Column)
        End Function
        
        Public Sub SetCNumeric47Null()
            Me(Me.tableConsultation.CNumeric47Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric48() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric48Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric48 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric48Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric48Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric48Column)
        End Function
        
        Public Sub SetCNumeric48Null()
            Me(Me.tableConsultation.CNumeric48Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric49() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric49Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric49 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric49Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric49Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric49Column)
        End Function
        
        Public Sub SetCNumeric49Null()
            Me(Me.tableConsultation.CNumeric49Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric50() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric50Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric50 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric50Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric50Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric50Column)
        End Function
        
        Public Sub SetCNumeric50Null()
            Me(Me.tableConsultation.CNumeric50Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric51() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric51Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric51 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric51Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric51Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric51Column)
        End Function
        
        Public Sub SetCNumeric51Null()
            Me(Me.tableConsultation.CNumeric51Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric52() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric52Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric52 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric52Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric52Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric52Column)
        End Function
        
        Public Sub SetCNumeric52Null()
            Me(Me.tableConsultation.CNumeric52Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric53() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric53Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric53 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric53Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric53Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric53Column)
        End Function
        
        Public Sub SetCNumeric53Null()
            Me(Me.tableConsultation.CNumeric53Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric54() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric54Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric54 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric54Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric54Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric54Column)
        End Function
        
        Public Sub SetCNumeric54Null()
            Me(Me.tableConsultation.CNumeric54Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric55() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric55Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric55 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric55Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric55Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric55Column)
        End Function
        
        Public Sub SetCNumeric55Null()
            Me(Me.tableConsultation.CNumeric55Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric56() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric56Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric56 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric56Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric56Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric56Column)
        End Function
        
        Public Sub SetCNumeric56Null()
            Me(Me.tableConsultation.CNumeric56Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric57() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric57Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric57 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric57Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric57Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric57Column)
        End Function
        
        Public Sub SetCNumeric57Null()
            Me(Me.tableConsultation.CNumeric57Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric58() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric58Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric58 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric58Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric58Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric58Column)
        End Function
        
        Public Sub SetCNumeric58Null()
            Me(Me.tableConsultation.CNumeric58Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric59() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric59Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric59 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric59Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric59Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric59Column)
        End Function
        
        Public Sub SetCNumeric59Null()
            Me(Me.tableConsultation.CNumeric59Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric60() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric60Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric60 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric60Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric60Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric60Column)
        End Function
        
        Public Sub SetCNumeric60Null()
            Me(Me.tableConsultation.CNumeric60Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric61() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric61Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric61 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric61Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric61Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric61Column)
        End Function
        
        Public Sub SetCNumeric61Null()
            Me(Me.tableConsultation.CNumeric61Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric62() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric62Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric62 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric62Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric62Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric62Column)
        End Function
        
        Public Sub SetCNumeric62Null()
            Me(Me.tableConsultation.CNumeric62Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric63() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric63Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric63 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric63Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric63Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric63Column)
        End Function
        
        Public Sub SetCNumeric63Null()
            Me(Me.tableConsultation.CNumeric63Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
