' Holds one shared practitioners string, reachable through a lazily created single instance or
' directly through the shared property.
Option Explicit On
Option Strict On


Public Class PractitionersSelected
  Private Shared _thisInstance As PractitionersSelected

  Protected Sub New()
    ' Because Practitioners is Shared, each construction resets the value to empty for every
    ' caller.
    Practitioners = ""
  End Sub

  Public Shared Function GetSingleton() As PractitionersSelected
    If _thisInstance Is Nothing Then
      _thisInstance = New PractitionersSelected()
    End If
    Return _thisInstance
  End Function

  Private Shared _Practitioners As String
  Public Shared Property Practitioners() As String
    Get
      Return _Practitioners
    End Get
    Set(ByVal value As String)
      _Practitioners = value
    End Set
  End Property


End Class
