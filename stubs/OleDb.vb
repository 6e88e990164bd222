' Stands in for System.Data.OleDb with the Microsoft.Jet.OLEDB.4.0 provider (the Jet database engine), which Mono lacks.
' The database files are SQLite databases, reached through Mono.Data.Sqlite. The Jet SQL that the program sends is
' handed on after two changes: DELETE * FROM loses its *, and each @name becomes a ? bound to the next parameter
' in order, as OLE DB binds by position. Everything else the program sends SQLite takes as it is.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits Component

        Private connString As String = ""
        Private sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                connString = value
                If sqlite IsNot Nothing Then sqlite.Dispose()
                sqlite = Nothing
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                If sqlite Is Nothing Then Return ConnectionState.Closed
                Return sqlite.State
            End Get
        End Property

        ''' <summary>The SQLite connection to the file that the Data Source names. Like Jet, it does not make a missing file.</summary>
        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If sqlite Is Nothing Then
                    Dim b As New SqliteConnectionStringBuilder With {.DataSource = DataFile(connString), .FailIfMissing = True}
                    sqlite = New SqliteConnection(b.ConnectionString)
                End If
                Return sqlite
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            If sqlite IsNot Nothing Then sqlite.Close()
        End Sub

        ''' <summary>
        ''' The user tables, for OleDbSchemaGuid.Tables (the only schema asked for). Restrictions 2 and 3 are the
        ''' table name, matched without case as Jet matches names, and the table type, which is TABLE for them all.
        ''' </summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim table As New DataTable
            Using cmd As New SqliteCommand("SELECT NULL AS TABLE_CATALOG, NULL AS TABLE_SCHEMA, name AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master " &
                                           "WHERE type = 'table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!' AND (? IS NULL OR name = ? COLLATE NOCASE) AND (? IS NULL OR ? = 'TABLE')", Inner)
                For Each value As Object In {restrictions(2), restrictions(2), restrictions(3), restrictions(3)}
                    cmd.Parameters.Add(New SqliteParameter With {.Value = If(value, DBNull.Value)})
                Next
                Using adapter As New SqliteDataAdapter(cmd)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function

        ''' <summary>
        ''' The file that the connection string's Data Source names, relative to the working folder, with each part of
        ''' the path found without regard to case where it exists, as Windows finds it.
        ''' </summary>
        Friend Shared Function DataFile(connectionString As String) As String
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim full As String = Path.GetFullPath(CStr(b("Data Source")).Replace("\"c, "/"c))
            Dim found As String = "/"
            For Each part As String In full.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim exact As String = Path.Combine(found, part)
                Dim match As String = Nothing
                If Not File.Exists(exact) AndAlso Not Directory.Exists(exact) AndAlso Directory.Exists(found) Then
                    match = Directory.GetFileSystemEntries(found).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase))
                End If
                found = If(match, exact)
            Next
            Return found
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso sqlite IsNot Nothing Then sqlite.Dispose()
            sqlite = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public Class OleDbCommand
        Inherits Component

        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Prepared()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepared())
        End Function

        ''' <summary>
        ''' The command as SQLite takes it. Quoted text and [bracketed] names are kept as they are; outside them each
        ''' @name is a ? that takes the value of the parameter in the same place, so one name used twice takes two.
        ''' Parameters past the last ? are left unused; too few fail, as in Jet.
        ''' </summary>
        Friend Function Prepared() As SqliteCommand
            Dim text As String = Regex.Replace(CommandText, "^\s*DELETE\s+\*\s*FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim sql As New StringBuilder
            Dim marks As Integer = 0
            Dim i As Integer = 0
            While i < text.Length
                Dim c As Char = text(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim j As Integer = text.IndexOf(If(c = "["c, "]"c, c), i + 1)
                    If j < 0 Then j = text.Length - 1
                    sql.Append(text, i, j - i + 1)
                    i = j + 1
                ElseIf c = "@"c Then
                    i += 1
                    While i < text.Length AndAlso (Char.IsLetterOrDigit(text(i)) OrElse text(i) = "_"c)
                        i += 1
                    End While
                    sql.Append("?"c)
                    marks += 1
                Else
                    sql.Append(c)
                    i += 1
                End If
            End While
            If marks > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Dim cmd As New SqliteCommand(sql.ToString(), Connection.Inner) With {.CommandTimeout = CommandTimeout}
            For n As Integer = 0 To marks - 1
                cmd.Parameters.Add(New SqliteParameter With {.Value = Parameters(n).Value})
            Next
            Return cmd
        End Function

    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly command As SqliteCommand
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(command As SqliteCommand)
            Me.command = command
            reader = command.ExecuteReader()
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Sub Close()
            reader.Close()
            command.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits Component

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ''' <summary>Adds the rows that the select command gives; a closed connection is opened for it and closed again.</summary>
        Public Function Fill(dataTable As DataTable) As Integer
            Using cmd As SqliteCommand = SelectCommand.Prepared(), adapter As New SqliteDataAdapter(cmd)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
    End Class

End Namespace
