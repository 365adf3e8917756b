Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        Public Property CNumeric64() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric64Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric64 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric64Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric64Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric64Column)
        End Function
        
        Public Sub SetCNumeric64Null()
            Me(Me.tableConsultation.CNumeric64Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric65() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric65Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric65 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric65Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric65Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric65Column)
        End Function
        
        Public Sub SetCNumeric65Null()
            Me(Me.tableConsultation.CNumeric65Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric66() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric66Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric66 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric66Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric66Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric66Column)
        End Function
        
        Public Sub SetCNumeric66Null()
            Me(Me.tableConsultation.CNumeric66Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric67() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric67Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric67 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric67Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric67Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric67Column)
        End Function
        
        Public Sub SetCNumeric67Null()
            Me(Me.tableConsultation.CNumeric67Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric68() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric68Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric68 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric68Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric68Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric68Column)
        End Function
        
        Public Sub SetCNumeric68Null()
            Me(Me.tableConsultation.CNumeric68Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric69() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric69Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric69 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric69Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric69Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric69Column)
        End Function
        
        Public Sub SetCNumeric69Null()
            Me(Me.tableConsultation.CNumeric69Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric70() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric70Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric70 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric70Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric70Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric70Column)
        End Function
        
        Public Sub SetCNumeric70Null()
            Me(Me.tableConsultation.CNumeric70Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ConsultationRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ConsultationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ConsultationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ConsultationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub ConsultationRowChangeEventHandler(ByVal sender As Object, ByVal e As ConsultationRowChangeEvent)
End Class
End Namespace
