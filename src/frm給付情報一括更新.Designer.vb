<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm給付情報一括更新
    Inherits EturanKanri.frm給付情報更新ベース

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtBarcode = New EturanKanri.TextBoxNumber()
        Me.lblH_Barcode = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlResetHouseholder = New System.Windows.Forms.Panel()
        Me.chkHouseholderOnlyTarget = New System.Windows.Forms.CheckBox()
        Me.chkResetAllHouseholder = New System.Windows.Forms.CheckBox()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.col個人番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colカナ氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col性別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col生年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支給番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col現住所 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colバーコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col国籍区分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnReadFile = New System.Windows.Forms.Button()
        Me.lblFormName = New EturanKanri.LabelNoClear()
        Me.pnlResetHouseholder.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBarcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBarcode.Location = New System.Drawing.Point(508, 12)
        Me.txtBarcode.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBarcode.MaxLength = 16
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(184, 28)
        Me.txtBarcode.TabIndex = 0
        Me.txtBarcode.Text = "1234567890123456"
        '
        'lblH_Barcode
        '
        Me.lblH_Barcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Barcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Barcode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Barcode.ForeColor = System.Drawing.Color.White
        Me.lblH_Barcode.Location = New System.Drawing.Point(433, 12)
        Me.lblH_Barcode.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblH_Barcode.Name = "lblH_Barcode"
        Me.lblH_Barcode.Size = New System.Drawing.Size(75, 28)
        Me.lblH_Barcode.TabIndex = 156
        Me.lblH_Barcode.Text = "バーコード"
        Me.lblH_Barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDelete.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.Image = My.Resources.Resources.消しゴム
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(164, 699)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelete.Size = New System.Drawing.Size(107, 33)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "　削除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.White
        Me.btnClear.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Image = My.Resources.Resources.消しゴム
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Location = New System.Drawing.Point(346, 699)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClear.Size = New System.Drawing.Size(120, 34)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "全件クリア"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.White
        Me.btnUpdate.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.Image = My.Resources.Resources.更新
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.Location = New System.Drawing.Point(13, 699)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUpdate.Size = New System.Drawing.Size(125, 34)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "  更新"
        Me.btnUpdate.UseVisualStyleBackColor = False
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
        Me.btnClose.Location = New System.Drawing.Point(888, 699)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(118, 34)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "  戻る"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'pnlResetHouseholder
        '
        Me.pnlResetHouseholder.Controls.Add(Me.chkHouseholderOnlyTarget)
        Me.pnlResetHouseholder.Controls.Add(Me.chkResetAllHouseholder)
        Me.pnlResetHouseholder.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.pnlResetHouseholder.Location = New System.Drawing.Point(712, 12)
        Me.pnlResetHouseholder.Name = "pnlResetHouseholder"
        Me.pnlResetHouseholder.Size = New System.Drawing.Size(294, 55)
        Me.pnlResetHouseholder.TabIndex = 1
        '
        'chkHouseholderOnlyTarget
        '
        Me.chkHouseholderOnlyTarget.AutoSize = True
        Me.chkHouseholderOnlyTarget.BackColor = System.Drawing.Color.Transparent
        Me.chkHouseholderOnlyTarget.Location = New System.Drawing.Point(20, 29)
        Me.chkHouseholderOnlyTarget.Name = "chkHouseholderOnlyTarget"
        Me.chkHouseholderOnlyTarget.Size = New System.Drawing.Size(262, 20)
        Me.chkHouseholderOnlyTarget.TabIndex = 3
        Me.chkHouseholderOnlyTarget.Text = "現在の対象者から代表者を選択する"
        Me.chkHouseholderOnlyTarget.UseVisualStyleBackColor = False
        '
        'chkResetAllHouseholder
        '
        Me.chkResetAllHouseholder.AutoSize = True
        Me.chkResetAllHouseholder.BackColor = System.Drawing.Color.Transparent
        Me.chkResetAllHouseholder.Location = New System.Drawing.Point(3, 3)
        Me.chkResetAllHouseholder.Name = "chkResetAllHouseholder"
        Me.chkResetAllHouseholder.Size = New System.Drawing.Size(249, 20)
        Me.chkResetAllHouseholder.TabIndex = 2
        Me.chkResetAllHouseholder.Text = "給付情報の代表者を設定しなおす"
        Me.chkResetAllHouseholder.UseVisualStyleBackColor = False
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvList.ColumnHeadersHeight = 34
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col個人番号, Me.col氏名, Me.colカナ氏名, Me.col性別, Me.col生年月日, Me.col支給番号, Me.col現住所, Me.colバーコード, Me.col国籍区分})
        Me.dgvList.GridColor = System.Drawing.Color.LightGray
        Me.dgvList.Location = New System.Drawing.Point(12, 73)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvList.RowHeadersWidth = 33
        Me.dgvList.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvList.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.dgvList.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvList.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dgvList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvList.RowTemplate.Height = 23
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(994, 615)
        Me.dgvList.TabIndex = 2
        '
        'col個人番号
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col個人番号.DefaultCellStyle = DataGridViewCellStyle4
        Me.col個人番号.HeaderText = "宛名番号"
        Me.col個人番号.Name = "col個人番号"
        Me.col個人番号.ReadOnly = True
        Me.col個人番号.Width = 107
        '
        'col氏名
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col氏名.DefaultCellStyle = DataGridViewCellStyle5
        Me.col氏名.HeaderText = "氏名"
        Me.col氏名.Name = "col氏名"
        Me.col氏名.ReadOnly = True
        Me.col氏名.Width = 110
        '
        'colカナ氏名
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.colカナ氏名.DefaultCellStyle = DataGridViewCellStyle6
        Me.colカナ氏名.HeaderText = "カナ氏名"
        Me.colカナ氏名.Name = "colカナ氏名"
        Me.colカナ氏名.ReadOnly = True
        Me.colカナ氏名.Width = 118
        '
        'col性別
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col性別.DefaultCellStyle = DataGridViewCellStyle7
        Me.col性別.HeaderText = "性別"
        Me.col性別.Name = "col性別"
        Me.col性別.ReadOnly = True
        Me.col性別.Width = 50
        '
        'col生年月日
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col生年月日.DefaultCellStyle = DataGridViewCellStyle8
        Me.col生年月日.HeaderText = "生年月日"
        Me.col生年月日.Name = "col生年月日"
        Me.col生年月日.ReadOnly = True
        Me.col生年月日.Width = 148
        '
        'col支給番号
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col支給番号.DefaultCellStyle = DataGridViewCellStyle9
        Me.col支給番号.HeaderText = "支給番号"
        Me.col支給番号.Name = "col支給番号"
        Me.col支給番号.ReadOnly = True
        Me.col支給番号.Width = 90
        '
        'col現住所
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col現住所.DefaultCellStyle = DataGridViewCellStyle10
        Me.col現住所.HeaderText = "現住所"
        Me.col現住所.Name = "col現住所"
        Me.col現住所.ReadOnly = True
        Me.col現住所.Width = 371
        '
        'colバーコード
        '
        Me.colバーコード.HeaderText = "バーコード"
        Me.colバーコード.Name = "colバーコード"
        Me.colバーコード.ReadOnly = True
        Me.colバーコード.Visible = False
        '
        'col国籍区分
        '
        Me.col国籍区分.HeaderText = "国籍区分"
        Me.col国籍区分.Name = "col国籍区分"
        Me.col国籍区分.ReadOnly = True
        Me.col国籍区分.Visible = False
        '
        'btnReadFile
        '
        Me.btnReadFile.BackColor = System.Drawing.Color.White
        Me.btnReadFile.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnReadFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReadFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReadFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReadFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReadFile.Image = My.Resources.Resources.取り込み
        Me.btnReadFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReadFile.Location = New System.Drawing.Point(607, 699)
        Me.btnReadFile.Name = "btnReadFile"
        Me.btnReadFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReadFile.Size = New System.Drawing.Size(140, 34)
        Me.btnReadFile.TabIndex = 6
        Me.btnReadFile.Text = "バーコードファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読み込み"
        Me.btnReadFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReadFile.UseVisualStyleBackColor = False
        '
        'lblFormName
        '
        Me.lblFormName.BackColor = System.Drawing.Color.Transparent
        Me.lblFormName.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblFormName.Location = New System.Drawing.Point(12, 9)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(375, 24)
        Me.lblFormName.TabIndex = 157
        Me.lblFormName.Text = "画面名"
        '
        'frm給付情報一括更新
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 743)
        Me.Controls.Add(Me.lblFormName)
        Me.Controls.Add(Me.btnReadFile)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.pnlResetHouseholder)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.lblH_Barcode)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinimizeBox = False
        Me.Name = "frm給付情報一括更新"
        Me.Text = "指定給付情報更新"
        Me.pnlResetHouseholder.ResumeLayout(False)
        Me.pnlResetHouseholder.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBarcode As TextBoxNumber
    Friend WithEvents lblH_Barcode As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents btnUpdate As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlResetHouseholder As System.Windows.Forms.Panel
    Friend WithEvents chkHouseholderOnlyTarget As System.Windows.Forms.CheckBox
    Friend WithEvents chkResetAllHouseholder As System.Windows.Forms.CheckBox
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Public WithEvents btnReadFile As System.Windows.Forms.Button
    Friend WithEvents col個人番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colカナ氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col性別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col生年月日 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col支給番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col現住所 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colバーコード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col国籍区分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblFormName As EturanKanri.LabelNoClear
End Class
