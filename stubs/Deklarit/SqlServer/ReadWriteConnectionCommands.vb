' Stand-in for the Deklarit runtime: GetCommand with the SQL text alone, as some of the SQL Server
' adapters call it; the command is the cached one for that text, not opened for update.
Imports System.Runtime.CompilerServices

Namespace Deklarit.Data

    Public Module ReadWriteConnectionCommands

        <Extension()>
        Public Function GetCommand(ByVal connection As ReadWriteConnection, ByVal sql As String) As ReadWriteCommand
            Return connection.GetCommand(sql, False)
        End Function

    End Module

End Namespace
