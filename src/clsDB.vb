' Wraps OLE DB access to password-protected Jet databases. OpenDB returns an open connection,
' which the caller passes to GetDataFromSql for queries or to UpdateData for changes, and then
' hands to CloseDB. The other methods catch their own errors, write a line to DBLog.log through
' clsLog, and report failure by returning Nothing or False instead of throwing.
Imports System.Data.OleDb

Public Class clsDB

    '------------------------------------------------------
    ' Open
    '------------------------------------------------------
    Public Shared Function OpenDB(ByVal gPath As String, Optional ByVal Mail As Boolean = False) As OleDb.OleDbConnection
        Dim Cn As New System.Data.OleDb.OleDbConnection
        Dim user As String = "Admin"
        Dim pass As String = "<DB_PASSWORD>"
        ' gPath is joined without a separator, so it must end with a backslash; for example,
        ' C:\App\ gives C:\App\B_db\B6ProDB.mdb.
        Dim DBPath As String = gPath + "B_db\B6ProDB.mdb"

        Try
            ' Mail switches to the second database in the same folder; nothing else in the
            ' connection string changes.
            If Mail Then
                DBPath = gPath + "B_db\B6ProMailDB.mdb"
            End If

            Dim CnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;"
            CnString += "Data Source=" + DBPath + ";"
            CnString += "Jet OLEDB:Database Password=" + pass

            Cn.ConnectionString = CnString
            Cn.Open()

            Return Cn

        Catch ex As Exception
            Dim myLog As clsLog = Nothing
            Try
                myLog = New clsLog("DBLog.log")
                myLog.WriteLog("【OpenDB】" + ex.Message)
            Catch
            Finally
                If myLog IsNot Nothing Then
                    myLog.Dispose()
                    myLog = Nothing
                End If
            End Try
            Cn.Dispose()
            Return Nothing
        End Try
    End Function

    '------------------------------------------------------
    ' Close
    '------------------------------------------------------
    Public Shared Function CloseDB(ByVal Cn As System.Data.OleDb.OleDbConnection) As Boolean
        ' Close the connection.
        Cn.Close()
        Cn.Dispose()
        ' The result is always True; this method has no error handling, so an exception from Close
        ' reaches the caller.
        Return True
    End Function

    '------------------------------------------------------
    ' とりあえずSqlを発行
    '------------------------------------------------------
    Public Shared Function GetDataFromSql(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal strSql As String, Optional ByVal Trans As System.Data.OleDb.OleDbTransaction = Nothing) As DataTable

        Dim dtwk As New DataTable

        Try

            ' A transaction passed in must belong to Cn; when Cn has a pending transaction, OLE DB
            ' commands must be given it or they fail to run.
            Using Cmd As New OleDb.OleDbCommand(strSql, Cn, Trans)
                Using Da As New OleDb.OleDbDataAdapter(Cmd)
                    Da.Fill(dtwk)
                End Using
            End Using
            Return dtwk
        Catch ex As Exception
            Dim myLog As clsLog = Nothing
            Try
                myLog = New clsLog("DBLog.log")
                myLog.WriteLog("【GetDataFromSql】" + ex.Message)
            Catch
            Finally
                If myLog IsNot Nothing Then
                    myLog.Dispose()
                    myLog = Nothing
                End If
            End Try

            ' A failed query returns Nothing rather than an empty table, so callers can tell an
            ' error from zero rows.
            dtwk.Dispose()
            dtwk = Nothing
            Return Nothing
        Finally
        End Try
    End Function


    '------------------------------------------------------
    ' とりあえずsql発行によるUPDATE
    '------------------------------------------------------
    Public Shared Function UpdateData(ByVal Cn As System.Data.OleDb.OleDbConnection, ByVal strSql As String, Optional ByVal Trans As System.Data.OleDb.OleDbTransaction = Nothing, Optional ByVal AllDel As Boolean = False) As Boolean
        Dim wki As Integer
        Try

            ' Execute INSERT, UPDATE, or DELETE command.
            Using Cmd As New OleDbCommand(strSql, Cn, Trans)
                wki = Cmd.ExecuteNonQuery
            End Using

            ' AllDel makes any run that does not throw count as success; otherwise at least one
            ' affected row is needed, so an UPDATE matching no rows gives wki = 0 and returns
            ' False, the same as an error.
            If AllDel Then
                Return True
            ElseIf wki > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Dim myLog As clsLog = Nothing
            Try
                myLog = New clsLog("DBLog.log")
                ' The SQL text is added to the log entry so the failing statement can be found.
                myLog.WriteLog("【UpdateData】" + ex.Message & "[" & strSql & "]")
            Catch
            Finally
                If myLog IsNot Nothing Then
                    myLog.Dispose()
                    myLog = Nothing
                End If
            End Try
            Return False
        End Try
    End Function

End Class
