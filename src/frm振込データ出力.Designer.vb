Partial Class frm振込データ出力
    Inherits EturanKanri.frm受付系画面ベース

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmd戻る = New System.Windows.Forms.Button
        Me.cmdカレンダー = New System.Windows.Forms.Button
        Me.txt振込予定日 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.optType2 = New System.Windows.Forms.RadioButton
        Me.optType1 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt出力件数 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.chk通知書 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt日付終了 = New System.Windows.Forms.TextBox
        Me.txt日付開始 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optType2_2 = New System.Windows.Forms.RadioButton
        Me.optType2_1 = New System.Windows.Forms.RadioButton
        Me.Button4 = New System.Windows.Forms.Button
        Me.lblMSG = New System.Windows.Forms.Label
        Me.chk依頼書 = New System.Windows.Forms.CheckBox
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog
        Me.chkオンライン = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(214, 364)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(132, 45)
        Me.cmdSave.TabIndex = 204
        Me.cmdSave.Text = "データ出力"
        Me.cmdSave.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(438, 365)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(126, 44)
        Me.cmd戻る.TabIndex = 203
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmdカレンダー
        '
        Me.cmdカレンダー.BackColor = System.Drawing.Color.White
        Me.cmdカレンダー.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.cmdカレンダー.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdカレンダー.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdカレンダー.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdカレンダー.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdカレンダー.Image = My.Resources.Resources.カレンダー
        Me.cmdカレンダー.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdカレンダー.Location = New System.Drawing.Point(159, 37)
        Me.cmdカレンダー.Name = "cmdカレンダー"
        Me.cmdカレンダー.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー.TabIndex = 210
        Me.cmdカレンダー.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー.UseVisualStyleBackColor = False
        '
        'txt振込予定日
        '
        Me.txt振込予定日.BackColor = System.Drawing.Color.White
        Me.txt振込予定日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt振込予定日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt振込予定日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt振込予定日.Location = New System.Drawing.Point(262, 43)
        Me.txt振込予定日.MaxLength = 15
        Me.txt振込予定日.Name = "txt振込予定日"
        Me.txt振込予定日.Size = New System.Drawing.Size(138, 23)
        Me.txt振込予定日.TabIndex = 211
        Me.txt振込予定日.Text = "平成19年12月13日"
        Me.txt振込予定日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt振込予定日.WordWrap = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 29)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "振込予定日"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 29)
        Me.Label1.TabIndex = 208
        Me.Label1.Text = cTitle
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optType2
        '
        Me.optType2.AutoSize = True
        Me.optType2.BackColor = System.Drawing.Color.Transparent
        Me.optType2.Checked = True
        Me.optType2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2.Location = New System.Drawing.Point(170, 224)
        Me.optType2.Name = "optType2"
        Me.optType2.Size = New System.Drawing.Size(161, 20)
        Me.optType2.TabIndex = 214
        Me.optType2.TabStop = True
        Me.optType2.Text = "その他の金融機関"
        Me.optType2.UseVisualStyleBackColor = False
        Me.optType2.Visible = False
        '
        'optType1
        '
        Me.optType1.AutoSize = True
        Me.optType1.BackColor = System.Drawing.Color.Transparent
        Me.optType1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType1.Location = New System.Drawing.Point(170, 198)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(117, 20)
        Me.optType1.TabIndex = 213
        Me.optType1.Text = "ゆうちょ銀行"
        Me.optType1.UseVisualStyleBackColor = False
        Me.optType1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 29)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = "対象金融機関"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 283)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 29)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "最大出力件数"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt出力件数
        '
        Me.txt出力件数.AcceptsReturn = True
        Me.txt出力件数.BackColor = System.Drawing.Color.White
        Me.txt出力件数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt出力件数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt出力件数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt出力件数.Location = New System.Drawing.Point(162, 287)
        Me.txt出力件数.MaxLength = 6
        Me.txt出力件数.Name = "txt出力件数"
        Me.txt出力件数.Size = New System.Drawing.Size(59, 23)
        Me.txt出力件数.TabIndex = 218
        Me.txt出力件数.Text = "100000"
        Me.txt出力件数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt出力件数.WordWrap = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(467, 178)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 39)
        Me.Button1.TabIndex = 219
        Me.Button1.Text = "ゆうちょ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "テストデータ作成"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'chk通知書
        '
        Me.chk通知書.AutoSize = True
        Me.chk通知書.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk通知書.Location = New System.Drawing.Point(169, 324)
        Me.chk通知書.Name = "chk通知書"
        Me.chk通知書.Size = New System.Drawing.Size(291, 20)
        Me.chk通知書.TabIndex = 221
        Me.chk通知書.Text = "交付決定通知書をあわせて印刷する"
        Me.chk通知書.UseVisualStyleBackColor = True
        Me.chk通知書.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(406, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 228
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
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(159, 142)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー終了.TabIndex = 225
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
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(159, 92)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 223
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(406, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 227
        Me.Label7.Text = "から"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(261, 149)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 226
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
        Me.txt日付開始.Location = New System.Drawing.Point(262, 98)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 224
        Me.txt日付開始.Text = "平成19年12月13日"
        Me.txt日付開始.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt日付開始.WordWrap = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 29)
        Me.Label5.TabIndex = 222
        Me.Label5.Text = "期　　間"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(467, 266)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 39)
        Me.Button3.TabIndex = 229
        Me.Button3.Text = "指定銀行分" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "テスト出力"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(227, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 16)
        Me.Label6.TabIndex = 230
        Me.Label6.Text = "（1～100000）"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optType2_2)
        Me.GroupBox2.Controls.Add(Me.optType2_1)
        Me.GroupBox2.Location = New System.Drawing.Point(450, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(114, 80)
        Me.GroupBox2.TabIndex = 231
        Me.GroupBox2.TabStop = False
        '
        'optType2_2
        '
        Me.optType2_2.AutoSize = True
        Me.optType2_2.BackColor = System.Drawing.Color.Transparent
        Me.optType2_2.Checked = True
        Me.optType2_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2_2.Location = New System.Drawing.Point(10, 39)
        Me.optType2_2.Name = "optType2_2"
        Me.optType2_2.Size = New System.Drawing.Size(94, 36)
        Me.optType2_2.TabIndex = 221
        Me.optType2_2.TabStop = True
        Me.optType2_2.Text = "口座情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録日"
        Me.optType2_2.UseVisualStyleBackColor = False
        '
        'optType2_1
        '
        Me.optType2_1.AutoSize = True
        Me.optType2_1.BackColor = System.Drawing.Color.Transparent
        Me.optType2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2_1.Location = New System.Drawing.Point(10, 13)
        Me.optType2_1.Name = "optType2_1"
        Me.optType2_1.Size = New System.Drawing.Size(77, 20)
        Me.optType2_1.TabIndex = 220
        Me.optType2_1.Text = "受付日"
        Me.optType2_1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(467, 221)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 39)
        Me.Button4.TabIndex = 232
        Me.Button4.Text = "テスト出力"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lblMSG
        '
        Me.lblMSG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMSG.Location = New System.Drawing.Point(159, 324)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(320, 25)
        Me.lblMSG.TabIndex = 233
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk依頼書
        '
        Me.chk依頼書.AutoSize = True
        Me.chk依頼書.BackColor = System.Drawing.Color.Transparent
        Me.chk依頼書.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk依頼書.Location = New System.Drawing.Point(25, 377)
        Me.chk依頼書.Name = "chk依頼書"
        Me.chk依頼書.Size = New System.Drawing.Size(160, 20)
        Me.chk依頼書.TabIndex = 235
        Me.chk依頼書.Text = "振込依頼書も出力"
        Me.chk依頼書.UseVisualStyleBackColor = False
        '
        'chkオンライン
        '
        Me.chkオンライン.AutoSize = True
        Me.chkオンライン.BackColor = System.Drawing.Color.Transparent
        Me.chkオンライン.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkオンライン.ForeColor = System.Drawing.Color.Red
        Me.chkオンライン.Location = New System.Drawing.Point(25, 350)
        Me.chkオンライン.Name = "chkオンライン"
        Me.chkオンライン.Size = New System.Drawing.Size(135, 20)
        Me.chkオンライン.TabIndex = 236
        Me.chkオンライン.Text = "オンライン申請"
        Me.chkオンライン.UseVisualStyleBackColor = False
        Me.chkオンライン.Visible = False
        '
        'frm振込データ出力
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(592, 434)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkオンライン)
        Me.Controls.Add(Me.chk依頼書)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chk通知書)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt出力件数)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optType2)
        Me.Controls.Add(Me.optType1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdカレンダー)
        Me.Controls.Add(Me.txt振込予定日)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmd戻る)
        Me.Name = "frm振込データ出力"
        Me.Text = cTitle
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSave As Button
    Public WithEvents cmd戻る As Button
    Public WithEvents cmdカレンダー As Button
End Class
