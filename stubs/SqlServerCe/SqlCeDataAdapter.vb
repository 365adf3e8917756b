' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: the data adapter that fills the
' program's tables through SqlCeCommand.
Namespace System.Data.SqlServerCe
    ''' <summary>
    ''' Only a parameterless constructor exists, unlike SQL Server Compact's adapter, which can also
    ''' be built from a command or from command text.
    ''' </summary>
    Public Class SqlCeDataAdapter
        Inherits Global.System.Data.Common.DbDataAdapter

        Public Shadows Property SelectCommand() As SqlCeCommand
            Get
                Return DirectCast(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand() As SqlCeCommand
            Get
                Return DirectCast(MyBase.InsertCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand() As SqlCeCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand() As SqlCeCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class
End Namespace
