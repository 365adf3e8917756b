-- The solo database: the tables of the program, created by Config.CreateSoloDatabase in a new file when the
-- solo database is missing, and the rows a first start reads. SQL Server Compact types; the file is a
-- SQLite database (see stubs/SqlServerCe). Keys are kept by the program, so no foreign keys are declared.
CREATE TABLE [AccessLevels] (
    [AccessLevelID] int PRIMARY KEY,
    [AccessLevel] nvarchar(50)
);
CREATE TABLE [Account] (
    [AccountGUID] uniqueidentifier PRIMARY KEY,
    [AccountName] nvarchar(50),
    [AccountAbbreviation] nvarchar(10),
    [AccountDescription] nvarchar(255),
    [AccountTypeID] int,
    [AccountColour] int
);
CREATE TABLE [Address] (
    [AddressGUID] uniqueidentifier PRIMARY KEY,
    [AddressLine1] nvarchar(200),
    [AddressLine2] nvarchar(200),
    [ClientGUID] uniqueidentifier,
    [AddressTypeGUID] uniqueidentifier,
    [PostcodeGUID] uniqueidentifier
);
CREATE TABLE [AddressType] (
    [AddressTypeGUID] uniqueidentifier PRIMARY KEY,
    [AddressType] nvarchar(50)
);
CREATE TABLE [AppointmentAlterations] (
    [AppointmentAlterationID] int PRIMARY KEY,
    [AppointmentID_Original] int,
    [AppointmentID_New] int,
    [AppointmentAlteredDate] datetime,
    [AppointmentAlteredBy] int,
    [AppointmentAlterationReason] int,
    [ClientGUID] uniqueidentifier
);
CREATE TABLE [AppointmentReminder] (
    [AppointmentGUID] uniqueidentifier PRIMARY KEY,
    [AppointmentPhoneReminder] bit,
    [AppointmentPhoneReminderSent] bit,
    [AppointmentSMSReminder] bit,
    [AppointmentSMSReminderSent] bit,
    [AppointmentEmailReminder] bit,
    [AppointmentEmailReminderSent] bit
);
CREATE TABLE [Appointments] (
    [AppointmentGUID] uniqueidentifier PRIMARY KEY,
    [AppointmentDate] datetime,
    [AppointmentCreated] datetime,
    [ReminderSent] bit,
    [ClientHasArrived] bit,
    [AppointmentConfirmationLetter] bit,
    [AppointmentConfirmationLetterSent] bit,
    [AllDay] bit,
    [TypeID] int,
    [StatusID] int,
    [AppointmentCancelled] bit,
    [AppointmentTypeID] int,
    [AppointmentInvoiced] bit,
    [AppointmentLastUpdated] datetime,
    [AppointmentNotes] ntext,
    [AppointmentStartTime] datetime,
    [AppointmentEndTime] datetime,
    [RecurrenceInfo] ntext,
    [ReminderInfo] ntext,
    [AppointmentConfirmationLetterDate] datetime,
    [OutlookEntryID] nvarchar(256),
    [AppointmentReferralGUID] uniqueidentifier,
    [AppointmentGLGUID] uniqueidentifier,
    [ClientGUID] uniqueidentifier,
    [CancellationReasonGUID] uniqueidentifier,
    [AppointmentCreatedBy] int,
    [PractitionerID] int,
    [LabelID] int,
    [AppointmentItemGUID] uniqueidentifier,
    [AppointmentPhoneReminder] bit,
    [AppointmentPhoneReminderSent] bit
);
CREATE TABLE [ATAPS_Sessions] (
    [ConsultationGUID] uniqueidentifier PRIMARY KEY,
    [AppointmentGUID] uniqueidentifier,
    [copayment] money,
    [st_diagnosis] bit,
    [st_psycho_ed] bit,
    [st_cbt_behaviour] bit,
    [st_cbt_cognitive] bit,
    [st_cbt_relaxation] bit,
    [st_cbt_skills] bit,
    [st_interpersonal] bit,
    [st_narrative] bit,
    [st_cbt_other] nvarchar(100),
    [st_other] nvarchar(100),
    [Session_modality] nvarchar(50),
    [st_family_therapy] bit,
    [st_play_therapy] bit,
    [st_parent_behaviour] bit,
    [type] nvarchar(50)
);
CREATE TABLE [AuditLog] (
    [AuditID] uniqueidentifier PRIMARY KEY,
    [AuditDateTime] datetime,
    [AuditUserID] int,
    [AuditItem] nvarchar(50),
    [AuditAction] nchar(1),
    [AuditClientGUID] uniqueidentifier,
    [AuditFieldName] nvarchar(100),
    [AuditOrigValue] ntext,
    [AuditCurrValue] ntext
);
CREATE TABLE [AutoReminderHistory] (
    [ARHID] int PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [AppointmentGUID] uniqueidentifier,
    [AppointmentStartTime] datetime,
    [SMSSessionID] nvarchar(50),
    [SentTo] nvarchar(50),
    [NotificationType] nvarchar(1),
    [SendDateTime] datetime,
    [SMSResultCode] int,
    [InternalSessionID] uniqueidentifier
);
CREATE TABLE [AutoReminderNotificationHistory] (
    [ARNHID] int PRIMARY KEY,
    [SendDateTime] datetime,
    [NotificationType] nvarchar(1),
    [SentTo] nvarchar(50),
    [NotificationDetail] ntext,
    [InternalSessionID] uniqueidentifier
);
CREATE TABLE [AutoReminderSettings] (
    [ARSID] int PRIMARY KEY,
    [AutoReminder] bit,
    [AutoReminderSMSAccount] nvarchar(50),
    [AutoReminderSMSPassword] nvarchar(50),
    [AutoReminderNotifyEmail] nvarchar(50),
    [AutoReminderNotifyPhone] nvarchar(50),
    [DaysInAdvance_Mon] int,
    [DaysInAdvance_Tue] int,
    [DaysInAdvance_Wed] int,
    [DaysInAdvance_Thu] int,
    [DaysInAdvance_Fri] int,
    [DaysInAdvance_Sat] int,
    [DaysInAdvance_Sun] int,
    [AutoReminderFromEmail] nvarchar(100),
    [AutoReminderFromPhone] nvarchar(100),
    [PracticeName] nvarchar(50)
);
CREATE TABLE [BenefitType] (
    [BenefitTypeGUID] uniqueidentifier PRIMARY KEY,
    [BenefitType] nvarchar(100)
);
CREATE TABLE [CalendarVisibility] (
    [UserCalendarViewGUID] uniqueidentifier PRIMARY KEY,
    [ShowCalendar] bit,
    [CalendarReadOnly] bit,
    [CalendarBackColour] int,
    [CalendarOrder] int,
    [UserID] int,
    [PractitionerID] int
);
CREATE TABLE [CancellationReason] (
    [CancellationReasonGUID] uniqueidentifier PRIMARY KEY,
    [CancellationReason] nvarchar(50)
);
CREATE TABLE [CategoryExpenses] (
    [CategoryExpenseGUID] uniqueidentifier PRIMARY KEY,
    [CategoryExpense] nvarchar(50),
    [IsCapital] bit
);
CREATE TABLE [Client] (
    [ClientGUID] uniqueidentifier PRIMARY KEY,
    [AppointmentQtyOnLoad] int,
    [MailingList] bit,
    [Deceased] bit,
    [PrivacyFormSigned] bit,
    [FirstName] nvarchar(50),
    [LastName] nvarchar(50),
    [DateOfBirth] datetime,
    [Notes] ntext,
    [HealthFundMemberID] nchar(20),
    [MedicareNo] nchar(20),
    [MedicareExpiry] nvarchar(20),
    [SMS_Reminder] bit,
    [Email_Reminder] bit,
    [Phone_Reminder] bit,
    [ClientLastUpdated] datetime,
    [ClientCreated] datetime,
    [ClientPractitionerID] int,
    [OccupationDetails] ntext,
    [Gender] nvarchar(1),
    [ThirdPartyBillableGUID] uniqueidentifier,
    [ClientCustomText1] nvarchar(200),
    [ClientCustomText2] nvarchar(200),
    [ClientCustomCheck1] bit,
    [ClientCustomCheck2] bit,
    [ClientCustomCheck3] bit,
    [ClientCustomCheck4] bit,
    [ClientCustomCheck5] bit,
    [ClientCustomDate1] datetime,
    [ClientCustomDate2] datetime,
    [MedicareReferenceNumber] int,
    [MedicareDetailsLastVerifiedDate] datetime,
    [FriendlyClientID] nvarchar(20),
    [PreferredName] nvarchar(50),
    [RedFlag] bit,
    [RedFlagNote] nvarchar(600),
    [ClientEntryTypeID] int,
    [OccupationGUID] uniqueidentifier,
    [HealthFundGUID] uniqueidentifier,
    [EthnicityGUID] uniqueidentifier,
    [BenefitTypeGUID] uniqueidentifier,
    [MaritalStatusGUID] uniqueidentifier,
    [ClientLastUpdatedBy] int,
    [ClientCreatedBy] int,
    [ClientTitleGUID] uniqueidentifier,
    [PreferredPaymentTypeGUID] uniqueidentifier,
    [ClientAccess] nvarchar(100),
    [DefaultConsultationTypeGUID] uniqueidentifier,
    [ReferredByClient] uniqueidentifier,
    [Locked] bit,
    [LockedByUserID] int,
    [LockedDateTime] datetime,
    [lang_at_home] nvarchar(20),
    [lang_other] nvarchar(100),
    [eng_level] nvarchar(20),
    [aboriginal] nvarchar(10),
    [torres_si] nvarchar(10)
);
CREATE TABLE [ClientEntryType] (
    [ClientEntryTypeID] int PRIMARY KEY,
    [ClientEntryType] nvarchar(50)
);
CREATE TABLE [ClientFoodAnalysis] (
    [ClientFoodAnalysisGUID] uniqueidentifier PRIMARY KEY,
    [ServeQty] money,
    [AppointmentGUID] uniqueidentifier,
    [ServeSizeID] int,
    [ServeFrequencyID] int
);
CREATE TABLE [ClientHistory] (
    [ClientHistoryGUID] uniqueidentifier PRIMARY KEY,
    [HNumeric1] money,
    [HNumeric2] money,
    [HNumeric3] money,
    [HNumeric4] money,
    [HNumeric5] money,
    [HNumeric6] money,
    [HNumeric7] money,
    [HNumeric8] money,
    [HNumeric9] money,
    [HNumeric10] money,
    [HNumeric11] money,
    [HNumeric12] money,
    [HNumeric13] money,
    [HNumeric14] money,
    [HNumeric15] money,
    [HNumeric16] money,
    [HNumeric17] money,
    [HNumeric18] money,
    [HNumeric19] money,
    [HNumeric20] money,
    [HNumeric21] money,
    [HNumeric22] money,
    [HNumeric23] money,
    [HNumeric24] money,
    [HNumeric25] money,
    [HNumeric26] money,
    [HNumeric27] money,
    [HNumeric28] money,
    [HNumeric29] money,
    [HNumeric30] money,
    [HNumeric31] money,
    [HNumeric32] money,
    [HNumeric33] money,
    [HNumeric34] money,
    [HNumeric35] money,
    [HNumeric36] money,
    [HNumeric37] money,
    [HNumeric38] money,
    [HNumeric39] money,
    [HNumeric40] money,
    [HNumeric41] money,
    [HNumeric42] money,
    [HNumeric43] money,
    [HNumeric44] money,
    [HNumeric45] money,
    [HNumeric46] money,
    [HNumeric47] money,
    [HNumeric48] money,
    [HNumeric49] money,
    [HNumeric50] money,
    [HNumeric51] money,
    [HNumeric52] money,
    [HNumeric53] money,
    [HNumeric54] money,
    [HNumeric55] money,
    [HNumeric56] money,
    [HNumeric57] money,
    [HNumeric58] money,
    [HNumeric59] money,
    [HNumeric60] money,
    [HNumeric61] money,
    [HNumeric62] money,
    [HNumeric63] money,
    [HNumeric64] money,
    [HNumeric65] money,
    [HNumeric66] money,
    [HNumeric67] money,
    [HNumeric68] money,
    [HNumeric69] money,
    [HNumeric70] money,
    [HNumeric71] money,
    [HNumeric72] money,
    [HNumeric73] money,
    [HNumeric74] money,
    [HNumeric75] money,
    [HNumeric76] money,
    [HNumeric77] money,
    [HNumeric78] money,
    [HNumeric79] money,
    [HNumeric80] money,
    [HNumeric81] money,
    [HNumeric82] money,
    [HNumeric83] money,
    [HNumeric84] money,
    [HNumeric85] money,
    [HNumeric86] money,
    [HNumeric87] money,
    [HNumeric88] money,
    [HNumeric89] money,
    [HNumeric90] money,
    [HText1] ntext,
    [HText2] ntext,
    [HText3] ntext,
    [HText4] ntext,
    [HText5] ntext,
    [HText6] ntext,
    [HText7] ntext,
    [HText8] ntext,
    [HText9] ntext,
    [HText10] ntext,
    [HText11] ntext,
    [HText12] ntext,
    [HText13] ntext,
    [HText14] ntext,
    [HText15] ntext,
    [HText16] ntext,
    [HText17] ntext,
    [HText18] ntext,
    [HText19] ntext,
    [HText20] ntext,
    [HText21] ntext,
    [HText22] ntext,
    [HText23] ntext,
    [HText24] ntext,
    [HText25] ntext,
    [HText26] ntext,
    [HText27] ntext,
    [HText28] ntext,
    [HText29] ntext,
    [HText30] ntext,
    [HText31] ntext,
    [HText32] ntext,
    [HText33] ntext,
    [HText34] ntext,
    [HText35] ntext,
    [HText36] ntext,
    [HText37] ntext,
    [HText38] ntext,
    [HText39] ntext,
    [HText40] ntext,
    [HText41] ntext,
    [HText42] ntext,
    [HText43] ntext,
    [HText44] ntext,
    [HText45] ntext,
    [HText46] ntext,
    [HText47] ntext,
    [HText48] ntext,
    [HText49] ntext,
    [HText50] ntext,
    [HText51] ntext,
    [HText52] ntext,
    [HText53] ntext,
    [HText54] ntext,
    [HText55] ntext,
    [HText56] ntext,
    [HText57] ntext,
    [HText58] ntext,
    [HText59] ntext,
    [HText60] ntext,
    [HText61] ntext,
    [HText62] ntext,
    [HText63] ntext,
    [HText64] ntext,
    [HText65] ntext,
    [HText66] ntext,
    [HText67] ntext,
    [HText68] ntext,
    [HText69] ntext,
    [HText70] ntext,
    [HText71] ntext,
    [HText72] ntext,
    [HText73] ntext,
    [HText74] ntext,
    [HText75] ntext,
    [HText76] ntext,
    [HText77] ntext,
    [HText78] ntext,
    [HText79] ntext,
    [HText80] ntext,
    [HBool1] bit,
    [HBool2] bit,
    [HBool3] bit,
    [HBool4] bit,
    [HBool5] bit,
    [HBool6] bit,
    [HBool7] bit,
    [HBool8] bit,
    [HBool9] bit,
    [HBool10] bit,
    [HBool11] bit,
    [HBool12] bit,
    [HBool13] bit,
    [HBool14] bit,
    [HBool15] bit,
    [HBool16] bit,
    [HBool17] bit,
    [HBool18] bit,
    [HBool19] bit,
    [HBool20] bit,
    [HBool21] bit,
    [HBool22] bit,
    [HBool23] bit,
    [HBool24] bit,
    [HBool25] bit,
    [HBool26] bit,
    [HBool27] bit,
    [HBool28] bit,
    [HBool29] bit,
    [HBool30] bit,
    [HBool31] bit,
    [HBool32] bit,
    [HBool33] bit,
    [HBool34] bit,
    [HBool35] bit,
    [HBool36] bit,
    [HBool37] bit,
    [HBool38] bit,
    [HBool39] bit,
    [HBool40] bit,
    [HBool41] bit,
    [HBool42] bit,
    [HBool43] bit,
    [HBool44] bit,
    [HBool45] bit,
    [HBool46] bit,
    [HBool47] bit,
    [HBool48] bit,
    [HBool49] bit,
    [HBool50] bit,
    [HBool51] bit,
    [HBool52] bit,
    [HBool53] bit,
    [HBool54] bit,
    [HBool55] bit,
    [HBool56] bit,
    [HBool57] bit,
    [HBool58] bit,
    [HBool59] bit,
    [HBool60] bit,
    [HBool61] bit,
    [HBool62] bit,
    [HBool63] bit,
    [HBool64] bit,
    [HBool65] bit,
    [HBool66] bit,
    [HBool67] bit,
    [HBool68] bit,
    [HBool69] bit,
    [HBool70] bit,
    [HBool71] bit,
    [HBool72] bit,
    [HBool73] bit,
    [HBool74] bit,
    [HBool75] bit,
    [HBool76] bit,
    [HBool77] bit,
    [HBool78] bit,
    [HBool79] bit,
    [HBool80] bit,
    [HBool81] bit,
    [HBool82] bit,
    [HBool83] bit,
    [HBool84] bit,
    [HBool85] bit,
    [HBool86] bit,
    [HBool87] bit,
    [HBool88] bit,
    [HBool89] bit,
    [HBool90] bit,
    [HBool91] bit,
    [HBool92] bit,
    [HBool93] bit,
    [HBool94] bit,
    [HBool95] bit,
    [HBool96] bit,
    [HBool97] bit,
    [HBool98] bit,
    [HBool99] bit,
    [HBool100] bit,
    [HBool101] bit,
    [HBool102] bit,
    [HBool103] bit,
    [HBool104] bit,
    [HBool105] bit,
    [HBool106] bit,
    [HBool107] bit,
    [HBool108] bit,
    [HBool109] bit,
    [HBool110] bit,
    [HBool111] bit,
    [HBool112] bit,
    [HBool113] bit,
    [HBool114] bit,
    [HBool115] bit,
    [HDate1] datetime,
    [HDate2] datetime,
    [HDate3] datetime,
    [HDate4] datetime,
    [HDate5] datetime,
    [HDate6] datetime,
    [HDate7] datetime,
    [HDate8] datetime,
    [HDate9] datetime,
    [HDate10] datetime,
    [HDate11] datetime,
    [HDate12] datetime,
    [HDate13] datetime,
    [HDate14] datetime,
    [HDate15] datetime,
    [HDate16] datetime,
    [HDate17] datetime,
    [HDate18] datetime,
    [HDate19] datetime,
    [HDate20] datetime,
    [HDate21] datetime,
    [HDate22] datetime,
    [HDate23] datetime,
    [HDate24] datetime,
    [HDate25] datetime,
    [HDate26] datetime,
    [HDate27] datetime,
    [HDate28] datetime,
    [HDate29] datetime,
    [HDate30] datetime,
    [HDate31] datetime,
    [HDate32] datetime,
    [HDate33] datetime,
    [HDate34] datetime,
    [HDate35] datetime,
    [HDate36] datetime,
    [HDate37] datetime,
    [HDate38] datetime,
    [HDate39] datetime,
    [HDate40] datetime,
    [ClientGUID] uniqueidentifier
);
CREATE TABLE [ClientMedicalConditions] (
    [ClientMedicalConditionGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [MedicalConditionGUID] uniqueidentifier,
    [MedicalConditionNotes] nvarchar(250),
    [MedicalConditionCurrent] bit,
    [MedicalConditionPast] bit,
    [MedicalConditionPastDate] datetime
);
CREATE TABLE [ClientMedications] (
    [ClientMedicationGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [MedicationNotes] nvarchar(250),
    [MedicationGUID] uniqueidentifier,
    [MedicationCurrent] bit,
    [MedicationPast] bit,
    [MedicationPastDate] datetime
);
CREATE TABLE [ClientSupplements] (
    [ClientSupplementGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [SupplementQty] nvarchar(400),
    [SupplementGUID] uniqueidentifier
);
CREATE TABLE [Consultation] (
    [ConsultationGUID] uniqueidentifier PRIMARY KEY,
    [CNumeric1] money,
    [CNumeric2] money,
    [CNumeric3] money,
    [CNumeric4] money,
    [CNumeric5] money,
    [CNumeric6] money,
    [CNumeric7] money,
    [CNumeric8] money,
    [CNumeric9] money,
    [CNumeric10] money,
    [CNumeric11] money,
    [CNumeric12] money,
    [CNumeric13] money,
    [CNumeric14] money,
    [CNumeric15] money,
    [CNumeric16] money,
    [CNumeric17] money,
    [CNumeric18] money,
    [CNumeric19] money,
    [CNumeric20] money,
    [CNumeric21] money,
    [CNumeric22] money,
    [CNumeric23] money,
    [CNumeric24] money,
    [CNumeric25] money,
    [CNumeric26] money,
    [CNumeric27] money,
    [CNumeric28] money,
    [CNumeric29] money,
    [CNumeric30] money,
    [CNumeric31] money,
    [CNumeric32] money,
    [CNumeric33] money,
    [CNumeric34] money,
    [CNumeric35] money,
    [CNumeric36] money,
    [CNumeric37] money,
    [CNumeric38] money,
    [CNumeric39] money,
    [CNumeric40] money,
    [CNumeric41] money,
    [CNumeric42] money,
    [CNumeric43] money,
    [CNumeric44] money,
    [CNumeric45] money,
    [CNumeric46] money,
    [CNumeric47] money,
    [CNumeric48] money,
    [CNumeric49] money,
    [CNumeric50] money,
    [CNumeric51] money,
    [CNumeric52] money,
    [CNumeric53] money,
    [CNumeric54] money,
    [CNumeric55] money,
    [CNumeric56] money,
    [CNumeric57] money,
    [CNumeric58] money,
    [CNumeric59] money,
    [CNumeric60] money,
    [CNumeric61] money,
    [CNumeric62] money,
    [CNumeric63] money,
    [CNumeric64] money,
    [CNumeric65] money,
    [CNumeric66] money,
    [CNumeric67] money,
    [CNumeric68] money,
    [CNumeric69] money,
    [CNumeric70] money,
    [CText1] ntext,
    [CText2] ntext,
    [CText3] ntext,
    [CText4] ntext,
    [CText5] ntext,
    [CText6] ntext,
    [CText7] ntext,
    [CText8] ntext,
    [CText9] ntext,
    [CText10] ntext,
    [CText11] ntext,
    [CText12] ntext,
    [CText13] ntext,
    [CText14] ntext,
    [CText15] ntext,
    [CText16] ntext,
    [CText17] ntext,
    [CText18] ntext,
    [CText19] ntext,
    [CText20] ntext,
    [CText21] ntext,
    [CText22] ntext,
    [CText23] ntext,
    [CText24] ntext,
    [CText25] ntext,
    [CText26] ntext,
    [CText27] ntext,
    [CText28] ntext,
    [CText29] ntext,
    [CText30] ntext,
    [CText31] ntext,
    [CText32] ntext,
    [CText33] ntext,
    [CText34] ntext,
    [CText35] ntext,
    [CText36] ntext,
    [CText37] ntext,
    [CText38] ntext,
    [CText39] ntext,
    [CText40] ntext,
    [CText41] ntext,
    [CText42] ntext,
    [CText43] ntext,
    [CText44] ntext,
    [CText45] ntext,
    [CText46] ntext,
    [CText47] ntext,
    [CText48] ntext,
    [CText49] ntext,
    [CText50] ntext,
    [CText51] ntext,
    [CText52] ntext,
    [CText53] ntext,
    [CText54] ntext,
    [CText55] ntext,
    [CText56] ntext,
    [CText57] ntext,
    [CText58] ntext,
    [CText59] ntext,
    [CText60] ntext,
    [CText61] ntext,
    [CText62] ntext,
    [CText63] ntext,
    [CText64] ntext,
    [CText65] ntext,
    [CBool1] bit,
    [CBool2] bit,
    [CBool3] bit,
    [CBool4] bit,
    [CBool5] bit,
    [CBool6] bit,
    [CBool7] bit,
    [CBool8] bit,
    [CBool9] bit,
    [CBool10] bit,
    [CBool11] bit,
    [CBool12] bit,
    [CBool13] bit,
    [CBool14] bit,
    [CBool15] bit,
    [CBool16] bit,
    [CBool17] bit,
    [CBool18] bit,
    [CBool19] bit,
    [CBool20] bit,
    [CBool21] bit,
    [CBool22] bit,
    [CBool23] bit,
    [CBool24] bit,
    [CBool25] bit,
    [CBool26] bit,
    [CBool27] bit,
    [CBool28] bit,
    [CBool29] bit,
    [CBool30] bit,
    [CBool31] bit,
    [CBool32] bit,
    [CBool33] bit,
    [CBool34] bit,
    [CBool35] bit,
    [CBool36] bit,
    [CBool37] bit,
    [CBool38] bit,
    [CBool39] bit,
    [CBool40] bit,
    [CBool41] bit,
    [CBool42] bit,
    [CBool43] bit,
    [CBool44] bit,
    [CBool45] bit,
    [CBool46] bit,
    [CBool47] bit,
    [CBool48] bit,
    [CBool49] bit,
    [CBool50] bit,
    [CBool51] bit,
    [CBool52] bit,
    [CBool53] bit,
    [CBool54] bit,
    [CBool55] bit,
    [CBool56] bit,
    [CBool57] bit,
    [CBool58] bit,
    [CBool59] bit,
    [CBool60] bit,
    [CBool61] bit,
    [CBool62] bit,
    [CBool63] bit,
    [CBool64] bit,
    [CBool65] bit,
    [CBool66] bit,
    [CBool67] bit,
    [CBool68] bit,
    [CBool69] bit,
    [CBool70] bit,
    [CBool71] bit,
    [CBool72] bit,
    [CBool73] bit,
    [CBool74] bit,
    [CBool75] bit,
    [CBool76] bit,
    [CBool77] bit,
    [CBool78] bit,
    [CBool79] bit,
    [CBool80] bit,
    [CBool81] bit,
    [CBool82] bit,
    [CBool83] bit,
    [CBool84] bit,
    [CBool85] bit,
    [CBool86] bit,
    [CBool87] bit,
    [CBool88] bit,
    [CBool89] bit,
    [CBool90] bit,
    [CBool91] bit,
    [CBool92] bit,
    [CBool93] bit,
    [CBool94] bit,
    [CBool95] bit,
    [CBool96] bit,
    [CBool97] bit,
    [CBool98] bit,
    [CBool99] bit,
    [CBool100] bit,
    [CBool101] bit,
    [CBool102] bit,
    [CBool103] bit,
    [CBool104] bit,
    [CBool105] bit,
    [CBool106] bit,
    [CBool107] bit,
    [CBool108] bit,
    [CBool109] bit,
    [CBool110] bit,
    [CBool111] bit,
    [CBool112] bit,
    [CBool113] bit,
    [CBool114] bit,
    [CBool115] bit,
    [CBool116] bit,
    [CBool117] bit,
    [CBool118] bit,
    [CBool119] bit,
    [CBool120] bit,
    [CBool121] bit,
    [CBool122] bit,
    [CBool123] bit,
    [CBool124] bit,
    [CBool125] bit,
    [CBool126] bit,
    [CBool127] bit,
    [CBool128] bit,
    [CBool129] bit,
    [CBool130] bit,
    [CBool131] bit,
    [CBool132] bit,
    [CBool133] bit,
    [CBool134] bit,
    [CBool135] bit,
    [CBool136] bit,
    [CBool137] bit,
    [CBool138] bit,
    [CBool139] bit,
    [CBool140] bit,
    [AppointmentGUID] uniqueidentifier
);
CREATE TABLE [Contacts] (
    [ContactGUID] uniqueidentifier PRIMARY KEY,
    [ContactDate] datetime,
    [ContactTime] datetime,
    [MessageDetail] ntext,
    [SMSMsgID] nvarchar(50),
    [SMSSessionID] nvarchar(50),
    [SMSResult] int,
    [DocumentLocation] nvarchar(200),
    [TimeElapsed] nvarchar(20),
    [ReminderAppointmentDate] datetime,
    [ClientGUID] uniqueidentifier,
    [ContactTypeID] int,
    [LetterID] int
);
CREATE TABLE [ContactTypes] (
    [ContactTypeID] int PRIMARY KEY,
    [ContactType] nvarchar(50)
);
CREATE TABLE [Countries] (
    [CountryID] int PRIMARY KEY,
    [Country] nchar(20),
    [CountryCode] int
);
CREATE TABLE [CreditCardTypes] (
    [CreditCardTypeID] int PRIMARY KEY,
    [CreditCard] nchar(20),
    [CreditCard_CardPrefix] nchar(20),
    [MerchantID] nvarchar(50)
);
CREATE TABLE [CustomList] (
    [CustomListGUID] uniqueidentifier PRIMARY KEY,
    [CustomListDescription] nvarchar(255),
    [SystemList] bit
);
CREATE TABLE [CustomListField] (
    [CustomListFieldGUID] uniqueidentifier PRIMARY KEY,
    [CustomListFieldName] nvarchar(255),
    [PerConsult] bit,
    [CustomListGUID] uniqueidentifier,
    [MultiSelect] bit,
    [ShowCheckbox1] bit,
    [ShowCheckbox2] bit,
    [ShowNotes] bit,
    [ShowDate] bit,
    [Checkbox1Title] nvarchar(50),
    [Checkbox2Title] nvarchar(50)
);
CREATE TABLE [CustomListItem] (
    [CustomListItemGUID] uniqueidentifier PRIMARY KEY,
    [CustomListGUID] uniqueidentifier,
    [ItemName] nvarchar(255)
);
CREATE TABLE [CustomListValue] (
    [CustomListValueGUID] uniqueidentifier PRIMARY KEY,
    [CustomListFieldGUID] uniqueidentifier,
    [ClientGUID] uniqueidentifier,
    [ConsultationGUID] uniqueidentifier,
    [CustomListItemGUID] uniqueidentifier,
    [ValueCheckbox1] bit,
    [ValueCheckbox2] bit,
    [ValueNotes] nvarchar(1000),
    [ValueDate] datetime
);
CREATE TABLE [DBFieldMapping] (
    [DBFieldMappingID] int PRIMARY KEY,
    [DBTableID] int,
    [DBFieldName] nvarchar(100),
    [DBFriendlyFieldName] nvarchar(100),
    [DBFieldType] int,
    [UserDefinedFieldName] nvarchar(100),
    [DBFieldInUse] bit,
    [PractitionerTypeID] int
);
CREATE TABLE [DBOptions] (
    [DBOptionID] int PRIMARY KEY,
    [DBOption] nvarchar(50),
    [DBOptionValue] nvarchar(50)
);
CREATE TABLE [Email] (
    [EmailGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [PrimaryEmail] bit,
    [EmailAddress] nvarchar(50)
);
CREATE TABLE [Ethnicity] (
    [EthnicityGUID] uniqueidentifier PRIMARY KEY,
    [Ethnicity] nvarchar(50)
);
CREATE TABLE [Expenses] (
    [ExpenseGUID] uniqueidentifier PRIMARY KEY,
    [ExpenseDate] datetime,
    [CategoryExpenseGUID] uniqueidentifier,
    [TotalAmount] money,
    [Description] nvarchar(100),
    [IsGSTIncluded] bit,
    [GSTAmount] money
);
CREATE TABLE [Food] (
    [FoodID] nchar(8) PRIMARY KEY,
    [FoodCategoryID] nchar(4),
    [FoodName] nvarchar(350),
    [MOIS] money,
    [ENERGY] money,
    [ENERGYDF] money,
    [PROT] money,
    [FAT] money,
    [CHO] money,
    [TOTSUG] money,
    [STARCH] money,
    [DFUN] money,
    [P] money,
    [RET] money,
    [CHOL] money,
    [K] money,
    [CA] money,
    [MG] money,
    [FE] money,
    [ZN] money,
    [RETEQ] money,
    [BCAREQ] money,
    [B1] money,
    [B2] money,
    [B3] money,
    [NIACEQ] money,
    [NIACDER] money,
    [FOLTOT] money,
    [VITC] money,
    [ETOHM] money,
    [TOTSATFD] money,
    [TOTMONOFD] money,
    [TOTPOLYFD] money,
    [SODIUM] money
);
CREATE TABLE [FoodCategory] (
    [FoodCategoryID] nchar(4) PRIMARY KEY,
    [FoodGroupID] nchar(2),
    [FoodCategory] nvarchar(50)
);
CREATE TABLE [FoodGroups] (
    [FoodGroupID] nchar(2) PRIMARY KEY,
    [FoodGroup] nvarchar(350)
);
CREATE TABLE [GeneralLedger] (
    [GLGUID] uniqueidentifier PRIMARY KEY,
    [InvoicePrinted] bit,
    [InvoiceStatus] int,
    [GLTransactionDateTime] datetime,
    [GLTransactionTypeID] int,
    [GLAmount] money,
    [GLTransactionNotes] ntext,
    [GLPaymentBanked] bit,
    [GLPaymentBankedDate] datetime,
    [GLID] int,
    [ChequeNumber] nvarchar(50),
    [GLPaidByClientEntryTypeID] int,
    [GLFullPartialPayment] int,
    [GLAutoGeneratedPaymentGUID] uniqueidentifier,
    [GLAutoGeneratePayment] bit,
    [GLAutoGeneratePaymentAmount] money,
    [GLLinkToInvoice] uniqueidentifier,
    [GLTransactionNotes_Private] nvarchar(250),
    [ClientGUID] uniqueidentifier,
    [GLEntryCreatedBy] int,
    [GLPractitionerID] int,
    [GLLocationID] int,
    [GLPaymentTypeGUID] uniqueidentifier,
    [GLReferenceToClientGUID] uniqueidentifier
);
CREATE TABLE [GeneralLedgerNextID] (
    [PKGLNextID] uniqueidentifier PRIMARY KEY,
    [GLNextIDTransactionTypeID] int,
    [GLNextIDLocationID] int,
    [GLNextID] int
);
CREATE TABLE [GeneralLedgerPayment] (
    [GeneralLedgerPaymentGUID] uniqueidentifier PRIMARY KEY,
    [AmountPaid] money,
    [GeneralLedgerPaymentGST] money,
    [GLGUID] uniqueidentifier,
    [GLPaymentForGLGUID] uniqueidentifier
);
CREATE TABLE [GEvent] (
    [AppointmentGUID] uniqueidentifier PRIMARY KEY,
    [GEventID] nvarchar(200)
);
CREATE TABLE [GSTCode] (
    [GSTCodeGUID] uniqueidentifier PRIMARY KEY,
    [GSTCode] nvarchar(50),
    [GSTCodeDescription] nvarchar(100)
);
CREATE TABLE [HealthFund] (
    [HealthFundGUID] uniqueidentifier PRIMARY KEY,
    [HealthFund] nvarchar(50)
);
CREATE TABLE [InsuranceType] (
    [InsuranceTypeID] int PRIMARY KEY,
    [InsuranceType] nvarchar(50)
);
CREATE TABLE [InvoicesItems] (
    [InvoiceItemGUID] uniqueidentifier PRIMARY KEY,
    [GLGUID] uniqueidentifier,
    [InvoiceItemSellPrice] money,
    [ItemDiscount] money,
    [ItemGSTAmount] money,
    [ItemQuantity] int,
    [InvoiceItemCode] nvarchar(50),
    [InvoiceItemDescription] nvarchar(250),
    [ItemGUID] uniqueidentifier,
    [InvoiceItemAppointmentGUID] uniqueidentifier,
    [InvoiceItemReferencedClientGUID] uniqueidentifier
);
CREATE TABLE [Items] (
    [ItemGUID] uniqueidentifier PRIMARY KEY,
    [IsSaleable] bit,
    [IsConsultationType] bit,
    [GSTApplicable] bit,
    [SellPriceIncludesGST] bit,
    [ConsultationTypeColour] int,
    [ItemCode] nvarchar(50),
    [ItemDescription] nvarchar(50),
    [ItemLongDescription] ntext,
    [ItemSellPrice] money,
    [DefaultConsultationDuration] int,
    [AccountGUID] uniqueidentifier,
    [GroupConsultation] bit,
    [GSTCodeGUID] uniqueidentifier,
    [AccountingItemCode] nvarchar(30)
);
CREATE TABLE [Layout] (
    [LayoutID] int PRIMARY KEY,
    [LayoutDetails] nvarchar(100)
);
CREATE TABLE [Letters] (
    [LetterID] int PRIMARY KEY,
    [LetterDescription] ntext,
    [LetterFileLocation] nvarchar(200)
);
CREATE TABLE [Locations] (
    [LocationID] int PRIMARY KEY,
    [LocationColour] int,
    [LocationNextInvoiceNumber] int,
    [LocationNextPaymentNumber] int,
    [Location] nvarchar(50),
    [LocationAddressLine1] nvarchar(200),
    [LocationAddressLine2] nvarchar(200),
    [LocationPhone] nvarchar(14),
    [LocationEmail] nvarchar(50),
    [LocationFax] nvarchar(14),
    [LocationInactive] bit,
    [LocationAbbreviation] nvarchar(3),
    [PostcodeGUID] uniqueidentifier
);
CREATE TABLE [MaintenanceItems] (
    [MaintenanceItemID] int PRIMARY KEY,
    [MaintenanceItemDescription] nvarchar(50),
    [AppComponent] nvarchar(50),
    [MaintenanceItemDescriptionLong] nvarchar(200)
);
CREATE TABLE [MaritalStatus] (
    [MaritalStatusGUID] uniqueidentifier PRIMARY KEY,
    [MaritalStatus] nvarchar(50)
);
CREATE TABLE [MedicalConditions] (
    [MedicalConditionGUID] uniqueidentifier PRIMARY KEY,
    [MedicalConditionDescription] nvarchar(200)
);
CREATE TABLE [Medications] (
    [MedicationGUID] uniqueidentifier PRIMARY KEY,
    [Medication] nvarchar(100)
);
CREATE TABLE [Notes] (
    [NoteGUID] uniqueidentifier PRIMARY KEY,
    [NoteCreated] datetime,
    [IsPublic] bit,
    [SendAsPopup] bit,
    [UserAcknowledged] bit,
    [NoteText] ntext,
    [NoteDate] datetime,
    [SendToUserID] int,
    [UserAcknowledgedTime] datetime,
    [UserID] int
);
CREATE TABLE [Nutrients] (
    [NutrientID] int PRIMARY KEY,
    [NutrientDescription] nvarchar(10),
    [NutrientDescriptionLong] nvarchar(50),
    [NutrientScale] nvarchar(4),
    [NutrientDecimalPlaces] smallint
);
CREATE TABLE [Occupations] (
    [OccupationGUID] uniqueidentifier PRIMARY KEY,
    [Occupation] nvarchar(50)
);
CREATE TABLE [PaymentTypes] (
    [PaymentTypeGUID] uniqueidentifier PRIMARY KEY,
    [PaymentType] nvarchar(50)
);
CREATE TABLE [Permissions] (
    [PermissionID] int PRIMARY KEY,
    [Description] nvarchar(200)
);
CREATE TABLE [Phone] (
    [PhoneGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [PrimaryPhone] bit,
    [PhoneNo] nvarchar(15),
    [PhoneExtension] nvarchar(15),
    [PhoneNotes] ntext,
    [PhoneTypeGUID] uniqueidentifier
);
CREATE TABLE [PhoneType] (
    [PhoneTypeGUID] uniqueidentifier PRIMARY KEY,
    [IsMobilePhoneType] bit,
    [PhoneType] nchar(20)
);
CREATE TABLE [Postcode] (
    [PostcodeGUID] uniqueidentifier PRIMARY KEY,
    [Suburb] nvarchar(50),
    [Postcode] nvarchar(10),
    [StateID] int
);
CREATE TABLE [PractitionerSchedule] (
    [PractitionerScheduleGUID] uniqueidentifier PRIMARY KEY,
    [AppointmentType] int,
    [StartDate] datetime,
    [EndDate] datetime,
    [AllDay] bit,
    [Subject] nvarchar(100),
    [Location] nvarchar(100),
    [Description] ntext,
    [Status] int,
    [Label] bigint,
    [RecurrenceInfo] ntext,
    [ReminderInfo] ntext,
    [ResourceID] int
);
CREATE TABLE [PractitionerTypes] (
    [PractitionerTypeID] int PRIMARY KEY,
    [PractitionerType] nvarchar(50)
);
CREATE TABLE [ProviderDetails] (
    [ProviderDetailsGUID] uniqueidentifier PRIMARY KEY,
    [ProviderNumber] nvarchar(50),
    [UserID] int,
    [LocationID] int,
    [HealthFundGUID] uniqueidentifier
);
CREATE TABLE [Referral] (
    [ReferralGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [ReferralDetails] ntext,
    [ReferralDate] datetime,
    [ReferralDurationMonths] int,
    [ReferralDurationNoOfVisits] int,
    [IsCurrentReferral] bit,
    [EAPReferralNumber] nvarchar(50),
    [EAPReferralQtyUsed] int,
    [ReferralATAPSNo] nvarchar(50),
    [ReferralOrderNo] nvarchar(50),
    [InsuranceTypeID] int,
    [ReferrerGUID] uniqueidentifier,
    [ReferralReasonGUID] uniqueidentifier,
    [lives_alone] nvarchar(100),
    [low_income] nvarchar(100),
    [education] nvarchar(100),
    [additional_sessions] bit,
    [conclusion] nvarchar(100),
    [icd_other] nvarchar(100),
    [icd_unknown] bit,
    [icd_f1] bit,
    [icd_f2] bit,
    [icd_f3] bit,
    [icd_f4] bit,
    [icd_f5] bit,
    [st_diagnosis] bit,
    [st_psycho_ed] bit,
    [st_cbt_behaviour] bit,
    [st_cbt_cognitive] bit,
    [st_cbt_relaxation] bit,
    [st_cbt_skills] bit,
    [st_cbt_other] nvarchar(100),
    [st_interpersonal] bit,
    [st_other] nvarchar(100),
    [st_narrative] bit,
    [med_benzo] bit,
    [med_antidep] bit,
    [med_mood] bit,
    [med_pheno] bit,
    [previous_care] nvarchar(100),
    [referral_type] nvarchar(50),
    [icd_no_formal_diagnosis] bit,
    [st_family_therapy] bit,
    [st_parent_behaviour] bit,
    [st_play_therapy] bit,
    [birth_date] datetime,
    [due_birth_date] datetime,
    [referrer_type] nvarchar(50)
);
CREATE TABLE [ReferralReason] (
    [ReferralReasonGUID] uniqueidentifier PRIMARY KEY,
    [ReferralReasonAbbreviation] nvarchar(10),
    [ReferralReason] nvarchar(100)
);
CREATE TABLE [ReferralSource] (
    [ReferralSourceGUID] uniqueidentifier PRIMARY KEY,
    [ReferralSource] nvarchar(50)
);
CREATE TABLE [Referrers] (
    [ReferrerGUID] uniqueidentifier PRIMARY KEY,
    [ReferrerCreated] datetime,
    [ReferrerFirstName] nvarchar(50),
    [ReferrerLastName] nvarchar(50),
    [ReferrerOrganisation] nvarchar(100),
    [ReferrerPhone1] nvarchar(50),
    [ReferrerPhone2] nvarchar(50),
    [ReferrerFax] nvarchar(50),
    [ReferrerAddressLine1] nvarchar(100),
    [ReferrerAddressLine2] nvarchar(100),
    [ReferrerProviderID] nvarchar(50),
    [ReferrerEmail] nvarchar(50),
    [ArgusEmailAddress] nvarchar(50),
    [ReferrerSecureMessagingProvider] nvarchar(1),
    [ReferralNetUserID] nvarchar(100),
    [MedicalObjectsUserID] nvarchar(50),
    [ReferrerInactive] bit,
    [ReferralSourceGUID] uniqueidentifier,
    [ReferrerTitleGUID] uniqueidentifier,
    [ReferrerPostcodeGUID] uniqueidentifier,
    [ReferrerATAPSCode] int,
    [ReferrerATAPSType] nvarchar(100)
);
CREATE TABLE [ReportDefinition] (
    [ReportGUID] uniqueidentifier PRIMARY KEY,
    [ReportName] nvarchar(100),
    [ReportDescription] nvarchar(100),
    [ReportQueryString] nvarchar(100)
);
CREATE TABLE [ServeFrequency] (
    [ServeFrequencyID] int PRIMARY KEY,
    [ServeFrequency] nvarchar(20),
    [ServeFrequencyNumeric] int
);
CREATE TABLE [ServeSize] (
    [ServeSizeID] int PRIMARY KEY,
    [FoodID] nchar(8),
    [Measure] nvarchar(255),
    [GramWeight] money
);
CREATE TABLE [Snippets] (
    [SnippetGUID] uniqueidentifier PRIMARY KEY,
    [SnippetDescription] nvarchar(100),
    [SnippetText] ntext
);
CREATE TABLE [StateRegion] (
    [StateID] int PRIMARY KEY,
    [StateRegion] nvarchar(100)
);
CREATE TABLE [Supplements] (
    [SupplementGUID] uniqueidentifier PRIMARY KEY,
    [SupplementDescription] nvarchar(100)
);
CREATE TABLE [SyncGroup] (
    [SyncGroupID] int PRIMARY KEY,
    [SyncGroup] nvarchar(50)
);
CREATE TABLE [SyncTable] (
    [SyncTableID] int PRIMARY KEY,
    [SyncTable] nvarchar(50),
    [SyncOrder] int,
    [SyncGroupID] int
);
CREATE TABLE [Task] (
    [TaskGUID] uniqueidentifier PRIMARY KEY,
    [TaskTemplate] uniqueidentifier,
    [Client] uniqueidentifier,
    [UserIDs] nvarchar(256),
    [DateCreated] datetime,
    [DateDue] datetime,
    [DateCompleted] datetime,
    [CreatedByUserID] int,
    [Message] ntext,
    [Completed] bit,
    [FileAttachment] nvarchar(256),
    [PrivateTask] bit,
    [IsSMSReply] bit,
    [ContactGUID] uniqueidentifier
);
CREATE TABLE [TaskTemplate] (
    [TaskTemplateGUID] uniqueidentifier PRIMARY KEY,
    [Colour] int,
    [Name] nvarchar(256),
    [Description] nvarchar(1024),
    [FileName] nvarchar(256),
    [DefaultDelay] int,
    [DefaultMessage] ntext
);
CREATE TABLE [Templates] (
    [TemplateID] int PRIMARY KEY,
    [DefaultTemplate] bit,
    [TemplateName] nvarchar(100),
    [MessageSubjectLine] nvarchar(200),
    [TemplateText] ntext,
    [ContactTypeID] int
);
CREATE TABLE [TemplateVariables] (
    [TemplateVariableID] int PRIMARY KEY,
    [TemplateVariable] nvarchar(50),
    [DatabaseField] nvarchar(50)
);
CREATE TABLE [Titles] (
    [TitleGUID] uniqueidentifier PRIMARY KEY,
    [Title] nvarchar(50),
    [TitleGender] nvarchar(1)
);
CREATE TABLE [UserPermissions] (
    [UserPermissionID] int PRIMARY KEY,
    [PermissionID] int,
    [UserID] int,
    [Permitted] bit
);
CREATE TABLE [Users] (
    [UserID] int PRIMARY KEY,
    [UserDateCreated] datetime,
    [MustChangePasswordAtLogin] bit,
    [IsAdmin] bit,
    [UserPassword] nvarchar(50),
    [UserEnabled] bit,
    [UserFirstname] nvarchar(40),
    [UserLastName] nvarchar(40),
    [LastLoggedOn] datetime,
    [UsersTimestamp] datetime,
    [UserDateOfBirth] datetime,
    [DefaultA4Printer] nvarchar(50),
    [DefaultLabelPrinter] nvarchar(50),
    [UserEmailAddress] nvarchar(50),
    [PractitionerQualifications1] nvarchar(50),
    [PractitionerQualifications2] nvarchar(50),
    [UserABN] nvarchar(50),
    [UserBankBSB] nvarchar(10),
    [UserBankBranch] nvarchar(50),
    [UserBankAccountNumber] nvarchar(50),
    [UserBankAccountName] nvarchar(50),
    [UserUseBusinessABN] bit,
    [UserUseBusinessBankingDetails] bit,
    [UserArgusEmailAddress] nvarchar(50),
    [UserReferralNetAccount] nvarchar(50),
    [WindowsUserLogon] nvarchar(100),
    [UserReferralNetAccountPassword] nvarchar(50),
    [UserArgusPassword] nvarchar(50),
    [UserSMSTemplate] int,
    [UserEmailTemplate] int,
    [AccessLevelID] int,
    [UserTitleGUID] uniqueidentifier,
    [IsAllowSendEmailOnAppointmentChanges] bit,
    [GSyncDaysFwd] int,
    [GSyncDaysPrev] int,
    [GoogleSyncEnabled] bit,
    [LastGoogleEventTime] datetime,
    [LastGoogleSyncTime] datetime,
    [GCalId] nvarchar(100),
    [GooglePwd] nvarchar(100),
    [GoogleLogin] nvarchar(100),
    [UserMedicalObjectsID] nvarchar(50),
    [iCalID] uniqueidentifier,
    [SendDailyTaskList] bit
);
CREATE TABLE [WaitingList] (
    [WaitingListGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [DayOfWeek] nvarchar(50),
    [TimeOfDay] nvarchar(50),
    [WaitingListNotes] nvarchar(800),
    [PractitionerID] int,
    [PractitionerIDs] nvarchar(100),
    [LocationIDs] nvarchar(100),
    [DateAdded] datetime
);
CREATE TABLE [OPTIONS] (
    [OPTION_] nvarchar(100) PRIMARY KEY,
    [VALUE] nvarchar(255)
);
CREATE TABLE [AlertType] (
    [AlertTypeGUID] uniqueidentifier PRIMARY KEY
);
CREATE TABLE [AlertGroup] (
    [AlertGroupGUID] uniqueidentifier PRIMARY KEY
);
CREATE TABLE [ClientResources] (
    [ResourceGUID] uniqueidentifier PRIMARY KEY,
    [ClientGUID] uniqueidentifier,
    [ResourceDueDate] datetime
);
CREATE TABLE [appointments_DueDates] (
    [APPT_ID_] int,
    [days_to_add_] int
);
CREATE TABLE [appointments_past] (
    [appt_id_] int PRIMARY KEY,
    [ClientID_] uniqueidentifier,
    [CONSULT_] int,
    [DATE_] datetime
);
CREATE TABLE [consult_dat] (
    [CONSULT_ID_] int PRIMARY KEY,
    [ok_to_autogrp_] int
);
INSERT INTO [AccessLevels] ([AccessLevelID], [AccessLevel]) VALUES (1, 'Reception');
INSERT INTO [AccessLevels] ([AccessLevelID], [AccessLevel]) VALUES (2, 'Practitioner');
INSERT INTO [Titles] ([TitleGUID], [Title], [TitleGender]) VALUES ('3b9d2f64-8a17-4c55-b0e2-7d41c6a95e08', 'Dr', '');
INSERT INTO [Users] ([UserID], [UserFirstname], [UserLastName], [IsAdmin], [UserEnabled], [MustChangePasswordAtLogin], [AccessLevelID], [DefaultA4Printer], [UserTitleGUID]) VALUES (1, 'Default', 'User', 1, 1, 0, 2, '0', '3b9d2f64-8a17-4c55-b0e2-7d41c6a95e08');
INSERT INTO [CalendarVisibility] ([UserCalendarViewGUID], [UserID], [PractitionerID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour]) VALUES ('6f1c7a52-3e0b-4d2a-9b61-2c8e5f0d4a17', 1, 1, 1, 0, -4128832);
INSERT INTO [Locations] ([LocationID], [Location], [LocationNextInvoiceNumber], [LocationNextPaymentNumber], [LocationInactive]) VALUES (0, 'Main', 1, 1, 0);
INSERT INTO [ClientEntryType] ([ClientEntryTypeID], [ClientEntryType]) VALUES (1, 'Client');
INSERT INTO [ClientEntryType] ([ClientEntryTypeID], [ClientEntryType]) VALUES (2, 'Meeting');
INSERT INTO [ClientEntryType] ([ClientEntryTypeID], [ClientEntryType]) VALUES (3, 'Third Party');
INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (1, 'Phone');
INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (2, 'Email');
INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (3, 'SMS');
INSERT INTO [ContactTypes] ([ContactTypeID], [ContactType]) VALUES (4, 'Letter');
INSERT INTO [DBOptions] ([DBOptionID], [DBOption], [DBOptionValue]) VALUES (1, 'BaseLocationID', '0');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (1, 'Accounts', 'AccountView', 'The accounts that items and prices are booked to');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (2, 'Items and Prices', 'ItemsView', 'The items, services and their prices that invoices list');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (3, 'Titles', 'TitlesView', 'The titles of clients, referrers and users');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (4, 'Foods', 'FoodView', 'The foods of the food analysis');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (5, 'Food Categories', 'FoodCategorysView', 'The categories of the foods');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (6, 'Food Groups', 'FoodGroupsView', 'The groups of the food categories');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (7, 'Referrers', 'ReferrersMainView', 'The referrers who send clients, with their addresses and messaging IDs');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (8, 'Referral Sources', 'ReferralSourceView', 'Where referrers and referrals come from');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (9, 'Health Funds', 'HealthFundView', 'The health funds of clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (10, 'Referral Reasons', 'ReferralReasonView', 'The reasons clients are referred');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (11, 'Supplements', 'SupplementsView', 'The supplements clients take');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (12, 'Medical Conditions', 'MedicalConditionsView', 'The medical conditions of clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (13, 'Meeting Types', 'MeetingTypeView', 'The kinds of meeting the appointment book holds');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (14, 'Phone Types', 'PhoneTypesView', 'The kinds of phone number');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (15, 'Payment Types', 'PaymentTypesView', 'The ways clients pay');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (16, 'States and Regions', 'StateRegionView', 'The states and regions of postcodes');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (17, 'Occupations', 'OccupationsView', 'The occupations of clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (18, 'Postcodes', 'PostcodesView', 'The suburbs and their postcodes');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (19, 'Medications', 'MedicationsView', 'The medications clients take');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (20, 'Cancellation Reasons', 'CancellationReasonView', 'The reasons appointments are cancelled');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (21, 'Third Party Billers', 'ThirdPartyBillersView', 'The third parties that are billed for clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (22, 'Ethnicity', 'EthnicityView', 'The ethnic backgrounds of clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (23, 'Benefit Types', 'BenefitTypesView', 'The benefits clients receive');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (24, 'Marital Status', 'MaritalStatusView', 'The marital states of clients');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (25, 'Expense Categories', 'CategoryExpensesView', 'The categories of expenses');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (26, 'Custom Lists', 'CustomListView', 'Lists of the practice');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (27, 'Custom List Items', 'CustomListItemView', 'The items of the custom lists');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (28, 'Custom List Fields', 'CustomListFieldView', 'The fields of the client screen that the custom lists fill');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (29, 'GST Codes', 'GSTCodeView', 'The GST codes of items');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (30, 'Client Bulk Edit', 'ClientBulkEditView', 'Change several clients at once');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (31, 'Snippets', 'SnippetsView', 'Pieces of text to insert into notes');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (32, 'Reports', 'ReportsView', 'Reports of the practice');
INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (33, 'Task Templates', 'TaskTemplatesView', 'The templates tasks are made from');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1000, 'Appointments Not Invoiced report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1001, 'Open Invoices report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1002, 'Appointment Summary report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1003, 'Contact Details Export');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1004, 'Item Sales report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1005, 'Birthdays report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1006, 'Client Statistics');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1007, 'Outstanding Balance report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1008, 'Outstanding Invoices report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1009, 'Banking report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1010, 'Referral report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1011, 'Transaction Summary');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1012, 'Full Client List');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1013, 'Client Analysis');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1014, 'Invoices');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1015, 'Items and Prices');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1016, 'Expenses');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1018, 'Delete invoices');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1019, 'Client documents');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1020, 'Client contacts');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1021, 'Referrers');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1022, 'Custom reports');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1023, 'Tasks Master report');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1024, 'Task Templates');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1025, 'Edit the clients of other practitioners');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1026, 'Edit phone calls');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1029, 'Client resources');
INSERT INTO [Permissions] ([PermissionID], [Description]) VALUES (1030, 'MailChimp');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (1, '[ClientFullName]', 'ClientFullName');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (2, '[Location]', 'Location');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (3, '[DayOfWeek]', 'AppointmentDate');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (4, '[Date]', 'AppointmentDate');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (5, '[Time]', 'AppointmentStartTime');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (6, '[ClientFirstName]', 'FirstName');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (7, '[UserFullName]', 'UserFullName');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (8, '[LocationAddress]', 'LocationAddressLine1');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (9, '[LocationSuburb]', 'Suburb');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (10, '[LocationPhone]', 'LocationPhone');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (11, '[PractitionerFullName]', 'UserFullName');
INSERT INTO [TemplateVariables] ([TemplateVariableID], [TemplateVariable], [DatabaseField]) VALUES (12, '[LocationReturnEmail]', 'LocationEmail');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (1, 'NT');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (2, 'NSW');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (3, 'VIC');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (4, 'QLD');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (5, 'SA');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (6, 'WA');
INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (7, 'TAS');
INSERT INTO [AddressType] ([AddressTypeGUID], [AddressType]) VALUES ('11d0407b-d914-4e09-83fb-70a85e5c9ced', 'Home');
INSERT INTO [AddressType] ([AddressTypeGUID], [AddressType]) VALUES ('cb3b4dc9-a8e6-428c-a142-94efa7e8f95f', 'Work');
INSERT INTO [PhoneType] ([PhoneTypeGUID], [IsMobilePhoneType], [PhoneType]) VALUES ('8dda4e67-3d58-4fdf-ac1a-175fa24b4f84', 0, 'Home');
INSERT INTO [PhoneType] ([PhoneTypeGUID], [IsMobilePhoneType], [PhoneType]) VALUES ('34c527fe-4ade-4def-bbda-f1b16b928ee3', 0, 'Work');
