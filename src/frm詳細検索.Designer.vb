<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm詳細検索
    Inherits EturanKanri.frm受付系画面ベース

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm詳細検索))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlPerson = New System.Windows.Forms.Panel()
        Me.txtFamilyCode = New EturanKanri.TextBoxNumber()
        Me.lblH_FamilyCode = New EturanKanri.LabelNoClear()
        Me.txtAddressCode = New System.Windows.Forms.TextBox()
        Me.lblH_AddressCode = New EturanKanri.LabelNoClear()
        Me.txtPersonNo = New EturanKanri.TextBoxNumber()
        Me.txtPersonBD = New EturanKanri.TextBoxDate()
        Me.lblH_PersonName = New EturanKanri.LabelNoClear()
        Me.btnPersonBD = New EturanKanri.ButtonCalendar()
        Me.lblH_PersonNo = New EturanKanri.LabelNoClear()
        Me.txtPersonNameKana = New EturanKanri.TextBoxKana()
        Me.lblH_PersonNameKana = New EturanKanri.LabelNoClear()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.lblH_ProvideNo = New EturanKanri.LabelNoClear()
        Me.txtProvideNo = New EturanKanri.TextBoxNumber()
        Me.lblH_SendDocNo = New EturanKanri.LabelNoClear()
        Me.txtSendDocNo = New EturanKanri.TextBoxNumber()
        Me.pnlFamily = New System.Windows.Forms.Panel()
        Me.lblMessage_Memo = New EturanKanri.LabelNoClear()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.lblH_Memo = New EturanKanri.LabelNoClear()
        Me.txtBranchNameKana = New EturanKanri.TextBoxKana()
        Me.txtBankNameKana = New EturanKanri.TextBoxKana()
        Me.lblH_BranchName = New EturanKanri.LabelNoClear()
        Me.lblH_BankNameKana = New EturanKanri.LabelNoClear()
        Me.lblCover = New System.Windows.Forms.Label()
        Me.pnlPerson.SuspendLayout
        Me.pnlFamily.SuspendLayout
        Me.SuspendLayout
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(242,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.CausesValidation = false
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.btnCancel.Image = My.Resources.Resources.戻る小
        Me.btnCancel.Location = New System.Drawing.Point(515, 400)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnCancel.Size = New System.Drawing.Size(90, 55)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = false
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(205,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(252,Byte),Integer))
        Me.btnSearch.BackgroundImage = My.Resources.Resources.臨時画面検索ボタン
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(102,Byte),Integer), CType(CType(102,Byte),Integer))
        Me.btnSearch.Image = My.Resources.Resources.検索小
        Me.btnSearch.Location = New System.Drawing.Point(160, 400)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(90, 55)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = false
        '
        'pnlPerson
        '
        Me.pnlPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPerson.Controls.Add(Me.txtFamilyCode)
        Me.pnlPerson.Controls.Add(Me.lblH_FamilyCode)
        Me.pnlPerson.Controls.Add(Me.txtAddressCode)
        Me.pnlPerson.Controls.Add(Me.lblH_AddressCode)
        Me.pnlPerson.Controls.Add(Me.txtPersonNo)
        Me.pnlPerson.Controls.Add(Me.txtPersonBD)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonName)
        Me.pnlPerson.Controls.Add(Me.btnPersonBD)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonNo)
        Me.pnlPerson.Controls.Add(Me.txtPersonNameKana)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonNameKana)
        Me.pnlPerson.Controls.Add(Me.txtPersonName)
        Me.pnlPerson.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.pnlPerson.Location = New System.Drawing.Point(12, 12)
        Me.pnlPerson.Name = "pnlPerson"
        Me.pnlPerson.Size = New System.Drawing.Size(740, 159)
        Me.pnlPerson.TabIndex = 0
        '
        'txtFamilyCode
        '
        Me.txtFamilyCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtFamilyCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFamilyCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtFamilyCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFamilyCode.Location = New System.Drawing.Point(389, 115)
        Me.txtFamilyCode.MaxLength = 20
        Me.txtFamilyCode.Name = "txtFamilyCode"
        Me.txtFamilyCode.Size = New System.Drawing.Size(120, 26)
        Me.txtFamilyCode.TabIndex = 6
        Me.txtFamilyCode.Text = "1234567890"
        Me.txtFamilyCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFamilyCode.WordWrap = false
        '
        'lblH_FamilyCode
        '
        Me.lblH_FamilyCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_FamilyCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_FamilyCode.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_FamilyCode.ForeColor = System.Drawing.Color.White
        Me.lblH_FamilyCode.Location = New System.Drawing.Point(279, 115)
        Me.lblH_FamilyCode.Name = "lblH_FamilyCode"
        Me.lblH_FamilyCode.Size = New System.Drawing.Size(110, 26)
        Me.lblH_FamilyCode.TabIndex = 282
        Me.lblH_FamilyCode.Text = "世帯コード"
        Me.lblH_FamilyCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAddressCode
        '
        Me.txtAddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtAddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtAddressCode.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressCode.Location = New System.Drawing.Point(124, 115)
        Me.txtAddressCode.MaxLength = 30
        Me.txtAddressCode.Name = "txtAddressCode"
        Me.txtAddressCode.Size = New System.Drawing.Size(110, 26)
        Me.txtAddressCode.TabIndex = 5
        Me.txtAddressCode.Text = "01234567"
        Me.txtAddressCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAddressCode.WordWrap = false
        '
        'lblH_AddressCode
        '
        Me.lblH_AddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_AddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddressCode.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_AddressCode.ForeColor = System.Drawing.Color.White
        Me.lblH_AddressCode.Location = New System.Drawing.Point(15, 115)
        Me.lblH_AddressCode.Name = "lblH_AddressCode"
        Me.lblH_AddressCode.Size = New System.Drawing.Size(110, 26)
        Me.lblH_AddressCode.TabIndex = 280
        Me.lblH_AddressCode.Text = "住所コード"
        Me.lblH_AddressCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNo
        '
        Me.txtPersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtPersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtPersonNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPersonNo.Location = New System.Drawing.Point(124, 14)
        Me.txtPersonNo.MaxLength = 20
        Me.txtPersonNo.Name = "txtPersonNo"
        Me.txtPersonNo.Size = New System.Drawing.Size(120, 26)
        Me.txtPersonNo.TabIndex = 0
        Me.txtPersonNo.Text = "1234567890"
        Me.txtPersonNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPersonNo.WordWrap = false
        '
        'txtPersonBD
        '
        Me.txtPersonBD.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtPersonBD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtPersonBD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPersonBD.Location = New System.Drawing.Point(544, 79)
        Me.txtPersonBD.MaxLength = 20
        Me.txtPersonBD.Name = "txtPersonBD"
        Me.txtPersonBD.Size = New System.Drawing.Size(180, 26)
        Me.txtPersonBD.TabIndex = 4
        Me.txtPersonBD.Text = "昭和20年12月31日"
        Me.txtPersonBD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPersonBD.WordWrap = false
        '
        'lblH_PersonName
        '
        Me.lblH_PersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_PersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonName.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonName.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonName.Location = New System.Drawing.Point(15, 79)
        Me.lblH_PersonName.Name = "lblH_PersonName"
        Me.lblH_PersonName.Size = New System.Drawing.Size(110, 26)
        Me.lblH_PersonName.TabIndex = 275
        Me.lblH_PersonName.Text = "漢字氏名"
        Me.lblH_PersonName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPersonBD
        '
        Me.btnPersonBD.BackColor = System.Drawing.Color.White
        Me.btnPersonBD.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnPersonBD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPersonBD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPersonBD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPersonBD.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.btnPersonBD.Image = My.Resources.Resources.カレンダー小
        Me.btnPersonBD.Location = New System.Drawing.Point(418, 76)
        Me.btnPersonBD.Name = "btnPersonBD"
        Me.btnPersonBD.Size = New System.Drawing.Size(120, 30)
        Me.btnPersonBD.TabIndex = 3
        Me.btnPersonBD.Tag = ""
        Me.btnPersonBD.Text = " 生年月日"
        Me.btnPersonBD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPersonBD.UseVisualStyleBackColor = false
        '
        'lblH_PersonNo
        '
        Me.lblH_PersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_PersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonNo.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonNo.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonNo.Location = New System.Drawing.Point(15, 14)
        Me.lblH_PersonNo.Name = "lblH_PersonNo"
        Me.lblH_PersonNo.Size = New System.Drawing.Size(110, 26)
        Me.lblH_PersonNo.TabIndex = 266
        Me.lblH_PersonNo.Text = "宛名番号"
        Me.lblH_PersonNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNameKana
        '
        Me.txtPersonNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtPersonNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtPersonNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtPersonNameKana.Location = New System.Drawing.Point(124, 50)
        Me.txtPersonNameKana.MaxLength = 100
        Me.txtPersonNameKana.Name = "txtPersonNameKana"
        Me.txtPersonNameKana.Size = New System.Drawing.Size(280, 26)
        Me.txtPersonNameKana.TabIndex = 1
        Me.txtPersonNameKana.Text = "ﾔﾏﾀﾞ　ﾀﾛｳ"
        Me.txtPersonNameKana.WordWrap = false
        '
        'lblH_PersonNameKana
        '
        Me.lblH_PersonNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_PersonNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonNameKana.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonNameKana.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonNameKana.Location = New System.Drawing.Point(15, 50)
        Me.lblH_PersonNameKana.Name = "lblH_PersonNameKana"
        Me.lblH_PersonNameKana.Size = New System.Drawing.Size(110, 26)
        Me.lblH_PersonNameKana.TabIndex = 273
        Me.lblH_PersonNameKana.Text = "カナ氏名"
        Me.lblH_PersonNameKana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonName
        '
        Me.txtPersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtPersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtPersonName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonName.Location = New System.Drawing.Point(124, 79)
        Me.txtPersonName.MaxLength = 100
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(280, 26)
        Me.txtPersonName.TabIndex = 2
        Me.txtPersonName.Text = "山田　太郎"
        Me.txtPersonName.WordWrap = false
        '
        'lblH_ProvideNo
        '
        Me.lblH_ProvideNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_ProvideNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_ProvideNo.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_ProvideNo.ForeColor = System.Drawing.Color.White
        Me.lblH_ProvideNo.Location = New System.Drawing.Point(15, 12)
        Me.lblH_ProvideNo.Name = "lblH_ProvideNo"
        Me.lblH_ProvideNo.Size = New System.Drawing.Size(110, 26)
        Me.lblH_ProvideNo.TabIndex = 274
        Me.lblH_ProvideNo.Text = "支給番号"
        Me.lblH_ProvideNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProvideNo
        '
        Me.txtProvideNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtProvideNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProvideNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtProvideNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtProvideNo.Location = New System.Drawing.Point(124, 12)
        Me.txtProvideNo.MaxLength = 20
        Me.txtProvideNo.Name = "txtProvideNo"
        Me.txtProvideNo.Size = New System.Drawing.Size(149, 26)
        Me.txtProvideNo.TabIndex = 0
        Me.txtProvideNo.Text = "1234567890"
        Me.txtProvideNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtProvideNo.WordWrap = false
        '
        'lblH_SendDocNo
        '
        Me.lblH_SendDocNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_SendDocNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_SendDocNo.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_SendDocNo.ForeColor = System.Drawing.Color.White
        Me.lblH_SendDocNo.Location = New System.Drawing.Point(293, 12)
        Me.lblH_SendDocNo.Name = "lblH_SendDocNo"
        Me.lblH_SendDocNo.Size = New System.Drawing.Size(149, 26)
        Me.lblH_SendDocNo.TabIndex = 278
        Me.lblH_SendDocNo.Text = "申請書送付番号"
        Me.lblH_SendDocNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSendDocNo
        '
        Me.txtSendDocNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtSendDocNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSendDocNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtSendDocNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSendDocNo.Location = New System.Drawing.Point(441, 12)
        Me.txtSendDocNo.MaxLength = 20
        Me.txtSendDocNo.Name = "txtSendDocNo"
        Me.txtSendDocNo.Size = New System.Drawing.Size(149, 26)
        Me.txtSendDocNo.TabIndex = 1
        Me.txtSendDocNo.Text = "1234567890"
        Me.txtSendDocNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSendDocNo.WordWrap = false
        '
        'pnlFamily
        '
        Me.pnlFamily.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFamily.Controls.Add(Me.lblMessage_Memo)
        Me.pnlFamily.Controls.Add(Me.txtMemo)
        Me.pnlFamily.Controls.Add(Me.lblH_Memo)
        Me.pnlFamily.Controls.Add(Me.txtBranchNameKana)
        Me.pnlFamily.Controls.Add(Me.txtBankNameKana)
        Me.pnlFamily.Controls.Add(Me.lblH_BranchName)
        Me.pnlFamily.Controls.Add(Me.lblH_BankNameKana)
        Me.pnlFamily.Controls.Add(Me.txtSendDocNo)
        Me.pnlFamily.Controls.Add(Me.txtProvideNo)
        Me.pnlFamily.Controls.Add(Me.lblH_SendDocNo)
        Me.pnlFamily.Controls.Add(Me.lblH_ProvideNo)
        Me.pnlFamily.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.pnlFamily.Location = New System.Drawing.Point(12, 177)
        Me.pnlFamily.Name = "pnlFamily"
        Me.pnlFamily.Size = New System.Drawing.Size(740, 200)
        Me.pnlFamily.TabIndex = 1
        '
        'lblMessage_Memo
        '
        Me.lblMessage_Memo.AutoSize = true
        Me.lblMessage_Memo.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage_Memo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblMessage_Memo.Location = New System.Drawing.Point(124, 167)
        Me.lblMessage_Memo.Name = "lblMessage_Memo"
        Me.lblMessage_Memo.Size = New System.Drawing.Size(437, 15)
        Me.lblMessage_Memo.TabIndex = 290
        Me.lblMessage_Memo.Text = "※空白を挟んで2つ以上の単語を入力すると検索結果が絞り込まれます。"
        '
        'txtMemo
        '
        Me.txtMemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtMemo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMemo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo.Location = New System.Drawing.Point(124, 139)
        Me.txtMemo.MaxLength = 100
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(600, 26)
        Me.txtMemo.TabIndex = 4
        Me.txtMemo.Text = "メモ　メモ"
        Me.txtMemo.WordWrap = false
        '
        'lblH_Memo
        '
        Me.lblH_Memo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_Memo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Memo.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_Memo.ForeColor = System.Drawing.Color.White
        Me.lblH_Memo.Location = New System.Drawing.Point(15, 139)
        Me.lblH_Memo.Name = "lblH_Memo"
        Me.lblH_Memo.Size = New System.Drawing.Size(110, 26)
        Me.lblH_Memo.TabIndex = 289
        Me.lblH_Memo.Text = "支給メモ"
        Me.lblH_Memo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBranchNameKana
        '
        Me.txtBranchNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtBranchNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchNameKana.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtBranchNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtBranchNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBranchNameKana.Location = New System.Drawing.Point(124, 91)
        Me.txtBranchNameKana.MaxLength = 100
        Me.txtBranchNameKana.Name = "txtBranchNameKana"
        Me.txtBranchNameKana.Size = New System.Drawing.Size(300, 26)
        Me.txtBranchNameKana.TabIndex = 3
        Me.txtBranchNameKana.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿ"
        '
        'txtBankNameKana
        '
        Me.txtBankNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.txtBankNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankNameKana.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtBankNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11,Byte),Integer), CType(CType(35,Byte),Integer), CType(CType(69,Byte),Integer))
        Me.txtBankNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBankNameKana.Location = New System.Drawing.Point(124, 59)
        Me.txtBankNameKana.MaxLength = 100
        Me.txtBankNameKana.Name = "txtBankNameKana"
        Me.txtBankNameKana.Size = New System.Drawing.Size(300, 26)
        Me.txtBankNameKana.TabIndex = 2
        Me.txtBankNameKana.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿ"
        '
        'lblH_BranchName
        '
        Me.lblH_BranchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_BranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BranchName.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_BranchName.ForeColor = System.Drawing.Color.White
        Me.lblH_BranchName.Location = New System.Drawing.Point(15, 91)
        Me.lblH_BranchName.Name = "lblH_BranchName"
        Me.lblH_BranchName.Size = New System.Drawing.Size(110, 26)
        Me.lblH_BranchName.TabIndex = 288
        Me.lblH_BranchName.Text = "支店名(カナ)"
        Me.lblH_BranchName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_BankNameKana
        '
        Me.lblH_BankNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(36,Byte),Integer), CType(CType(85,Byte),Integer), CType(CType(157,Byte),Integer))
        Me.lblH_BankNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BankNameKana.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Bold)
        Me.lblH_BankNameKana.ForeColor = System.Drawing.Color.White
        Me.lblH_BankNameKana.Location = New System.Drawing.Point(15, 59)
        Me.lblH_BankNameKana.Name = "lblH_BankNameKana"
        Me.lblH_BankNameKana.Size = New System.Drawing.Size(110, 26)
        Me.lblH_BankNameKana.TabIndex = 287
        Me.lblH_BankNameKana.Text = "銀行名(カナ)"
        Me.lblH_BankNameKana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCover
        '
        Me.lblCover.BackColor = System.Drawing.Color.White
        Me.lblCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCover.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblCover.ForeColor = System.Drawing.Color.DimGray
        Me.lblCover.Location = New System.Drawing.Point(182, 111)
        Me.lblCover.Name = "lblCover"
        Me.lblCover.Size = New System.Drawing.Size(400, 250)
        Me.lblCover.TabIndex = 170
        Me.lblCover.Text = "しばらくお待ちください"
        Me.lblCover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCover.Visible = false
        '
        'frm詳細検索
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(764, 472)
        Me.Controls.Add(Me.pnlFamily)
        Me.Controls.Add(Me.pnlPerson)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblCover)
        Me.MinimizeBox = false
        Me.Name = "frm詳細検索"
        Me.ShowInTaskbar = false
        Me.Text = "詳細検索"
        Me.pnlPerson.ResumeLayout(false)
        Me.pnlPerson.PerformLayout
        Me.pnlFamily.ResumeLayout(false)
        Me.pnlFamily.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlPerson As System.Windows.Forms.Panel
    Friend WithEvents lblH_ProvideNo As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonNo As EturanKanri.TextBoxNumber
    Friend WithEvents txtProvideNo As EturanKanri.TextBoxNumber
    Friend WithEvents txtPersonBD As EturanKanri.TextBoxDate
    Friend WithEvents lblH_PersonName As EturanKanri.LabelNoClear
    Friend WithEvents btnPersonBD As EturanKanri.ButtonCalendar
    Friend WithEvents lblH_PersonNo As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonNameKana As EturanKanri.TextBoxKana
    Friend WithEvents lblH_PersonNameKana As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonName As System.Windows.Forms.TextBox
    Friend WithEvents lblH_SendDocNo As EturanKanri.LabelNoClear
    Friend WithEvents txtSendDocNo As EturanKanri.TextBoxNumber
    Friend WithEvents lblH_AddressCode As EturanKanri.LabelNoClear
    Friend WithEvents txtAddressCode As System.Windows.Forms.TextBox
    Friend WithEvents pnlFamily As System.Windows.Forms.Panel
    Friend WithEvents txtFamilyCode As EturanKanri.TextBoxNumber
    Friend WithEvents lblH_FamilyCode As EturanKanri.LabelNoClear
    Friend WithEvents lblH_BankNameKana As EturanKanri.LabelNoClear
    Friend WithEvents lblH_BranchName As EturanKanri.LabelNoClear
    Friend WithEvents txtBankNameKana As EturanKanri.TextBoxKana
    Friend WithEvents txtBranchNameKana As EturanKanri.TextBoxKana
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents lblH_Memo As EturanKanri.LabelNoClear
    Friend WithEvents lblMessage_Memo As EturanKanri.LabelNoClear
    Friend WithEvents lblCover As System.Windows.Forms.Label
End Class
