Partial Class frm申請書印刷
    Inherits EturanKanri.frm受付系画面ベース


    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.chk2_2 = New System.Windows.Forms.CheckBox()
        Me.chk2_1 = New System.Windows.Forms.CheckBox()
        Me.chk1_3 = New System.Windows.Forms.CheckBox()
        Me.chk1_4 = New System.Windows.Forms.CheckBox()
        Me.chk1_2 = New System.Windows.Forms.CheckBox()
        Me.chk1_1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button()
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pnlRePrint = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl支給番号 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chk1_5 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkFubi = New System.Windows.Forms.CheckBox()
        Me.chkCSV = New System.Windows.Forms.CheckBox()
        Me.fram発送日 = New System.Windows.Forms.GroupBox()
        Me.txt発送日 = New System.Windows.Forms.TextBox()
        Me.cmdカレンダー発送日 = New System.Windows.Forms.Button()
        Me.lbl発送日 = New System.Windows.Forms.Label()
        Me.job_bar = New System.Windows.Forms.ProgressBar()
        Me.job_msg = New System.Windows.Forms.Label()
        Me.chkKumi = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chk3_1 = New System.Windows.Forms.CheckBox()
        Me.chk3_2 = New System.Windows.Forms.CheckBox()
        Me.chkSin = New System.Windows.Forms.CheckBox()
        Me.chkPDF = New System.Windows.Forms.CheckBox()
        Me.chk60 = New System.Windows.Forms.CheckBox()
        Me.chkCName = New System.Windows.Forms.CheckBox()
        Me.chkADD = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPNo2 = New System.Windows.Forms.TextBox()
        Me.txtPNo1 = New System.Windows.Forms.TextBox()
        Me.fraSelNo = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkNotSin = New System.Windows.Forms.CheckBox()
        Me.chkSupplessHist = New System.Windows.Forms.CheckBox()
        Me.cmbFubiRiyu = New System.Windows.Forms.ComboBox()
        Me.lbl番号入力 = New System.Windows.Forms.Label()
        Me.txt番号 = New System.Windows.Forms.TextBox()
        Me.pnlRePrint.SuspendLayout()
        Me.fram発送日.SuspendLayout()
        Me.fraSelNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(406, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 187
        Me.Label7.Text = "から"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(261, 107)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 186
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
        Me.txt日付開始.Location = New System.Drawing.Point(262, 61)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 184
        Me.txt日付開始.Text = "平成19年12月13日"
        Me.txt日付開始.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付開始.WordWrap = False
        '
        'chk2_2
        '
        Me.chk2_2.AutoSize = True
        Me.chk2_2.BackColor = System.Drawing.Color.Transparent
        Me.chk2_2.Checked = True
        Me.chk2_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk2_2.Location = New System.Drawing.Point(170, 317)
        Me.chk2_2.Name = "chk2_2"
        Me.chk2_2.Size = New System.Drawing.Size(215, 20)
        Me.chk2_2.TabIndex = 182
        Me.chk2_2.Text = "臨時福祉（外国人登録者）"
        Me.chk2_2.UseVisualStyleBackColor = False
        Me.chk2_2.Visible = False
        '
        'chk2_1
        '
        Me.chk2_1.AutoSize = True
        Me.chk2_1.BackColor = System.Drawing.Color.Transparent
        Me.chk2_1.Checked = True
        Me.chk2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk2_1.Location = New System.Drawing.Point(170, 291)
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_1.Size = New System.Drawing.Size(95, 20)
        Me.chk2_1.TabIndex = 181
        Me.chk2_1.Text = "臨時福祉"
        Me.chk2_1.UseVisualStyleBackColor = False
        Me.chk2_1.Visible = False
        '
        'chk1_3
        '
        Me.chk1_3.AutoSize = True
        Me.chk1_3.BackColor = System.Drawing.Color.Transparent
        Me.chk1_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_3.Location = New System.Drawing.Point(170, 202)
        Me.chk1_3.Name = "chk1_3"
        Me.chk1_3.Size = New System.Drawing.Size(135, 20)
        Me.chk1_3.TabIndex = 179
        Me.chk1_3.Text = "振込設定NG分"
        Me.chk1_3.UseVisualStyleBackColor = False
        '
        'chk1_4
        '
        Me.chk1_4.AutoSize = True
        Me.chk1_4.BackColor = System.Drawing.Color.Transparent
        Me.chk1_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_4.Location = New System.Drawing.Point(170, 229)
        Me.chk1_4.Name = "chk1_4"
        Me.chk1_4.Size = New System.Drawing.Size(198, 20)
        Me.chk1_4.TabIndex = 178
        Me.chk1_4.Text = "未申請者分（未完了者）"
        Me.chk1_4.UseVisualStyleBackColor = False
        '
        'chk1_2
        '
        Me.chk1_2.AutoSize = True
        Me.chk1_2.BackColor = System.Drawing.Color.Transparent
        Me.chk1_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_2.Location = New System.Drawing.Point(170, 176)
        Me.chk1_2.Name = "chk1_2"
        Me.chk1_2.Size = New System.Drawing.Size(101, 20)
        Me.chk1_2.TabIndex = 175
        Me.chk1_2.Text = "審査NG分"
        Me.chk1_2.UseVisualStyleBackColor = False
        '
        'chk1_1
        '
        Me.chk1_1.AutoSize = True
        Me.chk1_1.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1.Location = New System.Drawing.Point(170, 150)
        Me.chk1_1.Name = "chk1_1"
        Me.chk1_1.Size = New System.Drawing.Size(78, 20)
        Me.chk1_1.TabIndex = 172
        Me.chk1_1.Text = "返戻分"
        Me.chk1_1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 29)
        Me.Label6.TabIndex = 169
        Me.Label6.Text = "支給対象"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 29)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "受付状況"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 29)
        Me.Label4.TabIndex = 167
        Me.Label4.Text = "期　　間"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 29)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = cTitle
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(406, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 189
        Me.Label2.Text = "まで"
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
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(159, 100)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー終了.TabIndex = 185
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
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(159, 55)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 183
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPreview.BackColor = System.Drawing.Color.White
        Me.cmdPreview.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPreview.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPreview.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPreview.Image = My.Resources.Resources.プレビュー
        Me.cmdPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPreview.Location = New System.Drawing.Point(70, 531)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(130, 45)
        Me.cmdPreview.TabIndex = 201
        Me.cmdPreview.Text = "　　ﾌﾟﾚﾋﾞｭｰ"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.White
        Me.cmdPrint.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Image = My.Resources.Resources.プリンタ
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(220, 531)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(130, 45)
        Me.cmdPrint.TabIndex = 200
        Me.cmdPrint.Text = "    印刷"
        Me.cmdPrint.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(458, 531)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 44)
        Me.cmd戻る.TabIndex = 199
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(530, 202)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 42)
        Me.Button1.TabIndex = 202
        Me.Button1.Text = "テスト印刷"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(530, 248)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 42)
        Me.Button2.TabIndex = 203
        Me.Button2.Text = "テストプレビュー"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'pnlRePrint
        '
        Me.pnlRePrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlRePrint.Controls.Add(Me.Label9)
        Me.pnlRePrint.Controls.Add(Me.Label3)
        Me.pnlRePrint.Controls.Add(Me.lbl支給番号)
        Me.pnlRePrint.Controls.Add(Me.Label8)
        Me.pnlRePrint.Location = New System.Drawing.Point(630, 143)
        Me.pnlRePrint.Name = "pnlRePrint"
        Me.pnlRePrint.Size = New System.Drawing.Size(634, 284)
        Me.pnlRePrint.TabIndex = 204
        Me.pnlRePrint.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(415, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 29)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "の"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(75, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(422, 29)
        Me.Label3.TabIndex = 167
        Me.Label3.Text = "世帯に対して、申請書の再発行を行います。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl支給番号
        '
        Me.lbl支給番号.BackColor = System.Drawing.Color.White
        Me.lbl支給番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl支給番号.Location = New System.Drawing.Point(211, 58)
        Me.lbl支給番号.Name = "lbl支給番号"
        Me.lbl支給番号.Size = New System.Drawing.Size(198, 29)
        Me.lbl支給番号.TabIndex = 166
        Me.lbl支給番号.Text = cTitle
        Me.lbl支給番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(32, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(173, 29)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "支給番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk1_5
        '
        Me.chk1_5.AutoSize = True
        Me.chk1_5.BackColor = System.Drawing.Color.Transparent
        Me.chk1_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_5.Location = New System.Drawing.Point(170, 255)
        Me.chk1_5.Name = "chk1_5"
        Me.chk1_5.Size = New System.Drawing.Size(95, 20)
        Me.chk1_5.TabIndex = 205
        Me.chk1_5.Text = "再発送分"
        Me.chk1_5.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(11, 347)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 29)
        Me.Label10.TabIndex = 206
        Me.Label10.Text = "書　　式"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkFubi
        '
        Me.chkFubi.AutoSize = True
        Me.chkFubi.BackColor = System.Drawing.Color.Transparent
        Me.chkFubi.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFubi.Location = New System.Drawing.Point(170, 351)
        Me.chkFubi.Name = "chkFubi"
        Me.chkFubi.Size = New System.Drawing.Size(112, 20)
        Me.chkFubi.TabIndex = 213
        Me.chkFubi.Text = "不備通知書"
        Me.chkFubi.UseVisualStyleBackColor = False
        '
        'chkCSV
        '
        Me.chkCSV.AutoSize = True
        Me.chkCSV.BackColor = System.Drawing.Color.Transparent
        Me.chkCSV.Enabled = False
        Me.chkCSV.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCSV.Location = New System.Drawing.Point(170, 377)
        Me.chkCSV.Name = "chkCSV"
        Me.chkCSV.Size = New System.Drawing.Size(119, 20)
        Me.chkCSV.TabIndex = 214
        Me.chkCSV.Text = "CSVファイル"
        Me.chkCSV.UseVisualStyleBackColor = False
        '
        'fram発送日
        '
        Me.fram発送日.Controls.Add(Me.txt発送日)
        Me.fram発送日.Controls.Add(Me.cmdカレンダー発送日)
        Me.fram発送日.Controls.Add(Me.lbl発送日)
        Me.fram発送日.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fram発送日.Location = New System.Drawing.Point(273, -4)
        Me.fram発送日.Name = "fram発送日"
        Me.fram発送日.Size = New System.Drawing.Size(360, 50)
        Me.fram発送日.TabIndex = 220
        Me.fram発送日.TabStop = False
        '
        'txt発送日
        '
        Me.txt発送日.BackColor = System.Drawing.Color.White
        Me.txt発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt発送日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt発送日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt発送日.Location = New System.Drawing.Point(209, 16)
        Me.txt発送日.MaxLength = 15
        Me.txt発送日.Name = "txt発送日"
        Me.txt発送日.Size = New System.Drawing.Size(138, 23)
        Me.txt発送日.TabIndex = 218
        Me.txt発送日.Text = "平成19年12月13日"
        Me.txt発送日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt発送日.WordWrap = False
        '
        'cmdカレンダー発送日
        '
        Me.cmdカレンダー発送日.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー発送日.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.cmdカレンダー発送日.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー発送日.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー発送日.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdカレンダー発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー発送日.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー発送日.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー発送日.Location = New System.Drawing.Point(107, 9)
        Me.cmdカレンダー発送日.Name = "cmdカレンダー発送日"
        Me.cmdカレンダー発送日.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー発送日.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー発送日.TabIndex = 217
        Me.cmdカレンダー発送日.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー発送日.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー発送日.UseVisualStyleBackColor = False
        '
        'lbl発送日
        '
        Me.lbl発送日.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lbl発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl発送日.ForeColor = System.Drawing.Color.White
        Me.lbl発送日.Location = New System.Drawing.Point(13, 12)
        Me.lbl発送日.Name = "lbl発送日"
        Me.lbl発送日.Size = New System.Drawing.Size(88, 29)
        Me.lbl発送日.TabIndex = 216
        Me.lbl発送日.Text = "発送日"
        Me.lbl発送日.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'job_bar
        '
        Me.job_bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.job_bar.Location = New System.Drawing.Point(12, 507)
        Me.job_bar.Name = "job_bar"
        Me.job_bar.Size = New System.Drawing.Size(620, 16)
        Me.job_bar.TabIndex = 221
        '
        'job_msg
        '
        Me.job_msg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.job_msg.BackColor = System.Drawing.Color.Transparent
        Me.job_msg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.job_msg.Cursor = System.Windows.Forms.Cursors.Default
        Me.job_msg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.job_msg.ForeColor = System.Drawing.Color.Black
        Me.job_msg.Location = New System.Drawing.Point(12, 483)
        Me.job_msg.Name = "job_msg"
        Me.job_msg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.job_msg.Size = New System.Drawing.Size(620, 23)
        Me.job_msg.TabIndex = 222
        '
        'chkKumi
        '
        Me.chkKumi.AutoSize = True
        Me.chkKumi.BackColor = System.Drawing.Color.Transparent
        Me.chkKumi.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKumi.Location = New System.Drawing.Point(290, 351)
        Me.chkKumi.Name = "chkKumi"
        Me.chkKumi.Size = New System.Drawing.Size(142, 20)
        Me.chkKumi.TabIndex = 223
        Me.chkKumi.Text = "組み戻し通知書"
        Me.chkKumi.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(11, 407)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 29)
        Me.Label11.TabIndex = 224
        Me.Label11.Text = "住民区分"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.Visible = False
        '
        'chk3_1
        '
        Me.chk3_1.AutoSize = True
        Me.chk3_1.BackColor = System.Drawing.Color.Transparent
        Me.chk3_1.Checked = True
        Me.chk3_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk3_1.Location = New System.Drawing.Point(170, 413)
        Me.chk3_1.Name = "chk3_1"
        Me.chk3_1.Size = New System.Drawing.Size(78, 20)
        Me.chk3_1.TabIndex = 225
        Me.chk3_1.Text = "市内分"
        Me.chk3_1.UseVisualStyleBackColor = False
        Me.chk3_1.Visible = False
        '
        'chk3_2
        '
        Me.chk3_2.AutoSize = True
        Me.chk3_2.BackColor = System.Drawing.Color.Transparent
        Me.chk3_2.Checked = True
        Me.chk3_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk3_2.Location = New System.Drawing.Point(262, 413)
        Me.chk3_2.Name = "chk3_2"
        Me.chk3_2.Size = New System.Drawing.Size(78, 20)
        Me.chk3_2.TabIndex = 226
        Me.chk3_2.Text = "転出分"
        Me.chk3_2.UseVisualStyleBackColor = False
        Me.chk3_2.Visible = False
        '
        'chkSin
        '
        Me.chkSin.AutoSize = True
        Me.chkSin.BackColor = System.Drawing.Color.Transparent
        Me.chkSin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSin.Location = New System.Drawing.Point(440, 351)
        Me.chkSin.Name = "chkSin"
        Me.chkSin.Size = New System.Drawing.Size(112, 20)
        Me.chkSin.TabIndex = 227
        Me.chkSin.Text = "申請書のみ"
        Me.chkSin.UseVisualStyleBackColor = False
        '
        'chkPDF
        '
        Me.chkPDF.AutoSize = True
        Me.chkPDF.BackColor = System.Drawing.Color.Transparent
        Me.chkPDF.Enabled = False
        Me.chkPDF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkPDF.Location = New System.Drawing.Point(290, 377)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(76, 20)
        Me.chkPDF.TabIndex = 228
        Me.chkPDF.Text = "PDF用"
        Me.chkPDF.UseVisualStyleBackColor = False
        '
        'chk60
        '
        Me.chk60.AutoSize = True
        Me.chk60.BackColor = System.Drawing.Color.Transparent
        Me.chk60.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk60.Location = New System.Drawing.Point(433, 272)
        Me.chk60.Name = "chk60"
        Me.chk60.Size = New System.Drawing.Size(94, 17)
        Me.chk60.TabIndex = 229
        Me.chk60.Text = "おためし60人"
        Me.chk60.UseVisualStyleBackColor = False
        '
        'chkCName
        '
        Me.chkCName.AutoSize = True
        Me.chkCName.BackColor = System.Drawing.Color.Transparent
        Me.chkCName.Checked = True
        Me.chkCName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCName.Location = New System.Drawing.Point(378, 377)
        Me.chkCName.Name = "chkCName"
        Me.chkCName.Size = New System.Drawing.Size(129, 20)
        Me.chkCName.TabIndex = 230
        Me.chkCName.Text = "住所市名付加"
        Me.chkCName.UseVisualStyleBackColor = False
        '
        'chkADD
        '
        Me.chkADD.AutoSize = True
        Me.chkADD.BackColor = System.Drawing.Color.Transparent
        Me.chkADD.Enabled = False
        Me.chkADD.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkADD.Location = New System.Drawing.Point(433, 296)
        Me.chkADD.Name = "chkADD"
        Me.chkADD.Size = New System.Drawing.Size(104, 17)
        Me.chkADD.TabIndex = 231
        Me.chkADD.Text = "追加対象者分"
        Me.chkADD.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(12, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 23)
        Me.Label12.TabIndex = 232
        Me.Label12.Text = "送付番号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPNo2
        '
        Me.txtPNo2.BackColor = System.Drawing.Color.White
        Me.txtPNo2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txtPNo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPNo2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPNo2.Location = New System.Drawing.Point(96, 41)
        Me.txtPNo2.MaxLength = 15
        Me.txtPNo2.Name = "txtPNo2"
        Me.txtPNo2.Size = New System.Drawing.Size(60, 23)
        Me.txtPNo2.TabIndex = 234
        Me.txtPNo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPNo2.WordWrap = False
        '
        'txtPNo1
        '
        Me.txtPNo1.BackColor = System.Drawing.Color.White
        Me.txtPNo1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txtPNo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPNo1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPNo1.Location = New System.Drawing.Point(11, 41)
        Me.txtPNo1.MaxLength = 15
        Me.txtPNo1.Name = "txtPNo1"
        Me.txtPNo1.Size = New System.Drawing.Size(60, 23)
        Me.txtPNo1.TabIndex = 233
        Me.txtPNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPNo1.WordWrap = False
        '
        'fraSelNo
        '
        Me.fraSelNo.Controls.Add(Me.txtPNo2)
        Me.fraSelNo.Controls.Add(Me.txtPNo1)
        Me.fraSelNo.Controls.Add(Me.Label12)
        Me.fraSelNo.Controls.Add(Me.Label13)
        Me.fraSelNo.Location = New System.Drawing.Point(471, 52)
        Me.fraSelNo.Name = "fraSelNo"
        Me.fraSelNo.Size = New System.Drawing.Size(162, 74)
        Me.fraSelNo.TabIndex = 235
        Me.fraSelNo.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(72, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 236
        Me.Label13.Text = "～"
        '
        'chkNotSin
        '
        Me.chkNotSin.AutoSize = True
        Me.chkNotSin.BackColor = System.Drawing.Color.Transparent
        Me.chkNotSin.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNotSin.ForeColor = System.Drawing.Color.Blue
        Me.chkNotSin.Location = New System.Drawing.Point(518, 377)
        Me.chkNotSin.Name = "chkNotSin"
        Me.chkNotSin.Size = New System.Drawing.Size(106, 20)
        Me.chkNotSin.TabIndex = 236
        Me.chkNotSin.Text = "申請書なし"
        Me.chkNotSin.UseVisualStyleBackColor = False
        '
        'chkSupplessHist
        '
        Me.chkSupplessHist.AutoSize = True
        Me.chkSupplessHist.BackColor = System.Drawing.Color.Transparent
        Me.chkSupplessHist.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSupplessHist.Location = New System.Drawing.Point(433, 320)
        Me.chkSupplessHist.Name = "chkSupplessHist"
        Me.chkSupplessHist.Size = New System.Drawing.Size(132, 17)
        Me.chkSupplessHist.TabIndex = 237
        Me.chkSupplessHist.Text = "発行履歴を残さない"
        Me.chkSupplessHist.UseVisualStyleBackColor = False
        '
        'cmbFubiRiyu
        '
        Me.cmbFubiRiyu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFubiRiyu.Enabled = False
        Me.cmbFubiRiyu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.cmbFubiRiyu.FormattingEnabled = True
        Me.cmbFubiRiyu.Location = New System.Drawing.Point(364, 174)
        Me.cmbFubiRiyu.Name = "cmbFubiRiyu"
        Me.cmbFubiRiyu.Size = New System.Drawing.Size(256, 24)
        Me.cmbFubiRiyu.TabIndex = 238
        Me.cmbFubiRiyu.Visible = False
        '
        'lbl番号入力
        '
        Me.lbl番号入力.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lbl番号入力.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl番号入力.ForeColor = System.Drawing.Color.White
        Me.lbl番号入力.Location = New System.Drawing.Point(12, 450)
        Me.lbl番号入力.Name = "lbl番号入力"
        Me.lbl番号入力.Size = New System.Drawing.Size(137, 29)
        Me.lbl番号入力.TabIndex = 247
        Me.lbl番号入力.Text = "文書管理番号"
        Me.lbl番号入力.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt番号
        '
        Me.txt番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt番号.Location = New System.Drawing.Point(167, 454)
        Me.txt番号.MaxLength = 60
        Me.txt番号.Name = "txt番号"
        Me.txt番号.Size = New System.Drawing.Size(271, 23)
        Me.txt番号.TabIndex = 248
        '
        'frm申請書印刷
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(644, 592)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl番号入力)
        Me.Controls.Add(Me.txt番号)
        Me.Controls.Add(Me.cmbFubiRiyu)
        Me.Controls.Add(Me.chkSupplessHist)
        Me.Controls.Add(Me.pnlRePrint)
        Me.Controls.Add(Me.chkNotSin)
        Me.Controls.Add(Me.fraSelNo)
        Me.Controls.Add(Me.chkCName)
        Me.Controls.Add(Me.chkPDF)
        Me.Controls.Add(Me.chkSin)
        Me.Controls.Add(Me.chkFubi)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkKumi)
        Me.Controls.Add(Me.job_msg)
        Me.Controls.Add(Me.job_bar)
        Me.Controls.Add(Me.fram発送日)
        Me.Controls.Add(Me.chkCSV)
        Me.Controls.Add(Me.chk1_5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.chk2_2)
        Me.Controls.Add(Me.chk2_1)
        Me.Controls.Add(Me.chk1_3)
        Me.Controls.Add(Me.chk1_4)
        Me.Controls.Add(Me.chk1_2)
        Me.Controls.Add(Me.chk1_1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk3_2)
        Me.Controls.Add(Me.chk3_1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkADD)
        Me.Controls.Add(Me.chk60)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm申請書印刷"
        Me.Text = cTitle
        Me.pnlRePrint.ResumeLayout(False)
        Me.fram発送日.ResumeLayout(False)
        Me.fram発送日.PerformLayout()
        Me.fraSelNo.ResumeLayout(False)
        Me.fraSelNo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
