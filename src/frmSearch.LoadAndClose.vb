' Fills the search form's choices from database master tables when it opens, and saves its window
' and grid layout when it closes. On load, frmSearch_Load passes gPath to cConditions, hides some
' controls in HP mode, then runs the setup routines and clears Loading. setSyubetu must run before
' setCombo, because setCombo picks rank lists from whichever type button is checked, and it fills
' the fixed combos only while Loading is True. ResizeEnd keeps the size and position fields
' current, and FormClosing writes them to SearchFormState.xml and the column layout to
' GridState.xml. Closing also stores the checked type in LoadSyubetu and copies LastSQL from
' cConditions for the caller.
Option Explicit On

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    '**************************************************************************
    'プロパティ
    '**************************************************************************
#Region "プロパティ定義"
    ''' <summary>
    ''' Used as a folder prefix: it is joined directly to the XML file names, so it must end with a
    ''' path separator. It is also the location passed to clsDB.OpenDB.
    ''' </summary>
    Public Property gPath() As String
        Set(ByVal value As String)
            _gPath = value
        End Set
        Get
            Return _gPath
        End Get
    End Property

    Public Property SearchMode() As SearchModes
        Set(ByVal value As SearchModes)
            _SearchMode = value
        End Set
        Get
            Return _SearchMode
        End Get
    End Property

    ''' <summary>
    ''' Holds 0 to 4 for type buttons 1 to 5. setSyubetu reads it on load and FormClosing writes it;
    ''' any other value leaves no button checked by setSyubetu.
    ''' </summary>
    Public Property LoadSyubetu() As Integer
        Set(ByVal value As Integer)
            _LoadSyubetu = value
        End Set
        Get
            Return _LoadSyubetu
        End Get
    End Property

    Public Property LastSQL() As String
        Set(ByVal value As String)
            _LastSQL = value
        End Set
        Get
            Return _LastSQL
        End Get
    End Property

