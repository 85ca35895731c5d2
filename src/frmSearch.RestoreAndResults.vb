' Restores a saved set of search conditions into the form's input controls, clears them, formats
' the numeric boxes, switches the split layout, and runs the search and shows its results.
' CondRestore always calls CondClear first, then walks cConditions.Conditions and sets each
' control named by a condition's LocalName. bwSearch_DoWork calls Search on the conditions object
' on a worker thread. The results come back through the cConditions.SearchComplete event, which
' marshals to the UI thread before SearchComplete binds the grid and restores saved column
' positions. The numeric text boxes share one set of handlers: commas are stripped on Enter, key
' presses are limited to digits and nine characters, and thousands separators are put back on
' Leave.
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------------
    '条件復元
    '-------------------------------------------------------------------------------------------------------------
    Private Sub CondRestore()

        ' Errors are not shown here; they go back to the caller of CondRestore.
        Try

            ' Clearing first means any condition missing from cConditions.Conditions leaves its
            ' control blank instead of keeping its earlier value.
            CondClear()

            ' Each condition is routed by its LocalName, and names that match no Case are ignored.
            For Each RCond As clsConditions.Condition In cConditions.Conditions

                Select Case RCond.LocalName
                    Case "種別"
                        ' iValue values 0 to 4 select the first five radio buttons, and any other
                        ' value, such as 7 or -1, selects rbtnSyubetu6.
                        Select Case RCond.iValue
                            Case 0
                                rbtnSyubetu1.Checked = True
                            Case 1
                                rbtnSyubetu2.Checked = True
                            Case 2
                                rbtnSyubetu3.Checked = True
                            Case 3
                                rbtnSyubetu4.Checked = True
                            Case 4
                                rbtnSyubetu5.Checked = True
                            Case Else
                                rbtnSyubetu6.Checked = True
                        End Select

                        ' Loading is set to False only for the sbChange call and then put back to
                        ' its saved value, so sbChange sees Loading as False here and the caller's
                        ' Loading state is unchanged afterwards.
                        Dim ld As Boolean = Loading
                        Loading = False
                        sbChange()
                        Loading = ld

                    Case "物件分類"
                        ' sValue is read as four flag characters, one for each check box. "1"
                        ' checks a box and any other character unchecks it, so "1010" checks boxes
                        ' 1 and 3. sValue must have at least four characters.
                        Dim val As String = ""
                        For i = 0 To 3
                            val = RCond.sValue.Substring(i, 1)
                            Select Case i
                                Case 0
                                    If val = "1" Then chkBunrui1.Checked = True Else chkBunrui1.Checked = False
                                Case 1
                                    If val = "1" Then chkBunrui2.Checked = True Else chkBunrui2.Checked = False
                                Case 2
                                    If val = "1" Then chkBunrui3.Checked = True Else chkBunrui3.Checked = False
                                Case 3
                                    If val = "1" Then chkBunrui4.Checked = True Else chkBunrui4.Checked = False
                            End Select
                        Next
                    ' Uses the same four-character flag layout as 物件分類, mapped onto the four
                    ' option check boxes.
                    Case "公開オプション"
                        Dim val As String = ""
                        For i = 0 To 3
                            val = RCond.sValue.Substring(i, 1)
                            Select Case i
                                Case 0
                                    If val = "1" Then chkOption1.Checked = True Else chkOption1.Checked = False
                                Case 1
                                    If val = "1" Then chkOption2.Checked = True Else chkOption2.Checked = False
                                Case 2
                                    If val = "1" Then chkOption3.Checked = True Else chkOption3.Checked = False
                                Case 3
                                    If val = "1" Then chkOption4.Checked = True Else chkOption4.Checked = False
                            End Select
                        Next
                    Case "種目"
                        cmbSyumoku.Text = RCond.sValue
                    Case "区分"
                        cmbKubun.Text = RCond.sValue
                    Case "自社"
                        chkJisya.Checked = RCond.bValue
                    ' Lines and Stations are read as parallel lists. Entry i pairs a line number
                    ' with a station number, and the matching box has Number equal to the line and
                    ' Number2 equal to the station.
                    Case "沿線番号"
                        For i = 0 To RCond.Lines.Count - 1
                            Dim blnExists As Boolean = False
                            ' Station boxes sit one level down, inside FlowLayoutPanels within
                            ' flpStation. Controls of any other type at either level are skipped.
                            For Each cFlp As Control In flpStation.Controls
                                If TypeOf cFlp Is FlowLayoutPanel Then
                                    For Each cd As Control In cFlp.Controls
                                        If TypeOf cd Is DataCheckBox Then
                                            Dim cStation As DataCheckBox = CType(cd, DataCheckBox)
                                            If cStation.Number = RCond.Lines(i) And cStation.Number2 = RCond.Stations(i) Then
                                                cStation.CheckBox.Checked = True
                                                blnExists = True
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                                ' The inner Exit For only leaves the inner loop, so blnExists
                                ' stops the scan of the remaining panels once the pair is found.
                                ' Only the first matching box is checked.
                                If blnExists = True Then Exit For
                            Next
                        Next
                    Case "バス"
                        ' The travel-time fields use only ToValue. StringToIntegerToFormat turns
                        ' "15" into "15", turns "1500" into "1,500", and turns blank or
                        ' non-numeric text into "".
                        txtBus.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "徒歩"
                        txtWalk.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "車"
                        txtCar.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "住所1"
                        txtAddress.Text = RCond.sValue
                    Case "部屋数"
                        ' Range conditions fill a From/To pair, and each bound is formatted on its
                        ' own, so a blank bound leaves its box empty.
                        txtRoomCountF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtRoomCountT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "間取"
                        ' Layout entries are matched by the check box caption text, not by a
                        ' number. A string with no matching caption checks nothing.
                        For Each s As String In RCond.Madori
                            For Each cd As Control In flpMadori.Controls
                                If TypeOf cd Is DataCheckBox Then
                                    Dim cMad As DataCheckBox = CType(cd, DataCheckBox)
                                    If cMad.CheckBox.Text = s Then
                                        cMad.CheckBox.Checked = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    Case "価格"
                        txtPriceF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtPriceT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "坪単価"
                        txtTPriceF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtTPriceT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "年間収入"
                        txtIncomeF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtIncomeT.Text = StringToIntegerToFormat(RCond.ToValue)
                    ' This condition restores a combo choice together with a numeric range.
                    Case "現状・予想"
                        cmbInterest.Text = RCond.sValue
                        txtInterestF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtInterestT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "管理費"
                        txtAdminF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtAdminT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "修繕積立費"
                        txtRepairF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtRepairT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "駐車場"
                        cmbParking.Text = RCond.sValue
                        txtParkingF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtParkingT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "土地面積"
                        txtLandF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtLandT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "建物面積"
                        txtBuildF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtBuildT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "地上階"
                        txtFloorF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtFloorT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "評価点"
                        txtPointF.Text = StringToIntegerToFormat(RCond.FromValue)
                        txtPointT.Text = StringToIntegerToFormat(RCond.ToValue)
                    Case "建物構造"
                        cmbKouzou.Text = RCond.sValue
                    Case "方向"
                        cmbHoukou.Text = RCond.sValue
                    Case "西暦築年月"
                        ' iValue is formatted directly, so 2015 shows as "2,015". The "#,###"
                        ' pattern prints nothing for 0, which leaves the box empty.
                        txtConstYears.Text = Format(RCond.iValue, "#,###")
                    Case "登録日"
                        txtAddDate.Text = Format(RCond.iValue, "#,###")
                    Case "小学校区"
                        cmbESchool.Text = RCond.sValue
                    Case "中学校区"
                        cmbJSchool.Text = RCond.sValue
                    Case "物件名"
                        txtName.Text = RCond.sValue
                    Case "Webコメント"
                        txtWebComment.Text = RCond.sValue
                    Case "メモ"
                        txtMemo.Text = RCond.sValue
                    Case "特選コード"
                        ' Each ID is compared with DataCheckBox.Number in flpTokusen, and only the
                        ' first matching box is checked. IDs with no box are ignored.
                        For Each i As Integer In RCond.IDs
                            For Each cd As Control In flpTokusen.Controls
                                If TypeOf cd Is DataCheckBox Then
                                    Dim cTokusen As DataCheckBox = CType(cd, DataCheckBox)
                                    If cTokusen.Number = i Then
                                        cTokusen.CheckBox.Checked = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    Case "特色コード"
                        ' Works the same way as 特選コード but against the boxes in flpTokusyoku.
                        For Each i As Integer In RCond.IDs
                            For Each cd As Control In flpTokusyoku.Controls
                                If TypeOf cd Is DataCheckBox Then
                                    Dim cTokusyoku As DataCheckBox = CType(cd, DataCheckBox)
                                    If cTokusyoku.Number = i Then
                                        cTokusyoku.CheckBox.Checked = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                End Select

            Next

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    '-------------------------------------------------------------------------------------------------------------
    '条件クリア
    '-------------------------------------------------------------------------------------------------------------
    Private Sub CondClear()

        ' Resets every control that CondRestore fills. The rbtnSyubetu radio buttons are not
        ' touched, so the current 種別 choice survives a clear.
        Try

            chkBunrui1.Checked = False
            chkBunrui2.Checked = False
            chkBunrui3.Checked = False
            chkBunrui4.Checked = False
            chkOption1.Checked = False
            chkOption2.Checked = False
            chkOption3.Checked = False
            chkOption4.Checked = False
            cmbSyumoku.Text = ""
            cmbKubun.Text = ""
            chkJisya.Checked = False
            ' Station boxes are cleared through the same two-level panel nesting that CondRestore
            ' searches.
            For Each cFlp As Control In flpStation.Controls
                If TypeOf cFlp Is FlowLayoutPanel Then
                    For Each cd As Control In cFlp.Controls
                        If TypeOf cd Is DataCheckBox Then
                            Dim cStation As DataCheckBox = CType(cd, DataCheckBox)
                            cStation.CheckBox.Checked = False
                        End If
                    Next
                End If
            Next
            txtBus.Text = ""
            txtWalk.Text = ""
            txtCar.Text = ""
            txtAddress.Text = ""
            txtRoomCountF.Text = ""
            txtRoomCountT.Text = ""
            For Each cd As Control In flpMadori.Controls
                If TypeOf cd Is DataCheckBox Then
                    Dim cMad As DataCheckBox = CType(cd, DataCheckBox)
                    cMad.CheckBox.Checked = False
                End If
            Next
            txtPriceF.Text = ""
            txtPriceT.Text = ""
            txtTPriceF.Text = ""
            txtTPriceT.Text = ""
            txtIncomeF.Text = ""
            txtIncomeT.Text = ""
            cmbInterest.Text = ""
            txtInterestF.Text = ""
            txtInterestT.Text = ""
            txtAdminF.Text = ""
            txtAdminT.Text = ""
            txtRepairF.Text = ""
            txtRepairT.Text = ""
            cmbParking.Text = ""
            txtParkingF.Text = ""
            txtParkingT.Text = ""
            txtLandF.Text = ""
            txtLandT.Text = ""
            txtBuildF.Text = ""
            txtBuildT.Text = ""
            txtPointF.Text = ""
            txtPointT.Text = ""
            txtFloorF.Text = ""
            txtFloorT.Text = ""
            cmbKouzou.Text = ""
            cmbHoukou.Text = ""
            txtConstYears.Text = ""
            txtAddDate.Text = ""
            cmbESchool.Text = ""
            cmbJSchool.Text = ""
            txtName.Text = ""
            txtWebComment.Text = ""
            txtMemo.Text = ""
            For Each cd As Control In flpTokusen.Controls
                If TypeOf cd Is DataCheckBox Then
                    Dim cTokusen As DataCheckBox = CType(cd, DataCheckBox)
                    cTokusen.CheckBox.Checked = False
                End If
            Next
            For Each cd As Control In flpTokusyoku.Controls
                If TypeOf cd Is DataCheckBox Then
                    Dim cTokusyoku As DataCheckBox = CType(cd, DataCheckBox)
                    cTokusyoku.CheckBox.Checked = False
                End If
            Next

            ' After the inputs are emptied, the input colouring is reset and the window title goes
            ' back to its default text.
            InputColorClear()
            Me.Text = "物件検索"

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    '-------------------------------------------------------------------------------------------------------------
    'フラグ更新
    '-------------------------------------------------------------------------------------------------------------
    Private Function StringToFlag(ByVal txt As String, ByVal pos As Integer) As String
        ' Replaces the character at zero-based pos with "1" and keeps the length, so ("0000", 2)
        ' gives "0010". If pos is outside the string or txt is Nothing, the exception is swallowed
        ' and the single character "0" is returned instead of a flag string.
        Try
            txt = txt.Remove(pos, 1)
            txt = txt.Insert(pos, "1")
            Return txt
        Catch ex As Exception
            Return "0"
        End Try
    End Function

    '-------------------------------------------------------------------------------------------------------------
    '文字列→数値
    '-------------------------------------------------------------------------------------------------------------
    Private Function StringToInteger(ByVal arg As String) As Integer
        ' -1 is returned for blank, whitespace-only or non-convertible text. An input of "-1"
        ' therefore also gives -1. CInt rounds decimals, so "3.7" gives 4.
        Dim iRtn As Integer = -1

        Try
            If arg.Trim <> "" Then
                Try
                    iRtn = CInt(arg)
                    Return iRtn
                Catch ex As Exception
                    iRtn = -1
                End Try
            Else
                iRtn = -1
            End If
            Return iRtn
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Uses the same parse as StringToInteger but returns the integer as plain text, for example
    ''' "042" gives "42". Failure or blank input gives "" instead of -1.
    ''' </summary>
    Private Function StringToIntegerToString(ByVal arg As String) As String
        Dim stRtn As String = ""

        Try
            If arg.Trim <> "" Then
                Try
                    stRtn = CInt(arg).ToString
                    Return stRtn
                Catch ex As Exception
                    stRtn = ""
                End Try
            Else
                stRtn = ""
            End If
            Return stRtn
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Uses the same parse as StringToIntegerToString but adds thousands separators, so "1500"
    ''' gives "1,500". Because of the "#,###" pattern, "0" gives "".
    ''' </summary>
    Private Function StringToIntegerToFormat(ByVal arg As String) As String
        Dim stRtn As String = ""

        Try
            If arg.Trim <> "" Then
                Try
                    stRtn = Format(CInt(arg), "#,###")
                    Return stRtn
                Catch ex As Exception
                    stRtn = ""
                End Try
            Else
                stRtn = ""
            End If
            Return stRtn
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '-------------------------------------------------------------------------------------------------------------
    '上下左右分割
    '-------------------------------------------------------------------------------------------------------------
    Private Sub picOrientation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.Click
        Try
            ' The click flips SplitOrientation and then reapplies the layout. Any error in the
            ' layout change shows a message box instead of propagating.
            If SplitOrientation = True Then
                SplitOrientation = False
            Else
                SplitOrientation = True
            End If
            ChangeSplitOrientation()
        Catch ex As Exception
            MsgBox("表示切り替えに失敗しました。", MsgBoxStyle.Exclamation, "画面表示エラー")
        End Try
    End Sub

    Private Sub ChangeSplitOrientation()
        ' True stacks the two panels with a horizontal splitter, and False places them side by
        ' side.
        If SplitOrientation = True Then
            picOrientation.Image = My.Resources.GoDwrHS
            SplitContainer.Orientation = Orientation.Horizontal
            ' The stacked layout sets the minimum form size back to 776 by 589, which undoes the
            ' wider minimum that the side-by-side branch may have set.
            Me.MinimumSize = New Size(776, 589)
            SplitContainer.Panel1MinSize = 25
            SplitContainer.Panel2MinSize = 25
            ' The lower panel, the grid, gets about 250 pixels and the conditions the rest.
            SplitContainer.SplitterDistance = SplitContainer.Height - 250
        Else
            picOrientation.Image = My.Resources.GoLtrHS
            SplitContainer.Orientation = Orientation.Vertical
            ' Side by side, panel 1 needs 760 pixels and panel 2 needs 300, so a narrower form is
            ' widened to 1100. The minimum size is raised only when that widening happens.
            If Me.Width < 1100 Then
                Me.Width = 1100
                Me.MinimumSize = New Size(1100, 589)
            End If
            ' The minimum sizes are set before SplitterDistance so that 760 falls in the allowed
            ' range. It is at least Panel1MinSize, 760, and at most the width minus Panel2MinSize,
            ' 1100 - 300 = 800.
            SplitContainer.Panel1MinSize = 760
            SplitContainer.Panel2MinSize = 300
            SplitContainer.SplitterDistance = 760
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    'マウスアクション
    '-------------------------------------------------------------------------------------------------------------
    Private Sub picOrientation_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseEnter
        ' The single border acts as a hover highlight for the icon. MouseHover sets the same
        ' border again, and MouseLeave removes it.
        picOrientation.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub picOrientation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseHover
        picOrientation.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub picOrientation_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOrientation.MouseLeave
        picOrientation.BorderStyle = BorderStyle.None
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    'Backgroundworker検索スレッドメソッド
    '-------------------------------------------------------------------------------------------------------------
    Private Sub bwSearch_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSearch.DoWork

        '引数バイパス
        Dim arg As clsConditions = CType(e.Argument, clsConditions)

        ' Cancellation is checked before and after Search because Search itself is not interrupted
        ' here. Setting e.Cancel lets the completion handler see the run as cancelled. Results are
        ' not put in e.Result; they arrive through the SearchComplete event.
        Try
            If bwSearch.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

            '検索実行
            arg.Search()

            ' A cancel requested while Search was running takes effect only once Search returns.
            If bwSearch.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
            ' Errors from Search are caught on the worker thread and reported with a message box,
            ' so the worker ends normally instead of passing the exception on.
            MsgBox("検索実行中にエラーが発生しました。", MsgBoxStyle.Exclamation, "検索エラー")

        End Try

    End Sub

    '-------------------------------------------------------------------------------------------------------------
    '検索後処理
    '-------------------------------------------------------------------------------------------------------------
    Private Sub SearchComplete(ByVal Dt As DataTable)
        Try
            ' Searching stays True while the grid is rebound and its columns are rearranged, and
            ' is set back to False at the end.
            Searching = True

            grdBukken.DataSource = Dt
            ' The row count is shown with the 件 suffix, for example "12件".
            lblSearchCount.Text = Dt.Rows.Count.ToString & "件"

            GridAlignSet()

            ' The ColumnPos table holds one row per column with Name, Pos and Width. Each stored
            ' column found in the grid by name gets its display order and width back, and names
            ' the grid lacks are skipped. This has to run after DataSource is set, because the
            ' columns exist only once the grid is bound.
            If Not DsGridState.Tables("ColumnPos") Is Nothing Then
                For Each tr As DataRow In DsGridState.Tables("ColumnPos").Rows
                    For Each dgc As DataGridViewColumn In grdBukken.Columns
                        If dgc.Name = tr.Item("Name").ToString Then
                            dgc.DisplayIndex = CInt(tr.Item("Pos").ToString)
                            dgc.Width = CInt(tr.Item("Width").ToString)
                            Exit For
                        End If
                    Next
                Next
            End If
            ColumnPosRest()

            ' The add and update buttons become visible only after a result set has been shown.
            btnAdd.Visible = True
            btnUpd.Visible = True

            Searching = False

        Catch ex As Exception
            MsgBox("検索結果表示処理中にエラーが発生しました。", MsgBoxStyle.Exclamation, "検索エラー")

        End Try
    End Sub


    '-------------------------------------------------------------------------------------------------------------
    '検索完了イベント
    '-------------------------------------------------------------------------------------------------------------
    Private Sub cConditions_SearchComplete(ByVal Dt As System.Data.DataTable) Handles cConditions.SearchComplete
        ' The handler runs on whatever thread raises SearchComplete. Invoke runs SearchComplete
        ' synchronously on the form's UI thread, because controls must only be changed from the
        ' thread that created them.
        Me.Invoke(New SearchCompleteDelegate(AddressOf SearchComplete), Dt)
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    '数値系テキストボックスイベント
    '-------------------------------------------------------------------------------------------------------------
    Private Sub NumberTxt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBus.Enter, txtWalk.Enter, txtCar.Enter, txtRoomCountT.Enter, txtRoomCountF.Enter, txtPriceT.Enter, txtPriceF.Enter, txtTPriceT.Enter, txtTPriceF.Enter, txtIncomeT.Enter, txtIncomeF.Enter, txtInterestT.Enter, txtInterestF.Enter, txtAdminT.Enter, txtAdminF.Enter, txtParkingT.Enter, txtParkingF.Enter, txtRepairT.Enter, txtRepairF.Enter, txtLandT.Enter, txtLandF.Enter, txtFloorT.Enter, txtFloorF.Enter, txtBuildT.Enter, txtBuildF.Enter, txtConstYears.Enter, txtAddDate.Enter, txtPointT.Enter, txtPointF.Enter
        Try
            Dim target As TextBox = CType(sender, TextBox)
            ' Commas are removed on entry so the user edits raw digits, and "1,500" becomes
            ' "1500". Selecting all then lets typing replace the value. This matches
            ' NumberTxt_KeyPress, which rejects commas.
            If target.Text <> "" Then
                target.Text = Replace(target.Text, ",", "")
                target.SelectAll()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Free-text boxes have no formatting to undo; they only select their text on entry.
    ''' </summary>
    Private Sub Txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Enter, txtName.Enter, txtWebComment.Enter, txtMemo.Enter
        Try
            CType(sender, TextBox).SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumberTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBus.Leave, txtWalk.Leave, txtCar.Leave, txtRoomCountT.Leave, txtRoomCountF.Leave, txtPriceT.Leave, txtPriceF.Leave, txtTPriceT.Leave, txtTPriceF.Leave, txtIncomeT.Leave, txtIncomeF.Leave, txtInterestT.Leave, txtInterestF.Leave, txtAdminT.Leave, txtAdminF.Leave, txtParkingT.Leave, txtParkingF.Leave, txtRepairT.Leave, txtRepairF.Leave, txtLandT.Leave, txtLandF.Leave, txtFloorT.Leave, txtFloorF.Leave, txtBuildT.Leave, txtBuildF.Leave, txtConstYears.Leave, txtAddDate.Leave, txtPointT.Leave, txtPointF.Leave
        Try
            Dim target As TextBox = CType(sender, TextBox)
            ' Thousands separators are put back on exit. Text that CInt cannot convert throws, and
            ' the exception is swallowed, so such text stays as typed. A value of 0 becomes ""
            ' because of the "#,###" pattern.
            If target.Text <> "" Then
                target.Text = Format(CInt(target.Text), "#,###")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NumberTxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBus.KeyPress, txtWalk.KeyPress, txtCar.KeyPress, txtRoomCountT.KeyPress, txtRoomCountF.KeyPress, txtPriceT.KeyPress, txtPriceF.KeyPress, txtTPriceT.KeyPress, txtTPriceF.KeyPress, txtIncomeT.KeyPress, txtIncomeF.KeyPress, txtInterestT.KeyPress, txtInterestF.KeyPress, txtAdminT.KeyPress, txtAdminF.KeyPress, txtParkingT.KeyPress, txtParkingF.KeyPress, txtRepairT.KeyPress, txtRepairF.KeyPress, txtLandT.KeyPress, txtLandF.KeyPress, txtFloorT.KeyPress, txtFloorF.KeyPress, txtBuildT.KeyPress, txtBuildF.KeyPress, txtConstYears.KeyPress, txtAddDate.KeyPress, txtPointT.KeyPress, txtPointF.KeyPress
        Try
            Dim target As TextBox = CType(sender, TextBox)
            ' The nine-character cap keeps values at or below 999,999,999, under the Integer
            ' maximum of 2,147,483,647, so the CInt calls in this form do not overflow on typed
            ' input. At the cap, a digit is allowed only when some text is selected, since it
            ' replaces the selection, and backspace is always allowed.
            If target.Text.Length >= 9 Then
                If target.SelectionLength > 0 Then
                    If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar <> vbBack) Then
                        e.Handled = True
                    End If
                Else
                    If e.KeyChar <> vbBack Then
                        e.Handled = True
                    End If
                End If
            Else
                ' Below the cap, only the digits 0 to 9 and backspace are accepted. Every other
                ' key, including commas, minus signs and points, is discarded.
                If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And (e.KeyChar <> vbBack) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
