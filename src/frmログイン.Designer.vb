<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmログイン
    Inherits frm受付系画面ベース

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

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmログイン))
        Me.txtパスワード = New System.Windows.Forms.TextBox()
        Me.lblパスワード = New System.Windows.Forms.Label()
        Me.lblユーザーID = New System.Windows.Forms.Label()
        Me.txtユーザーID = New System.Windows.Forms.TextBox()
        Me.cmdキャンセル = New System.Windows.Forms.Button()
        Me.cmdログイン = New System.Windows.Forms.Button()
        Me.cmb受付場所 = New System.Windows.Forms.ComboBox()
        Me.lbl受付場所 = New System.Windows.Forms.Label()
        Me.pnlMode = New System.Windows.Forms.Panel()
        Me.optMode2 = New System.Windows.Forms.RadioButton()
        Me.optMode1 = New System.Windows.Forms.RadioButton()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.connectionLink = New System.Windows.Forms.LinkLabel()
        Me.pnlMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtパスワード
        '
        Me.txtパスワード.BackColor = System.Drawing.Color.White
        Me.txtパスワード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtパスワード.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtパスワード.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtパスワード.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtパスワード.Location = New System.Drawing.Point(251, 85)
        Me.txtパスワード.MaxLength = 30
        Me.txtパスワード.Name = "txtパスワード"
        Me.txtパスワード.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtパスワード.Size = New System.Drawing.Size(180, 28)
        Me.txtパスワード.TabIndex = 1
        Me.txtパスワード.Text = "p4"
        Me.txtパスワード.WordWrap = False
        '
        'lblパスワード
        '
        Me.lblパスワード.AutoSize = True
        Me.lblパスワード.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblパスワード.Location = New System.Drawing.Point(130, 87)
        Me.lblパスワード.Name = "lblパスワード"
        Me.lblパスワード.Size = New System.Drawing.Size(105, 21)
        Me.lblパスワード.TabIndex = 32
        Me.lblパスワード.Text = "パスワード"
        Me.lblパスワード.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblユーザーID
        '
        Me.lblユーザーID.AutoSize = True
        Me.lblユーザーID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblユーザーID.Location = New System.Drawing.Point(130, 37)
        Me.lblユーザーID.Name = "lblユーザーID"
        Me.lblユーザーID.Size = New System.Drawing.Size(110, 21)
        Me.lblユーザーID.TabIndex = 29
        Me.lblユーザーID.Text = "ユーザーID"
        Me.lblユーザーID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtユーザーID
        '
        Me.txtユーザーID.BackColor = System.Drawing.Color.White
        Me.txtユーザーID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtユーザーID.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtユーザーID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtユーザーID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtユーザーID.Location = New System.Drawing.Point(251, 35)
        Me.txtユーザーID.MaxLength = 30
        Me.txtユーザーID.Name = "txtユーザーID"
        Me.txtユーザーID.Size = New System.Drawing.Size(180, 28)
        Me.txtユーザーID.TabIndex = 0
        Me.txtユーザーID.Text = "u4"
        Me.txtユーザーID.WordWrap = False
        '
        'cmdキャンセル
        '
        Me.cmdキャンセル.BackColor = System.Drawing.Color.White
        Me.cmdキャンセル.BackgroundImage = CType(resources.GetObject("cmdキャンセル.BackgroundImage"), System.Drawing.Image)
        Me.cmdキャンセル.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdキャンセル.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdキャンセル.FlatAppearance.BorderSize = 0
        Me.cmdキャンセル.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdキャンセル.Location = New System.Drawing.Point(326, 352)
        Me.cmdキャンセル.Name = "cmdキャンセル"
        Me.cmdキャンセル.Size = New System.Drawing.Size(130, 40)
        Me.cmdキャンセル.TabIndex = 5
        Me.cmdキャンセル.UseVisualStyleBackColor = False
        '
        'cmdログイン
        '
        Me.cmdログイン.BackColor = System.Drawing.Color.White
        Me.cmdログイン.BackgroundImage = CType(resources.GetObject("cmdログイン.BackgroundImage"), System.Drawing.Image)
        Me.cmdログイン.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdログイン.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdログイン.FlatAppearance.BorderSize = 0
        Me.cmdログイン.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdログイン.Location = New System.Drawing.Point(126, 352)
        Me.cmdログイン.Name = "cmdログイン"
        Me.cmdログイン.Size = New System.Drawing.Size(130, 40)
        Me.cmdログイン.TabIndex = 4
        Me.cmdログイン.UseVisualStyleBackColor = False
        '
        'cmb受付場所
        '
        Me.cmb受付場所.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb受付場所.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb受付場所.FormattingEnabled = True
        Me.cmb受付場所.Location = New System.Drawing.Point(251, 135)
        Me.cmb受付場所.Name = "cmb受付場所"
        Me.cmb受付場所.Size = New System.Drawing.Size(190, 24)
        Me.cmb受付場所.TabIndex = 2
        '
        'lbl受付場所
        '
        Me.lbl受付場所.AutoSize = True
        Me.lbl受付場所.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl受付場所.Location = New System.Drawing.Point(141, 134)
        Me.lbl受付場所.Name = "lbl受付場所"
        Me.lbl受付場所.Size = New System.Drawing.Size(94, 21)
        Me.lbl受付場所.TabIndex = 37
        Me.lbl受付場所.Text = "受付場所"
        Me.lbl受付場所.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlMode
        '
        Me.pnlMode.BackgroundImage = CType(resources.GetObject("pnlMode.BackgroundImage"), System.Drawing.Image)
        Me.pnlMode.Controls.Add(Me.optMode2)
        Me.pnlMode.Controls.Add(Me.optMode1)
        Me.pnlMode.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlMode.Location = New System.Drawing.Point(125, 185)
        Me.pnlMode.Name = "pnlMode"
        Me.pnlMode.Size = New System.Drawing.Size(331, 116)
        Me.pnlMode.TabIndex = 3
        '
        'optMode2
        '
        Me.optMode2.AutoSize = True
        Me.optMode2.Location = New System.Drawing.Point(15, 65)
        Me.optMode2.Name = "optMode2"
        Me.optMode2.Size = New System.Drawing.Size(253, 23)
        Me.optMode2.TabIndex = 1
        Me.optMode2.TabStop = True
        Me.optMode2.Text = "子育て世帯臨時特例給付金"
        Me.optMode2.UseVisualStyleBackColor = True
        '
        'optMode1
        '
        Me.optMode1.AutoSize = True
        Me.optMode1.Location = New System.Drawing.Point(15, 25)
        Me.optMode1.Name = "optMode1"
        Me.optMode1.Size = New System.Drawing.Size(160, 23)
        Me.optMode1.TabIndex = 0
        Me.optMode1.TabStop = True
        Me.optMode1.Text = "臨時福祉給付金"
        Me.optMode1.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(491, 399)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(81, 16)
        Me.lblVersion.TabIndex = 38
        Me.lblVersion.Text = "Ver. 2.0.0.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'connectionLink
        '
        Me.connectionLink.AutoSize = True
        Me.connectionLink.Enabled = False
        Me.connectionLink.Location = New System.Drawing.Point(503, 380)
        Me.connectionLink.Name = "connectionLink"
        Me.connectionLink.Size = New System.Drawing.Size(65, 12)
        Me.connectionLink.TabIndex = 39
        Me.connectionLink.TabStop = True
        Me.connectionLink.Text = "接続先確認"
        Me.connectionLink.Visible = False
        '
        'frmログイン
        '
        Me.AcceptButton = Me.cmdログイン
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(580, 420)
        Me.Controls.Add(Me.connectionLink)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.pnlMode)
        Me.Controls.Add(Me.lbl受付場所)
        Me.Controls.Add(Me.cmb受付場所)
        Me.Controls.Add(Me.txtパスワード)
        Me.Controls.Add(Me.lblパスワード)
        Me.Controls.Add(Me.lblユーザーID)
        Me.Controls.Add(Me.txtユーザーID)
        Me.Controls.Add(Me.cmdキャンセル)
        Me.Controls.Add(Me.cmdログイン)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmログイン"
        Me.Text = "ログイン"
        Me.pnlMode.ResumeLayout(False)
        Me.pnlMode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdログイン As System.Windows.Forms.Button
    Friend WithEvents cmdキャンセル As System.Windows.Forms.Button
    Friend WithEvents txtユーザーID As System.Windows.Forms.TextBox
    Friend WithEvents lblユーザーID As System.Windows.Forms.Label
    Friend WithEvents lblパスワード As System.Windows.Forms.Label
    Friend WithEvents txtパスワード As System.Windows.Forms.TextBox
    Friend WithEvents cmb受付場所 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl受付場所 As System.Windows.Forms.Label
    Friend WithEvents pnlMode As System.Windows.Forms.Panel
    Friend WithEvents optMode2 As System.Windows.Forms.RadioButton
    Friend WithEvents optMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents connectionLink As System.Windows.Forms.LinkLabel
End Class
