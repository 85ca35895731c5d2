' Lists the rows of the SearchSet table in a grid, showing only the SetName column, and lets the
' user read, rename, copy or delete a set. SearchSet() rebinds the grid in SortNo order; the load
' handler calls it first, and the copy and delete handlers call it again after their commit. Every
' database call gets a fresh connection from clsDB.OpenDB using gPath, so gPath must be set before
' the form loads. Reading a row stores its SetID and SetName and sets ResultType to Read before
' closing, so the caller checks those three properties after the form closes. Copy and delete each
' run in one transaction over SearchSet and SearchConditions, and every handler's errors end in a
' message box.
Imports System.Data.OleDb

Public Class frmCondSet

    ''' <summary>
    ''' Tells the caller how the dialog ended: None (-1) unless ReadToClose stored a selection, in
    ''' which case it is Read.
    ''' </summary>
    Public Enum ResultTypes
        None = -1
        Read
    End Enum

    ' ***********************************************************
    ' ***  変数定義
    ' ***********************************************************
    Private _gPath As String = ""
    ''' <summary>
    ''' Only ReadToClose changes this, so closing the form any other way leaves it None.
    ''' </summary>
    Private _ResultType As ResultTypes = ResultTypes.None
    ''' <summary>
    ''' Stays -1 until a row is read; ReadToClose sets this and _SetName together.
    ''' </summary>
    Private _SetID As Integer = -1
    Private _SetName As String = ""

    ' ***********************************************************
    ' ***  プロパティ定義
    ' ***********************************************************
    Public Property gPath() As String
        Get
            Return _gPath
        End Get
        Set(ByVal value As String)
            _gPath = value
        End Set
    End Property

    Public ReadOnly Property ResultType() As ResultTypes
        Get
            Return _ResultType
        End Get
    End Property

    Public ReadOnly Property SetID() As Integer
        Get
            Return _SetID
        End Get
    End Property

    Public ReadOnly Property SetName() As String
        Get
            Return _SetName
        End Get
    End Property

    ' ***********************************************************
    ' ***  画面オープン時処理
    ' ***********************************************************
    Private Sub frmCondSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure while loading the list shows a message but the form still opens.
        Try
            ' ***  検索条件一覧表示
            SearchSet()
        Catch ex As Exception
            MsgBox("画面表示中にエラーが発生しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "起動エラー")
        End Try
    End Sub

    ' ***********************************************************
    ' ***  検索条件一覧表示処理
    ' ***********************************************************
    Private Sub SearchSet()
        Dim db As OleDb.OleDbConnection = Nothing
        Dim dt As DataTable = Nothing

        ' ***  DB接続
        ' ***
        db = clsDB.OpenDB(_gPath, False)

        ' The connection is opened before the Try, so a failing OpenDB leaves nothing to close;
        ' once it is open, the Finally closes it on every path.
        Try

            ' ***  既読込データが存在する場合は破棄する
            ' ***
            If grdSearchSet.DataSource IsNot Nothing Then
                ' The old table is cleared and disposed before the new query, and the grid keeps
                ' it until DataSource is replaced below.
                dt = CType(grdSearchSet.DataSource, DataTable)
                dt.Clear()
                dt.Dispose()
                dt = Nothing
            End If

            ' ***  検索条件一覧データの読込
            ' ***
            dt = clsDB.GetDataFromSql(db, "SELECT * FROM SearchSet ORDER BY SortNo ASC", Nothing)
            ' A Nothing result leaves the grid and its column settings as they were.
            If dt IsNot Nothing Then

                ' ***  グリッド表示
                ' ***
                grdSearchSet.DataSource = dt

                ' ***  表示のための各種設定
                ' ***
                For Each col As DataGridViewColumn In grdSearchSet.Columns
                    ' SELECT * binds every column, so SetID, Syubetu, SetComment and ShowHP stay
                    ' readable through the row cells while hidden; the other handlers read them by
                    ' name.
                    If col.Name = "SetName" Then

                        ' ***  画面には、名称のみ表示
                        ' ***  自動サイズは、フォームの幅により名称が切れない幅に設定
                        col.Visible = True
                        ' Fill makes the one visible column take the grid's whole remaining width.
                        col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                    Else

                        ' ***  名称以外は、画面に表示しない
                        ' ***
                        col.Visible = False

                    End If
                Next

            End If

        Catch ex As Exception
            ' Rethrown after the Finally closes the connection, so the calling handler's Catch
            ' reports it.
            Throw ex
        Finally

            ' ***  DB切断
            ' ***
            If db IsNot Nothing Then clsDB.CloseDB(db)

        End Try
    End Sub

    ' ***********************************************************
    ' ***  検索条件一覧対象選択処理
    ' ***********************************************************
    Private Sub TargetSelect(ByVal id As Integer)
        ' Finds the first row whose SetID equals id, selects only that row and scrolls it into
        ' view.
        Try
            For Each row As DataGridViewRow In grdSearchSet.Rows
                ' The cell text is converted to Double before comparing, e.g. "12" gives 12.0,
                ' which equals id 12.
                If CDbl(row.Cells("SetID").Value.ToString) = id Then
                    grdSearchSet.ClearSelection()   ' ***  選択状態を解除する
                    row.Selected = True     ' ***  対象を選択状態にする
                    grdSearchSet.FirstDisplayedScrollingRowIndex = row.Index    ' ***  対象が見える位置にスクロール
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any error ends the search without a message, so a failed highlight after a copy
            ' never shows the copy error.
            Exit Sub
        End Try
    End Sub

    ' ***********************************************************
    ' ***  一覧ダブルクリック時処理
    ' ***********************************************************
    Private Sub grdSearchSet_CellDoubleClick(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles grdSearchSet.CellDoubleClick
        ' ***  読込と同じ処理とする
        ReadToClose()
    End Sub

    ' ***********************************************************
    ' ***  読込押下時処理
    ' ***********************************************************
    Private Sub tsmiRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRead.Click
        ' ***  読込
        ReadToClose()
    End Sub

    ' ***********************************************************
    ' ***  読込押下時処理
    ' ***********************************************************
    Private Sub ReadToClose()
        ' ***  読込
        If grdSearchSet.SelectedCells IsNot Nothing AndAlso grdSearchSet.SelectedCells.Count > 0 Then

            ' ***  選択情報設定
            ' ***
            _SetID = CInt(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetID").Value.ToString)
            ' Both values come from the row of the first entry in SelectedCells.
            _SetName = grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetName").Value.ToString

            ' ***  戻り値を設定し、
            ' ***  画面を閉じる
            _ResultType = ResultTypes.Read
            ' Read is set before closing so the caller can tell a chosen set from a plain close;
            ' with no selected cell nothing is stored and the form stays open.
            Me.Close()

        End If
    End Sub

    ' ***********************************************************
    ' ***  名称変更押下時処理
    ' ***********************************************************
    Private Sub tsmiName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiName.Click
        ' The database and grid change only when frmNameUpdate returns OK, which it does only for
        ' a nonempty changed name.
        Try
            ' ***  名称変更
            If grdSearchSet.SelectedCells IsNot Nothing Then
                ' Using disposes the dialog only after its SetName has been read back.
                Using frmF As New frmNameUpdate
                    ' ***  選択情報設定
                    ' ***
                    frmF.SetID = CInt(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetID").Value.ToString)
                    frmF.SetName = grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetName").Value.ToString

                    ' ***  名称変更名入力画面表示
                    If frmF.ShowDialog = DialogResult.OK Then

                        ' ***  名称変更内容をDBに保存
                        Dim db As OleDb.OleDbConnection = Nothing
                        ' The rename uses its own connection with no transaction; the single
                        ' UPDATE is the whole change, and single quotes in the name are doubled to
                        ' stay inside the SQL literal.
                        db = clsDB.OpenDB(_gPath, False)

                        Try
                            ' ***  変更名称でのデータ更新
                            If clsDB.UpdateData(db, "UPDATE SearchSet SET SetName = '" & Replace(frmF.SetName, "'", "''") & "' WHERE SetID = " & frmF.SetID, Nothing, False) = False Then
                                ' A False result is treated like an error, so the grid cell is
                                ' changed only after the database took the new name.
                                Throw New Exception("UPDATE SearchSet")
                            End If
                        Catch ex As Exception
                            Throw ex
                        Finally
                            ' Runs even when the update fails, and the exception then skips the
                            ' grid update below.
                            clsDB.CloseDB(db)
                        End Try

                        ' ***  一覧表示も更新
                        grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetName").Value = frmF.SetName

                    End If
                End Using
            End If
        Catch ex As Exception
            ' One message covers both a failure showing the dialog and a failed save.
            MsgBox("名称変更画面の表示または変更名称の保存に失敗しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "名称変更エラー")
        End Try
    End Sub

    ' ***********************************************************
    ' ***  コピー押下時処理
    ' ***********************************************************
    Private Sub tsmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCopy.Click
        ' Copies the selected set as a new SearchSet row plus a copy of each of its
        ' SearchConditions rows, all inside one transaction.
        Try
            If grdSearchSet.SelectedCells IsNot Nothing Then
                ' All five source values come from hidden cells of the selected row before the
                ' connection opens; a value that fails CInt or CBool throws and ends in the outer
                ' message.
                Dim sId As Integer = CInt(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetID").Value.ToString)
                Dim sKbn As Integer = CInt(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("Syubetu").Value.ToString)
                Dim sNm As String = grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetName").Value.ToString
                Dim sCm As String = grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetComment").Value.ToString
                Dim sHp As Boolean = CBool(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("ShowHP").Value.ToString)

                Dim db As OleDb.OleDbConnection = Nothing
                Dim trn As OleDb.OleDbTransaction = Nothing
                Dim dt As DataTable = Nothing
                Dim sql As String = ""
                Dim dId As Integer = 0
                db = clsDB.OpenDB(_gPath, False)
                ' The transaction is passed to every query and update below so they commit or roll
                ' back together.
                trn = db.BeginTransaction()
                Try
                    ' ***  コピー異動SetID取得
                    ' ***
                    sql = "SELECT MAX(SetID) AS MAX_ID FROM SearchSet"
                    dt = clsDB.GetDataFromSql(db, sql, trn)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        ' The new id is MAX(SetID)+1, e.g. a maximum of 7 gives 8; on an empty
                        ' table MAX is null, its text is empty, and the id starts at 0.
                        If dt.Rows(0).Item(0).ToString <> "" Then
                            dId = CInt(dt.Rows(0).Item(0).ToString) + 1
                        Else
                            dId = 0
                        End If
                        ' Freed here because dt is reused for the conditions query.
                        dt.Clear() : dt.Dispose() : dt = Nothing
                    Else
                        dId = 0
                    End If

                    ' ***  元のSearchSet内容で異動先のデータを新規作成
                    ' ***
                    sql = "INSERT INTO SearchSet VALUES (" & _
                            dId & ", " & _
                            sKbn & ", " & _
                            "'コピー～" & Replace(sNm, "'", "''") & "', " & _
                            "'" & Replace(sCm, "'", "''") & "', " & _
                            "False, " & _
                            dId & _
                            ")"
                    ' The SearchSet values are positional: id, Syubetu, the source name with a
                    ' fixed prefix, comment, ShowHP always False, and SortNo equal to the new id.
                    ' A False result fails the copy, and the Catch below rolls back.
                    If clsDB.UpdateData(db, sql, trn, False) = False Then
                        ' The failing SQL text becomes the exception message.
                        Throw New Exception(sql)
                    Else

                        ' ***  元のSearchConditions内容でコピーデータを作成
                        ' ***
                        sql = "SELECT * FROM SearchConditions WHERE SetID = " & sId & " ORDER BY CondID ASC"
                        ' The source conditions are read in CondID order within the same
                        ' transaction.
                        dt = clsDB.GetDataFromSql(db, sql, trn)
                        ' A set with no conditions is still copied as its SearchSet row alone.
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            ' Each copy keeps columns 1 and 2 unquoted and columns 3 to 9 as
                            ' quoted text, replacing only column 0 with the new id; VALUES is
                            ' positional, so this follows the table's column order.
                            For Each row As DataRow In dt.Rows
                                ' ***  コピー作成
                                sql = "INSERT INTO SearchConditions VALUES (" & _
                                        dId & ", " & _
                                        row(1).ToString & ", " & _
                                        row(2).ToString & ", " & _
                                        "'" & Replace(row(3).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(4).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(5).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(6).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(7).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(8).ToString, "'", "''") & "', " & _
                                        "'" & Replace(row(9).ToString, "'", "''") & "'" & _
                                        ")"
                                ' A condition that isn't copied fails the whole copy.
                                If clsDB.UpdateData(db, sql, trn, False) = False Then Throw New Exception(sql)
                            Next
                        End If

                    End If

                    ' ***  正常終了
                    trn.Commit()

                    ' ***  検索条件一覧再表示
                    ' ***  コピーした検索条件を選択状態にする
                    SearchSet()
                    ' After commit the list is reloaded and the new set is highlighted by its id.
                    TargetSelect(dId)

                Catch ex As Exception
                    ' Undoes the SearchSet insert and any conditions already copied.
                    trn.Rollback()
                    Throw ex        ' ***  エラーは下へ
                Finally
                    ' Closes the connection whether the copy committed or rolled back.
                    clsDB.CloseDB(db)
                End Try
            End If
        Catch ex As Exception
            ' Errors from reading the cells, the inserts or the reload all end here.
            MsgBox("コピーの作成中にエラーが発生しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "条件コピーエラー")
        End Try
    End Sub

    ' ***********************************************************
    ' ***  削除押下時処理
    ' ***********************************************************
    Private Sub tsmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDelete.Click
        ' Nothing changes unless the user answers Yes to the confirmation.
        Try
            If grdSearchSet.SelectedCells IsNot Nothing Then
                If MsgBox("選択されている検索条件を削除します。" & vbCrLf & _
                          "よろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "削除確認") = MsgBoxResult.Yes Then

                    ' The id is read only after confirmation and before the connection opens.
                    Dim sId As Integer = CInt(grdSearchSet.Rows(grdSearchSet.SelectedCells(0).RowIndex).Cells("SetID").Value.ToString)

                    Dim db As OleDb.OleDbConnection = Nothing
                    Dim trn As OleDb.OleDbTransaction = Nothing
                    Dim sql As String = ""
                    db = clsDB.OpenDB(_gPath, False)
                    ' Both deletes share this transaction, so either both take effect or neither
                    ' does.
                    trn = db.BeginTransaction()
                    Try
                        ' ***  SearchConditions削除
                        ' ***
                        sql = "DELETE FROM SearchConditions WHERE SetID = " & sId
                        ' Conditions for the set are removed first, then the set row itself. A set
                        ' may have no conditions, so only an error counts as a failure.
                        If clsDB.UpdateData(db, sql, trn, True) = False Then Throw New Exception(sql)

                        ' ***  SearchSet削除
                        ' ***
                        sql = "DELETE FROM SearchSet WHERE SetID = " & sId
                        If clsDB.UpdateData(db, sql, trn, True) = False Then Throw New Exception(sql)

                        ' ***  正常終了
                        trn.Commit()

                        ' ***  検索条件一覧再表示
                        SearchSet()

                    Catch ex As Exception
                        ' A failure in either delete rolls back both, leaving the set and its
                        ' conditions as they were.
                        trn.Rollback()
                        Throw ex        ' ***  エラーは下へ
                    Finally
                        ' Closes the connection whether the delete committed or rolled back.
                        clsDB.CloseDB(db)
                    End Try
                End If
            End If
        Catch ex As Exception
            MsgBox("条件の削除中にエラーが発生しました。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "条件削除エラー")
        End Try
    End Sub


End Class
