<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm支給状況印刷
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt日付終了 = New System.Windows.Forms.TextBox
        Me.txt日付開始 = New System.Windows.Forms.TextBox
        Me.chk2_2 = New System.Windows.Forms.CheckBox
        Me.chk2_1 = New System.Windows.Forms.CheckBox
        Me.chk1_2 = New System.Windows.Forms.CheckBox
        Me.chk1_1_3 = New System.Windows.Forms.CheckBox
        Me.chk1_1_2 = New System.Windows.Forms.CheckBox
        Me.chk1_1_1 = New System.Windows.Forms.CheckBox
        Me.chk1_1 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button
        Me.cmd戻る = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.framNaiyou = New System.Windows.Forms.Panel
        Me.optType1 = New System.Windows.Forms.RadioButton
        Me.optType2 = New System.Windows.Forms.RadioButton
        Me.optType3 = New System.Windows.Forms.RadioButton
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog
        Me.cmb受付場所 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chk1_1_4 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optType2_3 = New System.Windows.Forms.RadioButton
        Me.optType2_2 = New System.Windows.Forms.RadioButton
        Me.optType2_1 = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblMSG = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chk3_2 = New System.Windows.Forms.CheckBox
        Me.chk3_1 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chk1_3 = New System.Windows.Forms.CheckBox
        Me.framNaiyou.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(406, 139)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 191
        Me.Label8.Text = "まで"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(406, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "から"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(261, 136)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 187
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
        Me.txt日付開始.Location = New System.Drawing.Point(262, 85)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 185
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
        Me.chk2_2.Location = New System.Drawing.Point(167, 30)
        Me.chk2_2.Name = "chk2_2"
        Me.chk2_2.Size = New System.Drawing.Size(266, 20)
        Me.chk2_2.TabIndex = 183
        Me.chk2_2.Text = "臨時福祉給付金（外国人登録者）"
        Me.chk2_2.UseVisualStyleBackColor = False
        '
        'chk2_1
        '
        Me.chk2_1.AutoSize = True
        Me.chk2_1.BackColor = System.Drawing.Color.Transparent
        Me.chk2_1.Checked = True
        Me.chk2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk2_1.Location = New System.Drawing.Point(167, 4)
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_1.Size = New System.Drawing.Size(198, 20)
        Me.chk2_1.TabIndex = 182
        Me.chk2_1.Text = "臨時福祉給付金（世帯）"
        Me.chk2_1.UseVisualStyleBackColor = False
        '
        'chk1_2
        '
        Me.chk1_2.AutoSize = True
        Me.chk1_2.BackColor = System.Drawing.Color.Transparent
        Me.chk1_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_2.Location = New System.Drawing.Point(170, 306)
        Me.chk1_2.Name = "chk1_2"
        Me.chk1_2.Size = New System.Drawing.Size(129, 20)
        Me.chk1_2.TabIndex = 176
        Me.chk1_2.Text = "現金支給希望"
        Me.chk1_2.UseVisualStyleBackColor = False
        '
        'chk1_1_3
        '
        Me.chk1_1_3.AutoSize = True
        Me.chk1_1_3.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1_3.Location = New System.Drawing.Point(190, 280)
        Me.chk1_1_3.Name = "chk1_1_3"
        Me.chk1_1_3.Size = New System.Drawing.Size(135, 20)
        Me.chk1_1_3.TabIndex = 175
        Me.chk1_1_3.Text = "振込設定NG分"
        Me.chk1_1_3.UseVisualStyleBackColor = False
        '
        'chk1_1_2
        '
        Me.chk1_1_2.AutoSize = True
        Me.chk1_1_2.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1_2.Location = New System.Drawing.Point(190, 254)
        Me.chk1_1_2.Name = "chk1_1_2"
        Me.chk1_1_2.Size = New System.Drawing.Size(135, 20)
        Me.chk1_1_2.TabIndex = 174
        Me.chk1_1_2.Text = "振込設定OK分"
        Me.chk1_1_2.UseVisualStyleBackColor = False
        '
        'chk1_1_1
        '
        Me.chk1_1_1.AutoSize = True
        Me.chk1_1_1.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1_1.Location = New System.Drawing.Point(190, 202)
        Me.chk1_1_1.Name = "chk1_1_1"
        Me.chk1_1_1.Size = New System.Drawing.Size(163, 20)
        Me.chk1_1_1.TabIndex = 173
        Me.chk1_1_1.Text = "口座情報入力済み"
        Me.chk1_1_1.UseVisualStyleBackColor = False
        '
        'chk1_1
        '
        Me.chk1_1.AutoSize = True
        Me.chk1_1.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1.Location = New System.Drawing.Point(170, 177)
        Me.chk1_1.Name = "chk1_1"
        Me.chk1_1.Size = New System.Drawing.Size(232, 20)
        Me.chk1_1.TabIndex = 172
        Me.chk1_1.Text = "振込支給希望（金融機関別）"
        Me.chk1_1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 29)
        Me.Label6.TabIndex = 170
        Me.Label6.Text = "支給内容"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 29)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "受付状況"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 29)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "期　　間"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 29)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "支給状況印刷"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 457)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 29)
        Me.Label2.TabIndex = 192
        Me.Label2.Text = "帳票種類"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(159, 129)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー終了.TabIndex = 186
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
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(159, 79)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 184
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(455, 547)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 44)
        Me.cmd戻る.TabIndex = 164
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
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
        Me.cmdPrint.Location = New System.Drawing.Point(148, 547)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(111, 45)
        Me.cmdPrint.TabIndex = 196
        Me.cmdPrint.Text = "    印刷"
        Me.cmdPrint.UseVisualStyleBackColor = False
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
        Me.cmdPreview.Location = New System.Drawing.Point(14, 547)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(109, 45)
        Me.cmdPreview.TabIndex = 197
        Me.cmdPreview.Text = "　　ﾌﾟﾚﾋﾞｭｰ"
        Me.cmdPreview.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(282, 547)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(111, 45)
        Me.cmdSave.TabIndex = 198
        Me.cmdSave.Text = "EXCEL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'framNaiyou
        '
        Me.framNaiyou.Controls.Add(Me.chk2_2)
        Me.framNaiyou.Controls.Add(Me.chk2_1)
        Me.framNaiyou.Controls.Add(Me.Label6)
        Me.framNaiyou.Location = New System.Drawing.Point(3, 392)
        Me.framNaiyou.Name = "framNaiyou"
        Me.framNaiyou.Size = New System.Drawing.Size(563, 55)
        Me.framNaiyou.TabIndex = 199
        '
        'optType1
        '
        Me.optType1.AutoSize = True
        Me.optType1.BackColor = System.Drawing.Color.Transparent
        Me.optType1.Checked = True
        Me.optType1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType1.Location = New System.Drawing.Point(170, 463)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(145, 20)
        Me.optType1.TabIndex = 200
        Me.optType1.TabStop = True
        Me.optType1.Text = "総括表＆明細表"
        Me.optType1.UseVisualStyleBackColor = False
        '
        'optType2
        '
        Me.optType2.AutoSize = True
        Me.optType2.BackColor = System.Drawing.Color.Transparent
        Me.optType2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2.Location = New System.Drawing.Point(170, 489)
        Me.optType2.Name = "optType2"
        Me.optType2.Size = New System.Drawing.Size(111, 20)
        Me.optType2.TabIndex = 201
        Me.optType2.TabStop = True
        Me.optType2.Text = "総括表のみ"
        Me.optType2.UseVisualStyleBackColor = False
        '
        'optType3
        '
        Me.optType3.AutoSize = True
        Me.optType3.BackColor = System.Drawing.Color.Transparent
        Me.optType3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType3.Location = New System.Drawing.Point(170, 515)
        Me.optType3.Name = "optType3"
        Me.optType3.Size = New System.Drawing.Size(111, 20)
        Me.optType3.TabIndex = 202
        Me.optType3.TabStop = True
        Me.optType3.Text = "明細表のみ"
        Me.optType3.UseVisualStyleBackColor = False
        '
        'cmb受付場所
        '
        Me.cmb受付場所.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb受付場所.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb受付場所.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb受付場所.FormattingEnabled = True
        Me.cmb受付場所.Location = New System.Drawing.Point(159, 41)
        Me.cmb受付場所.Name = "cmb受付場所"
        Me.cmb受付場所.Size = New System.Drawing.Size(320, 27)
        Me.cmb受付場所.TabIndex = 204
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 29)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "受付場所"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk1_1_4
        '
        Me.chk1_1_4.AutoSize = True
        Me.chk1_1_4.BackColor = System.Drawing.Color.Transparent
        Me.chk1_1_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_1_4.Location = New System.Drawing.Point(190, 228)
        Me.chk1_1_4.Name = "chk1_1_4"
        Me.chk1_1_4.Size = New System.Drawing.Size(174, 20)
        Me.chk1_1_4.TabIndex = 205
        Me.chk1_1_4.Text = "振込データ作成済み"
        Me.chk1_1_4.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optType2_3)
        Me.GroupBox2.Controls.Add(Me.optType2_2)
        Me.GroupBox2.Controls.Add(Me.optType2_1)
        Me.GroupBox2.Location = New System.Drawing.Point(454, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(114, 100)
        Me.GroupBox2.TabIndex = 232
        Me.GroupBox2.TabStop = False
        '
        'optType2_3
        '
        Me.optType2_3.AutoSize = True
        Me.optType2_3.BackColor = System.Drawing.Color.Transparent
        Me.optType2_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2_3.Location = New System.Drawing.Point(10, 76)
        Me.optType2_3.Name = "optType2_3"
        Me.optType2_3.Size = New System.Drawing.Size(77, 20)
        Me.optType2_3.TabIndex = 222
        Me.optType2_3.Text = "振込日"
        Me.optType2_3.UseVisualStyleBackColor = False
        '
        'optType2_2
        '
        Me.optType2_2.AutoSize = True
        Me.optType2_2.BackColor = System.Drawing.Color.Transparent
        Me.optType2_2.Checked = True
        Me.optType2_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optType2_2.Location = New System.Drawing.Point(10, 35)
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
        Me.optType2_1.Location = New System.Drawing.Point(10, 11)
        Me.optType2_1.Name = "optType2_1"
        Me.optType2_1.Size = New System.Drawing.Size(77, 20)
        Me.optType2_1.TabIndex = 220
        Me.optType2_1.Text = "受付日"
        Me.optType2_1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(452, 170)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 12)
        Me.Label9.TabIndex = 233
        Me.Label9.Text = "※明細表の抽出基準日"
        '
        'lblMSG
        '
        Me.lblMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMSG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMSG.Location = New System.Drawing.Point(572, 290)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(435, 230)
        Me.lblMSG.TabIndex = 234
        Me.lblMSG.Text = "Label10"
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMSG.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chk3_2)
        Me.Panel1.Controls.Add(Me.chk3_1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(3, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 55)
        Me.Panel1.TabIndex = 200
        '
        'chk3_2
        '
        Me.chk3_2.AutoSize = True
        Me.chk3_2.BackColor = System.Drawing.Color.Transparent
        Me.chk3_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk3_2.Location = New System.Drawing.Point(167, 30)
        Me.chk3_2.Name = "chk3_2"
        Me.chk3_2.Size = New System.Drawing.Size(162, 20)
        Me.chk3_2.TabIndex = 183
        Me.chk3_2.Text = "その他の金融機関"
        Me.chk3_2.UseVisualStyleBackColor = False
        '
        'chk3_1
        '
        Me.chk3_1.AutoSize = True
        Me.chk3_1.BackColor = System.Drawing.Color.Transparent
        Me.chk3_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk3_1.Location = New System.Drawing.Point(167, 4)
        Me.chk3_1.Name = "chk3_1"
        Me.chk3_1.Size = New System.Drawing.Size(118, 20)
        Me.chk3_1.TabIndex = 182
        Me.chk3_1.Text = "ゆうちょ銀行"
        Me.chk3_1.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(7, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 29)
        Me.Label10.TabIndex = 170
        Me.Label10.Text = "対象金融機関"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk1_3
        '
        Me.chk1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk1_3.AutoSize = True
        Me.chk1_3.BackColor = System.Drawing.Color.Transparent
        Me.chk1_3.Enabled = False
        Me.chk1_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_3.ForeColor = System.Drawing.Color.Red
        Me.chk1_3.Location = New System.Drawing.Point(442, 185)
        Me.chk1_3.Name = "chk1_3"
        Me.chk1_3.Size = New System.Drawing.Size(135, 20)
        Me.chk1_3.TabIndex = 235
        Me.chk1_3.Text = "オンライン申請"
        Me.chk1_3.UseVisualStyleBackColor = False
        Me.chk1_3.Visible = False
        '
        'frm支給状況印刷
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(592, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmb受付場所)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chk1_1_4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optType3)
        Me.Controls.Add(Me.optType2)
        Me.Controls.Add(Me.optType1)
        Me.Controls.Add(Me.framNaiyou)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdカレンダー終了)
        Me.Controls.Add(Me.cmdカレンダー開始)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt日付終了)
        Me.Controls.Add(Me.txt日付開始)
        Me.Controls.Add(Me.chk1_2)
        Me.Controls.Add(Me.chk1_1_3)
        Me.Controls.Add(Me.chk1_1_2)
        Me.Controls.Add(Me.chk1_1_1)
        Me.Controls.Add(Me.chk1_1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.chk1_3)
        Me.Name = "frm支給状況印刷"
        Me.Text = "支給状況印刷"
        Me.framNaiyou.ResumeLayout(False)
        Me.framNaiyou.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents framNaiyou As System.Windows.Forms.Panel
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents optType2 As System.Windows.Forms.RadioButton
    Friend WithEvents optType3 As System.Windows.Forms.RadioButton
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmb受付場所 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk1_1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optType2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents optType2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chk3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents optType2_3 As System.Windows.Forms.RadioButton
    Friend WithEvents chk1_3 As System.Windows.Forms.CheckBox
End Class
