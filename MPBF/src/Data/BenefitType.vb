Imports DevExpress.Xpo
Namespace Data
Public Class BenefitType
    Inherits XPLiteObject

    Private fBenefitType_ As String
    Private fBenefitTypeGUID As Guid

#Region "Public Properties"

    ''' <summary>
    ''' Mapped to column BenefitType, but criteria use the property name "BenefitType_". No Size is
    ''' given, so the default string length applies.
    ''' </summary>
    <Persistent("BenefitType")> Public Property BenefitType_ As String
        Get
            Return fBenefitType_
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BenefitType_", fBenefitType_, value)
        End Set
    End Property
    ''' <summary>
    ''' The mapper generates this key, since AfterConstruction does not assign it. This class has no
    ''' Fields class, so queries name properties by string.
    ''' </summary>
    <Key(True)> Public Property BenefitTypeGUID As Guid
        Get
            Return fBenefitTypeGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("BenefitTypeGUID", fBenefitTypeGUID, value)
        End Set
    End Property

#End Region

#Region "Initializations"


    Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.


    End Sub

#End Region

End Class
End Namespace
