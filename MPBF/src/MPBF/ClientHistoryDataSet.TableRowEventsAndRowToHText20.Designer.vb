Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ClientHistoryRowChangedEvent) Is Nothing) Then
                RaiseEvent ClientHistoryRowChanged(Me, New ClientHistoryRowChangeEvent(CType(e.Row,ClientHistoryRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ClientHistoryRowChangingEvent) Is Nothing) Then
                RaiseEvent ClientHistoryRowChanging(Me, New ClientHistoryRowChangeEvent(CType(e.Row,ClientHistoryRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ClientHistoryRowDeletedEvent) Is Nothing) Then
                RaiseEvent ClientHistoryRowDeleted(Me, New ClientHistoryRowChangeEvent(CType(e.Row,ClientHistoryRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ClientHistoryRowDeletingEvent) Is Nothing) Then
                RaiseEvent ClientHistoryRowDeleting(Me, New ClientHistoryRowChangeEvent(CType(e.Row,ClientHistoryRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableClientHistory As ClientHistoryDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableClientHistory = CType(Me.Table,ClientHistoryDataTable)
        End Sub
        
        Public Property ClientHistoryGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableClientHistory.ClientHistoryGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableClientHistory.ClientHistoryGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientHistoryGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientHistory.ClientHistoryGUIDColumn)
        End Function
        
        Public Property ClientGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.ClientGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ClientGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.ClientGUIDColumn) = value
            End Set
        End Property
        
        Public Function IsClientGUIDNull() As Boolean
            Return Me.IsNull(Me.tableClientHistory.ClientGUIDColumn)
        End Function
        
        Public Sub SetClientGUIDNull()
            Me(Me.tableClientHistory.ClientGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric1Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric1Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric1Column)
        End Function
        
        Public Sub SetHNumeric1Null()
            Me(Me.tableClientHistory.HNumeric1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric2Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric2Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric2Column)
        End Function
        
        Public Sub SetHNumeric2Null()
            Me(Me.tableClientHistory.HNumeric2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric3Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric3Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric3Column)
        End Function
        
        Public Sub SetHNumeric3Null()
            Me(Me.tableClientHistory.HNumeric3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric4Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric4Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric4Column)
        End Function
        
        Public Sub SetHNumeric4Null()
            Me(Me.tableClientHistory.HNumeric4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric5Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric5Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric5Column)
        End Function
        
        Public Sub SetHNumeric5Null()
            Me(Me.tableClientHistory.HNumeric5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric6Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric6Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric6Column)
        End Function
        
        Public Sub SetHNumeric6Null()
            Me(Me.tableClientHistory.HNumeric6Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric7Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric7Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric7Column)
        End Function
        
        Public Sub SetHNumeric7Null()
            Me(Me.tableClientHistory.HNumeric7Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric8Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric8Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric8Column)
        End Function
        
        Public Sub SetHNumeric8Null()
            Me(Me.tableClientHistory.HNumeric8Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric9Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric9Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric9Column)
        End Function
        
        Public Sub SetHNumeric9Null()
            Me(Me.tableClientHistory.HNumeric9Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HNumeric10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HNumeric10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HNumeric10Column) = value
            End Set
        End Property
        
        Public Function IsHNumeric10Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HNumeric10Column)
        End Function
        
        Public Sub SetHNumeric10Null()
            Me(Me.tableClientHistory.HNumeric10Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText1() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText1Column) = value
            End Set
        End Property
        
        Public Function IsHText1Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText1Column)
        End Function
        
        Public Sub SetHText1Null()
            Me(Me.tableClientHistory.HText1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText2() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText2Column) = value
            End Set
        End Property
        
        Public Function IsHText2Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText2Column)
        End Function
        
        Public Sub SetHText2Null()
            Me(Me.tableClientHistory.HText2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText3() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText3Column) = value
            End Set
        End Property
        
        Public Function IsHText3Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText3Column)
        End Function
        
        Public Sub SetHText3Null()
            Me(Me.tableClientHistory.HText3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText4() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText4Column) = value
            End Set
        End Property
        
        Public Function IsHText4Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText4Column)
        End Function
        
        Public Sub SetHText4Null()
            Me(Me.tableClientHistory.HText4Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText5() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText5Column) = value
            End Set
        End Property
        
        Public Function IsHText5Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText5Column)
        End Function
        
        Public Sub SetHText5Null()
            Me(Me.tableClientHistory.HText5Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText6() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText6Column) = value
            End Set
        End Property
        
        Public Function IsHText6Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText6Column)
        End Function
        
        Public Sub SetHText6Null()
            Me(Me.tableClientHistory.HText6Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText7() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText7Column) = value
            End Set
        End Property
        
        Public Function IsHText7Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText7Column)
        End Function
        
        Public Sub SetHText7Null()
            Me(Me.tableClientHistory.HText7Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText8() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText8Column) = value
            End Set
        End Property
        
        Public Function IsHText8Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText8Column)
        End Function
        
        Public Sub SetHText8Null()
            Me(Me.tableClientHistory.HText8Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText9() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText9Column) = value
            End Set
        End Property
        
        Public Function IsHText9Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText9Column)
        End Function
        
        Public Sub SetHText9Null()
            Me(Me.tableClientHistory.HText9Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText10() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText10Column) = value
            End Set
        End Property
        
        Public Function IsHText10Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText10Column)
        End Function
        
        Public Sub SetHText10Null()
            Me(Me.tableClientHistory.HText10Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText11() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText11Column) = value
            End Set
        End Property
        
        Public Function IsHText11Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText11Column)
        End Function
        
        Public Sub SetHText11Null()
            Me(Me.tableClientHistory.HText11Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText12() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText12Column) = value
            End Set
        End Property
        
        Public Function IsHText12Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText12Column)
        End Function
        
        Public Sub SetHText12Null()
            Me(Me.tableClientHistory.HText12Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText13() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText13Column) = value
            End Set
        End Property
        
        Public Function IsHText13Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText13Column)
        End Function
        
        Public Sub SetHText13Null()
            Me(Me.tableClientHistory.HText13Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText14() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText14Column) = value
            End Set
        End Property
        
        Public Function IsHText14Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText14Column)
        End Function
        
        Public Sub SetHText14Null()
            Me(Me.tableClientHistory.HText14Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText15() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText15 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText15Column) = value
            End Set
        End Property
        
        Public Function IsHText15Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText15Column)
        End Function
        
        Public Sub SetHText15Null()
            Me(Me.tableClientHistory.HText15Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText16() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText16 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText16Column) = value
            End Set
        End Property
        
        Public Function IsHText16Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText16Column)
        End Function
        
        Public Sub SetHText16Null()
            Me(Me.tableClientHistory.HText16Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText17() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText17 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText17Column) = value
            End Set
        End Property
        
        Public Function IsHText17Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText17Column)
        End Function
        
        Public Sub SetHText17Null()
            Me(Me.tableClientHistory.HText17Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText18() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText18 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText18Column) = value
            End Set
        End Property
        
        Public Function IsHText18Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText18Column)
        End Function
        
        Public Sub SetHText18Null()
            Me(Me.tableClientHistory.HText18Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText19() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText19 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText19Column) = value
            End Set
        End Property
        
        Public Function IsHText19Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText19Column)
        End Function
        
        Public Sub SetHText19Null()
            Me(Me.tableClientHistory.HText19Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property HText20() As String
            Get
                Try 
                    Return CType(Me(Me.tableClientHistory.HText20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HText20 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClientHistory.HText20Column) = value
            End Set
        End Property
        
        Public Function IsHText20Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HText20Column)
        End Function
        
    End Class
    
End Class
End Namespace
