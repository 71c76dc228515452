<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm履歴情報
    Inherits EturanKanri.frm受付系画面ベース

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlPerson = New System.Windows.Forms.Panel
        Me.txtAddressCode = New System.Windows.Forms.TextBox
        Me.lblH_AddressCode = New EturanKanri.LabelNoClear
        Me.txtPersonNo = New EturanKanri.TextBoxNumber
        Me.txtPersonBD = New EturanKanri.TextBoxDate
        Me.lblH_PersonName = New EturanKanri.LabelNoClear
        Me.btnPersonBD = New EturanKanri.ButtonCalendar
        Me.btnSearch = New System.Windows.Forms.Button
        Me.lblH_PersonNo = New EturanKanri.LabelNoClear
        Me.txtPersonNameKana = New EturanKanri.TextBoxKana
        Me.lblH_PersonNameKana = New EturanKanri.LabelNoClear
        Me.txtPersonName = New System.Windows.Forms.TextBox
        Me.txtBarcode = New EturanKanri.TextBoxNumber
        Me.lblH_Barcode = New System.Windows.Forms.Label
        Me.pnlKind = New System.Windows.Forms.Panel
        Me.rdoKind2 = New System.Windows.Forms.RadioButton
        Me.rdoKind4 = New System.Windows.Forms.RadioButton
        Me.rdoKind3 = New System.Windows.Forms.RadioButton
        Me.rdoKind1 = New System.Windows.Forms.RadioButton
        Me.rdoKind0 = New System.Windows.Forms.RadioButton
        Me.pnlBarcode = New System.Windows.Forms.Panel
        Me.lblH_SikyuNo = New System.Windows.Forms.Label
        Me.txtSikyuNo = New EturanKanri.TextBoxNumber
        Me.dgvHistory = New System.Windows.Forms.DataGridView
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnExcel = New System.Windows.Forms.Button
        Me.pnlPerson.SuspendLayout()
        Me.pnlKind.SuspendLayout()
        Me.pnlBarcode.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPerson
        '
        Me.pnlPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPerson.Controls.Add(Me.txtAddressCode)
        Me.pnlPerson.Controls.Add(Me.lblH_AddressCode)
        Me.pnlPerson.Controls.Add(Me.txtPersonNo)
        Me.pnlPerson.Controls.Add(Me.txtPersonBD)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonName)
        Me.pnlPerson.Controls.Add(Me.btnPersonBD)
        Me.pnlPerson.Controls.Add(Me.btnSearch)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonNo)
        Me.pnlPerson.Controls.Add(Me.txtPersonNameKana)
        Me.pnlPerson.Controls.Add(Me.lblH_PersonNameKana)
        Me.pnlPerson.Controls.Add(Me.txtPersonName)
        Me.pnlPerson.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlPerson.Location = New System.Drawing.Point(300, 13)
        Me.pnlPerson.Name = "pnlPerson"
        Me.pnlPerson.Size = New System.Drawing.Size(665, 157)
        Me.pnlPerson.TabIndex = 2
        '
        'txtAddressCode
        '
        Me.txtAddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtAddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAddressCode.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressCode.Location = New System.Drawing.Point(426, 115)
        Me.txtAddressCode.MaxLength = 30
        Me.txtAddressCode.Name = "txtAddressCode"
        Me.txtAddressCode.Size = New System.Drawing.Size(119, 26)
        Me.txtAddressCode.TabIndex = 5
        Me.txtAddressCode.Text = "01234567"
        Me.txtAddressCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAddressCode.WordWrap = False
        '
        'lblH_AddressCode
        '
        Me.lblH_AddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddressCode.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblH_AddressCode.ForeColor = System.Drawing.Color.White
        Me.lblH_AddressCode.Location = New System.Drawing.Point(331, 115)
        Me.lblH_AddressCode.Name = "lblH_AddressCode"
        Me.lblH_AddressCode.Size = New System.Drawing.Size(97, 26)
        Me.lblH_AddressCode.TabIndex = 282
        Me.lblH_AddressCode.Text = "住所コード"
        Me.lblH_AddressCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNo
        '
        Me.txtPersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPersonNo.Location = New System.Drawing.Point(111, 15)
        Me.txtPersonNo.MaxLength = 20
        Me.txtPersonNo.Name = "txtPersonNo"
        Me.txtPersonNo.Size = New System.Drawing.Size(150, 26)
        Me.txtPersonNo.TabIndex = 0
        Me.txtPersonNo.Text = "1234567890"
        Me.txtPersonNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPersonNo.WordWrap = False
        '
        'txtPersonBD
        '
        Me.txtPersonBD.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonBD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonBD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPersonBD.Location = New System.Drawing.Point(141, 115)
        Me.txtPersonBD.MaxLength = 20
        Me.txtPersonBD.Name = "txtPersonBD"
        Me.txtPersonBD.Size = New System.Drawing.Size(180, 26)
        Me.txtPersonBD.TabIndex = 4
        Me.txtPersonBD.Text = "昭和20年12月31日"
        Me.txtPersonBD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPersonBD.WordWrap = False
        '
        'lblH_PersonName
        '
        Me.lblH_PersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonName.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonName.Location = New System.Drawing.Point(15, 79)
        Me.lblH_PersonName.Name = "lblH_PersonName"
        Me.lblH_PersonName.Size = New System.Drawing.Size(97, 26)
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
        Me.btnPersonBD.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPersonBD.Image = My.Resources.Resources.カレンダー小
        Me.btnPersonBD.Location = New System.Drawing.Point(15, 115)
        Me.btnPersonBD.Name = "btnPersonBD"
        Me.btnPersonBD.Size = New System.Drawing.Size(120, 30)
        Me.btnPersonBD.TabIndex = 3
        Me.btnPersonBD.Tag = ""
        Me.btnPersonBD.Text = " 生年月日"
        Me.btnPersonBD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPersonBD.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.White
        Me.btnSearch.BackgroundImage = My.Resources.Resources.臨時画面検索ボタン
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btnSearch.Image = My.Resources.Resources.検索小
        Me.btnSearch.Location = New System.Drawing.Point(561, 86)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(90, 55)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'lblH_PersonNo
        '
        Me.lblH_PersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonNo.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonNo.Location = New System.Drawing.Point(15, 15)
        Me.lblH_PersonNo.Name = "lblH_PersonNo"
        Me.lblH_PersonNo.Size = New System.Drawing.Size(97, 26)
        Me.lblH_PersonNo.TabIndex = 266
        Me.lblH_PersonNo.Text = "個人番号"
        Me.lblH_PersonNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNameKana
        '
        Me.txtPersonNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtPersonNameKana.Location = New System.Drawing.Point(111, 50)
        Me.txtPersonNameKana.MaxLength = 100
        Me.txtPersonNameKana.Name = "txtPersonNameKana"
        Me.txtPersonNameKana.Size = New System.Drawing.Size(434, 26)
        Me.txtPersonNameKana.TabIndex = 1
        Me.txtPersonNameKana.Text = "ﾔﾏﾀﾞ　ﾀﾛｳ"
        Me.txtPersonNameKana.WordWrap = False
        '
        'lblH_PersonNameKana
        '
        Me.lblH_PersonNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonNameKana.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblH_PersonNameKana.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonNameKana.Location = New System.Drawing.Point(15, 50)
        Me.lblH_PersonNameKana.Name = "lblH_PersonNameKana"
        Me.lblH_PersonNameKana.Size = New System.Drawing.Size(97, 26)
        Me.lblH_PersonNameKana.TabIndex = 273
        Me.lblH_PersonNameKana.Text = "カナ氏名"
        Me.lblH_PersonNameKana.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonName
        '
        Me.txtPersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonName.Location = New System.Drawing.Point(111, 79)
        Me.txtPersonName.MaxLength = 100
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(434, 26)
        Me.txtPersonName.TabIndex = 2
        Me.txtPersonName.Text = "山田　太郎"
        Me.txtPersonName.WordWrap = False
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBarcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBarcode.Location = New System.Drawing.Point(92, 4)
        Me.txtBarcode.MaxLength = 16
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(185, 28)
        Me.txtBarcode.TabIndex = 0
        Me.txtBarcode.Text = "1234567890123456"
        '
        'lblH_Barcode
        '
        Me.lblH_Barcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Barcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Barcode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Barcode.ForeColor = System.Drawing.Color.White
        Me.lblH_Barcode.Location = New System.Drawing.Point(12, 4)
        Me.lblH_Barcode.Name = "lblH_Barcode"
        Me.lblH_Barcode.Size = New System.Drawing.Size(81, 28)
        Me.lblH_Barcode.TabIndex = 278
        Me.lblH_Barcode.Text = "バーコード"
        Me.lblH_Barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlKind
        '
        Me.pnlKind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKind.Controls.Add(Me.rdoKind2)
        Me.pnlKind.Controls.Add(Me.rdoKind4)
        Me.pnlKind.Controls.Add(Me.rdoKind3)
        Me.pnlKind.Controls.Add(Me.rdoKind1)
        Me.pnlKind.Controls.Add(Me.rdoKind0)
        Me.pnlKind.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.pnlKind.Location = New System.Drawing.Point(12, 86)
        Me.pnlKind.Name = "pnlKind"
        Me.pnlKind.Size = New System.Drawing.Size(282, 84)
        Me.pnlKind.TabIndex = 1
        '
        'rdoKind2
        '
        Me.rdoKind2.AutoSize = True
        Me.rdoKind2.BackColor = System.Drawing.Color.Transparent
        Me.rdoKind2.Location = New System.Drawing.Point(10, 54)
        Me.rdoKind2.Name = "rdoKind2"
        Me.rdoKind2.Size = New System.Drawing.Size(141, 23)
        Me.rdoKind2.TabIndex = 2
        Me.rdoKind2.TabStop = True
        Me.rdoKind2.Tag = "2"
        Me.rdoKind2.Text = "返金口座情報"
        Me.rdoKind2.UseVisualStyleBackColor = False
        '
        'rdoKind4
        '
        Me.rdoKind4.AutoSize = True
        Me.rdoKind4.BackColor = System.Drawing.Color.Transparent
        Me.rdoKind4.Location = New System.Drawing.Point(163, 30)
        Me.rdoKind4.Name = "rdoKind4"
        Me.rdoKind4.Size = New System.Drawing.Size(92, 23)
        Me.rdoKind4.TabIndex = 4
        Me.rdoKind4.TabStop = True
        Me.rdoKind4.Tag = "4"
        Me.rdoKind4.Text = "メモ情報"
        Me.rdoKind4.UseVisualStyleBackColor = False
        '
        'rdoKind3
        '
        Me.rdoKind3.AutoSize = True
        Me.rdoKind3.BackColor = System.Drawing.Color.Transparent
        Me.rdoKind3.Location = New System.Drawing.Point(163, 6)
        Me.rdoKind3.Name = "rdoKind3"
        Me.rdoKind3.Size = New System.Drawing.Size(103, 23)
        Me.rdoKind3.TabIndex = 3
        Me.rdoKind3.TabStop = True
        Me.rdoKind3.Tag = "3"
        Me.rdoKind3.Text = "個人情報"
        Me.rdoKind3.UseVisualStyleBackColor = False
        '
        'rdoKind1
        '
        Me.rdoKind1.AutoSize = True
        Me.rdoKind1.BackColor = System.Drawing.Color.Transparent
        Me.rdoKind1.Location = New System.Drawing.Point(10, 30)
        Me.rdoKind1.Name = "rdoKind1"
        Me.rdoKind1.Size = New System.Drawing.Size(103, 23)
        Me.rdoKind1.TabIndex = 1
        Me.rdoKind1.TabStop = True
        Me.rdoKind1.Tag = "1"
        Me.rdoKind1.Text = "振込情報"
        Me.rdoKind1.UseVisualStyleBackColor = False
        '
        'rdoKind0
        '
        Me.rdoKind0.AutoSize = True
        Me.rdoKind0.BackColor = System.Drawing.Color.Transparent
        Me.rdoKind0.Location = New System.Drawing.Point(10, 6)
        Me.rdoKind0.Name = "rdoKind0"
        Me.rdoKind0.Size = New System.Drawing.Size(103, 23)
        Me.rdoKind0.TabIndex = 0
        Me.rdoKind0.TabStop = True
        Me.rdoKind0.Tag = "0"
        Me.rdoKind0.Text = "給付情報"
        Me.rdoKind0.UseVisualStyleBackColor = False
        '
        'pnlBarcode
        '
        Me.pnlBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBarcode.Controls.Add(Me.lblH_SikyuNo)
        Me.pnlBarcode.Controls.Add(Me.txtSikyuNo)
        Me.pnlBarcode.Controls.Add(Me.lblH_Barcode)
        Me.pnlBarcode.Controls.Add(Me.txtBarcode)
        Me.pnlBarcode.Location = New System.Drawing.Point(12, 12)
        Me.pnlBarcode.Name = "pnlBarcode"
        Me.pnlBarcode.Size = New System.Drawing.Size(282, 69)
        Me.pnlBarcode.TabIndex = 0
        '
        'lblH_SikyuNo
        '
        Me.lblH_SikyuNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_SikyuNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_SikyuNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_SikyuNo.ForeColor = System.Drawing.Color.White
        Me.lblH_SikyuNo.Location = New System.Drawing.Point(12, 35)
        Me.lblH_SikyuNo.Name = "lblH_SikyuNo"
        Me.lblH_SikyuNo.Size = New System.Drawing.Size(81, 28)
        Me.lblH_SikyuNo.TabIndex = 280
        Me.lblH_SikyuNo.Text = "支給番号"
        Me.lblH_SikyuNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSikyuNo
        '
        Me.txtSikyuNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtSikyuNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSikyuNo.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSikyuNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtSikyuNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSikyuNo.Location = New System.Drawing.Point(92, 35)
        Me.txtSikyuNo.MaxLength = 13
        Me.txtSikyuNo.Name = "txtSikyuNo"
        Me.txtSikyuNo.Size = New System.Drawing.Size(185, 28)
        Me.txtSikyuNo.TabIndex = 279
        Me.txtSikyuNo.Text = "1234567890123"
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToResizeRows = False
        Me.dgvHistory.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistory.ColumnHeadersHeight = 28
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHistory.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHistory.GridColor = System.Drawing.Color.Gray
        Me.dgvHistory.Location = New System.Drawing.Point(12, 176)
        Me.dgvHistory.MultiSelect = False
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHistory.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvHistory.RowTemplate.Height = 26
        Me.dgvHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHistory.Size = New System.Drawing.Size(1055, 423)
        Me.dgvHistory.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!)
        Me.btnCancel.Image = My.Resources.Resources.戻る小
        Me.btnCancel.Location = New System.Drawing.Point(977, 607)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnCancel.Size = New System.Drawing.Size(90, 55)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.White
        Me.btnClear.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.CausesValidation = False
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Image = My.Resources.Resources.消しゴム
        Me.btnClear.Location = New System.Drawing.Point(977, 12)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(90, 55)
        Me.btnClear.TabIndex = 3
        Me.btnClear.Text = "条件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリア"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.White
        Me.btnExcel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExcel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(494, 607)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(90, 55)
        Me.btnExcel.TabIndex = 5
        Me.btnExcel.Text = "EXCEL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'frm履歴情報
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1079, 672)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.dgvHistory)
        Me.Controls.Add(Me.pnlBarcode)
        Me.Controls.Add(Me.pnlKind)
        Me.Controls.Add(Me.pnlPerson)
        Me.MinimizeBox = False
        Me.Name = "frm履歴情報"
        Me.Text = "履歴情報参照"
        Me.pnlPerson.ResumeLayout(False)
        Me.pnlPerson.PerformLayout()
        Me.pnlKind.ResumeLayout(False)
        Me.pnlKind.PerformLayout()
        Me.pnlBarcode.ResumeLayout(False)
        Me.pnlBarcode.PerformLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlPerson As System.Windows.Forms.Panel
    Friend WithEvents txtPersonNo As EturanKanri.TextBoxNumber
    Friend WithEvents txtPersonBD As EturanKanri.TextBoxDate
    Friend WithEvents lblH_PersonName As EturanKanri.LabelNoClear
    Friend WithEvents btnPersonBD As EturanKanri.ButtonCalendar
    Friend WithEvents lblH_PersonNo As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonNameKana As EturanKanri.TextBoxKana
    Friend WithEvents lblH_PersonNameKana As EturanKanri.LabelNoClear
    Friend WithEvents txtPersonName As System.Windows.Forms.TextBox
    Friend WithEvents txtBarcode As EturanKanri.TextBoxNumber
    Friend WithEvents lblH_Barcode As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlKind As System.Windows.Forms.Panel
    Friend WithEvents rdoKind3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKind1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKind0 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlBarcode As System.Windows.Forms.Panel
    Friend WithEvents dgvHistory As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rdoKind4 As System.Windows.Forms.RadioButton
    Friend WithEvents txtAddressCode As System.Windows.Forms.TextBox
    Friend WithEvents lblH_AddressCode As EturanKanri.LabelNoClear
    Friend WithEvents rdoKind2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents lblH_SikyuNo As System.Windows.Forms.Label
    Friend WithEvents txtSikyuNo As EturanKanri.TextBoxNumber
End Class
