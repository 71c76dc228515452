Partial Class frm給付情報個別修正
    Inherits EturanKanri.frm受付系画面ベース

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        dataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        dataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        dataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        dataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        dataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.pnlLogo2 = New System.Windows.Forms.Panel()
        Me.pnlLogo0 = New System.Windows.Forms.Panel()
        Me.txtSendDocNo = New EturanKanri.TextBoxNumber()
        Me.lblH_SendDocNo = New EturanKanri.LabelNoClear()
        Me.txtProvideNo = New EturanKanri.TextBoxNumber()
        Me.lblH_ProvideNo = New EturanKanri.LabelNoClear()
        Me.txtBarcode = New EturanKanri.TextBoxNumber()
        Me.lblH_Barcode = New EturanKanri.LabelNoClear()
        Me.pnlLogo1 = New System.Windows.Forms.Panel()
        Me.pnlPersonInfo = New System.Windows.Forms.Panel()
        Me.lblRescission = New EturanKanri.LabelNoClear()
        Me.lblRepayment = New EturanKanri.LabelNoClear()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblDecline = New EturanKanri.LabelNoClear()
        Me.txtAddressCode = New System.Windows.Forms.TextBox()
        Me.txtPersonNo = New EturanKanri.TextBoxNumber()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.chkHouseholder = New System.Windows.Forms.CheckBox()
        Me.lblDV = New EturanKanri.LabelNoClear()
        Me.cmbAddItem = New System.Windows.Forms.ComboBox()
        Me.lblAddItem = New System.Windows.Forms.Label()
        Me.lblH_AddItem = New EturanKanri.LabelNoClear()
        Me.pnlRegistrantInfo = New System.Windows.Forms.Panel()
        Me.lblClassification = New System.Windows.Forms.Label()
        Me.lblH_Classification = New EturanKanri.LabelNoClear()
        Me.lblMoveAddress1 = New System.Windows.Forms.Label()
        Me.lblMoveAddress0 = New System.Windows.Forms.Label()
        Me.lblH_MoveAddress = New EturanKanri.LabelNoClear()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.lblDeleteCode = New System.Windows.Forms.Label()
        Me.lblH_Delete = New EturanKanri.LabelNoClear()
        Me.lblDeleteDate = New System.Windows.Forms.Label()
        Me.lblH_DeleteDate = New EturanKanri.LabelNoClear()
        Me.lblRegistrantDate = New System.Windows.Forms.Label()
        Me.lblH_RegistrantDate = New EturanKanri.LabelNoClear()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblDeputyApply = New EturanKanri.LabelNoClear()
        Me.lblTelNo = New System.Windows.Forms.Label()
        Me.lblH_TelNo = New EturanKanri.LabelNoClear()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.lblAddress0 = New System.Windows.Forms.Label()
        Me.lblH_Address = New EturanKanri.LabelNoClear()
        Me.lblH_AddressCode = New EturanKanri.LabelNoClear()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblH_Zip = New EturanKanri.LabelNoClear()
        Me.lblRelation = New System.Windows.Forms.Label()
        Me.lblRelationCode = New System.Windows.Forms.Label()
        Me.lblH_RelationCode = New EturanKanri.LabelNoClear()
        Me.lblH_PersonNo = New EturanKanri.LabelNoClear()
        Me.lblPersonAge = New System.Windows.Forms.Label()
        Me.lblH_PersonAge = New EturanKanri.LabelNoClear()
        Me.lblPersonalSex = New System.Windows.Forms.Label()
        Me.lblH_PersonSex = New EturanKanri.LabelNoClear()
        Me.txtPersonBD = New EturanKanri.TextBoxDate()
        Me.lblH_PersonBD = New EturanKanri.LabelNoClear()
        Me.txtPersonNameKana = New EturanKanri.TextBoxKana()
        Me.lblH_PersonName = New EturanKanri.LabelNoClear()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlFamilyInfo = New System.Windows.Forms.Panel()
        Me.dgvFamilyInfo = New System.Windows.Forms.DataGridView()
        Me.col状況 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col漢字氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col続柄 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col性別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col年齢 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col生年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col給付額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col個人番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col消除事由 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colカナ氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col住民区分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col加算対象 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblH_FamilyInfo = New EturanKanri.LabelNoClear()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        Me.pnlPersonInfo.SuspendLayout()
        Me.pnlRegistrantInfo.SuspendLayout()
        Me.pnlFamilyInfo.SuspendLayout()
        CType(Me.dgvFamilyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHeader.Controls.Add(Me.pnlLogo2)
        Me.pnlHeader.Controls.Add(Me.pnlLogo0)
        Me.pnlHeader.Controls.Add(Me.txtSendDocNo)
        Me.pnlHeader.Controls.Add(Me.lblH_SendDocNo)
        Me.pnlHeader.Controls.Add(Me.txtProvideNo)
        Me.pnlHeader.Controls.Add(Me.lblH_ProvideNo)
        Me.pnlHeader.Controls.Add(Me.txtBarcode)
        Me.pnlHeader.Controls.Add(Me.lblH_Barcode)
        Me.pnlHeader.Controls.Add(Me.pnlLogo1)
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(826, 82)
        Me.pnlHeader.TabIndex = 0
        '
        'pnlLogo2
        '
        Me.pnlLogo2.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo2.BackgroundImage = My.Resources.Resources.ロゴ_非課税世帯給付金
        Me.pnlLogo2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo2.Location = New System.Drawing.Point(706, 5)
        Me.pnlLogo2.Name = "pnlLogo2"
        Me.pnlLogo2.Size = New System.Drawing.Size(116, 72)
        Me.pnlLogo2.TabIndex = 283
        '
        'pnlLogo0
        '
        Me.pnlLogo0.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo0.BackgroundImage = My.Resources.Resources.ロゴ_非課税世帯給付金
        Me.pnlLogo0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo0.Location = New System.Drawing.Point(706, 5)
        Me.pnlLogo0.Name = "pnlLogo0"
        Me.pnlLogo0.Size = New System.Drawing.Size(116, 72)
        Me.pnlLogo0.TabIndex = 281
        '
        'txtSendDocNo
        '
        Me.txtSendDocNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtSendDocNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSendDocNo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtSendDocNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtSendDocNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSendDocNo.Location = New System.Drawing.Point(444, 43)
        Me.txtSendDocNo.MaxLength = 20
        Me.txtSendDocNo.Name = "txtSendDocNo"
        Me.txtSendDocNo.Size = New System.Drawing.Size(250, 26)
        Me.txtSendDocNo.TabIndex = 2
        Me.txtSendDocNo.Text = "1234567890"
        Me.txtSendDocNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSendDocNo.WordWrap = False
        '
        'lblH_SendDocNo
        '
        Me.lblH_SendDocNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_SendDocNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_SendDocNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_SendDocNo.ForeColor = System.Drawing.Color.White
        Me.lblH_SendDocNo.Location = New System.Drawing.Point(315, 43)
        Me.lblH_SendDocNo.Name = "lblH_SendDocNo"
        Me.lblH_SendDocNo.Size = New System.Drawing.Size(130, 26)
        Me.lblH_SendDocNo.TabIndex = 280
        Me.lblH_SendDocNo.Text = "申請書送付番号"
        Me.lblH_SendDocNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProvideNo
        '
        Me.txtProvideNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtProvideNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProvideNo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtProvideNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtProvideNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtProvideNo.Location = New System.Drawing.Point(109, 43)
        Me.txtProvideNo.MaxLength = 20
        Me.txtProvideNo.Name = "txtProvideNo"
        Me.txtProvideNo.Size = New System.Drawing.Size(200, 26)
        Me.txtProvideNo.TabIndex = 1
        Me.txtProvideNo.Text = "01234567890123"
        Me.txtProvideNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtProvideNo.WordWrap = False
        '
        'lblH_ProvideNo
        '
        Me.lblH_ProvideNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_ProvideNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_ProvideNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_ProvideNo.ForeColor = System.Drawing.Color.White
        Me.lblH_ProvideNo.Location = New System.Drawing.Point(20, 43)
        Me.lblH_ProvideNo.Name = "lblH_ProvideNo"
        Me.lblH_ProvideNo.Size = New System.Drawing.Size(90, 26)
        Me.lblH_ProvideNo.TabIndex = 11
        Me.lblH_ProvideNo.Text = "支給番号"
        Me.lblH_ProvideNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBarcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBarcode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBarcode.Location = New System.Drawing.Point(109, 14)
        Me.txtBarcode.MaxLength = 16
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(200, 26)
        Me.txtBarcode.TabIndex = 0
        Me.txtBarcode.Text = "1234567890123"
        '
        'lblH_Barcode
        '
        Me.lblH_Barcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Barcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Barcode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Barcode.ForeColor = System.Drawing.Color.White
        Me.lblH_Barcode.Location = New System.Drawing.Point(20, 14)
        Me.lblH_Barcode.Name = "lblH_Barcode"
        Me.lblH_Barcode.Size = New System.Drawing.Size(90, 26)
        Me.lblH_Barcode.TabIndex = 9
        Me.lblH_Barcode.Text = "バーコード"
        Me.lblH_Barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLogo1
        '
        Me.pnlLogo1.BackColor = System.Drawing.Color.Transparent
        Me.pnlLogo1.BackgroundImage = My.Resources.Resources.子育て画面ロゴH29
        Me.pnlLogo1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo1.Location = New System.Drawing.Point(706, 5)
        Me.pnlLogo1.Name = "pnlLogo1"
        Me.pnlLogo1.Size = New System.Drawing.Size(116, 72)
        Me.pnlLogo1.TabIndex = 282
        '
        'pnlPersonInfo
        '
        Me.pnlPersonInfo.BackColor = System.Drawing.Color.Transparent
        Me.pnlPersonInfo.Controls.Add(Me.lblRescission)
        Me.pnlPersonInfo.Controls.Add(Me.lblRepayment)
        Me.pnlPersonInfo.Controls.Add(Me.btnClear)
        Me.pnlPersonInfo.Controls.Add(Me.lblDecline)
        Me.pnlPersonInfo.Controls.Add(Me.txtAddressCode)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonNo)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonName)
        Me.pnlPersonInfo.Controls.Add(Me.chkHouseholder)
        Me.pnlPersonInfo.Controls.Add(Me.lblDV)
        Me.pnlPersonInfo.Controls.Add(Me.cmbAddItem)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddItem)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_AddItem)
        Me.pnlPersonInfo.Controls.Add(Me.pnlRegistrantInfo)
        Me.pnlPersonInfo.Controls.Add(Me.btnSearch)
        Me.pnlPersonInfo.Controls.Add(Me.lblDeputyApply)
        Me.pnlPersonInfo.Controls.Add(Me.lblTelNo)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_TelNo)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddress1)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddress0)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_Address)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_AddressCode)
        Me.pnlPersonInfo.Controls.Add(Me.lblZip)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_Zip)
        Me.pnlPersonInfo.Controls.Add(Me.lblRelation)
        Me.pnlPersonInfo.Controls.Add(Me.lblRelationCode)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_RelationCode)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_PersonNo)
        Me.pnlPersonInfo.Controls.Add(Me.lblPersonAge)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_PersonAge)
        Me.pnlPersonInfo.Controls.Add(Me.lblPersonalSex)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_PersonSex)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonBD)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_PersonBD)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonNameKana)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_PersonName)
        Me.pnlPersonInfo.Location = New System.Drawing.Point(30, 82)
        Me.pnlPersonInfo.Name = "pnlPersonInfo"
        Me.pnlPersonInfo.Size = New System.Drawing.Size(769, 337)
        Me.pnlPersonInfo.TabIndex = 1
        '
        'lblRescission
        '
        Me.lblRescission.BackColor = System.Drawing.Color.Transparent
        Me.lblRescission.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRescission.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblRescission.Location = New System.Drawing.Point(383, 85)
        Me.lblRescission.Name = "lblRescission"
        Me.lblRescission.Size = New System.Drawing.Size(58, 19)
        Me.lblRescission.TabIndex = 96
        Me.lblRescission.Text = "不支給"
        Me.lblRescission.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRepayment
        '
        Me.lblRepayment.BackColor = System.Drawing.Color.Transparent
        Me.lblRepayment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRepayment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblRepayment.Location = New System.Drawing.Point(447, 85)
        Me.lblRepayment.Name = "lblRepayment"
        Me.lblRepayment.Size = New System.Drawing.Size(93, 19)
        Me.lblRepayment.TabIndex = 95
        Me.lblRepayment.Text = "返金対象"
        Me.lblRepayment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.White
        Me.btnClear.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Image = My.Resources.Resources.消しゴム
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Location = New System.Drawing.Point(610, 241)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.btnClear.Size = New System.Drawing.Size(105, 62)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "クリア"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'lblDecline
        '
        Me.lblDecline.BackColor = System.Drawing.Color.Transparent
        Me.lblDecline.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDecline.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblDecline.Location = New System.Drawing.Point(383, 85)
        Me.lblDecline.Name = "lblDecline"
        Me.lblDecline.Size = New System.Drawing.Size(58, 19)
        Me.lblDecline.TabIndex = 94
        Me.lblDecline.Text = "辞退"
        Me.lblDecline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAddressCode
        '
        Me.txtAddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtAddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.txtAddressCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAddressCode.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddressCode.Location = New System.Drawing.Point(304, 133)
        Me.txtAddressCode.MaxLength = 30
        Me.txtAddressCode.Name = "txtAddressCode"
        Me.txtAddressCode.Size = New System.Drawing.Size(236, 22)
        Me.txtAddressCode.TabIndex = 5
        Me.txtAddressCode.Text = "1234567890123456789"
        Me.txtAddressCode.WordWrap = False
        '
        'txtPersonNo
        '
        Me.txtPersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.txtPersonNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPersonNo.Location = New System.Drawing.Point(89, 82)
        Me.txtPersonNo.MaxLength = 20
        Me.txtPersonNo.Name = "txtPersonNo"
        Me.txtPersonNo.Size = New System.Drawing.Size(121, 22)
        Me.txtPersonNo.TabIndex = 3
        Me.txtPersonNo.Text = "1234567890"
        Me.txtPersonNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPersonNo.WordWrap = False
        '
        'txtPersonName
        '
        Me.txtPersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonName.Font = New System.Drawing.Font("MS UI Gothic", 15.75!)
        Me.txtPersonName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonName.Location = New System.Drawing.Point(89, 19)
        Me.txtPersonName.MaxLength = 100
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(451, 28)
        Me.txtPersonName.TabIndex = 1
        Me.txtPersonName.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.txtPersonName.WordWrap = False
        '
        'chkHouseholder
        '
        Me.chkHouseholder.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHouseholder.Location = New System.Drawing.Point(404, 107)
        Me.chkHouseholder.Name = "chkHouseholder"
        Me.chkHouseholder.Size = New System.Drawing.Size(84, 22)
        Me.chkHouseholder.TabIndex = 4
        Me.chkHouseholder.Text = "代表者"
        Me.chkHouseholder.UseVisualStyleBackColor = True
        '
        'lblDV
        '
        Me.lblDV.BackColor = System.Drawing.Color.Transparent
        Me.lblDV.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblDV.ForeColor = System.Drawing.Color.Red
        Me.lblDV.Location = New System.Drawing.Point(218, 82)
        Me.lblDV.Name = "lblDV"
        Me.lblDV.Size = New System.Drawing.Size(159, 22)
        Me.lblDV.TabIndex = 89
        Me.lblDV.Text = "DV"
        Me.lblDV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbAddItem
        '
        Me.cmbAddItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.cmbAddItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAddItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbAddItem.FormattingEnabled = True
        Me.cmbAddItem.Location = New System.Drawing.Point(345, 208)
        Me.cmbAddItem.Name = "cmbAddItem"
        Me.cmbAddItem.Size = New System.Drawing.Size(193, 20)
        Me.cmbAddItem.TabIndex = 6
        Me.cmbAddItem.Visible = False
        '
        'lblAddItem
        '
        Me.lblAddItem.BackColor = System.Drawing.Color.Transparent
        Me.lblAddItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddItem.Location = New System.Drawing.Point(344, 206)
        Me.lblAddItem.Name = "lblAddItem"
        Me.lblAddItem.Size = New System.Drawing.Size(196, 23)
        Me.lblAddItem.TabIndex = 87
        Me.lblAddItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddItem.Visible = False
        '
        'lblH_AddItem
        '
        Me.lblH_AddItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AddItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AddItem.ForeColor = System.Drawing.Color.White
        Me.lblH_AddItem.Location = New System.Drawing.Point(255, 206)
        Me.lblH_AddItem.Name = "lblH_AddItem"
        Me.lblH_AddItem.Size = New System.Drawing.Size(90, 23)
        Me.lblH_AddItem.TabIndex = 86
        Me.lblH_AddItem.Text = "加算対象"
        Me.lblH_AddItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblH_AddItem.Visible = False
        '
        'pnlRegistrantInfo
        '
        Me.pnlRegistrantInfo.Controls.Add(Me.lblClassification)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_Classification)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblMoveAddress1)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblMoveAddress0)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_MoveAddress)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblDelete)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblDeleteCode)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_Delete)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblDeleteDate)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_DeleteDate)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblRegistrantDate)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_RegistrantDate)
        Me.pnlRegistrantInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlRegistrantInfo.Location = New System.Drawing.Point(0, 241)
        Me.pnlRegistrantInfo.Name = "pnlRegistrantInfo"
        Me.pnlRegistrantInfo.Size = New System.Drawing.Size(542, 95)
        Me.pnlRegistrantInfo.TabIndex = 84
        '
        'lblClassification
        '
        Me.lblClassification.BackColor = System.Drawing.Color.Transparent
        Me.lblClassification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClassification.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClassification.Location = New System.Drawing.Point(344, 0)
        Me.lblClassification.Name = "lblClassification"
        Me.lblClassification.Size = New System.Drawing.Size(100, 22)
        Me.lblClassification.TabIndex = 60
        Me.lblClassification.Text = "日本人"
        Me.lblClassification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_Classification
        '
        Me.lblH_Classification.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Classification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Classification.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Classification.ForeColor = System.Drawing.Color.White
        Me.lblH_Classification.Location = New System.Drawing.Point(255, 0)
        Me.lblH_Classification.Name = "lblH_Classification"
        Me.lblH_Classification.Size = New System.Drawing.Size(90, 22)
        Me.lblH_Classification.TabIndex = 59
        Me.lblH_Classification.Text = "住民区分"
        Me.lblH_Classification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoveAddress1
        '
        Me.lblMoveAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblMoveAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveAddress1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoveAddress1.Location = New System.Drawing.Point(89, 73)
        Me.lblMoveAddress1.Name = "lblMoveAddress1"
        Me.lblMoveAddress1.Size = New System.Drawing.Size(452, 22)
        Me.lblMoveAddress1.TabIndex = 56
        Me.lblMoveAddress1.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblMoveAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMoveAddress0
        '
        Me.lblMoveAddress0.BackColor = System.Drawing.Color.Transparent
        Me.lblMoveAddress0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveAddress0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoveAddress0.Location = New System.Drawing.Point(89, 51)
        Me.lblMoveAddress0.Name = "lblMoveAddress0"
        Me.lblMoveAddress0.Size = New System.Drawing.Size(452, 23)
        Me.lblMoveAddress0.TabIndex = 55
        Me.lblMoveAddress0.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblMoveAddress0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_MoveAddress
        '
        Me.lblH_MoveAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_MoveAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_MoveAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_MoveAddress.ForeColor = System.Drawing.Color.White
        Me.lblH_MoveAddress.Location = New System.Drawing.Point(0, 51)
        Me.lblH_MoveAddress.Name = "lblH_MoveAddress"
        Me.lblH_MoveAddress.Size = New System.Drawing.Size(90, 44)
        Me.lblH_MoveAddress.TabIndex = 54
        Me.lblH_MoveAddress.Text = "転出先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(送付先)"
        Me.lblH_MoveAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDelete
        '
        Me.lblDelete.BackColor = System.Drawing.Color.Transparent
        Me.lblDelete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDelete.Location = New System.Drawing.Point(404, 26)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(137, 22)
        Me.lblDelete.TabIndex = 53
        Me.lblDelete.Text = "職権消除"
        Me.lblDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeleteCode
        '
        Me.lblDeleteCode.BackColor = System.Drawing.Color.Transparent
        Me.lblDeleteCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDeleteCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDeleteCode.Location = New System.Drawing.Point(344, 26)
        Me.lblDeleteCode.Name = "lblDeleteCode"
        Me.lblDeleteCode.Size = New System.Drawing.Size(61, 22)
        Me.lblDeleteCode.TabIndex = 52
        Me.lblDeleteCode.Text = "0"
        Me.lblDeleteCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_Delete
        '
        Me.lblH_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Delete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Delete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Delete.ForeColor = System.Drawing.Color.White
        Me.lblH_Delete.Location = New System.Drawing.Point(255, 26)
        Me.lblH_Delete.Name = "lblH_Delete"
        Me.lblH_Delete.Size = New System.Drawing.Size(90, 22)
        Me.lblH_Delete.TabIndex = 51
        Me.lblH_Delete.Text = "消除事由"
        Me.lblH_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeleteDate
        '
        Me.lblDeleteDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDeleteDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDeleteDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDeleteDate.Location = New System.Drawing.Point(89, 26)
        Me.lblDeleteDate.Name = "lblDeleteDate"
        Me.lblDeleteDate.Size = New System.Drawing.Size(161, 22)
        Me.lblDeleteDate.TabIndex = 50
        Me.lblDeleteDate.Text = "平成21年12月21日"
        Me.lblDeleteDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_DeleteDate
        '
        Me.lblH_DeleteDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DeleteDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DeleteDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DeleteDate.ForeColor = System.Drawing.Color.White
        Me.lblH_DeleteDate.Location = New System.Drawing.Point(0, 26)
        Me.lblH_DeleteDate.Name = "lblH_DeleteDate"
        Me.lblH_DeleteDate.Size = New System.Drawing.Size(90, 22)
        Me.lblH_DeleteDate.TabIndex = 49
        Me.lblH_DeleteDate.Text = "消除日"
        Me.lblH_DeleteDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRegistrantDate
        '
        Me.lblRegistrantDate.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistrantDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRegistrantDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRegistrantDate.Location = New System.Drawing.Point(89, 0)
        Me.lblRegistrantDate.Name = "lblRegistrantDate"
        Me.lblRegistrantDate.Size = New System.Drawing.Size(161, 22)
        Me.lblRegistrantDate.TabIndex = 48
        Me.lblRegistrantDate.Text = "平成21年12月21日"
        Me.lblRegistrantDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_RegistrantDate
        '
        Me.lblH_RegistrantDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_RegistrantDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_RegistrantDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_RegistrantDate.ForeColor = System.Drawing.Color.White
        Me.lblH_RegistrantDate.Location = New System.Drawing.Point(0, 0)
        Me.lblH_RegistrantDate.Name = "lblH_RegistrantDate"
        Me.lblH_RegistrantDate.Size = New System.Drawing.Size(90, 22)
        Me.lblH_RegistrantDate.TabIndex = 47
        Me.lblH_RegistrantDate.Text = "住民日"
        Me.lblH_RegistrantDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.White
        Me.btnSearch.BackgroundImage = My.Resources.Resources.臨時画面検索ボタン
        Me.btnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSearch.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btnSearch.Image = My.Resources.Resources.検索ボタン用アイコン
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(610, 40)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(105, 75)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'lblDeputyApply
        '
        Me.lblDeputyApply.BackColor = System.Drawing.Color.Transparent
        Me.lblDeputyApply.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDeputyApply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblDeputyApply.Location = New System.Drawing.Point(215, 82)
        Me.lblDeputyApply.Name = "lblDeputyApply"
        Me.lblDeputyApply.Size = New System.Drawing.Size(110, 22)
        Me.lblDeputyApply.TabIndex = 82
        Me.lblDeputyApply.Text = "代理人申請"
        Me.lblDeputyApply.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDeputyApply.Visible = False
        '
        'lblTelNo
        '
        Me.lblTelNo.BackColor = System.Drawing.Color.Transparent
        Me.lblTelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTelNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTelNo.Location = New System.Drawing.Point(89, 206)
        Me.lblTelNo.Name = "lblTelNo"
        Me.lblTelNo.Size = New System.Drawing.Size(161, 23)
        Me.lblTelNo.TabIndex = 72
        Me.lblTelNo.Text = "090-9999-9999"
        Me.lblTelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_TelNo
        '
        Me.lblH_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_TelNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_TelNo.ForeColor = System.Drawing.Color.White
        Me.lblH_TelNo.Location = New System.Drawing.Point(0, 206)
        Me.lblH_TelNo.Name = "lblH_TelNo"
        Me.lblH_TelNo.Size = New System.Drawing.Size(90, 23)
        Me.lblH_TelNo.TabIndex = 71
        Me.lblH_TelNo.Text = "電話番号"
        Me.lblH_TelNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddress1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(89, 180)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(451, 22)
        Me.lblAddress1.TabIndex = 70
        Me.lblAddress1.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress0
        '
        Me.lblAddress0.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddress0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress0.Location = New System.Drawing.Point(89, 158)
        Me.lblAddress0.Name = "lblAddress0"
        Me.lblAddress0.Size = New System.Drawing.Size(451, 23)
        Me.lblAddress0.TabIndex = 69
        Me.lblAddress0.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblAddress0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_Address
        '
        Me.lblH_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Address.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Address.ForeColor = System.Drawing.Color.White
        Me.lblH_Address.Location = New System.Drawing.Point(0, 158)
        Me.lblH_Address.Name = "lblH_Address"
        Me.lblH_Address.Size = New System.Drawing.Size(90, 44)
        Me.lblH_Address.TabIndex = 68
        Me.lblH_Address.Text = "住所"
        Me.lblH_Address.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_AddressCode
        '
        Me.lblH_AddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddressCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AddressCode.ForeColor = System.Drawing.Color.White
        Me.lblH_AddressCode.Location = New System.Drawing.Point(215, 133)
        Me.lblH_AddressCode.Name = "lblH_AddressCode"
        Me.lblH_AddressCode.Size = New System.Drawing.Size(90, 22)
        Me.lblH_AddressCode.TabIndex = 66
        Me.lblH_AddressCode.Text = "住所コード"
        Me.lblH_AddressCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZip
        '
        Me.lblZip.BackColor = System.Drawing.Color.Transparent
        Me.lblZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZip.Location = New System.Drawing.Point(89, 133)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(121, 22)
        Me.lblZip.TabIndex = 65
        Me.lblZip.Text = "123-4567"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_Zip
        '
        Me.lblH_Zip.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Zip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Zip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Zip.ForeColor = System.Drawing.Color.White
        Me.lblH_Zip.Location = New System.Drawing.Point(0, 133)
        Me.lblH_Zip.Name = "lblH_Zip"
        Me.lblH_Zip.Size = New System.Drawing.Size(90, 22)
        Me.lblH_Zip.TabIndex = 64
        Me.lblH_Zip.Text = "郵便番号"
        Me.lblH_Zip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRelation
        '
        Me.lblRelation.BackColor = System.Drawing.Color.Transparent
        Me.lblRelation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRelation.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRelation.Location = New System.Drawing.Point(179, 107)
        Me.lblRelation.Name = "lblRelation"
        Me.lblRelation.Size = New System.Drawing.Size(159, 22)
        Me.lblRelation.TabIndex = 63
        Me.lblRelation.Text = "世帯主"
        Me.lblRelation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRelationCode
        '
        Me.lblRelationCode.BackColor = System.Drawing.Color.Transparent
        Me.lblRelationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRelationCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRelationCode.Location = New System.Drawing.Point(89, 107)
        Me.lblRelationCode.Name = "lblRelationCode"
        Me.lblRelationCode.Size = New System.Drawing.Size(91, 22)
        Me.lblRelationCode.TabIndex = 62
        Me.lblRelationCode.Text = "01234"
        Me.lblRelationCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_RelationCode
        '
        Me.lblH_RelationCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_RelationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_RelationCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_RelationCode.ForeColor = System.Drawing.Color.White
        Me.lblH_RelationCode.Location = New System.Drawing.Point(0, 107)
        Me.lblH_RelationCode.Name = "lblH_RelationCode"
        Me.lblH_RelationCode.Size = New System.Drawing.Size(90, 22)
        Me.lblH_RelationCode.TabIndex = 61
        Me.lblH_RelationCode.Text = "続柄コード"
        Me.lblH_RelationCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_PersonNo
        '
        Me.lblH_PersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonNo.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonNo.Location = New System.Drawing.Point(0, 82)
        Me.lblH_PersonNo.Name = "lblH_PersonNo"
        Me.lblH_PersonNo.Size = New System.Drawing.Size(90, 22)
        Me.lblH_PersonNo.TabIndex = 57
        Me.lblH_PersonNo.Text = "宛名番号"
        Me.lblH_PersonNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPersonAge
        '
        Me.lblPersonAge.BackColor = System.Drawing.Color.Transparent
        Me.lblPersonAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonAge.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPersonAge.Location = New System.Drawing.Point(469, 56)
        Me.lblPersonAge.Name = "lblPersonAge"
        Me.lblPersonAge.Size = New System.Drawing.Size(71, 23)
        Me.lblPersonAge.TabIndex = 56
        Me.lblPersonAge.Text = "99"
        Me.lblPersonAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_PersonAge
        '
        Me.lblH_PersonAge.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonAge.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonAge.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonAge.Location = New System.Drawing.Point(420, 56)
        Me.lblH_PersonAge.Name = "lblH_PersonAge"
        Me.lblH_PersonAge.Size = New System.Drawing.Size(50, 23)
        Me.lblH_PersonAge.TabIndex = 55
        Me.lblH_PersonAge.Text = "年齢"
        Me.lblH_PersonAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPersonalSex
        '
        Me.lblPersonalSex.BackColor = System.Drawing.Color.Transparent
        Me.lblPersonalSex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPersonalSex.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPersonalSex.Location = New System.Drawing.Point(337, 56)
        Me.lblPersonalSex.Name = "lblPersonalSex"
        Me.lblPersonalSex.Size = New System.Drawing.Size(71, 23)
        Me.lblPersonalSex.TabIndex = 54
        Me.lblPersonalSex.Text = "男"
        Me.lblPersonalSex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_PersonSex
        '
        Me.lblH_PersonSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonSex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonSex.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonSex.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonSex.Location = New System.Drawing.Point(288, 56)
        Me.lblH_PersonSex.Name = "lblH_PersonSex"
        Me.lblH_PersonSex.Size = New System.Drawing.Size(50, 23)
        Me.lblH_PersonSex.TabIndex = 53
        Me.lblH_PersonSex.Text = "性別"
        Me.lblH_PersonSex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonBD
        '
        Me.txtPersonBD.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonBD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonBD.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPersonBD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonBD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPersonBD.Location = New System.Drawing.Point(89, 56)
        Me.txtPersonBD.MaxLength = 20
        Me.txtPersonBD.Name = "txtPersonBD"
        Me.txtPersonBD.Size = New System.Drawing.Size(186, 23)
        Me.txtPersonBD.TabIndex = 2
        Me.txtPersonBD.Text = "昭和21年12月21日"
        '
        'lblH_PersonBD
        '
        Me.lblH_PersonBD.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonBD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonBD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonBD.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonBD.Location = New System.Drawing.Point(0, 56)
        Me.lblH_PersonBD.Name = "lblH_PersonBD"
        Me.lblH_PersonBD.Size = New System.Drawing.Size(90, 23)
        Me.lblH_PersonBD.TabIndex = 51
        Me.lblH_PersonBD.Text = "生年月日"
        Me.lblH_PersonBD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNameKana
        '
        Me.txtPersonNameKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonNameKana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNameKana.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPersonNameKana.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonNameKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtPersonNameKana.Location = New System.Drawing.Point(89, 0)
        Me.txtPersonNameKana.MaxLength = 120
        Me.txtPersonNameKana.Name = "txtPersonNameKana"
        Me.txtPersonNameKana.Size = New System.Drawing.Size(451, 20)
        Me.txtPersonNameKana.TabIndex = 0
        Me.txtPersonNameKana.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎ"
        '
        'lblH_PersonName
        '
        Me.lblH_PersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonName.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonName.Location = New System.Drawing.Point(0, 0)
        Me.lblH_PersonName.Name = "lblH_PersonName"
        Me.lblH_PersonName.Size = New System.Drawing.Size(90, 47)
        Me.lblH_PersonName.TabIndex = 48
        Me.lblH_PersonName.Text = "氏名"
        Me.lblH_PersonName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDelete.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDelete.Image = My.Resources.Resources.消しゴム
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(224, 646)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.btnDelete.Size = New System.Drawing.Size(111, 62)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "削除"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.White
        Me.btnUpdate.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnUpdate.Image = My.Resources.Resources.更新
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.Location = New System.Drawing.Point(20, 646)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.btnUpdate.Size = New System.Drawing.Size(111, 62)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "更新"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'pnlFamilyInfo
        '
        Me.pnlFamilyInfo.BackColor = System.Drawing.Color.Transparent
        Me.pnlFamilyInfo.Controls.Add(Me.dgvFamilyInfo)
        Me.pnlFamilyInfo.Controls.Add(Me.lblH_FamilyInfo)
        Me.pnlFamilyInfo.Location = New System.Drawing.Point(21, 426)
        Me.pnlFamilyInfo.Name = "pnlFamilyInfo"
        Me.pnlFamilyInfo.Size = New System.Drawing.Size(784, 214)
        Me.pnlFamilyInfo.TabIndex = 3
        '
        'dgvFamilyInfo
        '
        Me.dgvFamilyInfo.AllowUserToAddRows = False
        Me.dgvFamilyInfo.AllowUserToDeleteRows = False
        Me.dgvFamilyInfo.AllowUserToResizeColumns = False
        Me.dgvFamilyInfo.AllowUserToResizeRows = False
        Me.dgvFamilyInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        dataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        dataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFamilyInfo.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1
        Me.dgvFamilyInfo.ColumnHeadersHeight = 27
        Me.dgvFamilyInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFamilyInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col状況, Me.col漢字氏名, Me.col続柄, Me.col性別, Me.col年齢, Me.col生年月日, Me.col給付額, Me.col個人番号, Me.col消除事由, Me.colカナ氏名, Me.col住民区分, Me.col加算対象})
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        dataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFamilyInfo.DefaultCellStyle = dataGridViewCellStyle2
        Me.dgvFamilyInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvFamilyInfo.Location = New System.Drawing.Point(0, 22)
        Me.dgvFamilyInfo.MultiSelect = False
        Me.dgvFamilyInfo.Name = "dgvFamilyInfo"
        Me.dgvFamilyInfo.ReadOnly = True
        Me.dgvFamilyInfo.RowHeadersVisible = False
        Me.dgvFamilyInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvFamilyInfo.RowTemplate.Height = 26
        Me.dgvFamilyInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFamilyInfo.Size = New System.Drawing.Size(778, 191)
        Me.dgvFamilyInfo.TabIndex = 0
        '
        'col状況
        '
        Me.col状況.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.col状況.FillWeight = 75.0!
        Me.col状況.HeaderText = ""
        Me.col状況.MinimumWidth = 75
        Me.col状況.Name = "col状況"
        Me.col状況.ReadOnly = True
        Me.col状況.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col状況.Width = 75
        '
        'col漢字氏名
        '
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.col漢字氏名.DefaultCellStyle = dataGridViewCellStyle3
        Me.col漢字氏名.FillWeight = 130.0!
        Me.col漢字氏名.HeaderText = "漢字氏名"
        Me.col漢字氏名.MinimumWidth = 130
        Me.col漢字氏名.Name = "col漢字氏名"
        Me.col漢字氏名.ReadOnly = True
        Me.col漢字氏名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col漢字氏名.Width = 130
        '
        'col続柄
        '
        dataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.col続柄.DefaultCellStyle = dataGridViewCellStyle4
        Me.col続柄.FillWeight = 90.0!
        Me.col続柄.HeaderText = "続柄"
        Me.col続柄.MinimumWidth = 90
        Me.col続柄.Name = "col続柄"
        Me.col続柄.ReadOnly = True
        Me.col続柄.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col続柄.Width = 90
        '
        'col性別
        '
        Me.col性別.FillWeight = 50.0!
        Me.col性別.HeaderText = "性別"
        Me.col性別.MinimumWidth = 50
        Me.col性別.Name = "col性別"
        Me.col性別.ReadOnly = True
        Me.col性別.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col性別.Width = 50
        '
        'col年齢
        '
        dataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.col年齢.DefaultCellStyle = dataGridViewCellStyle5
        Me.col年齢.FillWeight = 50.0!
        Me.col年齢.HeaderText = "年齢"
        Me.col年齢.MinimumWidth = 50
        Me.col年齢.Name = "col年齢"
        Me.col年齢.ReadOnly = True
        Me.col年齢.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col年齢.Width = 50
        '
        'col生年月日
        '
        Me.col生年月日.FillWeight = 90.0!
        Me.col生年月日.HeaderText = "生年月日"
        Me.col生年月日.MinimumWidth = 90
        Me.col生年月日.Name = "col生年月日"
        Me.col生年月日.ReadOnly = True
        Me.col生年月日.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col生年月日.Width = 90
        '
        'col給付額
        '
        Me.col給付額.FillWeight = 70.0!
        Me.col給付額.HeaderText = "給付額"
        Me.col給付額.MinimumWidth = 70
        Me.col給付額.Name = "col給付額"
        Me.col給付額.ReadOnly = True
        Me.col給付額.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col給付額.Width = 70
        '
        'col個人番号
        '
        Me.col個人番号.HeaderText = "宛名番号"
        Me.col個人番号.MinimumWidth = 100
        Me.col個人番号.Name = "col個人番号"
        Me.col個人番号.ReadOnly = True
        Me.col個人番号.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col消除事由
        '
        dataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col消除事由.DefaultCellStyle = dataGridViewCellStyle6
        Me.col消除事由.HeaderText = "消除事由"
        Me.col消除事由.MinimumWidth = 100
        Me.col消除事由.Name = "col消除事由"
        Me.col消除事由.ReadOnly = True
        Me.col消除事由.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colカナ氏名
        '
        dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colカナ氏名.DefaultCellStyle = dataGridViewCellStyle7
        Me.colカナ氏名.FillWeight = 150.0!
        Me.colカナ氏名.HeaderText = "カナ氏名"
        Me.colカナ氏名.MinimumWidth = 150
        Me.colカナ氏名.Name = "colカナ氏名"
        Me.colカナ氏名.ReadOnly = True
        Me.colカナ氏名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colカナ氏名.Width = 150
        '
        'col住民区分
        '
        Me.col住民区分.HeaderText = "住民区分"
        Me.col住民区分.Name = "col住民区分"
        Me.col住民区分.ReadOnly = True
        Me.col住民区分.Width = 80
        '
        'col加算対象
        '
        Me.col加算対象.FillWeight = 360.0!
        Me.col加算対象.HeaderText = "加算対象"
        Me.col加算対象.Name = "col加算対象"
        Me.col加算対象.ReadOnly = True
        Me.col加算対象.Visible = False
        Me.col加算対象.Width = 360
        '
        'lblH_FamilyInfo
        '
        Me.lblH_FamilyInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_FamilyInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_FamilyInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_FamilyInfo.ForeColor = System.Drawing.Color.White
        Me.lblH_FamilyInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblH_FamilyInfo.Name = "lblH_FamilyInfo"
        Me.lblH_FamilyInfo.Size = New System.Drawing.Size(778, 23)
        Me.lblH_FamilyInfo.TabIndex = 58
        Me.lblH_FamilyInfo.Text = "申請者・給付対象者"
        Me.lblH_FamilyInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Image = My.Resources.Resources.戻る小
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(689, 646)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(111, 62)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = " 戻る"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frm給付情報個別修正
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(826, 720)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlPersonInfo)
        Me.Controls.Add(Me.pnlFamilyInfo)
        Me.Controls.Add(Me.btnUpdate)
        Me.MinimizeBox = False
        Me.Name = "frm給付情報個別修正"
        Me.Text = "給付情報個別修正"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlPersonInfo.ResumeLayout(False)
        Me.pnlPersonInfo.PerformLayout()
        Me.pnlRegistrantInfo.ResumeLayout(False)
        Me.pnlFamilyInfo.ResumeLayout(False)
        CType(Me.dgvFamilyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
