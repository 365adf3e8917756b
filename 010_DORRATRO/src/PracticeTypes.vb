''' <summary>
''' The practice types ControlBase builds panels for; the value is the practice type number the host
''' passes (LANNEVEL.PracticeType; 012's ClientLayoutHelper treats 5 as psychology).
''' </summary>
Public Enum PracticeTypes
    Psychology = 5
    FamilyCouncelling
    Cosmetic
    Chinese
    DentalHygenist
End Enum
