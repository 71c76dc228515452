Partial Class frm詳細設定
    Inherits frmベース

    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents opt受付使用する As System.Windows.Forms.RadioButton
    Public WithEvents opt受付使用しない As System.Windows.Forms.RadioButton
    Public WithEvents grpＤＶ As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents opt審査OK使用する As System.Windows.Forms.RadioButton
    Public WithEvents opt審査OK使用しない As System.Windows.Forms.RadioButton
    Public WithEvents grp１１条 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt使用者ログ時間 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents grp抹消者 As System.Windows.Forms.GroupBox
    Public WithEvents opt審査NG使用しない As System.Windows.Forms.RadioButton
    Public WithEvents opt審査NG使用する As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt閲覧画面一覧件数 As System.Windows.Forms.TextBox
    Friend WithEvents grp閲覧検索条件 As System.Windows.Forms.GroupBox
    Public WithEvents grp簿冊番号 As System.Windows.Forms.GroupBox
    Public WithEvents opt支給区分選択必須 As System.Windows.Forms.RadioButton
    Friend WithEvents grp検索表示履歴 As System.Windows.Forms.GroupBox
    Public WithEvents grp使用可否5 As System.Windows.Forms.GroupBox
    Public WithEvents opt検索表示履歴使用しない As System.Windows.Forms.RadioButton
    Public WithEvents opt検索表示履歴使用する As System.Windows.Forms.RadioButton
    Public WithEvents opt支給区分選択任意 As System.Windows.Forms.RadioButton

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt使用者ログ時間 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.grp抹消者 = New System.Windows.Forms.GroupBox()
        Me.opt審査NG使用しない = New System.Windows.Forms.RadioButton()
        Me.opt審査NG使用する = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grp１１条 = New System.Windows.Forms.GroupBox()
        Me.opt審査OK使用しない = New System.Windows.Forms.RadioButton()
        Me.opt審査OK使用する = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpＤＶ = New System.Windows.Forms.GroupBox()
        Me.opt受付使用しない = New System.Windows.Forms.RadioButton()
        Me.opt受付使用する = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.cmd登録 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt閲覧画面一覧件数 = New System.Windows.Forms.TextBox()
        Me.grp閲覧検索条件 = New System.Windows.Forms.GroupBox()
        Me.grp簿冊番号 = New System.Windows.Forms.GroupBox()
        Me.opt支給区分選択必須 = New System.Windows.Forms.RadioButton()
        Me.opt支給区分選択任意 = New System.Windows.Forms.RadioButton()
        Me.grp検索表示履歴 = New System.Windows.Forms.GroupBox()
        Me.grp使用可否5 = New System.Windows.Forms.GroupBox()
        Me.opt検索表示履歴使用しない = New System.Windows.Forms.RadioButton()
        Me.opt検索表示履歴使用する = New System.Windows.Forms.RadioButton()
        Me.GroupBox4.SuspendLayout()
        Me.grp抹消者.SuspendLayout()
        Me.grp１１条.SuspendLayout()
        Me.grpＤＶ.SuspendLayout()
        Me.grp閲覧検索条件.SuspendLayout()
        Me.grp簿冊番号.SuspendLayout()
        Me.grp検索表示履歴.SuspendLayout()
        Me.grp使用可否5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 693)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 16)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "秒以内はログにしない"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 693)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "使用者ログ"
        '
        'txt使用者ログ時間
        '
        Me.txt使用者ログ時間.BackColor = System.Drawing.Color.White
        Me.txt使用者ログ時間.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt使用者ログ時間.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt使用者ログ時間.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt使用者ログ時間.Location = New System.Drawing.Point(181, 690)
        Me.txt使用者ログ時間.MaxLength = 3
        Me.txt使用者ログ時間.Name = "txt使用者ログ時間"
        Me.txt使用者ログ時間.Size = New System.Drawing.Size(48, 23)
        Me.txt使用者ログ時間.TabIndex = 15
        Me.txt使用者ログ時間.Text = "3"
        Me.txt使用者ログ時間.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt使用者ログ時間.Visible = False
        Me.txt使用者ログ時間.WordWrap = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.grp抹消者)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.grp１１条)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.grpＤＶ)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(362, 147)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "受付関連画面"
        '
        'grp抹消者
        '
        Me.grp抹消者.Controls.Add(Me.opt審査NG使用しない)
        Me.grp抹消者.Controls.Add(Me.opt審査NG使用する)
        Me.grp抹消者.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp抹消者.Location = New System.Drawing.Point(96, 96)
        Me.grp抹消者.Name = "grp抹消者"
        Me.grp抹消者.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp抹消者.Size = New System.Drawing.Size(252, 36)
        Me.grp抹消者.TabIndex = 8
        Me.grp抹消者.TabStop = False
        '
        'opt審査NG使用しない
        '
        Me.opt審査NG使用しない.AutoSize = True
        Me.opt審査NG使用しない.BackColor = System.Drawing.Color.Transparent
        Me.opt審査NG使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt審査NG使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt審査NG使用しない.Name = "opt審査NG使用しない"
        Me.opt審査NG使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt審査NG使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt審査NG使用しない.TabIndex = 10
        Me.opt審査NG使用しない.Text = "使用しない"
        Me.opt審査NG使用しない.UseVisualStyleBackColor = False
        '
        'opt審査NG使用する
        '
        Me.opt審査NG使用する.AutoSize = True
        Me.opt審査NG使用する.BackColor = System.Drawing.Color.Transparent
        Me.opt審査NG使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt審査NG使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt審査NG使用する.Name = "opt審査NG使用する"
        Me.opt審査NG使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt審査NG使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt審査NG使用する.TabIndex = 9
        Me.opt審査NG使用する.Text = "使用する"
        Me.opt審査NG使用する.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 16)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "審査NG"
        '
        'grp１１条
        '
        Me.grp１１条.Controls.Add(Me.opt審査OK使用しない)
        Me.grp１１条.Controls.Add(Me.opt審査OK使用する)
        Me.grp１１条.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp１１条.Location = New System.Drawing.Point(96, 59)
        Me.grp１１条.Name = "grp１１条"
        Me.grp１１条.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp１１条.Size = New System.Drawing.Size(252, 36)
        Me.grp１１条.TabIndex = 4
        Me.grp１１条.TabStop = False
        '
        'opt審査OK使用しない
        '
        Me.opt審査OK使用しない.AutoSize = True
        Me.opt審査OK使用しない.BackColor = System.Drawing.Color.Transparent
        Me.opt審査OK使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt審査OK使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt審査OK使用しない.Name = "opt審査OK使用しない"
        Me.opt審査OK使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt審査OK使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt審査OK使用しない.TabIndex = 6
        Me.opt審査OK使用しない.Text = "使用しない"
        Me.opt審査OK使用しない.UseVisualStyleBackColor = False
        '
        'opt審査OK使用する
        '
        Me.opt審査OK使用する.AutoSize = True
        Me.opt審査OK使用する.BackColor = System.Drawing.Color.Transparent
        Me.opt審査OK使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt審査OK使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt審査OK使用する.Name = "opt審査OK使用する"
        Me.opt審査OK使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt審査OK使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt審査OK使用する.TabIndex = 5
        Me.opt審査OK使用する.Text = "使用する"
        Me.opt審査OK使用する.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "審査OK"
        '
        'grpＤＶ
        '
        Me.grpＤＶ.Controls.Add(Me.opt受付使用しない)
        Me.grpＤＶ.Controls.Add(Me.opt受付使用する)
        Me.grpＤＶ.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grpＤＶ.Location = New System.Drawing.Point(96, 22)
        Me.grpＤＶ.Name = "grpＤＶ"
        Me.grpＤＶ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpＤＶ.Size = New System.Drawing.Size(252, 36)
        Me.grpＤＶ.TabIndex = 0
        Me.grpＤＶ.TabStop = False
        '
        'opt受付使用しない
        '
        Me.opt受付使用しない.AutoSize = True
        Me.opt受付使用しない.BackColor = System.Drawing.Color.Transparent
        Me.opt受付使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt受付使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt受付使用しない.Name = "opt受付使用しない"
        Me.opt受付使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt受付使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt受付使用しない.TabIndex = 2
        Me.opt受付使用しない.Text = "使用しない"
        Me.opt受付使用しない.UseVisualStyleBackColor = False
        '
        'opt受付使用する
        '
        Me.opt受付使用する.AutoSize = True
        Me.opt受付使用する.BackColor = System.Drawing.Color.Transparent
        Me.opt受付使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt受付使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt受付使用する.Name = "opt受付使用する"
        Me.opt受付使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt受付使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt受付使用する.TabIndex = 1
        Me.opt受付使用する.Text = "使用する"
        Me.opt受付使用する.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "受付"
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(265, 336)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(110, 45)
        Me.cmd戻る.TabIndex = 21
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Enabled = False
        Me.cmd登録.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd登録.Location = New System.Drawing.Point(15, 336)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(110, 45)
        Me.cmd登録.TabIndex = 20
        Me.cmd登録.Text = "      登録"
        Me.cmd登録.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 722)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "閲覧画面一覧件数"
        '
        'txt閲覧画面一覧件数
        '
        Me.txt閲覧画面一覧件数.BackColor = System.Drawing.Color.White
        Me.txt閲覧画面一覧件数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt閲覧画面一覧件数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt閲覧画面一覧件数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt閲覧画面一覧件数.Location = New System.Drawing.Point(180, 719)
        Me.txt閲覧画面一覧件数.MaxLength = 4
        Me.txt閲覧画面一覧件数.Name = "txt閲覧画面一覧件数"
        Me.txt閲覧画面一覧件数.Size = New System.Drawing.Size(48, 23)
        Me.txt閲覧画面一覧件数.TabIndex = 13
        Me.txt閲覧画面一覧件数.Text = "20"
        Me.txt閲覧画面一覧件数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt閲覧画面一覧件数.Visible = False
        Me.txt閲覧画面一覧件数.WordWrap = False
        '
        'grp閲覧検索条件
        '
        Me.grp閲覧検索条件.Controls.Add(Me.grp簿冊番号)
        Me.grp閲覧検索条件.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp閲覧検索条件.Location = New System.Drawing.Point(13, 172)
        Me.grp閲覧検索条件.Name = "grp閲覧検索条件"
        Me.grp閲覧検索条件.Size = New System.Drawing.Size(362, 72)
        Me.grp閲覧検索条件.TabIndex = 1
        Me.grp閲覧検索条件.TabStop = False
        Me.grp閲覧検索条件.Text = "審査時支給方法区分選択"
        '
        'grp簿冊番号
        '
        Me.grp簿冊番号.Controls.Add(Me.opt支給区分選択必須)
        Me.grp簿冊番号.Controls.Add(Me.opt支給区分選択任意)
        Me.grp簿冊番号.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp簿冊番号.Location = New System.Drawing.Point(96, 22)
        Me.grp簿冊番号.Name = "grp簿冊番号"
        Me.grp簿冊番号.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp簿冊番号.Size = New System.Drawing.Size(252, 36)
        Me.grp簿冊番号.TabIndex = 16
        Me.grp簿冊番号.TabStop = False
        '
        'opt支給区分選択必須
        '
        Me.opt支給区分選択必須.AutoSize = True
        Me.opt支給区分選択必須.BackColor = System.Drawing.Color.Transparent
        Me.opt支給区分選択必須.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt支給区分選択必須.Location = New System.Drawing.Point(132, 11)
        Me.opt支給区分選択必須.Name = "opt支給区分選択必須"
        Me.opt支給区分選択必須.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt支給区分選択必須.Size = New System.Drawing.Size(58, 20)
        Me.opt支給区分選択必須.TabIndex = 2
        Me.opt支給区分選択必須.Text = "必須"
        Me.opt支給区分選択必須.UseVisualStyleBackColor = False
        '
        'opt支給区分選択任意
        '
        Me.opt支給区分選択任意.AutoSize = True
        Me.opt支給区分選択任意.BackColor = System.Drawing.Color.Transparent
        Me.opt支給区分選択任意.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt支給区分選択任意.Location = New System.Drawing.Point(11, 11)
        Me.opt支給区分選択任意.Name = "opt支給区分選択任意"
        Me.opt支給区分選択任意.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt支給区分選択任意.Size = New System.Drawing.Size(58, 20)
        Me.opt支給区分選択任意.TabIndex = 17
        Me.opt支給区分選択任意.Text = "任意"
        Me.opt支給区分選択任意.UseVisualStyleBackColor = False
        '
        'grp検索表示履歴
        '
        Me.grp検索表示履歴.Controls.Add(Me.grp使用可否5)
        Me.grp検索表示履歴.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp検索表示履歴.Location = New System.Drawing.Point(13, 256)
        Me.grp検索表示履歴.Name = "grp検索表示履歴"
        Me.grp検索表示履歴.Size = New System.Drawing.Size(362, 72)
        Me.grp検索表示履歴.TabIndex = 17
        Me.grp検索表示履歴.TabStop = False
        Me.grp検索表示履歴.Text = "検索表示履歴機能"
        '
        'grp使用可否5
        '
        Me.grp使用可否5.Controls.Add(Me.opt検索表示履歴使用しない)
        Me.grp使用可否5.Controls.Add(Me.opt検索表示履歴使用する)
        Me.grp使用可否5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grp使用可否5.Location = New System.Drawing.Point(96, 22)
        Me.grp使用可否5.Name = "grp使用可否5"
        Me.grp使用可否5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp使用可否5.Size = New System.Drawing.Size(252, 36)
        Me.grp使用可否5.TabIndex = 16
        Me.grp使用可否5.TabStop = False
        '
        'opt検索表示履歴使用しない
        '
        Me.opt検索表示履歴使用しない.AutoSize = True
        Me.opt検索表示履歴使用しない.BackColor = System.Drawing.Color.Transparent
        Me.opt検索表示履歴使用しない.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt検索表示履歴使用しない.Location = New System.Drawing.Point(132, 11)
        Me.opt検索表示履歴使用しない.Name = "opt検索表示履歴使用しない"
        Me.opt検索表示履歴使用しない.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt検索表示履歴使用しない.Size = New System.Drawing.Size(99, 20)
        Me.opt検索表示履歴使用しない.TabIndex = 2
        Me.opt検索表示履歴使用しない.Text = "使用しない"
        Me.opt検索表示履歴使用しない.UseVisualStyleBackColor = False
        '
        'opt検索表示履歴使用する
        '
        Me.opt検索表示履歴使用する.AutoSize = True
        Me.opt検索表示履歴使用する.BackColor = System.Drawing.Color.Transparent
        Me.opt検索表示履歴使用する.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.opt検索表示履歴使用する.Location = New System.Drawing.Point(11, 11)
        Me.opt検索表示履歴使用する.Name = "opt検索表示履歴使用する"
        Me.opt検索表示履歴使用する.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt検索表示履歴使用する.Size = New System.Drawing.Size(87, 20)
        Me.opt検索表示履歴使用する.TabIndex = 17
        Me.opt検索表示履歴使用する.Text = "使用する"
        Me.opt検索表示履歴使用する.UseVisualStyleBackColor = False
        '
        'frm詳細設定
        '
        Me.AcceptButton = Me.cmd登録
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(390, 390)
        Me.Controls.Add(Me.grp検索表示履歴)
        Me.Controls.Add(Me.grp閲覧検索条件)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt閲覧画面一覧件数)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt使用者ログ時間)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmd登録)
        Me.MinimizeBox = False
        Me.Name = "frm詳細設定"
        Me.Text = "詳細設定"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grp抹消者.ResumeLayout(False)
        Me.grp抹消者.PerformLayout()
        Me.grp１１条.ResumeLayout(False)
        Me.grp１１条.PerformLayout()
        Me.grpＤＶ.ResumeLayout(False)
        Me.grpＤＶ.PerformLayout()
        Me.grp閲覧検索条件.ResumeLayout(False)
        Me.grp簿冊番号.ResumeLayout(False)
        Me.grp簿冊番号.PerformLayout()
        Me.grp検索表示履歴.ResumeLayout(False)
        Me.grp使用可否5.ResumeLayout(False)
        Me.grp使用可否5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
