Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnClientHistoryGUID As Global.System.Data.DataColumn
        
        Private columnClientGUID As Global.System.Data.DataColumn
        
        Private columnHNumeric1 As Global.System.Data.DataColumn
        
        Private columnHNumeric2 As Global.System.Data.DataColumn
        
        Private columnHNumeric3 As Global.System.Data.DataColumn
        
        Private columnHNumeric4 As Global.System.Data.DataColumn
        
        Private columnHNumeric5 As Global.System.Data.DataColumn
        
        Private columnHNumeric6 As Global.System.Data.DataColumn
        
        Private columnHNumeric7 As Global.System.Data.DataColumn
        
        Private columnHNumeric8 As Global.System.Data.DataColumn
        
        Private columnHNumeric9 As Global.System.Data.DataColumn
        
        Private columnHNumeric10 As Global.System.Data.DataColumn
        
        Private columnHText1 As Global.System.Data.DataColumn
        
        Private columnHText2 As Global.System.Data.DataColumn
        
        Private columnHText3 As Global.System.Data.DataColumn
        
        Private columnHText4 As Global.System.Data.DataColumn
        
        Private columnHText5 As Global.System.Data.DataColumn
        
        Private columnHText6 As Global.System.Data.DataColumn
        
        Private columnHText7 As Global.System.Data.DataColumn
        
        Private columnHText8 As Global.System.Data.DataColumn
        
        Private columnHText9 As Global.System.Data.DataColumn
        
        Private columnHText10 As Global.System.Data.DataColumn
        
        Private columnHText11 As Global.System.Data.DataColumn
        
        Private columnHText12 As Global.System.Data.DataColumn
        
        Private columnHText13 As Global.System.Data.DataColumn
        
        Private columnHText14 As Global.System.Data.DataColumn
        
        Private columnHText15 As Global.System.Data.DataColumn
        
        Private columnHText16 As Global.System.Data.DataColumn
        
        Private columnHText17 As Global.System.Data.DataColumn
        
        Private columnHText18 As Global.System.Data.DataColumn
        
        Private columnHText19 As Global.System.Data.DataColumn
        
        Private columnHText20 As Global.System.Data.DataColumn
        
        Private columnHText21 As Global.System.Data.DataColumn
        
        Private columnHText22 As Global.System.Data.DataColumn
        
        Private columnHText23 As Global.System.Data.DataColumn
        
        Private columnHText24 As Global.System.Data.DataColumn
        
        Private columnHText25 As Global.System.Data.DataColumn
        
        Private columnHText26 As Global.System.Data.DataColumn
        
        Private columnHText27 As Global.System.Data.DataColumn
        
        Private columnHText28 As Global.System.Data.DataColumn
        
        Private columnHText29 As Global.System.Data.DataColumn
        
        Private columnHText30 As Global.System.Data.DataColumn
        
        Private columnHText31 As Global.System.Data.DataColumn
        
        Private columnHText32 As Global.System.Data.DataColumn
        
        Private columnHText33 As Global.System.Data.DataColumn
        
        Private columnHText34 As Global.System.Data.DataColumn
        
        Private columnHText35 As Global.System.Data.DataColumn
        
        Private columnHText36 As Global.System.Data.DataColumn
        
        Private columnHText37 As Global.System.Data.DataColumn
        
        Private columnHText38 As Global.System.Data.DataColumn
        
        Private columnHText39 As Global.System.Data.DataColumn
        
        Private columnHText40 As Global.System.Data.DataColumn
        
        Private columnHBool1 As Global.System.Data.DataColumn
        
        Private columnHBool2 As Global.System.Data.DataColumn
        
        Private columnHBool3 As Global.System.Data.DataColumn
        
        Private columnHBool4 As Global.System.Data.DataColumn
        
        Private columnHBool5 As Global.System.Data.DataColumn
        
        Private columnHBool6 As Global.System.Data.DataColumn
        
        Private columnHBool7 As Global.System.Data.DataColumn
        
        Private columnHBool8 As Global.System.Data.DataColumn
        
        Private columnHBool9 As Global.System.Data.DataColumn
        
        Private columnHBool10 As Global.System.Data.DataColumn
        
        Private columnHBool11 As Global.System.Data.DataColumn
        
        Private columnHBool12 As Global.System.Data.DataColumn
        
        Private columnHBool13 As Global.System.Data.DataColumn
        
        Private columnHBool14 As Global.System.Data.DataColumn
        
        Private columnHBool15 As Global.System.Data.DataColumn
        
        Private columnHBool16 As Global.System.Data.DataColumn
        
        Private columnHBool17 As Global.System.Data.DataColumn
        
        Private columnHBool18 As Global.System.Data.DataColumn
        
        Private columnHBool19 As Global.System.Data.DataColumn
        
        Private columnHBool20 As Global.System.Data.DataColumn
        
        Private columnHBool21 As Global.System.Data.DataColumn
        
        Private columnHBool22 As Global.System.Data.DataColumn
        
        Private columnHBool23 As Global.System.Data.DataColumn
        
        Private columnHBool24 As Global.System.Data.DataColumn
        
        Private columnHBool25 As Global.System.Data.DataColumn
        
        Private columnHBool26 As Global.System.Data.DataColumn
        
        Private columnHBool27 As Global.System.Data.DataColumn
        
        Private columnHBool28 As Global.System.Data.DataColumn
        
        Private columnHBool29 As Global.System.Data.DataColumn
        
        Private columnHBool30 As Global.System.Data.DataColumn
        
        Private columnHBool31 As Global.System.Data.DataColumn
        
        Private columnHBool32 As Global.System.Data.DataColumn
        
        Private columnHBool33 As Global.System.Data.DataColumn
        
        Private columnHBool34 As Global.System.Data.DataColumn
        
        Private columnHBool35 As Global.System.Data.DataColumn
        
        Private columnHBool36 As Global.System.Data.DataColumn
        
        Private columnHBool37 As Global.System.Data.DataColumn
        
        Private columnHBool38 As Global.System.Data.DataColumn
        
        Private columnHBool39 As Global.System.Data.DataColumn
        
        Private columnHBool40 As Global.System.Data.DataColumn
        
        Private columnHBool41 As Global.System.Data.DataColumn
        
        Private columnHBool42 As Global.System.Data.DataColumn
        
        Private columnHBool43 As Global.System.Data.DataColumn
        
        Private columnHBool44 As Global.System.Data.DataColumn
        
        Private columnHBool45 As Global.System.Data.DataColumn
        
        Private columnHBool46 As Global.System.Data.DataColumn
        
        Private columnHBool47 As Global.System.Data.DataColumn
        
        Private columnHBool48 As Global.System.Data.DataColumn
        
        Private columnHBool49 As Global.System.Data.DataColumn
        
        Private columnHBool50 As Global.System.Data.DataColumn
        
        Private columnHBool51 As Global.System.Data.DataColumn
        
        Private columnHBool52 As Global.System.Data.DataColumn
        
        Private columnHBool53 As Global.System.Data.DataColumn
        
        Private columnHBool54 As Global.System.Data.DataColumn
        
        Private columnHBool55 As Global.System.Data.DataColumn
        
        Private columnHBool56 As Global.System.Data.DataColumn
        
        Private columnHBool57 As Global.System.Data.DataColumn
        
        Private columnHBool58 As Global.System.Data.DataColumn
        
        Private columnHBool59 As Global.System.Data.DataColumn
        
        Private columnHBool60 As Global.System.Data.DataColumn
        
        Private columnHBool61 As Global.System.Data.DataColumn
        
        Private columnHBool62 As Global.System.Data.DataColumn
        
        Private columnHBool63 As Global.System.Data.DataColumn
        
        Private columnHBool64 As Global.System.Data.DataColumn
        
        Private columnHBool65 As Global.System.Data.DataColumn
        
        Private columnHBool66 As Global.System.Data.DataColumn
        
        Private columnHBool67 As Global.System.Data.DataColumn
        
        Private columnHBool68 As Global.System.Data.DataColumn
        
        Private columnHBool69 As Global.System.Data.DataColumn
        
        Private columnHBool70 As Global.System.Data.DataColumn
        
        Private columnHBool71 As Global.System.Data.DataColumn
        
        Private columnHBool72 As Global.System.Data.DataColumn
        
        Private columnHBool73 As Global.System.Data.DataColumn
        
        Private columnHBool74 As Global.System.Data.DataColumn
        
        Private columnHBool75 As Global.System.Data.DataColumn
        
        Private columnHBool76 As Global.System.Data.DataColumn
        
        Private columnHBool77 As Global.System.Data.DataColumn
        
        Private columnHBool78 As Global.System.Data.DataColumn
        
        Private columnHBool79 As Global.System.Data.DataColumn
        
        Private columnHBool80 As Global.System.Data.DataColumn
        
        Private columnHBool81 As Global.System.Data.DataColumn
        
        Private columnHBool82 As Global.System.Data.DataColumn
        
        Private columnHBool83 As Global.System.Data.DataColumn
        
        Private columnHBool84 As Global.System.Data.DataColumn
        
        Private columnHBool85 As Global.System.Data.DataColumn
        
        Private columnHBool86 As Global.System.Data.DataColumn
        
        Private columnHBool87 As Global.System.Data.DataColumn
        
        Private columnHBool88 As Global.System.Data.DataColumn
        
        Private columnHBool89 As Global.System.Data.DataColumn
        
        Private columnHBool90 As Global.System.Data.DataColumn
        
        Private columnHBool91 As Global.System.Data.DataColumn
        
        Private columnHBool92 As Global.System.Data.DataColumn
        
        Private columnHBool93 As Global.System.Data.DataColumn
        
        Private columnHBool94 As Global.System.Data.DataColumn
        
        Private columnHBool95 As Global.System.Data.DataColumn
        
        Private columnHBool96 As Global.System.Data.DataColumn
        
        Private columnHBool97 As Global.System.Data.DataColumn
        
        Private columnHBool98 As Global.System.Data.DataColumn
        
        Private columnHBool99 As Global.System.Data.DataColumn
        
        Private columnHBool100 As Global.System.Data.DataColumn
        
        Private columnHBool101 As Global.System.Data.DataColumn
        
        Private columnHBool102 As Global.System.Data.DataColumn
        
        Private columnHBool103 As Global.System.Data.DataColumn
        
        Private columnHBool104 As Global.System.Data.DataColumn
        
        Private columnHBool105 As Global.System.Data.DataColumn
        
        Private columnHBool106 As Global.System.Data.DataColumn
        
        Private columnHBool107 As Global.System.Data.DataColumn
        
        Private columnHBool108 As Global.System.Data.DataColumn
        
        Private columnHBool109 As Global.System.Data.DataColumn
        
        Private columnHBool110 As Global.System.Data.DataColumn
        
        Private columnHBool111 As Global.System.Data.DataColumn
        
        Private columnHBool112 As Global.System.Data.DataColumn
        
        Private columnHBool113 As Global.System.Data.DataColumn
        
        Private columnHBool114 As Global.System.Data.DataColumn
        
        Private columnHBool115 As Global.System.Data.DataColumn
        
        Private columnHNumeric11 As Global.System.Data.DataColumn
        
        Private columnHNumeric12 As Global.System.Data.DataColumn
        
        Private columnHNumeric13 As Global.System.Data.DataColumn
        
        Private columnHNumeric14 As Global.System.Data.DataColumn
        
        Private columnHNumeric15 As Global.System.Data.DataColumn
        
        Private columnHNumeric16 As Global.System.Data.DataColumn
        
        Private columnHNumeric17 As Global.System.Data.DataColumn
        
        Private columnHNumeric18 As Global.System.Data.DataColumn
        
        Private columnHNumeric19 As Global.System.Data.DataColumn
        
        Private columnHNumeric20 As Global.System.Data.DataColumn
        
        Private columnHNumeric21 As Global.System.Data.DataColumn
        
        Private columnHNumeric22 As Global.System.Data.DataColumn
        
        Private columnHNumeric23 As Global.System.Data.DataColumn
        
        Private columnHNumeric24 As Global.System.Data.DataColumn
        
        Private columnHNumeric25 As Global.System.Data.DataColumn
        
        Private columnHNumeric26 As Global.System.Data.DataColumn
        
        Private columnHNumeric27 As Global.System.Data.DataColumn
        
        Private columnHNumeric28 As Global.System.Data.DataColumn
        
        Private columnHNumeric29 As Global.System.Data.DataColumn
        
        Private columnHNumeric30 As Global.System.Data.DataColumn
        
        Private columnHNumeric31 As Global.System.Data.DataColumn
        
        Private columnHNumeric32 As Global.System.Data.DataColumn
        
        Private columnHNumeric33 As Global.System.Data.DataColumn
        
        Private columnHNumeric34 As Global.System.Data.DataColumn
        
        Private columnHNumeric35 As Global.System.Data.DataColumn
        
        Private columnHNumeric36 As Global.System.Data.DataColumn
        
        Private columnHNumeric37 As Global.System.Data.DataColumn
        
        Private columnHNumeric38 As Global.System.Data.DataColumn
        
        Private columnHNumeric39 As Global.System.Data.DataColumn
        
        Private columnHNumeric40 As Global.System.Data.DataColumn
        
        Private columnHNumeric41 As Global.System.Data.DataColumn
        
        Private columnHNumeric42 As Global.System.Data.DataColumn
        
        Private columnHNumeric43 As Global.System.Data.DataColumn
        
        Private columnHNumeric44 As Global.System.Data.DataColumn
        
        Private columnHNumeric45 As Global.System.Data.DataColumn
        
        Private columnHNumeric46 As Global.System.Data.DataColumn
        
        Private columnHNumeric47 As Global.System.Data.DataColumn
        
        Private columnHNumeric48 As Global.System.Data.DataColumn
        
        Private columnHNumeric49 As Global.System.Data.DataColumn
        
        Private columnHNumeric50 As Global.System.Data.DataColumn
        
        Private columnHNumeric51 As Global.System.Data.DataColumn
        
        Private columnHNumeric52 As Global.System.Data.DataColumn
        
        Private columnHNumeric53 As Global.System.Data.DataColumn
        
        Private columnHNumeric54 As Global.System.Data.DataColumn
        
        Private columnHNumeric55 As Global.System.Data.DataColumn
        
        Private columnHNumeric56 As Global.System.Data.DataColumn
        
        Private columnHNumeric57 As Global.System.Data.DataColumn
        
        Private columnHNumeric58 As Global.System.Data.DataColumn
        
        Private columnHNumeric59 As Global.System.Data.DataColumn
        
        Private columnHNumeric60 As Global.System.Data.DataColumn
        
        Private columnHNumeric61 As Global.System.Data.DataColumn
        
        Private columnHNumeric62 As Global.System.Data.DataColumn
        
        Private columnHNumeric63 As Global.System.Data.DataColumn
        
        Private columnHNumeric64 As Global.System.Data.DataColumn
        
        Private columnHNumeric65 As Global.System.Data.DataColumn
        
        Private columnHNumeric66 As Global.System.Data.DataColumn
        
        Private columnHNumeric67 As Global.System.Data.DataColumn
        
        Private columnHNumeric68 As Global.System.Data.DataColumn
        
        Private columnHNumeric69 As Global.System.Data.DataColumn
        
        Private columnHNumeric70 As Global.System.Data.DataColumn
        
        Private columnHNumeric71 As Global.System.Data.DataColumn
        
        Private columnHNumeric72 As Global.System.Data.DataColumn
        
        Private columnHNumeric73 As Global.System.Data.DataColumn
        
        Friend Sub InitVars()
            Me.columnClientHistoryGUID = MyBase.Columns("ClientHistoryGUID")
            Me.columnClientGUID = MyBase.Columns("ClientGUID")
            Me.columnHNumeric1 = MyBase.Columns("HNumeric1")
            Me.columnHNumeric2 = MyBase.Columns("HNumeric2")
            Me.columnHNumeric3 = MyBase.Columns("HNumeric3")
            Me.columnHNumeric4 = MyBase.Columns("HNumeric4")
            Me.columnHNumeric5 = MyBase.Columns("HNumeric5")
            Me.columnHNumeric6 = MyBase.Columns("HNumeric6")
            Me.columnHNumeric7 = MyBase.Columns("HNumeric7")
            Me.columnHNumeric8 = MyBase.Columns("HNumeric8")
            Me.columnHNumeric9 = MyBase.Columns("HNumeric9")
            Me.columnHNumeric10 = MyBase.Columns("HNumeric10")
            Me.columnHText1 = MyBase.Columns("HText1")
            Me.columnHText2 = MyBase.Columns("HText2")
            Me.columnHText3 = MyBase.Columns("HText3")
            Me.columnHText4 = MyBase.Columns("HText4")
            Me.columnHText5 = MyBase.Columns("HText5")
            Me.columnHText6 = MyBase.Columns("HText6")
            Me.columnHText7 = MyBase.Columns("HText7")
            Me.columnHText8 = MyBase.Columns("HText8")
            Me.columnHText9 = MyBase.Columns("HText9")
            Me.columnHText10 = MyBase.Columns("HText10")
            Me.columnHText11 = MyBase.Columns("HText11")
            Me.columnHText12 = MyBase.Columns("HText12")
            Me.columnHText13 = MyBase.Columns("HText13")
            Me.columnHText14 = MyBase.Columns("HText14")
            Me.columnHText15 = MyBase.Columns("HText15")
            Me.columnHText16 = MyBase.Columns("HText16")
            Me.columnHText17 = MyBase.Columns("HText17")
            Me.columnHText18 = MyBase.Columns("HText18")
            Me.columnHText19 = MyBase.Columns("HText19")
            Me.columnHText20 = MyBase.Columns("HText20")
            Me.columnHText21 = MyBase.Columns("HText21")
            Me.columnHText22 = MyBase.Columns("HText22")
            Me.columnHText23 = MyBase.Columns("HText23")
            Me.columnHText24 = MyBase.Columns("HText24")
            Me.columnHText25 = MyBase.Columns("HText25")
            Me.columnHText26 = MyBase.Columns("HText26")
            Me.columnHText27 = MyBase.Columns("HText27")
            Me.columnHText28 = MyBase.Columns("HText28")
            Me.columnHText29 = MyBase.Columns("HText29")
            Me.columnHText30 = MyBase.Columns("HText30")
            Me.columnHText31 = MyBase.Columns("HText31")
            Me.columnHText32 = MyBase.Columns("HText32")
            Me.columnHText33 = MyBase.Columns("HText33")
            Me.columnHText34 = MyBase.Columns("HText34")
            Me.columnHText35 = MyBase.Columns("HText35")
            Me.columnHText36 = MyBase.Columns("HText36")
            Me.columnHText37 = MyBase.Columns("HText37")
            Me.columnHText38 = MyBase.Columns("HText38")
            Me.columnHText39 = MyBase.Columns("HText39")
            Me.columnHText40 = MyBase.Columns("HText40")
            Me.columnHBool1 = MyBase.Columns("HBool1")
            Me.columnHBool2 = MyBase.Columns("HBool2")
            Me.columnHBool3 = MyBase.Columns("HBool3")
            Me.columnHBool4 = MyBase.Columns("HBool4")
            Me.columnHBool5 = MyBase.Columns("HBool5")
            Me.columnHBool6 = MyBase.Columns("HBool6")
            Me.columnHBool7 = MyBase.Columns("HBool7")
            Me.columnHBool8 = MyBase.Columns("HBool8")
            Me.columnHBool9 = MyBase.Columns("HBool9")
            Me.columnHBool10 = MyBase.Columns("HBool10")
            Me.columnHBool11 = MyBase.Columns("HBool11")
            Me.columnHBool12 = MyBase.Columns("HBool12")
            Me.columnHBool13 = MyBase.Columns("HBool13")
            Me.columnHBool14 = MyBase.Columns("HBool14")
            Me.columnHBool15 = MyBase.Columns("HBool15")
            Me.columnHBool16 = MyBase.Columns("HBool16")
            Me.columnHBool17 = MyBase.Columns("HBool17")
            Me.columnHBool18 = MyBase.Columns("HBool18")
            Me.columnHBool19 = MyBase.Columns("HBool19")
            Me.columnHBool20 = MyBase.Columns("HBool20")
            Me.columnHBool21 = MyBase.Columns("HBool21")
            Me.columnHBool22 = MyBase.Columns("HBool22")
            Me.columnHBool23 = MyBase.Columns("HBool23")
            Me.columnHBool24 = MyBase.Columns("HBool24")
            Me.columnHBool25 = MyBase.Columns("HBool25")
            Me.columnHBool26 = MyBase.Columns("HBool26")
            Me.columnHBool27 = MyBase.Columns("HBool27")
            Me.columnHBool28 = MyBase.Columns("HBool28")
            Me.columnHBool29 = MyBase.Columns("HBool29")
            Me.columnHBool30 = MyBase.Columns("HBool30")
            Me.columnHBool31 = MyBase.Columns("HBool31")
            Me.columnHBool32 = MyBase.Columns("HBool32")
            Me.columnHBool33 = MyBase.Columns("HBool33")
            Me.columnHBool34 = MyBase.Columns("HBool34")
            Me.columnHBool35 = MyBase.Columns("HBool35")
            Me.columnHBool36 = MyBase.Columns("HBool36")
            Me.columnHBool37 = MyBase.Columns("HBool37")
            Me.columnHBool38 = MyBase.Columns("HBool38")
            Me.columnHBool39 = MyBase.Columns("HBool39")
            Me.columnHBool40 = MyBase.Columns("HBool40")
            Me.columnHBool41 = MyBase.Columns("HBool41")
            Me.columnHBool42 = MyBase.Columns("HBool42")
            Me.columnHBool43 = MyBase.Columns("HBool43")
            Me.columnHBool44 = MyBase.Columns("HBool44")
            Me.columnHBool45 = MyBase.Columns("HBool45")
            Me.columnHBool46 = MyBase.Columns("HBool46")
            Me.columnHBool47 = MyBase.Columns("HBool47")
            Me.columnHBool48 = MyBase.Columns("HBool48")
            Me.columnHBool49 = MyBase.Columns("HBool49")
            Me.columnHBool50 = MyBase.Columns("HBool50")
            Me.columnHBool51 = MyBase.Columns("HBool51")
            Me.columnHBool52 = MyBase.Columns("HBool52")
            Me.columnHBool53 = MyBase.Columns("HBool53")
            Me.columnHBool54 = MyBase.Columns("HBool54")
            Me.columnHBool55 = MyBase.Columns("HBool55")
            Me.columnHBool56 = MyBase.Columns("HBool56")
            Me.columnHBool57 = MyBase.Columns("HBool57")
            Me.columnHBool58 = MyBase.Columns("HBool58")
            Me.columnHBool59 = MyBase.Columns("HBool59")
            Me.columnHBool60 = MyBase.Columns("HBool60")
            Me.columnHBool61 = MyBase.Columns("HBool61")
            Me.columnHBool62 = MyBase.Columns("HBool62")
            Me.columnHBool63 = MyBase.Columns("HBool63")
            Me.columnHBool64 = MyBase.Columns("HBool64")
            Me.columnHBool65 = MyBase.Columns("HBool65")
            Me.columnHBool66 = MyBase.Columns("HBool66")
            Me.columnHBool67 = MyBase.Columns("HBool67")
            Me.columnHBool68 = MyBase.Columns("HBool68")
            Me.columnHBool69 = MyBase.Columns("HBool69")
            Me.columnHBool70 = MyBase.Columns("HBool70")
            Me.columnHBool71 = MyBase.Columns("HBool71")
            Me.columnHBool72 = MyBase.Columns("HBool72")
            Me.columnHBool73 = MyBase.Columns("HBool73")
            Me.columnHBool74 = MyBase.Columns("HBool74")
            Me.columnHBool75 = MyBase.Columns("HBool75")
            Me.columnHBool76 = MyBase.Columns("HBool76")
            Me.columnHBool77 = MyBase.Columns("HBool77")
            Me.columnHBool78 = MyBase.Columns("HBool78")
            Me.columnHBool79 = MyBase.Columns("HBool79")
            Me.columnHBool80 = MyBase.Columns("HBool80")
            Me.columnHBool81 = MyBase.Columns("HBool81")
            Me.columnHBool82 = MyBase.Columns("HBool82")
            Me.columnHBool83 = MyBase.Columns("HBool83")
            Me.columnHBool84 = MyBase.Columns("HBool84")
            Me.columnHBool85 = MyBase.Columns("HBool85")
            Me.columnHBool86 = MyBase.Columns("HBool86")
            Me.columnHBool87 = MyBase.Columns("HBool87")
            Me.columnHBool88 = MyBase.Columns("HBool88")
            Me.columnHBool89 = MyBase.Columns("HBool89")
            Me.columnHBool90 = MyBase.Columns("HBool90")
            Me.columnHBool91 = MyBase.Columns("HBool91")
            Me.columnHBool92 = MyBase.Columns("HBool92")
            Me.columnHBool93 = MyBase.Columns("HBool93")
            Me.columnHBool94 = MyBase.Columns("HBool94")
            Me.columnHBool95 = MyBase.Columns("HBool95")
            Me.columnHBool96 = MyBase.Columns("HBool96")
            Me.columnHBool97 = MyBase.Columns("HBool97")
            Me.columnHBool98 = MyBase.Columns("HBool98")
            Me.columnHBool99 = MyBase.Columns("HBool99")
            Me.columnHBool100 = MyBase.Columns("HBool100")
            Me.columnHBool101 = MyBase.Columns("HBool101")
            Me.columnHBool102 = MyBase.Columns("HBool102")
            Me.columnHBool103 = MyBase.Columns("HBool103")
            Me.columnHBool104 = MyBase.Columns("HBool104")
            Me.columnHBool105 = MyBase.Columns("HBool105")
            Me.columnHBool106 = MyBase.Columns("HBool106")
            Me.columnHBool107 = MyBase.Columns("HBool107")
            Me.columnHBool108 = MyBase.Columns("HBool108")
            Me.columnHBool109 = MyBase.Columns("HBool109")
            Me.columnHBool110 = MyBase.Columns("HBool110")
            Me.columnHBool111 = MyBase.Columns("HBool111")
            Me.columnHBool112 = MyBase.Columns("HBool112")
            Me.columnHBool113 = MyBase.Columns("HBool113")
            Me.columnHBool114 = MyBase.Columns("HBool114")
            Me.columnHBool115 = MyBase.Columns("HBool115")
            Me.columnHNumeric11 = MyBase.Columns("HNumeric11")
            Me.columnHNumeric12 = MyBase.Columns("HNumeric12")
            Me.columnHNumeric13 = MyBase.Columns("HNumeric13")
            Me.columnHNumeric14 = MyBase.Columns("HNumeric14")
            Me.columnHNumeric15 = MyBase.Columns("HNumeric15")
            Me.columnHNumeric16 = MyBase.Columns("HNumeric16")
            Me.columnHNumeric17 = MyBase.Columns("HNumeric17")
            Me.columnHNumeric18 = MyBase.Columns("HNumeric18")
            Me.columnHNumeric19 = MyBase.Columns("HNumeric19")
            Me.columnHNumeric20 = MyBase.Columns("HNumeric20")
            Me.columnHNumeric21 = MyBase.Columns("HNumeric21")
            Me.columnHNumeric22 = MyBase.Columns("HNumeric22")
            Me.columnHNumeric23 = MyBase.Columns("HNumeric23")
            Me.columnHNumeric24 = MyBase.Columns("HNumeric24")
            Me.columnHNumeric25 = MyBase.Columns("HNumeric25")
            Me.columnHNumeric26 = MyBase.Columns("HNumeric26")
            Me.columnHNumeric27 = MyBase.Columns("HNumeric27")
            Me.columnHNumeric28 = MyBase.Columns("HNumeric28")
            Me.columnHNumeric29 = MyBase.Columns("HNumeric29")
            Me.columnHNumeric30 = MyBase.Columns("HNumeric30")
            Me.columnHNumeric31 = MyBase.Columns("HNumeric31")
            Me.columnHNumeric32 = MyBase.Columns("HNumeric32")
            Me.columnHNumeric33 = MyBase.Columns("HNumeric33")
            Me.columnHNumeric34 = MyBase.Columns("HNumeric34")
            Me.columnHNumeric35 = MyBase.Columns("HNumeric35")
            Me.columnHNumeric36 = MyBase.Columns("HNumeric36")
            Me.columnHNumeric37 = MyBase.Columns("HNumeric37")
            Me.columnHNumeric38 = MyBase.Columns("HNumeric38")
            Me.columnHNumeric39 = MyBase.Columns("HNumeric39")
            Me.columnHNumeric40 = MyBase.Columns("HNumeric40")
            Me.columnHNumeric41 = MyBase.Columns("HNumeric41")
            Me.columnHNumeric42 = MyBase.Columns("HNumeric42")
            Me.columnHNumeric43 = MyBase.Columns("HNumeric43")
            Me.columnHNumeric44 = MyBase.Columns("HNumeric44")
            Me.columnHNumeric45 = MyBase.Columns("HNumeric45")
            Me.columnHNumeric46 = MyBase.Columns("HNumeric46")
            Me.columnHNumeric47 = MyBase.Columns("HNumeric47")
            Me.columnHNumeric48 = MyBase.Columns("HNumeric48")
            Me.columnHNumeric49 = MyBase.Columns("HNumeric49")
            Me.columnHNumeric50 = MyBase.Columns("HNumeric50")
            Me.columnHNumeric51 = MyBase.Columns("HNumeric51")
            Me.columnHNumeric52 = MyBase.Columns("HNumeric52")
            Me.columnHNumeric53 = MyBase.Columns("HNumeric53")
            Me.columnHNumeric54 = MyBase.Columns("HNumeric54")
            Me.columnHNumeric55 = MyBase.Columns("HNumeric55")
            Me.columnHNumeric56 = MyBase.Columns("HNumeric56")
            Me.columnHNumeric57 = MyBase.Columns("HNumeric57")
            Me.columnHNumeric58 = MyBase.Columns("HNumeric58")
            Me.columnHNumeric59 = MyBase.Columns("HNumeric59")
            Me.columnHNumeric60 = MyBase.Columns("HNumeric60")
            Me.columnHNumeric61 = MyBase.Columns("HNumeric61")
            Me.columnHNumeric62 = MyBase.Columns("HNumeric62")
            Me.columnHNumeric63 = MyBase.Columns("HNumeric63")
            Me.columnHNumeric64 = MyBase.Columns("HNumeric64")
            Me.columnHNumeric65 = MyBase.Columns("HNumeric65")
            Me.columnHNumeric66 = MyBase.Columns("HNumeric66")
            Me.columnHNumeric67 = MyBase.Columns("HNumeric67")
            Me.columnHNumeric68 = MyBase.Columns("HNumeric68")
            Me.columnHNumeric69 = MyBase.Columns("HNumeric69")
            Me.columnHNumeric70 = MyBase.Columns("HNumeric70")
            Me.columnHNumeric71 = MyBase.Columns("HNumeric71")
            Me.columnHNumeric72 = MyBase.Columns("HNumeric72")
            Me.columnHNumeric73 = MyBase.Columns("HNumeric73")
            Me.columnHNumeric74 = MyBase.Columns("HNumeric74")
            Me.columnHNumeric75 = MyBase.Columns("HNumeric75")
            Me.columnHNumeric76 = MyBase.Columns("HNumeric76")
            Me.columnHNumeric77 = MyBase.Columns("HNumeric77")
            Me.columnHNumeric78 = MyBase.Columns("HNumeric78")
            Me.columnHNumeric79 = MyBase.Columns("HNumeric79")
            Me.columnHNumeric80 = MyBase.Columns("HNumeric80")
            Me.columnHNumeric81 = MyBase.Columns("HNumeric81")
            Me.columnHNumeric82 = MyBase.Columns("HNumeric82")
            Me.columnHNumeric83 = MyBase.Columns("HNumeric83")
            Me.columnHNumeric84 = MyBase.Columns("HNumeric84")
            Me.columnHNumeric85 = MyBase.Columns("HNumeric85")
            Me.columnHNumeric86 = MyBase.Columns("HNumeric86")
            Me.columnHNumeric87 = MyBase.Columns("HNumeric87")
            Me.columnHNumeric88 = MyBase.Columns("HNumeric88")
            Me.columnHNumeric89 = MyBase.Columns("HNumeric89")
            Me.columnHNumeric90 = MyBase.Columns("HNumeric90")
            Me.columnHText41 = MyBase.Columns("HText41")
            Me.columnHText42 = MyBase.Columns("HText42")
            Me.columnHText43 = MyBase.Columns("HText43")
            Me.columnHText44 = MyBase.Columns("HText44")
            Me.columnHText45 = MyBase.Columns("HText45")
            Me.columnHText46 = MyBase.Columns("HText46")
            Me.columnHText47 = MyBase.Columns("HText47")
            Me.columnHText48 = MyBase.Columns("HText48")
            Me.columnHText49 = MyBase.Columns("HText49")
            Me.columnHText50 = MyBase.Columns("HText50")
            Me.columnHText51 = MyBase.Columns("HText51")
            Me.columnHText52 = MyBase.Columns("HText52")
            Me.columnHText53 = MyBase.Columns("HText53")
            Me.columnHText54 = MyBase.Columns("HText54")
            Me.columnHText55 = MyBase.Columns("HText55")
            Me.columnHText56 = MyBase.Columns("HText56")
            Me.columnHText57 = MyBase.Columns("HText57")
            Me.columnHText58 = MyBase.Columns("HText58")
            Me.columnHText59 = MyBase.Columns("HText59")
            Me.columnHText60 = MyBase.Columns("HText60")
            Me.columnHText61 = MyBase.Columns("HText61")
            Me.columnHText62 = MyBase.Columns("HText62")
            Me.columnHText63 = MyBase.Columns("HText63")
            Me.columnHText64 = MyBase.Columns("HText64")
            Me.columnHText65 = MyBase.Columns("HText65")
            Me.columnHText66 = MyBase.Columns("HText66")
            Me.columnHText67 = MyBase.Columns("HText67")
            Me.columnHText68 = MyBase.Columns("HText68")
            Me.columnHText69 = MyBase.Columns("HText69")
            Me.columnHText70 = MyBase.Columns("HText70")
            Me.columnHText71 = MyBase.Columns("HText71")
            Me.columnHText72 = MyBase.Columns("HText72")
            Me.columnHText73 = MyBase.Columns("HText73")
            Me.columnHText74 = MyBase.Columns("HText74")
            Me.columnHText75 = MyBase.Columns("HText75")
            Me.columnHText76 = MyBase.Columns("HText76")
            Me.columnHText77 = MyBase.Columns("HText77")
            Me.columnHText78 = MyBase.Columns("HText78")
            Me.columnHText79 = MyBase.Columns("HText79")
            Me.columnHText80 = MyBase.Columns("HText80")
            Me.columnHDate1 = MyBase.Columns("HDate1")
            Me.columnHDate2 = MyBase.Columns("HDate2")
            Me.columnHDate3 = MyBase.Columns("HDate3")
            Me.columnHDate4 = MyBase.Columns("HDate4")
            Me.columnHDate5 = MyBase.Columns("HDate5")
            Me.columnHDate6 = MyBase.Columns("HDate6")
            Me.columnHDate7 = MyBase.Columns("HDate7")
            Me.columnHDate8 = MyBase.Columns("HDate8")
            Me.columnHDate9 = MyBase.Columns("HDate9")
            Me.columnHDate10 = MyBase.Columns("HDate10")
            Me.columnHDate11 = MyBase.Columns("HDate11")
            Me.columnHDate12 = MyBase.Columns("HDate12")
            Me.columnHDate13 = MyBase.Columns("HDate13")
            Me.columnHDate14 = MyBase.Columns("HDate14")
            Me.columnHDate15 = MyBase.Columns("HDate15")
            Me.columnHDate16 = MyBase.Columns("HDate16")
            Me.columnHDate17 = MyBase.Columns("HDate17")
            Me.columnHDate18 = MyBase.Columns("HDate18")
            Me.columnHDate19 = MyBase.Columns("HDate19")
            Me.columnHDate20 = MyBase.Columns("HDate20")
            Me.columnHDate21 = MyBase.Columns("HDate21")
            Me.columnHDate22 = MyBase.Columns("HDate22")
            Me.columnHDate23 = MyBase.Columns("HDate23")
            Me.columnHDate24 = MyBase.Columns("HDate24")
            Me.columnHDate25 = MyBase.Columns("HDate25")
            Me.columnHDate26 = MyBase.Columns("HDate26")
            Me.columnHDate27 = MyBase.Columns("HDate27")
            Me.columnHDate28 = MyBase.Columns("HDate28")
            Me.columnHDate29 = MyBase.Columns("HDate29")
            Me.columnHDate30 = MyBase.Columns("HDate30")
            Me.columnHDate31 = MyBase.Columns("HDate31")
            Me.columnHDate32 = MyBase.Columns("HDate32")
            Me.columnHDate33 = MyBase.Columns("HDate33")
            Me.columnHDate34 = MyBase.Columns("HDate34")
            Me.columnHDate35 = MyBase.Columns("HDate35")
            Me.columnHDate36 = MyBase.Columns("HDate36")
            Me.columnHDate37 = MyBase.Columns("HDate37")
            Me.columnHDate38 = MyBase.Columns("HDate38")
            Me.columnHDate39 = MyBase.Columns("HDate39")
            Me.columnHDate40 = MyBase.Columns("HDate40")
        End Sub
        
    End Class
    
End Class
End Namespace
