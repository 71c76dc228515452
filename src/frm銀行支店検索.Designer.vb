<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm銀行支店検索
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim _dgvCellStyle04 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim _dgvCellStyle01 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim _dgvCellStyle02 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim _dgvCellStyle03 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim _dgvCellStyle05 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtNameKana = New EturanKanri.TextBoxKana
        Me.lblH_NameKana = New System.Windows.Forms.Label
        Me.lblH_NameBank = New System.Windows.Forms.Label
        Me.lblNameBank = New System.Windows.Forms.Label
        Me.dgvSearchInfo = New System.Windows.Forms.DataGridView
        Me.col銀行コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col支店コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col銀行名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col支店名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col支店名カナ = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.btnCancel.Location = New System.Drawing.Point(626, 446)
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
        Me.btnSelect.Location = New System.Drawing.Point(16, 446)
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
        Me.btnSearch.Location = New System.Drawing.Point(641, 29)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(90, 44)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'txtNameKana
        '
        Me.txtNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameKana.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtNameKana.Location = New System.Drawing.Point(115, 45)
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
        Me.lblH_NameKana.Location = New System.Drawing.Point(16, 45)
        Me.lblH_NameKana.Name = "lblH_NameKana"
        Me.lblH_NameKana.Size = New System.Drawing.Size(100, 28)
        Me.lblH_NameKana.TabIndex = 23
        Me.lblH_NameKana.Text = "支店名(カナ)"
        Me.lblH_NameKana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_NameBank
        '
        Me.lblH_NameBank.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_NameBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_NameBank.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_NameBank.ForeColor = System.Drawing.Color.White
        Me.lblH_NameBank.Location = New System.Drawing.Point(16, 18)
        Me.lblH_NameBank.Name = "lblH_NameBank"
        Me.lblH_NameBank.Size = New System.Drawing.Size(100, 28)
        Me.lblH_NameBank.TabIndex = 24
        Me.lblH_NameBank.Text = "銀行名"
        Me.lblH_NameBank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNameBank
        '
        Me.lblNameBank.BackColor = System.Drawing.Color.Transparent
        Me.lblNameBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNameBank.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNameBank.Location = New System.Drawing.Point(115, 18)
        Me.lblNameBank.Name = "lblNameBank"
        Me.lblNameBank.Size = New System.Drawing.Size(300, 28)
        Me.lblNameBank.TabIndex = 85
        Me.lblNameBank.Text = "○○銀行"
        Me.lblNameBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvSearchInfo
        '
        Me.dgvSearchInfo.AllowUserToAddRows = False
        Me.dgvSearchInfo.AllowUserToDeleteRows = False
        Me.dgvSearchInfo.AllowUserToResizeColumns = False
        Me.dgvSearchInfo.AllowUserToResizeRows = False
        Me.dgvSearchInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        _dgvCellStyle04.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        _dgvCellStyle04.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        _dgvCellStyle04.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        _dgvCellStyle04.ForeColor = System.Drawing.Color.White
        _dgvCellStyle04.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        _dgvCellStyle04.SelectionForeColor = System.Drawing.Color.Black
        _dgvCellStyle04.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchInfo.ColumnHeadersDefaultCellStyle = _dgvCellStyle04
        Me.dgvSearchInfo.ColumnHeadersHeight = 28
        Me.dgvSearchInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col銀行コード, Me.col支店コード, Me.col銀行名, Me.col支店名, Me.col支店名カナ})
        _dgvCellStyle01.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        _dgvCellStyle01.BackColor = System.Drawing.Color.White
        _dgvCellStyle01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _dgvCellStyle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        _dgvCellStyle01.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        _dgvCellStyle01.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        _dgvCellStyle01.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchInfo.DefaultCellStyle = _dgvCellStyle01
        Me.dgvSearchInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchInfo.Location = New System.Drawing.Point(16, 89)
        Me.dgvSearchInfo.MultiSelect = False
        Me.dgvSearchInfo.Name = "dgvSearchInfo"
        Me.dgvSearchInfo.ReadOnly = True
        Me.dgvSearchInfo.RowHeadersVisible = False
        Me.dgvSearchInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchInfo.RowTemplate.Height = 26
        Me.dgvSearchInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchInfo.Size = New System.Drawing.Size(718, 341)
        Me.dgvSearchInfo.TabIndex = 2
        '
        'col銀行コード
        '
        Me.col銀行コード.HeaderText = "銀行コード"
        Me.col銀行コード.Name = "col銀行コード"
        Me.col銀行コード.ReadOnly = True
        Me.col銀行コード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行コード.Visible = False
        '
        'col支店コード
        '
        Me.col支店コード.HeaderText = "支店コード"
        Me.col支店コード.Name = "col支店コード"
        Me.col支店コード.ReadOnly = True
        Me.col支店コード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col支店コード.Visible = False
        '
        'col銀行名
        '
        _dgvCellStyle02.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col銀行名.DefaultCellStyle = _dgvCellStyle02
        Me.col銀行名.FillWeight = 200.0!
        Me.col銀行名.HeaderText = "銀行名"
        Me.col銀行名.MinimumWidth = 200
        Me.col銀行名.Name = "col銀行名"
        Me.col銀行名.ReadOnly = True
        Me.col銀行名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行名.Width = 200
        '
        'col支店名
        '
        _dgvCellStyle03.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col支店名.DefaultCellStyle = _dgvCellStyle03
        Me.col支店名.FillWeight = 200.0!
        Me.col支店名.HeaderText = "支店名"
        Me.col支店名.MinimumWidth = 200
        Me.col支店名.Name = "col支店名"
        Me.col支店名.ReadOnly = True
        Me.col支店名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col支店名.Width = 200
        '
        'col支店名カナ
        '
        _dgvCellStyle05.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col支店名カナ.DefaultCellStyle = _dgvCellStyle05
        Me.col支店名カナ.FillWeight = 300.0!
        Me.col支店名カナ.HeaderText = "支店名(カナ)"
        Me.col支店名カナ.MinimumWidth = 300
        Me.col支店名カナ.Name = "col支店名カナ"
        Me.col支店名カナ.ReadOnly = True
        Me.col支店名カナ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col支店名カナ.Width = 300
        '
        'frm銀行支店検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(749, 495)
        Me.Controls.Add(Me.dgvSearchInfo)
        Me.Controls.Add(Me.lblNameBank)
        Me.Controls.Add(Me.lblH_NameBank)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtNameKana)
        Me.Controls.Add(Me.lblH_NameKana)
        Me.MinimizeBox = False
        Me.Name = "frm銀行支店検索"
        Me.ShowInTaskbar = False
        Me.Text = "支店名検索"
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtNameKana As EturanKanri.TextBoxKana
    Friend WithEvents lblH_NameKana As System.Windows.Forms.Label
    Friend WithEvents lblH_NameBank As System.Windows.Forms.Label
    Friend WithEvents lblNameBank As System.Windows.Forms.Label
    Friend WithEvents dgvSearchInfo As System.Windows.Forms.DataGridView
    Friend WithEvents col銀行コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店名カナ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
