<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCondSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCondSet))
        Me.grdSearchSet = New System.Windows.Forms.DataGridView()
        Me.cmsCondSet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.grdSearchSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsCondSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdSearchSet
        '
        Me.grdSearchSet.AllowUserToAddRows = False
        Me.grdSearchSet.AllowUserToDeleteRows = False
        Me.grdSearchSet.AllowUserToResizeColumns = False
        Me.grdSearchSet.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchSet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchSet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchSet.ColumnHeadersVisible = False
        Me.grdSearchSet.ContextMenuStrip = Me.cmsCondSet
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSearchSet.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchSet.Location = New System.Drawing.Point(0, 0)
        Me.grdSearchSet.MultiSelect = False
        Me.grdSearchSet.Name = "grdSearchSet"
        Me.grdSearchSet.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchSet.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchSet.RowHeadersVisible = False
        Me.grdSearchSet.RowTemplate.Height = 21
        Me.grdSearchSet.Size = New System.Drawing.Size(284, 262)
        Me.grdSearchSet.TabIndex = 0
        '
        'cmsCondSet
        '
        Me.cmsCondSet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRead, Me.tsmiName, Me.tsmiCopy, Me.tsmiDelete})
        Me.cmsCondSet.Name = "ContextMenuStrip"
        Me.cmsCondSet.Size = New System.Drawing.Size(125, 92)
        '
        'tsmiRead
        '
        Me.tsmiRead.Name = "tsmiRead"
        Me.tsmiRead.Size = New System.Drawing.Size(124, 22)
        Me.tsmiRead.Text = "読込"
        '
        'tsmiName
        '
        Me.tsmiName.Name = "tsmiName"
        Me.tsmiName.Size = New System.Drawing.Size(124, 22)
        Me.tsmiName.Text = "名称変更"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.Size = New System.Drawing.Size(124, 22)
        Me.tsmiCopy.Text = "コピー"
        '
        'tsmiDelete
        '
        Me.tsmiDelete.Name = "tsmiDelete"
        Me.tsmiDelete.Size = New System.Drawing.Size(124, 22)
        Me.tsmiDelete.Text = "削除"
        '
        'frmCondSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.grdSearchSet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "frmCondSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "条件リスト"
        CType(Me.grdSearchSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsCondSet.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdSearchSet As System.Windows.Forms.DataGridView
    Friend WithEvents cmsCondSet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
End Class
