Imports System.IO

Public Class StartTests

    ''' <summary>
    ''' The connection is used late-bound as Object. Restrictions are given as catalog, schema,
    ''' table name and type, and the table exists when exactly one row matches.
    ''' </summary>
    Private Shared Function HasTable(ByVal conName As String, ByVal table As String) As Boolean
        Dim cn As Object = OpenDb(conName)
        Dim tables As Object = GetType(UMP.DataAccess).Assembly.GetType("System.Data.OleDb.OleDbSchemaGuid").GetField("Tables").GetValue(Nothing)
        HasTable = cn.GetOleDbSchemaTable(tables, New Object() {Nothing, Nothing, table, "TABLE"}).Rows.Count = 1
        cn.Close()
    End Function

    <Fact>
    Public Sub MainFormLoadMakesTheDatabasesAndTheirTables()
        StartProgram()
        ' One data file is checked for each database: UMPM, UMPF and UMPC.
        For Each db In {"UMPM", "UMPF", "UMPC"}
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, "data", db & ".dat")), db)
        Next
        Assert.True(HasTable("UMPConfig", "Configuration"))
        For Each t In {"Headers", "Filtered", "Favorites"}
            Assert.True(HasTable("UMPData", t), t)
        Next
        For Each t In {"Newsgroups", "UpdateLog"}
            Assert.True(HasTable("UMPParts", t), t)
        Next
    End Sub

End Class
