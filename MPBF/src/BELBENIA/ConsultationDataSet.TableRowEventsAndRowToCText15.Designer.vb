Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ConsultationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ConsultationRowChangedEvent) Is Nothing) Then
                RaiseEvent ConsultationRowChanged(Me, New ConsultationRowChangeEvent(CType(e.Row,ConsultationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ConsultationRowChangingEvent) Is Nothing) Then
                RaiseEvent ConsultationRowChanging(Me, New ConsultationRowChangeEvent(CType(e.Row,ConsultationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ConsultationRowDeletedEvent) Is Nothing) Then
                RaiseEvent ConsultationRowDeleted(Me, New ConsultationRowChangeEvent(CType(e.Row,ConsultationRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ConsultationRowDeletingEvent) Is Nothing) Then
                RaiseEvent ConsultationRowDeleting(Me, New ConsultationRowChangeEvent(CType(e.Row,ConsultationRow), e.Action))
            End If
        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow


        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableConsultation = CType(Me.Table,ConsultationDataTable)
        End Sub

        Public Property ConsultationGUID() As System.Guid
            Get
                Return CType(Me(Me.tableConsultation.ConsultationGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableConsultation.ConsultationGUIDColumn) = value
            End Set
        End Property

        Public Function IsConsultationGUIDNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.ConsultationGUIDColumn)
        End Function

        Public Property AppointmentGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.AppointmentGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value AppointmentGUID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.AppointmentGUIDColumn) = value
            End Set
        End Property

        Public Function IsAppointmentGUIDNull() As Boolean
            Return Me.IsNull(Me.tableConsultation.AppointmentGUIDColumn)
        End Function

        Public Sub SetAppointmentGUIDNull()
            Me(Me.tableConsultation.AppointmentGUIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric1Column) = value
            End Set
        End Property

        Public Function IsCNumeric1Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric1Column)
        End Function

        Public Sub SetCNumeric1Null()
            Me(Me.tableConsultation.CNumeric1Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric2Column) = value
            End Set
        End Property

        Public Function IsCNumeric2Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric2Column)
        End Function

        Public Sub SetCNumeric2Null()
            Me(Me.tableConsultation.CNumeric2Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric3Column) = value
            End Set
        End Property

        Public Function IsCNumeric3Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric3Column)
        End Function

        Public Sub SetCNumeric3Null()
            Me(Me.tableConsultation.CNumeric3Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric4Column) = value
            End Set
        End Property

        Public Function IsCNumeric4Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric4Column)
        End Function

        Public Sub SetCNumeric4Null()
            Me(Me.tableConsultation.CNumeric4Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric5Column) = value
            End Set
        End Property

        Public Function IsCNumeric5Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric5Column)
        End Function

        Public Sub SetCNumeric5Null()
            Me(Me.tableConsultation.CNumeric5Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric6() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric6Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric6Column) = value
            End Set
        End Property

        Public Function IsCNumeric6Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric6Column)
        End Function

        Public Sub SetCNumeric6Null()
            Me(Me.tableConsultation.CNumeric6Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric7() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric7Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric7Column) = value
            End Set
        End Property

        Public Function IsCNumeric7Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric7Column)
        End Function

        Public Sub SetCNumeric7Null()
            Me(Me.tableConsultation.CNumeric7Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric8() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric8Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric8Column) = value
            End Set
        End Property

        Public Function IsCNumeric8Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric8Column)
        End Function

        Public Sub SetCNumeric8Null()
            Me(Me.tableConsultation.CNumeric8Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric9() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric9Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric9Column) = value
            End Set
        End Property

        Public Function IsCNumeric9Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric9Column)
        End Function

        Public Sub SetCNumeric9Null()
            Me(Me.tableConsultation.CNumeric9Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric10() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric10Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric10Column) = value
            End Set
        End Property

        Public Function IsCNumeric10Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric10Column)
        End Function

        Public Sub SetCNumeric10Null()
            Me(Me.tableConsultation.CNumeric10Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric11() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric11Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric11Column) = value
            End Set
        End Property

        Public Function IsCNumeric11Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric11Column)
        End Function

        Public Sub SetCNumeric11Null()
            Me(Me.tableConsultation.CNumeric11Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric12() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric12Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric12Column) = value
            End Set
        End Property

        Public Function IsCNumeric12Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric12Column)
        End Function

        Public Sub SetCNumeric12Null()
            Me(Me.tableConsultation.CNumeric12Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric13() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric13Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric13Column) = value
            End Set
        End Property

        Public Function IsCNumeric13Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric13Column)
        End Function

        Public Sub SetCNumeric13Null()
            Me(Me.tableConsultation.CNumeric13Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric14() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric14Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric14Column) = value
            End Set
        End Property

        Public Function IsCNumeric14Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric14Column)
        End Function

        Public Sub SetCNumeric14Null()
            Me(Me.tableConsultation.CNumeric14Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CNumeric15() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CNumeric15Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CNumeric15 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CNumeric15Column) = value
            End Set
        End Property

        Public Function IsCNumeric15Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CNumeric15Column)
        End Function

        Public Sub SetCNumeric15Null()
            Me(Me.tableConsultation.CNumeric15Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText1() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText1Column) = value
            End Set
        End Property

        Public Function IsCText1Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText1Column)
        End Function

        Public Sub SetCText1Null()
            Me(Me.tableConsultation.CText1Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText2() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText2Column) = value
            End Set
        End Property

        Public Function IsCText2Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText2Column)
        End Function

        Public Sub SetCText2Null()
            Me(Me.tableConsultation.CText2Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText3() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText3Column) = value
            End Set
        End Property

        Public Function IsCText3Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText3Column)
        End Function

        Public Sub SetCText3Null()
            Me(Me.tableConsultation.CText3Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText4() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText4Column) = value
            End Set
        End Property

        Public Function IsCText4Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText4Column)
        End Function

        Public Sub SetCText4Null()
            Me(Me.tableConsultation.CText4Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText5() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText5Column) = value
            End Set
        End Property

        Public Function IsCText5Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText5Column)
        End Function

        Public Sub SetCText5Null()
            Me(Me.tableConsultation.CText5Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText6() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText6Column) = value
            End Set
        End Property

        Public Function IsCText6Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText6Column)
        End Function

        Public Sub SetCText6Null()
            Me(Me.tableConsultation.CText6Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText7() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText7 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText7Column) = value
            End Set
        End Property

        Public Function IsCText7Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText7Column)
        End Function

        Public Sub SetCText7Null()
            Me(Me.tableConsultation.CText7Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText8() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText8Column) = value
            End Set
        End Property

        Public Function IsCText8Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText8Column)
        End Function

        Public Sub SetCText8Null()
            Me(Me.tableConsultation.CText8Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText9() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText9Column) = value
            End Set
        End Property

        Public Function IsCText9Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText9Column)
        End Function

        Public Sub SetCText9Null()
            Me(Me.tableConsultation.CText9Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText10() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText10Column) = value
            End Set
        End Property

        Public Function IsCText10Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText10Column)
        End Function

        Public Sub SetCText10Null()
            Me(Me.tableConsultation.CText10Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText11() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText11Column) = value
            End Set
        End Property

        Public Function IsCText11Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText11Column)
        End Function

        Public Sub SetCText11Null()
            Me(Me.tableConsultation.CText11Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText12() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText12Column) = value
            End Set
        End Property

        Public Function IsCText12Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText12Column)
        End Function

        Public Sub SetCText12Null()
            Me(Me.tableConsultation.CText12Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText13() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText13Column) = value
            End Set
        End Property

        Public Function IsCText13Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText13Column)
        End Function

        Public Sub SetCText13Null()
            Me(Me.tableConsultation.CText13Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText14() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText14Column) = value
            End Set
        End Property

        Public Function IsCText14Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText14Column)
        End Function

        Public Sub SetCText14Null()
            Me(Me.tableConsultation.CText14Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText15() As String
            Get
                Try 
                    Return CType(Me(Me.tableConsultation.CText15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText15 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableConsultation.CText15Column) = value
            End Set
        End Property

        Public Function IsCText15Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText15Column)
        End Function

    End Class

End Class
End Namespace
