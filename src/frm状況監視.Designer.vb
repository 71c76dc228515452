<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm状況監視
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.lblDateTime = New System.Windows.Forms.Label()
        Me.lblAttention = New System.Windows.Forms.Label()
        Me.cmd更新 = New System.Windows.Forms.Button()
        Me.dgvState = New System.Windows.Forms.DataGridView()
        Me.colCount0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCount1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCover = New System.Windows.Forms.Label()
        Me.lblAttentionMark = New System.Windows.Forms.Label()
        Me.lblH_Payment0 = New EturanKanri.LabelNoClear()
        Me.lblPayment0 = New System.Windows.Forms.Label()
        Me.lblH_Payment1 = New EturanKanri.LabelNoClear()
        Me.lblPayment1 = New System.Windows.Forms.Label()
        Me.cmd出力 = New System.Windows.Forms.Button()
        CType(Me.dgvState, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblDateTime.Location = New System.Drawing.Point(12, 19)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(484, 30)
        Me.lblDateTime.TabIndex = 167
        Me.lblDateTime.Text = "平成"
        Me.lblDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAttention
        '
        Me.lblAttention.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAttention.AutoSize = True
        Me.lblAttention.BackColor = System.Drawing.Color.Transparent
        Me.lblAttention.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAttention.Location = New System.Drawing.Point(529, 39)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(206, 150)
        Me.lblAttention.TabIndex = 168
        Me.lblAttention.Text = "振込設定OK（支給完了）には" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現金支給を含む" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "不支給申請件数は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "全員不支給の申請書の枚数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「給付情報全更新」を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "行っていない場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "正しい件数・人数に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ならない場合があります"
        Me.lblAttention.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.cmd更新.Text = "  更新"
        Me.cmd更新.UseVisualStyleBackColor = False
        '
        'dgvState
        '
        Me.dgvState.AllowUserToAddRows = False
        Me.dgvState.AllowUserToDeleteRows = False
        Me.dgvState.AllowUserToResizeColumns = False
        Me.dgvState.AllowUserToResizeRows = False
        Me.dgvState.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvState.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvState.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvState.ColumnHeadersHeight = 28
        Me.dgvState.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvState.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCount0, Me.colCount1})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvState.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvState.GridColor = System.Drawing.Color.Gray
        Me.dgvState.Location = New System.Drawing.Point(12, 49)
        Me.dgvState.MultiSelect = False
        Me.dgvState.Name = "dgvState"
        Me.dgvState.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvState.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvState.RowHeadersWidth = 180
        Me.dgvState.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvState.RowTemplate.Height = 28
        Me.dgvState.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvState.Size = New System.Drawing.Size(484, 685)
        Me.dgvState.TabIndex = 0
        '
        'colCount0
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCount0.DefaultCellStyle = DataGridViewCellStyle1
        Me.colCount0.FillWeight = 150.0!
        Me.colCount0.HeaderText = ""
        Me.colCount0.MinimumWidth = 150
        Me.colCount0.Name = "colCount0"
        Me.colCount0.ReadOnly = True
        Me.colCount0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCount0.Width = 150
        '
        'colCount1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCount1.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCount1.FillWeight = 150.0!
        Me.colCount1.HeaderText = ""
        Me.colCount1.MinimumWidth = 150
        Me.colCount1.Name = "colCount1"
        Me.colCount1.ReadOnly = True
        Me.colCount1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCount1.Width = 150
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
        'lblAttentionMark
        '
        Me.lblAttentionMark.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAttentionMark.AutoSize = True
        Me.lblAttentionMark.BackColor = System.Drawing.Color.Transparent
        Me.lblAttentionMark.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAttentionMark.Location = New System.Drawing.Point(507, 39)
        Me.lblAttentionMark.Name = "lblAttentionMark"
        Me.lblAttentionMark.Size = New System.Drawing.Size(23, 105)
        Me.lblAttentionMark.TabIndex = 170
        Me.lblAttentionMark.Text = "※" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※"
        Me.lblAttentionMark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_Payment0
        '
        Me.lblH_Payment0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblH_Payment0.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Payment0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Payment0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblH_Payment0.ForeColor = System.Drawing.Color.White
        Me.lblH_Payment0.Location = New System.Drawing.Point(514, 270)
        Me.lblH_Payment0.Name = "lblH_Payment0"
        Me.lblH_Payment0.Size = New System.Drawing.Size(200, 30)
        Me.lblH_Payment0.TabIndex = 171
        Me.lblH_Payment0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPayment0
        '
        Me.lblPayment0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPayment0.BackColor = System.Drawing.Color.White
        Me.lblPayment0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPayment0.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.lblPayment0.Location = New System.Drawing.Point(514, 299)
        Me.lblPayment0.Name = "lblPayment0"
        Me.lblPayment0.Size = New System.Drawing.Size(200, 30)
        Me.lblPayment0.TabIndex = 172
        Me.lblPayment0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblH_Payment1
        '
        Me.lblH_Payment1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblH_Payment1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Payment1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Payment1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblH_Payment1.ForeColor = System.Drawing.Color.White
        Me.lblH_Payment1.Location = New System.Drawing.Point(514, 340)
        Me.lblH_Payment1.Name = "lblH_Payment1"
        Me.lblH_Payment1.Size = New System.Drawing.Size(200, 30)
        Me.lblH_Payment1.TabIndex = 173
        Me.lblH_Payment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPayment1
        '
        Me.lblPayment1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPayment1.BackColor = System.Drawing.Color.White
        Me.lblPayment1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPayment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.lblPayment1.Location = New System.Drawing.Point(514, 369)
        Me.lblPayment1.Name = "lblPayment1"
        Me.lblPayment1.Size = New System.Drawing.Size(200, 30)
        Me.lblPayment1.TabIndex = 174
        Me.lblPayment1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'frm状況監視
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(746, 746)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmd出力)
        Me.Controls.Add(Me.lblCover)
        Me.Controls.Add(Me.lblPayment1)
        Me.Controls.Add(Me.lblH_Payment1)
        Me.Controls.Add(Me.lblPayment0)
        Me.Controls.Add(Me.lblH_Payment0)
        Me.Controls.Add(Me.lblAttention)
        Me.Controls.Add(Me.lblAttentionMark)
        Me.Controls.Add(Me.dgvState)
        Me.Controls.Add(Me.cmd更新)
        Me.Controls.Add(Me.lblDateTime)
        Me.Controls.Add(Me.cmd戻る)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "frm状況監視"
        Me.Text = "状況監視"
        CType(Me.dgvState, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents lblAttention As System.Windows.Forms.Label
    Public WithEvents cmd更新 As System.Windows.Forms.Button
    Friend WithEvents dgvState As System.Windows.Forms.DataGridView
    Friend WithEvents lblCover As System.Windows.Forms.Label
    Friend WithEvents colCount0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCount1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAttentionMark As System.Windows.Forms.Label
    Friend WithEvents lblH_Payment0 As EturanKanri.LabelNoClear
    Friend WithEvents lblPayment0 As System.Windows.Forms.Label
    Friend WithEvents lblH_Payment1 As EturanKanri.LabelNoClear
    Friend WithEvents lblPayment1 As System.Windows.Forms.Label
    Public WithEvents cmd出力 As System.Windows.Forms.Button
End Class
