''' <summary>frmSearch as a host opens it, on a database made from the shipped schema and sample rows.</summary>
Public Class SearchFormTests

    ''' <summary>
    ''' Shows the form as a host would and lets its load run. LoadSyubetu picks the type checked on
    ''' opening; its radio is one past the index, so 3 checks rbtnSyubetu4.
    ''' </summary>
    Private Shared Function Open(ByVal gPath As String, Optional ByVal Syubetu As Integer = 0, Optional ByVal Mode As frmSearch.SearchModes = frmSearch.SearchModes.Normal) As frmSearch
        Dim f As New frmSearch With {.gPath = gPath, .LoadSyubetu = Syubetu, .SearchMode = Mode}
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Clicks 検索実行 and waits for the results; returns their bukken_no.</summary>
    Private Shared Function Search(ByVal f As frmSearch) As Long()
        ' The results arrive from a worker, so the handler is added before the click. Messages are
        ' pumped until the grid has a new source and the cursor is back to default, and both must
        ' hold before the table is read.
        Dim Grid As DataGridView = Ctl(Of DataGridView)(f, "grdBukken")
        Dim Shown As Boolean = False
        Dim h As EventHandler = Sub() Shown = True
        AddHandler Grid.DataSourceChanged, h
        Ctl(Of Button)(f, "btnSearch").PerformClick()
        PumpUntil(Function() Shown AndAlso f.Cursor Is Cursors.Default)
        RemoveHandler Grid.DataSourceChanged, h
        Dim Dt As DataTable = CType(Grid.DataSource, DataTable)
        ' The count label must read the row count followed by 件.
        Assert.Equal(Dt.Rows.Count & "件", Ctl(Of Label)(f, "lblSearchCount").Text)
        Return Dt.Rows.Cast(Of DataRow).Select(Function(r) CLng(r("bukken_no"))).ToArray
    End Function

    Private Shared Function Items(ByVal c As ComboBox) As String()
        Return c.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray
    End Function

    <Fact>
    Public Sub OpeningFillsTheFormFromTheDatabase()
        Dim gPath As String = MakeDb()
        ' Renames type number 1 in B_種別マスタ. The new text must appear on rbtnSyubetu2, which shows
        ' that the radio labels come from that table.
        Sqlite(gPath & "B_db/B6ProDB.mdb", "UPDATE B_種別マスタ SET 種別 = '集合住宅' WHERE 種別番号 = 1")
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath, 3)
                 Assert.Equal("集合住宅", Ctl(Of RadioButton)(f, "rbtnSyubetu2").Text)
                 Assert.True(Ctl(Of RadioButton)(f, "rbtnSyubetu4").Checked)
                 Dim Line1 As FlowLayoutPanel = Ctl(Of FlowLayoutPanel)(f, "flpLine1")
                 ' The line's own box comes first in its panel, then one box for each of its
                 ' stations.
                 Assert.Equal({"東西線", "大手町", "日本橋", "茅場町"}, Line1.Controls.Cast(Of DataCheckBox).Select(Function(c) c.CheckBox.Text).ToArray)
                 Assert.Equal(3, Ctl(Of FlowLayoutPanel)(f, "flpStation").Controls.Count)
                 ' Each list begins with an empty item, the choice for no condition.
                 Assert.Equal({"", "店舗", "事務所", "アパート"}, Items(Ctl(Of ComboBox)(f, "cmbSyumoku")))
                 Assert.Equal({"", "売買", "賃貸"}, Items(Ctl(Of ComboBox)(f, "cmbKubun")))
                 Assert.Equal({"", "空有", "空無", "近隣"}, Items(Ctl(Of ComboBox)(f, "cmbParking")))
                 Assert.Equal({"", "木造", "鉄骨造", "RC造"}, Items(Ctl(Of ComboBox)(f, "cmbKouzou")))
                 Assert.Equal({"", "南", "東", "西", "北"}, Items(Ctl(Of ComboBox)(f, "cmbHoukou")))
                 Assert.Equal({"", "第一小学校", "第二小学校"}, Items(Ctl(Of ComboBox)(f, "cmbESchool")))
                 Assert.Equal({"", "第一中学校", "第二中学校"}, Items(Ctl(Of ComboBox)(f, "cmbJSchool")))
                 Assert.Equal(5, Ctl(Of FlowLayoutPanel)(f, "flpMadori").Controls.OfType(Of DataCheckBox).Count)
                 Assert.Equal({"高利回り", "一棟売り"}, Ctl(Of FlowLayoutPanel)(f, "flpTokusen").Controls.Cast(Of DataCheckBox).Select(Function(c) c.CheckBox.Text).ToArray)
                 Assert.Equal({"満室", "駐車場付"}, Ctl(Of FlowLayoutPanel)(f, "flpTokusyoku").Controls.Cast(Of DataCheckBox).Select(Function(c) c.CheckBox.Text).ToArray)
             End Sub)

        ' A master that can't be read leaves its part empty; the rest opens with no error shown.
        Dim Broken As String = MakeDb()
        ' Broken loses the type, station and layout masters, and NoLines loses only the line
        ' master. Answering with no answers fails if any dialog opens, so each form must open
        ' silently.
        Sqlite(Broken & "B_db/B6ProDB.mdb", "DROP TABLE B_種別マスタ; DROP TABLE 駅名マスタ; DROP TABLE B_間取マスタ")
        Dim NoLines As String = MakeDb()
        Sqlite(NoLines & "B_db/B6ProDB.mdb", "DROP TABLE 沿線マスタ")
        OnUI(Sub()
                 For Each p As String In {Broken, NoLines}
                     Dim f As frmSearch = Nothing
                     Answering(Sub() f = Open(p))
                     ' In both databases the station panel is empty, while the lists and boxes
                     ' that come from other tables are still filled for type 0.
                     Assert.Empty(Ctl(Of FlowLayoutPanel)(f, "flpStation").Controls)
                     Assert.Equal({"", "売買", "賃貸"}, Items(Ctl(Of ComboBox)(f, "cmbKubun")))
                     Assert.Equal({"南向き", "角地"}, Ctl(Of FlowLayoutPanel)(f, "flpTokusyoku").Controls.Cast(Of DataCheckBox).Select(Function(c) c.CheckBox.Text).ToArray)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub HPModeHidesTheSixthTypeAndFourBoxes()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath, 0, frmSearch.SearchModes.HP)
                 ' HP mode hides these five controls. chkBunrui2 stays visible, so not every box
                 ' of a group is hidden.
                 For Each Name As String In {"rbtnSyubetu6", "chkBunrui3", "chkBunrui4", "chkOption2", "chkOption4"}
                     Assert.False(Ctl(Of Control)(f, Name).Visible, Name)
                 Next
                 Assert.True(Ctl(Of Control)(f, "chkBunrui2").Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub SwitchingTheTypeClearsAndRefillsForTheType()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath, 0)
                 Ctl(Of TextBox)(f, "txtPriceF").Text = "1000"
                 ' Runs a search first, so the switch has results and a typed price to clear.
                 Search(f)
                 ' Switching to type 2 removes the results and the save buttons, clears typed
                 ' text, and refills the lists and the flpTokusyoku boxes for that type.
                 Ctl(Of RadioButton)(f, "rbtnSyubetu3").Checked = True
                 Assert.Equal(0, Ctl(Of DataGridView)(f, "grdBukken").Rows.Count)
                 Assert.False(Ctl(Of Button)(f, "btnAdd").Visible)
                 Assert.False(Ctl(Of Button)(f, "btnUpd").Visible)
                 Assert.Equal("", Ctl(Of TextBox)(f, "txtPriceF").Text)
                 Assert.Equal({"", "売地", "借地権"}, Items(Ctl(Of ComboBox)(f, "cmbSyumoku")))
                 Assert.Equal({"", "空有", "空無", "近隣"}, Items(Ctl(Of ComboBox)(f, "cmbParking")))
                 Assert.Equal({"更地", "建築条件なし"}, Ctl(Of FlowLayoutPanel)(f, "flpTokusyoku").Controls.Cast(Of DataCheckBox).Select(Function(c) c.CheckBox.Text).ToArray)
                 Assert.False(Ctl(Of Control)(f, "flpMadori").Visible)
                 Assert.False(Ctl(Of Control)(f, "txtBuildF").Enabled)
                 Assert.False(Ctl(Of Control)(f, "cmbKouzou").Enabled)
                 Assert.True(Ctl(Of Control)(f, "txtTPriceF").Enabled)

                 ' Type 5 has no boxes in either feature panel. Its cmbSyumoku list holds the
                 ' entries of the other types together, and txtBuildF is enabled again.
                 Ctl(Of RadioButton)(f, "rbtnSyubetu6").Checked = True
                 Assert.Empty(Ctl(Of FlowLayoutPanel)(f, "flpTokusen").Controls)
                 Assert.Empty(Ctl(Of FlowLayoutPanel)(f, "flpTokusyoku").Controls)
                 Assert.Equal({"", "新築戸建", "中古戸建", "新築マンション", "中古マンション", "売地", "借地権", "店舗", "事務所", "アパート"}, Items(Ctl(Of ComboBox)(f, "cmbSyumoku")))
                 Assert.True(Ctl(Of Control)(f, "txtBuildF").Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub LineAndStationBoxesFollowEachOther()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Line As CheckBox = Ctl(Of DataCheckBox)(f, "chkLine1").CheckBox
                 Dim Stations() As CheckBox = {1, 2, 3}.Select(Function(i) Ctl(Of DataCheckBox)(f, "chkStation1-" & i).CheckBox).ToArray
                 ' Checking the line checks each of its three stations.
                 Line.Checked = True
                 Assert.All(Stations, Sub(s) Assert.True(s.Checked))
                 ' Unchecking one station unchecks the line but leaves the other stations checked.
                 ' Checking it again, with all three checked, checks the line again.
                 Stations(1).Checked = False
                 Assert.False(Line.Checked)
                 Assert.True(Stations(0).Checked)
                 Stations(1).Checked = True
                 Assert.True(Line.Checked)
                 Line.Checked = False
                 Assert.All(Stations, Sub(s) Assert.False(s.Checked))
                 Stations(0).Checked = True
                 Assert.False(Line.Checked)
                 Assert.False(Ctl(Of DataCheckBox)(f, "chkStation2-1").CheckBox.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub NumberBoxesTakeDigitsAndShowCommas()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Price As TextBox = Ctl(Of TextBox)(f, "txtPriceF")
                 ' Raises a key press on the price box and returns Handled; True means the key was
                 ' refused.
                 Dim Key = Function(c As Char)
                               Dim e As New KeyPressEventArgs(c)
                               Raise(Price, "OnKeyPress", e)
                               Return e.Handled
                           End Function
                 ' Digits and backspace pass; letters and the minus sign are refused.
                 Assert.False(Key("5"c))
                 Assert.True(Key("a"c))
                 Assert.True(Key("-"c))
                 Assert.False(Key(ChrW(8)))
                 ' With nine digits in the box a tenth is refused, while backspace still passes.
                 ' Once the whole text is selected, a typed digit would replace it, so it passes.
                 Price.Text = "123456789"
                 Assert.True(Key("1"c))
                 Assert.False(Key(ChrW(8)))
                 Price.SelectAll()
                 Assert.False(Key("1"c))

                 ' Leaving groups the digits by threes, turning 1234567 into 1,234,567. Entering
                 ' strips the commas again and selects all seven digits.
                 Price.Text = "1234567"
                 Raise(Price, "OnLeave", EventArgs.Empty)
                 Assert.Equal("1,234,567", Price.Text)
                 Raise(Price, "OnEnter", EventArgs.Empty)
                 Assert.Equal("1234567", Price.Text)
                 Assert.Equal(7, Price.SelectionLength)
             End Sub)
    End Sub

    <Fact>
    Public Sub TextBoxesSelectTheirTextOnEntering()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 For Each Name As String In {"txtAddress", "txtName", "txtWebComment", "txtMemo"}
                     Dim t As TextBox = Ctl(Of TextBox)(f, Name)
                     ' Unlike the number boxes, these keep commas and spaces as typed, and
                     ' entering selects the whole text.
                     t.Text = "1,000 円"
                     t.Select(0, 0)
                     Raise(t, "OnEnter", EventArgs.Empty)
                     Assert.Equal("1,000 円", t.Text)
                     Assert.Equal(t.Text.Length, t.SelectionLength)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsTheRowsOfEachKindOfCondition()
        Dim gPath As String = MakeDb()
        ' Every row is registered 100 days ago and built 30 years ago, except that row 2 is
        ' registered 3 days ago and row 3 is built 2 years ago. So txtAddDate=10 finds only 2, and
        ' txtConstYears=10 finds only 3.
        Sqlite(gPath & "B_db/B6ProDB.mdb", "UPDATE bukken SET tourokubi = datetime('now', '-100 days'), chikunengetu_seireki = datetime('now', '-30 years');" &
               "UPDATE bukken SET tourokubi = datetime('now', '-3 days') WHERE bukken_no = 2; UPDATE bukken SET chikunengetu_seireki = datetime('now', '-2 years') WHERE bukken_no = 3")
        ' Each case: the type, the boxes to check or "name=text" to type, the bukken_no expected.
        Dim Cases(,) As String = {
            {"0", "", "1,2,3"},
            {"1", "", "4,5,6"},
            {"0", "chkBunrui1", "1,3"},
            {"0", "chkBunrui2;chkBunrui3", "2"},
            {"0", "chkOption3", "2"},
            {"0", "cmbSyumoku=中古戸建", "2,3"},
            {"0", "cmbKubun=賃貸", "3"},
            {"0", "chkJisya", "1"},
            {"0", "chkLine1", "1,2"},
            {"0", "chkStation2-2", "3"},
            {"0", "chkStation1-1;chkStation2-2", "1,3"},
            {"0", "txtBus=5", "2"},
            {"0", "txtWalk=10", "1"},
            {"0", "txtCar=9", "3"},
            {"0", "txtAddress=中央区", "2"},
            {"0", "txtRoomCountF=4", "1,2"},
            {"0", "chkMadori4;chkMadori5", "1,2"},
            {"0", "txtPriceT=4,500", "2,3"},
            {"0", "txtPriceF=4000;txtPriceT=5000", "2"},
            {"0", "cmbKouzou=鉄骨造", "3"},
            {"0", "cmbHoukou=南", "1"},
            {"0", "txtConstYears=10", "3"},
            {"0", "txtAddDate=10", "2"},
            {"0", "cmbESchool=第二小学校", "2"},
            {"0", "cmbJSchool=第二中学校", "3"},
            {"0", "txtName=王子の家", "3"},
            {"0", "txtWebComment=庭", "2"},
            {"0", "txtMemo=内覧", "2"},
            {"0", "txtPointF=80", "1"},
            {"0", "chkTokusen1", "1"},
            {"0", "chkTokusen2", "3"},
            {"0", "chkTokusen1;chkTokusen2", ""},
            {"0", "chkTokusyoku2", "2"},
            {"1", "txtAdminT=10000", "5,6"},
            {"1", "txtRepairF=9000", "4,6"},
            {"1", "cmbParking=空有", "4"},
            {"1", "txtParkingT=20000", "5"},
            {"2", "txtTPriceT=100", "7"},
            {"2", "txtLandF=115", "8"},
            {"3", "cmbInterest=現状", "9"},
            {"3", "txtInterestF=10", "10"},
            {"3", "txtIncomeF=2000", "9"},
            {"3", "txtBuildT=400", "10"},
            {"3", "txtFloorF=4", "9"}}
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 For i As Integer = 0 To Cases.GetUpperBound(0)
                     ' Clears the form between cases so that one case's settings never carry into
                     ' the next.
                     Ctl(Of Button)(f, "btnClear").PerformClick()
                     ' The type index picks the radio one past it, so type 3 checks rbtnSyubetu4.
                     Ctl(Of RadioButton)(f, "rbtnSyubetu" & (CInt(Cases(i, 0)) + 1)).Checked = True
                     ' RemoveEmptyEntries makes an empty settings list set nothing, so only the
                     ' type applies, as in the first two cases.
                     For Each Setting As String In Cases(i, 1).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                         ' The name before = finds the control. A setting without = is a box to
                         ' check.
                         Dim c As Control = Ctl(Of Control)(f, Setting.Split("="c)(0))
                         If Setting.Contains("=") Then
                             c.Text = Setting.Split("="c)(1)
                         ElseIf TypeOf c Is DataCheckBox Then
                             CType(c, DataCheckBox).CheckBox.Checked = True
                         Else
                             CType(c, CheckBox).Checked = True
                         End If
                     Next
                     ' The settings appear on both sides so that a failure names its case. For
                     ' example, chkTokusen1 finds 1 and chkTokusen2 finds 3, but both together
                     ' find nothing, while two stations find the rows of either, 1 and 3.
                     Assert.Equal(Cases(i, 1) & " " & Cases(i, 2), Cases(i, 1) & " " & String.Join(",", Search(f)))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ABadNumberIsMarkedAndNothingIsSearched()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Price As TextBox = Ctl(Of TextBox)(f, "txtPriceF")
                 ' 1,50 is refused here, though 1,500 is taken further on.
                 Price.Text = "1,50"
                 Ctl(Of TextBox)(f, "txtWalk").Text = "12"
                 Answering(Sub() Ctl(Of Button)(f, "btnSearch").PerformClick(),
                           Sub(m)
                               Assert.Equal("入力チェック", m.Text)
                               Press(m, "OK")
                           End Sub)
                 ' Only the bad box turns red; txtWalk, which is valid, keeps the window colour.
                 ' No search runs, so the grid never gets a source.
                 Assert.Equal(Color.Red, Price.BackColor)
                 Assert.Equal(SystemColors.Window, Ctl(Of TextBox)(f, "txtWalk").BackColor)
                 Assert.Null(Ctl(Of DataGridView)(f, "grdBukken").DataSource)
                 ' Once the number is fixed, the search runs, finds rows 1 and 2, and the red is
                 ' cleared.
                 Price.Text = "1,500"
                 Assert.Equal({1L, 2L}, Search(f))
                 Assert.Equal(SystemColors.Window, Price.BackColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheConditionsAndResults()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 ' Sets conditions of three kinds and puts a set name in the title, all of which
                 ' the clear must undo.
                 Ctl(Of TextBox)(f, "txtPriceF").Text = "1000"
                 Ctl(Of DataCheckBox)(f, "chkLine1").CheckBox.Checked = True
                 Ctl(Of ComboBox)(f, "cmbKubun").Text = "売買"
                 Search(f)
                 f.Text = "物件検索[名前]"
                 Ctl(Of Button)(f, "btnClear").PerformClick()
                 Assert.Equal("", Ctl(Of TextBox)(f, "txtPriceF").Text)
                 ' chkStation1-2 was checked only through its line, so clearing must uncheck it
                 ' too.
                 Assert.False(Ctl(Of DataCheckBox)(f, "chkStation1-2").CheckBox.Checked)
                 Assert.Equal("", Ctl(Of ComboBox)(f, "cmbKubun").Text)
                 Assert.Equal(0, Ctl(Of DataGridView)(f, "grdBukken").Rows.Count)
                 Assert.False(Ctl(Of Button)(f, "btnAdd").Visible)
                 Assert.Equal("物件検索", f.Text)
             End Sub)
    End Sub

    ''' <summary>Every condition on the form: the boxes checked and the texts typed.</summary>
    Private Shared Function Snapshot(ByVal f As frmSearch) As String
        ' Walks every control under the form, depth first in child order, so two snapshots are
        ' equal only when the same boxes are checked and the same texts are typed.
        Dim Parts As New List(Of String)
        Dim Walk As Action(Of Control) = Nothing
        Walk = Sub(c)
                   If TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then
                       ' Checked is read late-bound, since CheckBox and RadioButton share no type
                       ' that declares it. A box inside a DataCheckBox is recorded under the
                       ' DataCheckBox's name, which is the name the tests find it by.
                       If CType(c, Object).Checked Then Parts.Add(If(TypeOf c.Parent Is DataCheckBox, c.Parent.Name, c.Name))
                   ElseIf (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox) AndAlso c.Text <> "" Then
                       Parts.Add(c.Name & "=" & c.Text)
                   End If
                   For Each Child As Control In c.Controls
                       Walk(Child)
                   Next
               End Sub
        Walk(f)
        Return String.Join(" ", Parts)
    End Function

    Private Shared Sub SetConditions(ByVal f As frmSearch)
        ' Sets a condition of nearly every kind on type 1, including comma-grouped numbers, so
        ' that saving and reading cover each kind.
        Ctl(Of RadioButton)(f, "rbtnSyubetu2").Checked = True
        For Each Name As String In {"chkBunrui1", "chkOption1", "chkJisya"}
            Ctl(Of CheckBox)(f, Name).Checked = True
        Next
        For Each Name As String In {"chkLine2", "chkStation1-3", "chkMadori1", "chkMadori3", "chkTokusen1", "chkTokusyoku3"}
            Ctl(Of DataCheckBox)(f, Name).CheckBox.Checked = True
        Next
        For Each Setting As String In {"cmbSyumoku=新築マンション", "cmbKubun=売買", "txtWalk=10", "txtAddress=東京", "txtRoomCountF=1", "txtPriceT=6,000",
                                       "txtAdminT=20,000", "txtRepairF=5,000", "cmbParking=空有", "txtParkingT=30,000", "txtFloorF=2", "txtPointF=50", "cmbKouzou=RC造", "cmbHoukou=南",
                                       "txtConstYears=30", "txtAddDate=4,000", "cmbESchool=第一小学校", "cmbJSchool=第一中学校", "txtName=茅場町マンション", "txtWebComment=ペット", "txtMemo=角"}
            Ctl(Of Control)(f, Setting.Split("="c)(0)).Text = Setting.Split("="c)(1)
        Next
    End Sub

    ''' <summary>Answers the name dialog: an empty name keeps it open, then Name is saved.</summary>
    Private Shared Function NameAs(ByVal Name As String) As Action(Of Form)
        Return Sub(d)
                   Ctl(Of TextBox)(d, "txtSetName").Text = ""
                   Press(d, "保存")
                   Assert.True(d.Visible)
                   Ctl(Of TextBox)(d, "txtSetName").Text = Name
                   Press(d, "保存")
               End Sub
    End Function

    <Fact>
    Public Sub SaveAsNewStoresTheConditionsUnderAName()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 SetConditions(f)
                 Search(f)
                 ' Pressing キャンセル in the name dialog stores no set.
                 Answering(Sub() Ctl(Of Button)(f, "btnAdd").PerformClick(), Sub(d) Press(d, "キャンセル"))
                 Assert.Empty(Rows(gPath, "SELECT * FROM SearchSet"))
                 Answering(Sub() Ctl(Of Button)(f, "btnAdd").PerformClick(), NameAs("茅場町"))
                 Assert.Equal("物件検索[茅場町]", f.Text)
                 Dim SetRow As DataRow = Rows(gPath, "SELECT * FROM SearchSet")(0)
                 ' The first set gets SetID 0. Its second value, 1, equals the type index that
                 ' SetConditions checked, and the memo is empty.
                 Assert.Equal({"0", "1", "茅場町", "", "False", "0"}, SetRow.ItemArray.Select(Function(x) x.ToString).ToArray)
                 Assert.Equal(33, Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 0").Count)
                 Assert.True(Ctl(Of Label)(f, "lblSuccess").Visible)
                 ' The success label hides itself some time later. The sleep and the pump check
                 ' that it does so within the ten-second limit.
                 Threading.Thread.Sleep(1100)
                 PumpUntil(Function() Not Ctl(Of Label)(f, "lblSuccess").Visible)

                 ' A second set takes the next SetID.
                 Answering(Sub() Ctl(Of Button)(f, "btnAdd").PerformClick(), NameAs("二つ目"))
                 Assert.Equal(1L, Rows(gPath, "SELECT * FROM SearchSet WHERE SetName = '二つ目'")(0)("SetID"))
             End Sub)
    End Sub

    <Fact>
    Public Sub OverwriteReplacesTheCurrentSet()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Ctl(Of TextBox)(f, "txtPriceF").Text = "3,000"
                 Search(f)
                 ' With no current set, 上書き保存 asks for a name, as 新規保存 does.
                 Answering(Sub() Ctl(Of Button)(f, "btnUpd").PerformClick(), NameAs("価格"))
                 Ctl(Of TextBox)(f, "txtPriceF").Text = "5,000"
                 Ctl(Of CheckBox)(f, "chkJisya").Checked = True
                 Search(f)
                 ' A set is now current, so this saves without a dialog. No Answering wraps the
                 ' click, so a modal here would block the test.
                 Ctl(Of Button)(f, "btnUpd").PerformClick()
                 Assert.True(Ctl(Of Label)(f, "lblSuccess").Visible)
                 Assert.Equal(1, Rows(gPath, "SELECT * FROM SearchSet").Count)
                 Dim Conds As DataRowCollection = Rows(gPath, "SELECT * FROM SearchConditions WHERE SetID = 0 ORDER BY CondID")
                 ' The changed price is stored as 5000 without its comma, and the 自社 condition is
                 ' added, still under the one set.
                 Assert.Equal("5000", Conds.Cast(Of DataRow).First(Function(r) r("LocalName").ToString = "価格")("FromValue"))
                 Assert.Contains(Conds.Cast(Of DataRow), Function(r) r("LocalName").ToString = "自社")

                 ' A set deleted meanwhile can't be overwritten.
                 Sqlite(gPath & "B_db/B6ProDB.mdb", "DELETE FROM SearchConditions; DELETE FROM SearchSet")
                 Ctl(Of Label)(f, "lblSuccess").Visible = False
                 ' With its set gone, the overwrite shows lblFailed and stores no conditions.
                 Ctl(Of Button)(f, "btnUpd").PerformClick()
                 Assert.True(Ctl(Of Label)(f, "lblFailed").Visible)
                 Assert.Empty(Rows(gPath, "SELECT * FROM SearchConditions"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ReadingASavedSetPutsItsConditionsBackAndSearches()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 SetConditions(f)
                 Search(f)
                 ' The snapshot taken before saving is the target. Clearing and switching to type
                 ' 0 make the form differ from it.
                 Dim Before As String = Snapshot(f)
                 Answering(Sub() Ctl(Of Button)(f, "btnAdd").PerformClick(), NameAs("全部"))
                 Ctl(Of Button)(f, "btnClear").PerformClick()
                 Ctl(Of RadioButton)(f, "rbtnSyubetu1").Checked = True
                 Assert.NotEqual(Before, Snapshot(f))

                 Dim Grid As DataGridView = Ctl(Of DataGridView)(f, "grdBukken")
                 Dim Shown As Boolean = False
                 ' The handler is added before reading, because reading the set starts a search.
                 AddHandler Grid.DataSourceChanged, Sub() Shown = True
                 Answering(Sub() Ctl(Of Button)(f, "btnRestore").PerformClick(),
                           Sub(l)
                               Dim List As DataGridView = Ctl(Of DataGridView)(l, "grdSearchSet")
                               ' In the set list, selects the first row and chooses tsmiRead from
                               ' its menu.
                               List.CurrentCell = List.Rows(0).Cells("SetName")
                               List.ContextMenuStrip.Items("tsmiRead").PerformClick()
                           End Sub)
                 PumpUntil(Function() Shown AndAlso f.Cursor Is Cursors.Default)
                 ' The conditions, the title and the result (row 4 alone) all come back as they
                 ' were saved.
                 Assert.Equal(Before, Snapshot(f))
                 Assert.Equal("物件検索[全部]", f.Text)
                 Assert.Equal({4L}, CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CLng(r("bukken_no"))).ToArray)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheArrowTurnsTheSplit()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Pic As PictureBox = Ctl(Of PictureBox)(f, "picOrientation")
                 Dim Split As SplitContainer = Ctl(Of SplitContainer)(f, "SplitContainer")
                 Dim Down As Image = Pic.Image
                 Assert.Equal(Orientation.Horizontal, Split.Orientation)
                 ' Each click flips the split between horizontal and vertical and swaps the arrow
                 ' image.
                 Raise(Pic, "OnClick", EventArgs.Empty)
                 Assert.Equal(Orientation.Vertical, Split.Orientation)
                 Assert.NotSame(Down, Pic.Image)
                 Raise(Pic, "OnClick", EventArgs.Empty)
                 Assert.Equal(Orientation.Horizontal, Split.Orientation)
             End Sub)
    End Sub

    <Fact>
    Public Sub EnterMovesTheFocus()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Bus As TextBox = Ctl(Of TextBox)(f, "txtBus")
                 ' Activate, Focus and DoEvents make the box really focused before the key is
                 ' raised.
                 f.Activate()
                 Bus.Focus()
                 Application.DoEvents()
                 Assert.True(Bus.Focused)
                 ' Enter moves to the next box, txtWalk, and Shift+Enter moves back.
                 Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 Assert.True(Ctl(Of TextBox)(f, "txtWalk").Focused)
                 Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter Or Keys.Shift))
                 Assert.True(Bus.Focused)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheStateForTheHostAndTheNextOpening()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Ctl(Of RadioButton)(f, "rbtnSyubetu3").Checked = True
                 Ctl(Of TextBox)(f, "txtLandF").Text = "100"
                 Search(f)
                 ' Changes the column width and the split orientation so the state files have
                 ' something to carry.
                 Ctl(Of DataGridView)(f, "grdBukken").Columns("bukken_name").Width = 222
                 Raise(Ctl(Of PictureBox)(f, "picOrientation"), "OnClick", EventArgs.Empty)
                 f.Close()
                 Assert.True(f.IsDisposed)
                 ' At close the form leaves for the host the type shown (2, from rbtnSyubetu3) and
                 ' the last SQL, with ? marks for its parameters.
                 Assert.Equal(2, f.LoadSyubetu)
                 Assert.Equal("SELECT * FROM bukken WHERE syubetu = ? AND tochimenseki >= ? ORDER BY bukken_no", f.LastSQL)
                 Assert.True(File.Exists(gPath & "SearchFormState.xml"))
                 Assert.True(File.Exists(gPath & "GridState.xml"))

                 ' Reopening with that type restores the orientation at once, and restores the
                 ' column width once a search fills the grid.
                 Dim g As frmSearch = Open(gPath, f.LoadSyubetu)
                 Assert.Equal(Orientation.Vertical, Ctl(Of SplitContainer)(g, "SplitContainer").Orientation)
                 Search(g)
                 Assert.Equal(222, Ctl(Of DataGridView)(g, "grdBukken").Columns("bukken_name").Width)
             End Sub)
    End Sub

    ''' <summary>Holds the database locked, so that a search waits, until the lock is disposed.</summary>
    Private Shared Function Lock(ByVal gPath As String) As IDisposable
        ' A second connection takes an exclusive lock, so the form's queries wait. The connection
        ' is returned as the IDisposable whose disposal ends the lock.
        Dim Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & gPath & "B_db/B6ProDB.mdb")
        Cn.Open()
        Using Cmd As New Mono.Data.Sqlite.SqliteCommand("BEGIN EXCLUSIVE", Cn)
            Cmd.ExecuteNonQuery()
        End Using
        Return Cn
    End Function

    ''' <summary>
    ''' Does Act once the search's results are shown, after the worker has ended and before the
    ''' form handles its end.
    ''' </summary>
    Private Shared Sub AfterTheWorker(ByVal f As frmSearch, ByVal Act As Action)
        Dim Grid As DataGridView = Ctl(Of DataGridView)(f, "grdBukken")
        Dim Shown As EventHandler = Nothing
        ' The handler removes itself on its first call, so only the next result triggers Act.
        ' BeginInvoke runs Act on the UI thread after the current message, and the half-second
        ' sleep gives the worker time to end first.
        Shown = Sub()
                    RemoveHandler Grid.DataSourceChanged, Shown
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        Threading.Thread.Sleep(500)
                                                        Act()
                                                    End Sub))
                End Sub
        AddHandler Grid.DataSourceChanged, Shown
    End Sub

    <Fact>
    Public Sub AClickDuringASearchRestartsIt()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Dim Grid As DataGridView = Ctl(Of DataGridView)(f, "grdBukken")
                 ' Under the lock the first search can't finish, so the second click, with a price
                 ' set, must replace it.
                 Using Lock(gPath)
                     Ctl(Of Button)(f, "btnSearch").PerformClick()
                     Ctl(Of TextBox)(f, "txtPriceF").Text = "4000"
                     Ctl(Of Button)(f, "btnSearch").PerformClick()
                 End Using
                 ' After the lock is released, the only result left shown may be the restarted
                 ' search's two rows.
                 PumpUntil(Function() f.Cursor Is Cursors.Default AndAlso Grid.DataSource IsNot Nothing AndAlso CType(Grid.DataSource, DataTable).Rows.Count = 2)

                 ' A click after the worker's last look for a stop, before its end is handled.
                 Ctl(Of TextBox)(f, "txtPriceF").Text = ""
                 ' The search now starts with no price and would show three rows. Act types 4000
                 ' and clicks as that result appears, so the final result must be the two rows for
                 ' 4000.
                 AfterTheWorker(f, Sub()
                                       Ctl(Of TextBox)(f, "txtPriceF").Text = "4000"
                                       Ctl(Of Button)(f, "btnSearch").PerformClick()
                                   End Sub)
                 Ctl(Of Button)(f, "btnSearch").PerformClick()
                 PumpUntil(Function() f.Cursor Is Cursors.Default AndAlso CType(Grid.DataSource, DataTable).Rows.Count = 2)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingDuringASearchStopsItThenCloses()
        Dim gPath As String = MakeDb()
        OnUI(Sub()
                 Dim f As frmSearch = Open(gPath)
                 Using Lock(gPath)
                     Ctl(Of Button)(f, "btnSearch").PerformClick()
                     ' Closing while the search is held waits for the search to stop instead of
                     ' disposing the form at once.
                     f.Close()
                     Assert.False(f.IsDisposed)
                 End Using
                 PumpUntil(Function() f.IsDisposed)
                 ' LastSQL holds the stopped search's SQL, which has the type condition alone.
                 Assert.Equal("SELECT * FROM bukken WHERE syubetu = ? ORDER BY bukken_no", f.LastSQL)

                 ' Closing after the worker's last look for a stop, before its end is handled.
                 Dim g As frmSearch = Open(gPath)
                 ' Here Act closes the form just as its result is shown, and the form must still
                 ' end up disposed.
                 AfterTheWorker(g, AddressOf g.Close)
                 Ctl(Of Button)(g, "btnSearch").PerformClick()
                 PumpUntil(Function() g.IsDisposed)
             End Sub)
    End Sub

End Class
