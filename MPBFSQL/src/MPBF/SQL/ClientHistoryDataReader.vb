' Runs one of three fixed SELECT statements over the ClientHistory table and returns the live
' reader. All three return the same 327 columns in one order, sorted by ClientHistoryGUID, and
' differ only in their WHERE clause. Each open method calls init_reader, which releases what the
' previous open left and builds a fresh data store; the method then takes a connection from that
' store, builds the command, binds a GUID parameter if the query has one, and executes. The store,
' connection, command and reader sit in shared fields, so one instance holds one live reader at a
' time. Dispose, Close and the next open release those fields, and m_Disposed keeps that release
' to once per open.
Option Strict On
Option Explicit On

Imports system.data.sqlclient
Imports MPBF

Namespace MPBF.SQL
''' <summary>
''' This class reads ClientHistory rows as a forward-only IDataReader. Each open method builds a
''' store, opens a connection and runs one query. The connection stays open until the reader or this
''' object is closed. Each open first disposes the resources of any previous open still live, then
''' overwrites the fields.
''' </summary>
Public Class ClientHistoryDataReader
    Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' True once Dispose has run for the resources of the current open. Dispose checks it, so a
    ''' second Close or Dispose does nothing. Initialize clears it on every open so that the new
    ''' resources can be released.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Data store built anew by each open. It supplies both the connection and the GUID parameter
    ''' objects, and Cleanup disposes it as the last step of Dispose.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Connection taken from dsDefault for the current query. Dispose closes it after the reader,
    ''' and still does so if closing the reader throws.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Command for the current query, replaced on each open. It is used only to carry the parameter
    ''' and to produce ClientHistorySelect6.
    ''' </summary>
    Private cmClientHistorySelect6 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' The reader handed back to the caller; the caller and this field share the same object.
    ''' Close, Dispose or another open on this instance therefore closes a reader the caller may
    ''' still be reading. It is never set back to Nothing, so after the first open it stays set.
    ''' </summary>
    Private ClientHistorySelect6 As IDataReader

    ''' <summary>
    ''' Prepares the fields for a new query: it releases the previous open's resources, resets the
    ''' flag and creates the data store that the caller's next step takes its connection from. Every
    ''' open method must call it before touching dsDefault, which is Nothing before the first open.
    ''' </summary>
    Private Sub init_reader()
        ' Only the reader is checked. Before the first open it is Nothing and there is nothing to
        ' release. After any open it stays set, so from then on this branch is taken on every open
        ' and m_Disposed alone decides whether anything is released.
        If ClientHistorySelect6 IsNot Nothing Then
            ' Dispose acts only while m_Disposed is False. If the caller already closed the
            ' previous open, this call does nothing, and the old reader, connection and store are
            ' not closed a second time. Example: Open, Close, Open runs the release once, inside
            ' Close; Open, Open also runs it once, here.
            Me.Dispose()
        End If
        ' Clears m_Disposed before the new resources exist, so the next Dispose releases them
        ' instead of skipping them as already done.
        Initialize()

        ' A new store is needed per open because Dispose has already disposed the previous one
        ' through Cleanup. The connection string is read from Configuration.ConnectionString each
        ' time this line runs, so a changed value is used from the next open onward. The store
        ' targets SQL Server through the System.Data.SqlClient provider.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", _
            Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

