''' <summary>frmCondSet, the list of saved condition sets, on two sets made in the database.</summary>
Public Class CondSetTests

    ''' <summary>
    ''' Builds the sample database and adds two sets: SetID 0 named B with one condition, and SetID
    ''' 1 named A's with two conditions (CondID 0 and 1). The copy test counts on set 1 bringing two
    ''' rows, and the delete test counts on set 0's single row being left.
    ''' </summary>
    Private Shared Function MakeSets() As String
        Dim gPath As String = MakeDb()
        ' The doubled quote is SQL's escape, so the stored name is A's, and the list, the rename
        ' and the copy all meet an apostrophe.
        Sqlite(gPath & "B_db/B6ProDB.mdb", "INSERT INTO SearchSet VALUES (0, 0, 'B', '', FALSE, 1), (1, 1, 'A''s', 'メモ', TRUE, 0);" &
               "INSERT INTO SearchConditions VALUES (1, 0, 5, '種別', 'syubetu', '', '', '1', '', ''), (1, 1, 7, '価格', 'price', '', '', '', '1000', '2000')," &
               "(0, 0, 5, '種別', 'syubetu', '', '', '0', '', '')")
        Return gPath
    End Function

    ''' <summary>
    ''' Shows the form and lets its load run before the grid is read, then makes row Row current,
    ''' because the menu actions work on the current row. The list puts A's at row 0 and B at row 1,
    ''' though A's has the higher SetID.
    ''' </summary>
    Private Shared Function Open(ByVal gPath As String, ByVal Row As Integer) As frmCondSet
        Dim f As New frmCondSet With {.gPath = gPath}
        f.Show()
        Application.DoEvents()
        Dim Grid As DataGridView = Ctl(Of DataGridView)(f, "grdSearchSet")
        Grid.CurrentCell = Grid.Rows(Row).Cells("SetName")
        Return f
    End Function

    ''' <summary>
    ''' Reads SetName from each grid row, in the order shown.
    ''' </summary>
    Private Shared Function Names(ByVal f As frmCondSet) As String()
        Return Ctl(Of DataGridView)(f, "grdSearchSet").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("SetName").Value.ToString).ToArray
    End Function

    ''' <summary>
    ''' Clicks a context menu item by its name, as choosing it with a right-click would.
    ''' </summary>
    Private Shared Sub Menu(ByVal f As frmCondSet, ByVal Item As String)
        Ctl(Of DataGridView)(f, "grdSearchSet").ContextMenuStrip.Items(Item).PerformClick()
    End Sub

    <Fact>
    Public Sub ListsTheSetsAndHandsBackTheOneDoubleClicked()
        Dim gPath As String = MakeSets()
        OnUI(Sub()
                 Dim f As frmCondSet = Open(gPath, 1)
                 Assert.Equal({"A's", "B"}, Names(f))
                 ' Of all the grid's columns, SetName is the only one visible.
                 Assert.Equal({"SetName"}, Ctl(Of DataGridView)(f, "grdSearchSet").Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name).ToArray)
                 Assert.Equal(frmCondSet.ResultTypes.None, f.ResultType)
                 ' Double-clicking row 1 picks B, so the form must report SetID 0 and name B with
                 ' ResultType Read, and close itself.
                 Raise(Ctl(Of DataGridView)(f, "grdSearchSet"), "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 1))
                 Assert.Equal(frmCondSet.ResultTypes.Read, f.ResultType)
                 Assert.Equal(0, f.SetID)
                 Assert.Equal("B", f.SetName)
                 Assert.True(f.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub RenameStoresAChangedName()
        Dim gPath As String = MakeSets()
        OnUI(Sub()
                 Dim f As frmCondSet = Open(gPath, 0)
                 ' The rename dialog opens on the current row's name. An empty name is refused and
                 ' the dialog stays open; the second try, with an apostrophe, is stored.
                 Answering(Sub() Menu(f, "tsmiName"),
                           Sub(d)
                               Dim Box As TextBox = Ctl(Of TextBox)(d, "txtSetName")
                               Assert.Equal("A's", Box.Text)
                               Box.Text = ""
                               Press(d, "保存")
                               Assert.True(d.Visible)
                               Box.Text = "新しい'名前"
                               Press(d, "保存")
                           End Sub)
                 ' The new name replaces the old one in the same row of the list and in the
                 ' database row for SetID 1.
                 Assert.Equal({"新しい'名前", "B"}, Names(f))
                 Assert.Equal("新しい'名前", Rows(gPath, "SELECT SetName FROM SearchSet WHERE SetID = 1")(0)(0))

                 ' An unchanged name is a cancel: the dialog says so and nothing is stored.
                 Using d As New frmNameUpdate With {.SetID = 1, .SetName = "同じ"}
                     Dim Result As DialogResult
                     Answering(Sub() Result = d.ShowDialog(), Sub(x) Press(x, "保存"))
                     Assert.Equal(DialogResult.Cancel, Result)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub CopyMakesANewSetWithAllItsConditions()
        Dim gPath As String = MakeSets()
        OnUI(Sub()
                 Dim f As frmCondSet = Open(gPath, 0)
                 ' Copying row 0 (A's, SetID 1) makes SetID 2, one past the highest, with the copy
                 ' prefix on its name, and the list selects the new row.
                 Menu(f, "tsmiCopy")
                 Assert.Equal({"A's", "B", "コピー～A's"}, Names(f))
                 Assert.True(Ctl(Of DataGridView)(f, "grdSearchSet").Rows(2).Selected)
                 ' The copy keeps the source's second value and its memo, stores False where the
                 ' source had TRUE, and takes 2 as its last value.
                 Assert.Equal({"2", "1", "コピー～A's", "メモ", "False", "2"}, Rows(gPath, "SELECT * FROM SearchSet WHERE SetID = 2")(0).ItemArray.Select(Function(x) x.ToString).ToArray)
                 ' Skip(1) drops SetID, so every other column of each condition must match the
                 ' source, in CondID order.
                 Dim Copied = Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 2 ORDER BY CondID").Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(1)))
                 Dim Source = Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 1 ORDER BY CondID").Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Skip(1)))
                 Assert.Equal(Source, Copied)
                 Assert.Equal(2, Copied.Count)

                 ' A condition left under the next SetID stops a row of the copy: none of it stays.
                 Sqlite(gPath & "B_db/B6ProDB.mdb", "INSERT INTO SearchConditions VALUES (3, 1, 5, '種別', 'syubetu', '', '', '4', '', '')")
                 Answering(Sub() Menu(f, "tsmiCopy"),
                           Sub(m)
                               Assert.Equal("条件コピーエラー", m.Text)
                               Press(m, "OK")
                           End Sub)
                 ' Neither the SearchSet row nor the first copied condition stays; only the row
                 ' put in by hand is left.
                 Assert.Empty(Rows(gPath, "SELECT * FROM SearchSet WHERE SetID = 3"))
                 Assert.Equal(1, Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 3").Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSetOnlyAfterYes()
        Dim gPath As String = MakeSets()
        OnUI(Sub()
                 Dim f As frmCondSet = Open(gPath, 0)
                 ' Answering No leaves set 1 and both of its conditions.
                 Answering(Sub() Menu(f, "tsmiDelete"), Sub(m) Press(m, "No"))
                 Assert.Equal(2, Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 1").Count)
                 Answering(Sub() Menu(f, "tsmiDelete"),
                           Sub(m)
                               Assert.Equal("削除確認", m.Text)
                               Press(m, "Yes")
                           End Sub)
                 ' Yes removes A's from the list and set 1's conditions from the database, leaving
                 ' set 0's one condition.
                 Assert.Equal({"B"}, Names(f))
                 Assert.Empty(Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 1"))
                 Assert.Equal(1, Rows(gPath, "SELECT * FROM SearchConditions").Count)
             End Sub)
    End Sub

End Class
