Imports DevExpress.Xpo

''' <summary>
''' A start step: points XPO's default data layer (read by every Session and UnitOfWork the program
''' makes) at the database Config names, the solo file or the network version's server.
''' </summary>
Public Class XpoDataLayer

    Public Shared Sub Connect(ByVal networkVersion As Boolean)
        XpoDefault.DataLayer = XpoDefault.GetDataLayer(Config.GetXPOConn(networkVersion), AutoCreateOption.None)
    End Sub

End Class