#Region "!! Open methods !!"


    ''' <summary>
    ''' Returns every ClientHistory row as a reader positioned before the first row. The caller must
    ''' call Read before taking values, and must not use the reader after Close, Dispose or another
    ''' open on this instance.
    ''' </summary>
    Public Function Open() As IDataReader
        ' Must run before the connection is taken. If a previous open is still live, its reader is
        ' closed here, so a reader returned earlier by this instance stops working at this point.
        init_reader()
        ' The connection can only be taken after init_reader, because dsDefault is assigned there
        ' and the previous store has just been disposed.
        connDefault = dsDefault.GetReadWriteConnection
        ' Callers that read by ordinal depend on this order: HDate15-HDate40 at 0-25, ClientGUID
        ' at 26, HNumeric45-HNumeric90 at 27-72, HText41-HText80 at 73-112, HDate1-HDate14 at
        ' 113-126, HBool50-HBool115 at 127-192, HNumeric11-HNumeric44 at 193-226,
        ' ClientHistoryGUID at 227, HNumeric1-HNumeric10 at 228-237, HText1-HText40 at 238-277 and
        ' HBool1-HBool49 at 278-326, 327 columns in all. The other two opens repeat this list, so
        ' any added, removed or moved column must change in all three.
        Dim sqlText As String = " SELECT " & _
            "TM1.[HDate15], " & _
            "TM1.[HDate16], " & _
            "TM1.[HDate17], " & _
            "TM1.[HDate18], " & _
            "TM1.[HDate19], " & _
            "TM1.[HDate20], " & _
            "TM1.[HDate21], " & _
            "TM1.[HDate22], " & _
            "TM1.[HDate23], " & _
            "TM1.[HDate24], " & _
            "TM1.[HDate25], " & _
            "TM1.[HDate26], " & _
            "TM1.[HDate27], " & _
            "TM1.[HDate28], " & _
            "TM1.[HDate29], " & _
            "TM1.[HDate30], " & _
            "TM1.[HDate31], " & _
            "TM1.[HDate32], " & _
            "TM1.[HDate33], " & _
            "TM1.[HDate34], " & _
            "TM1.[HDate35], " & _
            "TM1.[HDate36], " & _
            "TM1.[HDate37], " & _
            "TM1.[HDate38], " & _
            "TM1.[HDate39], " & _
            "TM1.[HDate40], " & _
            "TM1.[ClientGUID], " & _
            "TM1.[HNumeric45], " & _
            "TM1.[HNumeric46], " & _
            "TM1.[HNumeric47], " & _
            "TM1.[HNumeric48], " & _
            "TM1.[HNumeric49], " & _
            "TM1.[HNumeric50], " & _
            "TM1.[HNumeric51], " & _
            "TM1.[HNumeric52], " & _
            "TM1.[HNumeric53], " & _
            "TM1.[HNumeric54], " & _
            "TM1.[HNumeric55], " & _
            "TM1.[HNumeric56], " & _
            "TM1.[HNumeric57], " & _
            "TM1.[HNumeric58], " & _
            "TM1.[HNumeric59], " & _
            "TM1.[HNumeric60], " & _
            "TM1.[HNumeric61], " & _
            "TM1.[HNumeric62], " & _
            "TM1.[HNumeric63], " & _
            "TM1.[HNumeric64], " & _
            "TM1.[HNumeric65], " & _
            "TM1.[HNumeric66], " & _
            "TM1.[HNumeric67], " & _
            "TM1.[HNumeric68], " & _
            "TM1.[HNumeric69], " & _
            "TM1.[HNumeric70], " & _
            "TM1.[HNumeric71], " & _
            "TM1.[HNumeric72], " & _
            "TM1.[HNumeric73], " & _
            "TM1.[HNumeric74], " & _
            "TM1.[HNumeric75], " & _
            "TM1.[HNumeric76], " & _
            "TM1.[HNumeric77], " & _
            "TM1.[HNumeric78], " & _
            "TM1.[HNumeric79], " & _
            "TM1.[HNumeric80], " & _
            "TM1.[HNumeric81], " & _
            "TM1.[HNumeric82], " & _
            "TM1.[HNumeric83], " & _
            "TM1.[HNumeric84], " & _
            "TM1.[HNumeric85], " & _
            "TM1.[HNumeric86], " & _
            "TM1.[HNumeric87], " & _
            "TM1.[HNumeric88], " & _
            "TM1.[HNumeric89], " & _
            "TM1.[HNumeric90], " & _
            "TM1.[HText41], " & _
            "TM1.[HText42], " & _
            "TM1.[HText43], " & _
            "TM1.[HText44], " & _
            "TM1.[HText45], " & _
            "TM1.[HText46], " & _
            "TM1.[HText47], " & _
            "TM1.[HText48], " & _
            "TM1.[HText49], " & _
            "TM1.[HText50], " & _
            "TM1.[HText51], " & _
            "TM1.[HText52], " & _
            "TM1.[HText53], " & _
            "TM1.[HText54], " & _
            "TM1.[HText55], " & _
            "TM1.[HText56], " & _
            "TM1.[HText57], " & _
            "TM1.[HText58], " & _
            "TM1.[HText59], " & _
            "TM1.[HText60], " & _
            "TM1.[HText61], " & _
            "TM1.[HText62], " & _
            "TM1.[HText63], " & _
            "TM1.[HText64], " & _
            "TM1.[HText65], " & _
            "TM1.[HText66], " & _
            "TM1.[HText67], " & _
            "TM1.[HText68], " & _
            "TM1.[HText69], " & _
            "TM1.[HText70], " & _
            "TM1.[HText71], " & _
            "TM1.[HText72], " & _
            "TM1.[HText73], " & _
            "TM1.[HText74], " & _
            "TM1.[HText75], " & _
            "TM1.[HText76], " & _
            "TM1.[HText77], " & _
            "TM1.[HText78], " & _
            " TM1.[HText79], " & _
            "TM1.[HText80], " & _
            "TM1.[HDate1], " & _
            "TM1.[HDate2], " & _
            "TM1.[HDate3], " & _
            "TM1.[HDate4], " & _
            "TM1.[HDate5], " & _
            "TM1.[HDate6], " & _
            "TM1.[HDate7], " & _
            "TM1.[HDate8], " & _
            "TM1.[HDate9], " & _
            "TM1.[HDate10], " & _
            "TM1.[HDate11], " & _
            "TM1.[HDate12], " & _
            "TM1.[HDate13], " & _
            "TM1.[HDate14], " & _
            "TM1.[HBool50], " & _
            "TM1.[HBool51], " & _
            "TM1.[HBool52], " & _
            "TM1.[HBool53], " & _
            "TM1.[HBool54], " & _
            "TM1.[HBool55], " & _
            "TM1.[HBool56], " & _
            "TM1.[HBool57], " & _
            "TM1.[HBool58], " & _
            "TM1.[HBool59], " & _
            "TM1.[HBool60], " & _
            "TM1.[HBool61], " & _
            "TM1.[HBool62], " & _
            "TM1.[HBool63], " & _
            "TM1.[HBool64], " & _
            "TM1.[HBool65], " & _
            "TM1.[HBool66], " & _
            "TM1.[HBool67], " & _
            "TM1.[HBool68], " & _
            "TM1.[HBool69], " & _
            "TM1.[HBool70], " & _
            "TM1.[HBool71], " & _
            "TM1.[HBool72], " & _
            "TM1.[HBool73], " & _
            "TM1.[HBool74], " & _
            "TM1.[HBool75], " & _
            "TM1.[HBool76], " & _
            "TM1.[HBool77], " & _
            "TM1.[HBool78], " & _
            "TM1.[HBool79], " & _
            "TM1.[HBool80], " & _
            "TM1.[HBool81], " & _
            "TM1.[HBool82], " & _
            "TM1.[HBool83], " & _
            "TM1.[HBool84], " & _
            "TM1.[HBool85], " & _
            "TM1.[HBool86], " & _
            "TM1.[HBool87], " & _
            "TM1.[HBool88], " & _
            "TM1.[HBool89], " & _
            "TM1.[HBool90], " & _
            "TM1.[HBool91], " & _
            "TM1.[HBool92], " & _
            "TM1.[HBool93], " & _
            "TM1.[HBool94], " & _
            "TM1.[HBool95], " & _
            "TM1.[HBool96], " & _
            "TM1.[HBool97], " & _
            "TM1.[HBool98], " & _
            "TM1.[HBool99], " & _
            "TM1.[HBool100], " & _
            "TM1.[HBool101], " & _
            "TM1.[HBool102], " & _
            "TM1.[HBool103], " & _
            "TM1.[HBool104], " & _
            "TM1.[HBool105], " & _
            "TM1.[HBool106], " & _
            "TM1.[HBool107], " & _
            "TM1.[HBool108], " & _
            "TM1.[HBool109], " & _
            "TM1.[HBool110], " & _
            "TM1.[HBool111], " & _
            "TM1.[HBool112], " & _
            "TM1.[HBool113], " & _
            "TM1.[HBool114], " & _
            "TM1.[HBool115], " & _
            "TM1.[HNumeric11], " & _
            "TM1.[HNumeric12], " & _
            "TM1.[HNumeric13], " & _
            "TM1.[HNumeric14], " & _
            "TM1.[HNumeric15], " & _
            "TM1.[HNumeric16], " & _
            "TM1.[HNumeric17], " & _
            "TM1.[HNumeric18], " & _
            "TM1.[HNumeric19], " & _
            "TM1.[HNumeric20], " & _
            "TM1.[HNumeric21], " & _
            "TM1.[HNumeric22], " & _
            "TM1.[HNumeric23], " & _
            "TM1.[HNumeric24], " & _
            "TM1.[HNumeric25], " & _
            "TM1.[HNumeric26], " & _
            "TM1.[HNumeric27], " & _
            "TM1.[HNumeric28], " & _
            "TM1.[HNumeric29], " & _
            "TM1.[HNumeric30], " & _
            "TM1.[HNumeric31], " & _
            "TM1.[HNumeric32], " & _
            "TM1.[HNumeric33], " & _
            "TM1.[HNumeric34], " & _
            "TM1.[HNumeric35], " & _
            "TM1.[HNumeric36], " & _
            "TM1.[HNumeric37], " & _
            "TM1.[HNumeric38], " & _
            "TM1.[HNumeric39], " & _
            "TM1.[HNumeric40], " & _
            "TM1.[HNumeric41], " & _
            "TM1.[HNumeric42], " & _
            "TM1.[HNumeric43], " & _
            "TM1.[HNumeric44], " & _
            "TM1.[ClientHistoryGUID], " & _
            "TM1.[HNumeric1], " & _
            "TM1.[HNumeric2], " & _
            "TM1.[HNumeric3], " & _
            "TM1.[HNumeric4], " & _
            "TM1.[HNumeric5], " & _
            "TM1.[HNumeric6], " & _
            "TM1.[HNumeric7], " & _
            "TM1.[HNumeric8], " & _
            "TM1.[HNumeric9], " & _
            "TM1.[HNumeric10], " & _
            "TM1.[HText1], " & _
            "TM1.[HText2], " & _
            "TM1.[HText3], " & _
            "TM1.[HText4], " & _
            "TM1.[HText5], " & _
            "TM1.[HText6], " & _
            "TM1.[HText7], " & _
            "TM1.[HText8], " & _
            "TM1.[HText9], " & _
            "TM1.[HText10], " & _
            "TM1.[HText11], " & _
            "TM1.[HText12], " & _
            "TM1.[HText13], " & _
            "TM1.[HText14], " & _
            "TM1.[HText15], " & _
            "TM1.[HText16], " & _
            "TM1.[HText17], " & _
            "TM1.[HText18], " & _
            "TM1.[HText19], " & _
            "TM1.[HText20], " & _
            "TM1.[HText21], " & _
            "TM1.[HText22], " & _
            "TM1.[HText23], " & _
            "TM1.[HText24], " & _
            "TM1.[HText25], " & _
            "TM1.[HText26], " & _
            "TM1.[HText27], " & _
            "TM1.[HText28], " & _
            "TM1.[HText29], " & _
            "TM1.[HText30], " & _
            "TM1.[HText31], " & _
            "TM1.[HText32], " & _
            "TM1.[HText33], " & _
            "TM1.[HText34], " & _
            "TM1.[HText35], " & _
            "TM1.[HText36], " & _
            "TM1.[HText37], " & _
            "TM1.[HText38], " & _
            "TM1.[HText39], " & _
            "TM1.[HText40], " & _
            "TM1.[HBool1], " & _
            "TM1.[HBool2], " & _
            "TM1.[HBool3], " & _
            "TM1.[HBool4], " & _
            "TM1.[HBool5], " & _
            "TM1.[HBool6], " & _
            "TM1.[HBool7], " & _
            "TM1.[HBool8], " & _
            "TM1.[HBool9], " & _
            "TM1.[HBool10], " & _
            "TM1.[HBool11], " & _
            "TM1.[HBool12], " & _
            "TM1.[HBool13], " & _
            "TM1.[HBool14], " & _
            "TM1.[HBool15], " & _
            "TM1.[HBool16], " & _
            "TM1.[HBool17], " & _
            "TM1.[HBool18], " & _
            "TM1.[HBool19], " & _
            "TM1.[HBool20], " & _
            "TM1.[HBool21], " & _
            "TM1.[HBool22], " & _
            "TM1.[HBool23], " & _
            "TM1.[HBool24], " & _
            "TM1.[HBool25], " & _
            "TM1.[HBool26], " & _
            "TM1.[HBool27], " & _
            "TM1.[HBool28], " & _
            "TM1.[HBool29], " & _
            "TM1.[HBool30], " & _
            "TM1.[HBool31], " & _
            "TM1.[HBool32], " & _
            "TM1.[HBool33], " & _
            "TM1.[HBool34], " & _
            "TM1.[HBool35], " & _
            "TM1.[HBool36], " & _
            "TM1.[HBool37], " & _
            "TM1.[HBool38], " & _
            "TM1.[HBool39], " & _
            "TM1.[HBool40], " & _
            "TM1.[HBool41], " & _
            "TM1.[HBool42], " & _
            "TM1.[HBool43], " & _
            "TM1.[HBool44], " & _
            "TM1.[HBool45], " & _
            "TM1.[HBool46], " & _
            "TM1.[HBool47], " & _
            "TM1.[HBool48], " & _
            "TM1.[HBool49] FROM " & "[ClientHistory] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientHistoryGUID] "
        ' The WITH (NOLOCK) hint in the statement makes SQL Server read without shared locks. Rows
        ' of uncommitted transactions can therefore appear, and a row that moves during the scan
        ' can be missed or read twice. ORDER BY ClientHistoryGUID gives the caller a stable row
        ' order across calls.
        cmClientHistorySelect6 = connDefault.GetCommand(sqlText, False)

        ' CommandBehavior.CloseConnection ties the connection to the reader: when the caller
        ' closes the returned reader, the connection the command ran on closes too, even if this
        ' object is never disposed. Dispose still closes connDefault itself afterwards.
        ClientHistorySelect6 = cmClientHistorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' The same object stays in ClientHistorySelect6, which is what lets Dispose close it
        ' later.
        Return ClientHistorySelect6
    End Function


    ''' <summary>
    ''' Returns the rows whose ClientHistoryGUID equals the argument, in the same column order as
    ''' Open. A GUID that matches nothing gives a reader whose first Read returns False.
    ''' </summary>
    Public Function OpenByClientHistoryGUID(ByVal clientHistoryGUID As System.Guid) As IDataReader
        ' As in Open, this comes first. It ends the reader of any earlier open on this instance
        ' and creates the store that the next line draws its connection from.
        init_reader()
        ' This connection ends when the caller closes the reader, through the CloseConnection
        ' behaviour used below.
        connDefault = dsDefault.GetReadWriteConnection
        ' The GUID goes in through the @ClientHistoryGUID placeholder rather than being spliced
        ' into the text, so the statement text is identical for every value passed. ORDER BY is
        ' kept even though the filter is on the same column.
        Dim sqlText As String = " SELECT " & _
            "TM1.[HDate15], " & _
            "TM1.[HDate16], " & _
            "TM1.[HDate17], " & _
            "TM1.[HDate18], " & _
            "TM1.[HDate19], " & _
            "TM1.[HDate20], " & _
            "TM1.[HDate21], " & _
            "TM1.[HDate22], " & _
            "TM1.[HDate23], " & _
            "TM1.[HDate24], " & _
            "TM1.[HDate25], " & _
            "TM1.[HDate26], " & _
            "TM1.[HDate27], " & _
            "TM1.[HDate28], " & _
            "TM1.[HDate29], " & _
            "TM1.[HDate30], " & _
            "TM1.[HDate31], " & _
            "TM1.[HDate32], " & _
            "TM1.[HDate33], " & _
            "TM1.[HDate34], " & _
            "TM1.[HDate35], " & _
            "TM1.[HDate36], " & _
            "TM1.[HDate37], " & _
            "TM1.[HDate38], " & _
            "TM1.[HDate39], " & _
            "TM1.[HDate40], " & _
            "TM1.[ClientGUID], " & _
            "TM1.[HNumeric45], " & _
            "TM1.[HNumeric46], " & _
            "TM1.[HNumeric47], " & _
            "TM1.[HNumeric48], " & _
            "TM1.[HNumeric49], " & _
            "TM1.[HNumeric50], " & _
            "TM1.[HNumeric51], " & _
            "TM1.[HNumeric52], " & _
            "TM1.[HNumeric53], " & _
            "TM1.[HNumeric54], " & _
            "TM1.[HNumeric55], " & _
            "TM1.[HNumeric56], " & _
            "TM1.[HNumeric57], " & _
            "TM1.[HNumeric58], " & _
            "TM1.[HNumeric59], " & _
            "TM1.[HNumeric60], " & _
            "TM1.[HNumeric61], " & _
            "TM1.[HNumeric62], " & _
            "TM1.[HNumeric63], " & _
            "TM1.[HNumeric64], " & _
            "TM1.[HNumeric65], " & _
            "TM1.[HNumeric66], " & _
            "TM1.[HNumeric67], " & _
            "TM1.[HNumeric68], " & _
            "TM1.[HNumeric69], " & _
            "TM1.[HNumeric70], " & _
            "TM1.[HNumeric71], " & _
            "TM1.[HNumeric72], " & _
            "TM1.[HNumeric73], " & _
            "TM1.[HNumeric74], " & _
            "TM1.[HNumeric75], " & _
            "TM1.[HNumeric76], " & _
            "TM1.[HNumeric77], " & _
            "TM1.[HNumeric78], " & _
            "TM1.[HNumeric79], " & _
            "TM1.[HNumeric80], " & _
            "TM1.[HNumeric81], " & _
            "TM1.[HNumeric82], " & _
            "TM1.[HNumeric83], " & _
            "TM1.[HNumeric84], " & _
            "TM1.[HNumeric85], " & _
            "TM1.[HNumeric86], " & _
            "TM1.[HNumeric87], " & _
            "TM1.[HNumeric88], " & _
            "TM1.[HNumeric89], " & _
            "TM1.[HNumeric90], " & _
            "TM1.[HText41], " & _
            "TM1.[HText42], " & _
            "TM1.[HText43], " & _
            "TM1.[HText44], " & _
            "TM1.[HText45], " & _
            "TM1.[HText46], " & _
            "TM1.[HText47], " & _
            "TM1.[HText48], " & _
            "TM1.[HText49], " & _
            "TM1.[HText50], " & _
            "TM1.[HText51], " & _
            "TM1.[HText52], " & _
            "TM1.[HText53], " & _
            "TM1.[HText54], " & _
            "TM1.[HText55], " & _
            "TM1.[HText56], " & _
            "TM1.[HText57], " & _
            "TM1.[HText58], " & _
            "TM1.[HText59], " & _
            "TM1.[HText60], " & _
            "TM1.[HText61], " & _
            "TM1.[HText62], " & _
            "TM1.[HText63], " & _
            "TM1.[HText64], " & _
            "TM1.[HText65], " & _
            "TM1.[HText66], " & _
            "TM1.[HText67], " & _
            "TM1.[HText68], " & _
            "TM1.[HText69], " & _
            "TM1.[HText70], " & _
            "TM1.[HText71], " & _
            "TM1.[HText72], " & _
            "TM1.[HText73], " & _
            "TM1.[HText74], " & _
            "TM1.[HText75], " & _
            "TM1.[HText76], " & _
            "TM1.[HText77], " & _
            "TM1.[HText78], " & _
            " TM1.[HText79], " & _
            "TM1.[HText80], " & _
            "TM1.[HDate1], " & _
            "TM1.[HDate2], " & _
            "TM1.[HDate3], " & _
            "TM1.[HDate4], " & _
            "TM1.[HDate5], " & _
            "TM1.[HDate6], " & _
            "TM1.[HDate7], " & _
            "TM1.[HDate8], " & _
            "TM1.[HDate9], " & _
            "TM1.[HDate10], " & _
            "TM1.[HDate11], " & _
            "TM1.[HDate12], " & _
            "TM1.[HDate13], " & _
            "TM1.[HDate14], " & _
            "TM1.[HBool50], " & _
            "TM1.[HBool51], " & _
            "TM1.[HBool52], " & _
            "TM1.[HBool53], " & _
            "TM1.[HBool54], " & _
            "TM1.[HBool55], " & _
            "TM1.[HBool56], " & _
            "TM1.[HBool57], " & _
            "TM1.[HBool58], " & _
            "TM1.[HBool59], " & _
            "TM1.[HBool60], " & _
            "TM1.[HBool61], " & _
            "TM1.[HBool62], " & _
            "TM1.[HBool63], " & _
            "TM1.[HBool64], " & _
            "TM1.[HBool65], " & _
            "TM1.[HBool66], " & _
            "TM1.[HBool67], " & _
            "TM1.[HBool68], " & _
            "TM1.[HBool69], " & _
            "TM1.[HBool70], " & _
            "TM1.[HBool71], " & _
            "TM1.[HBool72], " & _
            "TM1.[HBool73], " & _
            "TM1.[HBool74], " & _
            "TM1.[HBool75], " & _
            "TM1.[HBool76], " & _
            "TM1.[HBool77], " & _
            "TM1.[HBool78], " & _
            "TM1.[HBool79], " & _
            "TM1.[HBool80], " & _
            "TM1.[HBool81], " & _
            "TM1.[HBool82], " & _
            "TM1.[HBool83], " & _
            "TM1.[HBool84], " & _
            "TM1.[HBool85], " & _
            "TM1.[HBool86], " & _
            "TM1.[HBool87], " & _
            "TM1.[HBool88], " & _
            "TM1.[HBool89], " & _
            "TM1.[HBool90], " & _
            "TM1.[HBool91], " & _
            "TM1.[HBool92], " & _
            "TM1.[HBool93], " & _
            "TM1.[HBool94], " & _
            "TM1.[HBool95], " & _
            "TM1.[HBool96], " & _
            "TM1.[HBool97], " & _
            "TM1.[HBool98], " & _
            "TM1.[HBool99], " & _
            "TM1.[HBool100], " & _
            "TM1.[HBool101], " & _
            "TM1.[HBool102], " & _
            "TM1.[HBool103], " & _
            "TM1.[HBool104], " & _
            "TM1.[HBool105], " & _
            "TM1.[HBool106], " & _
            "TM1.[HBool107], " & _
            "TM1.[HBool108], " & _
            "TM1.[HBool109], " & _
            "TM1.[HBool110], " & _
            "TM1.[HBool111], " & _
            "TM1.[HBool112], " & _
            "TM1.[HBool113], " & _
            "TM1.[HBool114], " & _
            "TM1.[HBool115], " & _
            "TM1.[HNumeric11], " & _
            "TM1.[HNumeric12], " & _
            "TM1.[HNumeric13], " & _
            "TM1.[HNumeric14], " & _
            "TM1.[HNumeric15], " & _
            "TM1.[HNumeric16], " & _
            "TM1.[HNumeric17], " & _
            "TM1.[HNumeric18], " & _
            "TM1.[HNumeric19], " & _
            "TM1.[HNumeric20], " & _
            "TM1.[HNumeric21], " & _
            "TM1.[HNumeric22], " & _
            "TM1.[HNumeric23], " & _
            "TM1.[HNumeric24], " & _
            "TM1.[HNumeric25], " & _
            "TM1.[HNumeric26], " & _
            "TM1.[HNumeric27], " & _
            "TM1.[HNumeric28], " & _
            "TM1.[HNumeric29], " & _
            "TM1.[HNumeric30], " & _
            "TM1.[HNumeric31], " & _
            "TM1.[HNumeric32], " & _
            "TM1.[HNumeric33], " & _
            "TM1.[HNumeric34], " & _
            "TM1.[HNumeric35], " & _
            "TM1.[HNumeric36], " & _
            "TM1.[HNumeric37], " & _
            "TM1.[HNumeric38], " & _
            "TM1.[HNumeric39], " & _
            "TM1.[HNumeric40], " & _
            "TM1.[HNumeric41], " & _
            "TM1.[HNumeric42], " & _
            "TM1.[HNumeric43], " & _
            "TM1.[HNumeric44], " & _
            "TM1.[ClientHistoryGUID], " & _
            "TM1.[HNumeric1], " & _
            "TM1.[HNumeric2], " & _
            "TM1.[HNumeric3], " & _
            "TM1.[HNumeric4], " & _
            "TM1.[HNumeric5], " & _
            "TM1.[HNumeric6], " & _
            "TM1.[HNumeric7], " & _
            "TM1.[HNumeric8], " & _
            "TM1.[HNumeric9], " & _
            "TM1.[HNumeric10], " & _
            "TM1.[HText1], " & _
            "TM1.[HText2], " & _
            "TM1.[HText3], " & _
            "TM1.[HText4], " & _
            "TM1.[HText5], " & _
            "TM1.[HText6], " & _
            "TM1.[HText7], " & _
            "TM1.[HText8], " & _
            "TM1.[HText9], " & _
            "TM1.[HText10], " & _
            "TM1.[HText11], " & _
            "TM1.[HText12], " & _
            "TM1.[HText13], " & _
            "TM1.[HText14], " & _
            "TM1.[HText15], " & _
            "TM1.[HText16], " & _
            "TM1.[HText17], " & _
            "TM1.[HText18], " & _
            "TM1.[HText19], " & _
            "TM1.[HText20], " & _
            "TM1.[HText21], " & _
            "TM1.[HText22], " & _
            "TM1.[HText23], " & _
            "TM1.[HText24], " & _
            "TM1.[HText25], " & _
            "TM1.[HText26], " & _
            "TM1.[HText27], " & _
            "TM1.[HText28], " & _
            "TM1.[HText29], " & _
            "TM1.[HText30], " & _
            "TM1.[HText31], " & _
            "TM1.[HText32], " & _
            "TM1.[HText33], " & _
            "TM1.[HText34], " & _
            "TM1.[HText35], " & _
            "TM1.[HText36], " & _
            "TM1.[HText37], " & _
            "TM1.[HText38], " & _
            "TM1.[HText39], " & _
            "TM1.[HText40], " & _
            "TM1.[HBool1], " & _
            "TM1.[HBool2], " & _
            "TM1.[HBool3], " & _
            "TM1.[HBool4], " & _
            "TM1.[HBool5], " & _
            "TM1.[HBool6], " & _
            "TM1.[HBool7], " & _
            "TM1.[HBool8], " & _
            "TM1.[HBool9], " & _
            "TM1.[HBool10], " & _
            "TM1.[HBool11], " & _
            "TM1.[HBool12], " & _
            "TM1.[HBool13], " & _
            "TM1.[HBool14], " & _
            "TM1.[HBool15], " & _
            "TM1.[HBool16], " & _
            "TM1.[HBool17], " & _
            "TM1.[HBool18], " & _
            "TM1.[HBool19], " & _
            "TM1.[HBool20], " & _
            "TM1.[HBool21], " & _
            "TM1.[HBool22], " & _
            "TM1.[HBool23], " & _
            "TM1.[HBool24], " & _
            "TM1.[HBool25], " & _
            "TM1.[HBool26], " & _
            "TM1.[HBool27], " & _
            "TM1.[HBool28], " & _
            "TM1.[HBool29], " & _
            "TM1.[HBool30], " & _
            "TM1.[HBool31], " & _
            "TM1.[HBool32], " & _
            "TM1.[HBool33], " & _
            "TM1.[HBool34], " & _
            "TM1.[HBool35], " & _
            "TM1.[HBool36], " & _
            "TM1.[HBool37], " & _
            "TM1.[HBool38], " & _
            "TM1.[HBool39], " & _
            "TM1.[HBool40], " & _
            "TM1.[HBool41], " & _
            "TM1.[HBool42], " & _
            "TM1.[HBool43], " & _
            "TM1.[HBool44], " & _
            "TM1.[HBool45], " & _
            "TM1.[HBool46], " & _
            "TM1.[HBool47], " & _
            "TM1.[HBool48], " & _
            "TM1.[HBool49] FROM " & _
        "[ClientHistory] TM1 WITH (NOLOCK)" & _
        " WHERE TM1.[ClientHistoryGUID] = @ClientHistoryGUID ORDER BY TM1.[ClientHistoryGUID] "

        ' Builds the command from the finished text; its parameter collection is filled in below.
        cmClientHistorySelect6 = connDefault.GetCommand( _
            sqlText, False)

        ' The parameter is added only when the command has none. A command that already carries
        ' one keeps it and nothing is added twice; either way, the value is then set by position.
        If cmClientHistorySelect6.IDbCommand.Parameters.Count = 0 Then
            ' The parameter object comes from the store so that it fits the provider the store was
            ' built with. Its name must match @ClientHistoryGUID in the text, and its type is
            ' DbType.Guid.
            cmClientHistorySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHistoryGUID", DbType.Guid))
        End If

        ' Sets the value at index 0, which works because the statement has exactly one parameter.
        ' A parameter added ahead of it would take this GUID instead.
        cmClientHistorySelect6.SetParameterGuid(0, clientHistoryGUID)
        ' Executes with CloseConnection, so the caller's Close on the reader also ends the
        ' connection.
        ClientHistorySelect6 = cmClientHistorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' Returns the field's own reader, so a later open or Close on this instance ends it.
        Return ClientHistorySelect6
    End Function


    ''' <summary>
    ''' Returns every history row whose ClientGUID equals the argument, ordered by
    ''' ClientHistoryGUID, so repeated calls list a client's rows in the same order. A client with
    ''' no rows gives a reader with no rows.
    ''' </summary>
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
        ' Releases any reader this instance handed out before and builds the store that the
        ' connection comes from.
        init_reader()
        ' Same ordering need as in the other opens: dsDefault was only just assigned by
        ' init_reader.
        connDefault = dsDefault.GetReadWriteConnection
        ' Same column list and ordinals as Open, with a WHERE on ClientGUID, so the ClientGUID
        ' column at ordinal 26 equals the argument in every returned row.
        Dim sqlText As String = " SELECT " & _
            "TM1.[HDate15], " & _
            "TM1.[HDate16], " & _
            "TM1.[HDate17], " & _
            "TM1.[HDate18], " & _
            "TM1.[HDate19], " & _
            "TM1.[HDate20], " & _
            "TM1.[HDate21], " & _
            "TM1.[HDate22], " & _
            "TM1.[HDate23], " & _
            "TM1.[HDate24], " & _
            "TM1.[HDate25], " & _
            "TM1.[HDate26], " & _
            "TM1.[HDate27], " & _
            "TM1.[HDate28], " & _
            "TM1.[HDate29], " & _
            "TM1.[HDate30], " & _
            "TM1.[HDate31], " & _
            "TM1.[HDate32], " & _
            "TM1.[HDate33], " & _
            "TM1.[HDate34], " & _
            "TM1.[HDate35], " & _
            "TM1.[HDate36], " & _
            "TM1.[HDate37], " & _
            "TM1.[HDate38], " & _
            "TM1.[HDate39], " & _
            "TM1.[HDate40], " & _
            "TM1.[ClientGUID], " & _
            "TM1.[HNumeric45], " & _
            "TM1.[HNumeric46], " & _
            "TM1.[HNumeric47], " & _
            "TM1.[HNumeric48], " & _
            "TM1.[HNumeric49], " & _
            "TM1.[HNumeric50], " & _
            "TM1.[HNumeric51], " & _
            "TM1.[HNumeric52], " & _
            "TM1.[HNumeric53], " & _
            "TM1.[HNumeric54], " & _
            "TM1.[HNumeric55], " & _
            "TM1.[HNumeric56], " & _
            "TM1.[HNumeric57], " & _
            "TM1.[HNumeric58], " & _
            "TM1.[HNumeric59], " & _
            "TM1.[HNumeric60], " & _
            "TM1.[HNumeric61], " & _
            "TM1.[HNumeric62], " & _
            "TM1.[HNumeric63], " & _
            "TM1.[HNumeric64], " & _
            "TM1.[HNumeric65], " & _
            "TM1.[HNumeric66], " & _
            "TM1.[HNumeric67], " & _
            "TM1.[HNumeric68], " & _
            "TM1.[HNumeric69], " & _
            "TM1.[HNumeric70], " & _
            "TM1.[HNumeric71], " & _
            "TM1.[HNumeric72], " & _
            "TM1.[HNumeric73], " & _
            "TM1.[HNumeric74], " & _
            "TM1.[HNumeric75], " & _
            "TM1.[HNumeric76], " & _
            "TM1.[HNumeric77], " & _
            "TM1.[HNumeric78], " & _
            "TM1.[HNumeric79], " & _
            "TM1.[HNumeric80], " & _
            "TM1.[HNumeric81], " & _
            "TM1.[HNumeric82], " & _
            "TM1.[HNumeric83], " & _
            "TM1.[HNumeric84], " & _
            "TM1.[HNumeric85], " & _
            "TM1.[HNumeric86], " & _
            "TM1.[HNumeric87], " & _
            "TM1.[HNumeric88], " & _
            "TM1.[HNumeric89], " & _
            "TM1.[HNumeric90], " & _
            "TM1.[HText41], " & _
            "TM1.[HText42], " & _
            "TM1.[HText43], " & _
            "TM1.[HText44], " & _
            "TM1.[HText45], " & _
            "TM1.[HText46], " & _
            "TM1.[HText47], " & _
            "TM1.[HText48], " & _
            "TM1.[HText49], " & _
            "TM1.[HText50], " & _
            "TM1.[HText51], " & _
            "TM1.[HText52], " & _
            "TM1.[HText53], " & _
            "TM1.[HText54], " & _
            "TM1.[HText55], " & _
            "TM1.[HText56], " & _
            "TM1.[HText57], " & _
            "TM1.[HText58], " & _
            "TM1.[HText59], " & _
            "TM1.[HText60], " & _
            "TM1.[HText61], " & _
            "TM1.[HText62], " & _
            "TM1.[HText63], " & _
            "TM1.[HText64], " & _
            "TM1.[HText65], " & _
            "TM1.[HText66], " & _
            "TM1.[HText67], " & _
            "TM1.[HText68], " & _
            "TM1.[HText69], " & _
            "TM1.[HText70], " & _
            "TM1.[HText71], " & _
            "TM1.[HText72], " & _
            "TM1.[HText73], " & _
            "TM1.[HText74], " & _
            "TM1.[HText75], " & _
            "TM1.[HText76], " & _
            "TM1.[HText77], " & _
            "TM1.[HText78], " & _
            " TM1.[HText79], " & _
            "TM1.[HText80], " & _
            "TM1.[HDate1], " & _
            "TM1.[HDate2], " & _
            "TM1.[HDate3], " & _
            "TM1.[HDate4], " & _
            "TM1.[HDate5], " & _
            "TM1.[HDate6], " & _
            "TM1.[HDate7], " & _
            "TM1.[HDate8], " & _
            "TM1.[HDate9], " & _
            "TM1.[HDate10], " & _
            "TM1.[HDate11], " & _
            "TM1.[HDate12], " & _
            "TM1.[HDate13], " & _
            "TM1.[HDate14], " & _
            "TM1.[HBool50], " & _
            "TM1.[HBool51], " & _
            "TM1.[HBool52], " & _
            "TM1.[HBool53], " & _
            "TM1.[HBool54], " & _
            "TM1.[HBool55], " & _
            "TM1.[HBool56], " & _
            "TM1.[HBool57], " & _
            "TM1.[HBool58], " & _
            "TM1.[HBool59], " & _
            "TM1.[HBool60], " & _
            "TM1.[HBool61], " & _
            "TM1.[HBool62], " & _
            "TM1.[HBool63], " & _
            "TM1.[HBool64], " & _
            "TM1.[HBool65], " & _
            "TM1.[HBool66], " & _
            "TM1.[HBool67], " & _
            "TM1.[HBool68], " & _
            "TM1.[HBool69], " & _
            "TM1.[HBool70], " & _
            "TM1.[HBool71], " & _
            "TM1.[HBool72], " & _
            "TM1.[HBool73], " & _
            "TM1.[HBool74], " & _
            "TM1.[HBool75], " & _
            "TM1.[HBool76], " & _
            "TM1.[HBool77], " & _
            "TM1.[HBool78], " & _
            "TM1.[HBool79], " & _
            "TM1.[HBool80], " & _
            "TM1.[HBool81], " & _
            "TM1.[HBool82], " & _
            "TM1.[HBool83], " & _
            "TM1.[HBool84], " & _
            "TM1.[HBool85], " & _
            "TM1.[HBool86], " & _
            "TM1.[HBool87], " & _
            "TM1.[HBool88], " & _
            "TM1.[HBool89], " & _
            "TM1.[HBool90], " & _
            "TM1.[HBool91], " & _
            "TM1.[HBool92], " & _
            "TM1.[HBool93], " & _
            "TM1.[HBool94], " & _
            "TM1.[HBool95], " & _
            "TM1.[HBool96], " & _
            "TM1.[HBool97], " & _
            "TM1.[HBool98], " & _
            "TM1.[HBool99], " & _
            "TM1.[HBool100], " & _
            "TM1.[HBool101], " & _
            "TM1.[HBool102], " & _
            "TM1.[HBool103], " & _
            "TM1.[HBool104], " & _
            "TM1.[HBool105], " & _
            "TM1.[HBool106], " & _
            "TM1.[HBool107], " & _
            "TM1.[HBool108], " & _
            "TM1.[HBool109], " & _
            "TM1.[HBool110], " & _
            "TM1.[HBool111], " & _
            "TM1.[HBool112], " & _
            "TM1.[HBool113], " & _
            "TM1.[HBool114], " & _
            "TM1.[HBool115], " & _
            "TM1.[HNumeric11], " & _
            "TM1.[HNumeric12], " & _
            "TM1.[HNumeric13], " & _
            "TM1.[HNumeric14], " & _
            "TM1.[HNumeric15], " & _
            "TM1.[HNumeric16], " & _
            "TM1.[HNumeric17], " & _
            "TM1.[HNumeric18], " & _
            "TM1.[HNumeric19], " & _
            "TM1.[HNumeric20], " & _
            "TM1.[HNumeric21], " & _
            "TM1.[HNumeric22], " & _
            "TM1.[HNumeric23], " & _
            "TM1.[HNumeric24], " & _
            "TM1.[HNumeric25], " & _
            "TM1.[HNumeric26], " & _
            "TM1.[HNumeric27], " & _
            "TM1.[HNumeric28], " & _
            "TM1.[HNumeric29], " & _
            "TM1.[HNumeric30], " & _
            "TM1.[HNumeric31], " & _
            "TM1.[HNumeric32], " & _
            "TM1.[HNumeric33], " & _
            "TM1.[HNumeric34], " & _
            "TM1.[HNumeric35], " & _
            "TM1.[HNumeric36], " & _
            "TM1.[HNumeric37], " & _
            "TM1.[HNumeric38], " & _
            "TM1.[HNumeric39], " & _
            "TM1.[HNumeric40], " & _
            "TM1.[HNumeric41], " & _
            "TM1.[HNumeric42], " & _
            "TM1.[HNumeric43], " & _
            "TM1.[HNumeric44], " & _
            "TM1.[ClientHistoryGUID], " & _
            "TM1.[HNumeric1], " & _
            "TM1.[HNumeric2], " & _
            "TM1.[HNumeric3], " & _
            "TM1.[HNumeric4], " & _
            "TM1.[HNumeric5], " & _
            "TM1.[HNumeric6], " & _
            "TM1.[HNumeric7], " & _
            "TM1.[HNumeric8], " & _
            "TM1.[HNumeric9], " & _
            "TM1.[HNumeric10], " & _
            "TM1.[HText1], " & _
            "TM1.[HText2], " & _
            "TM1.[HText3], " & _
            "TM1.[HText4], " & _
            "TM1.[HText5], " & _
            "TM1.[HText6], " & _
            "TM1.[HText7], " & _
            "TM1.[HText8], " & _
            "TM1.[HText9], " & _
            "TM1.[HText10], " & _
            "TM1.[HText11], " & _
            "TM1.[HText12], " & _
            "TM1.[HText13], " & _
            "TM1.[HText14], " & _
            "TM1.[HText15], " & _
            "TM1.[HText16], " & _
            "TM1.[HText17], " & _
            "TM1.[HText18], " & _
            "TM1.[HText19], " & _
            "TM1.[HText20], " & _
            "TM1.[HText21], " & _
            "TM1.[HText22], " & _
            "TM1.[HText23], " & _
            "TM1.[HText24], " & _
            "TM1.[HText25], " & _
            "TM1.[HText26], " & _
            "TM1.[HText27], " & _
            "TM1.[HText28], " & _
            "TM1.[HText29], " & _
            "TM1.[HText30], " & _
            "TM1.[HText31], " & _
            "TM1.[HText32], " & _
            "TM1.[HText33], " & _
            "TM1.[HText34], " & _
            "TM1.[HText35], " & _
            "TM1.[HText36], " & _
            "TM1.[HText37], " & _
            "TM1.[HText38], " & _
            "TM1.[HText39], " & _
            "TM1.[HText40], " & _
            "TM1.[HBool1], " & _
            "TM1.[HBool2], " & _
            "TM1.[HBool3], " & _
            "TM1.[HBool4], " & _
            "TM1.[HBool5], " & _
            "TM1.[HBool6], " & _
            "TM1.[HBool7], " & _
            "TM1.[HBool8], " & _
            "TM1.[HBool9], " & _
            "TM1.[HBool10], " & _
            "TM1.[HBool11], " & _
            "TM1.[HBool12], " & _
            "TM1.[HBool13], " & _
            "TM1.[HBool14], " & _
            "TM1.[HBool15], " & _
            "TM1.[HBool16], " & _
            "TM1.[HBool17], " & _
            "TM1.[HBool18], " & _
            "TM1.[HBool19], " & _
            "TM1.[HBool20], " & _
            "TM1.[HBool21], " & _
            "TM1.[HBool22], " & _
            "TM1.[HBool23], " & _
            "TM1.[HBool24], " & _
            "TM1.[HBool25], " & _
            "TM1.[HBool26], " & _
            "TM1.[HBool27], " & _
            "TM1.[HBool28], " & _
            "TM1.[HBool29], " & _
            "TM1.[HBool30], " & _
            "TM1.[HBool31], " & _
            "TM1.[HBool32], " & _
            "TM1.[HBool33], " & _
            "TM1.[HBool34], " & _
            "TM1.[HBool35], " & _
            "TM1.[HBool36], " & _
            "TM1.[HBool37], " & _
            "TM1.[HBool38], " & _
            "TM1.[HBool39], " & _
            "TM1.[HBool40], " & _
            "TM1.[HBool41], " & _
            "TM1.[HBool42], " & _
            "TM1.[HBool43], " & _
            "TM1.[HBool44], " & _
            "TM1.[HBool45], " & _
            "TM1.[HBool46], " & _
            "TM1.[HBool47], " & _
            "TM1.[HBool48], " & _
            "TM1.[HBool49] FROM " & _
        "[ClientHistory] TM1 WITH (NOLOCK)" & _
        " WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ClientHistoryGUID] "

        ' Builds the command; the @ClientGUID parameter is attached below.
        cmClientHistorySelect6 = connDefault.GetCommand( _
            sqlText, False)

        ' Same guard as in OpenByClientHistoryGUID: a command that already has its parameter does
        ' not get a second one.
        If cmClientHistorySelect6.IDbCommand.Parameters.Count = 0 Then
            ' The name must match the @ClientGUID placeholder in the text, and the type is
            ' DbType.Guid to match the argument.
            cmClientHistorySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        ' Index 0 is the only parameter, the @ClientGUID just added or already present.
        cmClientHistorySelect6.SetParameterGuid(0, clientGUID)
        ' Executes with CloseConnection, as the other opens do, so ending the reader ends the
        ' connection.
        ClientHistorySelect6 = cmClientHistorySelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' The returned reader is the field's object, shared with Dispose.
        Return ClientHistorySelect6
    End Function

