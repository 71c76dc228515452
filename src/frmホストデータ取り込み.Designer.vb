<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmホストデータ取り込み
    Inherits EturanKanri.frmベース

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmホストデータ取り込み))
        Me.lbl説明 = New System.Windows.Forms.Label
        Me.grp文字コード = New System.Windows.Forms.GroupBox
        Me.opt文字コード_UTF = New System.Windows.Forms.RadioButton
        Me.opt文字コード_UniBE = New System.Windows.Forms.RadioButton
        Me.opt文字コード_Uni = New System.Windows.Forms.RadioButton
        Me.opt文字コード_SJis = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpファイル形式 = New System.Windows.Forms.GroupBox
        Me.optファイル形式_固定長 = New System.Windows.Forms.RadioButton
        Me.optファイル形式_ＣＳＶ = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.grp改行有無 = New System.Windows.Forms.GroupBox
        Me.opt改行_なし = New System.Windows.Forms.RadioButton
        Me.opt改行_あり = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt文字数 = New System.Windows.Forms.TextBox
        Me.chk日付エラー修正 = New System.Windows.Forms.CheckBox
        Me.txt取り込み行数 = New System.Windows.Forms.TextBox
        Me.txt取り込み開始行 = New System.Windows.Forms.TextBox
        Me.txtデータファイル = New System.Windows.Forms.TextBox
        Me.elt設定 = New GrapeCity.Win.ElTabelle.Sheet
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl先頭でソート = New System.Windows.Forms.Label
        Me.chk正常データ表示 = New System.Windows.Forms.CheckBox
        Me.chk台帳ＤＢ登録 = New System.Windows.Forms.CheckBox
        Me.chkテキスト取込 = New System.Windows.Forms.CheckBox
        Me.chk異常データ表示 = New System.Windows.Forms.CheckBox
        Me.cmd参照 = New System.Windows.Forms.Button
        Me.cmd取り込み = New System.Windows.Forms.Button
        Me.cmd試食 = New System.Windows.Forms.Button
        Me.cmd設定更新 = New System.Windows.Forms.Button
        Me.cmd戻る = New System.Windows.Forms.Button
        Me.chk住所１分割 = New System.Windows.Forms.CheckBox
        Me.chk登録済みデータ削除 = New System.Windows.Forms.CheckBox
        Me.lbl登録済みデータ削除 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.lblMemo = New System.Windows.Forms.Label
        Me.grp文字コード.SuspendLayout()
        Me.grpファイル形式.SuspendLayout()
        Me.grp改行有無.SuspendLayout()
        CType(Me.elt設定, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl説明
        '
        Me.lbl説明.BackColor = System.Drawing.Color.White
        Me.lbl説明.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl説明.Location = New System.Drawing.Point(11, 169)
        Me.lbl説明.Name = "lbl説明"
        Me.lbl説明.Size = New System.Drawing.Size(150, 490)
        Me.lbl説明.TabIndex = 151
        Me.lbl説明.Text = "説明" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "固定長（改行無）ファイルの場合、「文字数」欄に１件分の文字数を入力してく" & _
            "ださい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "固定長ファイルの場" & _
            "合、「先頭」と「幅」の単位は文字数になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ＣＳＶ" & _
            "ファイルの場合、「先頭」の欄に何番目の値かを入力してください。"
        '
        'grp文字コード
        '
        Me.grp文字コード.Controls.Add(Me.opt文字コード_UTF)
        Me.grp文字コード.Controls.Add(Me.opt文字コード_UniBE)
        Me.grp文字コード.Controls.Add(Me.opt文字コード_Uni)
        Me.grp文字コード.Controls.Add(Me.opt文字コード_SJis)
        Me.grp文字コード.Location = New System.Drawing.Point(167, 97)
        Me.grp文字コード.Name = "grp文字コード"
        Me.grp文字コード.Size = New System.Drawing.Size(407, 39)
        Me.grp文字コード.TabIndex = 4
        Me.grp文字コード.TabStop = False
        '
        'opt文字コード_UTF
        '
        Me.opt文字コード_UTF.AutoSize = True
        Me.opt文字コード_UTF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt文字コード_UTF.Location = New System.Drawing.Point(333, 13)
        Me.opt文字コード_UTF.Name = "opt文字コード_UTF"
        Me.opt文字コード_UTF.Size = New System.Drawing.Size(70, 20)
        Me.opt文字コード_UTF.TabIndex = 18
        Me.opt文字コード_UTF.TabStop = True
        Me.opt文字コード_UTF.Text = "UTF-8"
        Me.opt文字コード_UTF.UseVisualStyleBackColor = True
        '
        'opt文字コード_UniBE
        '
        Me.opt文字コード_UniBE.AutoSize = True
        Me.opt文字コード_UniBE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt文字コード_UniBE.Location = New System.Drawing.Point(174, 13)
        Me.opt文字コード_UniBE.Name = "opt文字コード_UniBE"
        Me.opt文字コード_UniBE.Size = New System.Drawing.Size(153, 20)
        Me.opt文字コード_UniBE.TabIndex = 17
        Me.opt文字コード_UniBE.TabStop = True
        Me.opt文字コード_UniBE.Text = "Unicode Big Endian"
        Me.opt文字コード_UniBE.UseVisualStyleBackColor = True
        '
        'opt文字コード_Uni
        '
        Me.opt文字コード_Uni.AutoSize = True
        Me.opt文字コード_Uni.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt文字コード_Uni.Location = New System.Drawing.Point(89, 13)
        Me.opt文字コード_Uni.Name = "opt文字コード_Uni"
        Me.opt文字コード_Uni.Size = New System.Drawing.Size(79, 20)
        Me.opt文字コード_Uni.TabIndex = 16
        Me.opt文字コード_Uni.TabStop = True
        Me.opt文字コード_Uni.Text = "Unicode"
        Me.opt文字コード_Uni.UseVisualStyleBackColor = True
        '
        'opt文字コード_SJis
        '
        Me.opt文字コード_SJis.AutoSize = True
        Me.opt文字コード_SJis.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt文字コード_SJis.Location = New System.Drawing.Point(6, 13)
        Me.opt文字コード_SJis.Name = "opt文字コード_SJis"
        Me.opt文字コード_SJis.Size = New System.Drawing.Size(77, 20)
        Me.opt文字コード_SJis.TabIndex = 15
        Me.opt文字コード_SJis.TabStop = True
        Me.opt文字コード_SJis.Text = "ShiftJis"
        Me.opt文字コード_SJis.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(697, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(238, 42)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "[/00]⇒[/01]  [/00/00]⇒[/01/01] [02/29]⇒[02/28]"
        '
        'grpファイル形式
        '
        Me.grpファイル形式.Controls.Add(Me.optファイル形式_固定長)
        Me.grpファイル形式.Controls.Add(Me.optファイル形式_ＣＳＶ)
        Me.grpファイル形式.Location = New System.Drawing.Point(167, 58)
        Me.grpファイル形式.Name = "grpファイル形式"
        Me.grpファイル形式.Size = New System.Drawing.Size(162, 39)
        Me.grpファイル形式.TabIndex = 2
        Me.grpファイル形式.TabStop = False
        '
        'optファイル形式_固定長
        '
        Me.optファイル形式_固定長.AutoSize = True
        Me.optファイル形式_固定長.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.optファイル形式_固定長.Location = New System.Drawing.Point(70, 13)
        Me.optファイル形式_固定長.Name = "optファイル形式_固定長"
        Me.optファイル形式_固定長.Size = New System.Drawing.Size(74, 20)
        Me.optファイル形式_固定長.TabIndex = 9
        Me.optファイル形式_固定長.TabStop = True
        Me.optファイル形式_固定長.Text = "固定長"
        Me.optファイル形式_固定長.UseVisualStyleBackColor = True
        '
        'optファイル形式_ＣＳＶ
        '
        Me.optファイル形式_ＣＳＶ.AutoSize = True
        Me.optファイル形式_ＣＳＶ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.optファイル形式_ＣＳＶ.Location = New System.Drawing.Point(6, 13)
        Me.optファイル形式_ＣＳＶ.Name = "optファイル形式_ＣＳＶ"
        Me.optファイル形式_ＣＳＶ.Size = New System.Drawing.Size(57, 20)
        Me.optファイル形式_ＣＳＶ.TabIndex = 8
        Me.optファイル形式_ＣＳＶ.TabStop = True
        Me.optファイル形式_ＣＳＶ.Text = "CSV"
        Me.optファイル形式_ＣＳＶ.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 16)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "ホストデータファイル"
        '
        'grp改行有無
        '
        Me.grp改行有無.Controls.Add(Me.opt改行_なし)
        Me.grp改行有無.Controls.Add(Me.opt改行_あり)
        Me.grp改行有無.Controls.Add(Me.Label5)
        Me.grp改行有無.Controls.Add(Me.txt文字数)
        Me.grp改行有無.Location = New System.Drawing.Point(341, 58)
        Me.grp改行有無.Name = "grp改行有無"
        Me.grp改行有無.Size = New System.Drawing.Size(307, 39)
        Me.grp改行有無.TabIndex = 3
        Me.grp改行有無.TabStop = False
        '
        'opt改行_なし
        '
        Me.opt改行_なし.AutoSize = True
        Me.opt改行_なし.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt改行_なし.Location = New System.Drawing.Point(103, 13)
        Me.opt改行_なし.Name = "opt改行_なし"
        Me.opt改行_なし.Size = New System.Drawing.Size(74, 20)
        Me.opt改行_なし.TabIndex = 12
        Me.opt改行_なし.TabStop = True
        Me.opt改行_なし.Text = "改行無"
        Me.opt改行_なし.UseVisualStyleBackColor = True
        '
        'opt改行_あり
        '
        Me.opt改行_あり.AutoSize = True
        Me.opt改行_あり.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.opt改行_あり.Location = New System.Drawing.Point(6, 13)
        Me.opt改行_あり.Name = "opt改行_あり"
        Me.opt改行_あり.Size = New System.Drawing.Size(74, 20)
        Me.opt改行_あり.TabIndex = 11
        Me.opt改行_あり.TabStop = True
        Me.opt改行_あり.Text = "改行有"
        Me.opt改行_あり.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(193, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "文字数"
        '
        'txt文字数
        '
        Me.txt文字数.BackColor = System.Drawing.Color.White
        Me.txt文字数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt文字数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt文字数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt文字数.Location = New System.Drawing.Point(255, 12)
        Me.txt文字数.MaxLength = 4
        Me.txt文字数.Name = "txt文字数"
        Me.txt文字数.Size = New System.Drawing.Size(45, 23)
        Me.txt文字数.TabIndex = 13
        Me.txt文字数.Text = "1234"
        Me.txt文字数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt文字数.WordWrap = False
        '
        'chk日付エラー修正
        '
        Me.chk日付エラー修正.AutoSize = True
        Me.chk日付エラー修正.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.chk日付エラー修正.Location = New System.Drawing.Point(668, 70)
        Me.chk日付エラー修正.Name = "chk日付エラー修正"
        Me.chk日付エラー修正.Size = New System.Drawing.Size(224, 20)
        Me.chk日付エラー修正.TabIndex = 6
        Me.chk日付エラー修正.Text = "日付エラーをシステムで修正 "
        Me.chk日付エラー修正.UseVisualStyleBackColor = True
        '
        'txt取り込み行数
        '
        Me.txt取り込み行数.AcceptsReturn = True
        Me.txt取り込み行数.BackColor = System.Drawing.Color.White
        Me.txt取り込み行数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt取り込み行数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt取り込み行数.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt取り込み行数.Location = New System.Drawing.Point(886, 315)
        Me.txt取り込み行数.MaxLength = 15
        Me.txt取り込み行数.Name = "txt取り込み行数"
        Me.txt取り込み行数.Size = New System.Drawing.Size(97, 23)
        Me.txt取り込み行数.TabIndex = 11
        Me.txt取り込み行数.Text = "1000"
        Me.txt取り込み行数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt取り込み行数.WordWrap = False
        '
        'txt取り込み開始行
        '
        Me.txt取り込み開始行.BackColor = System.Drawing.Color.White
        Me.txt取り込み開始行.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txt取り込み開始行.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txt取り込み開始行.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt取り込み開始行.Location = New System.Drawing.Point(886, 268)
        Me.txt取り込み開始行.MaxLength = 15
        Me.txt取り込み開始行.Name = "txt取り込み開始行"
        Me.txt取り込み開始行.Size = New System.Drawing.Size(97, 23)
        Me.txt取り込み開始行.TabIndex = 10
        Me.txt取り込み開始行.Text = "1"
        Me.txt取り込み開始行.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt取り込み開始行.WordWrap = False
        '
        'txtデータファイル
        '
        Me.txtデータファイル.BackColor = System.Drawing.Color.White
        Me.txtデータファイル.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.txtデータファイル.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtデータファイル.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtデータファイル.Location = New System.Drawing.Point(167, 29)
        Me.txtデータファイル.MaxLength = 120
        Me.txtデータファイル.Name = "txtデータファイル"
        Me.txtデータファイル.Size = New System.Drawing.Size(481, 23)
        Me.txtデータファイル.TabIndex = 0
        Me.txtデータファイル.WordWrap = False
        '
        'elt設定
        '
        Me.elt設定.Data = CType(resources.GetObject("elt設定.Data"), GrapeCity.Win.ElTabelle.SheetData)
        Me.elt設定.Location = New System.Drawing.Point(167, 169)
        Me.elt設定.Name = "elt設定"
        Me.elt設定.Size = New System.Drawing.Size(704, 490)
        Me.elt設定.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(895, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "開始"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(895, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "件数"
        '
        'lbl先頭でソート
        '
        Me.lbl先頭でソート.AutoSize = True
        Me.lbl先頭でソート.Location = New System.Drawing.Point(607, 662)
        Me.lbl先頭でソート.Name = "lbl先頭でソート"
        Me.lbl先頭でソート.Size = New System.Drawing.Size(78, 12)
        Me.lbl先頭でソート.TabIndex = 153
        Me.lbl先頭でソート.Text = "「先頭」でソート"
        '
        'chk正常データ表示
        '
        Me.chk正常データ表示.AutoSize = True
        Me.chk正常データ表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk正常データ表示.Location = New System.Drawing.Point(886, 353)
        Me.chk正常データ表示.Name = "chk正常データ表示"
        Me.chk正常データ表示.Size = New System.Drawing.Size(105, 16)
        Me.chk正常データ表示.TabIndex = 12
        Me.chk正常データ表示.Text = "正常データ表示"
        Me.chk正常データ表示.UseVisualStyleBackColor = True
        '
        'chk台帳ＤＢ登録
        '
        Me.chk台帳ＤＢ登録.AutoSize = True
        Me.chk台帳ＤＢ登録.Checked = True
        Me.chk台帳ＤＢ登録.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk台帳ＤＢ登録.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk台帳ＤＢ登録.Location = New System.Drawing.Point(887, 593)
        Me.chk台帳ＤＢ登録.Name = "chk台帳ＤＢ登録"
        Me.chk台帳ＤＢ登録.Size = New System.Drawing.Size(72, 16)
        Me.chk台帳ＤＢ登録.TabIndex = 18
        Me.chk台帳ＤＢ登録.Text = "台帳作成"
        Me.chk台帳ＤＢ登録.UseVisualStyleBackColor = True
        Me.chk台帳ＤＢ登録.Visible = False
        '
        'chkテキスト取込
        '
        Me.chkテキスト取込.AutoSize = True
        Me.chkテキスト取込.Checked = True
        Me.chkテキスト取込.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkテキスト取込.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkテキスト取込.Location = New System.Drawing.Point(886, 571)
        Me.chkテキスト取込.Name = "chkテキスト取込"
        Me.chkテキスト取込.Size = New System.Drawing.Size(60, 16)
        Me.chkテキスト取込.TabIndex = 17
        Me.chkテキスト取込.Text = "仮登録"
        Me.chkテキスト取込.UseVisualStyleBackColor = True
        Me.chkテキスト取込.Visible = False
        '
        'chk異常データ表示
        '
        Me.chk異常データ表示.AutoSize = True
        Me.chk異常データ表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk異常データ表示.Location = New System.Drawing.Point(886, 375)
        Me.chk異常データ表示.Name = "chk異常データ表示"
        Me.chk異常データ表示.Size = New System.Drawing.Size(105, 16)
        Me.chk異常データ表示.TabIndex = 13
        Me.chk異常データ表示.Text = "異常データ表示"
        Me.chk異常データ表示.UseVisualStyleBackColor = True
        '
        'cmd参照
        '
        Me.cmd参照.BackColor = System.Drawing.Color.White
        Me.cmd参照.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.cmd参照.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd参照.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd参照.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd参照.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd参照.Image = My.Resources.Resources.ファイル
        Me.cmd参照.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd参照.Location = New System.Drawing.Point(668, 24)
        Me.cmd参照.Name = "cmd参照"
        Me.cmd参照.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd参照.Size = New System.Drawing.Size(89, 32)
        Me.cmd参照.TabIndex = 1
        Me.cmd参照.Text = "     参照"
        Me.cmd参照.UseVisualStyleBackColor = False
        '
        'cmd取り込み
        '
        Me.cmd取り込み.BackColor = System.Drawing.Color.White
        Me.cmd取り込み.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd取り込み.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd取り込み.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd取り込み.Enabled = False
        Me.cmd取り込み.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd取り込み.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd取り込み.Image = My.Resources.Resources.取り込み
        Me.cmd取り込み.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd取り込み.Location = New System.Drawing.Point(877, 506)
        Me.cmd取り込み.Name = "cmd取り込み"
        Me.cmd取り込み.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd取り込み.Size = New System.Drawing.Size(108, 44)
        Me.cmd取り込み.TabIndex = 16
        Me.cmd取り込み.Text = "取り込み"
        Me.cmd取り込み.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd取り込み.UseVisualStyleBackColor = False
        '
        'cmd試食
        '
        Me.cmd試食.BackColor = System.Drawing.Color.White
        Me.cmd試食.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd試食.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd試食.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd試食.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd試食.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd試食.Image = My.Resources.Resources.試食
        Me.cmd試食.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd試食.Location = New System.Drawing.Point(876, 408)
        Me.cmd試食.Name = "cmd試食"
        Me.cmd試食.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd試食.Size = New System.Drawing.Size(108, 44)
        Me.cmd試食.TabIndex = 14
        Me.cmd試食.Text = "      試食"
        Me.cmd試食.UseVisualStyleBackColor = False
        '
        'cmd設定更新
        '
        Me.cmd設定更新.BackColor = System.Drawing.Color.White
        Me.cmd設定更新.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd設定更新.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd設定更新.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd設定更新.Enabled = False
        Me.cmd設定更新.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd設定更新.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd設定更新.Image = My.Resources.Resources.ＦＤ
        Me.cmd設定更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd設定更新.Location = New System.Drawing.Point(877, 169)
        Me.cmd設定更新.Name = "cmd設定更新"
        Me.cmd設定更新.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd設定更新.Size = New System.Drawing.Size(108, 44)
        Me.cmd設定更新.TabIndex = 9
        Me.cmd設定更新.Text = "設定更新"
        Me.cmd設定更新.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd設定更新.UseVisualStyleBackColor = False
        '
        'cmd戻る
        '
        Me.cmd戻る.BackColor = System.Drawing.Color.White
        Me.cmd戻る.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.cmd戻る.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd戻る.CausesValidation = False
        Me.cmd戻る.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd戻る.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmd戻る.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd戻る.Image = My.Resources.Resources.戻る小
        Me.cmd戻る.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd戻る.Location = New System.Drawing.Point(876, 615)
        Me.cmd戻る.Name = "cmd戻る"
        Me.cmd戻る.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd戻る.Size = New System.Drawing.Size(108, 44)
        Me.cmd戻る.TabIndex = 19
        Me.cmd戻る.Text = "  戻る"
        Me.cmd戻る.UseVisualStyleBackColor = False
        '
        'chk住所１分割
        '
        Me.chk住所１分割.AutoSize = True
        Me.chk住所１分割.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!)
        Me.chk住所１分割.Location = New System.Drawing.Point(668, 126)
        Me.chk住所１分割.Name = "chk住所１分割"
        Me.chk住所１分割.Size = New System.Drawing.Size(121, 20)
        Me.chk住所１分割.TabIndex = 7
        Me.chk住所１分割.Text = "住所１を分割 "
        Me.chk住所１分割.UseVisualStyleBackColor = True
        '
        'chk登録済みデータ削除
        '
        Me.chk登録済みデータ削除.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.chk登録済みデータ削除.AutoSize = True
        Me.chk登録済みデータ削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk登録済みデータ削除.Location = New System.Drawing.Point(886, 479)
        Me.chk登録済みデータ削除.Name = "chk登録済みデータ削除"
        Me.chk登録済みデータ削除.Size = New System.Drawing.Size(32, 16)
        Me.chk登録済みデータ削除.TabIndex = 156
        Me.chk登録済みデータ削除.Text = "　"
        Me.chk登録済みデータ削除.UseVisualStyleBackColor = True
        Me.chk登録済みデータ削除.Visible = False
        '
        'lbl登録済みデータ削除
        '
        Me.lbl登録済みデータ削除.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl登録済みデータ削除.Location = New System.Drawing.Point(905, 475)
        Me.lbl登録済みデータ削除.Name = "lbl登録済みデータ削除"
        Me.lbl登録済みデータ削除.Size = New System.Drawing.Size(86, 28)
        Me.lbl登録済みデータ削除.TabIndex = 15
        Me.lbl登録済みデータ削除.Text = "登録済みデータ削除"
        Me.lbl登録済みデータ削除.Visible = False
        '
        'txtMemo
        '
        Me.txtMemo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemo.Location = New System.Drawing.Point(168, 136)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(480, 23)
        Me.txtMemo.TabIndex = 5
        Me.txtMemo.Visible = False
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo.ForeColor = System.Drawing.Color.Black
        Me.lblMemo.Location = New System.Drawing.Point(95, 139)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(66, 16)
        Me.lblMemo.TabIndex = 159
        Me.lblMemo.Text = "メモ情報"
        Me.lblMemo.Visible = False
        '
        'frmホストデータ取り込み
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(997, 673)
        Me.Controls.Add(Me.txtMemo)
        Me.Controls.Add(Me.lblMemo)
        Me.Controls.Add(Me.lbl登録済みデータ削除)
        Me.Controls.Add(Me.chk登録済みデータ削除)
        Me.Controls.Add(Me.chk住所１分割)
        Me.Controls.Add(Me.chk異常データ表示)
        Me.Controls.Add(Me.chkテキスト取込)
        Me.Controls.Add(Me.chk台帳ＤＢ登録)
        Me.Controls.Add(Me.chk正常データ表示)
        Me.Controls.Add(Me.lbl先頭でソート)
        Me.Controls.Add(Me.elt設定)
        Me.Controls.Add(Me.cmd参照)
        Me.Controls.Add(Me.lbl説明)
        Me.Controls.Add(Me.grp文字コード)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grpファイル形式)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grp改行有無)
        Me.Controls.Add(Me.chk日付エラー修正)
        Me.Controls.Add(Me.txt取り込み行数)
        Me.Controls.Add(Me.txt取り込み開始行)
        Me.Controls.Add(Me.cmd取り込み)
        Me.Controls.Add(Me.cmd試食)
        Me.Controls.Add(Me.cmd設定更新)
        Me.Controls.Add(Me.txtデータファイル)
        Me.Controls.Add(Me.cmd戻る)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmホストデータ取り込み"
        Me.Text = "ホストデータ取り込み"
        Me.grp文字コード.ResumeLayout(False)
        Me.grp文字コード.PerformLayout()
        Me.grpファイル形式.ResumeLayout(False)
        Me.grpファイル形式.PerformLayout()
        Me.grp改行有無.ResumeLayout(False)
        Me.grp改行有無.PerformLayout()
        CType(Me.elt設定, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cmd戻る As System.Windows.Forms.Button
    Friend WithEvents elt設定 As GrapeCity.Win.ElTabelle.Sheet
    Friend WithEvents txtデータファイル As System.Windows.Forms.TextBox
    Public WithEvents cmd設定更新 As System.Windows.Forms.Button
    Public WithEvents cmd試食 As System.Windows.Forms.Button
    Public WithEvents cmd取り込み As System.Windows.Forms.Button
    Friend WithEvents txt取り込み開始行 As System.Windows.Forms.TextBox
    Friend WithEvents txt取り込み行数 As System.Windows.Forms.TextBox
    Friend WithEvents txt文字数 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk日付エラー修正 As System.Windows.Forms.CheckBox
    Friend WithEvents opt改行_あり As System.Windows.Forms.RadioButton
    Friend WithEvents opt改行_なし As System.Windows.Forms.RadioButton
    Friend WithEvents grp改行有無 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optファイル形式_ＣＳＶ As System.Windows.Forms.RadioButton
    Friend WithEvents optファイル形式_固定長 As System.Windows.Forms.RadioButton
    Friend WithEvents grpファイル形式 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents opt文字コード_SJis As System.Windows.Forms.RadioButton
    Friend WithEvents opt文字コード_Uni As System.Windows.Forms.RadioButton
    Friend WithEvents opt文字コード_UniBE As System.Windows.Forms.RadioButton
    Friend WithEvents opt文字コード_UTF As System.Windows.Forms.RadioButton
    Friend WithEvents grp文字コード As System.Windows.Forms.GroupBox
    Friend WithEvents lbl説明 As System.Windows.Forms.Label
    Friend WithEvents lbl先頭でソート As System.Windows.Forms.Label
    Friend WithEvents chk正常データ表示 As System.Windows.Forms.CheckBox
    Friend WithEvents chk台帳ＤＢ登録 As System.Windows.Forms.CheckBox
    Friend WithEvents chkテキスト取込 As System.Windows.Forms.CheckBox
    Friend WithEvents chk異常データ表示 As System.Windows.Forms.CheckBox
    Friend WithEvents chk住所１分割 As System.Windows.Forms.CheckBox
    Friend WithEvents chk登録済みデータ削除 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl登録済みデータ削除 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As TextBox
    Friend WithEvents lblMemo As Label
    Public WithEvents cmd参照 As System.Windows.Forms.Button
End Class
