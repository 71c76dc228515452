<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm給付情報作成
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
        Me.txt発送日 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdカレンダー = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        Me.cmd給付情報作成 = New System.Windows.Forms.Button()
        Me.lbl給付対象世帯数 = New System.Windows.Forms.Label()
        Me.lbl新規登録世帯数 = New System.Windows.Forms.Label()
        Me.lbl登録済み世帯数 = New System.Windows.Forms.Label()
        Me.lbl登録エラー世帯数 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl単位 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txt発送日
        '
        Me.txt発送日.AcceptsReturn = True
        Me.txt発送日.BackColor = System.Drawing.Color.White
        Me.txt発送日.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt発送日.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt発送日.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt発送日.Location = New System.Drawing.Point(312, 61)
        Me.txt発送日.MaxLength = 15
        Me.txt発送日.Name = "txt発送日"
        Me.txt発送日.Size = New System.Drawing.Size(138, 23)
        Me.txt発送日.TabIndex = 184
        Me.txt発送日.Text = "平成19年12月13日"
        Me.txt発送日.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt発送日.WordWrap = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(60, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 29)
        Me.Label4.TabIndex = 167
        Me.Label4.Text = "発送日"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.cmdカレンダー.Location = New System.Drawing.Point(209, 55)
        Me.cmdカレンダー.Name = "cmdカレンダー"
        Me.cmdカレンダー.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdカレンダー.Size = New System.Drawing.Size(97, 37)
        Me.cmdカレンダー.TabIndex = 183
        Me.cmdカレンダー.Text = "ｶﾚﾝﾀﾞｰ"
        Me.cmdカレンダー.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdカレンダー.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(379, 289)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 59)
        Me.cmd戻る.TabIndex = 199
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'cmd給付情報作成
        '
        Me.cmd給付情報作成.BackColor = System.Drawing.Color.White
        Me.cmd給付情報作成.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd給付情報作成.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd給付情報作成.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd給付情報作成.Enabled = False
        Me.cmd給付情報作成.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd給付情報作成.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd給付情報作成.Image = My.Resources.Resources.更新
        Me.cmd給付情報作成.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd給付情報作成.Location = New System.Drawing.Point(12, 289)
        Me.cmd給付情報作成.Name = "cmd給付情報作成"
        Me.cmd給付情報作成.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd給付情報作成.Size = New System.Drawing.Size(214, 59)
        Me.cmd給付情報作成.TabIndex = 202
        Me.cmd給付情報作成.Text = "　　給付情報作成"
        Me.cmd給付情報作成.UseVisualStyleBackColor = False
        '
        'lbl給付対象世帯数
        '
        Me.lbl給付対象世帯数.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl給付対象世帯数.Location = New System.Drawing.Point(249, 140)
        Me.lbl給付対象世帯数.Name = "lbl給付対象世帯数"
        Me.lbl給付対象世帯数.Size = New System.Drawing.Size(115, 16)
        Me.lbl給付対象世帯数.TabIndex = 203
        Me.lbl給付対象世帯数.Text = "Label1"
        Me.lbl給付対象世帯数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl新規登録世帯数
        '
        Me.lbl新規登録世帯数.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl新規登録世帯数.Location = New System.Drawing.Point(249, 165)
        Me.lbl新規登録世帯数.Name = "lbl新規登録世帯数"
        Me.lbl新規登録世帯数.Size = New System.Drawing.Size(115, 16)
        Me.lbl新規登録世帯数.TabIndex = 204
        Me.lbl新規登録世帯数.Text = "Label1"
        Me.lbl新規登録世帯数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl登録済み世帯数
        '
        Me.lbl登録済み世帯数.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl登録済み世帯数.Location = New System.Drawing.Point(249, 190)
        Me.lbl登録済み世帯数.Name = "lbl登録済み世帯数"
        Me.lbl登録済み世帯数.Size = New System.Drawing.Size(115, 16)
        Me.lbl登録済み世帯数.TabIndex = 205
        Me.lbl登録済み世帯数.Text = "Label1"
        Me.lbl登録済み世帯数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl登録エラー世帯数
        '
        Me.lbl登録エラー世帯数.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl登録エラー世帯数.Location = New System.Drawing.Point(249, 215)
        Me.lbl登録エラー世帯数.Name = "lbl登録エラー世帯数"
        Me.lbl登録エラー世帯数.Size = New System.Drawing.Size(115, 16)
        Me.lbl登録エラー世帯数.TabIndex = 206
        Me.lbl登録エラー世帯数.Text = "Label1"
        Me.lbl登録エラー世帯数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(91, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 212
        Me.Label1.Text = "登録エラー扶養世帯数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(107, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 210
        Me.Label3.Text = "登録済み扶養世帯数"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(107, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 209
        Me.Label5.Text = "新規登録扶養世帯数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(107, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 208
        Me.Label6.Text = "給付対象扶養世帯数"
        '
        'lbl単位
        '
        Me.lbl単位.AutoSize = True
        Me.lbl単位.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl単位.Location = New System.Drawing.Point(32, 20)
        Me.lbl単位.Name = "lbl単位"
        Me.lbl単位.Size = New System.Drawing.Size(136, 16)
        Me.lbl単位.TabIndex = 213
        Me.lbl単位.Text = "給付情報作成単位"
        '
        'frm給付情報作成
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(502, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl単位)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl登録エラー世帯数)
        Me.Controls.Add(Me.lbl登録済み世帯数)
        Me.Controls.Add(Me.lbl新規登録世帯数)
        Me.Controls.Add(Me.lbl給付対象世帯数)
        Me.Controls.Add(Me.cmd給付情報作成)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.cmdカレンダー)
        Me.Controls.Add(Me.txt発送日)
        Me.Controls.Add(Me.Label4)
        Me.MinimizeBox = False
        Me.Name = "frm給付情報作成"
        Me.Text = "給付情報作成"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdカレンダー As System.Windows.Forms.Button
    Friend WithEvents txt発送日 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Public WithEvents cmd給付情報作成 As System.Windows.Forms.Button
    Friend WithEvents lbl給付対象世帯数 As System.Windows.Forms.Label
    Friend WithEvents lbl新規登録世帯数 As System.Windows.Forms.Label
    Friend WithEvents lbl登録済み世帯数 As System.Windows.Forms.Label
    Friend WithEvents lbl登録エラー世帯数 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl単位 As System.Windows.Forms.Label
End Class
