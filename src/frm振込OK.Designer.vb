<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm振込OK
    Inherits EturanKanri.frm受付系画面ベース

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Me.lblH_PeriodDate = New System.Windows.Forms.Label
        Me.txtPeriodStartDate = New EturanKanri.TextBoxDate
        Me.txtPeriodEndDate = New EturanKanri.TextBoxDate
        Me.btnC_PeriodStartDate = New EturanKanri.ButtonCalendar
        Me.btnC_PeriodEndDate = New EturanKanri.ButtonCalendar
        Me.lblH_PeriodStartDate = New System.Windows.Forms.Label
        Me.lblH_PeriodEndDate = New System.Windows.Forms.Label
        Me.btnAccept = New System.Windows.Forms.Button
        Me.lblH_Message = New System.Windows.Forms.Label
        Me.pnlFunction = New System.Windows.Forms.Panel
        Me.btnF12 = New System.Windows.Forms.Button
        Me.lblH_Function12 = New System.Windows.Forms.Label
        Me.pnlLogo0 = New System.Windows.Forms.Panel
        Me.pnlLogo1 = New System.Windows.Forms.Panel
        Me.pnlLogo2 = New System.Windows.Forms.Panel
        Me.pnlFunction.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblH_PeriodDate
        '
        Me.lblH_PeriodDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PeriodDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PeriodDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PeriodDate.ForeColor = System.Drawing.Color.White
        Me.lblH_PeriodDate.Location = New System.Drawing.Point(39, 110)
        Me.lblH_PeriodDate.Name = "lblH_PeriodDate"
        Me.lblH_PeriodDate.Size = New System.Drawing.Size(100, 28)
        Me.lblH_PeriodDate.TabIndex = 90
        Me.lblH_PeriodDate.Text = "振込年月日"
        Me.lblH_PeriodDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPeriodStartDate
        '
        Me.txtPeriodStartDate.BackColor = System.Drawing.Color.White
        Me.txtPeriodStartDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodStartDate.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPeriodStartDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPeriodStartDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodStartDate.Location = New System.Drawing.Point(138, 110)
        Me.txtPeriodStartDate.MaxLength = 20
        Me.txtPeriodStartDate.Name = "txtPeriodStartDate"
        Me.txtPeriodStartDate.Size = New System.Drawing.Size(187, 28)
        Me.txtPeriodStartDate.TabIndex = 1
        Me.txtPeriodStartDate.Text = "平成21年12月21日"
        '
        'txtPeriodEndDate
        '
        Me.txtPeriodEndDate.BackColor = System.Drawing.Color.White
        Me.txtPeriodEndDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodEndDate.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPeriodEndDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPeriodEndDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPeriodEndDate.Location = New System.Drawing.Point(138, 144)
        Me.txtPeriodEndDate.MaxLength = 20
        Me.txtPeriodEndDate.Name = "txtPeriodEndDate"
        Me.txtPeriodEndDate.Size = New System.Drawing.Size(187, 28)
        Me.txtPeriodEndDate.TabIndex = 3
        Me.txtPeriodEndDate.Text = "平成21年12月21日"
        '
        'btnC_PeriodStartDate
        '
        Me.btnC_PeriodStartDate.BackColor = System.Drawing.Color.White
        Me.btnC_PeriodStartDate.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnC_PeriodStartDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC_PeriodStartDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC_PeriodStartDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnC_PeriodStartDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnC_PeriodStartDate.Location = New System.Drawing.Point(326, 110)
        Me.btnC_PeriodStartDate.Name = "btnC_PeriodStartDate"
        Me.btnC_PeriodStartDate.Size = New System.Drawing.Size(100, 28)
        Me.btnC_PeriodStartDate.TabIndex = 2
        Me.btnC_PeriodStartDate.Text = "カレンダー"
        Me.btnC_PeriodStartDate.UseVisualStyleBackColor = False
        '
        'btnC_PeriodEndDate
        '
        Me.btnC_PeriodEndDate.BackColor = System.Drawing.Color.White
        Me.btnC_PeriodEndDate.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnC_PeriodEndDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC_PeriodEndDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC_PeriodEndDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnC_PeriodEndDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnC_PeriodEndDate.Location = New System.Drawing.Point(326, 144)
        Me.btnC_PeriodEndDate.Name = "btnC_PeriodEndDate"
        Me.btnC_PeriodEndDate.Size = New System.Drawing.Size(100, 28)
        Me.btnC_PeriodEndDate.TabIndex = 4
        Me.btnC_PeriodEndDate.Text = "カレンダー"
        Me.btnC_PeriodEndDate.UseVisualStyleBackColor = False
        '
        'lblH_PeriodStartDate
        '
        Me.lblH_PeriodStartDate.AutoSize = True
        Me.lblH_PeriodStartDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PeriodStartDate.Location = New System.Drawing.Point(432, 116)
        Me.lblH_PeriodStartDate.Name = "lblH_PeriodStartDate"
        Me.lblH_PeriodStartDate.Size = New System.Drawing.Size(40, 16)
        Me.lblH_PeriodStartDate.TabIndex = 244
        Me.lblH_PeriodStartDate.Text = "から"
        '
        'lblH_PeriodEndDate
        '
        Me.lblH_PeriodEndDate.AutoSize = True
        Me.lblH_PeriodEndDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PeriodEndDate.Location = New System.Drawing.Point(432, 150)
        Me.lblH_PeriodEndDate.Name = "lblH_PeriodEndDate"
        Me.lblH_PeriodEndDate.Size = New System.Drawing.Size(40, 16)
        Me.lblH_PeriodEndDate.TabIndex = 245
        Me.lblH_PeriodEndDate.Text = "まで"
        '
        'btnAccept
        '
        Me.btnAccept.BackColor = System.Drawing.Color.White
        Me.btnAccept.BackgroundImage = My.Resources.Resources.臨時画面受付ボタン
        Me.btnAccept.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAccept.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAccept.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAccept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.btnAccept.Location = New System.Drawing.Point(194, 197)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Padding = New System.Windows.Forms.Padding(0, 0, 25, 0)
        Me.btnAccept.Size = New System.Drawing.Size(105, 75)
        Me.btnAccept.TabIndex = 5
        Me.btnAccept.Text = "支給" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "完了"
        Me.btnAccept.UseVisualStyleBackColor = False
        '
        'lblH_Message
        '
        Me.lblH_Message.AutoSize = True
        Me.lblH_Message.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Message.Location = New System.Drawing.Point(12, 63)
        Me.lblH_Message.Name = "lblH_Message"
        Me.lblH_Message.Size = New System.Drawing.Size(328, 32)
        Me.lblH_Message.TabIndex = 247
        Me.lblH_Message.Text = "振込データの作成を行った給付申請データに" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "支給完了を一括で設定します。"
        '
        'pnlFunction
        '
        Me.pnlFunction.BackColor = System.Drawing.Color.Transparent
        Me.pnlFunction.Controls.Add(Me.btnF12)
        Me.pnlFunction.Controls.Add(Me.lblH_Function12)
        Me.pnlFunction.Location = New System.Drawing.Point(435, 275)
        Me.pnlFunction.Name = "pnlFunction"
        Me.pnlFunction.Size = New System.Drawing.Size(110, 70)
        Me.pnlFunction.TabIndex = 0
        '
        'btnF12
        '
        Me.btnF12.BackColor = System.Drawing.Color.White
        Me.btnF12.BackgroundImage = My.Resources.Resources.ファンクション有効
        Me.btnF12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF12.Location = New System.Drawing.Point(15, 20)
        Me.btnF12.Name = "btnF12"
        Me.btnF12.Size = New System.Drawing.Size(90, 40)
        Me.btnF12.TabIndex = 0
        Me.btnF12.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.btnF12.UseVisualStyleBackColor = False
        '
        'lblH_Function12
        '
        Me.lblH_Function12.BackColor = System.Drawing.Color.Transparent
        Me.lblH_Function12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function12.ForeColor = System.Drawing.Color.White
        Me.lblH_Function12.Image = My.Resources.Resources.臨時画面ファンクション背景有効
        Me.lblH_Function12.Location = New System.Drawing.Point(11, 0)
        Me.lblH_Function12.Name = "lblH_Function12"
        Me.lblH_Function12.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function12.TabIndex = 128
        Me.lblH_Function12.Text = "F12"
        Me.lblH_Function12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlLogo0
        '
        Me.pnlLogo0.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo0.BackgroundImage = My.Resources.Resources.ロゴ_非課税世帯給付金
        Me.pnlLogo0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLogo0.Location = New System.Drawing.Point(396, 3)
        Me.pnlLogo0.Name = "pnlLogo0"
        Me.pnlLogo0.Size = New System.Drawing.Size(145, 90)
        Me.pnlLogo0.TabIndex = 248
        '
        'pnlLogo1
        '
        Me.pnlLogo1.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo1.BackgroundImage = My.Resources.Resources.子育て画面ロゴH29
        Me.pnlLogo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLogo1.Location = New System.Drawing.Point(396, 3)
        Me.pnlLogo1.Name = "pnlLogo1"
        Me.pnlLogo1.Size = New System.Drawing.Size(145, 90)
        Me.pnlLogo1.TabIndex = 249
        '
        'pnlLogo2
        '
        Me.pnlLogo2.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo2.BackgroundImage = My.Resources.Resources.ロゴ_非課税世帯給付金
        Me.pnlLogo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLogo2.Location = New System.Drawing.Point(396, 3)
        Me.pnlLogo2.Name = "pnlLogo2"
        Me.pnlLogo2.Size = New System.Drawing.Size(145, 90)
        Me.pnlLogo2.TabIndex = 250
        '
        'frm振込OK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 345)
        Me.Controls.Add(Me.pnlLogo2)
        Me.Controls.Add(Me.pnlFunction)
        Me.Controls.Add(Me.lblH_Message)
        Me.Controls.Add(Me.btnAccept)
        Me.Controls.Add(Me.lblH_PeriodEndDate)
        Me.Controls.Add(Me.lblH_PeriodStartDate)
        Me.Controls.Add(Me.btnC_PeriodEndDate)
        Me.Controls.Add(Me.txtPeriodEndDate)
        Me.Controls.Add(Me.btnC_PeriodStartDate)
        Me.Controls.Add(Me.txtPeriodStartDate)
        Me.Controls.Add(Me.lblH_PeriodDate)
        Me.Controls.Add(Me.pnlLogo0)
        Me.Controls.Add(Me.pnlLogo1)
        Me.KeyPreview = True
        Me.Name = "frm振込OK"
        Me.pnlFunction.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblH_PeriodDate As System.Windows.Forms.Label
    Friend WithEvents txtPeriodStartDate As EturanKanri.TextBoxDate
    Friend WithEvents btnC_PeriodStartDate As EturanKanri.ButtonCalendar
    Friend WithEvents btnC_PeriodEndDate As EturanKanri.ButtonCalendar
    Friend WithEvents txtPeriodEndDate As EturanKanri.TextBoxDate
    Friend WithEvents lblH_PeriodStartDate As System.Windows.Forms.Label
    Friend WithEvents lblH_PeriodEndDate As System.Windows.Forms.Label
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents lblH_Message As System.Windows.Forms.Label
    Friend WithEvents pnlFunction As System.Windows.Forms.Panel
    Friend WithEvents lblH_Function12 As System.Windows.Forms.Label
    Friend WithEvents btnF12 As System.Windows.Forms.Button
    Friend WithEvents pnlLogo0 As System.Windows.Forms.Panel
    Friend WithEvents pnlLogo1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLogo2 As System.Windows.Forms.Panel
End Class
