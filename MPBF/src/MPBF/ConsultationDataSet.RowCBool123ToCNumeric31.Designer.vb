Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        Public Property CBool123() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool123Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool123 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool123Column) = value
            End Set
        End Property
        
        Public Function IsCBool123Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool123Column)
        End Function
        
        Public Sub SetCBool123Null()
            Me(Me.tableConsultation.CBool123Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool124() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool124Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool124 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool124Column) = value
            End Set
        End Property
        
        Public Function IsCBool124Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool124Column)
        End Function
        
        Public Sub SetCBool124Null()
            Me(Me.tableConsultation.CBool124Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool125() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool125Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool125 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool125Column) = value
            End Set
        End Property
        
        Public Function IsCBool125Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool125Column)
        End Function
        
        Public Sub SetCBool125Null()
            Me(Me.tableConsultation.CBool125Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool126() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool126Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool126 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool126Column) = value
            End Set
        End Property
        
        Public Function IsCBool126Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool126Column)
        End Function
        
        Public Sub SetCBool126Null()
            Me(Me.tableConsultation.CBool126Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool127() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool127Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool127 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool127Column) = value
            End Set
        End Property
        
        Public Function IsCBool127Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool127Column)
        End Function
        
        Public Sub SetCBool127Null()
            Me(Me.tableConsultation.CBool127Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool128() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool128Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool128 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool128Column) = value
            End Set
        End Property
        
        Public Function IsCBool128Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool128Column)
        End Function
        
        Public Sub SetCBool128Null()
            Me(Me.tableConsultation.CBool128Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool129() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool129Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool129 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool129Column) = value
            End Set
        End Property
        
        Public Function IsCBool129Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool129Column)
        End Function
        
        Public Sub SetCBool129Null()
            Me(Me.tableConsultation.CBool129Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool130() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool130Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool130 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool130Column) = value
            End Set
        End Property
        
        Public Function IsCBool130Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool130Column)
        End Function
        
        Public Sub SetCBool130Null()
            Me(Me.tableConsultation.CBool130Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool131() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool131Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool131 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool131Column) = value
            End Set
        End Property
        
        Public Function IsCBool131Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool131Column)
        End Function
        
        Public Sub SetCBool131Null()
            Me(Me.tableConsultation.CBool131Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool132() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool132Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool132 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool132Column) = value
            End Set
        End Property
        
        Public Function IsCBool132Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool132Column)
        End Function
        
        Public Sub SetCBool132Null()
            Me(Me.tableConsultation.CBool132Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool133() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool133Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool133 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool133Column) = value
            End Set
        End Property
        
        Public Function IsCBool133Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool133Column)
        End Function
        
        Public Sub SetCBool133Null()
            Me(Me.tableConsultation.CBool133Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool134() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool134Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool134 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool134Column) = value
            End Set
        End Property
        
        Public Function IsCBool134Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool134Column)
        End Function
        
        Public Sub SetCBool134Null()
            Me(Me.tableConsultation.CBool134Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool135() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool135Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool135 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool135Column) = value
            End Set
        End Property
        
        Public Function IsCBool135Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool135Column)
        End Function
        
        Public Sub SetCBool135Null()
            Me(Me.tableConsultation.CBool135Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool136() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool136Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool136 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool136Column) = value
            End Set
        End Property
        
        Public Function IsCBool136Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool136Column)
        End Function
        
        Public Sub SetCBool136Null()
            Me(Me.tableConsultation.CBool136Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool137() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool137Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool137 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool137Column) = value
            End Set
        End Property
        
        Public Function IsCBool137Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool137Column)
        End Function
        
        Public Sub SetCBool137Null()
            Me(Me.tableConsultation.CBool137Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool138() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool138Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool138 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool138Column) = value
            End Set
        End Property
        
        Public Function IsCBool138Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool138Column)
        End Function
        
        Public Sub SetCBool138Null()
            Me(Me.tableConsultation.CBool138Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool139() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool139Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool139 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool139Column) = value
            End Set
        End Property
        
        Public Function IsCBool139Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool139Column)
        End Function
        
        Public Sub SetCBool139Null()
            Me(Me.tableConsultation.CBool139Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool140() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool140Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool140 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool140Column) = value
            End Set
        End Property
        
        Public Function IsCBool140Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool140Column)
        End Function
        
        Public Sub SetCBool140Null()
            Me(Me.tableConsultation.CBool140Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric16() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric16Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric16 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric16Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric16Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric16Column)
        End Function
        
        Public Sub SetCNumeric16Null()
            Me(Me.tableConsultation.CNumeric16Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric17() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric17Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric17 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric17Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric17Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric17Column)
        End Function
        
        Public Sub SetCNumeric17Null()
            Me(Me.tableConsultation.CNumeric17Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric18() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric18Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric18 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric18Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric18Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric18Column)
        End Function
        
        Public Sub SetCNumeric18Null()
            Me(Me.tableConsultation.CNumeric18Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric19() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric19Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric19 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric19Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric19Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric19Column)
        End Function
        
        Public Sub SetCNumeric19Null()
            Me(Me.tableConsultation.CNumeric19Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric20() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric20Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric20 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric20Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric20Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric20Column)
        End Function
        
        Public Sub SetCNumeric20Null()
            Me(Me.tableConsultation.CNumeric20Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric21() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric21Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric21 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric21Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric21Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric21Column)
        End Function
        
        Public Sub SetCNumeric21Null()
            Me(Me.tableConsultation.CNumeric21Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric22() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric22Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric22Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric22Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric22Column)
        End Function
        
        Public Sub SetCNumeric22Null()
            Me(Me.tableConsultation.CNumeric22Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric23() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric23Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric23Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric23Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric23Column)
        End Function
        
        Public Sub SetCNumeric23Null()
            Me(Me.tableConsultation.CNumeric23Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric24() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric24Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric24Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric24Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric24Column)
        End Function
        
        Public Sub SetCNumeric24Null()
            Me(Me.tableConsultation.CNumeric24Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric25Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric25Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric25Column)
        End Function
        
        Public Sub SetCNumeric25Null()
            Me(Me.tableConsultation.CNumeric25Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric26() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric26Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric26Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric26Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric26Column)
        End Function
        
        Public Sub SetCNumeric26Null()
            Me(Me.tableConsultation.CNumeric26Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric27() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric27Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric27Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric27Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric27Column)
        End Function
        
        Public Sub SetCNumeric27Null()
            Me(Me.tableConsultation.CNumeric27Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric28() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric28Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric28 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric28Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric28Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric28Column)
        End Function
        
        Public Sub SetCNumeric28Null()
            Me(Me.tableConsultation.CNumeric28Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric29() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric29Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric29Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric29Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric29Column)
        End Function
        
        Public Sub SetCNumeric29Null()
            Me(Me.tableConsultation.CNumeric29Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric30() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric30Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric30Column) = value
            End Set
        End Property
        
        Public Function IsCNumeric30Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric30Column)
        End Function
        
        Public Sub SetCNumeric30Null()
            Me(Me.tableConsultation.CNumeric30Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CNumeric31() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric31Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric31Column) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
