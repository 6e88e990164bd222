' Stands in for ADODB (Microsoft ActiveX Data Objects), whose Connection the program opens to give ADOX a catalog.
' The connection opens the same SQLite file as an OleDbConnection with that connection string (see OleDb.vb).
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    Public Class Connection

        Private ReadOnly db As New System.Data.OleDb.OleDbConnection

        Public Property ConnectionString As String

        Public Sub Open()
            db.ConnectionString = ConnectionString
            db.Open()
        End Sub

        Public Sub Close()
            db.Close()
        End Sub

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return db.Inner
            End Get
        End Property

    End Class

End Namespace
