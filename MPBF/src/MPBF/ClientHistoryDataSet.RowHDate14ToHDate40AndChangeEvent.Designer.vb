Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class ClientHistoryRow
        Inherits Global.System.Data.DataRow

        Public Property HDate14() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate14Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate14 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate14Column) = value
            End Set
        End Property

        Public Function IsHDate14Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate14Column)
        End Function

        Public Sub SetHDate14Null()
            Me(Me.tableClientHistory.HDate14Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate15() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate15Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate15 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate15Column) = value
            End Set
        End Property

        Public Function IsHDate15Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate15Column)
        End Function

        Public Sub SetHDate15Null()
            Me(Me.tableClientHistory.HDate15Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate16() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate16Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate16 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate16Column) = value
            End Set
        End Property

        Public Function IsHDate16Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate16Column)
        End Function

        Public Sub SetHDate16Null()
            Me(Me.tableClientHistory.HDate16Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate17() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate17Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate17 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate17Column) = value
            End Set
        End Property

        Public Function IsHDate17Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate17Column)
        End Function

        Public Sub SetHDate17Null()
            Me(Me.tableClientHistory.HDate17Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate18() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate18Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate18 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate18Column) = value
            End Set
        End Property

        Public Function IsHDate18Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate18Column)
        End Function

        Public Sub SetHDate18Null()
            Me(Me.tableClientHistory.HDate18Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate19() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate19Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate19 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate19Column) = value
            End Set
        End Property

        Public Function IsHDate19Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate19Column)
        End Function

        Public Sub SetHDate19Null()
            Me(Me.tableClientHistory.HDate19Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate20() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate20Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate20 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate20Column) = value
            End Set
        End Property

        Public Function IsHDate20Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate20Column)
        End Function

        Public Sub SetHDate20Null()
            Me(Me.tableClientHistory.HDate20Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate21() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate21Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate21 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate21Column) = value
            End Set
        End Property

        Public Function IsHDate21Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate21Column)
        End Function

        Public Sub SetHDate21Null()
            Me(Me.tableClientHistory.HDate21Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate22() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate22Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate22 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate22Column) = value
            End Set
        End Property

        Public Function IsHDate22Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate22Column)
        End Function

        Public Sub SetHDate22Null()
            Me(Me.tableClientHistory.HDate22Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate23() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate23Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate23 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate23Column) = value
            End Set
        End Property

        Public Function IsHDate23Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate23Column)
        End Function

        Public Sub SetHDate23Null()
            Me(Me.tableClientHistory.HDate23Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate24() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate24Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate24 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate24Column) = value
            End Set
        End Property

        Public Function IsHDate24Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate24Column)
        End Function

        Public Sub SetHDate24Null()
            Me(Me.tableClientHistory.HDate24Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate25() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate25Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate25 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate25Column) = value
            End Set
        End Property

        Public Function IsHDate25Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate25Column)
        End Function

        Public Sub SetHDate25Null()
            Me(Me.tableClientHistory.HDate25Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate26() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate26Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate26 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate26Column) = value
            End Set
        End Property

        Public Function IsHDate26Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate26Column)
        End Function

        Public Sub SetHDate26Null()
            Me(Me.tableClientHistory.HDate26Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate27() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate27Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate27 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate27Column) = value
            End Set
        End Property

        Public Function IsHDate27Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate27Column)
        End Function

        Public Sub SetHDate27Null()
            Me(Me.tableClientHistory.HDate27Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate28() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate28Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate28 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate28Column) = value
            End Set
        End Property

        Public Function IsHDate28Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate28Column)
        End Function

        Public Sub SetHDate28Null()
            Me(Me.tableClientHistory.HDate28Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate29() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate29Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate29 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate29Column) = value
            End Set
        End Property

        Public Function IsHDate29Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate29Column)
        End Function

        Public Sub SetHDate29Null()
            Me(Me.tableClientHistory.HDate29Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate30() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate30Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate30 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate30Column) = value
            End Set
        End Property

        Public Function IsHDate30Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate30Column)
        End Function

        Public Sub SetHDate30Null()
            Me(Me.tableClientHistory.HDate30Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate31() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate31Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate31 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate31Column) = value
            End Set
        End Property

        Public Function IsHDate31Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate31Column)
        End Function

        Public Sub SetHDate31Null()
            Me(Me.tableClientHistory.HDate31Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate32() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate32Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate32 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate32Column) = value
            End Set
        End Property

        Public Function IsHDate32Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate32Column)
        End Function

        Public Sub SetHDate32Null()
            Me(Me.tableClientHistory.HDate32Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate33() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate33Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate33 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate33Column) = value
            End Set
        End Property

        Public Function IsHDate33Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate33Column)
        End Function

        Public Sub SetHDate33Null()
            Me(Me.tableClientHistory.HDate33Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate34() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate34Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate34 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate34Column) = value
            End Set
        End Property

        Public Function IsHDate34Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate34Column)
        End Function

        Public Sub SetHDate34Null()
            Me(Me.tableClientHistory.HDate34Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate35() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate35Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate35 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate35Column) = value
            End Set
        End Property

        Public Function IsHDate35Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate35Column)
        End Function

        Public Sub SetHDate35Null()
            Me(Me.tableClientHistory.HDate35Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate36() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate36Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate36 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate36Column) = value
            End Set
        End Property

        Public Function IsHDate36Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate36Column)
        End Function

        Public Sub SetHDate36Null()
            Me(Me.tableClientHistory.HDate36Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate37() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate37Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate37 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate37Column) = value
            End Set
        End Property

        Public Function IsHDate37Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate37Column)
        End Function

        Public Sub SetHDate37Null()
            Me(Me.tableClientHistory.HDate37Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate38() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate38Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate38 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate38Column) = value
            End Set
        End Property

        Public Function IsHDate38Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate38Column)
        End Function

        Public Sub SetHDate38Null()
            Me(Me.tableClientHistory.HDate38Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate39() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate39Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate39 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate39Column) = value
            End Set
        End Property

        Public Function IsHDate39Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate39Column)
        End Function

        Public Sub SetHDate39Null()
            Me(Me.tableClientHistory.HDate39Column) = Global.System.Convert.DBNull
        End Sub

        Public Property HDate40() As Date
            Get
                Try
                    Return CType(Me(Me.tableClientHistory.HDate40Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value HDate40 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableClientHistory.HDate40Column) = value
            End Set
        End Property

        Public Function IsHDate40Null() As Boolean
            Return Me.IsNull(Me.tableClientHistory.HDate40Column)
        End Function

        Public Sub SetHDate40Null()
            Me(Me.tableClientHistory.HDate40Column) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ClientHistoryRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ClientHistoryRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ClientHistoryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ClientHistoryRow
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

    Public Delegate Sub ClientHistoryRowChangeEventHandler(ByVal sender As Object, ByVal e As ClientHistoryRowChangeEvent)

End Class
End Namespace
