' STAND-IN: a small replacement for the System.Data.OleDb classes that this library calls, for
' hosts where Jet OLE DB can't be had (Mono's OleDb throws NotImplementedException). It is
' compiled into cSearchForm only where the OS isn't Windows, and hands the work on to SQLite
' through Mono.Data.Sqlite: the file that the connection string's Data Source names is opened as
' a SQLite database (backslashes read as path separators, the provider and password ignored), it
' fails like Jet when the file isn't there, runs the SQL as given, binds ? parameters in order and
' keeps transactions.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Cn As Mono.Data.Sqlite.SqliteConnection
        Public Property ConnectionString As String = ""

        Public Sub Open()
            Dim src As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                If part.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    src = part.Substring("Data Source=".Length).Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Cn = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & src & ";FailIfMissing=True")
            Cn.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Cn.BeginTransaction())
        End Function

        Public Sub Close()
            If Cn IsNot Nothing Then Cn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Cn IsNot Nothing Then Cn.Dispose()
            Cn = Nothing
        End Sub
    End Class

    Public Class OleDbTransaction
        Friend Tr As Mono.Data.Sqlite.SqliteTransaction

        Friend Sub New(ByVal Tr As Mono.Data.Sqlite.SqliteTransaction)
            Me.Tr = Tr
        End Sub

        Public Sub Commit()
            Tr.Commit()
        End Sub

        Public Sub Rollback()
            Tr.Rollback()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend Cmd As Mono.Data.Sqlite.SqliteCommand
        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Sub New(ByVal Sql As String, ByVal Cn As OleDbConnection, Optional ByVal Trans As OleDbTransaction = Nothing)
            Cmd = New Mono.Data.Sqlite.SqliteCommand(Sql, Cn.Cn, If(Trans Is Nothing, Nothing, Trans.Tr))
            Parameters = New OleDbParameterCollection(Cmd)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Cmd.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Cmd.Dispose()
        End Sub
    End Class

    ''' <summary>Like OLE DB, the names are ignored: the values bind to the ? marks in order.</summary>
    Public Class OleDbParameterCollection
        Private Cmd As Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal Cmd As Mono.Data.Sqlite.SqliteCommand)
            Me.Cmd = Cmd
        End Sub

        Public Sub AddWithValue(ByVal Name As String, ByVal Value As Object)
            Cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = Value})
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private Da As Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New(ByVal Cmd As OleDbCommand)
            Da = New Mono.Data.Sqlite.SqliteDataAdapter(Cmd.Cmd)
        End Sub

        Public Function Fill(ByVal Dt As DataTable) As Integer
            Return Da.Fill(Dt)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Da.Dispose()
        End Sub
    End Class

End Namespace
