' Rebuilds the search conditions held in cConditions from the current state of the search form's
' controls. CondSet first empties the conditions and gives them a new list, then reads each group
' of controls in a fixed order. Each group appends a clsConditions.Condition built from a display
' label, a column-style key and the values read. Text, combo and checkbox criteria are added only
' when filled in or checked, while the numeric range pairs are added every time. Grouped
' checkboxes inside flow layout panels are turned into number lists or flag strings before being
' added, so the list's order follows the order of the code below.
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 検索フォームの入力内容より、検索条件ｸﾗｽの条件を設定する。
    ''' </summary>
    Private Sub CondSet()
        Try
            ' CondClear runs before the list is replaced, so any earlier state is reset and the
            ' conditions from a previous search never mix with this one.
            cConditions.CondClear()
            cConditions.Conditions = New List(Of clsConditions.Condition)
            '種別設定
            Select Case True
                ' Select Case True adds the condition for the first checked radio button, with
                ' values 0 to 4 for buttons 1 to 5.
                Case rbtnSyubetu1.Checked
                    cConditions.Conditions.Add(New clsConditions.Condition("種別", "syubetu", 0))
                Case rbtnSyubetu2.Checked
                    cConditions.Conditions.Add(New clsConditions.Condition("種別", "syubetu", 1))
                Case rbtnSyubetu3.Checked
                    cConditions.Conditions.Add(New clsConditions.Condition("種別", "syubetu", 2))
                Case rbtnSyubetu4.Checked
                    cConditions.Conditions.Add(New clsConditions.Condition("種別", "syubetu", 3))
                Case rbtnSyubetu5.Checked
                    cConditions.Conditions.Add(New clsConditions.Condition("種別", "syubetu", 4))
                ' When the sixth button is checked, no 種別 condition is added.
                Case rbtnSyubetu6.Checked
            End Select

            '物件分類
            Dim bunrui As String = ""
            ' Builds a four-character string with one digit per checkbox, in checkbox order; for
            ' example, with boxes 1 and 3 checked it becomes "1010".
            If chkBunrui1.Checked Then bunrui = bunrui & "1" Else bunrui = bunrui & "0"
            If chkBunrui2.Checked Then bunrui = bunrui & "1" Else bunrui = bunrui & "0"
            If chkBunrui3.Checked Then bunrui = bunrui & "1" Else bunrui = bunrui & "0"
            If chkBunrui4.Checked Then bunrui = bunrui & "1" Else bunrui = bunrui & "0"
            ' A string of all zeros or all ones adds no condition, so checking none of the boxes
            ' acts the same as checking all of them.
            If bunrui <> "0000" And bunrui <> "1111" Then
                cConditions.Conditions.Add(New clsConditions.Condition("物件分類", "bunrui", bunrui, clsConditions.CondType.BunruiType))
            End If

            '公開オプション
            Dim koukaioption As String = ""
            ' Uses the same four-digit scheme as 物件分類, also passed with BunruiType; with only box
            ' 4 checked it becomes "0001".
            If chkOption1.Checked Then koukaioption = koukaioption & "1" Else koukaioption = koukaioption & "0"
            If chkOption2.Checked Then koukaioption = koukaioption & "1" Else koukaioption = koukaioption & "0"
            If chkOption3.Checked Then koukaioption = koukaioption & "1" Else koukaioption = koukaioption & "0"
            If chkOption4.Checked Then koukaioption = koukaioption & "1" Else koukaioption = koukaioption & "0"
            If koukaioption <> "0000" And koukaioption <> "1111" Then
                cConditions.Conditions.Add(New clsConditions.Condition("公開オプション", "koukaioption", koukaioption, clsConditions.CondType.BunruiType))
            End If

            '種目
            If cmbSyumoku.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("種目", "syumoku", cmbSyumoku.Text))
            End If

            '区分
            If cmbKubun.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("区分", "kubun", cmbKubun.Text))
            End If

            '自社
            If chkJisya.Checked Then
                ' Only a checked box adds a condition, so the value passed is always True.
                cConditions.Conditions.Add(New clsConditions.Condition("自社", "jisya", chkJisya.Checked))
            End If

            ' ensen_list and eki_list are parallel lists: the entries at the same index form one
            ' line and station pair. Both stay Nothing until the first selection is found.
            Dim ensen_list As List(Of Integer) = Nothing
            Dim eki_list As List(Of Integer) = Nothing
            For Each ctl As Control In flpStation.Controls
                ' Each child FlowLayoutPanel of flpStation holds one line's checkboxes; other
                ' kinds of child controls are skipped.
                If TypeOf ctl Is FlowLayoutPanel Then
                    Dim blnLineChecked As Boolean = False
                    For Each c As Control In ctl.Controls
                        If TypeOf c Is DataCheckBox Then
                            With CType(c, DataCheckBox)
                                ' A checked line-type box selects the whole line: it adds the
                                ' line's Number with -1 in eki_list in place of a station number.
                                If .check_type = DataCheckBox.check_types.line AndAlso .CheckBox.Checked Then
                                    If ensen_list Is Nothing Then ensen_list = New List(Of Integer)
                                    If eki_list Is Nothing Then eki_list = New List(Of Integer)
                                    blnLineChecked = True
                                    ensen_list.Add(.Number)
                                    eki_list.Add(-1)
                                    ' Leaving the loop here means at most one line entry is added
                                    ' per panel, and blnLineChecked then makes the station loop
                                    ' below skip that panel.
                                    Exit For
                                End If
                            End With
                        End If
                    Next
                    If blnLineChecked = False Then
                        For Each c As Control In ctl.Controls
                            If TypeOf c Is DataCheckBox Then
                                With CType(c, DataCheckBox)
                                    ' When no line box in the panel is checked, each checked
                                    ' station box adds its own Number and Number2. For example,
                                    ' stations with Number2 12 and 14 add two pairs with the same
                                    ' Number.
                                    If .check_type = DataCheckBox.check_types.station AndAlso .CheckBox.Checked Then
                                        If ensen_list Is Nothing Then ensen_list = New List(Of Integer)
                                        If eki_list Is Nothing Then eki_list = New List(Of Integer)
                                        ensen_list.Add(.Number)
                                        eki_list.Add(.Number2)
                                    End If
                                End With
                            End If
                        Next
                    End If
                End If
            Next
            If Not eki_list Is Nothing Then
                If eki_list.Count > 0 Then
                    ' A single condition carries both lists, so a mix of whole lines and single
                    ' stations is passed together.
                    cConditions.Conditions.Add(New clsConditions.Condition("沿線番号", "ensen_no", "駅番号", "eki_no", ensen_list, eki_list))
                End If
            End If

            If txtBus.Text <> "" Then
                ' Bus, walk and car all pass the constant "1" along with the entered value after
                ' it goes through StringToIntegerToString.
                cConditions.Conditions.Add(New clsConditions.Condition("バス", "bus", "1", StringToIntegerToString(txtBus.Text)))
            End If

            If txtWalk.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("徒歩", "walk", "1", StringToIntegerToString(txtWalk.Text)))
            End If

            If txtCar.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("車", "car", "1", StringToIntegerToString(txtCar.Text)))
            End If

            If txtAddress.Text <> "" Then
                ' Address, Web comment and memo are passed with LikeType, unlike the name and
                ' combo criteria, which use the plain constructor.
                cConditions.Conditions.Add(New clsConditions.Condition("住所1", "address1", txtAddress.Text, clsConditions.CondType.LikeType))
            End If

            ' This range pair, like those that follow, is added even when both boxes are empty.
            ' The values are whatever StringToIntegerToString returns for each text box.
            cConditions.Conditions.Add(New clsConditions.Condition("部屋数", "room_count", StringToIntegerToString(txtRoomCountF.Text), StringToIntegerToString(txtRoomCountT.Text)))

            Dim madori_list As List(Of String) = Nothing
            For Each c As Control In flpMadori.Controls
                If TypeOf c Is DataCheckBox Then
                    With CType(c, DataCheckBox)
                        If .CheckBox.Checked Then
                            If madori_list Is Nothing Then madori_list = New List(Of String)
                            ' Floor plans are matched by each checked box's display text, not by a
                            ' number.
                            madori_list.Add(.CheckBox.Text)
                        End If
                    End With
                End If
            Next
            If Not madori_list Is Nothing Then
                cConditions.Conditions.Add(New clsConditions.Condition("間取", "madori", madori_list))
            End If

            cConditions.Conditions.Add(New clsConditions.Condition("価格", "price", StringToIntegerToString(txtPriceF.Text), StringToIntegerToString(txtPriceT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("坪単価", "tubotanka", StringToIntegerToString(txtTPriceF.Text), StringToIntegerToString(txtTPriceT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("年間収入", "nenkansyunyu", StringToIntegerToString(txtIncomeF.Text), StringToIntegerToString(txtIncomeT.Text)))
            ' Passes the combo's text together with the interest range under two label and key
            ' pairs. The same pattern is used for parking below.
            cConditions.Conditions.Add(New clsConditions.Condition("現状・予想", "genjo_yoso", "利回り", "rimawari", cmbInterest.Text, StringToIntegerToString(txtInterestF.Text), StringToIntegerToString(txtInterestT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("管理費", "kanrihi", StringToIntegerToString(txtAdminF.Text), StringToIntegerToString(txtAdminT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("修繕積立費", "syuzenhi", StringToIntegerToString(txtRepairF.Text), StringToIntegerToString(txtRepairT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("駐車場", "tyusyajo", "駐車場月額", "tyusyajo_price", cmbParking.Text, StringToIntegerToString(txtParkingF.Text), StringToIntegerToString(txtParkingT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("土地面積", "tochimenseki", StringToIntegerToString(txtLandF.Text), StringToIntegerToString(txtLandT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("建物面積", "tatemonomenseki", StringToIntegerToString(txtBuildF.Text), StringToIntegerToString(txtBuildT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("地上階", "chijokai", StringToIntegerToString(txtFloorF.Text), StringToIntegerToString(txtFloorT.Text)))

            cConditions.Conditions.Add(New clsConditions.Condition("評価点", "eval_point", StringToIntegerToString(txtPointF.Text), StringToIntegerToString(txtPointT.Text)))

            '建物構造
            If cmbKouzou.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("建物構造", "tatemonokouzou", cmbKouzou.Text))
            End If

            '方向
            If cmbHoukou.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("方向", "houkou", cmbHoukou.Text))
            End If

            If txtConstYears.Text <> "" Then
                ' Unlike the range fields, this uses StringToInteger and LessThanYears, so a
                ' single number is passed rather than a from and to pair.
                cConditions.Conditions.Add(New clsConditions.Condition("西暦築年月", "chikunengetu_seireki", StringToInteger(txtConstYears.Text), clsConditions.CondType.LessThanYears))
            End If

            If txtAddDate.Text <> "" Then
                ' Registration date is also a single number, passed with LessThanDays.
                cConditions.Conditions.Add(New clsConditions.Condition("登録日", "tourokubi", StringToInteger(txtAddDate.Text), clsConditions.CondType.LessThanDays))
            End If

            If cmbESchool.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("小学校区", "syougakkouku", cmbESchool.Text))
            End If

            If cmbJSchool.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("中学校区", "cyuugakkouku", cmbJSchool.Text))
            End If

            If txtName.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("物件名", "bukken_name", txtName.Text))
            End If

            If txtWebComment.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("Webコメント", "webcomment", txtWebComment.Text, clsConditions.CondType.LikeType))
            End If

            If txtMemo.Text <> "" Then
                cConditions.Conditions.Add(New clsConditions.Condition("メモ", "memo", txtMemo.Text, clsConditions.CondType.LikeType))
            End If

            Dim tokusen As List(Of Integer) = Nothing
            ' Starts a 200-character string of underscores. For each checked 特選 box, the string
            ' and that box's Number2 are passed to StringToFlag, and its result replaces the
            ' string.
            Dim itiran02 As String = ""
            For i As Integer = 1 To 200
                itiran02 = itiran02 & "_"
            Next
            ' Only direct DataCheckBox children of flpTokusen are read; the list collects each
            ' checked box's Number.
            For Each ctl As Control In flpTokusen.Controls
                If TypeOf ctl Is DataCheckBox Then '特選一覧コード設定
                    With CType(ctl, DataCheckBox)
                        If .CheckBox.Checked Then
                            If tokusen Is Nothing Then tokusen = New List(Of Integer)
                            tokusen.Add(.Number)
                            itiran02 = StringToFlag(itiran02, .Number2)
                        End If
                    End With
                End If
            Next
            ' The code list and the flag string go into one condition, and only when at least one
            ' box is checked.
            If Not tokusen Is Nothing Then
                cConditions.Conditions.Add(New clsConditions.Condition("特選コード", "tokusen_id", tokusen, itiran02))
            End If

            Dim tokusyoku As List(Of Integer) = Nothing
            ' Builds the same kind of 200-underscore string, this time for the 特色 boxes in
            ' flpTokusyoku.
            Dim itiran03 As String = ""
            For i As Integer = 1 To 200
                itiran03 = itiran03 & "_"
            Next
            For Each ctl As Control In flpTokusyoku.Controls
                If TypeOf ctl Is DataCheckBox Then '特色一覧コード設定
                    With CType(ctl, DataCheckBox)
                        If .CheckBox.Checked Then
                            If tokusyoku Is Nothing Then tokusyoku = New List(Of Integer)
                            tokusyoku.Add(.Number)
                            itiran03 = StringToFlag(itiran03, .Number2)
                        End If
                    End With
                End If
            Next
            ' As with 特選, nothing is added when no 特色 box is checked.
            If Not tokusyoku Is Nothing Then
                cConditions.Conditions.Add(New clsConditions.Condition("特色コード", "tokusyoku_id", tokusyoku, itiran03))
            End If

        Catch ex As Exception
            ' The exception goes to the caller, and any conditions added before the failure stay
            ' in cConditions.Conditions.
            Throw ex
        End Try
    End Sub

End Class
