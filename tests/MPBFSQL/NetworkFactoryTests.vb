Imports System.IO
Imports System.Reflection
Imports Xunit
Imports vellaLix.MPBF

' The network version's data layer (003, MPBFSQL): its factories as the program loads them by name, and
' its adapters over a transaction they join.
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

    ''' <summary>A plain DataSet given through IDataAdapter is filled through a typed set and merged; the
    ''' adapter joins a transaction on a fresh solo database.</summary>
    <Fact>
    Public Sub ClientAppointmentsFillAPlainDataSet()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            Dim adapter As New SQL.dpClientAppointmentsDataAdapter() With {.Transaction = con.BeginTransaction()}
            adapter.GetFillParameters()(0).Value = Guid.NewGuid()
            Dim data As New DataSet()
            DirectCast(adapter, IDataAdapter).Fill(data)
            Assert.True(data.Tables.Contains("Appointments"))
        End Using
    End Sub

    <Fact>
    Public Sub InvoicesOfAClientAreThatClientsInvoicesAlone()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            Dim ann As Guid = Guid.NewGuid()
            Dim insert As String = "INSERT INTO [GeneralLedger] ([GLGUID], [ClientGUID], [GLTransactionTypeID]) VALUES (?, ?, ?)"
            For Each client As Guid In {ann, Guid.NewGuid()}
                SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID]) VALUES (?)", client)
                SoloDatabase.Execute(con, insert, Guid.NewGuid(), client, 2)
            Next
            Dim adapter As New SQL.dpClientInvoicesDataAdapter() With {.Transaction = con.BeginTransaction()}
            Dim data As New dpClientInvoicesDataSet()
            adapter.Fill(data, ann, 2)
            Assert.Equal(1, data.GeneralLedger.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ClientExportNamesThePractitionerSeen()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            SqlCeDataLayerTests.AddClientsSeenByTwoPractitioners(con)
            Dim adapter As New SQL.dpClientExportDataAdapter() With {.Transaction = con.BeginTransaction()}
            adapter.Order.Add(New SQL.dpClientExportDataAdapter.OrderAttribute(SQL.dpClientExportDataAdapter.Attribute.FirstName))
            Dim data As New dpClientExportDataSet()
            adapter.Fill(data, 1, Date.MinValue, Date.MinValue)
            Assert.Equal("Default User", data.Appointments(0).PractitionerFullName)
            ' Bob's practitioner has no last name, so Bob's row names no one rather than Ann's practitioner.
            Assert.Equal("", data.Appointments(1).PractitionerFullName)
        End Using
    End Sub

    ''' <summary>The count keeps to the Filter the fill keeps to, one built with GetAttributeName: the default
    ''' user is an administrator.</summary>
    <Fact>
    Public Sub UserCountKeepsToTheFilter()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            Dim isAdmin As String = SQL.dpUserPasswordDataAdapter.GetAttributeName(SQL.dpUserPasswordDataAdapter.Attribute.IsAdmin)
            Dim adapter As New SQL.dpUserPasswordDataAdapter() With {.Transaction = con.BeginTransaction(), .Filter = isAdmin & " = 0"}
            Dim data As New dpUserPasswordDataSet()
            adapter.Fill(data, 1)
            Assert.Equal(data.Users.Count, adapter.GetRecordCount(1))
        End Using
    End Sub

    ''' <summary>Fill parameters asked for but given no key load every row.</summary>
    <Fact>
    Public Sub FillWithNoKeySetLoadsEveryMedicalCondition()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            SoloDatabase.Execute(con, "INSERT INTO [MedicalConditions] VALUES (?, ?)", Guid.NewGuid(), "Asthma")
            Dim adapter As New SQL.MedicalConditionsDataAdapter() With {.Transaction = con.BeginTransaction()}
            adapter.GetFillParameters()
            Dim data As New MedicalConditionsDataSet()
            adapter.Fill(data)
            Assert.Equal(1, data.MedicalConditions.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PlainDataSetIsRefusedAsNoDataSetToSave()
        Using con As System.Data.SqlServerCe.SqlCeConnection = SoloDatabase.Open()
            Dim adapter As IDataAdapter = New SQL.ClientEntryTypeDataAdapter() With {.Transaction = con.BeginTransaction()}
            Assert.Throws(Of ArgumentException)(Sub() adapter.Update(New DataSet()))
        End Using
    End Sub

End Class
