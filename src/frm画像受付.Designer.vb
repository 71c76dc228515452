<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm画像受付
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm画像受付))
        Me.FldDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnSelectOrigin = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnStrat = New System.Windows.Forms.Button()
        Me.optSyori1 = New System.Windows.Forms.RadioButton()
        Me.optSyori2 = New System.Windows.Forms.RadioButton()
        Me.optSyori3 = New System.Windows.Forms.RadioButton()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnSelectNameChanged = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSelectAccepted = New System.Windows.Forms.Button()
        Me.chkServer = New System.Windows.Forms.CheckBox()
        Me.optType1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optType2 = New System.Windows.Forms.RadioButton()
        Me.cmdImgSet = New System.Windows.Forms.Button()
        Me.chkOVWrite = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSelectSinglePage = New System.Windows.Forms.Button()
        Me.chkSaveAll = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FldDlg
        '
        '
        'btnSelectOrigin
        '
        Me.btnSelectOrigin.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnSelectOrigin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectOrigin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectOrigin.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectOrigin.Location = New System.Drawing.Point(30, 50)
        Me.btnSelectOrigin.Name = "btnSelectOrigin"
        Me.btnSelectOrigin.Size = New System.Drawing.Size(193, 38)
        Me.btnSelectOrigin.TabIndex = 0
        Me.btnSelectOrigin.Text = "元画像フォルダ選択"
        Me.btnSelectOrigin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "選択されていません"
        '
        'btnStrat
        '
        Me.btnStrat.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnStrat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStrat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnStrat.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStrat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStrat.Location = New System.Drawing.Point(41, 387)
        Me.btnStrat.Name = "btnStrat"
        Me.btnStrat.Size = New System.Drawing.Size(135, 40)
        Me.btnStrat.TabIndex = 2
        Me.btnStrat.Text = "開始"
        Me.btnStrat.UseVisualStyleBackColor = True
        '
        'optSyori1
        '
        Me.optSyori1.AutoSize = True
        Me.optSyori1.BackColor = System.Drawing.Color.Transparent
        Me.optSyori1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optSyori1.Location = New System.Drawing.Point(62, 349)
        Me.optSyori1.Name = "optSyori1"
        Me.optSyori1.Size = New System.Drawing.Size(137, 19)
        Me.optSyori1.TabIndex = 3
        Me.optSyori1.TabStop = True
        Me.optSyori1.Text = "ファイル名変更のみ"
        Me.optSyori1.UseVisualStyleBackColor = False
        '
        'optSyori2
        '
        Me.optSyori2.AutoSize = True
        Me.optSyori2.BackColor = System.Drawing.Color.Transparent
        Me.optSyori2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optSyori2.Location = New System.Drawing.Point(203, 349)
        Me.optSyori2.Name = "optSyori2"
        Me.optSyori2.Size = New System.Drawing.Size(151, 19)
        Me.optSyori2.TabIndex = 4
        Me.optSyori2.TabStop = True
        Me.optSyori2.Text = "ファイル名変更と受付"
        Me.optSyori2.UseVisualStyleBackColor = False
        '
        'optSyori3
        '
        Me.optSyori3.AutoSize = True
        Me.optSyori3.BackColor = System.Drawing.Color.Transparent
        Me.optSyori3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.optSyori3.Location = New System.Drawing.Point(359, 349)
        Me.optSyori3.Name = "optSyori3"
        Me.optSyori3.Size = New System.Drawing.Size(80, 19)
        Me.optSyori3.TabIndex = 5
        Me.optSyori3.TabStop = True
        Me.optSyori3.Text = "受付のみ"
        Me.optSyori3.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBack.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBack.Image = Global.EturanKanri.My.Resources.Resources.戻る小
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(450, 387)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(126, 42)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "  戻る"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnSelectNameChanged
        '
        Me.btnSelectNameChanged.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnSelectNameChanged.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectNameChanged.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectNameChanged.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectNameChanged.Location = New System.Drawing.Point(30, 125)
        Me.btnSelectNameChanged.Name = "btnSelectNameChanged"
        Me.btnSelectNameChanged.Size = New System.Drawing.Size(193, 38)
        Me.btnSelectNameChanged.TabIndex = 7
        Me.btnSelectNameChanged.Text = "名前変更済フォルダ選択"
        Me.btnSelectNameChanged.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "選択されていません"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 259)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "選択されていません"
        '
        'btnSelectAccepted
        '
        Me.btnSelectAccepted.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnSelectAccepted.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectAccepted.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectAccepted.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectAccepted.Location = New System.Drawing.Point(30, 279)
        Me.btnSelectAccepted.Name = "btnSelectAccepted"
        Me.btnSelectAccepted.Size = New System.Drawing.Size(193, 38)
        Me.btnSelectAccepted.TabIndex = 10
        Me.btnSelectAccepted.Text = "受付済フォルダ選択"
        Me.btnSelectAccepted.UseVisualStyleBackColor = True
        '
        'chkServer
        '
        Me.chkServer.AutoSize = True
        Me.chkServer.BackColor = System.Drawing.Color.Transparent
        Me.chkServer.Location = New System.Drawing.Point(244, 291)
        Me.chkServer.Name = "chkServer"
        Me.chkServer.Size = New System.Drawing.Size(133, 16)
        Me.chkServer.TabIndex = 11
        Me.chkServer.Text = "サーバの保存先を指定"
        Me.chkServer.UseVisualStyleBackColor = False
        '
        'optType1
        '
        Me.optType1.AutoSize = True
        Me.optType1.Location = New System.Drawing.Point(26, 25)
        Me.optType1.Name = "optType1"
        Me.optType1.Size = New System.Drawing.Size(47, 16)
        Me.optType1.TabIndex = 12
        Me.optType1.TabStop = True
        Me.optType1.Text = "TIFF"
        Me.optType1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optType2)
        Me.GroupBox1.Controls.Add(Me.optType1)
        Me.GroupBox1.Location = New System.Drawing.Point(439, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(120, 79)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ファイル種類"
        '
        'optType2
        '
        Me.optType2.AutoSize = True
        Me.optType2.Location = New System.Drawing.Point(26, 50)
        Me.optType2.Name = "optType2"
        Me.optType2.Size = New System.Drawing.Size(52, 16)
        Me.optType2.TabIndex = 13
        Me.optType2.TabStop = True
        Me.optType2.Text = "JPEG"
        Me.optType2.UseVisualStyleBackColor = True
        '
        'cmdImgSet
        '
        Me.cmdImgSet.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmdImgSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdImgSet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdImgSet.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdImgSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImgSet.Location = New System.Drawing.Point(244, 387)
        Me.cmdImgSet.Name = "cmdImgSet"
        Me.cmdImgSet.Size = New System.Drawing.Size(135, 40)
        Me.cmdImgSet.TabIndex = 14
        Me.cmdImgSet.Text = "画像情報設定"
        Me.cmdImgSet.UseVisualStyleBackColor = True
        '
        'chkOVWrite
        '
        Me.chkOVWrite.AutoSize = True
        Me.chkOVWrite.BackColor = System.Drawing.Color.Transparent
        Me.chkOVWrite.Location = New System.Drawing.Point(244, 138)
        Me.chkOVWrite.Name = "chkOVWrite"
        Me.chkOVWrite.Size = New System.Drawing.Size(124, 16)
        Me.chkOVWrite.TabIndex = 15
        Me.chkOVWrite.Text = "同名ファイルを上書き"
        Me.chkOVWrite.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "選択されていません"
        '
        'btnSelectSinglePage
        '
        Me.btnSelectSinglePage.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnSelectSinglePage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelectSinglePage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectSinglePage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectSinglePage.Location = New System.Drawing.Point(30, 199)
        Me.btnSelectSinglePage.Name = "btnSelectSinglePage"
        Me.btnSelectSinglePage.Size = New System.Drawing.Size(193, 38)
        Me.btnSelectSinglePage.TabIndex = 16
        Me.btnSelectSinglePage.Text = "単一ページ画像フォルダ選択"
        Me.btnSelectSinglePage.UseVisualStyleBackColor = True
        '
        'chkSaveAll
        '
        Me.chkSaveAll.AutoSize = True
        Me.chkSaveAll.BackColor = System.Drawing.Color.Transparent
        Me.chkSaveAll.Checked = True
        Me.chkSaveAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveAll.Location = New System.Drawing.Point(244, 213)
        Me.chkSaveAll.Name = "chkSaveAll"
        Me.chkSaveAll.Size = New System.Drawing.Size(174, 16)
        Me.chkSaveAll.TabIndex = 18
        Me.chkSaveAll.Text = "全てのページを別ファイルで保存"
        Me.chkSaveAll.UseVisualStyleBackColor = False
        '
        'frm画像受付
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSaveAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSelectSinglePage)
        Me.Controls.Add(Me.chkOVWrite)
        Me.Controls.Add(Me.cmdImgSet)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkServer)
        Me.Controls.Add(Me.btnSelectAccepted)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSelectNameChanged)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.optSyori3)
        Me.Controls.Add(Me.optSyori2)
        Me.Controls.Add(Me.optSyori1)
        Me.Controls.Add(Me.btnStrat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSelectOrigin)
        Me.Name = "frm画像受付"
        Me.Text = "画像受付"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FldDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnSelectOrigin As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStrat As System.Windows.Forms.Button
    Friend WithEvents optSyori1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSyori2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSyori3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnSelectNameChanged As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAccepted As System.Windows.Forms.Button
    Friend WithEvents chkServer As System.Windows.Forms.CheckBox
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optType2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdImgSet As System.Windows.Forms.Button
    Friend WithEvents chkOVWrite As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSelectSinglePage As System.Windows.Forms.Button
    Friend WithEvents chkSaveAll As System.Windows.Forms.CheckBox
End Class
