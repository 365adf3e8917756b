' The solo version's first start: the file named by the solo connection string is created from the
' schema shipped in this assembly (SoloDatabase.sql) when it is missing, the user files the program ships
' are copied where the user's files are kept, and the registry values a fresh machine does not hold yet
' have their first-start values.
Imports System.IO

Partial Public Class Config

    ''' <summary>
    ''' Creates the solo database ("Data Source=&lt;file&gt;;Password=...") with its tables and first rows
    ''' when its file does not exist. Returns True when it was created, False when it was already there.
    ''' </summary>
    Public Shared Function CreateSoloDatabase(ByVal connectionString As String) As Boolean
        Dim builder As New System.Data.Common.DbConnectionStringBuilder()
        builder.ConnectionString = connectionString
        If File.Exists(CStr(builder("Data Source"))) Then Return False

        Dim script As String
        Using reader As New StreamReader(GetType(Config).Assembly.GetManifestResourceStream("MPLicense.SoloDatabase.sql"))
            script = reader.ReadToEnd()
        End Using

        Using con As New System.Data.SqlServerCe.SqlCeConnection(connectionString)
            con.Open()
            Using tx As IDbTransaction = con.BeginTransaction(), cmd As IDbCommand = con.CreateCommand()
                cmd.Transaction = tx
                For Each statement As String In script.Split(New String() {";" & vbLf, ";" & vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    cmd.CommandText = statement
                    cmd.ExecuteNonQuery()
                Next
                tx.Commit()
            End Using
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Copies the user files the program ships in its own UserFiles folder (the spelling dictionary,
    ''' the default client layouts) into the user files folder, each one that is not there yet.
    ''' </summary>
    Public Shared Sub CreateUserFiles(ByVal folder As String)
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UserFiles")
        If Not Directory.Exists(shipped) Then Return
        For Each file As String In Directory.GetFiles(shipped, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(folder, file.Substring(shipped.Length + 1))
            If IO.File.Exists(target) Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            IO.File.Copy(file, target)
        Next
    End Sub

    ' A fresh machine's value where the registry holds none: a solo install, whose computer does not
    ' sync, keeps its documents and user folders in My Documents, as it keeps its database there, and
    ' its backups in a Backup folder among its documents (the settings' DatabaseBackupLocation). Other
    ' values are the program's settings that the .config ships (appSettings, by the value's name), or
    ' none.
    Private Shared Function getFirstStartValue(ByVal key As String) As String
        Select Case key
            Case gk_IsNetworkVersion, gK_ComputerSyncs
                Return Boolean.FalseString
            Case gK_LocalDocumentStorage, gK_RemoteDocumentStorage, gK_UserFiles
                Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Case "DatabaseBackupLocation"
                Return Path.Combine(LocalDocumentFolder, "Backup")
        End Select
        Return If(System.Configuration.ConfigurationManager.AppSettings(key), String.Empty)
    End Function

End Class
