Namespace MPBF
Partial Public Class ClientHistoryDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ClientHistoryDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnHNumeric74 As Global.System.Data.DataColumn
        
        Private columnHNumeric75 As Global.System.Data.DataColumn
        
        Private columnHNumeric76 As Global.System.Data.DataColumn
        
        Private columnHNumeric77 As Global.System.Data.DataColumn
        
        Private columnHNumeric78 As Global.System.Data.DataColumn
        
        Private columnHNumeric79 As Global.System.Data.DataColumn
        
        Private columnHNumeric80 As Global.System.Data.DataColumn
        
        Private columnHNumeric81 As Global.System.Data.DataColumn
        
        Private columnHNumeric82 As Global.System.Data.DataColumn
        
        Private columnHNumeric83 As Global.System.Data.DataColumn
        
        Private columnHNumeric84 As Global.System.Data.DataColumn
        
        Private columnHNumeric85 As Global.System.Data.DataColumn
        
        Private columnHNumeric86 As Global.System.Data.DataColumn
        
        Private columnHNumeric87 As Global.System.Data.DataColumn
        
        Private columnHNumeric88 As Global.System.Data.DataColumn
        
        Private columnHNumeric89 As Global.System.Data.DataColumn
        
        Private columnHNumeric90 As Global.System.Data.DataColumn
        
        Private columnHText41 As Global.System.Data.DataColumn
        
        Private columnHText42 As Global.System.Data.DataColumn
        
        Private columnHText43 As Global.System.Data.DataColumn
        
        Private columnHText44 As Global.System.Data.DataColumn
        
        Private columnHText45 As Global.System.Data.DataColumn
        
        Private columnHText46 As Global.System.Data.DataColumn
        
        Private columnHText47 As Global.System.Data.DataColumn
        
        Private columnHText48 As Global.System.Data.DataColumn
        
        Private columnHText49 As Global.System.Data.DataColumn
        
        Private columnHText50 As Global.System.Data.DataColumn
        
        Private columnHText51 As Global.System.Data.DataColumn
        
        Private columnHText52 As Global.System.Data.DataColumn
        
        Private columnHText53 As Global.System.Data.DataColumn
        
        Private columnHText54 As Global.System.Data.DataColumn
        
        Private columnHText55 As Global.System.Data.DataColumn
        
        Private columnHText56 As Global.System.Data.DataColumn
        
        Private columnHText57 As Global.System.Data.DataColumn
        
        Private columnHText58 As Global.System.Data.DataColumn
        
        Private columnHText59 As Global.System.Data.DataColumn
        
        Private columnHText60 As Global.System.Data.DataColumn
        
        Private columnHText61 As Global.System.Data.DataColumn
        
        Private columnHText62 As Global.System.Data.DataColumn
        
        Private columnHText63 As Global.System.Data.DataColumn
        
        Private columnHText64 As Global.System.Data.DataColumn
        
        Private columnHText65 As Global.System.Data.DataColumn
        
        Private columnHText66 As Global.System.Data.DataColumn
        
        Private columnHText67 As Global.System.Data.DataColumn
        
        Private columnHText68 As Global.System.Data.DataColumn
        
        Private columnHText69 As Global.System.Data.DataColumn
        
        Private columnHText70 As Global.System.Data.DataColumn
        
        Private columnHText71 As Global.System.Data.DataColumn
        
        Private columnHText72 As Global.System.Data.DataColumn
        
        Private columnHText73 As Global.System.Data.DataColumn
        
        Private columnHText74 As Global.System.Data.DataColumn
        
        Private columnHText75 As Global.System.Data.DataColumn
        
        Private columnHText76 As Global.System.Data.DataColumn
        
        Private columnHText77 As Global.System.Data.DataColumn
        
        Private columnHText78 As Global.System.Data.DataColumn
        
        Private columnHText79 As Global.System.Data.DataColumn
        
        Private columnHText80 As Global.System.Data.DataColumn
        
        Private columnHDate1 As Global.System.Data.DataColumn
        
        Private columnHDate2 As Global.System.Data.DataColumn
        
        Private columnHDate3 As Global.System.Data.DataColumn
        
        Private columnHDate4 As Global.System.Data.DataColumn
        
        Private columnHDate5 As Global.System.Data.DataColumn
        
        Private columnHDate6 As Global.System.Data.DataColumn
        
        Private columnHDate7 As Global.System.Data.DataColumn
        
        Private columnHDate8 As Global.System.Data.DataColumn
        
        Private columnHDate9 As Global.System.Data.DataColumn
        
        Private columnHDate10 As Global.System.Data.DataColumn
        
        Private columnHDate11 As Global.System.Data.DataColumn
        
        Private columnHDate12 As Global.System.Data.DataColumn
        
        Private columnHDate13 As Global.System.Data.DataColumn
        
        Private columnHDate14 As Global.System.Data.DataColumn
        
        Private columnHDate15 As Global.System.Data.DataColumn
        
        Private columnHDate16 As Global.System.Data.DataColumn
        
        Private columnHDate17 As Global.System.Data.DataColumn
        
        Private columnHDate18 As Global.System.Data.DataColumn
        
        Private columnHDate19 As Global.System.Data.DataColumn
        
        Private columnHDate20 As Global.System.Data.DataColumn
        
        Private columnHDate21 As Global.System.Data.DataColumn
        
        Private columnHDate22 As Global.System.Data.DataColumn
        
        Private columnHDate23 As Global.System.Data.DataColumn
        
        Private columnHDate24 As Global.System.Data.DataColumn
        
        Private columnHDate25 As Global.System.Data.DataColumn
        
        Private columnHDate26 As Global.System.Data.DataColumn
        
        Private columnHDate27 As Global.System.Data.DataColumn
        
        Private columnHDate28 As Global.System.Data.DataColumn
        
        Private columnHDate29 As Global.System.Data.DataColumn
        
        Private columnHDate30 As Global.System.Data.DataColumn
        
        Private columnHDate31 As Global.System.Data.DataColumn
        
        Private columnHDate32 As Global.System.Data.DataColumn
        
        Private columnHDate33 As Global.System.Data.DataColumn
        
        Private columnHDate34 As Global.System.Data.DataColumn
        
        Private columnHDate35 As Global.System.Data.DataColumn
        
        Private columnHDate36 As Global.System.Data.DataColumn
        
        Private columnHDate37 As Global.System.Data.DataColumn
        
        Private columnHDate38 As Global.System.Data.DataColumn
        
        Private columnHDate39 As Global.System.Data.DataColumn
        
        Private columnHDate40 As Global.System.Data.DataColumn
        
        Public ReadOnly Property HNumeric74Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric74
            End Get
        End Property
        
        Public ReadOnly Property HNumeric75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric75
            End Get
        End Property
        
        Public ReadOnly Property HNumeric76Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric76
            End Get
        End Property
        
        Public ReadOnly Property HNumeric77Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric77
            End Get
        End Property
        
        Public ReadOnly Property HNumeric78Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric78
            End Get
        End Property
        
        Public ReadOnly Property HNumeric79Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric79
            End Get
        End Property
        
        Public ReadOnly Property HNumeric80Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric80
            End Get
        End Property
        
        Public ReadOnly Property HNumeric81Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric81
            End Get
        End Property
        
        Public ReadOnly Property HNumeric82Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric82
            End Get
        End Property
        
        Public ReadOnly Property HNumeric83Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric83
            End Get
        End Property
        
        Public ReadOnly Property HNumeric84Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric84
            End Get
        End Property
        
        Public ReadOnly Property HNumeric85Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric85
            End Get
        End Property
        
        Public ReadOnly Property HNumeric86Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric86
            End Get
        End Property
        
        Public ReadOnly Property HNumeric87Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric87
            End Get
        End Property
        
        Public ReadOnly Property HNumeric88Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric88
            End Get
        End Property
        
        Public ReadOnly Property HNumeric89Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric89
            End Get
        End Property
        
        Public ReadOnly Property HNumeric90Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHNumeric90
            End Get
        End Property
        
        Public ReadOnly Property HText41Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText41
            End Get
        End Property
        
        Public ReadOnly Property HText42Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText42
            End Get
        End Property
        
        Public ReadOnly Property HText43Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText43
            End Get
        End Property
        
        Public ReadOnly Property HText44Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText44
            End Get
        End Property
        
        Public ReadOnly Property HText45Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText45
            End Get
        End Property
        
        Public ReadOnly Property HText46Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText46
            End Get
        End Property
        
        Public ReadOnly Property HText47Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText47
            End Get
        End Property
        
        Public ReadOnly Property HText48Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText48
            End Get
        End Property
        
        Public ReadOnly Property HText49Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText49
            End Get
        End Property
        
        Public ReadOnly Property HText50Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText50
            End Get
        End Property
        
        Public ReadOnly Property HText51Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText51
            End Get
        End Property
        
        Public ReadOnly Property HText52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText52
            End Get
        End Property
        
        Public ReadOnly Property HText53Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText53
            End Get
        End Property
        
        Public ReadOnly Property HText54Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText54
            End Get
        End Property
        
        Public ReadOnly Property HText55Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText55
            End Get
        End Property
        
        Public ReadOnly Property HText56Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText56
            End Get
        End Property
        
        Public ReadOnly Property HText57Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText57
            End Get
        End Property
        
        Public ReadOnly Property HText58Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText58
            End Get
        End Property
        
        Public ReadOnly Property HText59Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText59
            End Get
        End Property
        
        Public ReadOnly Property HText60Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText60
            End Get
        End Property
        
        Public ReadOnly Property HText61Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText61
            End Get
        End Property
        
        Public ReadOnly Property HText62Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText62
            End Get
        End Property
        
        Public ReadOnly Property HText63Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText63
            End Get
        End Property
        
        Public ReadOnly Property HText64Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText64
            End Get
        End Property
        
        Public ReadOnly Property HText65Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText65
            End Get
        End Property
        
        Public ReadOnly Property HText66Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText66
            End Get
        End Property
        
        Public ReadOnly Property HText67Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText67
            End Get
        End Property
        
        Public ReadOnly Property HText68Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText68
            End Get
        End Property
        
        Public ReadOnly Property HText69Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText69
            End Get
        End Property
        
        Public ReadOnly Property HText70Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText70
            End Get
        End Property
        
        Public ReadOnly Property HText71Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText71
            End Get
        End Property
        
        Public ReadOnly Property HText72Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText72
            End Get
        End Property
        
        Public ReadOnly Property HText73Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText73
            End Get
        End Property
        
        Public ReadOnly Property HText74Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText74
            End Get
        End Property
        
        Public ReadOnly Property HText75Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText75
            End Get
        End Property
        
        Public ReadOnly Property HText76Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText76
            End Get
        End Property
        
        Public ReadOnly Property HText77Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText77
            End Get
        End Property
        
        Public ReadOnly Property HText78Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText78
            End Get
        End Property
        
        Public ReadOnly Property HText79Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText79
            End Get
        End Property
        
        Public ReadOnly Property HText80Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHText80
            End Get
        End Property
        
        Public ReadOnly Property HDate1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate1
            End Get
        End Property
        
        Public ReadOnly Property HDate2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate2
            End Get
        End Property
        
        Public ReadOnly Property HDate3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate3
            End Get
        End Property
        
        Public ReadOnly Property HDate4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate4
            End Get
        End Property
        
        Public ReadOnly Property HDate5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate5
            End Get
        End Property
        
        Public ReadOnly Property HDate6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate6
            End Get
        End Property
        
        Public ReadOnly Property HDate7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate7
            End Get
        End Property
        
        Public ReadOnly Property HDate8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate8
            End Get
        End Property
        
        Public ReadOnly Property HDate9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate9
            End Get
        End Property
        
        Public ReadOnly Property HDate10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate10
            End Get
        End Property
        
        Public ReadOnly Property HDate11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate11
            End Get
        End Property
        
        Public ReadOnly Property HDate12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate12
            End Get
        End Property
        
        Public ReadOnly Property HDate13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate13
            End Get
        End Property
        
        Public ReadOnly Property HDate14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate14
            End Get
        End Property
        
        Public ReadOnly Property HDate15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate15
            End Get
        End Property
        
        Public ReadOnly Property HDate16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate16
            End Get
        End Property
        
        Public ReadOnly Property HDate17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate17
            End Get
        End Property
        
        Public ReadOnly Property HDate18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate18
            End Get
        End Property
        
        Public ReadOnly Property HDate19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate19
            End Get
        End Property
        
        Public ReadOnly Property HDate20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate20
            End Get
        End Property
        
        Public ReadOnly Property HDate21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate21
            End Get
        End Property
        
        Public ReadOnly Property HDate22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate22
            End Get
        End Property
        
        Public ReadOnly Property HDate23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate23
            End Get
        End Property
        
        Public ReadOnly Property HDate24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate24
            End Get
        End Property
        
        Public ReadOnly Property HDate25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate25
            End Get
        End Property
        
        Public ReadOnly Property HDate26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate26
            End Get
        End Property
        
        Public ReadOnly Property HDate27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate27
            End Get
        End Property
        
        Public ReadOnly Property HDate28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate28
            End Get
        End Property
        
        Public ReadOnly Property HDate29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate29
            End Get
        End Property
        
        Public ReadOnly Property HDate30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate30
            End Get
        End Property
        
        Public ReadOnly Property HDate31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate31
            End Get
        End Property
        
        Public ReadOnly Property HDate32Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate32
            End Get
        End Property
        
        Public ReadOnly Property HDate33Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate33
            End Get
        End Property
        
        Public ReadOnly Property HDate34Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate34
            End Get
        End Property
        
        Public ReadOnly Property HDate35Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate35
            End Get
        End Property
        
        Public ReadOnly Property HDate36Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate36
            End Get
        End Property
        
        Public ReadOnly Property HDate37Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate37
            End Get
        End Property
        
        Public ReadOnly Property HDate38Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate38
            End Get
        End Property
        
        Public ReadOnly Property HDate39Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate39
            End Get
        End Property
        
        Public ReadOnly Property HDate40Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHDate40
            End Get
        End Property
        
        Public Event ClientHistoryRowChanged As ClientHistoryRowChangeEventHandler
        
        Public Event ClientHistoryRowChanging As ClientHistoryRowChangeEventHandler
        
        Public Event ClientHistoryRowDeleted As ClientHistoryRowChangeEventHandler
        
        Public Event ClientHistoryRowDeleting As ClientHistoryRowChangeEventHandler
        
        Public Overloads Function AddClientHistoryRow( _
                    ByVal clientGUID As System.Guid,  _
                    ByVal hDate15 As Date,  _
                    ByVal hDate16 As Date,  _
                    ByVal hDate17 As Date,  _
                    ByVal hDate18 As Date,  _
                    ByVal hDate19 As Date,  _
                    ByVal hDate20 As Date,  _
                    ByVal hDate21 As Date,  _
                    ByVal hDate22 As Date,  _
                    ByVal hDate23 As Date,  _
                    ByVal hDate24 As Date,  _
                    ByVal hDate25 As Date,  _
                    ByVal hDate26 As Date,  _
                    ByVal hDate27 As Date,  _
                    ByVal hDate28 As Date,  _
                    ByVal hDate29 As Date,  _
                    ByVal hDate30 As Date,  _
                    ByVal hDate31 As Date,  _
                    ByVal hDate32 As Date,  _
                    ByVal hDate33 As Date,  _
                    ByVal hDate34 As Date,  _
                    ByVal hDate35 As Date,  _
                    ByVal hDate36 As Date,  _
                    ByVal hDate37 As Date,  _
                    ByVal hDate38 As Date,  _
                    ByVal hDate39 As Date,  _
                    ByVal hDate40 As Date) As ClientHistoryRow
            Dim rowClientHistoryRow As ClientHistoryRow = CType(Me.NewRow,ClientHistoryRow)
            rowClientHistoryRow("ClientGUID") = clientGUID
            rowClientHistoryRow("HDate15") = hDate15
            rowClientHistoryRow("HDate16") = hDate16
            rowClientHistoryRow("HDate17") = hDate17
            rowClientHistoryRow("HDate18") = hDate18
            rowClientHistoryRow("HDate19") = hDate19
            rowClientHistoryRow("HDate20") = hDate20
            rowClientHistoryRow("HDate21") = hDate21
            rowClientHistoryRow("HDate22") = hDate22
            rowClientHistoryRow("HDate23") = hDate23
            rowClientHistoryRow("HDate24") = hDate24
            rowClientHistoryRow("HDate25") = hDate25
            rowClientHistoryRow("HDate26") = hDate26
            rowClientHistoryRow("HDate27") = hDate27
            rowClientHistoryRow("HDate28") = hDate28
            rowClientHistoryRow("HDate29") = hDate29
            rowClientHistoryRow("HDate30") = hDate30
            rowClientHistoryRow("HDate31") = hDate31
            rowClientHistoryRow("HDate32") = hDate32
            rowClientHistoryRow("HDate33") = hDate33
            rowClientHistoryRow("HDate34") = hDate34
            rowClientHistoryRow("HDate35") = hDate35
            rowClientHistoryRow("HDate36") = hDate36
            rowClientHistoryRow("HDate37") = hDate37
            rowClientHistoryRow("HDate38") = hDate38
            rowClientHistoryRow("HDate39") = hDate39
            rowClientHistoryRow("HDate40") = hDate40
            Me.Rows.Add(rowClientHistoryRow)
            Return rowClientHistoryRow
        End Function
        
        Public Function FindByClientHistoryGUID(ByVal clientHistoryGUID As System.Guid) As ClientHistoryRow
            Return CType(Me.Rows.Find(New Object() {clientHistoryGUID}),ClientHistoryRow)
        End Function
        
    End Class
    
End Class
End Namespace