#End Region

    '*************************************************************
    Private Sub frmSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            '閉じる時に検索中なら
            If bwSearch.IsBusy = True Then
                ' Stops the close while the background search runs and asks it to cancel, with
                ' FromClose marking where the cancel came from. The save steps below still run in
                ' this same call.
                e.Cancel = True
                Me.CancelType = CancelTypes.FromClose
                bwSearch.CancelAsync()
            End If
            'もろもろ設定を保存
            DsSearchFormState.Tables(SearchFormState).Rows(0)("orientation") = Me.SplitOrientation.ToString
            ' FormWindowState values are Normal 0, Minimized 1 and Maximized 2. A minimized form
            ' is stored as 0, so the next open never starts minimized.
            If Me.WindowState = FormWindowState.Minimized Then
                DsSearchFormState.Tables(SearchFormState).Rows(0)("window_state") = 0
            Else
                DsSearchFormState.Tables(SearchFormState).Rows(0)("window_state") = CInt(Me.WindowState)
            End If
            ' These fields are only updated in frmSearch_ResizeEnd, so they hold the last size and
            ' position captured after a resize or move.
            DsSearchFormState.Tables(SearchFormState).Rows(0)("window_height") = Me.WindowHeight
            DsSearchFormState.Tables(SearchFormState).Rows(0)("window_width") = Me.WindowWidth
            DsSearchFormState.Tables(SearchFormState).Rows(0)("window_hpos") = Me.WindowPosH
            DsSearchFormState.Tables(SearchFormState).Rows(0)("window_wpos") = Me.WindowPosW
            DsSearchFormState.Tables(SearchFormState).Rows(0)("panel_distance") = Me.SplitContainer.SplitterDistance
            DsSearchFormState.WriteXml(Me.gPath & "SearchFormState.xml")

            'グリッドの表示状態を保存
            If DsGridState.Tables("ColumnPos") IsNot Nothing Then
                DsGridState.Tables("ColumnPos").Clear()
                For Each col As DataGridViewColumn In Me.grdBukken.Columns
                    Console.Write(col.Name & ":" & col.DisplayIndex & ":" & col.ValueType.ToString & vbCrLf)
                    DsGridState.Tables("ColumnPos").Rows.Add(col.Name, col.DisplayIndex, col.Width)
                Next
                DsGridState.WriteXml(Me.gPath & "GridState.xml")
            End If

            '前回の種別を保存
            Select Case True
                Case rbtnSyubetu1.Checked
                    Me._LoadSyubetu = 0
                Case rbtnSyubetu2.Checked
                    Me._LoadSyubetu = 1
                Case rbtnSyubetu3.Checked
                    Me._LoadSyubetu = 2
                Case rbtnSyubetu4.Checked
                    Me._LoadSyubetu = 3
                Case rbtnSyubetu5.Checked
                    Me._LoadSyubetu = 4
            End Select

            '検索結果を返す
            Me._LastSQL = Me.cConditions.LastSQL

        Catch ex As Exception
            ' An exception skips every save step after the failing one. The close still goes ahead
            ' unless Cancel was already set above.
            MsgBox("終了中にエラーが発生しました。", MsgBoxStyle.Exclamation, "終了エラー")
        End Try

    End Sub

    '*************************************************************

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '送客営業で開いたら種別以外を消す
            Me.cConditions.gPath = Me._gPath
            ' HP mode hides type button 6 and four option check boxes.
            If Me._SearchMode = SearchModes.HP Then
                Me.rbtnSyubetu6.Visible = False
                Me.chkBunrui3.Visible = False
                Me.chkBunrui4.Visible = False
                Me.chkOption2.Visible = False
                Me.chkOption4.Visible = False
            End If

            '各種セットアップ
            Me.setSyubetu()     '種別
            Me.setStation()     '駅
            Me.setCombo()       'ランクがらみ
            Me.setMadori()      '間取り
            Me.setTokusen()     '特選
            Me.setTokusyoku()   '特色
            Me.WindowSet()

            ' From here on, setCombo refills only the type-dependent combos.
            Me.Loading = False


        Catch ex As Exception
            MsgBox("起動中にエラーが発生しました。", MsgBoxStyle.Exclamation, "起動エラー")
        End Try
    End Sub

    '*************************************************************
    Private Sub frmSearch_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd also fires after a move, so the location is captured too: Y is stored as PosH
        ' and X as PosW.
        Try
            Me.WindowHeight = Me.Height
            Me.WindowWidth = Me.Width
            Me.WindowPosH = Me.Location.Y
            Me.WindowPosW = Me.Location.X
        Catch ex As Exception
        End Try
    End Sub

    '*************************************************************

    Private Sub frmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                ' Only Shift alone moves backward; Ctrl+Shift+Enter counts as forward.
                Dim bForward As Boolean = e.Modifiers <> Keys.Shift
                Console.Write(Me.ActiveControl.Name)
                ' When focus is inside the split container, ActiveControl is the container itself.
                ' Its inner ActiveControl is used as the start point so focus moves on from the
                ' real field.
                If Me.ActiveControl Is Me.SplitContainer Then '<<選択されているコントロールがSplitContainer
                    Me.SelectNextControl(CType(Me.ActiveControl, SplitContainer).ActiveControl, bForward, True, True, True)
                Else
                    Me.SelectNextControl(Me.ActiveControl, bForward, True, True, True)
                End If
                e.Handled = True
            End If

        Catch ex As Exception

        End Try

    End Sub

