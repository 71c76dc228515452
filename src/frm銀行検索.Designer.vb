<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm銀行検索
    Inherits EturanKanri.frm受付系画面ベース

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtNameKana = New EturanKanri.TextBoxKana()
        Me.lblH_NameKana = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgvSearchInfo = New System.Windows.Forms.DataGridView()
        Me.colコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col銀行名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col銀行名カナ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNameKana
        '
        Me.txtNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameKana.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtNameKana.Location = New System.Drawing.Point(115, 18)
        Me.txtNameKana.MaxLength = 30
        Me.txtNameKana.Name = "txtNameKana"
        Me.txtNameKana.Size = New System.Drawing.Size(300, 28)
        Me.txtNameKana.TabIndex = 0
        Me.txtNameKana.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿ"
        '
        'lblH_NameKana
        '
        Me.lblH_NameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_NameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_NameKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_NameKana.ForeColor = System.Drawing.Color.White
        Me.lblH_NameKana.Location = New System.Drawing.Point(16, 18)
        Me.lblH_NameKana.Name = "lblH_NameKana"
        Me.lblH_NameKana.Size = New System.Drawing.Size(100, 28)
        Me.lblH_NameKana.TabIndex = 17
        Me.lblH_NameKana.Text = "銀行名(カナ)"
        Me.lblH_NameKana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Image = My.Resources.Resources.戻る小
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(426, 437)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(108, 33)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "  キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.White
        Me.btnSelect.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelect.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.Image = My.Resources.Resources.選択
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(16, 437)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(108, 33)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.Text = "     選択"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.White
        Me.btnSearch.BackgroundImage = My.Resources.Resources.臨時画面検索ボタン
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.Image = My.Resources.Resources.検索小
        Me.btnSearch.Location = New System.Drawing.Point(444, 18)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(90, 44)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'dgvSearchInfo
        '
        Me.dgvSearchInfo.AllowUserToAddRows = False
        Me.dgvSearchInfo.AllowUserToDeleteRows = False
        Me.dgvSearchInfo.AllowUserToResizeColumns = False
        Me.dgvSearchInfo.AllowUserToResizeRows = False
        Me.dgvSearchInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchInfo.ColumnHeadersHeight = 28
        Me.dgvSearchInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colコード, Me.col銀行名, Me.col銀行名カナ})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchInfo.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSearchInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchInfo.Location = New System.Drawing.Point(16, 80)
        Me.dgvSearchInfo.MultiSelect = False
        Me.dgvSearchInfo.Name = "dgvSearchInfo"
        Me.dgvSearchInfo.ReadOnly = True
        Me.dgvSearchInfo.RowHeadersVisible = False
        Me.dgvSearchInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchInfo.RowTemplate.Height = 26
        Me.dgvSearchInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchInfo.Size = New System.Drawing.Size(518, 341)
        Me.dgvSearchInfo.TabIndex = 2
        '
        'colコード
        '
        Me.colコード.HeaderText = "コード"
        Me.colコード.Name = "colコード"
        Me.colコード.ReadOnly = True
        Me.colコード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colコード.Visible = False
        '
        'col銀行名
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col銀行名.DefaultCellStyle = DataGridViewCellStyle6
        Me.col銀行名.FillWeight = 200.0!
        Me.col銀行名.HeaderText = "銀行名"
        Me.col銀行名.MinimumWidth = 200
        Me.col銀行名.Name = "col銀行名"
        Me.col銀行名.ReadOnly = True
        Me.col銀行名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行名.Width = 200
        '
        'col銀行名カナ
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col銀行名カナ.DefaultCellStyle = DataGridViewCellStyle4
        Me.col銀行名カナ.FillWeight = 300.0!
        Me.col銀行名カナ.HeaderText = "銀行名(カナ)"
        Me.col銀行名カナ.MinimumWidth = 300
        Me.col銀行名カナ.Name = "col銀行名カナ"
        Me.col銀行名カナ.ReadOnly = True
        Me.col銀行名カナ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行名カナ.Width = 300
        '
        'frm銀行検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(548, 487)
        Me.Controls.Add(Me.dgvSearchInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtNameKana)
        Me.Controls.Add(Me.lblH_NameKana)
        Me.MinimizeBox = False
        Me.Name = "frm銀行検索"
        Me.ShowInTaskbar = False
        Me.Text = "銀行名検索"
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNameKana As TextBoxKana
    Friend WithEvents lblH_NameKana As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents dgvSearchInfo As System.Windows.Forms.DataGridView
    Friend WithEvents colコード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名カナ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
