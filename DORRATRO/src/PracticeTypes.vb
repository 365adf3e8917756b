''' <summary>
''' The practice types ControlBase builds panels for; the value is the practice type number the host
''' passes (LANNEVEL.PracticeType; 012's ClientLayoutHelper treats 1, 2 and 3 as the diet practices
''' and 5 as psychology). 012 names this enum PracticeTypeEnum (a project import alias).
''' </summary>
Public Enum PracticeTypes
    Dietetics = 1
    Naturopathy
    Nutritionist
    Psychology = 5
    FamilyCouncelling
    Cosmetic
    Chinese
    DentalHygenist
    AddictionPsychology
    Chiropractic
    Massage
    Osteopathy
    PhysicalTherapy
    PsychiatricNursing
    WeightLoss
    DFV
    FDR
    HealthProviders
    OccupationalTherapist
End Enum
