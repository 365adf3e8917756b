' Stand-in for the Deklarit runtime: the configuration provider that hands the data layer its connection string.
Namespace Deklarit.Configuration
    Public Interface IConfigurationProvider
        ReadOnly Property ConnectionString() As String
    End Interface
End Namespace
