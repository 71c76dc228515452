<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm口座候補選択
    Inherits EturanKanri.frm受付系画面ベース

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlSelect = New System.Windows.Forms.Panel
        Me.dgvSearchPostOffice = New System.Windows.Forms.DataGridView
        Me.col記号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col番号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col名義人郵便 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvSearchBank = New System.Windows.Forms.DataGridView
        Me.col科目コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col科目 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col銀行コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col銀行名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col支店コード = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col支店名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col口座番号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col名義人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rdoPostOffice = New EturanKanri.ImageRadioButton
        Me.rdoBank = New EturanKanri.ImageRadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.btnSelect = New System.Windows.Forms.Button
        Me.pnlSelect.SuspendLayout()
        CType(Me.dgvSearchPostOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSearchBank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSelect
        '
        Me.pnlSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelect.Controls.Add(Me.dgvSearchPostOffice)
        Me.pnlSelect.Controls.Add(Me.dgvSearchBank)
        Me.pnlSelect.Controls.Add(Me.rdoPostOffice)
        Me.pnlSelect.Controls.Add(Me.rdoBank)
        Me.pnlSelect.Location = New System.Drawing.Point(12, 20)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(878, 301)
        Me.pnlSelect.TabIndex = 0
        '
        'dgvSearchPostOffice
        '
        Me.dgvSearchPostOffice.AllowUserToAddRows = False
        Me.dgvSearchPostOffice.AllowUserToDeleteRows = False
        Me.dgvSearchPostOffice.AllowUserToResizeColumns = False
        Me.dgvSearchPostOffice.AllowUserToResizeRows = False
        Me.dgvSearchPostOffice.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchPostOffice.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchPostOffice.ColumnHeadersHeight = 28
        Me.dgvSearchPostOffice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchPostOffice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col記号, Me.col番号, Me.col名義人郵便})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchPostOffice.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchPostOffice.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchPostOffice.Location = New System.Drawing.Point(5, 44)
        Me.dgvSearchPostOffice.MultiSelect = False
        Me.dgvSearchPostOffice.Name = "dgvSearchPostOffice"
        Me.dgvSearchPostOffice.ReadOnly = True
        Me.dgvSearchPostOffice.RowHeadersVisible = False
        Me.dgvSearchPostOffice.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchPostOffice.RowTemplate.Height = 26
        Me.dgvSearchPostOffice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchPostOffice.Size = New System.Drawing.Size(868, 250)
        Me.dgvSearchPostOffice.TabIndex = 4
        '
        'col記号
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col記号.DefaultCellStyle = DataGridViewCellStyle5
        Me.col記号.FillWeight = 70.0!
        Me.col記号.HeaderText = "記号"
        Me.col記号.MinimumWidth = 70
        Me.col記号.Name = "col記号"
        Me.col記号.ReadOnly = True
        Me.col記号.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col記号.Width = 70
        '
        'col番号
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col番号.DefaultCellStyle = DataGridViewCellStyle6
        Me.col番号.FillWeight = 110.0!
        Me.col番号.HeaderText = "番号"
        Me.col番号.MinimumWidth = 110
        Me.col番号.Name = "col番号"
        Me.col番号.ReadOnly = True
        Me.col番号.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col番号.Width = 110
        '
        'col名義人郵便
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col名義人郵便.DefaultCellStyle = DataGridViewCellStyle7
        Me.col名義人郵便.FillWeight = 300.0!
        Me.col名義人郵便.HeaderText = "名義人"
        Me.col名義人郵便.MinimumWidth = 300
        Me.col名義人郵便.Name = "col名義人郵便"
        Me.col名義人郵便.ReadOnly = True
        Me.col名義人郵便.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col名義人郵便.Width = 300
        '
        'dgvSearchBank
        '
        Me.dgvSearchBank.AllowUserToAddRows = False
        Me.dgvSearchBank.AllowUserToDeleteRows = False
        Me.dgvSearchBank.AllowUserToResizeColumns = False
        Me.dgvSearchBank.AllowUserToResizeRows = False
        Me.dgvSearchBank.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchBank.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSearchBank.ColumnHeadersHeight = 28
        Me.dgvSearchBank.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchBank.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col科目コード, Me.col科目, Me.col銀行コード, Me.col銀行名, Me.col支店コード, Me.col支店名, Me.col口座番号, Me.col名義人})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchBank.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSearchBank.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchBank.Location = New System.Drawing.Point(5, 44)
        Me.dgvSearchBank.MultiSelect = False
        Me.dgvSearchBank.Name = "dgvSearchBank"
        Me.dgvSearchBank.ReadOnly = True
        Me.dgvSearchBank.RowHeadersVisible = False
        Me.dgvSearchBank.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchBank.RowTemplate.Height = 26
        Me.dgvSearchBank.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchBank.Size = New System.Drawing.Size(868, 250)
        Me.dgvSearchBank.TabIndex = 3
        '
        'col科目コード
        '
        Me.col科目コード.HeaderText = "科目コード"
        Me.col科目コード.Name = "col科目コード"
        Me.col科目コード.ReadOnly = True
        Me.col科目コード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col科目コード.Visible = False
        '
        'col科目
        '
        Me.col科目.FillWeight = 50.0!
        Me.col科目.HeaderText = "科目"
        Me.col科目.MinimumWidth = 50
        Me.col科目.Name = "col科目"
        Me.col科目.ReadOnly = True
        Me.col科目.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col科目.Width = 50
        '
        'col銀行コード
        '
        Me.col銀行コード.FillWeight = 60.0!
        Me.col銀行コード.HeaderText = "銀行コード"
        Me.col銀行コード.MinimumWidth = 60
        Me.col銀行コード.Name = "col銀行コード"
        Me.col銀行コード.ReadOnly = True
        Me.col銀行コード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行コード.Visible = False
        Me.col銀行コード.Width = 60
        '
        'col銀行名
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col銀行名.DefaultCellStyle = DataGridViewCellStyle9
        Me.col銀行名.FillWeight = 200.0!
        Me.col銀行名.HeaderText = "銀行名"
        Me.col銀行名.MinimumWidth = 200
        Me.col銀行名.Name = "col銀行名"
        Me.col銀行名.ReadOnly = True
        Me.col銀行名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col銀行名.Width = 200
        '
        'col支店コード
        '
        Me.col支店コード.FillWeight = 60.0!
        Me.col支店コード.HeaderText = "支店コード"
        Me.col支店コード.MinimumWidth = 60
        Me.col支店コード.Name = "col支店コード"
        Me.col支店コード.ReadOnly = True
        Me.col支店コード.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col支店コード.Visible = False
        Me.col支店コード.Width = 60
        '
        'col支店名
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col支店名.DefaultCellStyle = DataGridViewCellStyle10
        Me.col支店名.FillWeight = 200.0!
        Me.col支店名.HeaderText = "支店名"
        Me.col支店名.MinimumWidth = 200
        Me.col支店名.Name = "col支店名"
        Me.col支店名.ReadOnly = True
        Me.col支店名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col支店名.Width = 200
        '
        'col口座番号
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col口座番号.DefaultCellStyle = DataGridViewCellStyle11
        Me.col口座番号.HeaderText = "口座番号"
        Me.col口座番号.MinimumWidth = 100
        Me.col口座番号.Name = "col口座番号"
        Me.col口座番号.ReadOnly = True
        Me.col口座番号.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col名義人
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col名義人.DefaultCellStyle = DataGridViewCellStyle4
        Me.col名義人.FillWeight = 300.0!
        Me.col名義人.HeaderText = "名義人"
        Me.col名義人.MinimumWidth = 300
        Me.col名義人.Name = "col名義人"
        Me.col名義人.ReadOnly = True
        Me.col名義人.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col名義人.Width = 300
        '
        'rdoPostOffice
        '
        Me.rdoPostOffice.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoPostOffice.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.rdoPostOffice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoPostOffice.CheckedBackgroundImage = My.Resources.Resources.臨時画面ボタン120_30選択
        Me.rdoPostOffice.CheckedForeColor = System.Drawing.Color.Empty
        Me.rdoPostOffice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoPostOffice.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.rdoPostOffice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoPostOffice.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoPostOffice.Location = New System.Drawing.Point(167, 8)
        Me.rdoPostOffice.Name = "rdoPostOffice"
        Me.rdoPostOffice.Size = New System.Drawing.Size(120, 30)
        Me.rdoPostOffice.TabIndex = 1
        Me.rdoPostOffice.TabStop = True
        Me.rdoPostOffice.Text = "ゆうちょ振込"
        Me.rdoPostOffice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoPostOffice.UseVisualStyleBackColor = True
        '
        'rdoBank
        '
        Me.rdoBank.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoBank.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.rdoBank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoBank.CheckedBackgroundImage = My.Resources.Resources.臨時画面ボタン120_30選択
        Me.rdoBank.CheckedForeColor = System.Drawing.Color.Empty
        Me.rdoBank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoBank.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.rdoBank.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoBank.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoBank.Location = New System.Drawing.Point(20, 8)
        Me.rdoBank.Name = "rdoBank"
        Me.rdoBank.Size = New System.Drawing.Size(120, 30)
        Me.rdoBank.TabIndex = 0
        Me.rdoBank.TabStop = True
        Me.rdoBank.Text = "銀行振込"
        Me.rdoBank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoBank.UseVisualStyleBackColor = True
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
        Me.btnCancel.Location = New System.Drawing.Point(480, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(120, 34)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "  キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnSelect)
        Me.pnlButton.Controls.Add(Me.btnCancel)
        Me.pnlButton.Location = New System.Drawing.Point(147, 349)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(600, 34)
        Me.pnlButton.TabIndex = 3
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
        Me.btnSelect.Location = New System.Drawing.Point(0, 0)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(120, 34)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "     選択"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'frm口座候補選択
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(902, 395)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.pnlSelect)
        Me.MinimizeBox = False
        Me.Name = "frm口座候補選択"
        Me.ShowInTaskbar = False
        Me.Text = "口座情報選択"
        Me.pnlSelect.ResumeLayout(False)
        CType(Me.dgvSearchPostOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSearchBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSelect As System.Windows.Forms.Panel
    Friend WithEvents rdoPostOffice As EturanKanri.ImageRadioButton
    Friend WithEvents rdoBank As EturanKanri.ImageRadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents dgvSearchPostOffice As System.Windows.Forms.DataGridView
    Friend WithEvents col記号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col名義人郵便 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvSearchBank As System.Windows.Forms.DataGridView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents col科目コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col科目 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col口座番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col名義人 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
