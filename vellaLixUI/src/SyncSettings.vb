''' <summary>
''' Declares a public class that currently has no members, state or behavior.
''' </summary>
Public Class SyncSettings

End Class
