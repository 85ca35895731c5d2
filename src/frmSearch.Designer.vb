Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpMain1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpSyubetu = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbtnSyubetu1 = New System.Windows.Forms.RadioButton()
        Me.rbtnSyubetu2 = New System.Windows.Forms.RadioButton()
        Me.rbtnSyubetu3 = New System.Windows.Forms.RadioButton()
        Me.rbtnSyubetu4 = New System.Windows.Forms.RadioButton()
        Me.rbtnSyubetu5 = New System.Windows.Forms.RadioButton()
        Me.rbtnSyubetu6 = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkBunrui1 = New System.Windows.Forms.CheckBox()
        Me.chkBunrui2 = New System.Windows.Forms.CheckBox()
        Me.chkBunrui3 = New System.Windows.Forms.CheckBox()
        Me.chkBunrui4 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkOption1 = New System.Windows.Forms.CheckBox()
        Me.chkOption2 = New System.Windows.Forms.CheckBox()
        Me.chkOption3 = New System.Windows.Forms.CheckBox()
        Me.chkOption4 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbSyumoku = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbKubun = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkJisya = New System.Windows.Forms.CheckBox()
        Me.flpStation = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBus = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtWalk = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtCar = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.flpMadori = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRoomCountT = New System.Windows.Forms.TextBox()
        Me.txtRoomCountF = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.flpMain2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPriceT = New System.Windows.Forms.TextBox()
        Me.txtPriceF = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTPriceT = New System.Windows.Forms.TextBox()
        Me.txtTPriceF = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtIncomeT = New System.Windows.Forms.TextBox()
        Me.txtIncomeF = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtInterestT = New System.Windows.Forms.TextBox()
        Me.cmbInterest = New System.Windows.Forms.ComboBox()
        Me.txtInterestF = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtAdminT = New System.Windows.Forms.TextBox()
        Me.txtAdminF = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtParkingT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbParking = New System.Windows.Forms.ComboBox()
        Me.txtParkingF = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRepairT = New System.Windows.Forms.TextBox()
        Me.txtRepairF = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtLandT = New System.Windows.Forms.TextBox()
        Me.txtLandF = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtFloorT = New System.Windows.Forms.TextBox()
        Me.txtFloorF = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtBuildT = New System.Windows.Forms.TextBox()
        Me.txtBuildF = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.cmbKouzou = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.cmbHoukou = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtConstYears = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.cmbESchool = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.cmbJSchool = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.txtWebComment = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.flpTokusyoku = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpTokusen = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblFailed = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblSuccess = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnUpd = New System.Windows.Forms.Button()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.grdBukken = New System.Windows.Forms.DataGridView()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.picOrientation = New System.Windows.Forms.PictureBox()
        Me.lblSearchCount = New System.Windows.Forms.Label()
        Me.bwSearch = New System.ComponentModel.BackgroundWorker()
        Me.tmSave = New System.Windows.Forms.Timer(Me.components)
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtPointT = New System.Windows.Forms.TextBox()
        Me.txtPointF = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.flpMain.SuspendLayout()
        Me.flpMain1.SuspendLayout()
        Me.flpSyubetu.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.flpMadori.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.flpMain2.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        CType(Me.picOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel31.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer
        '
        Me.SplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.flpMain)
        Me.SplitContainer.Panel1.Controls.Add(Me.Panel23)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.grdBukken)
        Me.SplitContainer.Panel2.Controls.Add(Me.Panel25)
        Me.SplitContainer.Size = New System.Drawing.Size(760, 551)
        Me.SplitContainer.SplitterDistance = 339
        Me.SplitContainer.TabIndex = 0
        '
        'flpMain
        '
        Me.flpMain.AutoScroll = True
        Me.flpMain.AutoSize = True
        Me.flpMain.BackColor = System.Drawing.Color.LightBlue
        Me.flpMain.Controls.Add(Me.flpMain1)
        Me.flpMain.Controls.Add(Me.flpMain2)
        Me.flpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMain.Location = New System.Drawing.Point(0, 40)
        Me.flpMain.Margin = New System.Windows.Forms.Padding(0)
        Me.flpMain.Name = "flpMain"
        Me.flpMain.Size = New System.Drawing.Size(758, 297)
        Me.flpMain.TabIndex = 1
        '
        'flpMain1
        '
        Me.flpMain1.AutoSize = True
        Me.flpMain1.BackColor = System.Drawing.Color.LightBlue
        Me.flpMain1.Controls.Add(Me.flpSyubetu)
        Me.flpMain1.Controls.Add(Me.FlowLayoutPanel3)
        Me.flpMain1.Controls.Add(Me.FlowLayoutPanel4)
        Me.flpMain1.Controls.Add(Me.FlowLayoutPanel2)
        Me.flpMain1.Controls.Add(Me.flpStation)
        Me.flpMain1.Controls.Add(Me.FlowLayoutPanel1)
        Me.flpMain1.Controls.Add(Me.flpMadori)
        Me.flpMain1.Location = New System.Drawing.Point(0, 0)
        Me.flpMain1.Margin = New System.Windows.Forms.Padding(0)
        Me.flpMain1.MaximumSize = New System.Drawing.Size(741, 0)
        Me.flpMain1.MinimumSize = New System.Drawing.Size(741, 0)
        Me.flpMain1.Name = "flpMain1"
        Me.flpMain1.Size = New System.Drawing.Size(741, 268)
        Me.flpMain1.TabIndex = 0
        '
        'flpSyubetu
        '
        Me.flpSyubetu.AutoSize = True
        Me.flpSyubetu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu1)
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu2)
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu3)
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu4)
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu5)
        Me.flpSyubetu.Controls.Add(Me.rbtnSyubetu6)
        Me.flpSyubetu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.flpSyubetu.Location = New System.Drawing.Point(3, 3)
        Me.flpSyubetu.MinimumSize = New System.Drawing.Size(735, 25)
        Me.flpSyubetu.Name = "flpSyubetu"
        Me.flpSyubetu.Size = New System.Drawing.Size(735, 25)
        Me.flpSyubetu.TabIndex = 0
        '
        'rbtnSyubetu1
        '
        Me.rbtnSyubetu1.AutoSize = True
        Me.rbtnSyubetu1.BackColor = System.Drawing.Color.LightBlue
        Me.rbtnSyubetu1.Checked = True
        Me.rbtnSyubetu1.Location = New System.Drawing.Point(3, 3)
        Me.rbtnSyubetu1.Name = "rbtnSyubetu1"
        Me.rbtnSyubetu1.Size = New System.Drawing.Size(61, 17)
        Me.rbtnSyubetu1.TabIndex = 0
        Me.rbtnSyubetu1.TabStop = True
        Me.rbtnSyubetu1.Text = "戸建て"
        Me.rbtnSyubetu1.UseVisualStyleBackColor = False
        '
        'rbtnSyubetu2
        '
        Me.rbtnSyubetu2.AutoSize = True
        Me.rbtnSyubetu2.Location = New System.Drawing.Point(70, 3)
        Me.rbtnSyubetu2.Name = "rbtnSyubetu2"
        Me.rbtnSyubetu2.Size = New System.Drawing.Size(73, 17)
        Me.rbtnSyubetu2.TabIndex = 1
        Me.rbtnSyubetu2.Text = "マンション"
        Me.rbtnSyubetu2.UseVisualStyleBackColor = True
        '
        'rbtnSyubetu3
        '
        Me.rbtnSyubetu3.AutoSize = True
        Me.rbtnSyubetu3.Location = New System.Drawing.Point(149, 3)
        Me.rbtnSyubetu3.Name = "rbtnSyubetu3"
        Me.rbtnSyubetu3.Size = New System.Drawing.Size(51, 17)
        Me.rbtnSyubetu3.TabIndex = 2
        Me.rbtnSyubetu3.Text = "土地"
        Me.rbtnSyubetu3.UseVisualStyleBackColor = True
        '
        'rbtnSyubetu4
        '
        Me.rbtnSyubetu4.AutoSize = True
        Me.rbtnSyubetu4.Location = New System.Drawing.Point(206, 3)
        Me.rbtnSyubetu4.Name = "rbtnSyubetu4"
        Me.rbtnSyubetu4.Size = New System.Drawing.Size(77, 17)
        Me.rbtnSyubetu4.TabIndex = 3
        Me.rbtnSyubetu4.Text = "建物全部"
        Me.rbtnSyubetu4.UseVisualStyleBackColor = True
        '
        'rbtnSyubetu5
        '
        Me.rbtnSyubetu5.AutoSize = True
        Me.rbtnSyubetu5.Location = New System.Drawing.Point(289, 3)
        Me.rbtnSyubetu5.Name = "rbtnSyubetu5"
        Me.rbtnSyubetu5.Size = New System.Drawing.Size(77, 17)
        Me.rbtnSyubetu5.TabIndex = 4
        Me.rbtnSyubetu5.Text = "建物一部"
        Me.rbtnSyubetu5.UseVisualStyleBackColor = True
        '
        'rbtnSyubetu6
        '
        Me.rbtnSyubetu6.AutoSize = True
        Me.rbtnSyubetu6.Location = New System.Drawing.Point(372, 3)
        Me.rbtnSyubetu6.Name = "rbtnSyubetu6"
        Me.rbtnSyubetu6.Size = New System.Drawing.Size(48, 17)
        Me.rbtnSyubetu6.TabIndex = 5
        Me.rbtnSyubetu6.Text = "全て"
        Me.rbtnSyubetu6.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel3.Controls.Add(Me.chkBunrui1)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkBunrui2)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkBunrui3)
        Me.FlowLayoutPanel3.Controls.Add(Me.chkBunrui4)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 34)
        Me.FlowLayoutPanel3.MinimumSize = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel3.TabIndex = 1
        '
        'chkBunrui1
        '
        Me.chkBunrui1.AutoSize = True
        Me.chkBunrui1.Location = New System.Drawing.Point(3, 3)
        Me.chkBunrui1.Name = "chkBunrui1"
        Me.chkBunrui1.Size = New System.Drawing.Size(52, 17)
        Me.chkBunrui1.TabIndex = 0
        Me.chkBunrui1.Text = "通常"
        Me.chkBunrui1.UseVisualStyleBackColor = True
        '
        'chkBunrui2
        '
        Me.chkBunrui2.AutoSize = True
        Me.chkBunrui2.Location = New System.Drawing.Point(61, 3)
        Me.chkBunrui2.Name = "chkBunrui2"
        Me.chkBunrui2.Size = New System.Drawing.Size(65, 17)
        Me.chkBunrui2.TabIndex = 1
        Me.chkBunrui2.Text = "商談中"
        Me.chkBunrui2.UseVisualStyleBackColor = True
        '
        'chkBunrui3
        '
        Me.chkBunrui3.AutoSize = True
        Me.chkBunrui3.Location = New System.Drawing.Point(132, 3)
        Me.chkBunrui3.Name = "chkBunrui3"
        Me.chkBunrui3.Size = New System.Drawing.Size(65, 17)
        Me.chkBunrui3.TabIndex = 2
        Me.chkBunrui3.Text = "成約済"
        Me.chkBunrui3.UseVisualStyleBackColor = True
        '
        'chkBunrui4
        '
        Me.chkBunrui4.AutoSize = True
        Me.chkBunrui4.Location = New System.Drawing.Point(203, 3)
        Me.chkBunrui4.Name = "chkBunrui4"
        Me.chkBunrui4.Size = New System.Drawing.Size(63, 17)
        Me.chkBunrui4.TabIndex = 3
        Me.chkBunrui4.Text = "売止め"
        Me.chkBunrui4.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel4.Controls.Add(Me.chkOption1)
        Me.FlowLayoutPanel4.Controls.Add(Me.chkOption2)
        Me.FlowLayoutPanel4.Controls.Add(Me.chkOption3)
        Me.FlowLayoutPanel4.Controls.Add(Me.chkOption4)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 65)
        Me.FlowLayoutPanel4.MinimumSize = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel4.TabIndex = 2
        '
        'chkOption1
        '
        Me.chkOption1.AutoSize = True
        Me.chkOption1.Location = New System.Drawing.Point(3, 3)
        Me.chkOption1.Name = "chkOption1"
        Me.chkOption1.Size = New System.Drawing.Size(52, 17)
        Me.chkOption1.TabIndex = 0
        Me.chkOption1.Text = "一般"
        Me.chkOption1.UseVisualStyleBackColor = True
        '
        'chkOption2
        '
        Me.chkOption2.AutoSize = True
        Me.chkOption2.Location = New System.Drawing.Point(61, 3)
        Me.chkOption2.Name = "chkOption2"
        Me.chkOption2.Size = New System.Drawing.Size(57, 17)
        Me.chkOption2.TabIndex = 1
        Me.chkOption2.Text = "メール"
        Me.chkOption2.UseVisualStyleBackColor = True
        '
        'chkOption3
        '
        Me.chkOption3.AutoSize = True
        Me.chkOption3.Location = New System.Drawing.Point(124, 3)
        Me.chkOption3.Name = "chkOption3"
        Me.chkOption3.Size = New System.Drawing.Size(52, 17)
        Me.chkOption3.TabIndex = 2
        Me.chkOption3.Text = "会員"
        Me.chkOption3.UseVisualStyleBackColor = True
        '
        'chkOption4
        '
        Me.chkOption4.AutoSize = True
        Me.chkOption4.Location = New System.Drawing.Point(182, 3)
        Me.chkOption4.Name = "chkOption4"
        Me.chkOption4.Size = New System.Drawing.Size(44, 17)
        Me.chkOption4.TabIndex = 3
        Me.chkOption4.Text = "ラフ"
        Me.chkOption4.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 96)
        Me.FlowLayoutPanel2.MinimumSize = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(735, 31)
        Me.FlowLayoutPanel2.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbSyumoku)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(161, 29)
        Me.Panel2.TabIndex = 0
        '
        'cmbSyumoku
        '
        Me.cmbSyumoku.FormattingEnabled = True
        Me.cmbSyumoku.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbSyumoku.Location = New System.Drawing.Point(32, 4)
        Me.cmbSyumoku.MaxLength = 20
        Me.cmbSyumoku.Name = "cmbSyumoku"
        Me.cmbSyumoku.Size = New System.Drawing.Size(121, 21)
        Me.cmbSyumoku.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "種目"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbKubun)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(161, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(161, 29)
        Me.Panel3.TabIndex = 1
        '
        'cmbKubun
        '
        Me.cmbKubun.FormattingEnabled = True
        Me.cmbKubun.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbKubun.Location = New System.Drawing.Point(32, 4)
        Me.cmbKubun.MaxLength = 20
        Me.cmbKubun.Name = "cmbKubun"
        Me.cmbKubun.Size = New System.Drawing.Size(121, 21)
        Me.cmbKubun.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "区分"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.chkJisya)
        Me.Panel4.Location = New System.Drawing.Point(322, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(95, 29)
        Me.Panel4.TabIndex = 2
        '
        'chkJisya
        '
        Me.chkJisya.AutoSize = True
        Me.chkJisya.Location = New System.Drawing.Point(24, 8)
        Me.chkJisya.Name = "chkJisya"
        Me.chkJisya.Size = New System.Drawing.Size(52, 17)
        Me.chkJisya.TabIndex = 0
        Me.chkJisya.Text = "自社"
        Me.chkJisya.UseVisualStyleBackColor = True
        '
        'flpStation
        '
        Me.flpStation.AutoSize = True
        Me.flpStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpStation.Location = New System.Drawing.Point(3, 133)
        Me.flpStation.MinimumSize = New System.Drawing.Size(735, 25)
        Me.flpStation.Name = "flpStation"
        Me.flpStation.Size = New System.Drawing.Size(735, 25)
        Me.flpStation.TabIndex = 4
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel17)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 164)
        Me.FlowLayoutPanel1.MinimumSize = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(735, 60)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtBus)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(143, 29)
        Me.Panel1.TabIndex = 0
        '
        'txtBus
        '
        Me.txtBus.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBus.Location = New System.Drawing.Point(32, 4)
        Me.txtBus.MaxLength = 5
        Me.txtBus.Name = "txtBus"
        Me.txtBus.Size = New System.Drawing.Size(52, 20)
        Me.txtBus.TabIndex = 0
        Me.txtBus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(85, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "分以内"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "バス"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtWalk)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(143, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(143, 29)
        Me.Panel5.TabIndex = 1
        '
        'txtWalk
        '
        Me.txtWalk.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWalk.Location = New System.Drawing.Point(32, 4)
        Me.txtWalk.MaxLength = 5
        Me.txtWalk.Name = "txtWalk"
        Me.txtWalk.Size = New System.Drawing.Size(52, 20)
        Me.txtWalk.TabIndex = 0
        Me.txtWalk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(85, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "分以内"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "徒歩"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtCar)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Location = New System.Drawing.Point(286, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(143, 29)
        Me.Panel7.TabIndex = 2
        '
        'txtCar
        '
        Me.txtCar.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCar.Location = New System.Drawing.Point(21, 4)
        Me.txtCar.MaxLength = 5
        Me.txtCar.Name = "txtCar"
        Me.txtCar.Size = New System.Drawing.Size(52, 20)
        Me.txtCar.TabIndex = 0
        Me.txtCar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(74, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "分以内"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "車"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.txtAddress)
        Me.Panel17.Controls.Add(Me.Label40)
        Me.Panel17.Location = New System.Drawing.Point(0, 29)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(429, 29)
        Me.Panel17.TabIndex = 3
        '
        'txtAddress
        '
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(32, 4)
        Me.txtAddress.MaxLength = 50
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(394, 20)
        Me.txtAddress.TabIndex = 0
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(0, 9)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "住所"
        '
        'flpMadori
        '
        Me.flpMadori.AutoSize = True
        Me.flpMadori.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpMadori.Controls.Add(Me.Panel18)
        Me.flpMadori.Location = New System.Drawing.Point(3, 230)
        Me.flpMadori.MinimumSize = New System.Drawing.Size(735, 25)
        Me.flpMadori.Name = "flpMadori"
        Me.flpMadori.Size = New System.Drawing.Size(735, 35)
        Me.flpMadori.TabIndex = 6
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Label4)
        Me.Panel18.Controls.Add(Me.txtRoomCountT)
        Me.Panel18.Controls.Add(Me.txtRoomCountF)
        Me.Panel18.Controls.Add(Me.Label41)
        Me.flpMadori.SetFlowBreak(Me.Panel18, True)
        Me.Panel18.Location = New System.Drawing.Point(3, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(177, 27)
        Me.Panel18.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(92, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "～"
        '
        'txtRoomCountT
        '
        Me.txtRoomCountT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRoomCountT.Location = New System.Drawing.Point(121, 3)
        Me.txtRoomCountT.MaxLength = 3
        Me.txtRoomCountT.Name = "txtRoomCountT"
        Me.txtRoomCountT.Size = New System.Drawing.Size(39, 20)
        Me.txtRoomCountT.TabIndex = 1
        Me.txtRoomCountT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRoomCountF
        '
        Me.txtRoomCountF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRoomCountF.Location = New System.Drawing.Point(47, 3)
        Me.txtRoomCountF.MaxLength = 3
        Me.txtRoomCountF.Name = "txtRoomCountF"
        Me.txtRoomCountF.Size = New System.Drawing.Size(39, 20)
        Me.txtRoomCountF.TabIndex = 0
        Me.txtRoomCountF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(0, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(46, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "部屋数"
        '
        'flpMain2
        '
        Me.flpMain2.AutoSize = True
        Me.flpMain2.BackColor = System.Drawing.Color.LightBlue
        Me.flpMain2.Controls.Add(Me.FlowLayoutPanel5)
        Me.flpMain2.Controls.Add(Me.flpTokusyoku)
        Me.flpMain2.Controls.Add(Me.flpTokusen)
        Me.flpMain2.Location = New System.Drawing.Point(0, 268)
        Me.flpMain2.Margin = New System.Windows.Forms.Padding(0)
        Me.flpMain2.MaximumSize = New System.Drawing.Size(741, 0)
        Me.flpMain2.MinimumSize = New System.Drawing.Size(741, 0)
        Me.flpMain2.Name = "flpMain2"
        Me.flpMain2.Size = New System.Drawing.Size(741, 389)
        Me.flpMain2.TabIndex = 1
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel8)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel9)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel10)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel11)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel13)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel12)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel14)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel26)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel15)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel31)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel29)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel30)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel16)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel22)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel24)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel21)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel27)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel28)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.MinimumSize = New System.Drawing.Size(735, 25)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(735, 321)
        Me.FlowLayoutPanel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.txtPriceT)
        Me.Panel6.Controls.Add(Me.txtPriceF)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(344, 29)
        Me.Panel6.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(180, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "～"
        '
        'txtPriceT
        '
        Me.txtPriceT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPriceT.Location = New System.Drawing.Point(204, 4)
        Me.txtPriceT.MaxLength = 11
        Me.txtPriceT.Name = "txtPriceT"
        Me.txtPriceT.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceT.TabIndex = 1
        Me.txtPriceT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPriceF
        '
        Me.txtPriceF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPriceF.Location = New System.Drawing.Point(75, 4)
        Me.txtPriceF.MaxLength = 11
        Me.txtPriceF.Name = "txtPriceF"
        Me.txtPriceF.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceF.TabIndex = 0
        Me.txtPriceF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(305, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "万円"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(0, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "価格"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label25)
        Me.Panel8.Controls.Add(Me.txtTPriceT)
        Me.Panel8.Controls.Add(Me.txtTPriceF)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel8, True)
        Me.Panel8.Location = New System.Drawing.Point(344, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(344, 29)
        Me.Panel8.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(153, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 13)
        Me.Label25.TabIndex = 9
        Me.Label25.Text = "～"
        '
        'txtTPriceT
        '
        Me.txtTPriceT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTPriceT.Location = New System.Drawing.Point(177, 4)
        Me.txtTPriceT.MaxLength = 11
        Me.txtTPriceT.Name = "txtTPriceT"
        Me.txtTPriceT.Size = New System.Drawing.Size(100, 20)
        Me.txtTPriceT.TabIndex = 1
        Me.txtTPriceT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTPriceF
        '
        Me.txtTPriceF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTPriceF.Location = New System.Drawing.Point(48, 4)
        Me.txtTPriceF.MaxLength = 11
        Me.txtTPriceF.Name = "txtTPriceF"
        Me.txtTPriceF.Size = New System.Drawing.Size(100, 20)
        Me.txtTPriceF.TabIndex = 0
        Me.txtTPriceF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(278, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "万円"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(0, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "坪単価"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.txtIncomeT)
        Me.Panel9.Controls.Add(Me.txtIncomeF)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.Label15)
        Me.Panel9.Location = New System.Drawing.Point(0, 29)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(344, 29)
        Me.Panel9.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(180, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "～"
        '
        'txtIncomeT
        '
        Me.txtIncomeT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtIncomeT.Location = New System.Drawing.Point(204, 4)
        Me.txtIncomeT.MaxLength = 11
        Me.txtIncomeT.Name = "txtIncomeT"
        Me.txtIncomeT.Size = New System.Drawing.Size(100, 20)
        Me.txtIncomeT.TabIndex = 1
        Me.txtIncomeT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeF
        '
        Me.txtIncomeF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtIncomeF.Location = New System.Drawing.Point(75, 4)
        Me.txtIncomeF.MaxLength = 11
        Me.txtIncomeF.Name = "txtIncomeF"
        Me.txtIncomeF.Size = New System.Drawing.Size(100, 20)
        Me.txtIncomeF.TabIndex = 0
        Me.txtIncomeF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(305, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "万円"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(0, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "年間収入"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.txtInterestT)
        Me.Panel10.Controls.Add(Me.cmbInterest)
        Me.Panel10.Controls.Add(Me.txtInterestF)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.Label17)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel10, True)
        Me.Panel10.Location = New System.Drawing.Point(344, 29)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(373, 29)
        Me.Panel10.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(222, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "～"
        '
        'txtInterestT
        '
        Me.txtInterestT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtInterestT.Location = New System.Drawing.Point(246, 4)
        Me.txtInterestT.MaxLength = 11
        Me.txtInterestT.Name = "txtInterestT"
        Me.txtInterestT.Size = New System.Drawing.Size(100, 20)
        Me.txtInterestT.TabIndex = 2
        Me.txtInterestT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbInterest
        '
        Me.cmbInterest.FormattingEnabled = True
        Me.cmbInterest.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbInterest.Items.AddRange(New Object() {"", "現状", "予想"})
        Me.cmbInterest.Location = New System.Drawing.Point(47, 4)
        Me.cmbInterest.MaxLength = 10
        Me.cmbInterest.Name = "cmbInterest"
        Me.cmbInterest.Size = New System.Drawing.Size(66, 21)
        Me.cmbInterest.TabIndex = 0
        '
        'txtInterestF
        '
        Me.txtInterestF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtInterestF.Location = New System.Drawing.Point(117, 4)
        Me.txtInterestF.MaxLength = 11
        Me.txtInterestF.Name = "txtInterestF"
        Me.txtInterestF.Size = New System.Drawing.Size(100, 20)
        Me.txtInterestF.TabIndex = 1
        Me.txtInterestF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(347, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "％"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(0, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "利回り"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label28)
        Me.Panel11.Controls.Add(Me.txtAdminT)
        Me.Panel11.Controls.Add(Me.txtAdminF)
        Me.Panel11.Controls.Add(Me.Label18)
        Me.Panel11.Controls.Add(Me.Label19)
        Me.Panel11.Location = New System.Drawing.Point(0, 58)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(344, 29)
        Me.Panel11.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(180, 9)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(20, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "～"
        '
        'txtAdminT
        '
        Me.txtAdminT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAdminT.Location = New System.Drawing.Point(204, 4)
        Me.txtAdminT.MaxLength = 11
        Me.txtAdminT.Name = "txtAdminT"
        Me.txtAdminT.Size = New System.Drawing.Size(100, 20)
        Me.txtAdminT.TabIndex = 1
        Me.txtAdminT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAdminF
        '
        Me.txtAdminF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAdminF.Location = New System.Drawing.Point(75, 4)
        Me.txtAdminF.MaxLength = 11
        Me.txtAdminF.Name = "txtAdminF"
        Me.txtAdminF.Size = New System.Drawing.Size(100, 20)
        Me.txtAdminF.TabIndex = 0
        Me.txtAdminF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(305, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "円"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(0, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "管理費"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Label30)
        Me.Panel13.Controls.Add(Me.txtParkingT)
        Me.Panel13.Controls.Add(Me.Label22)
        Me.Panel13.Controls.Add(Me.cmbParking)
        Me.Panel13.Controls.Add(Me.txtParkingF)
        Me.Panel13.Controls.Add(Me.Label23)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel13, True)
        Me.Panel13.Location = New System.Drawing.Point(344, 58)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(373, 29)
        Me.Panel13.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(222, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "～"
        '
        'txtParkingT
        '
        Me.txtParkingT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtParkingT.Location = New System.Drawing.Point(246, 4)
        Me.txtParkingT.MaxLength = 11
        Me.txtParkingT.Name = "txtParkingT"
        Me.txtParkingT.Size = New System.Drawing.Size(100, 20)
        Me.txtParkingT.TabIndex = 2
        Me.txtParkingT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(347, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "円"
        '
        'cmbParking
        '
        Me.cmbParking.FormattingEnabled = True
        Me.cmbParking.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbParking.Location = New System.Drawing.Point(47, 4)
        Me.cmbParking.MaxLength = 10
        Me.cmbParking.Name = "cmbParking"
        Me.cmbParking.Size = New System.Drawing.Size(66, 21)
        Me.cmbParking.TabIndex = 0
        '
        'txtParkingF
        '
        Me.txtParkingF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtParkingF.Location = New System.Drawing.Point(117, 4)
        Me.txtParkingF.MaxLength = 11
        Me.txtParkingF.Name = "txtParkingF"
        Me.txtParkingF.Size = New System.Drawing.Size(100, 20)
        Me.txtParkingF.TabIndex = 1
        Me.txtParkingF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(0, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "駐車場"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.txtRepairT)
        Me.Panel12.Controls.Add(Me.txtRepairF)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label21)
        Me.Panel12.Location = New System.Drawing.Point(0, 87)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(344, 29)
        Me.Panel12.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(180, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "～"
        '
        'txtRepairT
        '
        Me.txtRepairT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRepairT.Location = New System.Drawing.Point(204, 4)
        Me.txtRepairT.MaxLength = 11
        Me.txtRepairT.Name = "txtRepairT"
        Me.txtRepairT.Size = New System.Drawing.Size(100, 20)
        Me.txtRepairT.TabIndex = 1
        Me.txtRepairT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRepairF
        '
        Me.txtRepairF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRepairF.Location = New System.Drawing.Point(75, 4)
        Me.txtRepairF.MaxLength = 11
        Me.txtRepairF.Name = "txtRepairF"
        Me.txtRepairF.Size = New System.Drawing.Size(100, 20)
        Me.txtRepairF.TabIndex = 0
        Me.txtRepairF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(305, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "円"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(0, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "修繕積立費"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.txtLandT)
        Me.Panel14.Controls.Add(Me.txtLandF)
        Me.Panel14.Controls.Add(Me.Label32)
        Me.Panel14.Controls.Add(Me.Label33)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel14, True)
        Me.Panel14.Location = New System.Drawing.Point(344, 87)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(344, 29)
        Me.Panel14.TabIndex = 7
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(166, 9)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(20, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "～"
        '
        'txtLandT
        '
        Me.txtLandT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLandT.Location = New System.Drawing.Point(190, 4)
        Me.txtLandT.MaxLength = 11
        Me.txtLandT.Name = "txtLandT"
        Me.txtLandT.Size = New System.Drawing.Size(100, 20)
        Me.txtLandT.TabIndex = 1
        Me.txtLandT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLandF
        '
        Me.txtLandF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLandF.Location = New System.Drawing.Point(61, 4)
        Me.txtLandF.MaxLength = 11
        Me.txtLandF.Name = "txtLandF"
        Me.txtLandF.Size = New System.Drawing.Size(100, 20)
        Me.txtLandF.TabIndex = 0
        Me.txtLandF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(291, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "㎡"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(0, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "土地面積"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Label46)
        Me.Panel26.Controls.Add(Me.txtFloorT)
        Me.Panel26.Controls.Add(Me.txtFloorF)
        Me.Panel26.Controls.Add(Me.Label47)
        Me.Panel26.Controls.Add(Me.Label48)
        Me.Panel26.Location = New System.Drawing.Point(0, 116)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(344, 29)
        Me.Panel26.TabIndex = 8
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(180, 9)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(20, 13)
        Me.Label46.TabIndex = 11
        Me.Label46.Text = "～"
        '
        'txtFloorT
        '
        Me.txtFloorT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFloorT.Location = New System.Drawing.Point(204, 4)
        Me.txtFloorT.MaxLength = 11
        Me.txtFloorT.Name = "txtFloorT"
        Me.txtFloorT.Size = New System.Drawing.Size(100, 20)
        Me.txtFloorT.TabIndex = 1
        Me.txtFloorT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFloorF
        '
        Me.txtFloorF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFloorF.Location = New System.Drawing.Point(75, 4)
        Me.txtFloorF.MaxLength = 11
        Me.txtFloorF.Name = "txtFloorF"
        Me.txtFloorF.Size = New System.Drawing.Size(100, 20)
        Me.txtFloorF.TabIndex = 0
        Me.txtFloorF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(305, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(20, 13)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "階"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(0, 9)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(46, 13)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "所在階"
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label34)
        Me.Panel15.Controls.Add(Me.txtBuildT)
        Me.Panel15.Controls.Add(Me.txtBuildF)
        Me.Panel15.Controls.Add(Me.Label35)
        Me.Panel15.Controls.Add(Me.Label36)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel15, True)
        Me.Panel15.Location = New System.Drawing.Point(344, 116)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(344, 29)
        Me.Panel15.TabIndex = 9
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(166, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(20, 13)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "～"
        '
        'txtBuildT
        '
        Me.txtBuildT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBuildT.Location = New System.Drawing.Point(190, 4)
        Me.txtBuildT.MaxLength = 11
        Me.txtBuildT.Name = "txtBuildT"
        Me.txtBuildT.Size = New System.Drawing.Size(100, 20)
        Me.txtBuildT.TabIndex = 1
        Me.txtBuildT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBuildF
        '
        Me.txtBuildF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBuildF.Location = New System.Drawing.Point(61, 4)
        Me.txtBuildF.MaxLength = 11
        Me.txtBuildF.Name = "txtBuildF"
        Me.txtBuildF.Size = New System.Drawing.Size(100, 20)
        Me.txtBuildF.TabIndex = 0
        Me.txtBuildF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(291, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(20, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "㎡"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(0, 9)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "建物面積"
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.cmbKouzou)
        Me.Panel29.Controls.Add(Me.Label51)
        Me.Panel29.Location = New System.Drawing.Point(0, 174)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(189, 29)
        Me.Panel29.TabIndex = 11
        '
        'cmbKouzou
        '
        Me.cmbKouzou.FormattingEnabled = True
        Me.cmbKouzou.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbKouzou.Location = New System.Drawing.Point(61, 4)
        Me.cmbKouzou.MaxLength = 20
        Me.cmbKouzou.Name = "cmbKouzou"
        Me.cmbKouzou.Size = New System.Drawing.Size(121, 21)
        Me.cmbKouzou.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(0, 9)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(59, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "建物構造"
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.cmbHoukou)
        Me.Panel30.Controls.Add(Me.Label52)
        Me.Panel30.Location = New System.Drawing.Point(189, 174)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(163, 29)
        Me.Panel30.TabIndex = 12
        '
        'cmbHoukou
        '
        Me.cmbHoukou.FormattingEnabled = True
        Me.cmbHoukou.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbHoukou.Location = New System.Drawing.Point(34, 4)
        Me.cmbHoukou.MaxLength = 20
        Me.cmbHoukou.Name = "cmbHoukou"
        Me.cmbHoukou.Size = New System.Drawing.Size(121, 21)
        Me.cmbHoukou.TabIndex = 0
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(0, 9)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(33, 13)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "方向"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.txtConstYears)
        Me.Panel16.Controls.Add(Me.Label38)
        Me.Panel16.Controls.Add(Me.Label39)
        Me.Panel16.Location = New System.Drawing.Point(352, 174)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(151, 29)
        Me.Panel16.TabIndex = 13
        '
        'txtConstYears
        '
        Me.txtConstYears.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtConstYears.Location = New System.Drawing.Point(47, 4)
        Me.txtConstYears.MaxLength = 3
        Me.txtConstYears.Name = "txtConstYears"
        Me.txtConstYears.Size = New System.Drawing.Size(52, 20)
        Me.txtConstYears.TabIndex = 0
        Me.txtConstYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(101, 9)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(46, 13)
        Me.Label38.TabIndex = 4
        Me.Label38.Text = "年以内"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(0, 9)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(46, 13)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "築年数"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.txtAddDate)
        Me.Panel22.Controls.Add(Me.Label37)
        Me.Panel22.Controls.Add(Me.Label45)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel22, True)
        Me.Panel22.Location = New System.Drawing.Point(503, 174)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(150, 29)
        Me.Panel22.TabIndex = 14
        '
        'txtAddDate
        '
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAddDate.Location = New System.Drawing.Point(47, 4)
        Me.txtAddDate.MaxLength = 3
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(52, 20)
        Me.txtAddDate.TabIndex = 0
        Me.txtAddDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(101, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(46, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "日以内"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(0, 9)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(46, 13)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "登録日"
        '
        'Panel24
        '
        Me.Panel24.AutoSize = True
        Me.Panel24.Controls.Add(Me.Panel19)
        Me.Panel24.Controls.Add(Me.Panel20)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel24, True)
        Me.Panel24.Location = New System.Drawing.Point(0, 203)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(378, 29)
        Me.Panel24.TabIndex = 15
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.cmbESchool)
        Me.Panel19.Controls.Add(Me.Label43)
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(189, 29)
        Me.Panel19.TabIndex = 0
        '
        'cmbESchool
        '
        Me.cmbESchool.FormattingEnabled = True
        Me.cmbESchool.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbESchool.Location = New System.Drawing.Point(61, 4)
        Me.cmbESchool.MaxLength = 20
        Me.cmbESchool.Name = "cmbESchool"
        Me.cmbESchool.Size = New System.Drawing.Size(121, 21)
        Me.cmbESchool.TabIndex = 0
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(0, 9)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(59, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "小学校区"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.cmbJSchool)
        Me.Panel20.Controls.Add(Me.Label42)
        Me.Panel20.Location = New System.Drawing.Point(189, 0)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(189, 29)
        Me.Panel20.TabIndex = 1
        '
        'cmbJSchool
        '
        Me.cmbJSchool.FormattingEnabled = True
        Me.cmbJSchool.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbJSchool.Location = New System.Drawing.Point(61, 4)
        Me.cmbJSchool.MaxLength = 20
        Me.cmbJSchool.Name = "cmbJSchool"
        Me.cmbJSchool.Size = New System.Drawing.Size(121, 21)
        Me.cmbJSchool.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(0, 9)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(59, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "中学校区"
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.txtName)
        Me.Panel21.Controls.Add(Me.Label44)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel21, True)
        Me.Panel21.Location = New System.Drawing.Point(0, 232)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(429, 29)
        Me.Panel21.TabIndex = 16
        '
        'txtName
        '
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtName.Location = New System.Drawing.Point(64, 4)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(362, 20)
        Me.txtName.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(0, 9)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 13)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = "物件名"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.txtWebComment)
        Me.Panel27.Controls.Add(Me.Label49)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel27, True)
        Me.Panel27.Location = New System.Drawing.Point(0, 261)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(429, 29)
        Me.Panel27.TabIndex = 17
        '
        'txtWebComment
        '
        Me.txtWebComment.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtWebComment.Location = New System.Drawing.Point(64, 4)
        Me.txtWebComment.MaxLength = 50
        Me.txtWebComment.Name = "txtWebComment"
        Me.txtWebComment.Size = New System.Drawing.Size(362, 20)
        Me.txtWebComment.TabIndex = 0
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(0, 9)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(67, 13)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Webコメント"
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.txtMemo)
        Me.Panel28.Controls.Add(Me.Label50)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel28, True)
        Me.Panel28.Location = New System.Drawing.Point(0, 290)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(429, 29)
        Me.Panel28.TabIndex = 18
        '
        'txtMemo
        '
        Me.txtMemo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMemo.Location = New System.Drawing.Point(64, 4)
        Me.txtMemo.MaxLength = 50
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(362, 20)
        Me.txtMemo.TabIndex = 0
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(0, 9)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 13)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "メモ"
        '
        'flpTokusyoku
        '
        Me.flpTokusyoku.AutoSize = True
        Me.flpTokusyoku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpTokusyoku.Location = New System.Drawing.Point(3, 330)
        Me.flpTokusyoku.MinimumSize = New System.Drawing.Size(735, 25)
        Me.flpTokusyoku.Name = "flpTokusyoku"
        Me.flpTokusyoku.Size = New System.Drawing.Size(735, 25)
        Me.flpTokusyoku.TabIndex = 1
        '
        'flpTokusen
        '
        Me.flpTokusen.AutoSize = True
        Me.flpTokusen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpTokusen.Location = New System.Drawing.Point(3, 361)
        Me.flpTokusen.MinimumSize = New System.Drawing.Size(735, 25)
        Me.flpTokusen.Name = "flpTokusen"
        Me.flpTokusen.Size = New System.Drawing.Size(735, 25)
        Me.flpTokusen.TabIndex = 2
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel23.Controls.Add(Me.btnClear)
        Me.Panel23.Controls.Add(Me.lblFailed)
        Me.Panel23.Controls.Add(Me.btnSearch)
        Me.Panel23.Controls.Add(Me.lblSuccess)
        Me.Panel23.Controls.Add(Me.btnAdd)
        Me.Panel23.Controls.Add(Me.btnUpd)
        Me.Panel23.Controls.Add(Me.btnRestore)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(0, 0)
        Me.Panel23.MinimumSize = New System.Drawing.Size(735, 25)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(758, 40)
        Me.Panel23.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(102, 5)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(85, 32)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblFailed
        '
        Me.lblFailed.AutoSize = True
        Me.lblFailed.BackColor = System.Drawing.Color.LightCoral
        Me.lblFailed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFailed.Location = New System.Drawing.Point(424, 8)
        Me.lblFailed.Name = "lblFailed"
        Me.lblFailed.Padding = New System.Windows.Forms.Padding(5)
        Me.lblFailed.Size = New System.Drawing.Size(83, 25)
        Me.lblFailed.TabIndex = 5
        Me.lblFailed.Text = "失敗しました"
        Me.lblFailed.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(4, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(85, 32)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "検索実行"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblSuccess
        '
        Me.lblSuccess.AutoSize = True
        Me.lblSuccess.BackColor = System.Drawing.Color.LightGreen
        Me.lblSuccess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSuccess.Location = New System.Drawing.Point(424, 8)
        Me.lblSuccess.Name = "lblSuccess"
        Me.lblSuccess.Padding = New System.Windows.Forms.Padding(5)
        Me.lblSuccess.Size = New System.Drawing.Size(83, 25)
        Me.lblSuccess.TabIndex = 6
        Me.lblSuccess.Text = "保存しました"
        Me.lblSuccess.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(244, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(85, 32)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "新規保存"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Visible = False
        '
        'btnUpd
        '
        Me.btnUpd.Location = New System.Drawing.Point(336, 5)
        Me.btnUpd.Name = "btnUpd"
        Me.btnUpd.Size = New System.Drawing.Size(85, 32)
        Me.btnUpd.TabIndex = 3
        Me.btnUpd.Text = "上書き保存"
        Me.btnUpd.UseVisualStyleBackColor = True
        Me.btnUpd.Visible = False
        '
        'btnRestore
        '
        Me.btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.Location = New System.Drawing.Point(662, 5)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(85, 32)
        Me.btnRestore.TabIndex = 4
        Me.btnRestore.Text = "条件リスト"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'grdBukken
        '
        Me.grdBukken.AllowUserToAddRows = False
        Me.grdBukken.AllowUserToDeleteRows = False
        Me.grdBukken.AllowUserToOrderColumns = True
        Me.grdBukken.AllowUserToResizeRows = False
        Me.grdBukken.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdBukken.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBukken.Location = New System.Drawing.Point(0, 40)
        Me.grdBukken.Name = "grdBukken"
        Me.grdBukken.ReadOnly = True
        Me.grdBukken.RowHeadersVisible = False
        Me.grdBukken.RowTemplate.Height = 21
        Me.grdBukken.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdBukken.Size = New System.Drawing.Size(758, 166)
        Me.grdBukken.TabIndex = 14
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel25.Controls.Add(Me.picOrientation)
        Me.Panel25.Controls.Add(Me.lblSearchCount)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(758, 40)
        Me.Panel25.TabIndex = 13
        '
        'picOrientation
        '
        Me.picOrientation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOrientation.Image = My.Resources.Resources.GoDwrHS
        Me.picOrientation.Location = New System.Drawing.Point(11, 12)
        Me.picOrientation.Name = "picOrientation"
        Me.picOrientation.Size = New System.Drawing.Size(16, 16)
        Me.picOrientation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOrientation.TabIndex = 19
        Me.picOrientation.TabStop = False
        '
        'lblSearchCount
        '
        Me.lblSearchCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSearchCount.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSearchCount.ForeColor = System.Drawing.Color.White
        Me.lblSearchCount.Location = New System.Drawing.Point(646, 9)
        Me.lblSearchCount.Name = "lblSearchCount"
        Me.lblSearchCount.Size = New System.Drawing.Size(109, 23)
        Me.lblSearchCount.TabIndex = 11
        Me.lblSearchCount.Text = "件"
        Me.lblSearchCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bwSearch
        '
        Me.bwSearch.WorkerReportsProgress = True
        Me.bwSearch.WorkerSupportsCancellation = True
        '
        'tmSave
        '
        Me.tmSave.Interval = 1000
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.Label53)
        Me.Panel31.Controls.Add(Me.txtPointT)
        Me.Panel31.Controls.Add(Me.txtPointF)
        Me.Panel31.Controls.Add(Me.Label54)
        Me.Panel31.Controls.Add(Me.Label55)
        Me.FlowLayoutPanel5.SetFlowBreak(Me.Panel31, True)
        Me.Panel31.Location = New System.Drawing.Point(0, 145)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(344, 29)
        Me.Panel31.TabIndex = 10
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(180, 9)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(20, 13)
        Me.Label53.TabIndex = 11
        Me.Label53.Text = "～"
        '
        'txtPointT
        '
        Me.txtPointT.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPointT.Location = New System.Drawing.Point(204, 4)
        Me.txtPointT.MaxLength = 11
        Me.txtPointT.Name = "txtPointT"
        Me.txtPointT.Size = New System.Drawing.Size(100, 20)
        Me.txtPointT.TabIndex = 1
        Me.txtPointT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPointF
        '
        Me.txtPointF.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPointF.Location = New System.Drawing.Point(75, 4)
        Me.txtPointF.MaxLength = 11
        Me.txtPointF.Name = "txtPointF"
        Me.txtPointF.Size = New System.Drawing.Size(100, 20)
        Me.txtPointF.TabIndex = 0
        Me.txtPointF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(305, 9)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(20, 13)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "点"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(0, 9)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(46, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "評価点"
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 551)
        Me.Controls.Add(Me.SplitContainer)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(776, 589)
        Me.Name = "frmSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "物件検索"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel1.PerformLayout()
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.flpMain.ResumeLayout(False)
        Me.flpMain.PerformLayout()
        Me.flpMain1.ResumeLayout(False)
        Me.flpMain1.PerformLayout()
        Me.flpSyubetu.ResumeLayout(False)
        Me.flpSyubetu.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.flpMadori.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.flpMain2.ResumeLayout(False)
        Me.flpMain2.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.grdBukken, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        CType(Me.picOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
