' Handles the Clear and Search buttons of the property search form, checks that the numeric search
' fields are valid, and runs searches on the bwSearch BackgroundWorker. A search first resets the
' field colours, then validates each non-blank numeric text box with chkNumber, and only starts
' the worker if every field passes. If a search is already running, it is asked to cancel and
' CancelType is set to ReTry, so the completion handler starts a fresh run. CancelType is shared
' by chkThreadToSearch and bwSearch_RunWorkerCompleted and is reset to None after each completion.
' Control_Activate enables or disables the condition inputs for the checked type radio button, and
' tmSave hides the save result labels once.
Imports System.Text.RegularExpressions

Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

#Region "変数"

#End Region

#Region "コントロール"

#End Region

#Region "画面コントロール"

#Region "クリアボタン"

    ''' <summary>
    ''' Clearボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' The DataTable bound to grdBukken is emptied and disposed before the conditions are
        ' reset, so the grid stops showing earlier results; only the local variable is set to
        ' Nothing, and grdBukken.DataSource itself is not reassigned here.
        Try
            Dim dTable As DataTable = CType(grdBukken.DataSource, DataTable)
            If dTable IsNot Nothing Then
                dTable.Clear()
                dTable.Dispose()
                dTable = Nothing
            End If
            ' Add and Update are hidden after a clear; nothing in this handler shows them again.
            btnAdd.Visible = False
            btnUpd.Visible = False

            ' SetID gets -1 as its cleared value before the condition objects are reset.
            SetID = -1
            ' The shared cConditions object is cleared first and then the form's own CondClear
            ' runs; any exception from either call ends in the clear error message below.
            cConditions.CondClear()
            CondClear()
        Catch ex As Exception
            ' Every failure in the clear sequence reaches this one message, so a partly finished
            ' clear (for example, grid emptied but conditions not reset) is not rolled back.
            MsgBox("条件クリア中にエラーが発生しました。", MsgBoxStyle.Exclamation, "条件クリアエラー")
        End Try
    End Sub

#End Region

