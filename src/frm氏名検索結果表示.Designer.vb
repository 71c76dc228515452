<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm氏名検索結果表示
    Inherits frm受付系画面ベース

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.dgvSearchInfo = New System.Windows.Forms.DataGridView()
        Me.colバーコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col漢字氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col生年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col性別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支給番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExcel = New System.Windows.Forms.Button()
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Image = My.Resources.Resources.戻る小
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(292, 374)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(108, 33)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "  キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.White
        Me.btnSelect.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelect.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.Image = My.Resources.Resources.選択
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(12, 374)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(108, 33)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "     選択"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'dgvSearchInfo
        '
        Me.dgvSearchInfo.AllowUserToAddRows = False
        Me.dgvSearchInfo.AllowUserToDeleteRows = False
        Me.dgvSearchInfo.AllowUserToResizeColumns = False
        Me.dgvSearchInfo.AllowUserToResizeRows = False
        Me.dgvSearchInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchInfo.ColumnHeadersHeight = 27
        Me.dgvSearchInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colバーコード, Me.col漢字氏名, Me.col生年月日, Me.col性別, Me.col支給番号})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchInfo.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSearchInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchInfo.Location = New System.Drawing.Point(12, 57)
        Me.dgvSearchInfo.MultiSelect = False
        Me.dgvSearchInfo.Name = "dgvSearchInfo"
        Me.dgvSearchInfo.ReadOnly = True
        Me.dgvSearchInfo.RowHeadersVisible = False
        Me.dgvSearchInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchInfo.RowTemplate.Height = 26
        Me.dgvSearchInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchInfo.Size = New System.Drawing.Size(388, 305)
        Me.dgvSearchInfo.TabIndex = 0
        '
        'colバーコード
        '
        Me.colバーコード.HeaderText = "バーコード"
        Me.colバーコード.Name = "colバーコード"
        Me.colバーコード.ReadOnly = True
        Me.colバーコード.Visible = False
        '
        'col漢字氏名
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.col漢字氏名.DefaultCellStyle = DataGridViewCellStyle2
        Me.col漢字氏名.FillWeight = 130.0!
        Me.col漢字氏名.HeaderText = "漢字氏名"
        Me.col漢字氏名.MinimumWidth = 130
        Me.col漢字氏名.Name = "col漢字氏名"
        Me.col漢字氏名.ReadOnly = True
        Me.col漢字氏名.Width = 130
        '
        'col生年月日
        '
        Me.col生年月日.FillWeight = 90.0!
        Me.col生年月日.HeaderText = "生年月日"
        Me.col生年月日.MinimumWidth = 90
        Me.col生年月日.Name = "col生年月日"
        Me.col生年月日.ReadOnly = True
        Me.col生年月日.Width = 90
        '
        'col性別
        '
        Me.col性別.FillWeight = 50.0!
        Me.col性別.HeaderText = "性別"
        Me.col性別.MinimumWidth = 50
        Me.col性別.Name = "col性別"
        Me.col性別.ReadOnly = True
        Me.col性別.Width = 50
        '
        'col支給番号
        '
        Me.col支給番号.HeaderText = "支給番号"
        Me.col支給番号.MinimumWidth = 100
        Me.col支給番号.Name = "col支給番号"
        Me.col支給番号.ReadOnly = True
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.White
        Me.btnExcel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(292, 12)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(108, 33)
        Me.btnExcel.TabIndex = 3
        Me.btnExcel.Text = "EXCEL出力"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'frm氏名検索結果表示
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(414, 419)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.dgvSearchInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.MinimizeBox = False
        Me.Name = "frm氏名検索結果表示"
        Me.ShowInTaskbar = False
        Me.Text = "検索結果"
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents dgvSearchInfo As System.Windows.Forms.DataGridView
    Friend WithEvents colバーコード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col漢字氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col生年月日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col性別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支給番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnExcel As System.Windows.Forms.Button
End Class
