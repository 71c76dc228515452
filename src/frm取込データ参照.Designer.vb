<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm取込データ参照
    Inherits EturanKanri.frmベース

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm取込データ参照))
        Me.elt取込データ = New GrapeCity.Win.ElTabelle.Sheet
        Me.lbl無効項目非表示 = New System.Windows.Forms.Label
        Me.lbl無効項目表示 = New System.Windows.Forms.Label
        Me.lbl読み込み行番号 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblエラー件数 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl正常件数 = New System.Windows.Forms.Label
        Me.cmd取込中止 = New System.Windows.Forms.Button
        Me.cmd戻る = New System.Windows.Forms.Button
        CType(Me.elt取込データ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'elt取込データ
        '
        Me.elt取込データ.Data = CType(resources.GetObject("elt取込データ.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt取込データ.Location = New System.Drawing.Point(12, 12)
        Me.elt取込データ.Name = "elt取込データ"
        Me.elt取込データ.Size = New System.Drawing.Size(871, 578)
        Me.elt取込データ.TabIndex = 130
        '
        'lbl無効項目非表示
        '
        Me.lbl無効項目非表示.AutoSize = True
        Me.lbl無効項目非表示.Location = New System.Drawing.Point(611, 622)
        Me.lbl無効項目非表示.Name = "lbl無効項目非表示"
        Me.lbl無効項目非表示.Size = New System.Drawing.Size(89, 12)
        Me.lbl無効項目非表示.TabIndex = 134
        Me.lbl無効項目非表示.Text = "無効項目非表示"
        '
        'lbl無効項目表示
        '
        Me.lbl無効項目表示.AutoSize = True
        Me.lbl無効項目表示.Location = New System.Drawing.Point(497, 622)
        Me.lbl無効項目表示.Name = "lbl無効項目表示"
        Me.lbl無効項目表示.Size = New System.Drawing.Size(77, 12)
        Me.lbl無効項目表示.TabIndex = 135
        Me.lbl無効項目表示.Text = "無効項目表示"
        '
        'lbl読み込み行番号
        '
        Me.lbl読み込み行番号.AutoSize = True
        Me.lbl読み込み行番号.Location = New System.Drawing.Point(293, 602)
        Me.lbl読み込み行番号.Name = "lbl読み込み行番号"
        Me.lbl読み込み行番号.Size = New System.Drawing.Size(87, 12)
        Me.lbl読み込み行番号.TabIndex = 136
        Me.lbl読み込み行番号.Text = "読み込み行番号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 602)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 12)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "読 み 込 み 行 番 号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(157, 643)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 12)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "エラー件数(強制登録可）"
        '
        'lblエラー件数
        '
        Me.lblエラー件数.AutoSize = True
        Me.lblエラー件数.Location = New System.Drawing.Point(293, 643)
        Me.lblエラー件数.Name = "lblエラー件数"
        Me.lblエラー件数.Size = New System.Drawing.Size(56, 12)
        Me.lblエラー件数.TabIndex = 139
        Me.lblエラー件数.Text = "エラー件数"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(228, 622)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "正常件数"
        '
        'lbl正常件数
        '
        Me.lbl正常件数.AutoSize = True
        Me.lbl正常件数.Location = New System.Drawing.Point(293, 622)
        Me.lbl正常件数.Name = "lbl正常件数"
        Me.lbl正常件数.Size = New System.Drawing.Size(53, 12)
        Me.lbl正常件数.TabIndex = 141
        Me.lbl正常件数.Text = "正常件数"
        '
        'cmd取込中止
        '
        Me.cmd取込中止.BackColor = System.Drawing.Color.White
        Me.cmd取込中止.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd取込中止.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd取込中止.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd取込中止.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd取込中止.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd取込中止.Image = My.Resources.Resources.中止
        Me.cmd取込中止.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd取込中止.Location = New System.Drawing.Point(12, 604)
        Me.cmd取込中止.Name = "cmd取込中止"
        Me.cmd取込中止.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd取込中止.Size = New System.Drawing.Size(111, 44)
        Me.cmd取込中止.TabIndex = 132
        Me.cmd取込中止.Text = "取込中止"
        Me.cmd取込中止.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd取込中止.UseVisualStyleBackColor = False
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
        Me.cmd戻る.Location = New System.Drawing.Point(772, 604)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(111, 44)
        Me.cmd戻る.TabIndex = 131
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm取込データ参照
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(895, 664)
        Me.Controls.Add(Me.lbl正常件数)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblエラー件数)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl読み込み行番号)
        Me.Controls.Add(Me.lbl無効項目表示)
        Me.Controls.Add(Me.lbl無効項目非表示)
        Me.Controls.Add(Me.cmd取込中止)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.elt取込データ)
        Me.Name = "frm取込データ参照"
        Me.Text = "取込データ参照"
        CType(Me.elt取込データ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Public WithEvents cmd取込中止 As System.Windows.Forms.Button
    Friend WithEvents lbl無効項目非表示 As System.Windows.Forms.Label
    Friend WithEvents lbl無効項目表示 As System.Windows.Forms.Label
    Friend WithEvents lbl読み込み行番号 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblエラー件数 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl正常件数 As System.Windows.Forms.Label
    Friend WithEvents elt取込データ As GrapeCity.Win.ElTabelle.Sheet
End Class
