<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm受付状況印刷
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
        Me.cmbTaisyou = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb受付場所 = New System.Windows.Forms.ComboBox()
        Me.chk1_1 = New System.Windows.Forms.CheckBox()
        Me.chk1_2 = New System.Windows.Forms.CheckBox()
        Me.chk1_3 = New System.Windows.Forms.CheckBox()
        Me.chk1_4 = New System.Windows.Forms.CheckBox()
        Me.chk1_5 = New System.Windows.Forms.CheckBox()
        Me.chk1_9 = New System.Windows.Forms.CheckBox()
        Me.chk1_8 = New System.Windows.Forms.CheckBox()
        Me.chk1_7 = New System.Windows.Forms.CheckBox()
        Me.chk1_6 = New System.Windows.Forms.CheckBox()
        Me.chk2_1 = New System.Windows.Forms.CheckBox()
        Me.chk2_2 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button()
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.framNaiyou = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.chk1_10 = New System.Windows.Forms.CheckBox()
        Me.chk1_11 = New System.Windows.Forms.CheckBox()
        Me.chk1_12 = New System.Windows.Forms.CheckBox()
        Me.chk1_13 = New System.Windows.Forms.CheckBox()
        Me.chk1_14 = New System.Windows.Forms.CheckBox()
        Me.chk1_15 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chk1_8_1 = New System.Windows.Forms.CheckBox()
        Me.framNaiyou.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTaisyou
        '
        Me.cmbTaisyou.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbTaisyou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaisyou.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTaisyou.FormattingEnabled = True
        Me.cmbTaisyou.Location = New System.Drawing.Point(155, 1)
        Me.cmbTaisyou.Name = "cmbTaisyou"
        Me.cmbTaisyou.Size = New System.Drawing.Size(320, 27)
        Me.cmbTaisyou.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 29)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "受付状況一覧"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(7, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 29)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "世帯OR個人"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 29)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "受付場所"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 29)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "期　　間"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 29)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "受付状況"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 29)
        Me.Label6.TabIndex = 138
        Me.Label6.Text = "支給対象"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb受付場所
        '
        Me.cmb受付場所.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb受付場所.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb受付場所.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb受付場所.FormattingEnabled = True
        Me.cmb受付場所.Location = New System.Drawing.Point(155, 36)
        Me.cmb受付場所.Name = "cmb受付場所"
        Me.cmb受付場所.Size = New System.Drawing.Size(320, 27)
        Me.cmb受付場所.TabIndex = 139
        '
        'chk1_1
        '
        Me.chk1_1.AutoSize = True
        Me.chk1_1.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1.Location = New System.Drawing.Point(2, 2)
        Me.chk1_1.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_1.Name = "chk1_1"
        Me.chk1_1.Size = New System.Drawing.Size(95, 20)
        Me.chk1_1.TabIndex = 140
        Me.chk1_1.Text = "発送済み"
        Me.chk1_1.UseVisualStyleBackColor = False
        '
        'chk1_2
        '
        Me.chk1_2.AutoSize = True
        Me.chk1_2.BackColor = System.Drawing.Color.Transparent
        Me.chk1_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_2.Location = New System.Drawing.Point(2, 26)
        Me.chk1_2.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_2.Name = "chk1_2"
        Me.chk1_2.Size = New System.Drawing.Size(78, 20)
        Me.chk1_2.TabIndex = 141
        Me.chk1_2.Text = "返戻分"
        Me.chk1_2.UseVisualStyleBackColor = False
        '
        'chk1_3
        '
        Me.chk1_3.AutoSize = True
        Me.chk1_3.BackColor = System.Drawing.Color.Transparent
        Me.chk1_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_3.Location = New System.Drawing.Point(2, 50)
        Me.chk1_3.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_3.Name = "chk1_3"
        Me.chk1_3.Size = New System.Drawing.Size(95, 20)
        Me.chk1_3.TabIndex = 142
        Me.chk1_3.Text = "受付済み"
        Me.chk1_3.UseVisualStyleBackColor = False
        '
        'chk1_4
        '
        Me.chk1_4.AutoSize = True
        Me.chk1_4.BackColor = System.Drawing.Color.Transparent
        Me.chk1_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_4.Location = New System.Drawing.Point(2, 74)
        Me.chk1_4.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_4.Name = "chk1_4"
        Me.chk1_4.Size = New System.Drawing.Size(101, 20)
        Me.chk1_4.TabIndex = 144
        Me.chk1_4.Text = "審査OK分"
        Me.chk1_4.UseVisualStyleBackColor = False
        '
        'chk1_5
        '
        Me.chk1_5.AutoSize = True
        Me.chk1_5.BackColor = System.Drawing.Color.Transparent
        Me.chk1_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_5.Location = New System.Drawing.Point(2, 98)
        Me.chk1_5.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_5.Name = "chk1_5"
        Me.chk1_5.Size = New System.Drawing.Size(101, 20)
        Me.chk1_5.TabIndex = 145
        Me.chk1_5.Text = "審査NG分"
        Me.chk1_5.UseVisualStyleBackColor = False
        '
        'chk1_9
        '
        Me.chk1_9.AutoSize = True
        Me.chk1_9.BackColor = System.Drawing.Color.Transparent
        Me.chk1_9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_9.Location = New System.Drawing.Point(169, 73)
        Me.chk1_9.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_9.Name = "chk1_9"
        Me.chk1_9.Size = New System.Drawing.Size(101, 20)
        Me.chk1_9.TabIndex = 150
        Me.chk1_9.Text = "振込NG分"
        Me.chk1_9.UseVisualStyleBackColor = False
        '
        'chk1_8
        '
        Me.chk1_8.AutoSize = True
        Me.chk1_8.BackColor = System.Drawing.Color.Transparent
        Me.chk1_8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_8.Location = New System.Drawing.Point(169, 26)
        Me.chk1_8.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_8.Name = "chk1_8"
        Me.chk1_8.Size = New System.Drawing.Size(101, 20)
        Me.chk1_8.TabIndex = 149
        Me.chk1_8.Text = "振込OK分"
        Me.chk1_8.UseVisualStyleBackColor = False
        '
        'chk1_7
        '
        Me.chk1_7.AutoSize = True
        Me.chk1_7.BackColor = System.Drawing.Color.Transparent
        Me.chk1_7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_7.Location = New System.Drawing.Point(169, 2)
        Me.chk1_7.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_7.Name = "chk1_7"
        Me.chk1_7.Size = New System.Drawing.Size(180, 20)
        Me.chk1_7.TabIndex = 148
        Me.chk1_7.Text = "支給通知書発送済み"
        Me.chk1_7.UseVisualStyleBackColor = False
        '
        'chk1_6
        '
        Me.chk1_6.AutoSize = True
        Me.chk1_6.BackColor = System.Drawing.Color.Transparent
        Me.chk1_6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_6.Location = New System.Drawing.Point(2, 170)
        Me.chk1_6.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_6.Name = "chk1_6"
        Me.chk1_6.Size = New System.Drawing.Size(163, 20)
        Me.chk1_6.TabIndex = 147
        Me.chk1_6.Text = "口座情報入力済み"
        Me.chk1_6.UseVisualStyleBackColor = False
        '
        'chk2_1
        '
        Me.chk2_1.AutoSize = True
        Me.chk2_1.BackColor = System.Drawing.Color.Transparent
        Me.chk2_1.Checked = True
        Me.chk2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk2_1.Location = New System.Drawing.Point(167, 14)
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_1.Size = New System.Drawing.Size(198, 20)
        Me.chk2_1.TabIndex = 155
        Me.chk2_1.Text = "臨時福祉給付金（世帯）"
        Me.chk2_1.UseVisualStyleBackColor = False
        '
        'chk2_2
        '
        Me.chk2_2.AutoSize = True
        Me.chk2_2.BackColor = System.Drawing.Color.Transparent
        Me.chk2_2.Checked = True
        Me.chk2_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk2_2.Location = New System.Drawing.Point(167, 40)
        Me.chk2_2.Name = "chk2_2"
        Me.chk2_2.Size = New System.Drawing.Size(266, 20)
        Me.chk2_2.TabIndex = 156
        Me.chk2_2.Text = "臨時福祉給付金（外国人登録者）"
        Me.chk2_2.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(406, 127)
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
        Me.txt日付終了.Location = New System.Drawing.Point(261, 174)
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
        Me.txt日付開始.Location = New System.Drawing.Point(262, 123)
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
        Me.Label8.Location = New System.Drawing.Point(406, 177)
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
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(159, 167)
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
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(159, 117)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 152
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(261, 507)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(111, 45)
        Me.cmdSave.TabIndex = 203
        Me.cmdSave.Text = "EXCEL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.BackColor = System.Drawing.Color.White
        Me.cmdPreview.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPreview.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPreview.Image = My.Resources.Resources.プレビュー
        Me.cmdPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPreview.Location = New System.Drawing.Point(13, 507)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(109, 45)
        Me.cmdPreview.TabIndex = 201
        Me.cmdPreview.Text = "　　ﾌﾟﾚﾋﾞｭｰ"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.White
        Me.cmdPrint.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Image = My.Resources.Resources.プリンタ
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(137, 507)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(111, 45)
        Me.cmdPrint.TabIndex = 202
        Me.cmdPrint.Text = "    印刷"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(411, 507)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 44)
        Me.cmd戻る.TabIndex = 204
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'framNaiyou
        '
        Me.framNaiyou.Controls.Add(Me.chk2_2)
        Me.framNaiyou.Controls.Add(Me.chk2_1)
        Me.framNaiyou.Controls.Add(Me.Label6)
        Me.framNaiyou.Location = New System.Drawing.Point(3, 426)
        Me.framNaiyou.Name = "framNaiyou"
        Me.framNaiyou.Size = New System.Drawing.Size(519, 70)
        Me.framNaiyou.TabIndex = 203
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmb受付場所)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbTaisyou)
        Me.Panel1.Location = New System.Drawing.Point(3, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 70)
        Me.Panel1.TabIndex = 204
        '
        'chk1_10
        '
        Me.chk1_10.AutoSize = True
        Me.chk1_10.BackColor = System.Drawing.Color.Transparent
        Me.chk1_10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_10.Location = New System.Drawing.Point(169, 97)
        Me.chk1_10.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_10.Name = "chk1_10"
        Me.chk1_10.Size = New System.Drawing.Size(95, 20)
        Me.chk1_10.TabIndex = 151
        Me.chk1_10.Text = "返金対象"
        Me.chk1_10.UseVisualStyleBackColor = False
        '
        'chk1_11
        '
        Me.chk1_11.AutoSize = True
        Me.chk1_11.BackColor = System.Drawing.Color.Transparent
        Me.chk1_11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_11.Location = New System.Drawing.Point(169, 121)
        Me.chk1_11.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_11.Name = "chk1_11"
        Me.chk1_11.Size = New System.Drawing.Size(163, 20)
        Me.chk1_11.TabIndex = 152
        Me.chk1_11.Text = "返金口座入力済み"
        Me.chk1_11.UseVisualStyleBackColor = False
        '
        'chk1_12
        '
        Me.chk1_12.AutoSize = True
        Me.chk1_12.BackColor = System.Drawing.Color.Transparent
        Me.chk1_12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_12.Location = New System.Drawing.Point(169, 145)
        Me.chk1_12.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_12.Name = "chk1_12"
        Me.chk1_12.Size = New System.Drawing.Size(174, 20)
        Me.chk1_12.TabIndex = 153
        Me.chk1_12.Text = "返金データ作成済み"
        Me.chk1_12.UseVisualStyleBackColor = False
        '
        'chk1_13
        '
        Me.chk1_13.AutoSize = True
        Me.chk1_13.BackColor = System.Drawing.Color.Transparent
        Me.chk1_13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_13.Location = New System.Drawing.Point(169, 169)
        Me.chk1_13.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_13.Name = "chk1_13"
        Me.chk1_13.Size = New System.Drawing.Size(95, 20)
        Me.chk1_13.TabIndex = 154
        Me.chk1_13.Text = "返金済み"
        Me.chk1_13.UseVisualStyleBackColor = False
        '
        'chk1_14
        '
        Me.chk1_14.AutoSize = True
        Me.chk1_14.BackColor = System.Drawing.Color.Transparent
        Me.chk1_14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_14.Location = New System.Drawing.Point(2, 122)
        Me.chk1_14.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_14.Name = "chk1_14"
        Me.chk1_14.Size = New System.Drawing.Size(78, 20)
        Me.chk1_14.TabIndex = 143
        Me.chk1_14.Text = "審査中"
        Me.chk1_14.UseVisualStyleBackColor = False
        '
        'chk1_15
        '
        Me.chk1_15.AutoSize = True
        Me.chk1_15.BackColor = System.Drawing.Color.Transparent
        Me.chk1_15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_15.Location = New System.Drawing.Point(2, 146)
        Me.chk1_15.Margin = New System.Windows.Forms.Padding(2)
        Me.chk1_15.Name = "chk1_15"
        Me.chk1_15.Size = New System.Drawing.Size(95, 20)
        Me.chk1_15.TabIndex = 146
        Me.chk1_15.Text = "審査保留"
        Me.chk1_15.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_4)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_5)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_14)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_15)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_6)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_7)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_8)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_8_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_9)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_10)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_11)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_12)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk1_13)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(154, 210)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(376, 210)
        Me.FlowLayoutPanel1.TabIndex = 205
        '
        'chk1_8_1
        '
        Me.chk1_8_1.AutoSize = True
        Me.chk1_8_1.BackColor = System.Drawing.Color.Transparent
        Me.chk1_8_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_8_1.ForeColor = System.Drawing.Color.Red
        Me.chk1_8_1.Location = New System.Drawing.Point(181, 50)
        Me.chk1_8_1.Margin = New System.Windows.Forms.Padding(14, 2, 2, 2)
        Me.chk1_8_1.Name = "chk1_8_1"
        Me.chk1_8_1.Size = New System.Drawing.Size(163, 19)
        Me.chk1_8_1.TabIndex = 155
        Me.chk1_8_1.Text = "オンライン給付済含む"
        Me.chk1_8_1.UseVisualStyleBackColor = False
        Me.chk1_8_1.Visible = False
        '
        'frm受付状況印刷
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(542, 568)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.framNaiyou)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "frm受付状況印刷"
        Me.Text = "受付状況一覧印刷"
        Me.framNaiyou.ResumeLayout(False)
        Me.framNaiyou.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbTaisyou As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmb受付場所 As System.Windows.Forms.ComboBox
    Friend WithEvents chk1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents framNaiyou As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chk1_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_13 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_14 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_15 As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chk1_8_1 As System.Windows.Forms.CheckBox

End Class
