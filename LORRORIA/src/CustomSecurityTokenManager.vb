Imports System.ServiceModel
Imports System.ServiceModel.Description

''' <summary>
''' The token manager CustomCredentials supplies: it hands the client's credentials (the ReferralNet
''' user name and password set on the client) on to WCF's own client token manager.
''' </summary>
Public Class CustomSecurityTokenManager
    Inherits ClientCredentialsSecurityTokenManager

    Public Sub New(ByVal credentials As ClientCredentials)
        MyBase.New(credentials)
    End Sub

End Class
