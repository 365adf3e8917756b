Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class ConsultationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Public ReadOnly Property CNumeric47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric47
            End Get
        End Property

        Public ReadOnly Property CNumeric48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric48
            End Get
        End Property

        Public ReadOnly Property CNumeric49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric49
            End Get
        End Property

        Public ReadOnly Property CNumeric50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric50
            End Get
        End Property

        Public ReadOnly Property CNumeric51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric51
            End Get
        End Property

        Public ReadOnly Property CNumeric52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric52
            End Get
        End Property

        Public ReadOnly Property CNumeric53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric53
            End Get
        End Property

        Public ReadOnly Property CNumeric54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric54
            End Get
        End Property

        Public ReadOnly Property CNumeric55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric55
            End Get
        End Property

        Public ReadOnly Property CNumeric56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric56
            End Get
        End Property

        Public ReadOnly Property CNumeric57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric57
            End Get
        End Property

        Public ReadOnly Property CNumeric58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric58
            End Get
        End Property

        Public ReadOnly Property CNumeric59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric59
            End Get
        End Property

        Public ReadOnly Property CNumeric60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric60
            End Get
        End Property

        Public ReadOnly Property CNumeric61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric61
            End Get
        End Property

        Public ReadOnly Property CNumeric62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric62
            End Get
        End Property

        Public ReadOnly Property CNumeric63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric63
            End Get
        End Property

        Public ReadOnly Property CNumeric64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric64
            End Get
        End Property

        Public ReadOnly Property CNumeric65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric65
            End Get
        End Property

        Public ReadOnly Property CNumeric66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric66
            End Get
        End Property

        Public ReadOnly Property CNumeric67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric67
            End Get
        End Property

        Public ReadOnly Property CNumeric68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric68
            End Get
        End Property

        Public ReadOnly Property CNumeric69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric69
            End Get
        End Property

        Public ReadOnly Property CNumeric70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric70
            End Get
        End Property

        Public Event ConsultationRowChanged As ConsultationRowChangeEventHandler

        Public Event ConsultationRowChanging As ConsultationRowChangeEventHandler

        Public Event ConsultationRowDeleted As ConsultationRowChangeEventHandler

        Public Event ConsultationRowDeleting As ConsultationRowChangeEventHandler

        Public Overloads Function AddConsultationRow(ByVal appointmentGUID As System.Guid, ByVal cBool120 As Boolean, ByVal cBool121 As Boolean, ByVal cBool122 As Boolean, ByVal cBool123 As Boolean, ByVal cBool124 As Boolean, ByVal cBool125 As Boolean, ByVal cBool126 As Boolean, ByVal cBool127 As Boolean, ByVal cBool128 As Boolean, ByVal cBool129 As Boolean, ByVal cBool130 As Boolean, ByVal cBool131 As Boolean, ByVal cBool132 As Boolean, ByVal cBool133 As Boolean, ByVal cBool134 As Boolean, ByVal cBool135 As Boolean, ByVal cBool136 As Boolean, ByVal cBool137 As Boolean, ByVal cBool138 As Boolean, ByVal cBool139 As Boolean, ByVal cBool140 As Boolean, ByVal cNumeric16 As Decimal, ByVal cNumeric17 As Decimal, ByVal cNumeric18 As Decimal, ByVal cNumeric19 As Decimal, ByVal cNumeric20 As Decimal, ByVal cNumeric21 As Decimal, ByVal cNumeric22 As Decimal, ByVal cNumeric23 As Decimal, ByVal cNumeric24 As Decimal, ByVal cNumeric25 As Decimal, ByVal cNumeric26 As Decimal, ByVal cNumeric27 As Decimal, ByVal cNumeric28 As Decimal, ByVal cNumeric29 As Decimal, ByVal cNumeric30 As Decimal, ByVal cNumeric31 As Decimal, ByVal cNumeric32 As Decimal, ByVal cNumeric33 As Decimal, ByVal cNumeric34 As Decimal, ByVal cNumeric35 As Decimal, ByVal cNumeric36 As Decimal, ByVal cNumeric37 As Decimal, ByVal cNumeric38 As Decimal, ByVal cNumeric39 As Decimal, ByVal cNumeric40 As Decimal, ByVal cNumeric41 As Decimal, ByVal cNumeric42 As Decimal, ByVal cNumeric43 As Decimal, ByVal cNumeric44 As Decimal, ByVal cNumeric45 As Decimal, ByVal cNumeric46 As Decimal, ByVal cNumeric47 As Decimal, ByVal cNumeric48 As Decimal, ByVal cNumeric49 As Decimal, ByVal cNumeric50 As Decimal, ByVal cNumeric51 As Decimal, ByVal cNumeric52 As Decimal, ByVal cNumeric53 As Decimal, ByVal cNumeric54 As Decimal, ByVal cNumeric55 As Decimal, ByVal cNumeric56 As Decimal, ByVal cNumeric57 As Decimal, ByVal cNumeric58 As Decimal, ByVal cNumeric59 As Decimal, ByVal cNumeric60 As Decimal, ByVal cNumeric61 As Decimal, ByVal cNumeric62 As Decimal, ByVal cNumeric63 As Decimal, ByVal cNumeric64 As Decimal, ByVal cNumeric65 As Decimal, ByVal cNumeric66 As Decimal, ByVal cNumeric67 As Decimal, ByVal cNumeric68 As Decimal, ByVal cNumeric69 As Decimal, ByVal cNumeric70 As Decimal) As ConsultationRow
            Dim rowConsultationRow As ConsultationRow = CType(Me.NewRow, ConsultationRow)
            rowConsultationRow("AppointmentGUID") = appointmentGUID
            rowConsultationRow("CBool120") = cBool120
            rowConsultationRow("CBool121") = cBool121
            rowConsultationRow("CBool122") = cBool122
            rowConsultationRow("CBool123") = cBool123
            rowConsultationRow("CBool124") = cBool124
            rowConsultationRow("CBool125") = cBool125
            rowConsultationRow("CBool126") = cBool126
            rowConsultationRow("CBool127") = cBool127
            rowConsultationRow("CBool128") = cBool128
            rowConsultationRow("CBool129") = cBool129
            rowConsultationRow("CBool130") = cBool130
            rowConsultationRow("CBool131") = cBool131
            rowConsultationRow("CBool132") = cBool132
            rowConsultationRow("CBool133") = cBool133
            rowConsultationRow("CBool134") = cBool134
            rowConsultationRow("CBool135") = cBool135
            rowConsultationRow("CBool136") = cBool136
            rowConsultationRow("CBool137") = cBool137
            rowConsultationRow("CBool138") = cBool138
            rowConsultationRow("CBool139") = cBool139
            rowConsultationRow("CBool140") = cBool140
            rowConsultationRow("CNumeric16") = cNumeric16
            rowConsultationRow("CNumeric17") = cNumeric17
            rowConsultationRow("CNumeric18") = cNumeric18
            rowConsultationRow("CNumeric19") = cNumeric19
            rowConsultationRow("CNumeric20") = cNumeric20
            rowConsultationRow("CNumeric21") = cNumeric21
            rowConsultationRow("CNumeric22") = cNumeric22
            rowConsultationRow("CNumeric23") = cNumeric23
            rowConsultationRow("CNumeric24") = cNumeric24
            rowConsultationRow("CNumeric25") = cNumeric25
            rowConsultationRow("CNumeric26") = cNumeric26
            rowConsultationRow("CNumeric27") = cNumeric27
            rowConsultationRow("CNumeric28") = cNumeric28
            rowConsultationRow("CNumeric29") = cNumeric29
            rowConsultationRow("CNumeric30") = cNumeric30
            rowConsultationRow("CNumeric31") = cNumeric31
            rowConsultationRow("CNumeric32") = cNumeric32
            rowConsultationRow("CNumeric33") = cNumeric33
            rowConsultationRow("CNumeric34") = cNumeric34
            rowConsultationRow("CNumeric35") = cNumeric35
            rowConsultationRow("CNumeric36") = cNumeric36
            rowConsultationRow("CNumeric37") = cNumeric37
            rowConsultationRow("CNumeric38") = cNumeric38
            rowConsultationRow("CNumeric39") = cNumeric39
            rowConsultationRow("CNumeric40") = cNumeric40
            rowConsultationRow("CNumeric41") = cNumeric41
            rowConsultationRow("CNumeric42") = cNumeric42
            rowConsultationRow("CNumeric43") = cNumeric43
            rowConsultationRow("CNumeric44") = cNumeric44
            rowConsultationRow("CNumeric45") = cNumeric45
            rowConsultationRow("CNumeric46") = cNumeric46
            rowConsultationRow("CNumeric47") = cNumeric47
            rowConsultationRow("CNumeric48") = cNumeric48
            rowConsultationRow("CNumeric49") = cNumeric49
            rowConsultationRow("CNumeric50") = cNumeric50
            rowConsultationRow("CNumeric51") = cNumeric51
            rowConsultationRow("CNumeric52") = cNumeric52
            rowConsultationRow("CNumeric53") = cNumeric53
            rowConsultationRow("CNumeric54") = cNumeric54
            rowConsultationRow("CNumeric55") = cNumeric55
            rowConsultationRow("CNumeric56") = cNumeric56
            rowConsultationRow("CNumeric57") = cNumeric57
            rowConsultationRow("CNumeric58") = cNumeric58
            rowConsultationRow("CNumeric59") = cNumeric59
            rowConsultationRow("CNumeric60") = cNumeric60
            rowConsultationRow("CNumeric61") = cNumeric61
            rowConsultationRow("CNumeric62") = cNumeric62
            rowConsultationRow("CNumeric63") = cNumeric63
            rowConsultationRow("CNumeric64") = cNumeric64
            rowConsultationRow("CNumeric65") = cNumeric65
            rowConsultationRow("CNumeric66") = cNumeric66
            rowConsultationRow("CNumeric67") = cNumeric67
            rowConsultationRow("CNumeric68") = cNumeric68
            rowConsultationRow("CNumeric69") = cNumeric69
            rowConsultationRow("CNumeric70") = cNumeric70
            Me.Rows.Add(rowConsultationRow)
            Return rowConsultationRow
        End Function

        Public Function FindByConsultationGUID(ByVal consultationGUID As System.Guid) As ConsultationRow
            Return CType(Me.Rows.Find(New Object() {consultationGUID}), ConsultationRow)
        End Function

        Friend Sub InitVars()
            Me.columnConsultationGUID = MyBase.Columns("ConsultationGUID")
            Me.columnAppointmentGUID = MyBase.Columns("AppointmentGUID")
            Me.columnCNumeric1 = MyBase.Columns("CNumeric1")
            Me.columnCNumeric2 = MyBase.Columns("CNumeric2")
            Me.columnCNumeric3 = MyBase.Columns("CNumeric3")
            Me.columnCNumeric4 = MyBase.Columns("CNumeric4")
            Me.columnCNumeric5 = MyBase.Columns("CNumeric5")
            Me.columnCNumeric6 = MyBase.Columns("CNumeric6")
            Me.columnCNumeric7 = MyBase.Columns("CNumeric7")
            Me.columnCNumeric8 = MyBase.Columns("CNumeric8")
            Me.columnCNumeric9 = MyBase.Columns("CNumeric9")
            Me.columnCNumeric10 = MyBase.Columns("CNumeric10")
            Me.columnCNumeric11 = MyBase.Columns("CNumeric11")
            Me.columnCNumeric12 = MyBase.Columns("CNumeric12")
            Me.columnCNumeric13 = MyBase.Columns("CNumeric13")
            Me.columnCNumeric14 = MyBase.Columns("CNumeric14")
            Me.columnCNumeric15 = MyBase.Columns("CNumeric15")
            Me.columnCText1 = MyBase.Columns("CText1")
            Me.columnCText2 = MyBase.Columns("CText2")
            Me.columnCText3 = MyBase.Columns("CText3")
            Me.columnCText4 = MyBase.Columns("CText4")
            Me.columnCText5 = MyBase.Columns("CText5")
            Me.columnCText6 = MyBase.Columns("CText6")
            Me.columnCText7 = MyBase.Columns("CText7")
            Me.columnCText8 = MyBase.Columns("CText8")
            Me.columnCText9 = MyBase.Columns("CText9")
            Me.columnCText10 = MyBase.Columns("CText10")
            Me.columnCText11 = MyBase.Columns("CText11")
            Me.columnCText12 = MyBase.Columns("CText12")
            Me.columnCText13 = MyBase.Columns("CText13")
            Me.columnCText14 = MyBase.Columns("CText14")
            Me.columnCText15 = MyBase.Columns("CText15")
            Me.columnCText16 = MyBase.Columns("CText16")
            Me.columnCText17 = MyBase.Columns("CText17")
            Me.columnCText18 = MyBase.Columns("CText18")
            Me.columnCText19 = MyBase.Columns("CText19")
            Me.columnCText20 = MyBase.Columns("CText20")
            Me.columnCBool1 = MyBase.Columns("CBool1")
            Me.columnCBool2 = MyBase.Columns("CBool2")
            Me.columnCBool3 = MyBase.Columns("CBool3")
            Me.columnCBool4 = MyBase.Columns("CBool4")
            Me.columnCBool5 = MyBase.Columns("CBool5")
            Me.columnCBool6 = MyBase.Columns("CBool6")
            Me.columnCBool7 = MyBase.Columns("CBool7")
            Me.columnCBool8 = MyBase.Columns("CBool8")
            Me.columnCBool9 = MyBase.Columns("CBool9")
            Me.columnCBool10 = MyBase.Columns("CBool10")
            Me.columnCText21 = MyBase.Columns("CText21")
            Me.columnCText22 = MyBase.Columns("CText22")
            Me.columnCText23 = MyBase.Columns("CText23")
            Me.columnCText24 = MyBase.Columns("CText24")
            Me.columnCText25 = MyBase.Columns("CText25")
            Me.columnCText26 = MyBase.Columns("CText26")
            Me.columnCText27 = MyBase.Columns("CText27")
            Me.columnCText28 = MyBase.Columns("CText28")
            Me.columnCText29 = MyBase.Columns("CText29")
            Me.columnCText30 = MyBase.Columns("CText30")
            Me.columnCText31 = MyBase.Columns("CText31")
            Me.columnCText32 = MyBase.Columns("CText32")
            Me.columnCText33 = MyBase.Columns("CText33")
            Me.columnCText34 = MyBase.Columns("CText34")
            Me.columnCText35 = MyBase.Columns("CText35")
            Me.columnCText36 = MyBase.Columns("CText36")
            Me.columnCText37 = MyBase.Columns("CText37")
            Me.columnCText38 = MyBase.Columns("CText38")
            Me.columnCText39 = MyBase.Columns("CText39")
            Me.columnCText40 = MyBase.Columns("CText40")
            Me.columnCText41 = MyBase.Columns("CText41")
            Me.columnCText42 = MyBase.Columns("CText42")
            Me.columnCText43 = MyBase.Columns("CText43")
            Me.columnCText44 = MyBase.Columns("CText44")
            Me.columnCText45 = MyBase.Columns("CText45")
            Me.columnCText46 = MyBase.Columns("CText46")
            Me.columnCText47 = MyBase.Columns("CText47")
            Me.columnCText48 = MyBase.Columns("CText48")
            Me.columnCText49 = MyBase.Columns("CText49")
            Me.columnCText50 = MyBase.Columns("CText50")
            Me.columnCText51 = MyBase.Columns("CText51")
            Me.columnCText52 = MyBase.Columns("CText52")
            Me.columnCText53 = MyBase.Columns("CText53")
            Me.columnCText54 = MyBase.Columns("CText54")
            Me.columnCText55 = MyBase.Columns("CText55")
            Me.columnCText56 = MyBase.Columns("CText56")
            Me.columnCText57 = MyBase.Columns("CText57")
            Me.columnCText58 = MyBase.Columns("CText58")
            Me.columnCText59 = MyBase.Columns("CText59")
            Me.columnCText60 = MyBase.Columns("CText60")
            Me.columnCText61 = MyBase.Columns("CText61")
            Me.columnCText62 = MyBase.Columns("CText62")
            Me.columnCText63 = MyBase.Columns("CText63")
            Me.columnCText64 = MyBase.Columns("CText64")
            Me.columnCText65 = MyBase.Columns("CText65")
            Me.columnCBool11 = MyBase.Columns("CBool11")
            Me.columnCBool12 = MyBase.Columns("CBool12")
            Me.columnCBool13 = MyBase.Columns("CBool13")
            Me.columnCBool14 = MyBase.Columns("CBool14")
            Me.columnCBool15 = MyBase.Columns("CBool15")
            Me.columnCBool16 = MyBase.Columns("CBool16")
            Me.columnCBool17 = MyBase.Columns("CBool17")
            Me.columnCBool18 = MyBase.Columns("CBool18")
            Me.columnCBool19 = MyBase.Columns("CBool19")
            Me.columnCBool20 = MyBase.Columns("CBool20")
            Me.columnCBool21 = MyBase.Columns("CBool21")
            Me.columnCBool22 = MyBase.Columns("CBool22")
            Me.columnCBool23 = MyBase.Columns("CBool23")
            Me.columnCBool24 = MyBase.Columns("CBool24")
            Me.columnCBool25 = MyBase.Columns("CBool25")
            Me.columnCBool26 = MyBase.Columns("CBool26")
            Me.columnCBool27 = MyBase.Columns("CBool27")
            Me.columnCBool28 = MyBase.Columns("CBool28")
            Me.columnCBool29 = MyBase.Columns("CBool29")
            Me.columnCBool30 = MyBase.Columns("CBool30")
            Me.columnCBool31 = MyBase.Columns("CBool31")
            Me.columnCBool32 = MyBase.Columns("CBool32")
            Me.columnCBool33 = MyBase.Columns("CBool33")
            Me.columnCBool34 = MyBase.Columns("CBool34")
            Me.columnCBool35 = MyBase.Columns("CBool35")
            Me.columnCBool36 = MyBase.Columns("CBool36")
            Me.columnCBool37 = MyBase.Columns("CBool37")
            Me.columnCBool38 = MyBase.Columns("CBool38")
            Me.columnCBool39 = MyBase.Columns("CBool39")
            Me.columnCBool40 = MyBase.Columns("CBool40")
            Me.columnCBool41 = MyBase.Columns("CBool41")
            Me.columnCBool42 = MyBase.Columns("CBool42")
            Me.columnCBool43 = MyBase.Columns("CBool43")
            Me.columnCBool44 = MyBase.Columns("CBool44")
            Me.columnCBool45 = MyBase.Columns("CBool45")
            Me.columnCBool46 = MyBase.Columns("CBool46")
            Me.columnCBool47 = MyBase.Columns("CBool47")
            Me.columnCBool48 = MyBase.Columns("CBool48")
            Me.columnCBool49 = MyBase.Columns("CBool49")
            Me.columnCBool50 = MyBase.Columns("CBool50")
            Me.columnCBool51 = MyBase.Columns("CBool51")
            Me.columnCBool52 = MyBase.Columns("CBool52")
            Me.columnCBool53 = MyBase.Columns("CBool53")
            Me.columnCBool54 = MyBase.Columns("CBool54")
            Me.columnCBool55 = MyBase.Columns("CBool55")
            Me.columnCBool56 = MyBase.Columns("CBool56")
            Me.columnCBool57 = MyBase.Columns("CBool57")
            Me.columnCBool58 = MyBase.Columns("CBool58")
            Me.columnCBool59 = MyBase.Columns("CBool59")
            Me.columnCBool60 = MyBase.Columns("CBool60")
            Me.columnCBool61 = MyBase.Columns("CBool61")
            Me.columnCBool62 = MyBase.Columns("CBool62")
            Me.columnCBool63 = MyBase.Columns("CBool63")
            Me.columnCBool64 = MyBase.Columns("CBool64")
            Me.columnCBool65 = MyBase.Columns("CBool65")
            Me.columnCBool66 = MyBase.Columns("CBool66")
            Me.columnCBool67 = MyBase.Columns("CBool67")
            Me.columnCBool68 = MyBase.Columns("CBool68")
            Me.columnCBool69 = MyBase.Columns("CBool69")
            Me.columnCBool70 = MyBase.Columns("CBool70")
            Me.columnCBool71 = MyBase.Columns("CBool71")
            Me.columnCBool72 = MyBase.Columns("CBool72")
            Me.columnCBool73 = MyBase.Columns("CBool73")
            Me.columnCBool74 = MyBase.Columns("CBool74")
            Me.columnCBool75 = MyBase.Columns("CBool75")
            Me.columnCBool76 = MyBase.Columns("CBool76")
            Me.columnCBool77 = MyBase.Columns("CBool77")
            Me.columnCBool78 = MyBase.Columns("CBool78")
            Me.columnCBool79 = MyBase.Columns("CBool79")
            Me.columnCBool80 = MyBase.Columns("CBool80")
            Me.columnCBool81 = MyBase.Columns("CBool81")
            Me.columnCBool82 = MyBase.Columns("CBool82")
            Me.columnCBool83 = MyBase.Columns("CBool83")
            Me.columnCBool84 = MyBase.Columns("CBool84")
            Me.columnCBool85 = MyBase.Columns("CBool85")
            Me.columnCBool86 = MyBase.Columns("CBool86")
            Me.columnCBool87 = MyBase.Columns("CBool87")
            Me.columnCBool88 = MyBase.Columns("CBool88")
            Me.columnCBool89 = MyBase.Columns("CBool89")
            Me.columnCBool90 = MyBase.Columns("CBool90")
            Me.columnCBool91 = MyBase.Columns("CBool91")
            Me.columnCBool92 = MyBase.Columns("CBool92")
            Me.columnCBool93 = MyBase.Columns("CBool93")
            Me.columnCBool94 = MyBase.Columns("CBool94")
            Me.columnCBool95 = MyBase.Columns("CBool95")
            Me.columnCBool96 = MyBase.Columns("CBool96")
            Me.columnCBool97 = MyBase.Columns("CBool97")
            Me.columnCBool98 = MyBase.Columns("CBool98")
            Me.columnCBool99 = MyBase.Columns("CBool99")
            Me.columnCBool100 = MyBase.Columns("CBool100")
            Me.columnCBool101 = MyBase.Columns("CBool101")
            Me.columnCBool102 = MyBase.Columns("CBool102")
            Me.columnCBool103 = MyBase.Columns("CBool103")
            Me.columnCBool104 = MyBase.Columns("CBool104")
            Me.columnCBool105 = MyBase.Columns("CBool105")
            Me.columnCBool106 = MyBase.Columns("CBool106")
            Me.columnCBool107 = MyBase.Columns("CBool107")
            Me.columnCBool108 = MyBase.Columns("CBool108")
            Me.columnCBool109 = MyBase.Columns("CBool109")
            Me.columnCBool110 = MyBase.Columns("CBool110")
            Me.columnCBool111 = MyBase.Columns("CBool111")
            Me.columnCBool112 = MyBase.Columns("CBool112")
            Me.columnCBool113 = MyBase.Columns("CBool113")
            Me.columnCBool114 = MyBase.Columns("CBool114")
            Me.columnCBool115 = MyBase.Columns("CBool115")
            Me.columnCBool116 = MyBase.Columns("CBool116")
            Me.columnCBool117 = MyBase.Columns("CBool117")
            Me.columnCBool118 = MyBase.Columns("CBool118")
            Me.columnCBool119 = MyBase.Columns("CBool119")
            Me.columnCBool120 = MyBase.Columns("CBool120")
            Me.columnCBool121 = MyBase.Columns("CBool121")
            Me.columnCBool122 = MyBase.Columns("CBool122")
            Me.columnCBool123 = MyBase.Columns("CBool123")
            Me.columnCBool124 = MyBase.Columns("CBool124")
            Me.columnCBool125 = MyBase.Columns("CBool125")
            Me.columnCBool126 = MyBase.Columns("CBool126")
            Me.columnCBool127 = MyBase.Columns("CBool127")
            Me.columnCBool128 = MyBase.Columns("CBool128")
            Me.columnCBool129 = MyBase.Columns("CBool129")
            Me.columnCBool130 = MyBase.Columns("CBool130")
            Me.columnCBool131 = MyBase.Columns("CBool131")
            Me.columnCBool132 = MyBase.Columns("CBool132")
            Me.columnCBool133 = MyBase.Columns("CBool133")
            Me.columnCBool134 = MyBase.Columns("CBool134")
            Me.columnCBool135 = MyBase.Columns("CBool135")
            Me.columnCBool136 = MyBase.Columns("CBool136")
            Me.columnCBool137 = MyBase.Columns("CBool137")
            Me.columnCBool138 = MyBase.Columns("CBool138")
            Me.columnCBool139 = MyBase.Columns("CBool139")
            Me.columnCBool140 = MyBase.Columns("CBool140")
            Me.columnCNumeric16 = MyBase.Columns("CNumeric16")
            Me.columnCNumeric17 = MyBase.Columns("CNumeric17")
            Me.columnCNumeric18 = MyBase.Columns("CNumeric18")
            Me.columnCNumeric19 = MyBase.Columns("CNumeric19")
            Me.columnCNumeric20 = MyBase.Columns("CNumeric20")
            Me.columnCNumeric21 = MyBase.Columns("CNumeric21")
            Me.columnCNumeric22 = MyBase.Columns("CNumeric22")
            Me.columnCNumeric23 = MyBase.Columns("CNumeric23")
            Me.columnCNumeric24 = MyBase.Columns("CNumeric24")
            Me.columnCNumeric25 = MyBase.Columns("CNumeric25")
            Me.columnCNumeric26 = MyBase.Columns("CNumeric26")
            Me.columnCNumeric27 = MyBase.Columns("CNumeric27")
            Me.columnCNumeric28 = MyBase.Columns("CNumeric28")
            Me.columnCNumeric29 = MyBase.Columns("CNumeric29")
            Me.columnCNumeric30 = MyBase.Columns("CNumeric30")
            Me.columnCNumeric31 = MyBase.Columns("CNumeric31")
            Me.columnCNumeric32 = MyBase.Columns("CNumeric32")
            Me.columnCNumeric33 = MyBase.Columns("CNumeric33")
            Me.columnCNumeric34 = MyBase.Columns("CNumeric34")
            Me.columnCNumeric35 = MyBase.Columns("CNumeric35")
            Me.columnCNumeric36 = MyBase.Columns("CNumeric36")
            Me.columnCNumeric37 = MyBase.Columns("CNumeric37")
            Me.columnCNumeric38 = MyBase.Columns("CNumeric38")
            Me.columnCNumeric39 = MyBase.Columns("CNumeric39")
            Me.columnCNumeric40 = MyBase.Columns("CNumeric40")
            Me.columnCNumeric41 = MyBase.Columns("CNumeric41")
            Me.columnCNumeric42 = MyBase.Columns("CNumeric42")
            Me.columnCNumeric43 = MyBase.Columns("CNumeric43")
            Me.columnCNumeric44 = MyBase.Columns("CNumeric44")
            Me.columnCNumeric45 = MyBase.Columns("CNumeric45")
            Me.columnCNumeric46 = MyBase.Columns("CNumeric46")
            Me.columnCNumeric47 = MyBase.Columns("CNumeric47")
            Me.columnCNumeric48 = MyBase.Columns("CNumeric48")
            Me.columnCNumeric49 = MyBase.Columns("CNumeric49")
            Me.columnCNumeric50 = MyBase.Columns("CNumeric50")
            Me.columnCNumeric51 = MyBase.Columns("CNumeric51")
            Me.columnCNumeric52 = MyBase.Columns("CNumeric52")
            Me.columnCNumeric53 = MyBase.Columns("CNumeric53")
            Me.columnCNumeric54 = MyBase.Columns("CNumeric54")
            Me.columnCNumeric55 = MyBase.Columns("CNumeric55")
            Me.columnCNumeric56 = MyBase.Columns("CNumeric56")
            Me.columnCNumeric57 = MyBase.Columns("CNumeric57")
            Me.columnCNumeric58 = MyBase.Columns("CNumeric58")
            Me.columnCNumeric59 = MyBase.Columns("CNumeric59")
            Me.columnCNumeric60 = MyBase.Columns("CNumeric60")
            Me.columnCNumeric61 = MyBase.Columns("CNumeric61")
            Me.columnCNumeric62 = MyBase.Columns("CNumeric62")
            Me.columnCNumeric63 = MyBase.Columns("CNumeric63")
            Me.columnCNumeric64 = MyBase.Columns("CNumeric64")
            Me.columnCNumeric65 = MyBase.Columns("CNumeric65")
            Me.columnCNumeric66 = MyBase.Columns("CNumeric66")
            Me.columnCNumeric67 = MyBase.Columns("CNumeric67")
            Me.columnCNumeric68 = MyBase.Columns("CNumeric68")
            Me.columnCNumeric69 = MyBase.Columns("CNumeric69")
            Me.columnCNumeric70 = MyBase.Columns("CNumeric70")
        End Sub

    End Class

End Class
End Namespace
