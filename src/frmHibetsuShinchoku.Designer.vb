<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm日別進捗一覧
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.cmd更新 = New System.Windows.Forms.Button()
        Me.dgvDaily = New System.Windows.Forms.DataGridView()
        Me.colCount0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCover = New System.Windows.Forms.Label()
        Me.cmd出力 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button()
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button()
        CType(Me.dgvDaily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd戻る
        '
        Me.cmd戻る.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(607, 690)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(127, 44)
        Me.cmd戻る.TabIndex = 3
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'lblDateTime
        '
        Me.lblDateTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDateTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDateTime.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDateTime.Location = New System.Drawing.Point(12, 58)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(484, 30)
        Me.lblDateTime.TabIndex = 167
        Me.lblDateTime.Text = "平成"
        Me.lblDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd更新
        '
        Me.cmd更新.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd更新.BackColor = System.Drawing.Color.White
        Me.cmd更新.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd更新.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd更新.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd更新.Image = My.Resources.Resources.更新
        Me.cmd更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd更新.Location = New System.Drawing.Point(607, 510)
        Me.cmd更新.Name = "cmd更新"
        Me.cmd更新.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd更新.Size = New System.Drawing.Size(127, 44)
        Me.cmd更新.TabIndex = 1
        Me.cmd更新.Text = "  表示"
        Me.cmd更新.UseVisualStyleBackColor = False
        '
        'dgvDaily
        '
        Me.dgvDaily.AllowUserToAddRows = False
        Me.dgvDaily.AllowUserToDeleteRows = False
        Me.dgvDaily.AllowUserToResizeColumns = False
        Me.dgvDaily.AllowUserToResizeRows = False
        Me.dgvDaily.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvDaily.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDaily.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDaily.ColumnHeadersHeight = 28
        Me.dgvDaily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDaily.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCount0, Me.colCount1, Me.colCount2})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDaily.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDaily.GridColor = System.Drawing.Color.Gray
        Me.dgvDaily.Location = New System.Drawing.Point(12, 94)
        Me.dgvDaily.MultiSelect = False
        Me.dgvDaily.Name = "dgvDaily"
        Me.dgvDaily.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDaily.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDaily.RowHeadersWidth = 150
        Me.dgvDaily.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvDaily.RowTemplate.Height = 28
        Me.dgvDaily.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDaily.Size = New System.Drawing.Size(580, 590)
        Me.dgvDaily.TabIndex = 0
        '
        'colCount0
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCount0.DefaultCellStyle = DataGridViewCellStyle1
        Me.colCount0.FillWeight = 130.0!
        Me.colCount0.HeaderText = ""
        Me.colCount0.MinimumWidth = 130
        Me.colCount0.Name = "colCount0"
        Me.colCount0.ReadOnly = True
        Me.colCount0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCount0.Width = 130
        '
        'colCount1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCount1.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCount1.FillWeight = 130.0!
        Me.colCount1.HeaderText = ""
        Me.colCount1.MinimumWidth = 130
        Me.colCount1.Name = "colCount1"
        Me.colCount1.ReadOnly = True
        Me.colCount1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCount1.Width = 130
        '
        'colCount2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCount2.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCount2.FillWeight = 130.0!
        Me.colCount2.HeaderText = ""
        Me.colCount2.MinimumWidth = 130
        Me.colCount2.Name = "colCount2"
        Me.colCount2.ReadOnly = True
        Me.colCount2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCount2.Width = 130
        '
        'lblCover
        '
        Me.lblCover.BackColor = System.Drawing.Color.White
        Me.lblCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCover.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCover.ForeColor = System.Drawing.Color.DimGray
        Me.lblCover.Location = New System.Drawing.Point(173, 305)
        Me.lblCover.Name = "lblCover"
        Me.lblCover.Size = New System.Drawing.Size(400, 110)
        Me.lblCover.TabIndex = 169
        Me.lblCover.Text = "しばらくお待ちください"
        Me.lblCover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCover.Visible = False
        '
        'cmd出力
        '
        Me.cmd出力.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd出力.BackColor = System.Drawing.Color.White
        Me.cmd出力.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd出力.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd出力.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd出力.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd出力.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd出力.Image = My.Resources.Resources.プリンタ
        Me.cmd出力.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd出力.Location = New System.Drawing.Point(608, 570)
        Me.cmd出力.Name = "cmd出力"
        Me.cmd出力.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd出力.Size = New System.Drawing.Size(127, 44)
        Me.cmd出力.TabIndex = 2
        Me.cmd出力.Text = "  Excel出力"
        Me.cmd出力.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(259, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "から"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(404, 19)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 155
        Me.txt日付終了.Text = "平成19年12月13日"
        Me.txt日付終了.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付終了.WordWrap = False
        '
        'txt日付開始
        '
        Me.txt日付開始.BackColor = System.Drawing.Color.White
        Me.txt日付開始.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付開始.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付開始.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt日付開始.Location = New System.Drawing.Point(115, 19)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 153
        Me.txt日付開始.Text = "平成19年12月13日"
        Me.txt日付開始.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付開始.WordWrap = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(548, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 159
        Me.Label8.Text = "まで"
        '
        'cmdカレンダー終了
        '
        Me.cmdカレンダー終了.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー終了.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.cmdカレンダー終了.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー終了.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー終了.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdカレンダー終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー終了.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー終了.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(302, 12)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー終了.TabIndex = 154
        Me.cmdカレンダー終了.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー終了.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー終了.UseVisualStyleBackColor = False
        '
        'cmdカレンダー開始
        '
        Me.cmdカレンダー開始.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー開始.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.cmdカレンダー開始.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー開始.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー開始.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdカレンダー開始.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー開始.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー開始.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(12, 12)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 152
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'frm日別進捗一覧
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(746, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmd出力)
        Me.Controls.Add(Me.lblCover)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.dgvDaily)
        Me.Controls.Add(Me.cmd更新)
        Me.Controls.Add(Me.lblDateTime)
        Me.Controls.Add(Me.cmd戻る)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "frm日別進捗一覧"
        Me.Text = "日別進捗一覧"
        CType(Me.dgvDaily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Public WithEvents cmd更新 As System.Windows.Forms.Button
    Friend WithEvents dgvDaily As System.Windows.Forms.DataGridView
    Friend WithEvents lblCover As System.Windows.Forms.Label
    Friend WithEvents colCount0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCount1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCount2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Friend WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Public WithEvents cmd出力 As System.Windows.Forms.Button
End Class