#Region "検索ボタン"

    ''' <summary>
    ''' 入力カラークリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InputColorClear()
        ' Restores the normal system colours on every field that InputCheck can paint red. The two
        ' methods list the same text boxes, so a field added to one must be added to the other, or
        ' a red mark on it will never be cleared. Exceptions are ignored so that a colour reset
        ' can never block a search.
        Try
            txtBus.BackColor = SystemColors.Window
            txtBus.ForeColor = SystemColors.WindowText
            txtWalk.BackColor = SystemColors.Window
            txtWalk.ForeColor = SystemColors.WindowText
            txtCar.BackColor = SystemColors.Window
            txtCar.ForeColor = SystemColors.WindowText
            txtRoomCountF.BackColor = SystemColors.Window
            txtRoomCountF.ForeColor = SystemColors.WindowText
            txtRoomCountT.BackColor = SystemColors.Window
            txtRoomCountT.ForeColor = SystemColors.WindowText
            txtPriceF.BackColor = SystemColors.Window
            txtPriceF.ForeColor = SystemColors.WindowText
            txtPriceT.BackColor = SystemColors.Window
            txtPriceT.ForeColor = SystemColors.WindowText
            txtTPriceF.BackColor = SystemColors.Window
            txtTPriceF.ForeColor = SystemColors.WindowText
            txtTPriceT.BackColor = SystemColors.Window
            txtTPriceT.ForeColor = SystemColors.WindowText
            txtIncomeF.BackColor = SystemColors.Window
            txtIncomeF.ForeColor = SystemColors.WindowText
            txtIncomeT.BackColor = SystemColors.Window
            txtIncomeT.ForeColor = SystemColors.WindowText
            txtInterestF.BackColor = SystemColors.Window
            txtInterestF.ForeColor = SystemColors.WindowText
            txtInterestT.BackColor = SystemColors.Window
            txtInterestT.ForeColor = SystemColors.WindowText
            txtAdminF.BackColor = SystemColors.Window
            txtAdminF.ForeColor = SystemColors.WindowText
            txtAdminT.BackColor = SystemColors.Window
            txtAdminT.ForeColor = SystemColors.WindowText
            txtParkingF.BackColor = SystemColors.Window
            txtParkingF.ForeColor = SystemColors.WindowText
            txtParkingT.BackColor = SystemColors.Window
            txtParkingT.ForeColor = SystemColors.WindowText
            txtRepairF.BackColor = SystemColors.Window
            txtRepairF.ForeColor = SystemColors.WindowText
            txtRepairT.BackColor = SystemColors.Window
            txtRepairT.ForeColor = SystemColors.WindowText
            txtLandF.BackColor = SystemColors.Window
            txtLandF.ForeColor = SystemColors.WindowText
            txtLandT.BackColor = SystemColors.Window
            txtLandT.ForeColor = SystemColors.WindowText
            txtFloorF.BackColor = SystemColors.Window
            txtFloorF.ForeColor = SystemColors.WindowText
            txtFloorT.BackColor = SystemColors.Window
            txtFloorT.ForeColor = SystemColors.WindowText
            txtBuildF.BackColor = SystemColors.Window
            txtBuildF.ForeColor = SystemColors.WindowText
            txtBuildT.BackColor = SystemColors.Window
            txtBuildT.ForeColor = SystemColors.WindowText
            txtPointF.BackColor = SystemColors.Window
            txtPointF.ForeColor = SystemColors.WindowText
            txtPointT.BackColor = SystemColors.Window
            txtPointT.ForeColor = SystemColors.WindowText
            txtConstYears.BackColor = SystemColors.Window
            txtConstYears.ForeColor = SystemColors.WindowText
            txtAddDate.BackColor = SystemColors.Window
            txtAddDate.ForeColor = SystemColors.WindowText
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InputCheck() As Boolean
        ' bln starts True and can only turn False, and no check returns early, so one pass paints
        ' every invalid field red instead of stopping at the first bad one.
        Dim bln As Boolean = True
        Try
            ' Blank or whitespace-only input is accepted without calling chkNumber, so only fields
            ' with some text are validated, and they are validated on their trimmed value.
            If txtBus.Text.Trim <> "" Then
                If chkNumber(txtBus.Text.Trim) = False Then
                    txtBus.BackColor = Color.Red
                    txtBus.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtWalk.Text.Trim <> "" Then
                If chkNumber(txtWalk.Text.Trim) = False Then
                    txtWalk.BackColor = Color.Red
                    txtWalk.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtCar.Text.Trim <> "" Then
                If chkNumber(txtCar.Text.Trim) = False Then
                    txtCar.BackColor = Color.Red
                    txtCar.ForeColor = Color.White
                    bln = False
                End If
            End If
            ' Each From (F) and To (T) box is checked on its own; nothing here compares the two,
            ' so a From value larger than its To value still passes.
            If txtRoomCountF.Text.Trim <> "" Then
                If chkNumber(txtRoomCountF.Text.Trim) = False Then
                    txtRoomCountF.BackColor = Color.Red
                    txtRoomCountF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtRoomCountT.Text.Trim <> "" Then
                If chkNumber(txtRoomCountT.Text.Trim) = False Then
                    txtRoomCountT.BackColor = Color.Red
                    txtRoomCountT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtPriceF.Text.Trim <> "" Then
                If chkNumber(txtPriceF.Text.Trim) = False Then
                    txtPriceF.BackColor = Color.Red
                    txtPriceF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtPriceT.Text.Trim <> "" Then
                If chkNumber(txtPriceT.Text.Trim) = False Then
                    txtPriceT.BackColor = Color.Red
                    txtPriceT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtTPriceF.Text.Trim <> "" Then
                If chkNumber(txtTPriceF.Text.Trim) = False Then
                    txtTPriceF.BackColor = Color.Red
                    txtTPriceF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtTPriceT.Text.Trim <> "" Then
                If chkNumber(txtTPriceT.Text.Trim) = False Then
                    txtTPriceT.BackColor = Color.Red
                    txtTPriceT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtIncomeF.Text.Trim <> "" Then
                If chkNumber(txtIncomeF.Text.Trim) = False Then
                    txtIncomeF.BackColor = Color.Red
                    txtIncomeF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtIncomeT.Text.Trim <> "" Then
                If chkNumber(txtIncomeT.Text.Trim) = False Then
                    txtIncomeT.BackColor = Color.Red
                    txtIncomeT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtInterestF.Text.Trim <> "" Then
                If chkNumber(txtInterestF.Text.Trim) = False Then
                    txtInterestF.BackColor = Color.Red
                    txtInterestF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtInterestT.Text.Trim <> "" Then
                If chkNumber(txtInterestT.Text.Trim) = False Then
                    txtInterestT.BackColor = Color.Red
                    txtInterestT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtAdminF.Text.Trim <> "" Then
                If chkNumber(txtAdminF.Text.Trim) = False Then
                    txtAdminF.BackColor = Color.Red
                    txtAdminF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtAdminT.Text.Trim <> "" Then
                If chkNumber(txtAdminT.Text.Trim) = False Then
                    txtAdminT.BackColor = Color.Red
                    txtAdminT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtParkingF.Text.Trim <> "" Then
                If chkNumber(txtParkingF.Text.Trim) = False Then
                    txtParkingF.BackColor = Color.Red
                    txtParkingF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtParkingT.Text.Trim <> "" Then
                If chkNumber(txtParkingT.Text.Trim) = False Then
                    txtParkingT.BackColor = Color.Red
                    txtParkingT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtRepairF.Text.Trim <> "" Then
                If chkNumber(txtRepairF.Text.Trim) = False Then
                    txtRepairF.BackColor = Color.Red
                    txtRepairF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtRepairT.Text.Trim <> "" Then
                If chkNumber(txtRepairT.Text.Trim) = False Then
                    txtRepairT.BackColor = Color.Red
                    txtRepairT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtLandF.Text.Trim <> "" Then
                If chkNumber(txtLandF.Text.Trim) = False Then
                    txtLandF.BackColor = Color.Red
                    txtLandF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtLandT.Text.Trim <> "" Then
                If chkNumber(txtLandT.Text.Trim) = False Then
                    txtLandT.BackColor = Color.Red
                    txtLandT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtFloorF.Text.Trim <> "" Then
                If chkNumber(txtFloorF.Text.Trim) = False Then
                    txtFloorF.BackColor = Color.Red
                    txtFloorF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtFloorT.Text.Trim <> "" Then
                If chkNumber(txtFloorT.Text.Trim) = False Then
                    txtFloorT.BackColor = Color.Red
                    txtFloorT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtBuildF.Text.Trim <> "" Then
                If chkNumber(txtBuildF.Text.Trim) = False Then
                    txtBuildF.BackColor = Color.Red
                    txtBuildF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtBuildT.Text.Trim <> "" Then
                If chkNumber(txtBuildT.Text.Trim) = False Then
                    txtBuildT.BackColor = Color.Red
                    txtBuildT.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtPointF.Text.Trim <> "" Then
                If chkNumber(txtPointF.Text.Trim) = False Then
                    txtPointF.BackColor = Color.Red
                    txtPointF.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtPointT.Text.Trim <> "" Then
                If chkNumber(txtPointT.Text.Trim) = False Then
                    txtPointT.BackColor = Color.Red
                    txtPointT.ForeColor = Color.White
                    bln = False
                End If
            End If
            ' txtConstYears and txtAddDate are held to the same digits-and-commas rule as the
            ' amount fields, so text such as a slash or a decimal point in them fails.
            If txtConstYears.Text.Trim <> "" Then
                If chkNumber(txtConstYears.Text.Trim) = False Then
                    txtConstYears.BackColor = Color.Red
                    txtConstYears.ForeColor = Color.White
                    bln = False
                End If
            End If
            If txtAddDate.Text.Trim <> "" Then
                If chkNumber(txtAddDate.Text.Trim) = False Then
                    txtAddDate.BackColor = Color.Red
                    txtAddDate.ForeColor = Color.White
                    bln = False
                End If
            End If
            ' True only when no non-blank field failed chkNumber.
            Return bln
        Catch ex As Exception
            ' An unexpected exception counts as invalid input, so btnSearch_Click shows the input
            ' error message, not the search error message.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 入力文字列数値チェック
    ''' </summary>
    ''' <param name="arg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkNumber(ByVal arg As String) As Boolean
        ' A value made only of ASCII digits passes at once; a value with any other character must
        ' be a comma-grouped number. For example, "12345" passes directly and "1,234" passes the
        ' grouping pattern, but "1.5", "-5", "1234,567" and "01,000" all fail.
        Try
            ' "[^0-9]+" matches if even one character is not an ASCII digit; full-width digits
            ' count as non-digits here, so they are judged by the grouping pattern and fail it.
            If Regex.IsMatch(arg, "[^0-9]+") = True Then
                ' Allows a single "0", or one to three leading digits without a leading zero
                ' followed by at most two ",ddd" groups. The largest accepted value is therefore
                ' "999,999,999", and "1,000,000,000" fails.
                If Regex.IsMatch(arg, "^(0|[1-9][0-9]{0,2}(,[0-9]{3}){0,2})$") = True Then
                    Return True
                Else
                    Return False
                End If
            Else
                ' Strings of plain digits have no length or leading-zero limit on this path, so
                ' "0005" and very long digit strings pass.
                Return True
            End If

        Catch ex As Exception
            ' A regex exception is reported as an invalid value, not passed up to the caller.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' コントロールSelect時色変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSyubetu1.Enter, rbtnSyubetu2.Enter, rbtnSyubetu3.Enter, rbtnSyubetu4.Enter, rbtnSyubetu5.Enter, rbtnSyubetu6.Enter, chkBunrui1.Enter, chkBunrui2.Enter, chkBunrui3.Enter, chkBunrui4.Enter, chkOption1.Enter, chkOption2.Enter, chkOption3.Enter, chkOption4.Enter, chkJisya.Enter
        ' The Handles list wires this only to the type radio buttons and the check boxes, so the
        ' cast to Control always succeeds for these senders.
        Dim objCON As Control = CType(sender, Control)
        objCON.ForeColor = Color.DarkMagenta
    End Sub

    ''' <summary>
    ''' コントロールLeave時色変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSyubetu1.Leave, rbtnSyubetu2.Leave, rbtnSyubetu3.Leave, rbtnSyubetu4.Leave, rbtnSyubetu5.Leave, rbtnSyubetu6.Leave, chkBunrui1.Leave, chkBunrui2.Leave, chkBunrui3.Leave, chkBunrui4.Leave, chkOption1.Leave, chkOption2.Leave, chkOption3.Leave, chkOption4.Leave, chkJisya.Leave
        ' Leave always sets ControlText, not the colour the control had before Enter, so any other
        ' colour set on these controls is lost after focus passes through them.
        Dim objCON As Control = CType(sender, Control)
        objCON.ForeColor = SystemColors.ControlText
    End Sub

    ''' <summary>
    ''' 物件種別別コントロール項目Enable制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Control_Activate()
        ' Every input is enabled and flpMadori is shown first, so switching from one type to
        ' another never leaves fields disabled by the earlier type; each Case below then only
        ' turns things off.
        Try
            flpMadori.Visible = True
            txtTPriceF.Enabled = True
            txtTPriceT.Enabled = True
            txtIncomeF.Enabled = True
            txtIncomeT.Enabled = True
            cmbInterest.Enabled = True
            txtInterestF.Enabled = True
            txtInterestT.Enabled = True
            txtAdminF.Enabled = True
            txtAdminT.Enabled = True
            txtParkingF.Enabled = True
            txtParkingT.Enabled = True
            txtRepairF.Enabled = True
            txtRepairT.Enabled = True
            cmbHoukou.Enabled = True
            txtLandF.Enabled = True
            txtLandT.Enabled = True
            cmbParking.Enabled = True
            txtFloorF.Enabled = True
            txtFloorT.Enabled = True
            txtBuildF.Enabled = True
            txtBuildT.Enabled = True
            txtPointF.Enabled = True
            txtPointT.Enabled = True
            cmbKouzou.Enabled = True
            txtConstYears.Enabled = True
            ' Select Case True runs the first Case whose radio button is checked, so the order of
            ' the Cases decides which wins if more than one were checked.
            Select Case True
                ' Type 1 turns off the TPrice, income, interest, admin, parking-fee and repair
                ' ranges and cmbHoukou, but keeps land, floor, building, point, cmbKouzou and
                ' construction-years.
                Case rbtnSyubetu1.Checked
                    txtTPriceF.Enabled = False
                    txtTPriceT.Enabled = False
                    txtIncomeF.Enabled = False
                    txtIncomeT.Enabled = False
                    cmbInterest.Enabled = False
                    txtInterestF.Enabled = False
                    txtInterestT.Enabled = False
                    txtAdminF.Enabled = False
                    txtAdminT.Enabled = False
                    txtParkingF.Enabled = False
                    txtParkingT.Enabled = False
                    txtRepairF.Enabled = False
                    txtRepairT.Enabled = False
                    cmbHoukou.Enabled = False
                ' Type 2 turns off the TPrice, income and interest inputs and the land range, but
                ' keeps admin, parking, repair and cmbHoukou.
                Case rbtnSyubetu2.Checked
                    txtTPriceF.Enabled = False
                    txtTPriceT.Enabled = False
                    txtIncomeF.Enabled = False
                    txtIncomeT.Enabled = False
                    cmbInterest.Enabled = False
                    txtInterestF.Enabled = False
                    txtInterestT.Enabled = False
                    txtLandF.Enabled = False
                    txtLandT.Enabled = False
                ' Type 3 has the widest restriction: flpMadori is hidden and almost all
                ' building-related inputs are disabled. Price, TPrice, land, point and the room
                ' count boxes stay available.
                Case rbtnSyubetu3.Checked
                    flpMadori.Visible = False
                    txtIncomeF.Enabled = False
                    txtIncomeT.Enabled = False
                    cmbInterest.Enabled = False
                    txtInterestF.Enabled = False
                    txtInterestT.Enabled = False
                    txtAdminF.Enabled = False
                    txtAdminT.Enabled = False
                    cmbParking.Enabled = False
                    txtParkingF.Enabled = False
                    txtParkingT.Enabled = False
                    txtRepairF.Enabled = False
                    txtRepairT.Enabled = False
                    txtFloorF.Enabled = False
                    txtFloorT.Enabled = False
                    txtBuildF.Enabled = False
                    txtBuildT.Enabled = False
                    cmbKouzou.Enabled = False
                    cmbHoukou.Enabled = False
                    txtConstYears.Enabled = False
                ' Type 4 keeps income and interest but turns off TPrice, admin, parking-fee,
                ' repair and cmbHoukou.
                Case rbtnSyubetu4.Checked
                    txtTPriceF.Enabled = False
                    txtTPriceT.Enabled = False
                    txtAdminF.Enabled = False
                    txtAdminT.Enabled = False
                    txtParkingF.Enabled = False
                    txtParkingT.Enabled = False
                    txtRepairF.Enabled = False
                    txtRepairT.Enabled = False
                    cmbHoukou.Enabled = False
                ' Type 5 has no body, and rbtnSyubetu6 has no Case at all, so both leave every
                ' input enabled as set above.
                Case rbtnSyubetu5.Checked
            End Select
        Catch ex As Exception
            ' Errors go back to the caller instead of being shown here.
            Throw ex
        End Try
    End Sub

