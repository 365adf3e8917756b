Namespace Global.vellaLix.MPPresenter
    ''' <summary>
    ''' Lets a settings file read only the types a saved QuadaLia holds: the settings and the colour they hold.
    ''' Any other type in the file stops the read before an object of it is made.
    ''' </summary>
    Public Class SettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(QuadaLia).FullName Then Return GetType(QuadaLia)
            If typeName = GetType(System.Drawing.Color).FullName Then Return GetType(System.Drawing.Color)
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class
End Namespace
