''' <summary>clsDB, clsLog and the DataCheckBox control, as the forms use them.</summary>
Public Class HelperClassTests

    ''' <summary>The head of DBLog.log, where clsDB writes its failures newest first.</summary>
    Private Shared Function LastDBLog() As String
        ' The asserts look only for a short tag and short SQL, and these fall within the first 150
        ' characters of the newest entry.
        Using Log As New clsLog("DBLog.log")
            Return Left(Log.LogText, 150)
        End Using
    End Function

    <Fact>
    Public Sub OpenDBOpensTheMainOrTheMailFileAndLogsAMissingOne()
        Dim gPath As String = MakeDb()
        ' Creates a mail database beside the main one, holding one row, so that OpenDB with True
        ' has a file to open.
        Sqlite(gPath & "B_db/B6ProMailDB.mdb", "CREATE TABLE mail (id INTEGER); INSERT INTO mail VALUES (7)")
        Dim Main = clsDB.OpenDB(gPath)
        Assert.Equal(12, clsDB.GetDataFromSql(Main, "SELECT * FROM bukken").Rows.Count)
        ' The mail table exists only in the mail file, so this query fails on the main file and
        ' GetDataFromSql answers Nothing instead of throwing.
        Assert.Null(clsDB.GetDataFromSql(Main, "SELECT * FROM mail"))
        Assert.True(clsDB.CloseDB(Main))
        Dim Mail = clsDB.OpenDB(gPath, True)
        ' SQLite INTEGER values come back as Long, so the expected 7 is written 7L.
        Assert.Equal(7L, clsDB.GetDataFromSql(Mail, "SELECT * FROM mail").Rows(0)(0))
        clsDB.CloseDB(Mail)

        ' There is no B_db file under this folder, so OpenDB returns Nothing and logs an entry
        ' tagged 【OpenDB】.
        Assert.Null(clsDB.OpenDB(gPath & "missing/"))
        Assert.Contains("【OpenDB】", LastDBLog())
    End Sub

    <Fact>
    Public Sub GetDataFromSqlAndUpdateDataReportFailuresAsTheirCallersExpect()
        Dim gPath As String = MakeDb()
        Dim Cn = clsDB.OpenDB(gPath)
        Try
            Assert.Empty(clsDB.GetDataFromSql(Cn, "SELECT * FROM bukken WHERE bukken_no = 99").Rows)
            Assert.Null(clsDB.GetDataFromSql(Cn, "SELECT * FROM nothing"))
            Assert.Contains("【GetDataFromSql】", LastDBLog())

            ' The sample has no SearchSet rows, so this DELETE changes none. With three arguments,
            ' zero changed rows counts as failure; passing True as the fourth argument lets it
            ' count as success.
            Assert.False(clsDB.UpdateData(Cn, "DELETE FROM SearchSet"))
            Assert.True(clsDB.UpdateData(Cn, "DELETE FROM SearchSet", Nothing, True))
            Assert.True(clsDB.UpdateData(Cn, "UPDATE bukken SET price = 1 WHERE bukken_no = 1"))
            Assert.False(clsDB.UpdateData(Cn, "UPDATE nothing SET a = 1"))
            Assert.Contains("【UpdateData】", LastDBLog())
            ' The logged entry carries the failed SQL in square brackets.
            Assert.Contains("[UPDATE nothing SET a = 1]", LastDBLog())

            Dim Trn = Cn.BeginTransaction()
            ' Passing the same transaction to UpdateData and GetDataFromSql lets the read see the
            ' uncommitted delete. The rollback then brings back all 12 rows.
            Assert.True(clsDB.UpdateData(Cn, "DELETE FROM bukken", Trn))
            Assert.Empty(clsDB.GetDataFromSql(Cn, "SELECT * FROM bukken", Trn).Rows)
            Trn.Rollback()
            Assert.Equal(12, clsDB.GetDataFromSql(Cn, "SELECT * FROM bukken").Rows.Count)
        Finally
            clsDB.CloseDB(Cn)
        End Try
    End Sub

    <Fact>
    Public Sub TheLogKeepsTheNewestThousandEntriesFirst()
        ' The log sits in the program's folder.
        Dim Name As String = "cSearchForm-" & Guid.NewGuid.ToString("N") & ".log"
        ' A GUID in the name keeps this file apart from every other log in the program's folder.
        Dim LogPath As String = Path.Combine(Application.StartupPath, Name)
        Using Log As New clsLog(Name)
            For i As Integer = 1 To 1005
                Log.WriteLog("entry " & i)
            Next
            Log.WriteResult("result", False)
        End Using
        Dim Lines() As String = File.ReadAllText(LogPath, Text.Encoding.GetEncoding("shift_jis")).Split({vbCrLf}, StringSplitOptions.None)
        Assert.EndsWith(" entry 1005", Lines(0))
        Assert.EndsWith(" entry 7", Lines(998))
        Assert.EndsWith(" entry 6", Lines(999))
        Assert.Equal("result", Lines(1000))
        ' The text ends with a line break, so splitting leaves an empty last piece.
        Assert.Equal("", Lines(1001))

        ' Passing True as the second argument empties the file: LogText is empty and the file's
        ' length is 0.
        Using Log As New clsLog(Name, True)
            Assert.Equal("", Log.LogText)
        End Using
        Assert.Equal(0, New FileInfo(LogPath).Length)
        File.Delete(LogPath)
    End Sub

    <Fact>
    Public Sub ADataCheckBoxShowsItsFocusInItsTextColour()
        OnUI(Sub()
                 Dim Box As New DataCheckBox With {.SelectColor = Color.Plum, .DefaultColor = Color.Navy}
                 ' Focus entering the inner CheckBox turns its text SelectColor, and leaving turns
                 ' it back to DefaultColor.
                 Raise(Box.CheckBox, "OnEnter", EventArgs.Empty)
                 Assert.Equal(Color.Plum, Box.CheckBox.ForeColor)
                 Raise(Box.CheckBox, "OnLeave", EventArgs.Empty)
                 Assert.Equal(Color.Navy, Box.CheckBox.ForeColor)
             End Sub)
    End Sub

End Class