#End Region

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            ' Colours are reset before validation, so a field fixed since the last attempt loses
            ' its red mark, and only fields that still fail are painted again.
            InputColorClear()

            ' Invalid input stops the search before the grid is cleared or the worker is touched,
            ' so the earlier results stay on screen.
            If InputCheck() = False Then
                MsgBox("入力に誤りが有ります。", MsgBoxStyle.Exclamation, "入力チェック")
                Return
            End If

            ' Errors raised while starting the search, such as a CondSet failure, are caught below
            ' and shown as a search error.
            chkThreadToSearch()
        Catch ex As Exception
            MsgBox("検索実行中にエラーが発生しました。", MsgBoxStyle.Exclamation, "検索エラー")
        End Try
    End Sub

#End Region

#Region "スレッド(バックグランドワーカー)"

    Private Sub chkThreadToSearch()
        ' A running worker cannot be restarted, because RunWorkerAsync would throw, so a new
        ' search is handed to the completion handler through CancelType instead.
        If bwSearch.IsBusy Then
            'スレッドが走っている場合は、停止命令
            CancelType = CancelTypes.ReTry
            ' Cancellation is only a request. If the worker finishes normally instead, the
            ' restart still happens on completion, because CancelType is ReTry.
            bwSearch.CancelAsync()
        Else
            ' Only reached when the worker is idle, which keeps RunWorkerAsync in SearchStart from
            ' being called on a busy worker.
            SearchStart()
        End If
    End Sub

    ''' <summary>
    ''' スレッド終了時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bwSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSearch.RunWorkerCompleted
        ' Undoes the WaitCursor set in SearchStart, whether the run finished, failed or was
        ' cancelled.
        Me.Cursor = Cursors.Default
        ' A stop asked for after the worker's last check ends as a normal finish, so CancelType
        ' is acted on whether or not the run was cancelled.
        If e.Cancelled Or CancelType <> CancelTypes.None Then  '中断された場合
            ' Cancelled with CancelType None is an ordinary stop and does nothing more; ReTry and
            ' FromClose act even when e.Cancelled is False.
            Select Case CancelType
                Case CancelTypes.None
                    'スレッド中止の通常処理
                Case CancelTypes.ReTry
                    'スレッドを停止してから、スレッド再開
                    chkThreadToSearch()
                ' The worker's finish is what lets the close go ahead; here Close is called only
                ' after the thread has stopped.
                Case CancelTypes.FromClose
                    '当画面を閉じるためのスレッド停止
                    Close()
            End Select
        End If
        ' Reset after the Select, so in the ReTry case the run just started by chkThreadToSearch
        ' begins with CancelType None and ends as a normal completion unless a new request
        ' arrives.
        CancelType = CancelTypes.None
    End Sub

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchStart()
        ' The previous result table is emptied and disposed before a new search, so the grid shows
        ' no stale rows while the worker runs.
        Dim dTable As DataTable = Nothing
        dTable = CType(grdBukken.DataSource, DataTable)
        If dTable IsNot Nothing Then
            dTable.Clear()
            dTable.Dispose()
            dTable = Nothing
        End If
        ' The cursor stays busy until bwSearch_RunWorkerCompleted puts it back, which is the only
        ' place in this file that does.
        Me.Cursor = Cursors.WaitCursor

        ' CondSet runs on the UI thread before the worker starts, so cConditions is complete when
        ' it is handed over.
        CondSet()

        ' cConditions is passed as the DoWork argument, so the worker gets the same object that
        ' CondSet filled and that btnClear_Click clears.
        bwSearch.RunWorkerAsync(cConditions)
    End Sub

#End Region

#Region "タイマー"

    Private Sub tmSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmSave.Tick
        Try
            ' Both save result labels are hidden on the first tick, and the timer is then stopped,
            ' so each time it is started it hides them once.
            lblSuccess.Visible = False
            lblFailed.Visible = False
            tmSave.Stop()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
