' Stand-in for the Deklarit runtime: the messages the adapters put in their exceptions (Messages.resx).
' ResourceManager is a namespace here, so that files importing both System.Resources and Deklarit.Utils
' still mean System.Resources.ResourceManager by the plain name.
Namespace Deklarit.Utils.ResourceManager

    Public Module ResourceManagerInstance
        Private ReadOnly m_Instance As New System.Resources.ResourceManager("Messages", GetType(ResourceManagerInstance).Assembly)

        Public ReadOnly Property Instance() As System.Resources.ResourceManager
            Get
                Return m_Instance
            End Get
        End Property
    End Module

End Namespace
