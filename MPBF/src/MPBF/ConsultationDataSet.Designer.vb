Namespace MPBF
Partial Public Class ConsultationDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class ConsultationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public ReadOnly Property CText10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText10
            End Get
        End Property
        
        Public ReadOnly Property CText11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText11
            End Get
        End Property
        
        Public ReadOnly Property CText12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText12
            End Get
        End Property
        
        Public ReadOnly Property CText13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText13
            End Get
        End Property
        
        Public ReadOnly Property CText14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText14
            End Get
        End Property
        
        Public ReadOnly Property CText15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText15
            End Get
        End Property
        
        Public ReadOnly Property CText16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText16
            End Get
        End Property
        
        Public ReadOnly Property CText17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText17
            End Get
        End Property
        
        Public ReadOnly Property CText18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText18
            End Get
        End Property
        
        Public ReadOnly Property CText19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText19
            End Get
        End Property
        
        Public ReadOnly Property CText20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText20
            End Get
        End Property
        
        Public ReadOnly Property CBool1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool1
            End Get
        End Property
        
        Public ReadOnly Property CBool2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool2
            End Get
        End Property
        
        Public ReadOnly Property CBool3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool3
            End Get
        End Property
        
        Public ReadOnly Property CBool4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool4
            End Get
        End Property
        
        Public ReadOnly Property CBool5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool5
            End Get
        End Property
        
        Public ReadOnly Property CBool6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool6
            End Get
        End Property
        
        Public ReadOnly Property CBool7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool7
            End Get
        End Property
        
        Public ReadOnly Property CBool8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool8
            End Get
        End Property
        
        Public ReadOnly Property CBool9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool9
            End Get
        End Property
        
        Public ReadOnly Property CBool10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool10
            End Get
        End Property
        
        Public ReadOnly Property CText21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText21
            End Get
        End Property
        
        Public ReadOnly Property CText22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText22
            End Get
        End Property
        
        Public ReadOnly Property CText23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText23
            End Get
        End Property
        
        Public ReadOnly Property CText24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText24
            End Get
        End Property
        
        Public ReadOnly Property CText25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText25
            End Get
        End Property
        
        Public ReadOnly Property CText26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText26
            End Get
        End Property
        
        Public ReadOnly Property CText27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText27
            End Get
        End Property
        
        Public ReadOnly Property CText28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText28
            End Get
        End Property
        
        Public ReadOnly Property CText29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText29
            End Get
        End Property
        
        Public ReadOnly Property CText30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText30
            End Get
        End Property
        
        Public ReadOnly Property CText31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText31
            End Get
        End Property
        
        Public ReadOnly Property CText32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText32
            End Get
        End Property
        
        Public ReadOnly Property CText33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText33
            End Get
        End Property
        
        Public ReadOnly Property CText34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText34
            End Get
        End Property
        
        Public ReadOnly Property CText35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText35
            End Get
        End Property
        
        Public ReadOnly Property CText36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText36
            End Get
        End Property
        
        Public ReadOnly Property CText37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText37
            End Get
        End Property
        
        Public ReadOnly Property CText38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText38
            End Get
        End Property
        
        Public ReadOnly Property CText39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText39
            End Get
        End Property
        
        Public ReadOnly Property CText40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText40
            End Get
        End Property
        
        Public ReadOnly Property CText41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText41
            End Get
        End Property
        
        Public ReadOnly Property CText42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText42
            End Get
        End Property
        
        Public ReadOnly Property CText43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText43
            End Get
        End Property
        
        Public ReadOnly Property CText44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText44
            End Get
        End Property
        
        Public ReadOnly Property CText45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText45
            End Get
        End Property
        
        Public ReadOnly Property CText46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText46
            End Get
        End Property
        
        Public ReadOnly Property CText47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText47
            End Get
        End Property
        
        Public ReadOnly Property CText48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText48
            End Get
        End Property
        
        Public ReadOnly Property CText49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText49
            End Get
        End Property
        
        Public ReadOnly Property CText50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText50
            End Get
        End Property
        
        Public ReadOnly Property CText51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText51
            End Get
        End Property
        
        Public ReadOnly Property CText52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText52
            End Get
        End Property
        
        Public ReadOnly Property CText53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText53
            End Get
        End Property
        
        Public ReadOnly Property CText54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText54
            End Get
        End Property
        
        Public ReadOnly Property CText55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText55
            End Get
        End Property
        
        Public ReadOnly Property CText56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText56
            End Get
        End Property
        
        Public ReadOnly Property CText57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText57
            End Get
        End Property
        
        Public ReadOnly Property CText58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText58
            End Get
        End Property
        
        Public ReadOnly Property CText59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText59
            End Get
        End Property
        
        Public ReadOnly Property CText60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText60
            End Get
        End Property
        
        Public ReadOnly Property CText61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText61
            End Get
        End Property
        
        Public ReadOnly Property CText62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText62
            End Get
        End Property
        
        Public ReadOnly Property CText63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText63
            End Get
        End Property
        
        Public ReadOnly Property CText64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText64
            End Get
        End Property
        
        Public ReadOnly Property CText65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCText65
            End Get
        End Property
        
        Public ReadOnly Property CBool11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool11
            End Get
        End Property
        
        Public ReadOnly Property CBool12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool12
            End Get
        End Property
        
        Public ReadOnly Property CBool13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool13
            End Get
        End Property
        
        Public ReadOnly Property CBool14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool14
            End Get
        End Property
        
        Public ReadOnly Property CBool15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool15
            End Get
        End Property
        
        Public ReadOnly Property CBool16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool16
            End Get
        End Property
        
        Public ReadOnly Property CBool17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool17
            End Get
        End Property
        
        Public ReadOnly Property CBool18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool18
            End Get
        End Property
        
        Public ReadOnly Property CBool19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool19
            End Get
        End Property
        
        Public ReadOnly Property CBool20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool20
            End Get
        End Property
        
        Public ReadOnly Property CBool21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool21
            End Get
        End Property
        
        Public ReadOnly Property CBool22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool22
            End Get
        End Property
        
        Public ReadOnly Property CBool23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool23
            End Get
        End Property
        
        Public ReadOnly Property CBool24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool24
            End Get
        End Property
        
        Public ReadOnly Property CBool25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool25
            End Get
        End Property
        
        Public ReadOnly Property CBool26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool26
            End Get
        End Property
        
        Public ReadOnly Property CBool27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool27
            End Get
        End Property
        
        Public ReadOnly Property CBool28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool28
            End Get
        End Property
        
        Public ReadOnly Property CBool29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool29
            End Get
        End Property
        
        Public ReadOnly Property CBool30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool30
            End Get
        End Property
        
        Public ReadOnly Property CBool31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool31
            End Get
        End Property
        
        Public ReadOnly Property CBool32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool32
            End Get
        End Property
        
        Public ReadOnly Property CBool33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool33
            End Get
        End Property
        
        Public ReadOnly Property CBool34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool34
            End Get
        End Property
        
        Public ReadOnly Property CBool35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool35
            End Get
        End Property
        
        Public ReadOnly Property CBool36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool36
            End Get
        End Property
        
        Public ReadOnly Property CBool37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool37
            End Get
        End Property
        
        Public ReadOnly Property CBool38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool38
            End Get
        End Property
        
        Public ReadOnly Property CBool39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool39
            End Get
        End Property
        
        Public ReadOnly Property CBool40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool40
            End Get
        End Property
        
        Public ReadOnly Property CBool41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool41
            End Get
        End Property
        
        Public ReadOnly Property CBool42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool42
            End Get
        End Property
        
        Public ReadOnly Property CBool43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool43
            End Get
        End Property
        
        Public ReadOnly Property CBool44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool44
            End Get
        End Property
        
        Public ReadOnly Property CBool45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool45
            End Get
        End Property
        
        Public ReadOnly Property CBool46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool46
            End Get
        End Property
        
        Public ReadOnly Property CBool47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool47
            End Get
        End Property
        
        Public ReadOnly Property CBool48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool48
            End Get
        End Property
        
        Public ReadOnly Property CBool49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool49
            End Get
        End Property
        
        Public ReadOnly Property CBool50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool50
            End Get
        End Property
        
        Public ReadOnly Property CBool51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool51
            End Get
        End Property
        
        Public ReadOnly Property CBool52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool52
            End Get
        End Property
        
        Public ReadOnly Property CBool53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool53
            End Get
        End Property
        
        Public ReadOnly Property CBool54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool54
            End Get
        End Property
        
        Public ReadOnly Property CBool55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool55
            End Get
        End Property
        
        Public ReadOnly Property CBool56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool56
            End Get
        End Property
        
        Public ReadOnly Property CBool57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool57
            End Get
        End Property
        
        Public ReadOnly Property CBool58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool58
            End Get
        End Property
        
        Public ReadOnly Property CBool59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool59
            End Get
        End Property
        
        Public ReadOnly Property CBool60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool60
            End Get
        End Property
        
        Public ReadOnly Property CBool61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool61
            End Get
        End Property
        
        Public ReadOnly Property CBool62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool62
            End Get
        End Property
        
        Public ReadOnly Property CBool63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool63
            End Get
        End Property
        
        Public ReadOnly Property CBool64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool64
            End Get
        End Property
        
        Public ReadOnly Property CBool65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool65
            End Get
        End Property
        
        Public ReadOnly Property CBool66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool66
            End Get
        End Property
        
        Public ReadOnly Property CBool67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool67
            End Get
        End Property
        
        Public ReadOnly Property CBool68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool68
            End Get
        End Property
        
        Public ReadOnly Property CBool69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool69
            End Get
        End Property
        
        Public ReadOnly Property CBool70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool70
            End Get
        End Property
        
        Public ReadOnly Property CBool71Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool71
            End Get
        End Property
        
        Public ReadOnly Property CBool72Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool72
            End Get
        End Property
        
        Public ReadOnly Property CBool73Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool73
            End Get
        End Property
        
        Public ReadOnly Property CBool74Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool74
            End Get
        End Property
        
        Public ReadOnly Property CBool75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool75
            End Get
        End Property
        
        Public ReadOnly Property CBool76Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool76
            End Get
        End Property
        
        Public ReadOnly Property CBool77Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool77
            End Get
        End Property
        
        Public ReadOnly Property CBool78Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool78
            End Get
        End Property
        
        Public ReadOnly Property CBool79Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool79
            End Get
        End Property
        
        Public ReadOnly Property CBool80Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool80
            End Get
        End Property
        
        Public ReadOnly Property CBool81Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool81
            End Get
        End Property
        
        Public ReadOnly Property CBool82Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool82
            End Get
        End Property
        
        Public ReadOnly Property CBool83Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool83
            End Get
        End Property
        
        Public ReadOnly Property CBool84Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool84
            End Get
        End Property
        
        Public ReadOnly Property CBool85Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool85
            End Get
        End Property
        
        Public ReadOnly Property CBool86Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool86
            End Get
        End Property
        
        Public ReadOnly Property CBool87Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool87
            End Get
        End Property
        
        Public ReadOnly Property CBool88Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool88
            End Get
        End Property
        
        Public ReadOnly Property CBool89Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool89
            End Get
        End Property
        
        Public ReadOnly Property CBool90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool90
            End Get
        End Property
        
        Public ReadOnly Property CBool91Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool91
            End Get
        End Property
        
        Public ReadOnly Property CBool92Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool92
            End Get
        End Property
        
        Public ReadOnly Property CBool93Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool93
            End Get
        End Property
        
        Public ReadOnly Property CBool94Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool94
            End Get
        End Property
        
        Public ReadOnly Property CBool95Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool95
            End Get
        End Property
        
        Public ReadOnly Property CBool96Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool96
            End Get
        End Property
        
        Public ReadOnly Property CBool97Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool97
            End Get
        End Property
        
        Public ReadOnly Property CBool98Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool98
            End Get
        End Property
        
        Public ReadOnly Property CBool99Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool99
            End Get
        End Property
        
        Public ReadOnly Property CBool100Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool100
            End Get
        End Property
        
        Public ReadOnly Property CBool101Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool101
            End Get
        End Property
        
        Public ReadOnly Property CBool102Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool102
            End Get
        End Property
        
        Public ReadOnly Property CBool103Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool103
            End Get
        End Property
        
        Public ReadOnly Property CBool104Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool104
            End Get
        End Property
        
        Public ReadOnly Property CBool105Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool105
            End Get
        End Property
        
        Public ReadOnly Property CBool106Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool106
            End Get
        End Property
        
        Public ReadOnly Property CBool107Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool107
            End Get
        End Property
        
        Public ReadOnly Property CBool108Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool108
            End Get
        End Property
        
        Public ReadOnly Property CBool109Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool109
            End Get
        End Property
        
        Public ReadOnly Property CBool110Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool110
            End Get
        End Property
        
        Public ReadOnly Property CBool111Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool111
            End Get
        End Property
        
        Public ReadOnly Property CBool112Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool112
            End Get
        End Property
        
        Public ReadOnly Property CBool113Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool113
            End Get
        End Property
        
        Public ReadOnly Property CBool114Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool114
            End Get
        End Property
        
        Public ReadOnly Property CBool115Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool115
            End Get
        End Property
        
        Public ReadOnly Property CBool116Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool116
            End Get
        End Property
        
        Public ReadOnly Property CBool117Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool117
            End Get
        End Property
        
        Public ReadOnly Property CBool118Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool118
            End Get
        End Property
        
        Public ReadOnly Property CBool119Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool119
            End Get
        End Property
        
        Public ReadOnly Property CBool120Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool120
            End Get
        End Property
        
        Public ReadOnly Property CBool121Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool121
            End Get
        End Property
        
        Public ReadOnly Property CBool122Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool122
            End Get
        End Property
        
        Public ReadOnly Property CBool123Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool123
            End Get
        End Property
        
        Public ReadOnly Property CBool124Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool124
            End Get
        End Property
        
        Public ReadOnly Property CBool125Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool125
            End Get
        End Property
        
        Public ReadOnly Property CBool126Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool126
            End Get
        End Property
        
        Public ReadOnly Property CBool127Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool127
            End Get
        End Property
        
        Public ReadOnly Property CBool128Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool128
            End Get
        End Property
        
        Public ReadOnly Property CBool129Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool129
            End Get
        End Property
        
        Public ReadOnly Property CBool130Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool130
            End Get
        End Property
        
        Public ReadOnly Property CBool131Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool131
            End Get
        End Property
        
        Public ReadOnly Property CBool132Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool132
            End Get
        End Property
        
        Public ReadOnly Property CBool133Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool133
            End Get
        End Property
        
        Public ReadOnly Property CBool134Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool134
            End Get
        End Property
        
        Public ReadOnly Property CBool135Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool135
            End Get
        End Property
        
        Public ReadOnly Property CBool136Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool136
            End Get
        End Property
        
        Public ReadOnly Property CBool137Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool137
            End Get
        End Property
        
        Public ReadOnly Property CBool138Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool138
            End Get
        End Property
        
        Public ReadOnly Property CBool139Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool139
            End Get
        End Property
        
        Public ReadOnly Property CBool140Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBool140
            End Get
        End Property
        
        Public ReadOnly Property CNumeric16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric16
            End Get
        End Property
        
        Public ReadOnly Property CNumeric17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric17
            End Get
        End Property
        
        Public ReadOnly Property CNumeric18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric18
            End Get
        End Property
        
        Public ReadOnly Property CNumeric19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric19
            End Get
        End Property
        
        Public ReadOnly Property CNumeric20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric20
            End Get
        End Property
        
        Public ReadOnly Property CNumeric21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric21
            End Get
        End Property
        
        Public ReadOnly Property CNumeric22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric22
            End Get
        End Property
        
        Public ReadOnly Property CNumeric23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric23
            End Get
        End Property
        
        Public ReadOnly Property CNumeric24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric24
            End Get
        End Property
        
        Public ReadOnly Property CNumeric25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric25
            End Get
        End Property
        
        Public ReadOnly Property CNumeric26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric26
            End Get
        End Property
        
        Public ReadOnly Property CNumeric27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric27
            End Get
        End Property
        
        Public ReadOnly Property CNumeric28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric28
            End Get
        End Property
        
        Public ReadOnly Property CNumeric29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric29
            End Get
        End Property
        
        Public ReadOnly Property CNumeric30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric30
            End Get
        End Property
        
        Public ReadOnly Property CNumeric31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric31
            End Get
        End Property
        
        Public ReadOnly Property CNumeric32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric32
            End Get
        End Property
        
        Public ReadOnly Property CNumeric33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric33
            End Get
        End Property
        
        Public ReadOnly Property CNumeric34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric34
            End Get
        End Property
        
        Public ReadOnly Property CNumeric35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric35
            End Get
        End Property
        
        Public ReadOnly Property CNumeric36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric36
            End Get
        End Property
        
        Public ReadOnly Property CNumeric37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric37
            End Get
        End Property
        
        Public ReadOnly Property CNumeric38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric38
            End Get
        End Property
        
        Public ReadOnly Property CNumeric39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric39
            End Get
        End Property
        
        Public ReadOnly Property CNumeric40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric40
            End Get
        End Property
        
        Public ReadOnly Property CNumeric41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric41
            End Get
        End Property
        
        Public ReadOnly Property CNumeric42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric42
            End Get
        End Property
        
        Public ReadOnly Property CNumeric43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric43
            End Get
        End Property
        
        Public ReadOnly Property CNumeric44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric44
            End Get
        End Property
        
        Public ReadOnly Property CNumeric45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric45
            End Get
        End Property
        
        Public ReadOnly Property CNumeric46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumeric46
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
