' Builds the search form's checkbox lists from database master tables and handles the saved window
' layout, grid layout and saved condition sets. The list builders read tables through clsDB and
' add DataCheckBox controls to flow panels. Each line checkbox and its station checkboxes share
' one panel, and CheckedAll and CheckedChild keep them in step through the shared FromChild flag.
' Switching the type radio buttons clears the results and conditions, then rebuilds the
' type-dependent lists through sbChange. SetID holds the loaded or saved condition set, with -1
' meaning none; the save and restore buttons update it through cConditions.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmSearch
    Inherits Form

    ''' <summary>
    ''' 沿線・駅の選択肢を作成する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub setStation()
        ' The connection is opened before the Try, so a failure in OpenDB goes straight to the
        ' caller; once it is open, the Finally closes it whether or not building the lists
        ' succeeds.
        Dim adoCon As OleDbConnection = Nothing
        Dim rsRead As DataTable = Nothing
        adoCon = clsDB.OpenDB(_gPath, False)
        Try
            flpStation.AutoSize = True
            rsRead = clsDB.GetDataFromSql(adoCon, "SELECT * FROM 沿線マスタ ORDER BY 表示順位", Nothing)
            If Not rsRead Is Nothing Then
                For Each rowLine As DataRow In rsRead.Rows
                    Dim rs2Read As DataTable = Nothing
                    Try
                        ' One query runs per line row and fetches that line's stations in display
                        ' order; the line number is written into the SQL as the row value's text.
                        rs2Read = clsDB.GetDataFromSql(adoCon, "SELECT * FROM 駅名マスタ WHERE 沿線番号 = " & rowLine("沿線番号").ToString & " ORDER BY 表示順位", Nothing)
                        If Not rs2Read Is Nothing Then
                            ' Each line gets its own FlowLayoutPanel holding the line checkbox and
                            ' all its station checkboxes. CheckedAll and CheckedChild find a
                            ' group's members by scanning this shared parent, so every box of one
                            ' line must stay in this panel.
                            Dim flpLine As New FlowLayoutPanel
                            Dim chkLine As DataCheckBox

                            flpLine.Name = "flpLine" & rowLine("沿線番号").ToString
                            flpLine.AutoSize = True
                            flpLine.MinimumSize = New Size(723, 30)
                            flpLine.Margin = New Padding(0)
                            flpStation.Controls.Add(flpLine)
                            ' The flow break puts each line panel on its own row inside
                            ' flpStation.
                            flpStation.SetFlowBreak(flpLine, True)

                            chkLine = New DataCheckBox
                            chkLine.check_type = DataCheckBox.check_types.line
                            chkLine.Number = CInt(rowLine("沿線番号").ToString)
                            chkLine.CheckBox.Text = rowLine("沿線名").ToString
                            chkLine.Name = "chkLine" & rowLine("沿線番号").ToString
                            chkLine.Font = New Font("Arial", 12, FontStyle.Bold)
                            chkLine.ForeColor = Color.White
                            chkLine.BackColor = Color.DarkGreen
                            chkLine.MinimumSize = New Size(120, 30)
                            chkLine.AutoSize = False
                            chkLine.CheckBox.AutoSize = False
                            ' The line box spans the full 723-pixel panel width and has a flow
                            ' break, so its stations always start on the row below it and wrap
                            ' within the panel.
                            chkLine.Size = New Size(723, 30)
                            chkLine.DefaultColor = SystemColors.HighlightText
                            chkLine.SelectColor = Color.Plum
                            AddHandler chkLine.CheckBox.CheckedChanged, AddressOf CheckedAll
                            flpLine.Controls.Add(chkLine)
                            flpLine.SetFlowBreak(chkLine, True)

                            For Each rowStation As DataRow In rs2Read.Rows
                                Dim chkStation As DataCheckBox
                                chkStation = New DataCheckBox
                                chkStation.check_type = DataCheckBox.check_types.station
                                ' Station boxes carry the line number in Number, the same value as
                                ' their line box, and both handlers use this to match a station to
                                ' its line; Number2 holds the station number.
                                chkStation.Number = CInt(rowLine("沿線番号").ToString)
                                chkStation.Number2 = CInt(rowStation("駅番号").ToString)
                                chkStation.CheckBox.Text = rowStation("駅名").ToString
                                chkStation.Name = "chkStation" & rowStation("沿線番号").ToString & "-" & rowStation("駅番号").ToString
                                chkStation.MinimumSize = New Size(120, 17)
                                AddHandler chkStation.CheckBox.CheckedChanged, AddressOf CheckedChild
                                flpLine.Controls.Add(chkStation)
                            Next
                        End If
                    Catch ex As Exception
                        Throw ex
                    Finally
                        ' Each per-line table is disposed in its own Finally, so it is released
                        ' before the next line is queried, even when building that line fails.
                        If Not rs2Read Is Nothing Then
                            rs2Read.Dispose()
                            rs2Read = Nothing
                        End If
                    End Try
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            clsDB.CloseDB(adoCon)
            If Not rsRead Is Nothing Then
                rsRead.Dispose()
                rsRead = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Handles a click on a line checkbox by copying its new state to every box in the same panel
    ''' with the same Number. FromChild is True while CheckedChild itself is setting the line box,
    ''' and this test stops that change from being pushed back down onto the stations.
    ''' </summary>
    Private Sub CheckedAll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If FromChild = False Then
                'チェック状態を取得する
                Dim ck As DataCheckBox = CType(CType(sender, CheckBox).Parent, DataCheckBox)
                ' The state is read once before the loop. Checking each station fires
                ' CheckedChild, which sets this line box False while some stations are still
                ' unchecked and True again after the last one. Example: checking a line with three
                ' stations turns the line box off after the first station and back on after the
                ' third, while the loop keeps applying True throughout.
                Dim sta As Boolean = ck.CheckBox.Checked

                For Each ck2 As Control In ck.Parent.Controls
                    If TypeOf ck2 Is DataCheckBox Then
                        ' There is no check_type filter, so the line box itself matches too, but
                        ' assigning its current value raises no further CheckedChanged.
                        If CType(ck2, DataCheckBox).Number = ck.Number Then
                            CType(ck2, DataCheckBox).CheckBox.Checked = sta
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            '処理なし
        End Try
    End Sub
    ''' <summary>
    ''' Keeps a line checkbox in step with its stations: the line box ends up checked only when
    ''' every station with the same Number in the panel is checked.
    ''' </summary>
    Private Sub CheckedChild(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender is the inner CheckBox; its Parent is the DataCheckBox, whose own Parent is the
        ' line panel scanned below.
        Dim ck As DataCheckBox = CType(CType(sender, CheckBox).Parent, DataCheckBox)
        Dim cked As Boolean = ck.CheckBox.Checked
        Dim allcked As Boolean = True
        Try
            ' Checking a station may complete the line, so all its stations are inspected before
            ' deciding. Unchecking one always breaks the set, so the other branch skips the scan.
            If cked = True Then
                'チェックを入れた
                'グループの全てのコントロールを確認する
                For Each ck2 As Control In ck.Parent.Controls
                    If TypeOf ck2 Is DataCheckBox Then
                        '駅で且つ同じ沿線番号でチェックがあるかどうか
                        If CType(ck2, DataCheckBox).check_type = DataCheckBox.check_types.station And CType(ck2, DataCheckBox).Number = ck.Number Then
                            If CType(ck2, DataCheckBox).CheckBox.Checked = False Then
                                allcked = False
                                Exit For
                            End If
                        End If
                    End If
                Next

                'グループの全てのコントロールを再確認する
                For Each ck2 As Control In ck.Parent.Controls
                    '1つでも駅にチェックがなければ路線のチェックを外す
                    If TypeOf ck2 Is DataCheckBox Then
                        '沿線名で且つ同じ沿線番号のところ
                        If CType(ck2, DataCheckBox).check_type = DataCheckBox.check_types.line And CType(ck2, DataCheckBox).Number = ck.Number Then
                            'チェックする
                            FromChild = True
                            CType(ck2, DataCheckBox).CheckBox.Checked = allcked
                            FromChild = False
                            Exit For
                        End If
                    End If
                Next
            Else
                'チェックを外した
                '同じグループの沿線名を調査して外す
                For Each ck2 As Control In ck.Parent.Controls
                    If TypeOf ck2 Is DataCheckBox Then
                        '沿線名で且つ同じ沿線番号のところ
                        If CType(ck2, DataCheckBox).check_type = DataCheckBox.check_types.line And CType(ck2, DataCheckBox).Number = ck.Number Then
                            'チェックを外す
                            FromChild = True
                            ' This uses the same guard: the line box is unchecked without
                            ' CheckedAll copying False to the remaining stations.
                            CType(ck2, DataCheckBox).CheckBox.Checked = False
                            FromChild = False
                            Exit For
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            '処理なし
        End Try
    End Sub

    ''' <summary>
    ''' Adds one checkbox per row of the query below, in display order, with the row's number column
    ''' as Number and its text column as the label; these boxes get no change handler.
    ''' </summary>
    Private Sub setMadori()
        Dim adoCon As OleDbConnection = Nothing
        Dim rsRead As DataTable = Nothing
        adoCon = clsDB.OpenDB(_gPath, False)
        Try
            flpMadori.AutoSize = True
            rsRead = clsDB.GetDataFromSql(adoCon, "SELECT * FROM B_間取マスタ ORDER BY 表示順", Nothing)
            If Not rsRead Is Nothing Then
                For Each rowMadori As DataRow In rsRead.Rows
                    Dim chkMadori As DataCheckBox
                    chkMadori = New DataCheckBox
                    chkMadori.check_type = DataCheckBox.check_types.madori
                    ' CInt over the column text raises on an empty or non-numeric value, and the
                    ' Catch passes that exception to the caller after the Finally has closed the
                    ' connection and disposed the table.
                    chkMadori.Number = CInt(rowMadori("間取番号").ToString)
                    chkMadori.CheckBox.Text = rowMadori("間取").ToString
                    chkMadori.Name = "chkMadori" & rowMadori("間取番号").ToString
                    chkMadori.MinimumSize = New Size(40, 17)
                    flpMadori.Controls.Add(chkMadori)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            clsDB.CloseDB(adoCon)
            If Not rsRead Is Nothing Then
                rsRead.Dispose()
                rsRead = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds flpTokusen for the selected type. Existing boxes are cleared first, so repeated
    ''' calls from sbChange replace the list rather than append to it.
    ''' </summary>
    Private Sub setTokusen()
        Dim adoCon As OleDbConnection = Nothing
        Dim rsRead As DataTable = Nothing
        Dim SyubetsuNo As Integer = 0
        adoCon = clsDB.OpenDB(_gPath, False)
        Try
            flpStation.SuspendLayout()
            flpTokusen.AutoSize = True
            flpTokusen.Controls.Clear()

            ' Radio buttons 1 to 3 select flag 0 and buttons 4 and 5 select flag 1; any other
            ' state, including rbtnSyubetu6, gives -1.
            If rbtnSyubetu1.Checked = True Or rbtnSyubetu2.Checked = True Or rbtnSyubetu3.Checked Then
                SyubetsuNo = 0   'B
            ElseIf rbtnSyubetu4.Checked = True Or rbtnSyubetu5.Checked = True Then
                SyubetsuNo = 1   'D
            Else
                SyubetsuNo = -1
            End If
            ' With -1 no query runs and rsRead stays Nothing, so the loop is skipped and the
            ' cleared panel stays empty.
            If SyubetsuNo = -1 Then
                rsRead = Nothing
            Else
                rsRead = clsDB.GetDataFromSql(adoCon, "SELECT * FROM 特選マスタ WHERE 切替フラグ = " & SyubetsuNo & " ORDER BY 表示順番", Nothing)
            End If

            If Not rsRead Is Nothing Then
                For Each rowTokusen As DataRow In rsRead.Rows
                    Dim chkTokusen As DataCheckBox
                    chkTokusen = New DataCheckBox
                    chkTokusen.check_type = DataCheckBox.check_types.tokusen
                    ' Number holds the row ID and Number2 holds its display order.
                    chkTokusen.Number = CInt(rowTokusen("ID").ToString)
                    chkTokusen.Number2 = CInt(rowTokusen("表示順番").ToString)
                    chkTokusen.CheckBox.Text = rowTokusen("特選名称").ToString
                    chkTokusen.Name = "chkTokusen" & rowTokusen("ID").ToString
                    chkTokusen.MinimumSize = New Size(120, 17)
                    flpTokusen.Controls.Add(chkTokusen)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            clsDB.CloseDB(adoCon)
            If Not rsRead Is Nothing Then
                rsRead.Dispose()
                rsRead = Nothing
            End If
            flpStation.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Works like setTokusen, but each of buttons 1 to 5 selects its own type number from 0 to 4
    ''' for the query, and rbtnSyubetu6 gives -1 and an empty panel.
    ''' </summary>
    Private Sub setTokusyoku()
        Dim adoCon As OleDbConnection = Nothing
        Dim rsRead As DataTable = Nothing
        Dim SyubetsuNo As Integer = 0
        adoCon = clsDB.OpenDB(_gPath, False)
        Try
            ' Layout of the panel is suspended while it is cleared and refilled; the Finally
            ' resumes it even when the query fails.
            flpTokusyoku.SuspendLayout()
            flpTokusyoku.AutoSize = True
            flpTokusyoku.Controls.Clear()

            ' If no button is checked, no Case matches and SyubetsuNo keeps its initial 0.
            Select Case True
                Case rbtnSyubetu1.Checked
                    SyubetsuNo = 0
                Case rbtnSyubetu2.Checked
                    SyubetsuNo = 1
                Case rbtnSyubetu3.Checked
                    SyubetsuNo = 2
                Case rbtnSyubetu4.Checked
                    SyubetsuNo = 3
                Case rbtnSyubetu5.Checked
                    SyubetsuNo = 4
                Case rbtnSyubetu6.Checked
                    SyubetsuNo = -1
            End Select
            If SyubetsuNo = -1 Then
                rsRead = Nothing
            Else
                rsRead = clsDB.GetDataFromSql(adoCon, "SELECT * FROM 特色マスタ WHERE 種別番号 = " & SyubetsuNo & " ORDER BY 表示順番", Nothing)
            End If

            If Not rsRead Is Nothing Then
                For Each rowTokusyoku As DataRow In rsRead.Rows
                    Dim chkTokusyoku As DataCheckBox
                    chkTokusyoku = New DataCheckBox
                    chkTokusyoku.check_type = DataCheckBox.check_types.tokusyoku
                    chkTokusyoku.Number = CInt(rowTokusyoku("ID").ToString)
                    chkTokusyoku.Number2 = CInt(rowTokusyoku("表示順番").ToString)
                    chkTokusyoku.CheckBox.Text = rowTokusyoku("特色名称").ToString
                    chkTokusyoku.Name = "chkTokusyoku" & rowTokusyoku("ID").ToString
                    chkTokusyoku.MinimumSize = New Size(120, 17)
                    flpTokusyoku.Controls.Add(chkTokusyoku)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            clsDB.CloseDB(adoCon)
            If Not rsRead Is Nothing Then
                rsRead.Dispose()
                rsRead = Nothing
            End If
            flpTokusyoku.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' 保存された画面状態を読み込み、復元する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WindowSet()
        ' Every setting read here is a column of row 0 of the SearchFormState table, and any
        ' missing column is added with a default, so an absent or partial file still yields a full
        ' row. Any exception is swallowed, which leaves every setting after the failing step
        ' unapplied.
        Try

            If File.Exists(gPath & "SearchFormState.xml") Then
                DsSearchFormState.ReadXml(gPath & "SearchFormState.xml")
            Else
                DsSearchFormState.DataSetName = "WindowState"
            End If
            ' When no file existed, the table is created with the orientation column and one row,
            ' so Rows(0) exists for every later step.
            If DsSearchFormState.Tables(SearchFormState) Is Nothing Then
                Dim tbWindowSet As New DataTable
                tbWindowSet.TableName = SearchFormState
                tbWindowSet.Columns.Add("orientation", Type.GetType("System.String"))
                tbWindowSet.Rows.Add("True")
                DsSearchFormState.Tables.Add(tbWindowSet)
            End If
            If DsSearchFormState.Tables(SearchFormState).Columns("orientation") Is Nothing Then
                DsSearchFormState.Tables(SearchFormState).Columns.Add("orientation", Type.GetType("System.String"))
                DsSearchFormState.Tables(SearchFormState).Rows(0)("orientation") = "True"
            End If
            ' Orientation is stored as the text "True" or "False" and is parsed with CBool before
            ' ChangeSplitOrientation applies it.
            SplitOrientation = CBool(DsSearchFormState.Tables(SearchFormState).Rows(0)("orientation").ToString)
            ChangeSplitOrientation()

            If DsSearchFormState.Tables(SearchFormState).Columns("window_height") Is Nothing Then
                DsSearchFormState.Tables(SearchFormState).Columns.Add("window_height", Type.GetType("System.Int32"))
                DsSearchFormState.Tables(SearchFormState).Rows(0)("window_height") = 604
            End If
            ' The defaults are 604 high and 808 wide. WindowHeight and WindowWidth copy the size
            ' the form actually took, and the clamping below uses those values.
            Me.Height = CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("window_height"))
            WindowHeight = Me.Height

            If DsSearchFormState.Tables(SearchFormState).Columns("window_width") Is Nothing Then
                DsSearchFormState.Tables(SearchFormState).Columns.Add("window_width", Type.GetType("System.Int32"))
                DsSearchFormState.Tables(SearchFormState).Rows(0)("window_width") = 808
            End If
            Me.Width = CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("window_width"))
            WindowWidth = Me.Width

            Dim VirtualScreen As Rectangle = Screen.PrimaryScreen.Bounds
            ' A positive difference is the room left on the primary screen. Example: a 1080-high
            ' screen and a 604-high window leave 476, which gives a default top position of 238.
            Dim HeightDiff As Integer = VirtualScreen.Height - WindowHeight
            Dim WidthDiff As Integer = VirtualScreen.Width - WindowWidth
            ' A window taller than the screen is shrunk to the screen height and placed at the
            ' top, and no saved position is read.
            If HeightDiff < 0 Then
                Me.Height = VirtualScreen.Height
                WindowHeight = VirtualScreen.Height
                WindowPosH = 0
            Else
                If DsSearchFormState.Tables(SearchFormState).Columns("window_hpos") Is Nothing Then
                    DsSearchFormState.Tables(SearchFormState).Columns.Add("window_hpos", Type.GetType("System.Int32"))
                    DsSearchFormState.Tables(SearchFormState).Rows(0)("window_hpos") = HeightDiff / 2
                End If
                WindowPosH = CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("window_hpos"))
                ' A saved position is pulled back onto the screen. Example: a saved top of 600
                ' with a height of 604 on a 1080 screen reaches 1204, which is more than 1080, so
                ' the top becomes 476.
                If WindowPosH < 0 Then
                    WindowPosH = 0
                ElseIf (WindowPosH + WindowHeight) > VirtualScreen.Height Then
                    WindowPosH = VirtualScreen.Height - WindowHeight
                End If
            End If
            If WidthDiff < 0 Then
                Me.Width = VirtualScreen.Width
                WindowWidth = VirtualScreen.Width
                WindowPosW = 0
            Else
                If DsSearchFormState.Tables(SearchFormState).Columns("window_wpos") Is Nothing Then
                    DsSearchFormState.Tables(SearchFormState).Columns.Add("window_wpos", Type.GetType("System.Int32"))
                    DsSearchFormState.Tables(SearchFormState).Rows(0)("window_wpos") = WidthDiff / 2
                End If
                WindowPosW = CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("window_wpos"))
                If WindowPosW < 0 Then
                    WindowPosW = 0
                ElseIf (WindowPosW + WindowWidth) > VirtualScreen.Width Then
                    WindowPosW = VirtualScreen.Width - WindowWidth
                End If
            End If

            ' SetDesktopLocation takes x first, so the horizontal value WindowPosW comes before
            ' WindowPosH.
            Me.SetDesktopLocation(WindowPosW, WindowPosH)

            If DsSearchFormState.Tables(SearchFormState).Columns("window_state") Is Nothing Then
                DsSearchFormState.Tables(SearchFormState).Columns.Add("window_state", Type.GetType("System.Int32"))
                DsSearchFormState.Tables(SearchFormState).Rows(0)("window_state") = FormWindowState.Normal
            End If
            ' The window state is applied after size and location, so those become the normal
            ' bounds when the saved state is maximized or minimized.
            Me.WindowState = CType(CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("window_state")), FormWindowState)

            If DsSearchFormState.Tables(SearchFormState).Columns("panel_distance") Is Nothing Then
                DsSearchFormState.Tables(SearchFormState).Columns.Add("panel_distance", Type.GetType("System.Int32"))
                ' The default is the splitter's current distance, so a missing value leaves the
                ' split unchanged.
                DsSearchFormState.Tables(SearchFormState).Rows(0)("panel_distance") = SplitContainer.SplitterDistance
            End If
            SplitContainer.SplitterDistance = CInt(DsSearchFormState.Tables(SearchFormState).Rows(0)("panel_distance"))
            ' The grid layout is loaded into DsGridState separately; ColumnPosRest later replaces
            ' its tables with the live column layout.
            If File.Exists(gPath & "GridState.xml") Then
                DsGridState.ReadXml(gPath & "GridState.xml")
            Else
                DsGridState.DataSetName = GridState
            End If
        Catch
            '処理なし
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds DsGridState as a single ColumnPos table with one row per grdBukken column, holding
    ''' its name, display index and width. Any earlier tables, including one read by WindowSet, are
    ''' dropped first.
    ''' </summary>
    Private Sub ColumnPosRest()

        Try
            DsGridState.Tables.Clear()
            Dim tbColumns As New DataTable
            tbColumns.TableName = "ColumnPos"
            tbColumns.Columns.Add("Name", Type.GetType("System.String"))
            tbColumns.Columns.Add("Pos", Type.GetType("System.Int32"))
            tbColumns.Columns.Add("Width", Type.GetType("System.Int32"))
            For Each col As DataGridViewColumn In grdBukken.Columns
                tbColumns.Rows.Add(col.Name, col.DisplayIndex, col.Width)
            Next
            DsGridState.Tables.Add(tbColumns)
        Catch
            '処理なし
        End Try
    End Sub
    Private Sub grdBukken_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles grdBukken.ColumnDisplayIndexChanged
        ' Column moves made while Searching is True are not recorded, so only reorderings outside
        ' a search update DsGridState.
        If Searching = False Then
            ColumnPosRest()
        End If
    End Sub

    ''' <summary>
    ''' Sets each column's default cell alignment from its value type: numeric types right, Boolean
    ''' and DateTime centred, and strings and all other types left.
    ''' </summary>
    Private Sub GridAlignSet()
        Try
            For Each col As DataGridViewColumn In grdBukken.Columns
                Select Case col.ValueType.ToString
                    Case "System.Int16", "System.Int32", "System.Int64", _
                            "System.Double", "System.Single"
                        col.DefaultCellStyle.Alignment = _
                            DataGridViewContentAlignment.MiddleRight
                    Case "System.String"
                        col.DefaultCellStyle.Alignment = _
                            DataGridViewContentAlignment.MiddleLeft
                    Case "System.Boolean"
                        col.DefaultCellStyle.Alignment = _
                            DataGridViewContentAlignment.MiddleCenter
                    Case "System.DateTime"
                        col.DefaultCellStyle.Alignment = _
                            DataGridViewContentAlignment.MiddleCenter
                    Case Else
                        col.DefaultCellStyle.Alignment = _
                            DataGridViewContentAlignment.MiddleLeft
                End Select
            Next
        Catch

        End Try
    End Sub

    Private Sub flpStation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles flpStation.Resize

    End Sub

    Private Sub rbtnSyubetu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSyubetu1.CheckedChanged, _
                                                                                                            rbtnSyubetu2.CheckedChanged, rbtnSyubetu3.CheckedChanged, rbtnSyubetu4.CheckedChanged, rbtnSyubetu5.CheckedChanged, rbtnSyubetu6.CheckedChanged
        Try
            ' Each switch fires CheckedChanged on both the old and the new button; only the newly
            ' checked one passes this test, so the reset runs once per switch.
            If CType(sender, RadioButton).Checked Then
                ' While Loading is True, as during CondRestore, the result grid, SetID and the
                ' conditions are left alone and only Control_Activate runs.
                If Loading = False Then
                    Dim grd As DataTable = CType(grdBukken.DataSource, DataTable)
                    If grd Is Nothing = False Then
                        grd.Clear()
                        grd.Dispose()
                        grd = Nothing
                    End If
                    btnAdd.Visible = False
                    btnUpd.Visible = False
                    ' SetID -1 marks that no saved set is loaded, so a later btnUpd click falls
                    ' through to btnAdd_Click and asks for a name.
                    SetID = -1
                    cConditions.CondClear()
                    CondClear()
                    If CType(sender, RadioButton).Checked Then
                        sbChange()
                    End If
                End If
                Control_Activate()
            End If
        Catch ex As Exception
            MsgBox("種別切り替え時にエラーが発生しました。", MsgBoxStyle.Exclamation, "画面表示")
        End Try
    End Sub

    '2011.12.15追加
    ''' <summary>
    ''' 種別切り替え時の動作
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sbChange()
        Try
            ' WM_SETREDRAW 0 stops flpMain1 from painting while the type-dependent lists are
            ' rebuilt, and disabling the panel blocks input to half-built controls.
            SendMessage(flpMain1.Handle, WM_SETREDRAW, 0, 0)
            flpMain1.Enabled = False
            setCombo()
            ' setTokusen and setTokusyoku both read the type radio buttons to choose which rows to
            ' show.
            setTokusen()
            setTokusyoku()
        Catch ex As Exception
            Throw ex
        Finally
            flpMain1.Enabled = True
            ' Redraw is switched back on in the Finally so the panel never stays frozen after a
            ' failure; Refresh follows because turning redraw back on does not by itself repaint.
            SendMessage(flpMain1.Handle, WM_SETREDRAW, 1, 0)
            flpMain1.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current conditions as a new named set through cConditions.CondSave, which returns
    ''' the new set's ID or -1 on failure.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Using frmSavName As New frmNameUpdate
                Dim sbResult As DialogResult
                sbResult = frmSavName.ShowDialog
                If sbResult = Windows.Forms.DialogResult.OK Then
                    Dim intBukkenType As Integer = 0
                    Dim intResult As Integer = -1
                    ' The type codes are 0 to 4 for buttons 1 to 5 and 6 for rbtnSyubetu6; if no
                    ' button is checked the code stays 0.
                    Select Case True
                        Case rbtnSyubetu1.Checked
                            intBukkenType = 0
                        Case rbtnSyubetu2.Checked
                            intBukkenType = 1
                        Case rbtnSyubetu3.Checked
                            intBukkenType = 2
                        Case rbtnSyubetu4.Checked
                            intBukkenType = 3
                        Case rbtnSyubetu5.Checked
                            intBukkenType = 4
                        Case rbtnSyubetu6.Checked
                            intBukkenType = 6
                    End Select
                    Me.Cursor = Cursors.WaitCursor
                    intResult = cConditions.CondSave(intBukkenType, frmSavName.SetName)
                    If Not intResult = -1 Then
                        ' Keeping the returned ID makes later btnUpd clicks overwrite this set,
                        ' and the set's name is also shown in the title.
                        SetID = intResult
                        Me.Text = "物件検索[" & frmSavName.SetName & "]"
                        lblSuccess.Visible = True
                    Else
                        lblFailed.Visible = True
                    End If
                    Me.Cursor = Cursors.Default
                    ' tmSave is started after either outcome, once one of the result labels has
                    ' been shown.
                    tmSave.Start()
                End If
            End Using
        Catch ex As Exception
            MsgBox("新規保存中にエラーが発生しました。", MsgBoxStyle.Exclamation, "保存エラー")
        End Try
    End Sub
    ''' <summary>
    ''' 上書き保存ボタンの処理です。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpd.Click
        Try
            ' Overwrites the set held in SetID, using the same type codes as btnAdd_Click; when no
            ' set exists yet (-1), the click saves a new set instead.
            If Not SetID = -1 Then
                Dim intBukkenType As Integer = 0
                Dim intResult As Integer = -1
                Select Case True
                    Case rbtnSyubetu1.Checked
                        intBukkenType = 0
                    Case rbtnSyubetu2.Checked
                        intBukkenType = 1
                    Case rbtnSyubetu3.Checked
                        intBukkenType = 2
                    Case rbtnSyubetu4.Checked
                        intBukkenType = 3
                    Case rbtnSyubetu5.Checked
                        intBukkenType = 4
                    Case rbtnSyubetu6.Checked
                        intBukkenType = 6
                End Select
                Me.Cursor = Cursors.WaitCursor
                intResult = cConditions.CondUpdate(SetID, intBukkenType)
                If Not intResult = -1 Then
                    ' SetID takes the ID that CondUpdate returns.
                    SetID = intResult
                    lblSuccess.Visible = True
                Else
                    lblFailed.Visible = True
                End If
                Me.Cursor = Cursors.Default
                tmSave.Start()
            Else
                btnAdd_Click(btnAdd, e)
            End If
        Catch ex As Exception
            MsgBox("上書き保存中にエラーが発生しました。", MsgBoxStyle.Exclamation, "保存エラー")
        End Try

    End Sub

    ''' <summary>
    ''' 条件リスト（ID分類から命名された条件まで）を読み込み、表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            Using fConSet As New frmCondSet
                fConSet.gPath = _gPath
                fConSet.ShowDialog(Me)

                ' frmCondSet lists the saved sets, and only a Read result loads one, so closing
                ' the dialog any other way changes nothing.
                If fConSet.ResultType = frmCondSet.ResultTypes.Read Then
                    Me.Cursor = Cursors.WaitCursor
                    cConditions.Restore(fConSet.SetID)
                    ' Loading is True while CondRestore sets the controls, so
                    ' rbtnSyubetu_CheckedChanged does not clear the just-restored conditions and
                    ' reset SetID when the restored type changes the radio buttons.
                    Loading = True
                    CondRestore()
                    Loading = False
                    ' The restored conditions are searched on bwSearch in the background.
                    ' RunWorkerAsync raises if the worker is still busy; that lands in the Catch
                    ' below, which skips setting SetID and the title.
                    bwSearch.RunWorkerAsync(cConditions)

                    SetID = fConSet.SetID
                    Me.Text = "物件検索[" & fConSet.SetName & "]"
                    Me.Cursor = Cursors.Default
                End If
            End Using
        Catch ex As Exception
            MsgBox("条件リストの呼び出しまたは条件の復元に失敗しました。", MsgBoxStyle.Exclamation, "情報取得エラー")
        End Try
    End Sub


End Class
