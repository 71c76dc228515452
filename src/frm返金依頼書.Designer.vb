<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm返金依頼書
    Inherits frm受付系画面ベース

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdカレンダー発送日 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlRePrint = New System.Windows.Forms.Panel()
        Me.lbl支給番号 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fram発送日 = New System.Windows.Forms.GroupBox()
        Me.txt発送日 = New System.Windows.Forms.TextBox()
        Me.lbl発送日 = New System.Windows.Forms.Label()
        Me.chk1_5 = New System.Windows.Forms.CheckBox()
        Me.cmdPreview = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdカレンダー終了 = New System.Windows.Forms.Button()
        Me.cmdカレンダー開始 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt日付終了 = New System.Windows.Forms.TextBox()
        Me.txt日付開始 = New System.Windows.Forms.TextBox()
        Me.chk2_2 = New System.Windows.Forms.CheckBox()
        Me.chk2_1 = New System.Windows.Forms.CheckBox()
        Me.chk1_4 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCName = New System.Windows.Forms.CheckBox()
        Me.pnlRePrint.SuspendLayout()
        Me.fram発送日.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(374, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 29)
        Me.Label9.TabIndex = 168
        Me.Label9.Text = "の"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.cmdカレンダー発送日.Location = New System.Drawing.Point(108, 10)
        Me.cmdカレンダー発送日.Name = "cmdカレンダー発送日"
        Me.cmdカレンダー発送日.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー発送日.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー発送日.TabIndex = 217
        Me.cmdカレンダー発送日.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー発送日.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー発送日.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(73, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(451, 29)
        Me.Label3.TabIndex = 167
        Me.Label3.Text = "世帯に対して、申請勧奨通知書の発行を行います。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRePrint
        '
        Me.pnlRePrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlRePrint.Controls.Add(Me.Label9)
        Me.pnlRePrint.Controls.Add(Me.Label3)
        Me.pnlRePrint.Controls.Add(Me.lbl支給番号)
        Me.pnlRePrint.Controls.Add(Me.Label8)
        Me.pnlRePrint.Location = New System.Drawing.Point(521, 56)
        Me.pnlRePrint.Name = "pnlRePrint"
        Me.pnlRePrint.Size = New System.Drawing.Size(534, 239)
        Me.pnlRePrint.TabIndex = 247
        Me.pnlRePrint.Visible = False
        '
        'lbl支給番号
        '
        Me.lbl支給番号.BackColor = System.Drawing.Color.White
        Me.lbl支給番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl支給番号.Location = New System.Drawing.Point(209, 55)
        Me.lbl支給番号.Name = "lbl支給番号"
        Me.lbl支給番号.Size = New System.Drawing.Size(159, 29)
        Me.lbl支給番号.TabIndex = 166
        Me.lbl支給番号.Text = "申請書印刷"
        Me.lbl支給番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(173, 29)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "支給番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fram発送日
        '
        Me.fram発送日.Controls.Add(Me.txt発送日)
        Me.fram発送日.Controls.Add(Me.cmdカレンダー発送日)
        Me.fram発送日.Controls.Add(Me.lbl発送日)
        Me.fram発送日.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fram発送日.Location = New System.Drawing.Point(176, -2)
        Me.fram発送日.Name = "fram発送日"
        Me.fram発送日.Size = New System.Drawing.Size(360, 50)
        Me.fram発送日.TabIndex = 248
        Me.fram発送日.TabStop = False
        '
        'txt発送日
        '
        Me.txt発送日.BackColor = System.Drawing.Color.White
        Me.txt発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt発送日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt発送日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt発送日.Location = New System.Drawing.Point(210, 17)
        Me.txt発送日.MaxLength = 15
        Me.txt発送日.Name = "txt発送日"
        Me.txt発送日.Size = New System.Drawing.Size(138, 23)
        Me.txt発送日.TabIndex = 218
        Me.txt発送日.Text = "平成19年12月13日"
        Me.txt発送日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt発送日.WordWrap = False
        '
        'lbl発送日
        '
        Me.lbl発送日.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lbl発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl発送日.ForeColor = System.Drawing.Color.White
        Me.lbl発送日.Location = New System.Drawing.Point(14, 13)
        Me.lbl発送日.Name = "lbl発送日"
        Me.lbl発送日.Size = New System.Drawing.Size(88, 29)
        Me.lbl発送日.TabIndex = 216
        Me.lbl発送日.Text = "発送日"
        Me.lbl発送日.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk1_5
        '
        Me.chk1_5.AutoSize = True
        Me.chk1_5.BackColor = System.Drawing.Color.Transparent
        Me.chk1_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_5.Location = New System.Drawing.Point(171, 182)
        Me.chk1_5.Name = "chk1_5"
        Me.chk1_5.Size = New System.Drawing.Size(232, 20)
        Me.chk1_5.TabIndex = 246
        Me.chk1_5.Text = "返金依頼書発送分（再発送）"
        Me.chk1_5.UseVisualStyleBackColor = False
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
        Me.cmdPreview.Location = New System.Drawing.Point(71, 297)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(130, 45)
        Me.cmdPreview.TabIndex = 245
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
        Me.cmdPrint.Location = New System.Drawing.Point(221, 297)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(130, 45)
        Me.cmdPrint.TabIndex = 244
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
        Me.cmd戻る.Location = New System.Drawing.Point(411, 297)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 44)
        Me.cmd戻る.TabIndex = 243
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(407, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 242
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
        Me.cmdカレンダー終了.Location = New System.Drawing.Point(160, 101)
        Me.cmdカレンダー終了.Name = "cmdカレンダー終了"
        Me.cmdカレンダー終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー終了.Size = New System.Drawing.Size(96, 37)
        Me.cmdカレンダー終了.TabIndex = 239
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
        Me.cmdカレンダー開始.Location = New System.Drawing.Point(160, 56)
        Me.cmdカレンダー開始.Name = "cmdカレンダー開始"
        Me.cmdカレンダー開始.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー開始.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー開始.TabIndex = 237
        Me.cmdカレンダー開始.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー開始.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー開始.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(407, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 241
        Me.Label7.Text = "から"
        '
        'txt日付終了
        '
        Me.txt日付終了.BackColor = System.Drawing.Color.White
        Me.txt日付終了.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt日付終了.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt日付終了.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt日付終了.Location = New System.Drawing.Point(262, 108)
        Me.txt日付終了.MaxLength = 15
        Me.txt日付終了.Name = "txt日付終了"
        Me.txt日付終了.Size = New System.Drawing.Size(138, 23)
        Me.txt日付終了.TabIndex = 240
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
        Me.txt日付開始.Location = New System.Drawing.Point(263, 62)
        Me.txt日付開始.MaxLength = 15
        Me.txt日付開始.Name = "txt日付開始"
        Me.txt日付開始.Size = New System.Drawing.Size(138, 23)
        Me.txt日付開始.TabIndex = 238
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
        Me.chk2_2.Location = New System.Drawing.Point(171, 242)
        Me.chk2_2.Name = "chk2_2"
        Me.chk2_2.Size = New System.Drawing.Size(266, 20)
        Me.chk2_2.TabIndex = 236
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
        Me.chk2_1.Location = New System.Drawing.Point(171, 216)
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_1.Size = New System.Drawing.Size(198, 20)
        Me.chk2_1.TabIndex = 235
        Me.chk2_1.Text = "臨時福祉給付金（世帯）"
        Me.chk2_1.UseVisualStyleBackColor = False
        '
        'chk1_4
        '
        Me.chk1_4.AutoSize = True
        Me.chk1_4.BackColor = System.Drawing.Color.Transparent
        Me.chk1_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk1_4.Location = New System.Drawing.Point(171, 156)
        Me.chk1_4.Name = "chk1_4"
        Me.chk1_4.Size = New System.Drawing.Size(95, 20)
        Me.chk1_4.TabIndex = 234
        Me.chk1_4.Text = "返金対象"
        Me.chk1_4.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 29)
        Me.Label6.TabIndex = 233
        Me.Label6.Text = "支給内容"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 29)
        Me.Label5.TabIndex = 232
        Me.Label5.Text = "受付状況"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(11, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 47)
        Me.Label4.TabIndex = 231
        Me.Label4.Text = "返金依頼書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "発送期間"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 29)
        Me.Label1.TabIndex = 230
        Me.Label1.Text = "返金依頼書"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCName
        '
        Me.chkCName.AutoSize = True
        Me.chkCName.BackColor = System.Drawing.Color.Transparent
        Me.chkCName.Checked = True
        Me.chkCName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCName.Location = New System.Drawing.Point(386, 268)
        Me.chkCName.Name = "chkCName"
        Me.chkCName.Size = New System.Drawing.Size(129, 20)
        Me.chkCName.TabIndex = 249
        Me.chkCName.Text = "住所市名付加"
        Me.chkCName.UseVisualStyleBackColor = False
        '
        'frm返金依頼書
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 358)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkCName)
        Me.Controls.Add(Me.pnlRePrint)
        Me.Controls.Add(Me.fram発送日)
        Me.Controls.Add(Me.chk1_5)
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
        Me.Controls.Add(Me.chk1_4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm返金依頼書"
        Me.Text = "返金依頼書"
        Me.pnlRePrint.ResumeLayout(False)
        Me.fram発送日.ResumeLayout(False)
        Me.fram発送日.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cmdカレンダー発送日 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlRePrint As System.Windows.Forms.Panel
    Friend WithEvents lbl支給番号 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents fram発送日 As System.Windows.Forms.GroupBox
    Friend WithEvents txt発送日 As System.Windows.Forms.TextBox
    Friend WithEvents lbl発送日 As System.Windows.Forms.Label
    Friend WithEvents chk1_5 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCName As System.Windows.Forms.CheckBox
End Class
