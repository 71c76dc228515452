<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm銀行マスタ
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
    'コード エディターで変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlReadFilePath = New System.Windows.Forms.Panel()
        Me.pnlStateReadFile = New System.Windows.Forms.Panel()
        Me.lblStateReadFile = New System.Windows.Forms.Label()
        Me.barStateReadFile = New System.Windows.Forms.ProgressBar()
        Me.btnReadFile = New System.Windows.Forms.Button()
        Me.btnReferFilePath = New System.Windows.Forms.Button()
        Me.lblHReadFilePath = New EturanKanri.LabelNoClear()
        Me.txtReadFilePath = New System.Windows.Forms.TextBox()
        Me.btnUpdateDB = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlShowData = New System.Windows.Forms.Panel()
        Me.lblReadedDataCount = New System.Windows.Forms.Label()
        Me.lblHReadedDataCount = New EturanKanri.LabelNoClear()
        Me.pnlStateUpdateDB = New System.Windows.Forms.Panel()
        Me.lblStateUpdateDB = New System.Windows.Forms.Label()
        Me.barStateUpdateDB = New System.Windows.Forms.ProgressBar()
        Me.dgvShowData = New System.Windows.Forms.DataGridView()
        Me.col銀行コード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支店コード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col銀行名カナ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支店名カナ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col銀行名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支店名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlReadFilePath.SuspendLayout()
        Me.pnlStateReadFile.SuspendLayout()
        Me.pnlShowData.SuspendLayout()
        Me.pnlStateUpdateDB.SuspendLayout()
        CType(Me.dgvShowData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlReadFilePath
        '
        Me.pnlReadFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReadFilePath.Controls.Add(Me.pnlStateReadFile)
        Me.pnlReadFilePath.Controls.Add(Me.btnReadFile)
        Me.pnlReadFilePath.Controls.Add(Me.btnReferFilePath)
        Me.pnlReadFilePath.Controls.Add(Me.lblHReadFilePath)
        Me.pnlReadFilePath.Controls.Add(Me.txtReadFilePath)
        Me.pnlReadFilePath.Location = New System.Drawing.Point(12, 12)
        Me.pnlReadFilePath.Name = "pnlReadFilePath"
        Me.pnlReadFilePath.Size = New System.Drawing.Size(970, 81)
        Me.pnlReadFilePath.TabIndex = 0
        '
        'pnlStateReadFile
        '
        Me.pnlStateReadFile.Controls.Add(Me.lblStateReadFile)
        Me.pnlStateReadFile.Controls.Add(Me.barStateReadFile)
        Me.pnlStateReadFile.Location = New System.Drawing.Point(211, 35)
        Me.pnlStateReadFile.Name = "pnlStateReadFile"
        Me.pnlStateReadFile.Size = New System.Drawing.Size(546, 44)
        Me.pnlStateReadFile.TabIndex = 29
        '
        'lblStateReadFile
        '
        Me.lblStateReadFile.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.lblStateReadFile.Location = New System.Drawing.Point(3, 2)
        Me.lblStateReadFile.Name = "lblStateReadFile"
        Me.lblStateReadFile.Size = New System.Drawing.Size(539, 15)
        Me.lblStateReadFile.TabIndex = 31
        Me.lblStateReadFile.Text = "処理中"
        Me.lblStateReadFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'barStateReadFile
        '
        Me.barStateReadFile.BackColor = System.Drawing.Color.White
        Me.barStateReadFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.barStateReadFile.Location = New System.Drawing.Point(3, 19)
        Me.barStateReadFile.Name = "barStateReadFile"
        Me.barStateReadFile.Size = New System.Drawing.Size(539, 22)
        Me.barStateReadFile.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.barStateReadFile.TabIndex = 30
        '
        'btnReadFile
        '
        Me.btnReadFile.BackColor = System.Drawing.Color.White
        Me.btnReadFile.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnReadFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReadFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReadFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReadFile.Image = My.Resources.Resources.取り込み
        Me.btnReadFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReadFile.Location = New System.Drawing.Point(853, 13)
        Me.btnReadFile.Name = "btnReadFile"
        Me.btnReadFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReadFile.Size = New System.Drawing.Size(110, 49)
        Me.btnReadFile.TabIndex = 2
        Me.btnReadFile.Text = "取り込み"
        Me.btnReadFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReadFile.UseVisualStyleBackColor = False
        '
        'btnReferFilePath
        '
        Me.btnReferFilePath.BackColor = System.Drawing.Color.White
        Me.btnReferFilePath.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnReferFilePath.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReferFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReferFilePath.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReferFilePath.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReferFilePath.Image = My.Resources.Resources.ファイル
        Me.btnReferFilePath.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReferFilePath.Location = New System.Drawing.Point(744, 4)
        Me.btnReferFilePath.Name = "btnReferFilePath"
        Me.btnReferFilePath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReferFilePath.Size = New System.Drawing.Size(89, 32)
        Me.btnReferFilePath.TabIndex = 1
        Me.btnReferFilePath.Text = "     参照"
        Me.btnReferFilePath.UseVisualStyleBackColor = False
        '
        'lblHReadFilePath
        '
        Me.lblHReadFilePath.AutoSize = True
        Me.lblHReadFilePath.Location = New System.Drawing.Point(4, 12)
        Me.lblHReadFilePath.Name = "lblHReadFilePath"
        Me.lblHReadFilePath.Size = New System.Drawing.Size(170, 16)
        Me.lblHReadFilePath.TabIndex = 5
        Me.lblHReadFilePath.Text = "銀行マスターデータファイル"
        '
        'txtReadFilePath
        '
        Me.txtReadFilePath.BackColor = System.Drawing.Color.White
        Me.txtReadFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReadFilePath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtReadFilePath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtReadFilePath.Location = New System.Drawing.Point(178, 9)
        Me.txtReadFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReadFilePath.Name = "txtReadFilePath"
        Me.txtReadFilePath.Size = New System.Drawing.Size(559, 22)
        Me.txtReadFilePath.TabIndex = 0
        '
        'btnUpdateDB
        '
        Me.btnUpdateDB.BackColor = System.Drawing.Color.White
        Me.btnUpdateDB.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnUpdateDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdateDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateDB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdateDB.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdateDB.Image = My.Resources.Resources.更新
        Me.btnUpdateDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdateDB.Location = New System.Drawing.Point(12, 611)
        Me.btnUpdateDB.Name = "btnUpdateDB"
        Me.btnUpdateDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdateDB.Size = New System.Drawing.Size(110, 49)
        Me.btnUpdateDB.TabIndex = 2
        Me.btnUpdateDB.Text = "  更新"
        Me.btnUpdateDB.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Image = My.Resources.Resources.戻る小
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(872, 611)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(110, 49)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "  戻る"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlShowData
        '
        Me.pnlShowData.Controls.Add(Me.lblReadedDataCount)
        Me.pnlShowData.Controls.Add(Me.lblHReadedDataCount)
        Me.pnlShowData.Controls.Add(Me.pnlStateUpdateDB)
        Me.pnlShowData.Controls.Add(Me.dgvShowData)
        Me.pnlShowData.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlShowData.Location = New System.Drawing.Point(12, 97)
        Me.pnlShowData.Name = "pnlShowData"
        Me.pnlShowData.Size = New System.Drawing.Size(970, 508)
        Me.pnlShowData.TabIndex = 1
        '
        'lblReadedDataCount
        '
        Me.lblReadedDataCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReadedDataCount.Location = New System.Drawing.Point(880, 1)
        Me.lblReadedDataCount.Name = "lblReadedDataCount"
        Me.lblReadedDataCount.Size = New System.Drawing.Size(90, 20)
        Me.lblReadedDataCount.TabIndex = 32
        Me.lblReadedDataCount.Text = "00000000"
        Me.lblReadedDataCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHReadedDataCount
        '
        Me.lblHReadedDataCount.AutoSize = True
        Me.lblHReadedDataCount.Location = New System.Drawing.Point(739, 6)
        Me.lblHReadedDataCount.Name = "lblHReadedDataCount"
        Me.lblHReadedDataCount.Size = New System.Drawing.Size(135, 13)
        Me.lblHReadedDataCount.TabIndex = 31
        Me.lblHReadedDataCount.Text = "取り込み済みデータ件数"
        Me.lblHReadedDataCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlStateUpdateDB
        '
        Me.pnlStateUpdateDB.Controls.Add(Me.lblStateUpdateDB)
        Me.pnlStateUpdateDB.Controls.Add(Me.barStateUpdateDB)
        Me.pnlStateUpdateDB.Location = New System.Drawing.Point(3, 463)
        Me.pnlStateUpdateDB.Name = "pnlStateUpdateDB"
        Me.pnlStateUpdateDB.Size = New System.Drawing.Size(964, 44)
        Me.pnlStateUpdateDB.TabIndex = 30
        '
        'lblStateUpdateDB
        '
        Me.lblStateUpdateDB.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.lblStateUpdateDB.Location = New System.Drawing.Point(3, 2)
        Me.lblStateUpdateDB.Name = "lblStateUpdateDB"
        Me.lblStateUpdateDB.Size = New System.Drawing.Size(958, 15)
        Me.lblStateUpdateDB.TabIndex = 31
        Me.lblStateUpdateDB.Text = "処理中"
        Me.lblStateUpdateDB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'barStateUpdateDB
        '
        Me.barStateUpdateDB.BackColor = System.Drawing.Color.White
        Me.barStateUpdateDB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.barStateUpdateDB.Location = New System.Drawing.Point(3, 19)
        Me.barStateUpdateDB.Name = "barStateUpdateDB"
        Me.barStateUpdateDB.Size = New System.Drawing.Size(958, 22)
        Me.barStateUpdateDB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.barStateUpdateDB.TabIndex = 30
        '
        'dgvShowData
        '
        Me.dgvShowData.AllowUserToAddRows = False
        Me.dgvShowData.AllowUserToDeleteRows = False
        Me.dgvShowData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShowData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvShowData.ColumnHeadersHeight = 21
        Me.dgvShowData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col銀行コード, Me.col支店コード, Me.col銀行名カナ, Me.col支店名カナ, Me.col銀行名, Me.col支店名})
        Me.dgvShowData.GridColor = System.Drawing.Color.Gray
        Me.dgvShowData.Location = New System.Drawing.Point(3, 24)
        Me.dgvShowData.Name = "dgvShowData"
        Me.dgvShowData.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShowData.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvShowData.RowHeadersVisible = False
        Me.dgvShowData.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvShowData.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.dgvShowData.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.dgvShowData.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dgvShowData.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.dgvShowData.RowTemplate.Height = 21
        Me.dgvShowData.RowTemplate.ReadOnly = True
        Me.dgvShowData.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvShowData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvShowData.Size = New System.Drawing.Size(967, 436)
        Me.dgvShowData.TabIndex = 0
        '
        'col銀行コード
        '
        Me.col銀行コード.FillWeight = 80.0!
        Me.col銀行コード.HeaderText = "銀行コード"
        Me.col銀行コード.Name = "col銀行コード"
        Me.col銀行コード.ReadOnly = True
        Me.col銀行コード.Width = 80
        '
        'col支店コード
        '
        Me.col支店コード.FillWeight = 80.0!
        Me.col支店コード.HeaderText = "支店コード"
        Me.col支店コード.Name = "col支店コード"
        Me.col支店コード.ReadOnly = True
        Me.col支店コード.Width = 80
        '
        'col銀行名カナ
        '
        Me.col銀行名カナ.FillWeight = 250.0!
        Me.col銀行名カナ.HeaderText = "銀行名カナ"
        Me.col銀行名カナ.Name = "col銀行名カナ"
        Me.col銀行名カナ.ReadOnly = True
        Me.col銀行名カナ.Width = 250
        '
        'col支店名カナ
        '
        Me.col支店名カナ.FillWeight = 200.0!
        Me.col支店名カナ.HeaderText = "支店名カナ"
        Me.col支店名カナ.Name = "col支店名カナ"
        Me.col支店名カナ.ReadOnly = True
        Me.col支店名カナ.Width = 200
        '
        'col銀行名
        '
        Me.col銀行名.FillWeight = 200.0!
        Me.col銀行名.HeaderText = "銀行名"
        Me.col銀行名.Name = "col銀行名"
        Me.col銀行名.ReadOnly = True
        Me.col銀行名.Width = 200
        '
        'col支店名
        '
        Me.col支店名.FillWeight = 200.0!
        Me.col支店名.HeaderText = "支店名"
        Me.col支店名.Name = "col支店名"
        Me.col支店名.ReadOnly = True
        Me.col支店名.Width = 200
        '
        'frm銀行マスタ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 672)
        Me.Controls.Add(Me.pnlShowData)
        Me.Controls.Add(Me.btnUpdateDB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlReadFilePath)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "frm銀行マスタ"
        Me.Text = "銀行マスタ"
        Me.pnlReadFilePath.ResumeLayout(False)
        Me.pnlReadFilePath.PerformLayout()
        Me.pnlStateReadFile.ResumeLayout(False)
        Me.pnlShowData.ResumeLayout(False)
        Me.pnlShowData.PerformLayout()
        Me.pnlStateUpdateDB.ResumeLayout(False)
        CType(Me.dgvShowData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlReadFilePath As System.Windows.Forms.Panel
    Friend WithEvents lblHReadFilePath As EturanKanri.LabelNoClear
    Friend WithEvents txtReadFilePath As System.Windows.Forms.TextBox
    Public WithEvents btnReferFilePath As System.Windows.Forms.Button
    Public WithEvents btnUpdateDB As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents btnReadFile As System.Windows.Forms.Button
    Friend WithEvents pnlShowData As System.Windows.Forms.Panel
    Friend WithEvents dgvShowData As System.Windows.Forms.DataGridView
    Friend WithEvents pnlStateUpdateDB As System.Windows.Forms.Panel
    Friend WithEvents lblStateUpdateDB As System.Windows.Forms.Label
    Friend WithEvents barStateUpdateDB As System.Windows.Forms.ProgressBar
    Friend WithEvents col銀行コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店コード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名カナ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店名カナ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col銀行名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支店名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlStateReadFile As System.Windows.Forms.Panel
    Friend WithEvents lblStateReadFile As System.Windows.Forms.Label
    Friend WithEvents barStateReadFile As System.Windows.Forms.ProgressBar
    Friend WithEvents lblReadedDataCount As System.Windows.Forms.Label
    Friend WithEvents lblHReadedDataCount As EturanKanri.LabelNoClear
End Class
