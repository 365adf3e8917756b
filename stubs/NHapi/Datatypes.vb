' Stand-in for NHapi (HL7 v2 for .NET), NHapi.Model.V231.Datatype: the HL7 v2.3.1 datatypes the referral
' message uses, with their components at their HL7 positions.
Imports NHapi.Base.Model

Namespace NHapi.Model.V231.Datatype

    ''' <summary>String.</summary>
    Public Class ST
        Inherits AbstractPrimitive
    End Class

    ''' <summary>Coded value for HL7 tables.</summary>
    Public Class ID
        Inherits AbstractPrimitive
    End Class

    ''' <summary>Coded value for user-defined tables.</summary>
    Public Class [IS]
        Inherits AbstractPrimitive
    End Class

    ''' <summary>Sequence ID.</summary>
    Public Class SI
        Inherits AbstractPrimitive
    End Class

    ''' <summary>Formatted text.</summary>
    Public Class FT
        Inherits AbstractPrimitive

        ''' <summary>The message the value belongs to; writing it needs nothing from it.</summary>
        Public Sub New(message As AbstractMessage)
        End Sub
    End Class

    ''' <summary>Time stamp.</summary>
    Public Class TS
        Inherits AbstractComposite
        Public ReadOnly Property TimeOfAnEvent As TSComponentOne = Add(1, New TSComponentOne)
    End Class

    ''' <summary>The time of a time stamp, YYYY[MM[DD[HHMM[SS]]]][+/-ZZZZ].</summary>
    Public Class TSComponentOne
        Inherits AbstractPrimitive

        ''' <summary>Sets the date alone, YYYYMMDD.</summary>
        Public Sub SetShortDate(value As Date)
            Me.Value = value.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
        End Sub
    End Class

    ''' <summary>Coded element.</summary>
    Public Class CE
        Inherits AbstractComposite
        Public ReadOnly Property Identifier As ST = Add(1, New ST)
        Public ReadOnly Property Text As ST = Add(2, New ST)
        Public ReadOnly Property NameOfCodingSystem As ST = Add(3, New ST)
    End Class

    ''' <summary>Hierarchic designator.</summary>
    Public Class HD
        Inherits AbstractComposite
        Public ReadOnly Property NamespaceID As [IS] = Add(1, New [IS])
    End Class

    ''' <summary>Message type (MSH-9).</summary>
    Public Class CM_MSG
        Inherits AbstractComposite
        Public ReadOnly Property MessageType As ID = Add(1, New ID)
        Public ReadOnly Property TriggerEvent As ID = Add(2, New ID)
        Public ReadOnly Property MessageStructure As ID = Add(3, New ID)
    End Class

    ''' <summary>Processing type.</summary>
    Public Class PT
        Inherits AbstractComposite
        Public ReadOnly Property ProcessingID As ID = Add(1, New ID)
    End Class

    ''' <summary>Version identifier.</summary>
    Public Class VID
        Inherits AbstractComposite
        Public ReadOnly Property VersionID As ID = Add(1, New ID)
    End Class

    ''' <summary>Family name and last name prefix (subcomponents).</summary>
    Public Class FN
        Inherits AbstractComposite
        Public ReadOnly Property FamilyName As ST = Add(1, New ST)
    End Class

    ''' <summary>Extended person name.</summary>
    Public Class XPN
        Inherits AbstractComposite
        Public ReadOnly Property FamilyLastName As FN = Add(1, New FN)
        Public ReadOnly Property GivenName As ST = Add(2, New ST)
        Public ReadOnly Property MiddleInitialOrName As ST = Add(3, New ST)
        Public ReadOnly Property PrefixEgDR As ST = Add(5, New ST)
    End Class

    ''' <summary>Extended composite ID number and name.</summary>
    Public Class XCN
        Inherits AbstractComposite
        Public ReadOnly Property IDNumber As ST = Add(1, New ST)
        Public ReadOnly Property FamilyLastName As FN = Add(2, New FN)
        Public ReadOnly Property GivenName As ST = Add(3, New ST)
    End Class

    ''' <summary>Extended address.</summary>
    Public Class XAD
        Inherits AbstractComposite
        Public ReadOnly Property StreetAddress As ST = Add(1, New ST)
        Public ReadOnly Property OtherDesignation As ST = Add(2, New ST)
        Public ReadOnly Property City As ST = Add(3, New ST)
        Public ReadOnly Property ZipOrPostalCode As ST = Add(5, New ST)
    End Class

    ''' <summary>Provider identifier (PRD-7).</summary>
    Public Class CM_PI
        Inherits AbstractComposite
        Public ReadOnly Property IDNumber As ST = Add(1, New ST)
        Public ReadOnly Property TypeOfIDNumber As [IS] = Add(2, New [IS])
    End Class

End Namespace
