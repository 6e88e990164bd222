Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports Scripting
Imports Microsoft.Win32
Imports System.Net.Mail
Imports ADODB
Imports ADOX

''' <summary>
''' Shared helpers over three Jet database files, one file per newsgroup family, the per-user
''' registry key and a licence check. The database methods use the shared connections cnConn,
''' cnConfig and cnParts. fValidateDB is the method here that assigns their connection strings.
''' </summary>
Public Class DataAccess

    ''' <summary>
    ''' Seeds the Newsgroups table in the parts database from a fixed list. Each entry is
    ''' "NGCount,NewsGroup,InitialHeader", so "2,alt.binaries.mp3.complete_cd,3667153" splits into
    ''' three fields, and LastHeader is always written as -1.
    ''' </summary>
    Public Shared Sub FillNewsGroupList()

        Dim vData() As String
        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim oStart As Integer = 1
        Dim Newsgroups As New Collection

        Newsgroups.Add("1,alt.binaries.test.test,303102")
        Newsgroups.Add("2,alt.binaries.mp3.complete_cd,3667153")
        Newsgroups.Add("3,alt.binaries.sound.mp3.complete_cd,3311162")
        Newsgroups.Add("4,alt.binaries.sounds.mp3.complete_cd,181479196")

        Dim sSQL As String = "INSERT INTO [NewsGroups] ([NGCount], [NewsGroup], [InitialHeader], [LastHeader]) VALUES (@NGCount, @Newsgroup, @Initial, @Last)"

        ' The shared parts connection is reused and is left open after the loop.
        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        For Each sNewsgroup As String In Newsgroups

            vData = Split(sNewsgroup, ",")

            ' One command object serves every row. Parameters.Clear stops the previous row's four
            ' values from piling up ahead of the new ones, because OleDb binds placeholders by
            ' position, not by name.
            With oRS
                .Parameters.Clear()
                .CommandText = sSQL
                ' Since binding is positional, these four AddWithValue calls must stay in the same
                ' order as the VALUES list. The names are not matched, which is why @NewsGroup
                ' still binds to @Newsgroup.
                .Parameters.AddWithValue("@NGCount", vData(0))
                .Parameters.AddWithValue("@NewsGroup", vData(1))
                .Parameters.AddWithValue("@Initial", vData(2))
                .Parameters.AddWithValue("@Last", -1)
                .CommandType = CommandType.Text
                .Connection = cnParts
            End With

            ' Errors are swallowed per row, so one failed insert does not stop the rest. Running
            ' this again on a seeded table hits the PrimeNG primary key on NewsGroup, and those
            ' rows are silently skipped.
            Try
                oRS.ExecuteNonQuery()
            Catch ex As Exception

            End Try

        Next


        oRS.Dispose()

    End Sub
    ''' <summary>
    ''' Maps a logical database name to a Jet 4.0 OLE DB connection string. Any other name matches
    ''' no Case and returns an empty string.
    ''' </summary>
    Public Shared Function GetConnectionString(ByVal conName As String) As String

        'Structures the connection to use
        '----------------------------------------

        Dim sConString As New String(CType("", Char()))

        Select Case conName

            ' The Data Source paths are relative (.\Data\...), so they resolve against the
            ' process's current directory.
            Case "UMPData"
                sConString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=.\Data\UMPM.dat;Jet OLEDB:Database Password=DB_PASSWORD;Jet OLEDB:Engine Type=5"

            Case "UMPParts"
                sConString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=.\Data\UMPF.dat;Jet OLEDB:Database Password=DB_PASSWORD;Jet OLEDB:Engine Type=5"

            Case "UMPConfig"
                sConString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=.\Data\UMPC.dat;Jet OLEDB:Database Password=DB_PASSWORD;Jet OLEDB:Engine Type=5"

            ' [NEWSGROUP] is a token, not a file name. ValidatePartNewsgroup and GetFileInfo
            ' replace it with the newsgroup's initials before opening the file.
            Case "UMPNewsgroup"
                sConString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=.\Data\[NEWSGROUP].dat;Jet OLEDB:Database Password=DB_PASSWORD;Jet OLEDB:Engine Type=5"

        End Select

        GetConnectionString = sConString

    End Function
    ''' <summary>
    ''' Runs cmd through a data adapter into a new DataTable and wraps the table in a BindingSource.
    ''' On any fill error it shows the message and returns Nothing, so callers must check for
    ''' Nothing before binding.
    ''' </summary>
    Public Shared Function GetBindingSource(ByVal cmd As System.Data.OleDb.OleDbCommand) As System.Windows.Forms.BindingSource

        Dim bs As New System.Windows.Forms.BindingSource
        Dim da As New System.Data.OleDb.OleDbDataAdapter(cmd)
        Dim dt As New System.Data.DataTable

        ' The timeout is in seconds, so slow queries get four minutes.
        cmd.CommandTimeout = 240

        ' Invariant culture keeps sorting and filtering of the table independent of the user's
        ' regional settings.
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture

        Try
            da.Fill(dt)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Error in GetBindingSource")
            Return Nothing
        End Try

        bs.DataSource = dt

        Return bs

    End Function
    ''' <summary>
    ''' Creates any missing database files and tables, then closes the three shared connections. It
    ''' returns True whenever it finishes; a failure to open a connection or alter a schema
    ''' propagates as an exception.
    ''' </summary>
    Public Shared Function fValidateDB() As Boolean

        Dim cat As New ADOX.Catalog
        Dim catUMP As New ADOX.Catalog
        Dim catParts As New ADOX.Catalog
        Dim proTable As New System.Data.DataTable

        Try
            ' Catalog.Create fails when the file already exists, so each empty Catch turns the
            ' call into create-if-missing. It also hides any other creation error until the Open
            ' below fails.
            cat.Create(GetConnectionString("UMPData"))
        Catch ex As Exception
        End Try

        Try
            cat.Create(GetConnectionString("UMPParts"))
        Catch ex As Exception
        End Try

        Try
            cat.Create(GetConnectionString("UMPConfig"))
        Catch ex As Exception
        End Try

        cat = Nothing

        ' The shared connections must be open here. Each Validate method reads the schema through
        ' them with GetOleDbSchemaTable, while it writes changes through its own ADODB connection.
        cnConn.ConnectionString = GetConnectionString("UMPData")
        cnConn.Open()

        cnConfig.ConnectionString = GetConnectionString("UMPConfig")
        cnConfig.Open()

        cnParts.ConnectionString = GetConnectionString("UMPParts")
        cnParts.Open()

        ' ValidateNewsgroups and ValidateUpdateLog look in the parts database; the others look in
        ' the data or config database. ValidateParts and ValidatePartNewsgroup are not part of
        ' this pass and run per newsgroup.
        ValidateConfig()
        ValidateMaster()
        ValidateFilter()
        ValidateFavorites()
        ValidateNewsgroups()
        ValidateUpdateLog()

        cnConfig.Close()
        cnParts.Close()
        cnConn.Close()

        fValidateDB = True

    End Function
    ''' <summary>
    ''' Adds the Configuration table when the config database lacks it. An existing table is left as
    ''' it is, even if its columns differ.
    ''' </summary>
    Public Shared Sub ValidateConfig()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column
        Dim dt As New System.Data.DataTable
        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPConfig")
        con.Open()
        ' ADOX needs an active connection on the catalog before Tables.Append can write to the
        ' file.
        cat.ActiveConnection = con

        ' The restriction array is catalog, schema, table name, table type. An empty result means
        ' no user table of that name exists.
        dt = cnConfig.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Configuration", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create Configuration
            '----------------------------------------------
            tbl.Name = "Configuration"
            tbl.Columns.Append("Provider", ADOX.DataTypeEnum.adVarWChar, 150)
            tbl.Columns.Append("Username", ADOX.DataTypeEnum.adVarWChar, 150)
            tbl.Columns.Append("Password", ADOX.DataTypeEnum.adVarWChar, 150)
            tbl.Columns.Append("SSL", ADOX.DataTypeEnum.adBoolean)
            tbl.Columns.Append("LoginRequired", ADOX.DataTypeEnum.adBoolean)
            tbl.Columns.Append("Port", ADOX.DataTypeEnum.adInteger)
            cat.Tables.Append(tbl)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Adds the Headers table and its indexes when the data database lacks it.
    ''' </summary>
    Public Shared Sub ValidateMaster()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column

        Dim dt As New System.Data.DataTable

        Dim aTidx As New ADOX.Index
        Dim aNgidx As New ADOX.Index
        Dim aArtist As New ADOX.Index
        Dim aAlbum As New ADOX.Index
        Dim aGenre As New ADOX.Index
        Dim aAlbumArtist As New ADOX.Index

        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPData")
        con.Open()
        cat.ActiveConnection = con

        dt = cnConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Headers", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create Headers
            '----------------------------------------------
            tbl.Name = "Headers"

            With tbl

                .ParentCatalog = cat
                .Columns.Append("ArticleNumber", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("NewsGroup", ADOX.DataTypeEnum.adVarWChar, 150)
                .Columns.Append("SongTitle", ADOX.DataTypeEnum.adVarWChar, 80)
                .Columns.Append("Artist", ADOX.DataTypeEnum.adVarWChar, 80)
                .Columns.Append("Album", ADOX.DataTypeEnum.adVarWChar, 80)
                .Columns.Append("Year", ADOX.DataTypeEnum.adVarWChar, 10)
                .Columns.Append("Genre", ADOX.DataTypeEnum.adVarWChar, 50)
                .Columns.Append("Track", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("Bitrate", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("VBR", ADOX.DataTypeEnum.adBoolean)
                .Columns.Append("Various", ADOX.DataTypeEnum.adBoolean)
                .Columns.Append("DoNotUse", ADOX.DataTypeEnum.adBoolean)
                .Columns.Append("Saved", ADOX.DataTypeEnum.adBoolean)
                .Columns.Append("DateAdded", ADOX.DataTypeEnum.adInteger)

            End With

            ' The table is appended before its indexes, so each Indexes.Append below runs against
            ' a table that already exists in the file.
            cat.Tables.Append(tbl)

            'Default Sort ArticleNumber
            aTidx.Name = "Article"
            aTidx.PrimaryKey = False
            aTidx.Columns.Append("ArticleNumber", ADOX.DataTypeEnum.adVarWChar)
            ' Every index in this table has Unique set to False, so several header rows may share
            ' an article number, artist or album.
            aTidx.Unique = False
            tbl.Indexes.Append(aTidx)

            'Combination Filtering
            aAlbumArtist.Name = "ArtistAlbum"
            aAlbumArtist.PrimaryKey = False
            aAlbumArtist.Columns.Append("Artist", ADOX.DataTypeEnum.adVarWChar)
            aAlbumArtist.Columns.Append("Album", ADOX.DataTypeEnum.adVarWChar)
            aAlbumArtist.Unique = False
            tbl.Indexes.Append(aAlbumArtist)

            'Master Filter
            aNgidx.Name = "Newsgroup"
            aNgidx.PrimaryKey = False
            aNgidx.Columns.Append("NewsGroup", ADOX.DataTypeEnum.adVarWChar)
            aNgidx.Unique = False
            tbl.Indexes.Append(aNgidx)

            'Sub Filtering
            aArtist.Name = "Artist"
            aArtist.PrimaryKey = False
            aArtist.Columns.Append("Artist", ADOX.DataTypeEnum.adVarWChar)
            aArtist.Unique = False
            tbl.Indexes.Append(aArtist)

            'Sub Filtering
            aAlbum.Name = "Album"
            aAlbum.PrimaryKey = False
            aAlbum.Columns.Append("Album", ADOX.DataTypeEnum.adVarWChar)
            aAlbum.Unique = False
            tbl.Indexes.Append(aAlbum)

            'Sub Filtering
            aGenre.Name = "Genre"
            aGenre.PrimaryKey = False
            aGenre.Columns.Append("Genre", ADOX.DataTypeEnum.adVarWChar)
            aGenre.Unique = False
            tbl.Indexes.Append(aGenre)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Creates a parts table named exactly oNewsgroup in the parts database when it is missing.
    ''' cnParts must already be open, because the schema lookup uses it without opening it.
    ''' </summary>
    Public Shared Sub ValidateParts(ByVal oNewsgroup As String)

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column

        Dim dt As New System.Data.DataTable

        Dim aTidx As New ADOX.Index
        Dim tbl As New ADOX.Table

        Dim l_Parts As Boolean = 0

        con.ConnectionString = GetConnectionString("UMPParts")
        con.Open()
        cat.ActiveConnection = con

        ' Here the table name is the raw newsgroup text. ValidatePartNewsgroup instead stores
        ' parts in a per-newsgroup file under an underscored name.
        dt = cnParts.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, oNewsgroup, "TABLE"})

        If dt.Rows.Count = 0 Then

            l_Parts = True

            '----------------------------------------------
            'Create Table if Needed
            '----------------------------------------------
            tbl.Name = oNewsgroup

            With tbl

                .Columns.Append("ArticleID", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("ArticleNumber", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("Part", ADOX.DataTypeEnum.adInteger)

            End With

            cat.Tables.Append(tbl)

            'Default Sort ArticleNumber
            aTidx.Name = oNewsgroup
            aTidx.PrimaryKey = False
            aTidx.Columns.Append("ArticleID", ADOX.DataTypeEnum.adVarWChar)
            aTidx.Unique = False
            tbl.Indexes.Append(aTidx)

        End If

        con.Close()

        ' Only after a table was created is the shared parts connection closed and reopened, so
        ' later commands on cnParts run on a connection opened after the schema change.
        If l_Parts Then
            cnParts.Close()
            cnParts.ConnectionString = GetConnectionString("UMPParts")
            cnParts.Open()
        End If

    End Sub
    ''' <summary>
    ''' Makes sure the parts file and table for one newsgroup exist. The file is named from the
    ''' first letter of each dot-separated segment, and the table from fMapNewsgroup.
    ''' </summary>
    Public Shared Sub ValidatePartNewsgroup(ByVal oNewsgroup As String)

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column

        Dim dt As New System.Data.DataTable
        Dim dtFile As New System.Data.DataTable

        Dim aTidx As New ADOX.Index
        Dim tbl As New ADOX.Table
        Dim l_Parts As Boolean = 0

        Dim sConn As String
        Dim sMap As String
        Dim sFile As String = ""
        Dim sSnippet As String = ""
        Dim sArray As String() = Split(oNewsgroup, ".")

        sMap = fMapNewsgroup(oNewsgroup)

        Dim catFile As New ADOX.Catalog
        Dim dtCheck As New System.Data.DataTable

        sConn = ""

        ' "alt.binaries.test.test" gives "abtt". "alt.binaries.sound.mp3.complete_cd" and
        ' "alt.binaries.sounds.mp3.complete_cd" both give "absmc", so different newsgroups can
        ' share one file while keeping separate tables. An empty segment, as in "a..b", adds
        ' nothing because Left returns "".
        For Each sItem As String In sArray

            sFile = sFile + Left(sItem, 1)

        Next

        sConn = GetConnectionString("UMPNewsgroup")
        sConn = sConn.Replace("[NEWSGROUP]", sFile)

        'Create Database File
        Try
            ' As in fValidateDB, Create fails for an existing file, and the empty Catch makes this
            ' create-if-missing.
            catFile.Create(sConn)
        Catch ex As Exception

        End Try

        catFile = Nothing

        'Open Connection to newsgroup
        Dim cnTemp As OleDbConnection = New OleDbConnection(sConn)

        cnTemp.ConnectionString = sConn
        cnTemp.Open()

        con.ConnectionString = sConn
        con.Open()
        cat.ActiveConnection = con

        ' The lookup uses sMap rather than oNewsgroup because the table is stored under the
        ' underscored name, which GetFileInfo also queries.
        dt = cnTemp.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, sMap, "TABLE"})

        If dt.Rows.Count = 0 Then

            l_Parts = True

            '----------------------------------------------
            'Create Table if Needed
            '----------------------------------------------
            tbl.Name = sMap

            With tbl

                .Columns.Append("ArticleID", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("ArticleNumber", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("Part", ADOX.DataTypeEnum.adInteger)

            End With

            cat.Tables.Append(tbl)

            'Default Sort ArticleNumber
            aTidx.Name = sMap
            aTidx.PrimaryKey = False
            aTidx.Columns.Append("ArticleID", ADOX.DataTypeEnum.adVarWChar)
            aTidx.Unique = False
            tbl.Indexes.Append(aTidx)

        End If

        con.Close()

        cnTemp.Close()

    End Sub
    ''' <summary>
    ''' Adds the Filtered table when it is missing. FilterType holds at most 10 characters and
    ''' Description at most 150.
    ''' </summary>
    Private Shared Sub ValidateFilter()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column
        Dim dt As New System.Data.DataTable

        Dim aTidx As New ADOX.Index
        Dim aNgidx As New ADOX.Index
        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPData")
        con.Open()
        cat.ActiveConnection = con

        dt = cnConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Filtered", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create Filters Table
            '----------------------------------------------
            tbl.Name = "Filtered"

            With tbl
                .Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar, 10)
                .Columns.Append("Description", ADOX.DataTypeEnum.adVarWChar, 150)
            End With

            cat.Tables.Append(tbl)

            'Primary Filter
            aTidx.Name = "Primf"
            ' The primary key spans both columns. The same description may appear under different
            ' filter types, but an identical pair is rejected, and AddToFilters drops that error.
            aTidx.PrimaryKey = True
            aTidx.Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar)
            aTidx.Columns.Append("Description", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aTidx)

            'Sub Filtering
            aNgidx.Name = "Subf"
            aNgidx.PrimaryKey = False
            aNgidx.Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aNgidx)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Same layout and keys as Filtered, kept in a separate Favorites table. AddToFavorites depends
    ''' on the two-column key to reject repeats.
    ''' </summary>
    Private Shared Sub ValidateFavorites()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column
        Dim dt As New System.Data.DataTable

        Dim aTidx As New ADOX.Index
        Dim aNgidx As New ADOX.Index
        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPData")
        con.Open()
        cat.ActiveConnection = con

        dt = cnConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Favorites", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create Favorites Table
            '----------------------------------------------
            tbl.Name = "Favorites"

            With tbl
                .Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar, 10)
                .Columns.Append("Description", ADOX.DataTypeEnum.adVarWChar, 150)
            End With

            cat.Tables.Append(tbl)

            'Primary Filter
            aTidx.Name = "Primf"
            aTidx.PrimaryKey = True
            aTidx.Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar)
            aTidx.Columns.Append("Description", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aTidx)

            'Sub Filtering
            aNgidx.Name = "Subf"
            aNgidx.PrimaryKey = False
            aNgidx.Columns.Append("FilterType", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aNgidx)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Adds the Newsgroups table to the parts database when it is missing. FillNewsGroupList
    ''' inserts into this table.
    ''' </summary>
    Private Shared Sub ValidateNewsgroups()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column

        Dim dt As New System.Data.DataTable
        Dim aTidx As New ADOX.Index
        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPParts")
        con.Open()
        cat.ActiveConnection = con

        dt = cnParts.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Newsgroups", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create Newsgroups
            '----------------------------------------------
            tbl.Name = "Newsgroups"

            With tbl
                .Columns.Append("NGCount", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("NewsGroup", ADOX.DataTypeEnum.adVarWChar, 150)
                .Columns.Append("LastHeader", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("InitialHeader", ADOX.DataTypeEnum.adInteger)
            End With

            cat.Tables.Append(tbl)

            'Primary Key Newsgroup
            aTidx.Name = "PrimeNG"
            ' NewsGroup is the primary key, so each newsgroup name can have only one row.
            aTidx.PrimaryKey = True
            aTidx.Columns.Append("NewsGroup", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aTidx)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Adds the UpdateLog table to the parts database when it is missing.
    ''' </summary>
    Private Shared Sub ValidateUpdateLog()

        Dim cat As New ADOX.Catalog
        Dim con As New ADODB.Connection
        Dim col As New ADOX.Column

        Dim dt As New System.Data.DataTable
        Dim aTidx As New ADOX.Index
        Dim tbl As New ADOX.Table

        con.ConnectionString = GetConnectionString("UMPParts")
        con.Open()
        cat.ActiveConnection = con

        dt = cnParts.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "UpdateLog", "TABLE"})

        If dt.Rows.Count = 0 Then

            '----------------------------------------------
            'Create UpdateLog
            '----------------------------------------------
            tbl.Name = "UpdateLog"

            With tbl

                .Columns.Append("NewsGroup", ADOX.DataTypeEnum.adVarWChar, 150)
                .Columns.Append("ArticleNumber", ADOX.DataTypeEnum.adInteger)
                .Columns.Append("Filename", ADOX.DataTypeEnum.adVarWChar, 50)
                .Columns.Append("Processed", ADOX.DataTypeEnum.adBoolean)
                .Columns.Append("LastLine", ADOX.DataTypeEnum.adInteger)

            End With

            cat.Tables.Append(tbl)

            'Primary Key Filename
            aTidx.Name = "PrimeUL"
            ' Filename is the primary key, so each file name can be logged only once; a second
            ' insert for the same name fails.
            aTidx.PrimaryKey = True
            aTidx.Columns.Append("Filename", ADOX.DataTypeEnum.adVarWChar)
            tbl.Indexes.Append(aTidx)

        End If

        con.Close()

    End Sub
    ''' <summary>
    ''' Loads the Configuration row into gConfig. It starts from defaults, so an empty table or a
    ''' read error still leaves usable values.
    ''' </summary>
    Public Shared Sub GetConfigData()

        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim sSQL As String = "SELECT [Provider], [UserName], [Password], [Port], [SSL], [LoginRequired] FROM Configuration"

        If cnConfig.State = ConnectionState.Closed Then
            cnConfig.Open()
        End If

        gConfig.Provider = ""
        gConfig.UserName = ""
        gConfig.Password = ""
        ' 119 is the standard NNTP port. These defaults survive when the table has no rows.
        gConfig.Port = "119"
        gConfig.SSL = False
        gConfig.LoginRequired = False

        Try

            With oRS
                .CommandText = sSQL
                .CommandType = CommandType.Text
                .Connection = cnConfig
            End With

            oReader = oRS.ExecuteReader()

            If oReader.HasRows Then

                ' If several rows exist, the last one read wins. UpdateConfigData keeps the table
                ' at one row.
                While oReader.Read()

                    gConfig.Provider = oReader("Provider").ToString
                    gConfig.UserName = oReader("UserName").ToString
                    gConfig.Password = oReader("Password").ToString
                    ' CInt on an empty or null Port throws. The Catch below then keeps the fields
                    ' already read from the row, and the remaining fields stay at their defaults.
                    gConfig.Port = CInt(oReader("Port").ToString)
                    gConfig.SSL = CBool(oReader("SSL"))
                    gConfig.LoginRequired = CBool(oReader("LoginRequired"))

                End While

            End If

            oReader.Close()

        Catch ex As Exception

        End Try

        oRS.Dispose()
        System.GC.Collect()

    End Sub
    ''' <summary>
    ''' Stores gConfig by deleting every Configuration row and then inserting a fresh one.
    ''' </summary>
    Public Shared Sub UpdateConfigData()

        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim sSQL As String = "DELETE * FROM Configuration"
        Dim sSQL2 As String = "INSERT INTO [Configuration] ([Provider], [UserName], [Password], [Port], [SSL], [LoginRequired]) VALUES (@Provider, @UserName, @Password, @Port, @SSL, @LoginRequired)"

        If cnConfig.State = ConnectionState.Closed Then
            cnConfig.Open()
        End If

        With oRS
            .Parameters.Clear()
            .CommandText = sSQL
            .CommandType = CommandType.Text
            .Connection = cnConfig
        End With

        ' A failed delete is ignored, and the insert below still runs.
        Try
            oRS.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The same command is reused, so the parameters are cleared and the six values are bound
        ' again in VALUES order.
        With oRS
            .Parameters.Clear()
            .CommandText = sSQL2
            .Parameters.AddWithValue("@Provider", gConfig.Provider)
            .Parameters.AddWithValue("@UserName", gConfig.UserName)
            .Parameters.AddWithValue("@Password", gConfig.Password)
            .Parameters.AddWithValue("@Port", gConfig.Port)
            .Parameters.AddWithValue("@SSL", gConfig.SSL)
            .Parameters.AddWithValue("@LoginRequired", gConfig.LoginRequired)
            .CommandType = CommandType.Text
            .Connection = cnConfig
        End With

        ' The delete and insert do not run in a transaction. If this insert fails after the delete
        ' succeeded, the table is left empty, and the next GetConfigData falls back to defaults.
        Try
            oRS.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Settings Not Saved")
        End Try

    End Sub
    ''' <summary>
    ''' Finds the best header for a playlist entry. Through oNewsgroup and oParts it returns the
    ''' entry's newsgroup and a comma list: the header's article number followed by its part article
    ''' numbers. On a failure or no match, both ByRef arguments are left unchanged.
    ''' </summary>
    Public Shared Sub GetFileInfo(ByVal oPL As UMPPlayList, ByRef oParts As String, ByRef oNewsgroup As String)

        Dim cn As OleDbConnection
        Dim oADP As New OleDb.OleDbDataAdapter
        Dim oDTUMP As New DataTable
        Dim oDTPart As New DataTable
        Dim oRSUMP As New OleDbCommand
        ' Ordering by VBR and then Bitrate, both descending, puts VBR rows first and the highest
        ' bitrate first within each group. Rows marked DoNotUse are excluded.
        Dim sSQLUMP As String = "SELECT [ArticleNumber], [NewsGroup], [Bitrate], [VBR] FROM [Headers] WHERE [Artist] = @Artist AND [Album] = @Album AND [SongTitle] = @SongTitle AND [DoNotUse] = False ORDER BY [VBR] DESC, [Bitrate] DESC"
        Dim sSQLNews As String = "SELECT [ArticleNumber] FROM [Parts] WHERE [ArticleID] = @ArticleID AND [NewsGroup] = @NewsGroup ORDER BY [Part]"
        Dim sParts As String = ""
        Dim sArticle As String = ""
        Dim Index() As String
        Dim sNewsgroup As String = ""
        Dim sTemp As String = ""
        Dim sConn As String = ""

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        If cnParts.State = ConnectionState.Closed Then
            cnParts.Open()
        End If

        Try

            With oRSUMP
                .CommandText = sSQLUMP
                .Parameters.AddWithValue("@Artist", oPL.Artist)
                .Parameters.AddWithValue("@Album", oPL.Album)
                .Parameters.AddWithValue("@SongTitle", oPL.SongTitle)
                .CommandType = CommandType.Text
                .Connection = cnConn
            End With

            oDTUMP.Clear()

            oADP.SelectCommand = oRSUMP
            oADP.Fill(oDTUMP)

            ' Only the first row is taken, so the top of the ordering decides which copy is used.
            For Each Row As DataRow In oDTUMP.Rows
                sArticle = Row.Item("ArticleNumber").ToString
                sArticle = sArticle.TrimEnd(CType("", Char))
                sNewsgroup = Row.Item("NewsGroup").ToString
                sNewsgroup = sNewsgroup.TrimEnd(CType("", Char))
                Exit For
            Next

        Catch ex As Exception
            Exit Sub
        End Try

        ' With no usable header row there is no newsgroup, and so no parts database to open.
        If sNewsgroup = "" Then Exit Sub

        ' The file name uses the same initials rule as ValidatePartNewsgroup, so both methods
        ' reach the same .dat file for a newsgroup.
        Index = Split(sNewsgroup, ".")

        For Each sItem As String In Index
            sTemp = sTemp + Left(sItem, 1)
        Next

        sConn = GetConnectionString("UMPNewsgroup")
        sConn = sConn.Replace("[NEWSGROUP]", sTemp)
        cn = New OleDbConnection(sConn)
        cn.ConnectionString = sConn
        cn.Open()

        Try

            With oRSUMP
                ' The reused command still holds the three header parameters. Clearing them is
                ' required, because OleDb binds by position and would otherwise pass the artist as
                ' @ArticleID.
                .Parameters.Clear()
                ' A table name cannot be passed as a parameter, so the underscored name is
                ' concatenated inside brackets. Any ] in it is doubled so it cannot end the
                ' bracketed name early.
                .CommandText = "SELECT [ArticleNumber] FROM [" & fMapNewsgroup(sNewsgroup).Replace("]", "]]") & "] WHERE [ArticleID] = @ArticleID ORDER BY [Part]"
                .Parameters.AddWithValue("@ArticleID", sArticle)
                .CommandType = CommandType.Text
                .Connection = cn
            End With

            oADP.SelectCommand = oRSUMP
            oADP.Fill(oDTPart)
            oADP.Dispose()

            ' With header article 500 and part rows 501 and 502 in Part order, sArticle becomes
            ' "500,501,502".
            For Each Row As DataRow In oDTPart.Rows
                sArticle = sArticle + "," + Row.Item("ArticleNumber").ToString
            Next

            oNewsgroup = sNewsgroup
            oParts = sArticle

        Catch ex As Exception
            ' On a query error the connection is closed and the ByRef outputs stay unchanged.
            cn.Close()
            Exit Sub
        End Try

        cn.Close()
        cn.Dispose()
        oDTUMP.Dispose()
        oDTPart.Dispose()
        oRSUMP.Dispose()

    End Sub
    ''' <summary>
    ''' Records one filter entry after trimming the end of both values. A duplicate (FilterType,
    ''' Description) pair is rejected by the Primf key and silently dropped.
    ''' </summary>
    Public Shared Sub AddToFilters(ByVal oType As String, ByVal oDesc As String)

        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim sSQL As String = "INSERT INTO [Filtered] ([FilterType], [Description]) VALUES (@FilterType, @Description)"

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        With oRS
            .Parameters.Clear()
            .CommandText = sSQL
            .Parameters.AddWithValue("@FilterType", oType.TrimEnd(CType("", Char)))
            .Parameters.AddWithValue("@Description", oDesc.TrimEnd(CType("", Char)))
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With

        Try
            oRS.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        oRS.Dispose()

    End Sub
    ''' <summary>
    ''' Returns pText with every character outside the allowed set replaced by "_", keeping the
    ''' length. For example, "AC/DC: Live?" becomes "AC_DC_ Live_", and accented letters are
    ''' replaced too.
    ''' </summary>
    Public Shared Function ValidateFilename(ByVal pText As String) As String

        Dim Index As String = " abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789^&'@{}[],$=!-#()%.+~_"
        Dim NewFilename As String = ""
        Dim i, s As Integer
        Dim sBuff As String

        'Build New Filename That Is Compliant With OS Requirements
        For s = 1 To pText.Length
            ' Mid is 1-based, so s runs from 1 to the length. An empty pText skips the loop and
            ' returns "".
            sBuff = Mid(pText, s, 1)

            If Index.Contains(sBuff) Then
                NewFilename = NewFilename & Mid(pText, s, 1).ToString
            Else
                NewFilename = NewFilename & "_"
            End If

        Next

        ValidateFilename = NewFilename

    End Function
    ''' <summary>
    ''' Reads preferences from the per-user registry key into gPrefs, creating the key first when it
    ''' is missing, then makes sure the working folders exist.
    ''' </summary>
    Public Shared Sub LoadPrefsFromRegistry()

        Dim regKey As Microsoft.Win32.RegistryKey
        Dim i As Integer = 5

        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\UMP!", True)

        ' Creating the key here lets SavePrefsToRegistry, WriteLicenseToRegistry and the
        ' registration readers open it later without checking for Nothing.
        If regKey Is Nothing Then
            regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\UMP!")
        End If

        'General 
        '-------------------

        gPrefs.Library = CType(regKey.GetValue("Library", Application.StartupPath & "\cache"), String)
        ' Writing the library path straight back persists the default on first run.
        regKey.SetValue("Library", gPrefs.Library)
        ' -1 marks a window position or size that was never saved.
        gPrefs.MainX = CType(regKey.GetValue("XM", -1), Integer)
        gPrefs.MainY = CType(regKey.GetValue("YM", -1), Integer)
        gPrefs.PlayX = CType(regKey.GetValue("XP", -1), Integer)
        gPrefs.PlayY = CType(regKey.GetValue("YP", -1), Integer)
        gPrefs.PlayW = CType(regKey.GetValue("WP", -1), Integer)
        gPrefs.PlayH = CType(regKey.GetValue("HP", -1), Integer)
        ' SetValue stores a Boolean as text, and CType turns "True" or "False" back into a Boolean
        ' here.
        gPrefs.PlayMax = CType(regKey.GetValue("MAXP", False), Boolean)

        'AWS API
        '-------------------
        gPrefs.US_HMAC = CType(regKey.GetValue("US_HMAC", ""), String)
        gPrefs.US_CARTID = CType(regKey.GetValue("US_CARTID", ""), String)
        gPrefs.US_DATE = CType(regKey.GetValue("US_DATE", ""), String)

        gPrefs.UK_HMAC = CType(regKey.GetValue("UK_HMAC", ""), String)
        gPrefs.UK_CARTID = CType(regKey.GetValue("UK_CARTID", ""), String)
        gPrefs.UK_DATE = CType(regKey.GetValue("UK_DATE", ""), String)

        gPrefs.JP_HMAC = CType(regKey.GetValue("JP_HMAC", ""), String)
        gPrefs.JP_CARTID = CType(regKey.GetValue("JP_CARTID", ""), String)
        gPrefs.JP_DATE = CType(regKey.GetValue("JP_DATE", ""), String)

        gPrefs.CA_HMAC = CType(regKey.GetValue("CA_HMAC", ""), String)
        gPrefs.CA_CARTID = CType(regKey.GetValue("CA_CARTID", ""), String)
        gPrefs.CA_DATE = CType(regKey.GetValue("CA_DATE", ""), String)

        gPrefs.DE_HMAC = CType(regKey.GetValue("DE_HMAC", ""), String)
        gPrefs.DE_CARTID = CType(regKey.GetValue("DE_CARTID", ""), String)
        gPrefs.DE_DATE = CType(regKey.GetValue("DE_DATE", ""), String)

        gPrefs.FR_HMAC = CType(regKey.GetValue("FR_HMAC", ""), String)
        gPrefs.FR_CARTID = CType(regKey.GetValue("FR_CARTID", ""), String)
        gPrefs.FR_DATE = CType(regKey.GetValue("FR_DATE", ""), String)

        gPrefs.Favs = CType(regKey.GetValue("Fav", False), Boolean)
        gPrefs.Filter = CType(regKey.GetValue("Filter", False), Boolean)

        ' The volume slider is set directly from the stored value, defaulting to 100.
        frmMain.tbVol.Value = CType(regKey.GetValue("VOL", 100), Integer)

        Dim sLoc As String = CType(regKey.GetValue("LOC", ""), String)

        '-------------------------------------------
        Select Case sLoc
            ' The stored code is the last two characters of the host, as SavePrefsToRegistry
            ' writes it: ".co.uk" gives "uk" and ".com" gives "om", which is why "om" selects the
            ' .com host. An unknown or empty code leaves Locale empty.
            Case "ca" : gPrefs.Locale = "webservices.amazon.ca"
            Case "fr" : gPrefs.Locale = "webservices.amazon.fr"
            Case "de" : gPrefs.Locale = "webservices.amazon.de"
            Case "uk" : gPrefs.Locale = "webservices.amazon.co.uk"
            Case "jp" : gPrefs.Locale = "webservices.amazon.co.jp"
            Case "om" : gPrefs.Locale = "webservices.amazon.com"
            Case Else : gPrefs.Locale = ""
        End Select
        '-------------------------------------------

        regKey.Close()

        'Ensure Local Directory Structure Exists for PlayLists and Misc. Files
        Try
            ' Each folder is created in its own Try, so a failure on one does not stop the others.
            If Not System.IO.Directory.Exists(gPrefs.Library) Then
                System.IO.Directory.CreateDirectory(gPrefs.Library)
            End If
        Catch ex As Exception

        End Try

        Try
            If Not System.IO.Directory.Exists(Application.StartupPath & "\images") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\images")
            End If
        Catch ex As Exception

        End Try

        Try
            If Not System.IO.Directory.Exists(Application.StartupPath & "\data") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\data")
            End If
        Catch ex As Exception

        End Try

        Try
            If Not System.IO.Directory.Exists(Application.StartupPath & "\playlist") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\playlist")
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes gPrefs and the volume back to the key. OpenSubKey returns Nothing for a missing key,
    ''' so this depends on LoadPrefsFromRegistry having created the key first.
    ''' </summary>
    Public Shared Sub SavePrefsToRegistry()

        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\UMP!", True)

        regKey.SetValue("Library", gPrefs.Library)
        regKey.SetValue("XM", gPrefs.MainX)
        regKey.SetValue("YM", gPrefs.MainY)
        regKey.SetValue("XP", gPrefs.PlayX)
        regKey.SetValue("YP", gPrefs.PlayY)
        regKey.SetValue("WP", gPrefs.PlayW)
        regKey.SetValue("HP", gPrefs.PlayH)
        regKey.SetValue("Fav", gPrefs.Favs)
        regKey.SetValue("Filter", gPrefs.Filter)
        regKey.SetValue("MAXP", gPrefs.PlayMax)

        'AWS API
        '-------------------
        regKey.SetValue("US_HMAC", gPrefs.US_HMAC)
        regKey.SetValue("US_CARTID", gPrefs.US_CARTID)
        regKey.SetValue("US_DATE", gPrefs.US_DATE)

        regKey.SetValue("UK_HMAC", gPrefs.UK_HMAC)
        regKey.SetValue("UK_CARTID", gPrefs.UK_CARTID)
        regKey.SetValue("UK_DATE", gPrefs.UK_DATE)

        regKey.SetValue("JP_HMAC", gPrefs.JP_HMAC)
        regKey.SetValue("JP_CARTID", gPrefs.JP_CARTID)
        regKey.SetValue("JP_DATE", gPrefs.JP_DATE)

        regKey.SetValue("CA_HMAC", gPrefs.CA_HMAC)
        regKey.SetValue("CA_CARTID", gPrefs.CA_CARTID)
        regKey.SetValue("CA_DATE", gPrefs.CA_DATE)

        regKey.SetValue("FR_HMAC", gPrefs.FR_HMAC)
        regKey.SetValue("FR_CARTID", gPrefs.FR_CARTID)
        regKey.SetValue("FR_DATE", gPrefs.FR_DATE)

        regKey.SetValue("DE_HMAC", gPrefs.DE_HMAC)
        regKey.SetValue("DE_CARTID", gPrefs.DE_CARTID)
        regKey.SetValue("DE_DATE", gPrefs.DE_DATE)

        regKey.SetValue("VOL", frmMain.tbVol.Value)

        Dim sLoc As String
        ' Right(..., 2) yields the code LoadPrefsFromRegistry expects: "webservices.amazon.co.jp"
        ' becomes "jp", and an empty Locale stores "".
        sLoc = Right(gPrefs.Locale, 2)
        regKey.SetValue("LOC", sLoc)

        regKey.Close()

    End Sub
    ''' <summary>
    ''' Adds a favorite the same way AddToFilters adds a filter. A duplicate pair is rejected by the
    ''' Primf key, and only a console message is written.
    ''' </summary>
    Public Shared Sub AddToFavorites(ByVal oType As String, ByVal oDesc As String)

        Dim cn As OleDbConnection
        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim sSQL As String = "INSERT INTO [Favorites] ([FilterType], [Description]) VALUES (@FilterType, @Description)"

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        With oRS
            .Parameters.Clear()
            .CommandText = sSQL
            .Parameters.AddWithValue("@FilterType", oType.TrimEnd(CType("", Char)))
            .Parameters.AddWithValue("@Description", oDesc.TrimEnd(CType("", Char)))
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With

        Try
            oRS.ExecuteNonQuery()
        Catch ex As Exception
            Console.Write("Duplicate Entry Discarded")
        End Try

        oRS.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces each "." with "_" and keeps every other character, so "alt.binaries.test.test"
    ''' becomes "alt_binaries_test_test". This is the table name used for a newsgroup's parts.
    ''' </summary>
    Public Shared Function fMapNewsgroup(ByVal oNewsgroup As String) As String

        Dim sBuff1 As String = ""

        For sLoop As Integer = 1 To oNewsgroup.Length
            If Mid(oNewsgroup, sLoop, 1) = "." Then
                sBuff1 = sBuff1 + "_"
            Else
                sBuff1 = sBuff1 + Mid(oNewsgroup, sLoop, 1).ToString
            End If
        Next

        Return sBuff1

    End Function
    ''' <summary>
    ''' Returns the serial number of the drive holding the system folder as digits, followed by a
    ''' fixed suffix. The licence methods take characters 1 to 5 and 6 to 10 of this string.
    ''' </summary>
    Public Shared Function GetVolSer() As String

        Dim fs As New FileSystemObject
        Dim d As Drive
        Dim s As String
        ' The first character of the system folder path is its drive letter, for example "C" for
        ' C:\Windows\system32.
        Dim sHD As String = Left(Environment.GetFolderPath(Environment.SpecialFolder.System), 1)

        s = ""

        For Each d In fs.Drives
            If d.IsReady Then
                If Left(d.DriveLetter.ToString, 1) = sHD Then
                    ' Math.Abs keeps a minus sign out of the digits, since the serial can come
                    ' back negative.
                    s = Math.Abs(d.SerialNumber)
                End If
            End If
        Next


        ' The suffix guarantees at least ten characters; with an 8-digit serial, characters 9 and
        ' 10 come from the suffix. If no ready drive matched, s stays empty and the fixed fallback
        ' is used, so every such machine gets the same value.
        If s.Length > 0 Then
            s = s & "9384756234693465937"
        Else
            s = "948672848674829485729843"
        End If


        Return s

    End Function
    ''' <summary>
    ''' Encodes oKey one character at a time. Each digit or letter gets its own offset plus its
    ''' 1-based position, halved, and the first two digits of that value become a character. Any
    ''' other character is skipped.
    ''' </summary>
    Public Shared Function GetPassword(ByVal oKey As String, ByVal oReverse As Boolean) As String

        Dim sVal As Integer
        Dim sResult As String = ""
        Dim sStart As Integer
        Dim sEnd As Integer
        Dim sIncrement As Integer
        Dim sLessThan As Integer
        Dim sMore As Integer
        ' Upper-casing makes lower- and upper-case keys encode the same.
        Dim sBuff As String = UCase(oKey)

        ' Reverse only changes the walk order; sLoop is still each character's own position, so
        ' the reversed result is the forward result read backwards. An empty key skips the loop
        ' either way and returns "".
        If oReverse Then
            sStart = sBuff.Length
            sEnd = 1
            sIncrement = -1
        Else
            sStart = 1
            sEnd = sBuff.Length
            sIncrement = 1
        End If

        For sLoop As Integer = sStart To sEnd Step sIncrement

            Select Case Mid(sBuff, sLoop, 1)
                ' CInt rounds a .5 to the even integer, so an odd sum such as 137 gives 68 and 139
                ' gives 70.
                Case "A" : sVal = CInt((134 + sLoop) / 2)
                Case "B" : sVal = CInt((139 + sLoop) / 2)
                Case "C" : sVal = CInt((132 + sLoop) / 2)
                Case "D" : sVal = CInt((145 + sLoop) / 2)
                Case "E" : sVal = CInt((142 + sLoop) / 2)
                Case "F" : sVal = CInt((136 + sLoop) / 2)
                Case "0" : sVal = CInt((135 + sLoop) / 2)
                Case "1" : sVal = CInt((141 + sLoop) / 2)
                Case "2" : sVal = CInt((130 + sLoop) / 2)
                Case "3" : sVal = CInt((138 + sLoop) / 2)
                Case "4" : sVal = CInt((144 + sLoop) / 2)
                Case "5" : sVal = CInt((133 + sLoop) / 2)
                Case "6" : sVal = CInt((140 + sLoop) / 2)
                Case "7" : sVal = CInt((137 + sLoop) / 2)
                Case "8" : sVal = CInt((131 + sLoop) / 2)
                Case "9" : sVal = CInt((143 + sLoop) / 2)
                Case "G" : sVal = CInt((150 + sLoop) / 2)
                Case "H" : sVal = CInt((159 + sLoop) / 2)
                Case "I" : sVal = CInt((161 + sLoop) / 2)
                Case "J" : sVal = CInt((156 + sLoop) / 2)
                Case "K" : sVal = CInt((147 + sLoop) / 2)
                Case "L" : sVal = CInt((160 + sLoop) / 2)
                Case "M" : sVal = CInt((151 + sLoop) / 2)
                Case "N" : sVal = CInt((155 + sLoop) / 2)
                Case "O" : sVal = CInt((162 + sLoop) / 2)
                Case "P" : sVal = CInt((146 + sLoop) / 2)
                Case "Q" : sVal = CInt((152 + sLoop) / 2)
                Case "R" : sVal = CInt((154 + sLoop) / 2)
                Case "S" : sVal = CInt((149 + sLoop) / 2)
                Case "T" : sVal = CInt((157 + sLoop) / 2)
                Case "U" : sVal = CInt((164 + sLoop) / 2)
                Case "V" : sVal = CInt((165 + sLoop) / 2)
                Case "W" : sVal = CInt((163 + sLoop) / 2)
                Case "X" : sVal = CInt((148 + sLoop) / 2)
                Case "Y" : sVal = CInt((158 + sLoop) / 2)
                Case "Z" : sVal = CInt((153 + sLoop) / 2)
                Case Else
                    sVal = 0
            End Select

            If sVal > 0 Then
                ' Left(..., 2) keeps two digits, so a value of 105, reached only at late positions
                ' in long keys, becomes Chr(10).
                sResult = CType(sResult & Chr(CType(Left(sVal.ToString, 2), Integer)), String)
            End If

        Next

        Return sResult

    End Function
    ''' <summary>
    ''' Stores the name and key plus two derived values. ZX wraps the encoded key in the first ten
    ''' serial characters, and ZY is the encoded last name followed by the first name encoded in
    ''' reverse.
    ''' </summary>
    Public Shared Sub WriteLicenseToRegistry(ByVal oKey As String, ByVal oFirstName As String, ByVal oLastName As String)

        Dim sVolser As String = GetVolSer()
        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\UMP!", True)

        regKey.SetValue("Key", oKey)
        regKey.SetValue("FirstName", oFirstName)
        regKey.SetValue("LastName", oLastName)
        regKey.SetValue("ZX", Mid(sVolser, 1, 5) & GetPassword(oKey, False) & Mid(sVolser, 6, 5))
        regKey.SetValue("ZY", GetPassword(oLastName.ToUpper, False) & GetPassword(oFirstName.ToUpper, True))

        regKey.Close()

    End Sub
    ''' <summary>
    ''' Reads the stored name and key back, each defaulting to "" when absent. The registry key must
    ''' already exist.
    ''' </summary>
    Public Shared Sub GetRegistrationInfo(ByRef oFname As String, ByRef oLname As String, ByRef oKey As String)

        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\UMP!", True)
        oKey = CType(regKey.GetValue("Key", ""), String)
        oFname = CType(regKey.GetValue("FirstName", ""), String)
        oLname = CType(regKey.GetValue("LastName", ""), String)
        regKey.Close()

    End Sub
    ''' <summary>
    ''' Recomputes ZX and ZY from the stored key and names and compares them with the stored copies.
    ''' Because ZX includes this machine's serial, values copied from another machine fail the
    ''' check.
    ''' </summary>
    Public Shared Function ValidateRegistered() As Boolean

        Dim sKey As String = ""
        Dim sFirst As String = ""
        Dim sLast As String = ""
        Dim sZX As String = ""
        Dim sZY As String = ""
        Dim Valid As Boolean = True
        Dim sVolser As String = GetVolSer()
        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\UMP!", True)

        'Retrieve Volume Serial and Key Data
        sKey = CType(regKey.GetValue("Key", ""), String)
        sFirst = CType(regKey.GetValue("FirstName", ""), String)
        sLast = CType(regKey.GetValue("LastName", ""), String)
        sZX = CType(regKey.GetValue("ZX", ""), String)
        sZY = CType(regKey.GetValue("ZY", ""), String)

        regKey.Close()

        ' Exit Function before any assignment returns the default False, so each failed check
        ' reports unregistered; only reaching the end returns True.
        If sKey = "" Or sFirst = "" Or sLast = "" Then
            Valid = False
            Exit Function
        End If

        If sZY <> GetPassword(sLast.ToUpper, False) & GetPassword(sFirst.ToUpper, True) Then
            Valid = False
            Exit Function
        End If

        If sZX <> Mid(sVolser, 1, 5) & GetPassword(sKey, False) & Mid(sVolser, 6, 5) Then
            Valid = False
            Exit Function
        End If

        ValidateRegistered = Valid

    End Function
    ''' <summary>
    ''' Opens cnConn if it is closed, then sets Saved to True on every header row with that article
    ''' number in that newsgroup. Errors are discarded.
    ''' </summary>
    Public Shared Sub MarkAsSaved(ByVal oArticle As String, ByVal oNewsgroup As String)

        Dim oRS As New System.Data.OleDb.OleDbCommand
        Dim sSQL As String = "UPDATE [Headers] SET [Saved] = @Saved WHERE [ArticleNumber] = @ArticleID AND [NewsGroup] = @NewsGroup"

        If cnConn.State = ConnectionState.Closed Then
            cnConn.Open()
        End If

        With oRS
            .CommandText = sSQL
            .Parameters.AddWithValue("@Saved", True)
            .Parameters.AddWithValue("@ArticleID", oArticle)
            .Parameters.AddWithValue("@NewsGroup", oNewsgroup)
            .CommandType = CommandType.Text
            .Connection = cnConn
        End With

        Try
            oRS.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
End Class
