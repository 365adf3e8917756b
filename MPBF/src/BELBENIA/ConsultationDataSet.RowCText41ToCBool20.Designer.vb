Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class ConsultationRow
        Inherits Global.System.Data.DataRow

        Public Property CText41() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText41Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText41 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText41Column) = value
            End Set
        End Property

        Public Function IsCText41Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText41Column)
        End Function

        Public Sub SetCText41Null()
            Me(Me.tableConsultation.CText41Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText42() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText42Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText42 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText42Column) = value
            End Set
        End Property

        Public Function IsCText42Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText42Column)
        End Function

        Public Sub SetCText42Null()
            Me(Me.tableConsultation.CText42Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText43() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText43Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText43 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText43Column) = value
            End Set
        End Property

        Public Function IsCText43Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText43Column)
        End Function

        Public Sub SetCText43Null()
            Me(Me.tableConsultation.CText43Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText44() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText44Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText44 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText44Column) = value
            End Set
        End Property

        Public Function IsCText44Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText44Column)
        End Function

        Public Sub SetCText44Null()
            Me(Me.tableConsultation.CText44Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText45() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText45Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText45 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText45Column) = value
            End Set
        End Property

        Public Function IsCText45Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText45Column)
        End Function

        Public Sub SetCText45Null()
            Me(Me.tableConsultation.CText45Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText46() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText46Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText46 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText46Column) = value
            End Set
        End Property

        Public Function IsCText46Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText46Column)
        End Function

        Public Sub SetCText46Null()
            Me(Me.tableConsultation.CText46Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText47() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText47Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText47 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText47Column) = value
            End Set
        End Property

        Public Function IsCText47Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText47Column)
        End Function

        Public Sub SetCText47Null()
            Me(Me.tableConsultation.CText47Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText48() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText48Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText48 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText48Column) = value
            End Set
        End Property

        Public Function IsCText48Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText48Column)
        End Function

        Public Sub SetCText48Null()
            Me(Me.tableConsultation.CText48Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText49() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText49Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText49 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText49Column) = value
            End Set
        End Property

        Public Function IsCText49Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText49Column)
        End Function

        Public Sub SetCText49Null()
            Me(Me.tableConsultation.CText49Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText50() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText50Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText50 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText50Column) = value
            End Set
        End Property

        Public Function IsCText50Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText50Column)
        End Function

        Public Sub SetCText50Null()
            Me(Me.tableConsultation.CText50Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText51() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText51Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText51 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText51Column) = value
            End Set
        End Property

        Public Function IsCText51Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText51Column)
        End Function

        Public Sub SetCText51Null()
            Me(Me.tableConsultation.CText51Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText52() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText52Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText52 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText52Column) = value
            End Set
        End Property

        Public Function IsCText52Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText52Column)
        End Function

        Public Sub SetCText52Null()
            Me(Me.tableConsultation.CText52Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText53() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText53Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText53 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText53Column) = value
            End Set
        End Property

        Public Function IsCText53Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText53Column)
        End Function

        Public Sub SetCText53Null()
            Me(Me.tableConsultation.CText53Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText54() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText54Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText54 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText54Column) = value
            End Set
        End Property

        Public Function IsCText54Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText54Column)
        End Function

        Public Sub SetCText54Null()
            Me(Me.tableConsultation.CText54Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText55() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText55Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText55 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText55Column) = value
            End Set
        End Property

        Public Function IsCText55Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText55Column)
        End Function

        Public Sub SetCText55Null()
            Me(Me.tableConsultation.CText55Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText56() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText56Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText56 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText56Column) = value
            End Set
        End Property

        Public Function IsCText56Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText56Column)
        End Function

        Public Sub SetCText56Null()
            Me(Me.tableConsultation.CText56Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText57() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText57Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText57 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText57Column) = value
            End Set
        End Property

        Public Function IsCText57Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText57Column)
        End Function

        Public Sub SetCText57Null()
            Me(Me.tableConsultation.CText57Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText58() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText58Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText58 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText58Column) = value
            End Set
        End Property

        Public Function IsCText58Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText58Column)
        End Function

        Public Sub SetCText58Null()
            Me(Me.tableConsultation.CText58Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText59() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText59Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText59 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText59Column) = value
            End Set
        End Property

        Public Function IsCText59Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText59Column)
        End Function

        Public Sub SetCText59Null()
            Me(Me.tableConsultation.CText59Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText60() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText60Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText60 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText60Column) = value
            End Set
        End Property

        Public Function IsCText60Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText60Column)
        End Function

        Public Sub SetCText60Null()
            Me(Me.tableConsultation.CText60Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText61() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText61Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText61 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText61Column) = value
            End Set
        End Property

        Public Function IsCText61Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText61Column)
        End Function

        Public Sub SetCText61Null()
            Me(Me.tableConsultation.CText61Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText62() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText62Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText62 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText62Column) = value
            End Set
        End Property

        Public Function IsCText62Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText62Column)
        End Function

        Public Sub SetCText62Null()
            Me(Me.tableConsultation.CText62Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText63() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText63Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText63 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText63Column) = value
            End Set
        End Property

        Public Function IsCText63Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText63Column)
        End Function

        Public Sub SetCText63Null()
            Me(Me.tableConsultation.CText63Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText64() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText64Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText64 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText64Column) = value
            End Set
        End Property

        Public Function IsCText64Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText64Column)
        End Function

        Public Sub SetCText64Null()
            Me(Me.tableConsultation.CText64Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CText65() As String
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CText65Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CText65 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableConsultation.CText65Column) = value
            End Set
        End Property

        Public Function IsCText65Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CText65Column)
        End Function

        Public Sub SetCText65Null()
            Me(Me.tableConsultation.CText65Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool11() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool11Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool11 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool11Column) = value
            End Set
        End Property

        Public Function IsCBool11Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool11Column)
        End Function

        Public Sub SetCBool11Null()
            Me(Me.tableConsultation.CBool11Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool12() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool12Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool12 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool12Column) = value
            End Set
        End Property

        Public Function IsCBool12Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool12Column)
        End Function

        Public Sub SetCBool12Null()
            Me(Me.tableConsultation.CBool12Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool13() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool13Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool13 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool13Column) = value
            End Set
        End Property

        Public Function IsCBool13Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool13Column)
        End Function

        Public Sub SetCBool13Null()
            Me(Me.tableConsultation.CBool13Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool14() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool14Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool14 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool14Column) = value
            End Set
        End Property

        Public Function IsCBool14Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool14Column)
        End Function

        Public Sub SetCBool14Null()
            Me(Me.tableConsultation.CBool14Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool15() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool15Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool15 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool15Column) = value
            End Set
        End Property

        Public Function IsCBool15Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool15Column)
        End Function

        Public Sub SetCBool15Null()
            Me(Me.tableConsultation.CBool15Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool16() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool16Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool16 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool16Column) = value
            End Set
        End Property

        Public Function IsCBool16Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool16Column)
        End Function

        Public Sub SetCBool16Null()
            Me(Me.tableConsultation.CBool16Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool17() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool17Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool17 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool17Column) = value
            End Set
        End Property

        Public Function IsCBool17Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool17Column)
        End Function

        Public Sub SetCBool17Null()
            Me(Me.tableConsultation.CBool17Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool18() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool18Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool18 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool18Column) = value
            End Set
        End Property

        Public Function IsCBool18Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool18Column)
        End Function

        Public Sub SetCBool18Null()
            Me(Me.tableConsultation.CBool18Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool19() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool19Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool19 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool19Column) = value
            End Set
        End Property

        Public Function IsCBool19Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool19Column)
        End Function

        Public Sub SetCBool19Null()
            Me(Me.tableConsultation.CBool19Column) = Global.System.Convert.DBNull
        End Sub

        Public Property CBool20() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableConsultation.CBool20Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CBool20 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableConsultation.CBool20Column) = value
            End Set
        End Property

        Public Function IsCBool20Null() As Boolean
            Return Me.IsNull(Me.tableConsultation.CBool20Column)
        End Function

        Public Sub SetCBool20Null()
            Me(Me.tableConsultation.CBool20Column) = Global.System.Convert.DBNull
        End Sub

    End Class

End Class
End Namespace
