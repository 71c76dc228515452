<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm受付一括更新
    Inherits EturanKanri.frm受付一括系ベース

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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn戻る = New System.Windows.Forms.Button()
        Me.btn登録 = New System.Windows.Forms.Button()
        Me.btn全件クリア = New System.Windows.Forms.Button()
        Me.btn削除 = New System.Windows.Forms.Button()
        Me.txtBarcode = New EturanKanri.TextBoxNumber()
        Me.lblH_Barcode = New System.Windows.Forms.Label()
        Me.txtAcceptDate = New EturanKanri.TextBoxDate()
        Me.btnAcceptDate = New EturanKanri.ButtonCalendar()
        Me.lblH_AcceptDate = New System.Windows.Forms.Label()
        Me.dgv一覧 = New System.Windows.Forms.DataGridView()
        Me.col個人番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colカナ氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col性別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col生年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col支給番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col現住所 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colバーコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col国籍区分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnバーコードファイル読込 = New System.Windows.Forms.Button()
        Me.btn公務員読込 = New System.Windows.Forms.Button()
        Me.pnlSearchWay = New System.Windows.Forms.Panel()
        Me.rdoSearchWayPersonNumber = New System.Windows.Forms.RadioButton()
        Me.rdoSearchWayBarcode = New System.Windows.Forms.RadioButton()
        Me.lblFormName = New EturanKanri.LabelNoClear()
        Me.lblCount = New System.Windows.Forms.Label()
        CType(Me.dgv一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchWay.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn戻る
        '
        Me.btn戻る.BackColor = System.Drawing.Color.White
        Me.btn戻る.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btn戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn戻る.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn戻る.Image = My.Resources.Resources.戻る小
        Me.btn戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn戻る.Location = New System.Drawing.Point(887, 604)
        Me.btn戻る.Name = "btn戻る"
        Me.btn戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn戻る.Size = New System.Drawing.Size(118, 34)
        Me.btn戻る.TabIndex = 8
        Me.btn戻る.Text = "  戻る"
        Me.btn戻る.UseVisualStyleBackColor = False
        '
        'btn登録
        '
        Me.btn登録.BackColor = System.Drawing.Color.White
        Me.btn登録.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btn登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn登録.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn登録.Image = My.Resources.Resources.更新
        Me.btn登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn登録.Location = New System.Drawing.Point(12, 604)
        Me.btn登録.Name = "btn登録"
        Me.btn登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn登録.Size = New System.Drawing.Size(125, 34)
        Me.btn登録.TabIndex = 3
        Me.btn登録.Text = "  登録"
        Me.btn登録.UseVisualStyleBackColor = False
        '
        'btn全件クリア
        '
        Me.btn全件クリア.BackColor = System.Drawing.Color.White
        Me.btn全件クリア.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btn全件クリア.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn全件クリア.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn全件クリア.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn全件クリア.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn全件クリア.Image = My.Resources.Resources.消しゴム
        Me.btn全件クリア.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn全件クリア.Location = New System.Drawing.Point(345, 604)
        Me.btn全件クリア.Name = "btn全件クリア"
        Me.btn全件クリア.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn全件クリア.Size = New System.Drawing.Size(120, 34)
        Me.btn全件クリア.TabIndex = 5
        Me.btn全件クリア.Text = "全件クリア"
        Me.btn全件クリア.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn全件クリア.UseVisualStyleBackColor = False
        '
        'btn削除
        '
        Me.btn削除.BackColor = System.Drawing.Color.White
        Me.btn削除.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btn削除.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn削除.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn削除.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn削除.Image = My.Resources.Resources.消しゴム
        Me.btn削除.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn削除.Location = New System.Drawing.Point(163, 604)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn削除.Size = New System.Drawing.Size(107, 33)
        Me.btn削除.TabIndex = 4
        Me.btn削除.Text = "　削除"
        Me.btn削除.UseVisualStyleBackColor = False
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBarcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBarcode.Location = New System.Drawing.Point(511, 16)
        Me.txtBarcode.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBarcode.MaxLength = 16
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(194, 28)
        Me.txtBarcode.TabIndex = 0
        Me.txtBarcode.Text = "1234567890123456"
        '
        'lblH_Barcode
        '
        Me.lblH_Barcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Barcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Barcode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Barcode.ForeColor = System.Drawing.Color.White
        Me.lblH_Barcode.Location = New System.Drawing.Point(436, 16)
        Me.lblH_Barcode.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblH_Barcode.Name = "lblH_Barcode"
        Me.lblH_Barcode.Size = New System.Drawing.Size(75, 28)
        Me.lblH_Barcode.TabIndex = 150
        Me.lblH_Barcode.Text = "バーコード"
        Me.lblH_Barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAcceptDate
        '
        Me.txtAcceptDate.BackColor = System.Drawing.Color.White
        Me.txtAcceptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcceptDate.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAcceptDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAcceptDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAcceptDate.Location = New System.Drawing.Point(87, 36)
        Me.txtAcceptDate.MaxLength = 20
        Me.txtAcceptDate.Name = "txtAcceptDate"
        Me.txtAcceptDate.Size = New System.Drawing.Size(187, 28)
        Me.txtAcceptDate.TabIndex = 9
        Me.txtAcceptDate.Text = "平成21年12月21日"
        '
        'btnAcceptDate
        '
        Me.btnAcceptDate.BackColor = System.Drawing.Color.White
        Me.btnAcceptDate.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnAcceptDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAcceptDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAcceptDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAcceptDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAcceptDate.Location = New System.Drawing.Point(274, 36)
        Me.btnAcceptDate.Name = "btnAcceptDate"
        Me.btnAcceptDate.Size = New System.Drawing.Size(90, 28)
        Me.btnAcceptDate.TabIndex = 10
        Me.btnAcceptDate.Text = "カレンダー"
        Me.btnAcceptDate.UseVisualStyleBackColor = False
        '
        'lblH_AcceptDate
        '
        Me.lblH_AcceptDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AcceptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AcceptDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AcceptDate.ForeColor = System.Drawing.Color.White
        Me.lblH_AcceptDate.Location = New System.Drawing.Point(13, 36)
        Me.lblH_AcceptDate.Name = "lblH_AcceptDate"
        Me.lblH_AcceptDate.Size = New System.Drawing.Size(75, 28)
        Me.lblH_AcceptDate.TabIndex = 153
        Me.lblH_AcceptDate.Text = "受付日"
        Me.lblH_AcceptDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgv一覧
        '
        Me.dgv一覧.AllowUserToAddRows = False
        Me.dgv一覧.AllowUserToDeleteRows = False
        Me.dgv一覧.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv一覧.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv一覧.ColumnHeadersHeight = 34
        Me.dgv一覧.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv一覧.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col個人番号, Me.col氏名, Me.colカナ氏名, Me.col性別, Me.col生年月日, Me.col支給番号, Me.col現住所, Me.colバーコード, Me.col国籍区分})
        Me.dgv一覧.GridColor = System.Drawing.Color.LightGray
        Me.dgv一覧.Location = New System.Drawing.Point(12, 80)
        Me.dgv一覧.MultiSelect = False
        Me.dgv一覧.Name = "dgv一覧"
        Me.dgv一覧.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv一覧.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv一覧.RowHeadersWidth = 33
        Me.dgv一覧.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgv一覧.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.dgv一覧.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgv一覧.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dgv一覧.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv一覧.RowTemplate.Height = 23
        Me.dgv一覧.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv一覧.Size = New System.Drawing.Size(994, 512)
        Me.dgv一覧.TabIndex = 2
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col支給番号.DefaultCellStyle = DataGridViewCellStyle2
        Me.col支給番号.HeaderText = "支給番号"
        Me.col支給番号.Name = "col支給番号"
        Me.col支給番号.ReadOnly = True
        Me.col支給番号.Width = 90
        '
        'col現住所
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.col現住所.DefaultCellStyle = DataGridViewCellStyle9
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
        'btnバーコードファイル読込
        '
        Me.btnバーコードファイル読込.BackColor = System.Drawing.Color.White
        Me.btnバーコードファイル読込.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnバーコードファイル読込.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnバーコードファイル読込.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnバーコードファイル読込.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnバーコードファイル読込.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnバーコードファイル読込.Image = My.Resources.Resources.取り込み
        Me.btnバーコードファイル読込.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnバーコードファイル読込.Location = New System.Drawing.Point(527, 604)
        Me.btnバーコードファイル読込.Name = "btnバーコードファイル読込"
        Me.btnバーコードファイル読込.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnバーコードファイル読込.Size = New System.Drawing.Size(140, 34)
        Me.btnバーコードファイル読込.TabIndex = 6
        Me.btnバーコードファイル読込.Text = "バーコードファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読み込み"
        Me.btnバーコードファイル読込.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnバーコードファイル読込.UseVisualStyleBackColor = False
        '
        'btn公務員読込
        '
        Me.btn公務員読込.BackColor = System.Drawing.Color.White
        Me.btn公務員読込.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btn公務員読込.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn公務員読込.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn公務員読込.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn公務員読込.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn公務員読込.Image = My.Resources.Resources.取り込み
        Me.btn公務員読込.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn公務員読込.Location = New System.Drawing.Point(690, 604)
        Me.btn公務員読込.Name = "btn公務員読込"
        Me.btn公務員読込.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn公務員読込.Size = New System.Drawing.Size(120, 34)
        Me.btn公務員読込.TabIndex = 7
        Me.btn公務員読込.Text = "公務員データ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読み込み"
        Me.btn公務員読込.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn公務員読込.UseVisualStyleBackColor = False
        '
        'pnlSearchWay
        '
        Me.pnlSearchWay.Controls.Add(Me.rdoSearchWayPersonNumber)
        Me.pnlSearchWay.Controls.Add(Me.rdoSearchWayBarcode)
        Me.pnlSearchWay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSearchWay.Location = New System.Drawing.Point(711, 16)
        Me.pnlSearchWay.Name = "pnlSearchWay"
        Me.pnlSearchWay.Size = New System.Drawing.Size(258, 27)
        Me.pnlSearchWay.TabIndex = 1
        '
        'rdoSearchWayPersonNumber
        '
        Me.rdoSearchWayPersonNumber.AutoSize = True
        Me.rdoSearchWayPersonNumber.BackColor = System.Drawing.Color.Transparent
        Me.rdoSearchWayPersonNumber.Location = New System.Drawing.Point(122, 5)
        Me.rdoSearchWayPersonNumber.Name = "rdoSearchWayPersonNumber"
        Me.rdoSearchWayPersonNumber.Size = New System.Drawing.Size(115, 19)
        Me.rdoSearchWayPersonNumber.TabIndex = 1
        Me.rdoSearchWayPersonNumber.TabStop = True
        Me.rdoSearchWayPersonNumber.Text = "宛名番号検索"
        Me.rdoSearchWayPersonNumber.UseVisualStyleBackColor = False
        '
        'rdoSearchWayBarcode
        '
        Me.rdoSearchWayBarcode.AutoSize = True
        Me.rdoSearchWayBarcode.BackColor = System.Drawing.Color.Transparent
        Me.rdoSearchWayBarcode.Location = New System.Drawing.Point(3, 5)
        Me.rdoSearchWayBarcode.Name = "rdoSearchWayBarcode"
        Me.rdoSearchWayBarcode.Size = New System.Drawing.Size(113, 19)
        Me.rdoSearchWayBarcode.TabIndex = 0
        Me.rdoSearchWayBarcode.TabStop = True
        Me.rdoSearchWayBarcode.Text = "バーコード検索"
        Me.rdoSearchWayBarcode.UseVisualStyleBackColor = False
        '
        'lblFormName
        '
        Me.lblFormName.BackColor = System.Drawing.Color.Transparent
        Me.lblFormName.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblFormName.Location = New System.Drawing.Point(12, 9)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(375, 24)
        Me.lblFormName.TabIndex = 154
        Me.lblFormName.Text = "画面名"
        '
        'lblCount
        '
        Me.lblCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount.Location = New System.Drawing.Point(813, 604)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(71, 34)
        Me.lblCount.TabIndex = 170
        Me.lblCount.Text = "件"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm受付一括更新
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 647)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblFormName)
        Me.Controls.Add(Me.pnlSearchWay)
        Me.Controls.Add(Me.btn公務員読込)
        Me.Controls.Add(Me.btnバーコードファイル読込)
        Me.Controls.Add(Me.dgv一覧)
        Me.Controls.Add(Me.txtAcceptDate)
        Me.Controls.Add(Me.btnAcceptDate)
        Me.Controls.Add(Me.lblH_AcceptDate)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.lblH_Barcode)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn全件クリア)
        Me.Controls.Add(Me.btn登録)
        Me.Controls.Add(Me.btn戻る)
        Me.MinimizeBox = False
        Me.Name = "frm受付一括更新"
        Me.Text = "受付一括更新"
        CType(Me.dgv一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchWay.ResumeLayout(False)
        Me.pnlSearchWay.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents btn戻る As System.Windows.Forms.Button
    Public WithEvents btn登録 As System.Windows.Forms.Button
    Public WithEvents btn全件クリア As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As EturanKanri.TextBoxNumber
    Friend WithEvents lblH_Barcode As System.Windows.Forms.Label
    Friend WithEvents txtAcceptDate As EturanKanri.TextBoxDate
    Friend WithEvents btnAcceptDate As EturanKanri.ButtonCalendar
    Friend WithEvents lblH_AcceptDate As System.Windows.Forms.Label
    Friend WithEvents dgv一覧 As System.Windows.Forms.DataGridView
    Public WithEvents btnバーコードファイル読込 As System.Windows.Forms.Button
    Public WithEvents btn公務員読込 As System.Windows.Forms.Button
    Friend WithEvents pnlSearchWay As System.Windows.Forms.Panel
    Friend WithEvents rdoSearchWayBarcode As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSearchWayPersonNumber As System.Windows.Forms.RadioButton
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
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class
