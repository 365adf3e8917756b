Imports System.IO
Imports System.Reflection
Imports Xunit
Imports vellaLix.MPBF

' The network version's data layer (003, MPBFSQL): its factories as the program loads them by name.
Public Class NetworkFactoryTests

    ''' <summary>Every adapter the network settings name (DataAdapterFactory = MPBFSQL.dll, DataAdapterFactoryClass)
    ''' comes from 003 and is made without a server.</summary>
    <Fact>
    Public Sub AdapterFactoryOfTheNetworkSettingsHandsOutTheSqlServerAdapters()
        Dim folder As String = Path.GetDirectoryName(GetType(DynamicDataAdapterFactory).Assembly.Location)
        Dim factory As New DynamicDataAdapterFactory(Assembly.LoadFrom(Path.Combine(folder, "MPBFSQL.dll")), "vellaLix.MPBF.SQL.SimpleDataAdapterFactory")
        For Each getter As MethodInfo In GetType(IDataAdapterFactory).GetMethods()
            If getter.GetParameters().Length = 0 AndAlso getter.Name <> "GetDeklaritTransaction" Then
                Assert.Equal("MPBFSQL", getter.Invoke(factory, Nothing).GetType().Assembly.GetName().Name)
            End If
        Next
    End Sub

    <Fact>
    Public Sub ReaderFactoryHandsOutTheSqlServerReaders()
        Dim factory As New DynamicDataReaderFactory("vellaLix.MPBF.SQL.SimpleDataReaderFactory, MPBFSQL")
        For Each getter As MethodInfo In GetType(IDataReaderFactory).GetMethods()
            Assert.Equal("MPBFSQL", getter.Invoke(factory, Nothing).GetType().Assembly.GetName().Name)
        Next
    End Sub

End Class
