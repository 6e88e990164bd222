' Stands in for ADOX (Microsoft ADO Ext. for DDL and Security), which makes Jet databases, tables and indexes.
' The databases are SQLite files (see OleDb.vb); each Append runs the CREATE statement through the catalog's
' ADODB.Connection. Text compares without case and Yes/No columns are never Null, starting False, as in Jet.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Enum DataTypeEnum
        adInteger = 3
        adBoolean = 11
        adVarWChar = 202
    End Enum

    Public Class Catalog

        Public Property ActiveConnection As Object
        Public ReadOnly Property Tables As Tables

        Public Sub New()
            Tables = New Tables(Me)
        End Sub

        ''' <summary>Makes the database file that the connection string names; fails when it exists, as Jet does.</summary>
        Public Sub Create(connectString As String)
            Dim file As String = System.Data.OleDb.OleDbConnection.DataFile(connectString)
            If IO.File.Exists(file) Then Throw New IOException("Database already exists: " & file)
            SqliteConnection.CreateFile(file)
        End Sub

        Friend Sub Execute(sql As String)
            Using cmd As New SqliteCommand(sql, CType(ActiveConnection, ADODB.Connection).Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

    End Class

    Public Class Tables
        Private ReadOnly catalog As Catalog

        Friend Sub New(catalog As Catalog)
            Me.catalog = catalog
        End Sub

        ''' <summary>Creates the table with its columns, then the indexes already appended to it.</summary>
        Public Sub Append(table As Table)
            table.ParentCatalog = catalog
            catalog.Execute("CREATE TABLE [" & table.Name & "] (" & String.Join(", ", table.Columns.Select(Function(c) c.Definition())) & ")")
            table.Created = True
            For Each index As Index In table.Indexes
                table.Indexes.Create(index)
            Next
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As New Columns
        Public ReadOnly Property Indexes As Indexes
        Friend Created As Boolean

        Public Sub New()
            Indexes = New Indexes(Me)
        End Sub
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer

        ''' <summary>
        ''' The column as SQLite declares it: INT and BOOLEAN read back as Integer and Boolean; a Null given to a
        ''' Yes/No column is replaced by its default, False.
        ''' </summary>
        Friend Function Definition() As String
            Select Case Type
                Case DataTypeEnum.adInteger : Return "[" & Name & "] INT"
                Case DataTypeEnum.adBoolean : Return "[" & Name & "] BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0"
                Case Else : Return "[" & Name & "] VARCHAR(" & DefinedSize & ") COLLATE NOCASE"
            End Select
        End Function
    End Class

    Public Class Columns
        Inherits List(Of Column)

        Public Sub Append(name As String, Optional type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional definedSize As Integer = 0)
            Add(New Column With {.Name = name, .Type = type, .DefinedSize = definedSize})
        End Sub
    End Class

    Public Class Index
        Public Property Name As String
        Public Property PrimaryKey As Boolean
        Public Property Unique As Boolean
        Public ReadOnly Property Columns As New Columns
    End Class

    Public Class Indexes
        Inherits List(Of Index)

        Private ReadOnly table As Table

        Friend Sub New(table As Table)
            Me.table = table
        End Sub

        ''' <summary>A primary key or unique index refuses duplicates. Made at once when the table exists, else with it.</summary>
        Public Sub Append(index As Index)
            Add(index)
            If table.Created Then Create(index)
        End Sub

        ''' <summary>SQLite's index names are per database, Jet's per table, so the table name goes before the index's.</summary>
        Friend Sub Create(index As Index)
            table.ParentCatalog.Execute("CREATE " & If(index.PrimaryKey OrElse index.Unique, "UNIQUE ", "") & "INDEX [" & table.Name & "." & index.Name & "] ON [" &
                                        table.Name & "] (" & String.Join(", ", index.Columns.Select(Function(c) "[" & c.Name & "]")) & ")")
        End Sub
    End Class

End Namespace
