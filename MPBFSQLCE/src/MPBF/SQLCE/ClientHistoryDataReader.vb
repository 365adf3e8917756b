' Opens forward-only readers over the ClientHistory table for a SQL Server Compact database: all
' rows, the rows with one ClientHistoryGUID, or the rows with one ClientGUID. Each query method
' follows the same path: rebuild the data store, get a connection from it, build a command from
' fixed SQL text, bind at most one GUID parameter, and execute it. The instance keeps the store,
' connection, command and reader in fields, so one instance serves one live reader at a time.
' Callers must call Dispose or Close when done; that releases the reader, then the connection,
' then the store.
Namespace MPBF.SQLCE
''' <summary>
''' Reads rows of the ClientHistory table through a SQL Server Compact connection. Each Open method
''' first disposes the previous Open's reader, connection and data store, then replaces them.
''' </summary>
Public Class ClientHistoryDataReader
    Implements IDisposable

    ''' <summary>
    ''' Set to an empty string by Initialize on every rebuild; no query method in this class reads
    ''' it.
    ''' </summary>
    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so the release steps run only once for each store that init_reader builds.
    ''' init_reader clears it again, so an instance can be reused after Close.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Stays Nothing until the first Open call. init_reader tests it for Nothing to decide whether
    ''' there is earlier state to release. Dispose does not reset it to Nothing.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Connection taken from dsDefault by the latest Open call. Dispose closes it in its own
    ''' finally block, so it is closed even if closing the reader throws.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Command built by the latest Open call. It is replaced, not reused, on each call, so the
    ''' parameter check in the filtered methods runs against a fresh command every time.
    ''' </summary>
    Private cmClientHistorySelect5 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Returned directly to the caller while this field still references it. Dispose, or any later
    ''' Open call on the same instance, closes the reader that the caller is holding.
    ''' </summary>
    Private ClientHistorySelect5 As IDataReader
    

    ''' <summary>
    ''' Builds nothing here. The data store, connection and command exist only after one of the Open
    ''' methods runs, so Dispose on a fresh instance finds all fields Nothing and does no work
    ''' beyond Cleanup.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    
    ''' <summary>
    ''' Shared first step of every Open method. It releases the previous round's objects, then
    ''' creates a new data store. The connection must be taken after this call because dsDefault is
    ''' replaced here.
    ''' </summary>
    Private Sub init_reader()
        ' The test is on dsDefault, not on m_Disposed. If the caller already called Close, Dispose
        ' sees m_Disposed True and does nothing, so the old store is not disposed twice. Any
        ' reader handed out earlier is closed by this call.
        If dsDefault IsNot Nothing Then Dispose()
      
        Initialize()
        ' The store gets a SQL Server Compact handler, the shared connection string from
        ' Configuration, and the transaction slot name from DeklaritTransaction. Changing any of
        ' these affects all three Open methods at once.
        dsDefault = New Deklarit.Data.DataStore(New  Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Cleared after the new store exists, so the next Dispose releases this store and the
        ' objects built from it.
        m_Disposed = False
      
    End Sub

    ''' <summary>
    ''' Returns every ClientHistory row. The reader stays valid until the caller closes it, or until
    ''' this instance is disposed or opened again.
    ''' </summary>
    Public Function Open() As IDataReader
        
            init_reader()
            ' Taken from the store that init_reader just built. The old connection was closed by
            ' Dispose inside init_reader.
            connDefault = dsDefault.GetReadWriteConnection()
            Dim txt As String
			' The column order is fixed and the same in all three methods, so readers that use
			' ordinals work with any Open call. It is not numeric: HDate15–40 come first (ordinals
			' 0–25), ClientGUID is at 26, HNumeric45–90 at 27–72, HText41–80 at 73–112, HDate1–14
			' at 113–126, HBool50–115 at 127–192, HNumeric11–44 at 193–226, ClientHistoryGUID at
			' 227, HNumeric1–10 at 228–237, HText1–40 at 238–277, and HBool1–49 at 278–326. That
			' is 327 columns in all. Editing one list without the others shifts the ordinals for
			' that method only.
			txt = " SELECT TM1.[HDate15], TM1.[HDate16], TM1.[HDate17], TM1.[HDate18], TM1.[HDate19], TM1.[HDate20], TM1.[HDate21], TM1." & _
				"[HDate22], TM1.[HDate23], TM1.[HDate24], TM1.[HDate25], TM1.[HDate26], TM1.[HDate27], TM1.[HDate28], TM1.[HDate2" & _
				"9], TM1.[HDate30], TM1.[HDate31], TM1.[HDate32], TM1.[HDate33], TM1.[HDate34], TM1.[HDate35], TM1.[HDate36], TM" & _
				"1.[HDate37], TM1.[HDate38], TM1.[HDate39], TM1.[HDate40], TM1.[ClientGUID], TM1.[HNumeric45], TM1.[HNumeric46]," & _
				" TM1.[HNumeric47], TM1.[HNumeric48], TM1.[HNumeric49], TM1.[HNumeric50], TM1.[HNumeric51], TM1.[HNumeric52], TM" & _
				"1.[HNumeric53], TM1.[HNumeric54], TM1.[HNumeric55], TM1.[HNumeric56], TM1.[HNumeric57], TM1.[HNumeric58], TM1.[H" & _
				"Numeric59], TM1.[HNumeric60], TM1.[HNumeric61], TM1.[HNumeric62], TM1.[HNumeric63], TM1.[HNumeric64], TM1.[HNume" & _
				"ric65], TM1.[HNumeric66], TM1.[HNumeric67], TM1.[HNumeric68], TM1.[HNumeric69], TM1.[HNumeric70], TM1.[HNumeric" & _
				"71], TM1.[HNumeric72], TM1.[HNumeric73], TM1.[HNumeric74], TM1.[HNumeric75], TM1.[HNumeric76], TM1.[HNumeric77]," & _
				" TM1.[HNumeric78], TM1.[HNumeric79], TM1.[HNumeric80], TM1.[HNumeric81], TM1.[HNumeric82], TM1.[HNumeric83], TM1" & _
				".[HNumeric84], TM1.[HNumeric85], TM1.[HNumeric86], TM1.[HNumeric87], TM1.[HNumeric88], TM1.[HNumeric89], TM1.[H" & _
				"Numeric90], TM1.[HText41], TM1.[HText42], TM1.[HText43], TM1.[HText44], TM1.[HText45], TM1.[HText46], TM1.[HText" & _
				"47], TM1.[HText48], TM1.[HText49], TM1.[HText50], TM1.[HText51], TM1.[HText52], TM1.[HText53], TM1.[HText54], TM1" & _
				".[HText55], TM1.[HText56], TM1.[HText57], TM1.[HText58], TM1.[HText59], TM1.[HText60], TM1.[HText61], TM1.[HText" & _
				"62], TM1.[HText63], TM1.[HText64], TM1.[HText65], TM1.[HText66], TM1.[HText67], TM1.[HText68], TM1.[HText69], TM1" & _
				".[HText70], TM1.[HText71], TM1.[HText72], TM1.[HText73], TM1.[HText74], TM1.[HText75], TM1.[HText76], TM1.[HText" & _
				"77], TM1.[HText78],  TM1.[HText79], TM1.[HText80], TM1.[HDate1], TM1.[HDate2], TM1.[HDate3], TM1.[HDate4], TM1.[" & _
				"HDate5], TM1.[HDate6], TM1.[HDate7], TM1.[HDate8], TM1.[HDate9], TM1.[HDate10], TM1.[HDate11], TM1.[HDate12], TM1" & _
				".[HDate13], TM1.[HDate14], TM1.[HBool50], TM1.[HBool51], TM1.[HBool52], TM1.[HBool53], TM1.[HBool54], TM1.[HBool5" & _
				"5], TM1.[HBool56], TM1.[HBool57], TM1.[HBool58], TM1.[HBool59], TM1.[HBool60], TM1.[HBool61], TM1.[HBool62], TM1." & _
				"[HBool63], TM1.[HBool64], TM1.[HBool65], TM1.[HBool66], TM1.[HBool67], TM1.[HBool68], TM1.[HBool69], TM1.[HBool70" & _
				"], TM1.[HBool71], TM1.[HBool72], TM1.[HBool73], TM1.[HBool74], TM1.[HBool75], TM1.[HBool76], TM1.[HBool77], TM1.[" & _
				"HBool78], TM1.[HBool79], TM1.[HBool80], TM1.[HBool81], TM1.[HBool82], TM1.[HBool83], TM1.[HBool84], TM1.[HBool85]" & _
				", TM1.[HBool86], TM1.[HBool87], TM1.[HBool88], TM1.[HBool89], TM1.[HBool90], TM1.[HBool91], TM1.[HBool92], TM1.[H" & _
				"Bool93], TM1.[HBool94], TM1.[HBool95], TM1.[HBool96], TM1.[HBool97], TM1.[HBool98], TM1.[HBool99], TM1.[HBool100]" & _
				", TM1.[HBool101], TM1.[HBool102], TM1.[HBool103], TM1.[HBool104], TM1.[HBool105], TM1.[HBool106], TM1.[HBool107]," & _
				" TM1.[HBool108], TM1.[HBool109], TM1.[HBool110], TM1.[HBool111], TM1.[HBool112], TM1.[HBool113], TM1.[HBool114], " & _
				"TM1.[HBool115], TM1.[HNumeric11], TM1.[HNumeric12], TM1.[HNumeric13], TM1.[HNumeric14], TM1.[HNumeric15], TM1.[HN" & _
				"umeric16], TM1.[HNumeric17], TM1.[HNumeric18], TM1.[HNumeric19], TM1.[HNumeric20], TM1.[HNumeric21], TM1.[HNumer" & _
				"ic22], TM1.[HNumeric23], TM1.[HNumeric24], TM1.[HNumeric25], TM1.[HNumeric26], TM1.[HNumeric27], TM1.[HNumeric28]" & _
				", TM1.[HNumeric29], TM1.[HNumeric30], TM1.[HNumeric31], TM1.[HNumeric32], TM1.[HNumeric33], TM1.[HNumeric34], TM1." & _
				"[HNumeric35], TM1.[HNumeric36], TM1.[HNumeric37], TM1.[HNumeric38], TM1.[HNumeric39], TM1.[HNumeric40], TM1.[HNum" & _
				"eric41], TM1.[HNumeric42], TM1.[HNumeric43], TM1.[HNumeric44], TM1.[ClientHistoryGUID], TM1.[HNumeric1], TM1.[HNu" & _
				"meric2], TM1.[HNumeric3], TM1.[HNumeric4], TM1.[HNumeric5], TM1.[HNumeric6], TM1.[HNumeric7], TM1.[HNumeric8], TM" & _
				"1.[HNumeric9], TM1.[HNumeric10], TM1.[HText1], TM1.[HText2], TM1.[HText3], TM1.[HText4], TM1.[HText5], TM1.[HText6" & _
				"], TM1.[HText7], TM1.[HText8], TM1.[HText9], TM1.[HText10], TM1.[HText11], TM1.[HText12], TM1.[HText13], TM1.[HTex" & _
				"t14], TM1.[HText15], TM1.[HText16], TM1.[HText17], TM1.[HText18], TM1.[HText19], TM1.[HText20], TM1.[HText21], TM1" & _
				".[HText22], TM1.[HText23], TM1.[HText24], TM1.[HText25], TM1.[HText26], TM1.[HText27], TM1.[HText28], TM1.[HText29" & _
				"], TM1.[HText30], TM1.[HText31], TM1.[HText32], TM1.[HText33], TM1.[HText34], TM1.[HText35], TM1.[HText36], TM1.[H" & _
				"Text37], TM1.[HText38], TM1.[HText39], TM1.[HText40], TM1.[HBool1], TM1.[HBool2], TM1.[HBool3], TM1.[HBool4], TM1" & _
				".[HBool5], TM1.[HBool6], TM1.[HBool7], TM1.[HBool8], TM1.[HBool9], TM1.[HBool10], TM1.[HBool11], TM1.[HBool12], T" & _
				"M1.[HBool13], TM1.[HBool14], TM1.[HBool15], TM1.[HBool16], TM1.[HBool17], TM1.[HBool18], TM1.[HBool19], TM1.[HBoo" & _
				"l20], TM1.[HBool21], TM1.[HBool22], TM1.[HBool23], TM1.[HBool24], TM1.[HBool25], TM1.[HBool26], TM1.[HBool27], TM1" & _
				".[HBool28], TM1.[HBool29], TM1.[HBool30], TM1.[HBool31], TM1.[HBool32], TM1.[HBool33], TM1.[HBool34], TM1.[HBool35" & _
				"], TM1.[HBool36], TM1.[HBool37], TM1.[HBool38], TM1.[HBool39], TM1.[HBool40], TM1.[HBool41], TM1.[HBool42], TM1.[H" & _
				"Bool43], TM1.[HBool44], TM1.[HBool45], TM1.[HBool46], TM1.[HBool47], TM1.[HBool48], TM1.[HBool49] FROM [ClientHist" & _
				"ory] TM1 ORDER BY TM1.[ClientHistoryGUID] "

            cmClientHistorySelect5 = connDefault.GetNewCommand(txt, False)
            ' CommandBehavior.CloseConnection ties the connection's lifetime to the reader's, so a
            ' caller that only closes the reader also releases the connection. The data store
            ' stays alive until Dispose runs.
            ClientHistorySelect5 = cmClientHistorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return (ClientHistorySelect5)
        
    End Function

    ''' <summary>
    ''' Returns the rows whose ClientHistoryGUID equals the argument, in the same column layout as
    ''' Open. If nothing matches, it returns an empty reader rather than Nothing.
    ''' </summary>
    Public Function OpenByClientHistoryGUID(ByVal clientHistoryGUID As Guid) As IDataReader
        
            ' Like Open, this closes any reader the instance returned earlier before starting the
            ' new query.
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            Dim txt As String
			' Same select list as Open. The only difference is the positional ? placeholder in the
			' WHERE clause, which is filled from parameter index 0 below.
			txt = " SELECT TM1.[HDate15], TM1.[HDate16], TM1.[HDate17], TM1.[HDate18], TM1.[HDate19], TM1.[HDate20], TM1.[HDate21], TM1." & _
				"[HDate22], TM1.[HDate23], TM1.[HDate24], TM1.[HDate25], TM1.[HDate26], TM1.[HDate27], TM1.[HDate28], TM1.[HDate2" & _
				"9], TM1.[HDate30], TM1.[HDate31], TM1.[HDate32], TM1.[HDate33], TM1.[HDate34], TM1.[HDate35], TM1.[HDate36], TM" & _
				"1.[HDate37], TM1.[HDate38], TM1.[HDate39], TM1.[HDate40], TM1.[ClientGUID], TM1.[HNumeric45], TM1.[HNumeric46]," & _
				" TM1.[HNumeric47], TM1.[HNumeric48], TM1.[HNumeric49], TM1.[HNumeric50], TM1.[HNumeric51], TM1.[HNumeric52], TM" & _
				"1.[HNumeric53], TM1.[HNumeric54], TM1.[HNumeric55], TM1.[HNumeric56], TM1.[HNumeric57], TM1.[HNumeric58], TM1.[H" & _
				"Numeric59], TM1.[HNumeric60], TM1.[HNumeric61], TM1.[HNumeric62], TM1.[HNumeric63], TM1.[HNumeric64], TM1.[HNume" & _
				"ric65], TM1.[HNumeric66], TM1.[HNumeric67], TM1.[HNumeric68], TM1.[HNumeric69], TM1.[HNumeric70], TM1.[HNumeric" & _
				"71], TM1.[HNumeric72], TM1.[HNumeric73], TM1.[HNumeric74], TM1.[HNumeric75], TM1.[HNumeric76], TM1.[HNumeric77]," & _
				" TM1.[HNumeric78], TM1.[HNumeric79], TM1.[HNumeric80], TM1.[HNumeric81], TM1.[HNumeric82], TM1.[HNumeric83], TM1" & _
				".[HNumeric84], TM1.[HNumeric85], TM1.[HNumeric86], TM1.[HNumeric87], TM1.[HNumeric88], TM1.[HNumeric89], TM1.[H" & _
				"Numeric90], TM1.[HText41], TM1.[HText42], TM1.[HText43], TM1.[HText44], TM1.[HText45], TM1.[HText46], TM1.[HText" & _
				"47], TM1.[HText48], TM1.[HText49], TM1.[HText50], TM1.[HText51], TM1.[HText52], TM1.[HText53], TM1.[HText54], TM1" & _
				".[HText55], TM1.[HText56], TM1.[HText57], TM1.[HText58], TM1.[HText59], TM1.[HText60], TM1.[HText61], TM1.[HText" & _
				"62], TM1.[HText63], TM1.[HText64], TM1.[HText65], TM1.[HText66], TM1.[HText67], TM1.[HText68], TM1.[HText69], TM1" & _
				".[HText70], TM1.[HText71], TM1.[HText72], TM1.[HText73], TM1.[HText74], TM1.[HText75], TM1.[HText76], TM1.[HText" & _
				"77], TM1.[HText78],  TM1.[HText79], TM1.[HText80], TM1.[HDate1], TM1.[HDate2], TM1.[HDate3], TM1.[HDate4], TM1.[" & _
				"HDate5], TM1.[HDate6], TM1.[HDate7], TM1.[HDate8], TM1.[HDate9], TM1.[HDate10], TM1.[HDate11], TM1.[HDate12], TM1" & _
				".[HDate13], TM1.[HDate14], TM1.[HBool50], TM1.[HBool51], TM1.[HBool52], TM1.[HBool53], TM1.[HBool54], TM1.[HBool5" & _
				"5], TM1.[HBool56], TM1.[HBool57], TM1.[HBool58], TM1.[HBool59], TM1.[HBool60], TM1.[HBool61], TM1.[HBool62], TM1." & _
				"[HBool63], TM1.[HBool64], TM1.[HBool65], TM1.[HBool66], TM1.[HBool67], TM1.[HBool68], TM1.[HBool69], TM1.[HBool70" & _
				"], TM1.[HBool71], TM1.[HBool72], TM1.[HBool73], TM1.[HBool74], TM1.[HBool75], TM1.[HBool76], TM1.[HBool77], TM1.[" & _
				"HBool78], TM1.[HBool79], TM1.[HBool80], TM1.[HBool81], TM1.[HBool82], TM1.[HBool83], TM1.[HBool84], TM1.[HBool85]" & _
				", TM1.[HBool86], TM1.[HBool87], TM1.[HBool88], TM1.[HBool89], TM1.[HBool90], TM1.[HBool91], TM1.[HBool92], TM1.[H" & _
				"Bool93], TM1.[HBool94], TM1.[HBool95], TM1.[HBool96], TM1.[HBool97], TM1.[HBool98], TM1.[HBool99], TM1.[HBool100]" & _
				", TM1.[HBool101], TM1.[HBool102], TM1.[HBool103], TM1.[HBool104], TM1.[HBool105], TM1.[HBool106], TM1.[HBool107]," & _
				" TM1.[HBool108], TM1.[HBool109], TM1.[HBool110], TM1.[HBool111], TM1.[HBool112], TM1.[HBool113], TM1.[HBool114], " & _
				"TM1.[HBool115], TM1.[HNumeric11], TM1.[HNumeric12], TM1.[HNumeric13], TM1.[HNumeric14], TM1.[HNumeric15], TM1.[HN" & _
				"umeric16], TM1.[HNumeric17], TM1.[HNumeric18], TM1.[HNumeric19], TM1.[HNumeric20], TM1.[HNumeric21], TM1.[HNumer" & _
				"ic22], TM1.[HNumeric23], TM1.[HNumeric24], TM1.[HNumeric25], TM1.[HNumeric26], TM1.[HNumeric27], TM1.[HNumeric28]" & _
				", TM1.[HNumeric29], TM1.[HNumeric30], TM1.[HNumeric31], TM1.[HNumeric32], TM1.[HNumeric33], TM1.[HNumeric34], TM1." & _
				"[HNumeric35], TM1.[HNumeric36], TM1.[HNumeric37], TM1.[HNumeric38], TM1.[HNumeric39], TM1.[HNumeric40], TM1.[HNum" & _
				"eric41], TM1.[HNumeric42], TM1.[HNumeric43], TM1.[HNumeric44], TM1.[ClientHistoryGUID], TM1.[HNumeric1], TM1.[HNu" & _
				"meric2], TM1.[HNumeric3], TM1.[HNumeric4], TM1.[HNumeric5], TM1.[HNumeric6], TM1.[HNumeric7], TM1.[HNumeric8], TM" & _
				"1.[HNumeric9], TM1.[HNumeric10], TM1.[HText1], TM1.[HText2], TM1.[HText3], TM1.[HText4], TM1.[HText5], TM1.[HText6" & _
				"], TM1.[HText7], TM1.[HText8], TM1.[HText9], TM1.[HText10], TM1.[HText11], TM1.[HText12], TM1.[HText13], TM1.[HTex" & _
				"t14], TM1.[HText15], TM1.[HText16], TM1.[HText17], TM1.[HText18], TM1.[HText19], TM1.[HText20], TM1.[HText21], TM1" & _
				".[HText22], TM1.[HText23], TM1.[HText24], TM1.[HText25], TM1.[HText26], TM1.[HText27], TM1.[HText28], TM1.[HText29" & _
				"], TM1.[HText30], TM1.[HText31], TM1.[HText32], TM1.[HText33], TM1.[HText34], TM1.[HText35], TM1.[HText36], TM1.[H" & _
				"Text37], TM1.[HText38], TM1.[HText39], TM1.[HText40], TM1.[HBool1], TM1.[HBool2], TM1.[HBool3], TM1.[HBool4], TM1" & _
				".[HBool5], TM1.[HBool6], TM1.[HBool7], TM1.[HBool8], TM1.[HBool9], TM1.[HBool10], TM1.[HBool11], TM1.[HBool12], T" & _
				"M1.[HBool13], TM1.[HBool14], TM1.[HBool15], TM1.[HBool16], TM1.[HBool17], TM1.[HBool18], TM1.[HBool19], TM1.[HBoo" & _
				"l20], TM1.[HBool21], TM1.[HBool22], TM1.[HBool23], TM1.[HBool24], TM1.[HBool25], TM1.[HBool26], TM1.[HBool27], TM1" & _
				".[HBool28], TM1.[HBool29], TM1.[HBool30], TM1.[HBool31], TM1.[HBool32], TM1.[HBool33], TM1.[HBool34], TM1.[HBool35" & _
				"], TM1.[HBool36], TM1.[HBool37], TM1.[HBool38], TM1.[HBool39], TM1.[HBool40], TM1.[HBool41], TM1.[HBool42], TM1.[H" & _
				"Bool43], TM1.[HBool44], TM1.[HBool45], TM1.[HBool46], TM1.[HBool47], TM1.[HBool48], TM1.[HBool49] FROM [ClientHist" & _
				"ory] TM1 WHERE TM1.[ClientHistoryGUID] = ? ORDER BY TM1.[ClientHistoryGUID] "

            cmClientHistorySelect5 = connDefault.GetNewCommand(txt, False)
            ' The parameter is added only when the new command has none. This way SetParameterGuid
            ' at index 0 always has a UniqueIdentifier parameter to target, and no duplicate is
            ' added if the command already carries one.
            If cmClientHistorySelect5.IDbCommand.Parameters.Count = 0 Then
                cmClientHistorySelect5.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientHistoryGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Index 0 matches the single ? in the text. Adding a second placeholder would also
            ' need a second parameter and a second index.
            cmClientHistorySelect5.SetParameterGuid(0, clientHistoryGUID)
            ' Same close-on-reader behaviour as Open, so the caller can release the connection by
            ' closing the returned reader.
            ClientHistorySelect5 = cmClientHistorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return (ClientHistorySelect5)
        
    End Function

    ''' <summary>
    ''' Returns all history rows for one client, ordered by ClientHistoryGUID. A client with no
    ''' history yields an empty reader.
    ''' </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
        
            ' Rebuilds the store and closes the previous reader from this instance, exactly as the
            ' other two query methods do.
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            Dim txt As String
			' Same 327-column list as the other methods, so ClientGUID is at ordinal 26 and
			' ClientHistoryGUID at 227. The WHERE clause filters on ClientGUID through one
			' positional placeholder.
			txt = " SELECT TM1.[HDate15], TM1.[HDate16], TM1.[HDate17], TM1.[HDate18], TM1.[HDate19], TM1.[HDate20], TM1.[HDate21], TM1." & _
				"[HDate22], TM1.[HDate23], TM1.[HDate24], TM1.[HDate25], TM1.[HDate26], TM1.[HDate27], TM1.[HDate28], TM1.[HDate2" & _
				"9], TM1.[HDate30], TM1.[HDate31], TM1.[HDate32], TM1.[HDate33], TM1.[HDate34], TM1.[HDate35], TM1.[HDate36], TM" & _
				"1.[HDate37], TM1.[HDate38], TM1.[HDate39], TM1.[HDate40], TM1.[ClientGUID], TM1.[HNumeric45], TM1.[HNumeric46]," & _
				" TM1.[HNumeric47], TM1.[HNumeric48], TM1.[HNumeric49], TM1.[HNumeric50], TM1.[HNumeric51], TM1.[HNumeric52], TM" & _
				"1.[HNumeric53], TM1.[HNumeric54], TM1.[HNumeric55], TM1.[HNumeric56], TM1.[HNumeric57], TM1.[HNumeric58], TM1.[H" & _
				"Numeric59], TM1.[HNumeric60], TM1.[HNumeric61], TM1.[HNumeric62], TM1.[HNumeric63], TM1.[HNumeric64], TM1.[HNume" & _
				"ric65], TM1.[HNumeric66], TM1.[HNumeric67], TM1.[HNumeric68], TM1.[HNumeric69], TM1.[HNumeric70], TM1.[HNumeric" & _
				"71], TM1.[HNumeric72], TM1.[HNumeric73], TM1.[HNumeric74], TM1.[HNumeric75], TM1.[HNumeric76], TM1.[HNumeric77]," & _
				" TM1.[HNumeric78], TM1.[HNumeric79], TM1.[HNumeric80], TM1.[HNumeric81], TM1.[HNumeric82], TM1.[HNumeric83], TM1" & _
				".[HNumeric84], TM1.[HNumeric85], TM1.[HNumeric86], TM1.[HNumeric87], TM1.[HNumeric88], TM1.[HNumeric89], TM1.[H" & _
				"Numeric90], TM1.[HText41], TM1.[HText42], TM1.[HText43], TM1.[HText44], TM1.[HText45], TM1.[HText46], TM1.[HText" & _
				"47], TM1.[HText48], TM1.[HText49], TM1.[HText50], TM1.[HText51], TM1.[HText52], TM1.[HText53], TM1.[HText54], TM1" & _
				".[HText55], TM1.[HText56], TM1.[HText57], TM1.[HText58], TM1.[HText59], TM1.[HText60], TM1.[HText61], TM1.[HText" & _
				"62], TM1.[HText63], TM1.[HText64], TM1.[HText65], TM1.[HText66], TM1.[HText67], TM1.[HText68], TM1.[HText69], TM1" & _
				".[HText70], TM1.[HText71], TM1.[HText72], TM1.[HText73], TM1.[HText74], TM1.[HText75], TM1.[HText76], TM1.[HText" & _
				"77], TM1.[HText78],  TM1.[HText79], TM1.[HText80], TM1.[HDate1], TM1.[HDate2], TM1.[HDate3], TM1.[HDate4], TM1.[" & _
				"HDate5], TM1.[HDate6], TM1.[HDate7], TM1.[HDate8], TM1.[HDate9], TM1.[HDate10], TM1.[HDate11], TM1.[HDate12], TM1" & _
				".[HDate13], TM1.[HDate14], TM1.[HBool50], TM1.[HBool51], TM1.[HBool52], TM1.[HBool53], TM1.[HBool54], TM1.[HBool5" & _
				"5], TM1.[HBool56], TM1.[HBool57], TM1.[HBool58], TM1.[HBool59], TM1.[HBool60], TM1.[HBool61], TM1.[HBool62], TM1." & _
				"[HBool63], TM1.[HBool64], TM1.[HBool65], TM1.[HBool66], TM1.[HBool67], TM1.[HBool68], TM1.[HBool69], TM1.[HBool70" & _
				"], TM1.[HBool71], TM1.[HBool72], TM1.[HBool73], TM1.[HBool74], TM1.[HBool75], TM1.[HBool76], TM1.[HBool77], TM1.[" & _
				"HBool78], TM1.[HBool79], TM1.[HBool80], TM1.[HBool81], TM1.[HBool82], TM1.[HBool83], TM1.[HBool84], TM1.[HBool85]" & _
				", TM1.[HBool86], TM1.[HBool87], TM1.[HBool88], TM1.[HBool89], TM1.[HBool90], TM1.[HBool91], TM1.[HBool92], TM1.[H" & _
				"Bool93], TM1.[HBool94], TM1.[HBool95], TM1.[HBool96], TM1.[HBool97], TM1.[HBool98], TM1.[HBool99], TM1.[HBool100]" & _
				", TM1.[HBool101], TM1.[HBool102], TM1.[HBool103], TM1.[HBool104], TM1.[HBool105], TM1.[HBool106], TM1.[HBool107]," & _
				" TM1.[HBool108], TM1.[HBool109], TM1.[HBool110], TM1.[HBool111], TM1.[HBool112], TM1.[HBool113], TM1.[HBool114], " & _
				"TM1.[HBool115], TM1.[HNumeric11], TM1.[HNumeric12], TM1.[HNumeric13], TM1.[HNumeric14], TM1.[HNumeric15], TM1.[HN" & _
				"umeric16], TM1.[HNumeric17], TM1.[HNumeric18], TM1.[HNumeric19], TM1.[HNumeric20], TM1.[HNumeric21], TM1.[HNumer" & _
				"ic22], TM1.[HNumeric23], TM1.[HNumeric24], TM1.[HNumeric25], TM1.[HNumeric26], TM1.[HNumeric27], TM1.[HNumeric28]" & _
				", TM1.[HNumeric29], TM1.[HNumeric30], TM1.[HNumeric31], TM1.[HNumeric32], TM1.[HNumeric33], TM1.[HNumeric34], TM1." & _
				"[HNumeric35], TM1.[HNumeric36], TM1.[HNumeric37], TM1.[HNumeric38], TM1.[HNumeric39], TM1.[HNumeric40], TM1.[HNum" & _
				"eric41], TM1.[HNumeric42], TM1.[HNumeric43], TM1.[HNumeric44], TM1.[ClientHistoryGUID], TM1.[HNumeric1], TM1.[HNu" & _
				"meric2], TM1.[HNumeric3], TM1.[HNumeric4], TM1.[HNumeric5], TM1.[HNumeric6], TM1.[HNumeric7], TM1.[HNumeric8], TM" & _
				"1.[HNumeric9], TM1.[HNumeric10], TM1.[HText1], TM1.[HText2], TM1.[HText3], TM1.[HText4], TM1.[HText5], TM1.[HText6" & _
				"], TM1.[HText7], TM1.[HText8], TM1.[HText9], TM1.[HText10], TM1.[HText11], TM1.[HText12], TM1.[HText13], TM1.[HTex" & _
				"t14], TM1.[HText15], TM1.[HText16], TM1.[HText17], TM1.[HText18], TM1.[HText19], TM1.[HText20], TM1.[HText21], TM1" & _
				".[HText22], TM1.[HText23], TM1.[HText24], TM1.[HText25], TM1.[HText26], TM1.[HText27], TM1.[HText28], TM1.[HText29" & _
				"], TM1.[HText30], TM1.[HText31], TM1.[HText32], TM1.[HText33], TM1.[HText34], TM1.[HText35], TM1.[HText36], TM1.[H" & _
				"Text37], TM1.[HText38], TM1.[HText39], TM1.[HText40], TM1.[HBool1], TM1.[HBool2], TM1.[HBool3], TM1.[HBool4], TM1" & _
				".[HBool5], TM1.[HBool6], TM1.[HBool7], TM1.[HBool8], TM1.[HBool9], TM1.[HBool10], TM1.[HBool11], TM1.[HBool12], T" & _
				"M1.[HBool13], TM1.[HBool14], TM1.[HBool15], TM1.[HBool16], TM1.[HBool17], TM1.[HBool18], TM1.[HBool19], TM1.[HBoo" & _
				"l20], TM1.[HBool21], TM1.[HBool22], TM1.[HBool23], TM1.[HBool24], TM1.[HBool25], TM1.[HBool26], TM1.[HBool27], TM1" & _
				".[HBool28], TM1.[HBool29], TM1.[HBool30], TM1.[HBool31], TM1.[HBool32], TM1.[HBool33], TM1.[HBool34], TM1.[HBool35" & _
				"], TM1.[HBool36], TM1.[HBool37], TM1.[HBool38], TM1.[HBool39], TM1.[HBool40], TM1.[HBool41], TM1.[HBool42], TM1.[H" & _
				"Bool43], TM1.[HBool44], TM1.[HBool45], TM1.[HBool46], TM1.[HBool47], TM1.[HBool48], TM1.[HBool49] FROM [ClientHist" & _
				"ory] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ClientHistoryGUID] "

            cmClientHistorySelect5 = connDefault.GetNewCommand(txt, False)
            ' Same guard as in OpenByClientHistoryGUID. The parameter name differs, but binding is
            ' by index, so the name does not select the column.
            If cmClientHistorySelect5.IDbCommand.Parameters.Count = 0 Then
                cmClientHistorySelect5.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the client GUID to the only placeholder. Passing Guid.Empty still runs the
            ' query and matches only rows that store that value.
            cmClientHistorySelect5.SetParameterGuid(0, clientGUID)
            ' The connection closes with the reader here as well. Dispose later calls
            ' connDefault.Close again on the same object.
            ClientHistorySelect5 = cmClientHistorySelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return (ClientHistorySelect5)
        
    End Function

    ''' <summary>
    ''' Releases the objects in the order they were built in reverse: reader, then connection, then
    ''' store. The nested Try/Finally blocks make each step run even if an earlier one throws, and
    ''' the first exception still reaches the caller.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            ' The flag is set before any release step. If closing the reader or connection throws,
            ' a repeated Dispose call does not retry the steps.
            m_Disposed = True
            Try
                ' Closing the reader also closes the connection, because it was opened with
                ' CloseConnection. The explicit connection close below still runs in case no
                ' reader was created, for example if ExecuteReader threw.
                If ClientHistorySelect5 IsNot Nothing Then ClientHistorySelect5.Close()
            Finally
                Try
                    ' Reached whether or not the reader's Close succeeded.
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Innermost Finally block, so the data store is disposed even when both closes
                    ' throw.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same effect as Dispose. Because of the m_Disposed flag, calling Close and then Dispose does
    ''' the release work only once.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the data store built by the latest init_reader. init_reader disposes the store of
    ''' the previous Open call before it builds a new one.
    ''' </summary>
    Protected Sub Cleanup()
        ' The field keeps referencing the disposed store. The next init_reader sees it as
        ' non-Nothing, but m_Disposed is already True, so the store is not disposed twice.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Called only from init_reader, before the new store is created, so the flag is already False
    ''' while the store is being built.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
