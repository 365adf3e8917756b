Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public ReadOnly Property HNumeric5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric5
            End Get
        End Property
        
        Public ReadOnly Property HNumeric6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric6
            End Get
        End Property
        
        Public ReadOnly Property HNumeric7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric7
            End Get
        End Property
        
        Public ReadOnly Property HNumeric8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric8
            End Get
        End Property
        
        Public ReadOnly Property HNumeric9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric9
            End Get
        End Property
        
        Public ReadOnly Property HNumeric10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric10
            End Get
        End Property
        
        Public ReadOnly Property HText1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText1
            End Get
        End Property
        
        Public ReadOnly Property HText2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText2
            End Get
        End Property
        
        Public ReadOnly Property HText3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText3
            End Get
        End Property
        
        Public ReadOnly Property HText4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText4
            End Get
        End Property
        
        Public ReadOnly Property HText5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText5
            End Get
        End Property
        
        Public ReadOnly Property HText6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText6
            End Get
        End Property
        
        Public ReadOnly Property HText7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText7
            End Get
        End Property
        
        Public ReadOnly Property HText8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText8
            End Get
        End Property
        
        Public ReadOnly Property HText9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText9
            End Get
        End Property
        
        Public ReadOnly Property HText10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText10
            End Get
        End Property
        
        Public ReadOnly Property HText11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText11
            End Get
        End Property
        
        Public ReadOnly Property HText12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText12
            End Get
        End Property
        
        Public ReadOnly Property HText13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText13
            End Get
        End Property
        
        Public ReadOnly Property HText14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText14
            End Get
        End Property
        
        Public ReadOnly Property HText15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText15
            End Get
        End Property
        
        Public ReadOnly Property HText16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText16
            End Get
        End Property
        
        Public ReadOnly Property HText17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText17
            End Get
        End Property
        
        Public ReadOnly Property HText18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText18
            End Get
        End Property
        
        Public ReadOnly Property HText19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText19
            End Get
        End Property
        
        Public ReadOnly Property HText20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText20
            End Get
        End Property
        
        Public ReadOnly Property HText21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText21
            End Get
        End Property
        
        Public ReadOnly Property HText22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText22
            End Get
        End Property
        
        Public ReadOnly Property HText23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText23
            End Get
        End Property
        
        Public ReadOnly Property HText24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText24
            End Get
        End Property
        
        Public ReadOnly Property HText25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText25
            End Get
        End Property
        
        Public ReadOnly Property HText26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText26
            End Get
        End Property
        
        Public ReadOnly Property HText27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText27
            End Get
        End Property
        
        Public ReadOnly Property HText28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText28
            End Get
        End Property
        
        Public ReadOnly Property HText29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText29
            End Get
        End Property
        
        Public ReadOnly Property HText30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText30
            End Get
        End Property
        
        Public ReadOnly Property HText31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText31
            End Get
        End Property
        
        Public ReadOnly Property HText32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText32
            End Get
        End Property
        
        Public ReadOnly Property HText33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText33
            End Get
        End Property
        
        Public ReadOnly Property HText34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText34
            End Get
        End Property
        
        Public ReadOnly Property HText35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText35
            End Get
        End Property
        
        Public ReadOnly Property HText36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText36
            End Get
        End Property
        
        Public ReadOnly Property HText37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText37
            End Get
        End Property
        
        Public ReadOnly Property HText38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText38
            End Get
        End Property
        
        Public ReadOnly Property HText39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText39
            End Get
        End Property
        
        Public ReadOnly Property HText40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText40
            End Get
        End Property
        
        Public ReadOnly Property HBool1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool1
            End Get
        End Property
        
        Public ReadOnly Property HBool2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool2
            End Get
        End Property
        
        Public ReadOnly Property HBool3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool3
            End Get
        End Property
        
        Public ReadOnly Property HBool4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool4
            End Get
        End Property
        
        Public ReadOnly Property HBool5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool5
            End Get
        End Property
        
        Public ReadOnly Property HBool6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool6
            End Get
        End Property
        
        Public ReadOnly Property HBool7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool7
            End Get
        End Property
        
        Public ReadOnly Property HBool8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool8
            End Get
        End Property
        
        Public ReadOnly Property HBool9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool9
            End Get
        End Property
        
        Public ReadOnly Property HBool10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool10
            End Get
        End Property
        
        Public ReadOnly Property HBool11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool11
            End Get
        End Property
        
        Public ReadOnly Property HBool12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool12
            End Get
        End Property
        
        Public ReadOnly Property HBool13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool13
            End Get
        End Property
        
        Public ReadOnly Property HBool14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool14
            End Get
        End Property
        
        Public ReadOnly Property HBool15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool15
            End Get
        End Property
        
        Public ReadOnly Property HBool16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool16
            End Get
        End Property
        
        Public ReadOnly Property HBool17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool17
            End Get
        End Property
        
        Public ReadOnly Property HBool18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool18
            End Get
        End Property
        
        Public ReadOnly Property HBool19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool19
            End Get
        End Property
        
        Public ReadOnly Property HBool20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool20
            End Get
        End Property
        
        Public ReadOnly Property HBool21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool21
            End Get
        End Property
        
        Public ReadOnly Property HBool22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool22
            End Get
        End Property
        
        Public ReadOnly Property HBool23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool23
            End Get
        End Property
        
        Public ReadOnly Property HBool24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool24
            End Get
        End Property
        
        Public ReadOnly Property HBool25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool25
            End Get
        End Property
        
        Public ReadOnly Property HBool26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool26
            End Get
        End Property
        
        Public ReadOnly Property HBool27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool27
            End Get
        End Property
        
        Public ReadOnly Property HBool28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool28
            End Get
        End Property
        
        Public ReadOnly Property HBool29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool29
            End Get
        End Property
        
        Public ReadOnly Property HBool30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool30
            End Get
        End Property
        
        Public ReadOnly Property HBool31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool31
            End Get
        End Property
        
        Public ReadOnly Property HBool32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool32
            End Get
        End Property
        
        Public ReadOnly Property HBool33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool33
            End Get
        End Property
        
        Public ReadOnly Property HBool34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool34
            End Get
        End Property
        
        Public ReadOnly Property HBool35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool35
            End Get
        End Property
        
        Public ReadOnly Property HBool36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool36
            End Get
        End Property
        
        Public ReadOnly Property HBool37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool37
            End Get
        End Property
        
        Public ReadOnly Property HBool38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool38
            End Get
        End Property
        
        Public ReadOnly Property HBool39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool39
            End Get
        End Property
        
        Public ReadOnly Property HBool40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool40
            End Get
        End Property
        
        Public ReadOnly Property HBool41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool41
            End Get
        End Property
        
        Public ReadOnly Property HBool42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool42
            End Get
        End Property
        
        Public ReadOnly Property HBool43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool43
            End Get
        End Property
        
        Public ReadOnly Property HBool44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool44
            End Get
        End Property
        
        Public ReadOnly Property HBool45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool45
            End Get
        End Property
        
        Public ReadOnly Property HBool46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool46
            End Get
        End Property
        
        Public ReadOnly Property HBool47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool47
            End Get
        End Property
        
        Public ReadOnly Property HBool48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool48
            End Get
        End Property
        
        Public ReadOnly Property HBool49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool49
            End Get
        End Property
        
        Public ReadOnly Property HBool50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool50
            End Get
        End Property
        
        Public ReadOnly Property HBool51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool51
            End Get
        End Property
        
        Public ReadOnly Property HBool52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool52
            End Get
        End Property
        
        Public ReadOnly Property HBool53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool53
            End Get
        End Property
        
        Public ReadOnly Property HBool54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool54
            End Get
        End Property
        
        Public ReadOnly Property HBool55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool55
            End Get
        End Property
        
        Public ReadOnly Property HBool56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool56
            End Get
        End Property
        
        Public ReadOnly Property HBool57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool57
            End Get
        End Property
        
        Public ReadOnly Property HBool58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool58
            End Get
        End Property
        
        Public ReadOnly Property HBool59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool59
            End Get
        End Property
        
        Public ReadOnly Property HBool60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool60
            End Get
        End Property
        
        Public ReadOnly Property HBool61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool61
            End Get
        End Property
        
        Public ReadOnly Property HBool62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool62
            End Get
        End Property
        
        Public ReadOnly Property HBool63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool63
            End Get
        End Property
        
        Public ReadOnly Property HBool64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool64
            End Get
        End Property
        
        Public ReadOnly Property HBool65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool65
            End Get
        End Property
        
        Public ReadOnly Property HBool66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool66
            End Get
        End Property
        
        Public ReadOnly Property HBool67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool67
            End Get
        End Property
        
        Public ReadOnly Property HBool68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool68
            End Get
        End Property
        
        Public ReadOnly Property HBool69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool69
            End Get
        End Property
        
        Public ReadOnly Property HBool70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool70
            End Get
        End Property
        
        Public ReadOnly Property HBool71Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool71
            End Get
        End Property
        
        Public ReadOnly Property HBool72Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool72
            End Get
        End Property
        
        Public ReadOnly Property HBool73Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool73
            End Get
        End Property
        
        Public ReadOnly Property HBool74Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool74
            End Get
        End Property
        
        Public ReadOnly Property HBool75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool75
            End Get
        End Property
        
        Public ReadOnly Property HBool76Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool76
            End Get
        End Property
        
        Public ReadOnly Property HBool77Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool77
            End Get
        End Property
        
        Public ReadOnly Property HBool78Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool78
            End Get
        End Property
        
        Public ReadOnly Property HBool79Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool79
            End Get
        End Property
        
        Public ReadOnly Property HBool80Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool80
            End Get
        End Property
        
        Public ReadOnly Property HBool81Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool81
            End Get
        End Property
        
        Public ReadOnly Property HBool82Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool82
            End Get
        End Property
        
        Public ReadOnly Property HBool83Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool83
            End Get
        End Property
        
        Public ReadOnly Property HBool84Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool84
            End Get
        End Property
        
        Public ReadOnly Property HBool85Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool85
            End Get
        End Property
        
        Public ReadOnly Property HBool86Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool86
            End Get
        End Property
        
        Public ReadOnly Property HBool87Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool87
            End Get
        End Property
        
        Public ReadOnly Property HBool88Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool88
            End Get
        End Property
        
        Public ReadOnly Property HBool89Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool89
            End Get
        End Property
        
        Public ReadOnly Property HBool90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool90
            End Get
        End Property
        
        Public ReadOnly Property HBool91Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool91
            End Get
        End Property
        
        Public ReadOnly Property HBool92Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool92
            End Get
        End Property
        
        Public ReadOnly Property HBool93Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool93
            End Get
        End Property
        
        Public ReadOnly Property HBool94Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool94
            End Get
        End Property
        
        Public ReadOnly Property HBool95Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool95
            End Get
        End Property
        
        Public ReadOnly Property HBool96Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool96
            End Get
        End Property
        
        Public ReadOnly Property HBool97Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool97
            End Get
        End Property
        
        Public ReadOnly Property HBool98Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool98
            End Get
        End Property
        
        Public ReadOnly Property HBool99Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool99
            End Get
        End Property
        
        Public ReadOnly Property HBool100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool100
            End Get
        End Property
        
        Public ReadOnly Property HBool101Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool101
            End Get
        End Property
        
        Public ReadOnly Property HBool102Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool102
            End Get
        End Property
        
        Public ReadOnly Property HBool103Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool103
            End Get
        End Property
        
        Public ReadOnly Property HBool104Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool104
            End Get
        End Property
        
        Public ReadOnly Property HBool105Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool105
            End Get
        End Property
        
        Public ReadOnly Property HBool106Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool106
            End Get
        End Property
        
        Public ReadOnly Property HBool107Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool107
            End Get
        End Property
        
        Public ReadOnly Property HBool108Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool108
            End Get
        End Property
        
        Public ReadOnly Property HBool109Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool109
            End Get
        End Property
        
        Public ReadOnly Property HBool110Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool110
            End Get
        End Property
        
        Public ReadOnly Property HBool111Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool111
            End Get
        End Property
        
        Public ReadOnly Property HBool112Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool112
            End Get
        End Property
        
        Public ReadOnly Property HBool113Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool113
            End Get
        End Property
        
        Public ReadOnly Property HBool114Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool114
            End Get
        End Property
        
        Public ReadOnly Property HBool115Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHBool115
            End Get
        End Property
        
        Public ReadOnly Property HNumeric11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric11
            End Get
        End Property
        
        Public ReadOnly Property HNumeric12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric12
            End Get
        End Property
        
        Public ReadOnly Property HNumeric13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric13
            End Get
        End Property
        
        Public ReadOnly Property HNumeric14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric14
            End Get
        End Property
        
        Public ReadOnly Property HNumeric15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric15
            End Get
        End Property
        
        Public ReadOnly Property HNumeric16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric16
            End Get
        End Property
        
        Public ReadOnly Property HNumeric17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric17
            End Get
        End Property
        
        Public ReadOnly Property HNumeric18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric18
            End Get
        End Property
        
        Public ReadOnly Property HNumeric19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric19
            End Get
        End Property
        
        Public ReadOnly Property HNumeric20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric20
            End Get
        End Property
        
        Public ReadOnly Property HNumeric21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric21
            End Get
        End Property
        
        Public ReadOnly Property HNumeric22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric22
            End Get
        End Property
        
        Public ReadOnly Property HNumeric23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric23
            End Get
        End Property
        
        Public ReadOnly Property HNumeric24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric24
            End Get
        End Property
        
        Public ReadOnly Property HNumeric25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric25
            End Get
        End Property
        
        Public ReadOnly Property HNumeric26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric26
            End Get
        End Property
        
        Public ReadOnly Property HNumeric27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric27
            End Get
        End Property
        
        Public ReadOnly Property HNumeric28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric28
            End Get
        End Property
        
        Public ReadOnly Property HNumeric29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric29
            End Get
        End Property
        
        Public ReadOnly Property HNumeric30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric30
            End Get
        End Property
        
        Public ReadOnly Property HNumeric31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric31
            End Get
        End Property
        
        Public ReadOnly Property HNumeric32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric32
            End Get
        End Property
        
        Public ReadOnly Property HNumeric33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric33
            End Get
        End Property
        
        Public ReadOnly Property HNumeric34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric34
            End Get
        End Property
        
        Public ReadOnly Property HNumeric35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric35
            End Get
        End Property
        
        Public ReadOnly Property HNumeric36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric36
            End Get
        End Property
        
        Public ReadOnly Property HNumeric37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric37
            End Get
        End Property
        
        Public ReadOnly Property HNumeric38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric38
            End Get
        End Property
        
        Public ReadOnly Property HNumeric39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric39
            End Get
        End Property
        
        Public ReadOnly Property HNumeric40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric40
            End Get
        End Property
        
        Public ReadOnly Property HNumeric41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric41
            End Get
        End Property
        
        Public ReadOnly Property HNumeric42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric42
            End Get
        End Property
        
        Public ReadOnly Property HNumeric43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric43
            End Get
        End Property
        
        Public ReadOnly Property HNumeric44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric44
            End Get
        End Property
        
        Public ReadOnly Property HNumeric45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric45
            End Get
        End Property
        
        Public ReadOnly Property HNumeric46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric46
            End Get
        End Property
        
        Public ReadOnly Property HNumeric47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric47
            End Get
        End Property
        
        Public ReadOnly Property HNumeric48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric48
            End Get
        End Property
        
        Public ReadOnly Property HNumeric49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric49
            End Get
        End Property
        
        Public ReadOnly Property HNumeric50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric50
            End Get
        End Property
        
        Public ReadOnly Property HNumeric51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric51
            End Get
        End Property
        
        Public ReadOnly Property HNumeric52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric52
            End Get
        End Property
        
        Public ReadOnly Property HNumeric53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric53
            End Get
        End Property
        
        Public ReadOnly Property HNumeric54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric54
            End Get
        End Property
        
        Public ReadOnly Property HNumeric55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric55
            End Get
        End Property
        
        Public ReadOnly Property HNumeric56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric56
            End Get
        End Property
        
        Public ReadOnly Property HNumeric57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric57
            End Get
        End Property
        
        Public ReadOnly Property HNumeric58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric58
            End Get
        End Property
        
        Public ReadOnly Property HNumeric59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric59
            End Get
        End Property
        
        Public ReadOnly Property HNumeric60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric60
            End Get
        End Property
        
        Public ReadOnly Property HNumeric61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric61
            End Get
        End Property
        
        Public ReadOnly Property HNumeric62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric62
            End Get
        End Property
        
        Public ReadOnly Property HNumeric63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric63
            End Get
        End Property
        
        Public ReadOnly Property HNumeric64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric64
            End Get
        End Property
        
        Public ReadOnly Property HNumeric65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric65
            End Get
        End Property
        
        Public ReadOnly Property HNumeric66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric66
            End Get
        End Property
        
        Public ReadOnly Property HNumeric67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric67
            End Get
        End Property
        
        Public ReadOnly Property HNumeric68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric68
            End Get
        End Property
        
        Public ReadOnly Property HNumeric69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric69
            End Get
        End Property
        
        Public ReadOnly Property HNumeric70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric70
            End Get
        End Property
        
        Public ReadOnly Property HNumeric71Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric71
            End Get
        End Property
        
        Public ReadOnly Property HNumeric72Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric72
            End Get
        End Property
        
        Public ReadOnly Property HNumeric73Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric73
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
