' Stand-in for NHapi (HL7 v2 for .NET), NHapi.Model.V231.Segment: the HL7 v2.3.1 segments of the referral
' message, with the fields it fills at their HL7 positions.
Imports NHapi.Base.Model
Imports NHapi.Model.V231.Datatype

Namespace NHapi.Model.V231.Segment

    ''' <summary>Message header.</summary>
    Public Class MSH
        Inherits AbstractSegment
        ''' <summary>
        ''' This MSH carries only the fields set out below, at their v2.3.1 positions, whereas
        ''' NHapi's MSH defines every field of the segment; positions left out here, such as MSH-8,
        ''' are written as empty.
        ''' </summary>
        Public ReadOnly Property FieldSeparator As ST = Add(1, New ST)
        Public ReadOnly Property EncodingCharacters As ST = Add(2, New ST)
        Public ReadOnly Property SendingApplication As HD = Add(3, New HD)
        Public ReadOnly Property SendingFacility As HD = Add(4, New HD)
        Public ReadOnly Property ReceivingApplication As HD = Add(5, New HD)
        Public ReadOnly Property ReceivingFacility As HD = Add(6, New HD)
        Public ReadOnly Property DateTimeOfMessage As TS = Add(7, New TS)
        Public ReadOnly Property MessageType As CM_MSG = Add(9, New CM_MSG)
        Public ReadOnly Property MessageControlID As ST = Add(10, New ST)
        Public ReadOnly Property ProcessingID As PT = Add(11, New PT)
        Public ReadOnly Property VersionID As VID = Add(12, New VID)
    End Class

    ''' <summary>Referral information.</summary>
    Public Class RF1
        Inherits AbstractSegment
        Public ReadOnly Property ReferralStatus As CE = Add(1, New CE)
        Public ReadOnly Property ReferralPriority As CE = Add(2, New CE)
        Public ReadOnly Property ReferralType As CE = Add(3, New CE)
        Public ReadOnly Property ReferralCategory As CE = Add(5, New CE)
        Public ReadOnly Property EffectiveDate As TS = Add(7, New TS)
    End Class

    ''' <summary>Patient identification.</summary>
    Public Class PID
        Inherits AbstractSegment
        Public ReadOnly Property SetIDPID As SI = Add(1, New SI)
        Public ReadOnly Property DateTimeOfBirth As TS = Add(7, New TS)
        Public ReadOnly Property Sex As [IS] = Add(8, New [IS])

        Public Function GetPatientName(rep As Integer) As XPN
            ' Asking for a repetition past the next unused one fills the gap with empty
            ' repetitions in this stub, whereas NHapi throws.
            Return Repetition(Of XPN)(5, rep)
        End Function

        Public Function GetPatientAddress(rep As Integer) As XAD
            Return Repetition(Of XAD)(11, rep)
        End Function
    End Class

    ''' <summary>Provider data.</summary>
    Public Class PRD
        Inherits AbstractSegment

        Public Function GetProviderRole(rep As Integer) As CE
            Return Repetition(Of CE)(1, rep)
        End Function

        Public Function GetProviderName(rep As Integer) As XPN
            Return Repetition(Of XPN)(2, rep)
        End Function

        Public Function GetProviderIdentifiers(rep As Integer) As CM_PI
            Return Repetition(Of CM_PI)(7, rep)
        End Function
    End Class

    ''' <summary>Observation request.</summary>
    Public Class OBR
        Inherits AbstractSegment
        Public ReadOnly Property SetIDOBR As SI = Add(1, New SI)
        Public ReadOnly Property UniversalServiceID As CE = Add(4, New CE)
        Public ReadOnly Property ObservationDateTime As TS = Add(7, New TS)

        Public Function GetOrderingProvider(rep As Integer) As XCN
            Return Repetition(Of XCN)(16, rep)
        End Function
    End Class

    ''' <summary>Observation result.</summary>
    Public Class OBX
        Inherits AbstractSegment
        Public ReadOnly Property SetIDOBX As SI = Add(1, New SI)
        Public ReadOnly Property ValueType As ID = Add(2, New ID)
        Public ReadOnly Property ObservationIdentifier As CE = Add(3, New CE)
        Public ReadOnly Property ObservationSubID As ST = Add(4, New ST)

        Public Function GetObservationValue(rep As Integer) As Varies
            Return Repetition(Of Varies)(5, rep)
        End Function
    End Class

End Namespace
