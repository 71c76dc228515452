<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm項目名登録
    Inherits EturanKanri.frmベース

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm項目名登録))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbo種別 = New System.Windows.Forms.ComboBox()
        Me.elt項目名 = New GrapeCity.Win.ElTabelle.Sheet()
        Me.cmd登録 = New System.Windows.Forms.Button()
        Me.cmd戻る = New System.Windows.Forms.Button()
        CType(Me.elt項目名, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "項目種別"
        '
        'cbo種別
        '
        Me.cbo種別.BackColor = System.Drawing.Color.White
        Me.cbo種別.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo種別.Enabled = False
        Me.cbo種別.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo種別.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cbo種別.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cbo種別.Location = New System.Drawing.Point(95, 20)
        Me.cbo種別.Name = "cbo種別"
        Me.cbo種別.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo種別.Size = New System.Drawing.Size(371, 24)
        Me.cbo種別.TabIndex = 0
        '
        'elt項目名
        '
        Me.elt項目名.Data = CType(resources.GetObject("elt項目名.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt項目名.Location = New System.Drawing.Point(16, 67)
        Me.elt項目名.Name = "elt項目名"
        Me.elt項目名.Size = New System.Drawing.Size(818, 370)
        Me.elt項目名.TabIndex = 1
        '
        'cmd登録
        '
        Me.cmd登録.BackColor = System.Drawing.Color.White
        Me.cmd登録.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd登録.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd登録.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd登録.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd登録.Image = My.Resources.Resources.更新
        Me.cmd登録.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd登録.Location = New System.Drawing.Point(855, 67)
        Me.cmd登録.Name = "cmd登録"
        Me.cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd登録.Size = New System.Drawing.Size(88, 59)
        Me.cmd登録.TabIndex = 2
        Me.cmd登録.Text = "登録"
        Me.cmd登録.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd登録.UseVisualStyleBackColor = False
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
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd戻る.Location = New System.Drawing.Point(855, 378)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(88, 59)
        Me.cmd戻る.TabIndex = 3
        Me.cmd戻る.Text = "戻る"
        Me.cmd戻る.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'frm項目名登録
        '
        Me.AcceptButton = Me.cmd登録
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(961, 455)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cbo種別)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.elt項目名)
        Me.Controls.Add(Me.cmd登録)
        Me.MinimizeBox = False
        Me.Name = "frm項目名登録"
        Me.Text = "項目名登録"
        CType(Me.elt項目名, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd登録 As System.Windows.Forms.Button
    Friend WithEvents elt項目名 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents cbo種別 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
