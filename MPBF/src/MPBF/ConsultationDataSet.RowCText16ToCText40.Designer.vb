Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow
        
        Private tableConsultation As ConsultationDataTable
        
        Public Sub SetCText15Null()
            Me(Me.tableConsultation.CText15Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText16() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText16 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText16Column) = value
            End Set
        End Property
        
        Public Function IsCText16Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText16Column)
        End Function
        
        Public Sub SetCText16Null()
            Me(Me.tableConsultation.CText16Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText17() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText17 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText17Column) = value
            End Set
        End Property
        
        Public Function IsCText17Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText17Column)
        End Function
        
        Public Sub SetCText17Null()
            Me(Me.tableConsultation.CText17Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText18() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText18 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText18Column) = value
            End Set
        End Property
        
        Public Function IsCText18Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText18Column)
        End Function
        
        Public Sub SetCText18Null()
            Me(Me.tableConsultation.CText18Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText19() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText19 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText19Column) = value
            End Set
        End Property
        
        Public Function IsCText19Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText19Column)
        End Function
        
        Public Sub SetCText19Null()
            Me(Me.tableConsultation.CText19Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText20() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText20 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText20Column) = value
            End Set
        End Property
        
        Public Function IsCText20Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText20Column)
        End Function
        
        Public Sub SetCText20Null()
            Me(Me.tableConsultation.CText20Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool1Column) = value
            End Set
        End Property
        
        Public Function IsCBool1Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool1Column)
        End Function
        
        Public Sub SetCBool1Null()
            Me(Me.tableConsultation.CBool1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool2Column) = value
            End Set
        End Property
        
        Public Function IsCBool2Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool2Column)
        End Function
        
        Public Sub SetCBool2Null()
            Me(Me.tableConsultation.CBool2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool3() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool3Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool3Column) = value
            End Set
        End Property
        
        Public Function IsCBool3Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool3Column)
        End Function
        
        Public Sub SetCBool3Null()
            Me(Me.tableConsultation.CBool3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool4() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool4Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool4Column) = value
            End Set
        End Property
        
        Public Function IsCBool4Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool4Column)
        End Function
        
        Public Sub SetCBool4Null()
            Me(Me.tableConsultation.CBool4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool5() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool5Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool5Column) = value
            End Set
        End Property
        
        Public Function IsCBool5Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool5Column)
        End Function
        
        Public Sub SetCBool5Null()
            Me(Me.tableConsultation.CBool5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool6() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool6Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool6Column) = value
            End Set
        End Property
        
        Public Function IsCBool6Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool6Column)
        End Function
        
        Public Sub SetCBool6Null()
            Me(Me.tableConsultation.CBool6Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool7() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool7Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool7Column) = value
            End Set
        End Property
        
        Public Function IsCBool7Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool7Column)
        End Function
        
        Public Sub SetCBool7Null()
            Me(Me.tableConsultation.CBool7Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool8() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool8Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool8Column) = value
            End Set
        End Property
        
        Public Function IsCBool8Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool8Column)
        End Function
        
        Public Sub SetCBool8Null()
            Me(Me.tableConsultation.CBool8Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool9() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool9Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool9Column) = value
            End Set
        End Property
        
        Public Function IsCBool9Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool9Column)
        End Function
        
        Public Sub SetCBool9Null()
            Me(Me.tableConsultation.CBool9Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CBool10() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CBool10Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CBool10Column) = value
            End Set
        End Property
        
        Public Function IsCBool10Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool10Column)
        End Function
        
        Public Sub SetCBool10Null()
            Me(Me.tableConsultation.CBool10Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText21() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText21 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText21Column) = value
            End Set
        End Property
        
        Public Function IsCText21Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText21Column)
        End Function
        
        Public Sub SetCText21Null()
            Me(Me.tableConsultation.CText21Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText22() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText22 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText22Column) = value
            End Set
        End Property
        
        Public Function IsCText22Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText22Column)
        End Function
        
        Public Sub SetCText22Null()
            Me(Me.tableConsultation.CText22Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText23() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText23 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText23Column) = value
            End Set
        End Property
        
        Public Function IsCText23Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText23Column)
        End Function
        
        Public Sub SetCText23Null()
            Me(Me.tableConsultation.CText23Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText24() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText24 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText24Column) = value
            End Set
        End Property
        
        Public Function IsCText24Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText24Column)
        End Function
        
        Public Sub SetCText24Null()
            Me(Me.tableConsultation.CText24Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText25() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText25 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText25Column) = value
            End Set
        End Property
        
        Public Function IsCText25Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText25Column)
        End Function
        
        Public Sub SetCText25Null()
            Me(Me.tableConsultation.CText25Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText26() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText26 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText26Column) = value
            End Set
        End Property
        
        Public Function IsCText26Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText26Column)
        End Function
        
        Public Sub SetCText26Null()
            Me(Me.tableConsultation.CText26Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText27() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText27 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText27Column) = value
            End Set
        End Property
        
        Public Function IsCText27Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText27Column)
        End Function
        
        Public Sub SetCText27Null()
            Me(Me.tableConsultation.CText27Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText28() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText28 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText28Column) = value
            End Set
        End Property
        
        Public Function IsCText28Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText28Column)
        End Function
        
        Public Sub SetCText28Null()
            Me(Me.tableConsultation.CText28Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText29() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText29 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText29Column) = value
            End Set
        End Property
        
        Public Function IsCText29Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText29Column)
        End Function
        
        Public Sub SetCText29Null()
            Me(Me.tableConsultation.CText29Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText30() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText30 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText30Column) = value
            End Set
        End Property
        
        Public Function IsCText30Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText30Column)
        End Function
        
        Public Sub SetCText30Null()
            Me(Me.tableConsultation.CText30Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText31() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText31 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText31Column) = value
            End Set
        End Property
        
        Public Function IsCText31Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText31Column)
        End Function
        
        Public Sub SetCText31Null()
            Me(Me.tableConsultation.CText31Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText32() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText32Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText32 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText32Column) = value
            End Set
        End Property
        
        Public Function IsCText32Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText32Column)
        End Function
        
        Public Sub SetCText32Null()
            Me(Me.tableConsultation.CText32Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText33() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText33Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText33 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText33Column) = value
            End Set
        End Property
        
        Public Function IsCText33Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText33Column)
        End Function
        
        Public Sub SetCText33Null()
            Me(Me.tableConsultation.CText33Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText34() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText34Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText34 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText34Column) = value
            End Set
        End Property
        
        Public Function IsCText34Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText34Column)
        End Function
        
        Public Sub SetCText34Null()
            Me(Me.tableConsultation.CText34Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText35() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText35Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText35 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText35Column) = value
            End Set
        End Property
        
        Public Function IsCText35Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText35Column)
        End Function
        
        Public Sub SetCText35Null()
            Me(Me.tableConsultation.CText35Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText36() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText36Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText36 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText36Column) = value
            End Set
        End Property
        
        Public Function IsCText36Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText36Column)
        End Function
        
        Public Sub SetCText36Null()
            Me(Me.tableConsultation.CText36Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText37() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText37Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText37 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText37Column) = value
            End Set
        End Property
        
        Public Function IsCText37Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText37Column)
        End Function
        
        Public Sub SetCText37Null()
            Me(Me.tableConsultation.CText37Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText38() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText38Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText38 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText38Column) = value
            End Set
        End Property
        
        Public Function IsCText38Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText38Column)
        End Function
        
        Public Sub SetCText38Null()
            Me(Me.tableConsultation.CText38Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText39() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText39Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText39 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText39Column) = value
            End Set
        End Property
        
        Public Function IsCText39Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText39Column)
        End Function
        
        Public Sub SetCText39Null()
            Me(Me.tableConsultation.CText39Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CText40() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText40Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText40 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText40Column) = value
            End Set
        End Property
        
        Public Function IsCText40Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText40Column)
        End Function
        
        Public Sub SetCText40Null()
            Me(Me.tableConsultation.CText40Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