#End Region

    ''' <summary>
    ''' Releases the current open's resources in a fixed order: reader, then connection, then data
    ''' store. Each step runs in a Finally of the step before it, so a throw while closing the
    ''' reader still closes the connection and disposes the store. The first exception reaches the
    ''' caller unless a later step throws as well.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Calling Dispose twice, or Close and then Dispose, does nothing the second time. Before
        ' any open the fields are Nothing, and the checks below skip every step.
        If Not m_Disposed Then
            ' Set before any release work, so a step that throws below is not retried by a later
            ' Dispose. The next open clears the flag again through Initialize.
            m_Disposed = True
            Try
                ' Closing the reader first lets its CloseConnection behaviour release the
                ' connection before the explicit close below.
                If ClientHistorySelect6 IsNot Nothing Then ClientHistorySelect6.Close()
            Finally
                Try
                    ' Runs even when closing the reader threw.
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Store disposal comes last, after the reader and connection drawn from it
                    ' have been closed, and it runs even if either of those closes threw.
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Dispose, under the name reader users expect. It ends the reader last handed
    ''' out, and the instance can be used again by calling an open method.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Disposes the data store built by the last open. Dispose calls it after the reader and
    ''' connection are closed, and the Nothing check lets it run before any open.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-open state at the start of each open, from init_reader.
    ''' </summary>
    Private Sub Initialize()
        ' Without this reset, a Close before this open would leave the flag True, and Dispose
        ' would never release the resources created next.
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
