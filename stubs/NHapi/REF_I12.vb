' Stand-in for NHapi (HL7 v2 for .NET), NHapi.Model.V231.Message and .Group: the HL7 v2.3.1 REF^I12
' referral message, with the segments and groups the program fills in the standard's order.
Imports NHapi.Base.Model
Imports NHapi.Model.V231.Segment

Namespace NHapi.Model.V231.Message

    ''' <summary>Patient referral: MSH, RF1, {PROVIDER}, PID, ... {OBSERVATION}.</summary>
    Public Class REF_I12
        Inherits AbstractMessage
        Public ReadOnly Property MSH As MSH = Add(1, New MSH)
        Public ReadOnly Property RF1 As RF1 = Add(2, New RF1)
        Public ReadOnly Property PID As PID = Add(5, New PID)

        Public Function GetPROVIDER(rep As Integer) As Group.REF_I12_PROVIDER
            Return Repetition(Of Group.REF_I12_PROVIDER)(4, rep)
        End Function

        Public Function GetOBSERVATION(rep As Integer) As Group.REF_I12_OBSERVATION
            Return Repetition(Of Group.REF_I12_OBSERVATION)(14, rep)
        End Function
    End Class

End Namespace

Namespace NHapi.Model.V231.Group

    ''' <summary>PRD [{CTD}]</summary>
    Public Class REF_I12_PROVIDER
        Inherits AbstractGroup
        Public ReadOnly Property PRD As PRD = Add(1, New PRD)
    End Class

    ''' <summary>OBR [{NTE}] [{RESULTS_NOTES}]</summary>
    Public Class REF_I12_OBSERVATION
        Inherits AbstractGroup
        Public ReadOnly Property OBR As OBR = Add(1, New OBR)

        Public Function GetRESULTS_NOTES(rep As Integer) As REF_I12_RESULTS_NOTES
            Return Repetition(Of REF_I12_RESULTS_NOTES)(3, rep)
        End Function
    End Class

    ''' <summary>OBX [{NTE}]</summary>
    Public Class REF_I12_RESULTS_NOTES
        Inherits AbstractGroup
        Public ReadOnly Property OBX As OBX = Add(1, New OBX)
    End Class

End Namespace