#Region "内部処理関連"

    '種別をセット
    Private Sub setSyubetu()
        Dim cOleDB As OleDb.OleDbConnection = Nothing
        Dim ret As DataTable = Nothing
        ' Opened before Try and closed in Finally, so the connection is released even when filling
        ' fails.
        cOleDB = clsDB.OpenDB(Me._gPath, False)

        Try
            ret = clsDB.GetDataFromSql(cOleDB, "SELECT * FROM B_種別マスタ ORDER BY 種別番号", Nothing)
            ' Expects at least five rows ordered by 種別番号, with row 0 labelling button 1. Fewer
            ' rows throws, and the error goes to frmSearch_Load's message.
            If ret IsNot Nothing Then
                Me.rbtnSyubetu1.Text = ret.Rows(0)("種別").ToString
                Me.rbtnSyubetu2.Text = ret.Rows(1)("種別").ToString
                Me.rbtnSyubetu3.Text = ret.Rows(2)("種別").ToString
                Me.rbtnSyubetu4.Text = ret.Rows(3)("種別").ToString
                Me.rbtnSyubetu5.Text = ret.Rows(4)("種別").ToString
            End If

            Select Case Me._LoadSyubetu
                Case 0
                    Me.rbtnSyubetu1.Checked = True
                Case 1
                    Me.rbtnSyubetu2.Checked = True
                Case 2
                    Me.rbtnSyubetu3.Checked = True
                Case 3
                    Me.rbtnSyubetu4.Checked = True
                Case 4
                    Me.rbtnSyubetu5.Checked = True
            End Select

        Catch ex As Exception
            ' Passed up to frmSearch_Load, which shows the startup error.
            Throw ex
        Finally
            clsDB.CloseDB(cOleDB)
            If ret IsNot Nothing Then
                ret.Dispose()
                ret = Nothing
            End If
        End Try

    End Sub

    'ランク系をセット
    Private Sub setCombo()

        Dim cOleDB As OleDb.OleDbConnection = Nothing
        Dim flg As Integer = 0

        cOleDB = clsDB.OpenDB(Me._gPath, False)
        Try
            ' Only cmbSyumoku and cmbParking are cleared here. The other combos are filled once,
            ' while Loading is True, so later calls don't duplicate their items.
            Me.cmbSyumoku.Items.Clear()
            '項目
            Select Case True
                Case rbtnSyubetu1.Checked
                    ' Type buttons 1 to 5 map to 切替フラグ 6 to 10, for example button 3 gives 8.
                    ' Button 6 gives 99, the merged list. If no button is checked, flg stays 0,
                    ' the same list as cmbKubun.
                    flg = 6
                Case rbtnSyubetu2.Checked
                    flg = 7
                Case rbtnSyubetu3.Checked
                    flg = 8
                Case rbtnSyubetu4.Checked
                    flg = 9
                Case rbtnSyubetu5.Checked
                    flg = 10
                Case rbtnSyubetu6.Checked
                    flg = 99
            End Select
            setRank(Me.cmbSyumoku, flg, cOleDB)

            If Me.Loading Then
                setRank(Me.cmbKubun, 0, cOleDB)
            End If

            '駐車場
            Me.cmbParking.Items.Clear()
            ' Type 1 uses parking flag 15; every other type uses 16.
            If rbtnSyubetu1.Checked Then
                flg = 15
            Else
                flg = 16
            End If
            setRank(Me.cmbParking, flg, cOleDB)

            If Me.Loading Then
                setRank(Me.cmbKouzou, 18, cOleDB)
                setRank(Me.cmbHoukou, 17, cOleDB)
                setRank(Me.cmbESchool, 13, cOleDB)
                setRank(Me.cmbJSchool, 14, cOleDB)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            clsDB.CloseDB(cOleDB)
        End Try

    End Sub

    ''' <summary>
    ''' Appends to tar without clearing it, so callers clear it first where a refill is needed. The
    ''' blank item with value -1 always comes first, even when the query returns Nothing.
    ''' </summary>
    Private Sub setRank(ByVal tar As ComboBox, ByVal flg As Integer, ByVal Cn As OleDb.OleDbConnection)

        Dim ret As DataTable = Nothing
        If flg = 99 Then
            ' Each rank name under flags 6 to 10 appears once, with its smallest 番号 as the value.
            ' For example, a name with 番号 12 under flag 7 and 30 under flag 9 appears once with
            ' value 12, sorted by flag 7 and then by display order.
            ret = clsDB.GetDataFromSql(Cn, "SELECT MIN(番号) AS min番号, ランク名称 FROM ランクマスタ WHERE 切替フラグ = 6 OR 切替フラグ = 7 OR 切替フラグ = 8 OR 切替フラグ = 9 OR 切替フラグ = 10 GROUP BY ランク名称 ORDER BY MIN(切替フラグ) ASC, MIN(表示順位) ASC", Nothing)
        Else
            ' flg is an Integer, so it is joined into the SQL as a plain number.
            ret = clsDB.GetDataFromSql(Cn, "SELECT * FROM ランクマスタ WHERE 切替フラグ = " _
                                        & flg _
                                        & " ORDER BY 表示順位", Nothing)
        End If
        Try
            tar.Items.Add(New ItemData("", -1))
            If Not ret Is Nothing Then
                If flg = 99 Then
                    For Each row As DataRow In ret.Rows
                        tar.Items.Add(New ItemData(row("ランク名称").ToString, CInt(row("min番号").ToString)))
                    Next
                Else
                    For Each row As DataRow In ret.Rows
                        tar.Items.Add(New ItemData(row("ランク名称").ToString, CInt(row("番号").ToString)))
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The table is cleared and disposed whether filling succeeded or threw.
            If ret IsNot Nothing Then
                ret.Clear()
                ret.Dispose()
                ret = Nothing
            End If
        End Try
    End Sub

#End Region

End Class
