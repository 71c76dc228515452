Option Explicit On
Option Strict On

Partial Public Class frm個別受付 : Inherits frm受付系画面ベース

#Region "Windows フォーム デザイナー生成のコード "

    '''<summary>
    '''デザイナー サポートに必要なメソッドです。 
    '''このメソッドの内容をコード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle42 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Me.tabProgressInfo = New System.Windows.Forms.TabControl
        Me.tbpProgressShow = New System.Windows.Forms.TabPage
        Me.lblProgressNotPost = New System.Windows.Forms.Label
        Me.lblProgressNoProvide = New System.Windows.Forms.Label
        Me.lblProgressRegBankInfo = New System.Windows.Forms.Label
        Me.lblProgressOngoing = New System.Windows.Forms.Label
        Me.lblProgressExaminePD = New System.Windows.Forms.Label
        Me.lblProgressRepayment = New System.Windows.Forms.Label
        Me.lblProgressDecline = New System.Windows.Forms.Label
        Me.lblProgressPayNG = New System.Windows.Forms.Label
        Me.lblProgressComplete = New System.Windows.Forms.Label
        Me.lblProgressPreparePay = New System.Windows.Forms.Label
        Me.lblProgressExamineNG = New System.Windows.Forms.Label
        Me.lblProgressReturn = New System.Windows.Forms.Label
        Me.lblProgressExamine = New System.Windows.Forms.Label
        Me.lblProgressAccept = New System.Windows.Forms.Label
        Me.lblProgressPost = New System.Windows.Forms.Label
        Me.lblA_Progress4 = New System.Windows.Forms.Label
        Me.lblA_Progress3 = New System.Windows.Forms.Label
        Me.lblA_Progress5 = New System.Windows.Forms.Label
        Me.lblA_Progress2 = New System.Windows.Forms.Label
        Me.lblA_Progress1 = New System.Windows.Forms.Label
        Me.lblA_Progress0 = New System.Windows.Forms.Label
        Me.lblA_Progress2Pd = New System.Windows.Forms.Label
        Me.lblA_Progress4Er = New System.Windows.Forms.Label
        Me.lblA_Progress2Er = New System.Windows.Forms.Label
        Me.lblA_Progress0Er = New System.Windows.Forms.Label
        Me.lblA_Progress0No = New System.Windows.Forms.Label
        Me.tbpProgressShowRepayment = New System.Windows.Forms.TabPage
        Me.lblProgressCompleteR = New System.Windows.Forms.Label
        Me.lblProgressRepaymentFix = New System.Windows.Forms.Label
        Me.lblProgressCreateRepaymentData = New System.Windows.Forms.Label
        Me.lblProgressRegRepaymentBankInfo = New System.Windows.Forms.Label
        Me.lblProgressRepaymentTarget = New System.Windows.Forms.Label
        Me.lblA_ProgressRepayment3 = New System.Windows.Forms.Label
        Me.lblA_ProgressRepayment1 = New System.Windows.Forms.Label
        Me.lblA_ProgressRepayment0 = New System.Windows.Forms.Label
        Me.lblA_ProgressRepayment2 = New System.Windows.Forms.Label
        Me.tbpProgressDate = New System.Windows.Forms.TabPage
        Me.dgvProgressDate = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlPersonInfo = New System.Windows.Forms.Panel
        Me.lblAssistance = New System.Windows.Forms.Label
        Me.lblTaxStatus = New System.Windows.Forms.Label
        Me.chkDeputyApply = New System.Windows.Forms.CheckBox
        Me.lblHasLastPayment = New System.Windows.Forms.Label
        Me.chkRescission = New System.Windows.Forms.CheckBox
        Me.lblPublicServant = New System.Windows.Forms.Label
        Me.txtPersonNo = New EturanKanri.TextBoxNumber
        Me.chkRepayment = New System.Windows.Forms.CheckBox
        Me.lblDV = New System.Windows.Forms.Label
        Me.cmbAddItem = New System.Windows.Forms.ComboBox
        Me.lblAddItem = New EturanKanri.ReadonlyText
        Me.lblH_AddItem = New EturanKanri.LabelNoClear
        Me.txtPersonName = New System.Windows.Forms.TextBox
        Me.pnlRegistrantInfo = New System.Windows.Forms.Panel
        Me.lblSendName = New EturanKanri.ReadonlyText
        Me.lblH_SendName = New EturanKanri.LabelNoClear
        Me.lblClassification = New EturanKanri.ReadonlyText
        Me.lblH_Classification = New EturanKanri.LabelNoClear
        Me.lblMoveAddress1 = New EturanKanri.ReadonlyText
        Me.lblMoveAddress0 = New EturanKanri.ReadonlyText
        Me.lblH_MoveAddress = New EturanKanri.LabelNoClear
        Me.lblDelete = New EturanKanri.ReadonlyText
        Me.lblDeleteCode = New EturanKanri.ReadonlyText
        Me.lblH_Delete = New EturanKanri.LabelNoClear
        Me.lblDeleteDate = New EturanKanri.ReadonlyText
        Me.lblH_DeleteDate = New EturanKanri.LabelNoClear
        Me.lblRegistrantDate = New EturanKanri.ReadonlyText
        Me.lblH_RegistrantDate = New EturanKanri.LabelNoClear
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnAccept = New System.Windows.Forms.Button
        Me.chkDecline = New System.Windows.Forms.CheckBox
        Me.lblTelNo = New EturanKanri.ReadonlyText
        Me.lblH_TelNo = New EturanKanri.LabelNoClear
        Me.lblAddress1 = New EturanKanri.ReadonlyText
        Me.lblAddress0 = New EturanKanri.ReadonlyText
        Me.lblH_Address = New EturanKanri.LabelNoClear
        Me.lblAddressCode = New EturanKanri.ReadonlyText
        Me.lblH_AddressCode = New EturanKanri.LabelNoClear
        Me.lblZip = New EturanKanri.ReadonlyText
        Me.lblH_Zip = New EturanKanri.LabelNoClear
        Me.lblRelation = New EturanKanri.ReadonlyText
        Me.lblRelationCode = New EturanKanri.ReadonlyText
        Me.lblH_RelationCode = New EturanKanri.LabelNoClear
        Me.lblH_PersonNo = New EturanKanri.LabelNoClear
        Me.lblPersonAge = New EturanKanri.ReadonlyText
        Me.lblH_PersonAge = New EturanKanri.LabelNoClear
        Me.lblPersonalSex = New EturanKanri.ReadonlyText
        Me.lblH_PersonSex = New EturanKanri.LabelNoClear
        Me.txtPersonBD = New EturanKanri.TextBoxDate
        Me.lblH_PersonBD = New EturanKanri.LabelNoClear
        Me.txtPersonNameKana = New EturanKanri.TextBoxKana
        Me.lblH_PersonName = New EturanKanri.LabelNoClear
        Me.pnlFunction = New System.Windows.Forms.Panel
        Me.btnF05 = New System.Windows.Forms.Button
        Me.btnF01 = New System.Windows.Forms.Button
        Me.btnF12 = New System.Windows.Forms.Button
        Me.btnF02 = New System.Windows.Forms.Button
        Me.btnF11 = New System.Windows.Forms.Button
        Me.btnF03 = New System.Windows.Forms.Button
        Me.btnF10 = New System.Windows.Forms.Button
        Me.btnF04 = New System.Windows.Forms.Button
        Me.btnF09 = New System.Windows.Forms.Button
        Me.btnF06 = New System.Windows.Forms.Button
        Me.btnF08 = New System.Windows.Forms.Button
        Me.btnF07 = New System.Windows.Forms.Button
        Me.lblH_Function1 = New System.Windows.Forms.Label
        Me.lblH_Function12 = New System.Windows.Forms.Label
        Me.lblH_Function11 = New System.Windows.Forms.Label
        Me.lblH_Function10 = New System.Windows.Forms.Label
        Me.lblH_Function9 = New System.Windows.Forms.Label
        Me.lblH_Function8 = New System.Windows.Forms.Label
        Me.lblH_Function7 = New System.Windows.Forms.Label
        Me.lblH_Function6 = New System.Windows.Forms.Label
        Me.lblH_Function5 = New System.Windows.Forms.Label
        Me.lblH_Function4 = New System.Windows.Forms.Label
        Me.lblH_Function3 = New System.Windows.Forms.Label
        Me.lblH_Function2 = New System.Windows.Forms.Label
        Me.pnlBankInfo = New System.Windows.Forms.Panel
        Me.btnDeleteBankInfo = New System.Windows.Forms.Button
        Me.rdoSupplyWayCash = New EturanKanri.ImageRadioButton
        Me.rdoSupplyWayPostOffice = New EturanKanri.ImageRadioButton
        Me.rdoSupplyWayBank = New EturanKanri.ImageRadioButton
        Me.pnlCash = New System.Windows.Forms.Panel
        Me.lblH_Cash = New EturanKanri.LabelNoClear
        Me.pnlPostOffice = New System.Windows.Forms.Panel
        Me.txtBookAccountName = New EturanKanri.TextBoxKana
        Me.lblH_BookAccountName = New EturanKanri.LabelNoClear
        Me.txtBookNo1 = New EturanKanri.TextBoxNumber
        Me.lblH_BookNo1 = New EturanKanri.LabelNoClear
        Me.txtBookNo0 = New EturanKanri.TextBoxNumber
        Me.lblH_BookNo0 = New EturanKanri.LabelNoClear
        Me.pnlBank = New System.Windows.Forms.Panel
        Me.rdoBankItem4 = New System.Windows.Forms.RadioButton
        Me.txtAccountName = New EturanKanri.TextBoxKana
        Me.txtAccountNo = New EturanKanri.TextBoxNumber
        Me.lblBranchName = New EturanKanri.ReadonlyText
        Me.txtBranchNameNo = New EturanKanri.TextBoxNumber
        Me.lblBankName = New EturanKanri.ReadonlyText
        Me.txtBankNameNo = New EturanKanri.TextBoxNumber
        Me.rdoBankItem1 = New System.Windows.Forms.RadioButton
        Me.rdoBankItem0 = New System.Windows.Forms.RadioButton
        Me.lblH_AccountName = New EturanKanri.LabelNoClear
        Me.lblH_AccountNo = New EturanKanri.LabelNoClear
        Me.lblH_BranchName = New EturanKanri.LabelNoClear
        Me.lblH_BankName = New EturanKanri.LabelNoClear
        Me.lblH_BankItem = New EturanKanri.LabelNoClear
        Me.pnlFamilyInfo = New System.Windows.Forms.Panel
        Me.dgvFamilyInfo = New System.Windows.Forms.DataGridView
        Me.col状況 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col漢字氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col続柄 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col性別 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col年齢 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col生年月日 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col給付額 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col個人番号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col消除事由 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colカナ氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col住民区分 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.col加算対象 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnFamilyInfoNarrow = New System.Windows.Forms.Button
        Me.btnFamilyInfoWide = New System.Windows.Forms.Button
        Me.lblH_FamilyInfo = New EturanKanri.LabelNoClear
        Me.pnlReason = New System.Windows.Forms.Panel
        Me.cmbReason = New System.Windows.Forms.ComboBox
        Me.lblH_Reason = New EturanKanri.LabelNoClear
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblFormName = New EturanKanri.LabelNoClear
        Me.lblDeputy = New EturanKanri.LabelNoClear
        Me.lblAcceptTerminal = New EturanKanri.ReadonlyText
        Me.lblAcceptPlace = New EturanKanri.ReadonlyText
        Me.lblH_AcceptTerminal = New EturanKanri.LabelNoClear
        Me.txtAcceptDate = New EturanKanri.TextBoxDate
        Me.btnAcceptDate = New EturanKanri.ButtonCalendar
        Me.lblH_AcceptDate = New EturanKanri.LabelNoClear
        Me.lblH_AcceptPlace = New EturanKanri.LabelNoClear
        Me.txtBarcode = New EturanKanri.TextBoxNumber
        Me.lblH_Barcode = New EturanKanri.LabelNoClear
        Me.pnlFamilyStateInfo = New System.Windows.Forms.Panel
        Me.lblH_ReprintCount = New EturanKanri.LabelNoClear
        Me.lblReprintCount = New EturanKanri.ReadonlyText
        Me.chkNotReach = New System.Windows.Forms.CheckBox
        Me.pnlAgain = New System.Windows.Forms.Panel
        Me.cmbAgain = New System.Windows.Forms.ComboBox
        Me.lblH_Again = New EturanKanri.LabelNoClear
        Me.pnlCover1 = New System.Windows.Forms.Panel
        Me.lblCover = New System.Windows.Forms.Label
        Me.pnlCover2 = New System.Windows.Forms.Panel
        Me.pnlApplicationInfo = New System.Windows.Forms.FlowLayoutPanel
        Me.lblH_PaySum = New EturanKanri.LabelNoClear
        Me.lblPaySum = New EturanKanri.ReadonlyText
        Me.lblH_LastBarcord = New EturanKanri.LabelNoClear
        Me.lblLastBarcord = New EturanKanri.ReadonlyText
        Me.lblH_SendNo = New EturanKanri.LabelNoClear
        Me.lblSendNo = New EturanKanri.ReadonlyText
        Me.pnlProgressInfo = New System.Windows.Forms.Panel
        Me.lblProgressInfo = New System.Windows.Forms.Label
        Me.tabProgressInfo.SuspendLayout()
        Me.tbpProgressShow.SuspendLayout()
        Me.tbpProgressShowRepayment.SuspendLayout()
        Me.tbpProgressDate.SuspendLayout()
        CType(Me.dgvProgressDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPersonInfo.SuspendLayout()
        Me.pnlRegistrantInfo.SuspendLayout()
        Me.pnlFunction.SuspendLayout()
        Me.pnlBankInfo.SuspendLayout()
        Me.pnlCash.SuspendLayout()
        Me.pnlPostOffice.SuspendLayout()
        Me.pnlBank.SuspendLayout()
        Me.pnlFamilyInfo.SuspendLayout()
        CType(Me.dgvFamilyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReason.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFamilyStateInfo.SuspendLayout()
        Me.pnlAgain.SuspendLayout()
        Me.pnlCover1.SuspendLayout()
        Me.pnlApplicationInfo.SuspendLayout()
        Me.pnlProgressInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabProgressInfo
        '
        Me.tabProgressInfo.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabProgressInfo.Controls.Add(Me.tbpProgressShow)
        Me.tabProgressInfo.Controls.Add(Me.tbpProgressShowRepayment)
        Me.tabProgressInfo.Controls.Add(Me.tbpProgressDate)
        Me.tabProgressInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabProgressInfo.ItemSize = New System.Drawing.Size(186, 23)
        Me.tabProgressInfo.Location = New System.Drawing.Point(767, 441)
        Me.tabProgressInfo.Name = "tabProgressInfo"
        Me.tabProgressInfo.SelectedIndex = 0
        Me.tabProgressInfo.Size = New System.Drawing.Size(410, 199)
        Me.tabProgressInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabProgressInfo.TabIndex = 9
        '
        'tbpProgressShow
        '
        Me.tbpProgressShow.BackColor = System.Drawing.Color.White
        Me.tbpProgressShow.Controls.Add(Me.lblProgressNotPost)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressNoProvide)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressRegBankInfo)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressOngoing)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressExaminePD)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressRepayment)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressDecline)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressPayNG)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressComplete)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressPreparePay)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressExamineNG)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressReturn)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressExamine)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressAccept)
        Me.tbpProgressShow.Controls.Add(Me.lblProgressPost)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress4)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress3)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress5)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress2)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress1)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress0)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress2Pd)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress4Er)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress2Er)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress0Er)
        Me.tbpProgressShow.Controls.Add(Me.lblA_Progress0No)
        Me.tbpProgressShow.Location = New System.Drawing.Point(4, 27)
        Me.tbpProgressShow.Name = "tbpProgressShow"
        Me.tbpProgressShow.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProgressShow.Size = New System.Drawing.Size(402, 168)
        Me.tbpProgressShow.TabIndex = 0
        Me.tbpProgressShow.Text = "進捗状況"
        Me.tbpProgressShow.UseVisualStyleBackColor = True
        '
        'lblProgressNotPost
        '
        Me.lblProgressNotPost.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressNotPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressNotPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressNotPost.ForeColor = System.Drawing.Color.Black
        Me.lblProgressNotPost.Location = New System.Drawing.Point(39, 82)
        Me.lblProgressNotPost.Name = "lblProgressNotPost"
        Me.lblProgressNotPost.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressNotPost.TabIndex = 77
        Me.lblProgressNotPost.Text = "未" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "発" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "送"
        Me.lblProgressNotPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressNoProvide
        '
        Me.lblProgressNoProvide.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressNoProvide.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressNoProvide.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressNoProvide.ForeColor = System.Drawing.Color.Black
        Me.lblProgressNoProvide.Location = New System.Drawing.Point(338, 74)
        Me.lblProgressNoProvide.Name = "lblProgressNoProvide"
        Me.lblProgressNoProvide.Size = New System.Drawing.Size(55, 26)
        Me.lblProgressNoProvide.TabIndex = 76
        Me.lblProgressNoProvide.Text = "不支給"
        Me.lblProgressNoProvide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressRegBankInfo
        '
        Me.lblProgressRegBankInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressRegBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressRegBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressRegBankInfo.ForeColor = System.Drawing.Color.Black
        Me.lblProgressRegBankInfo.Location = New System.Drawing.Point(219, 6)
        Me.lblProgressRegBankInfo.Name = "lblProgressRegBankInfo"
        Me.lblProgressRegBankInfo.Size = New System.Drawing.Size(42, 60)
        Me.lblProgressRegBankInfo.TabIndex = 74
        Me.lblProgressRegBankInfo.Text = "口座" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.lblProgressRegBankInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressOngoing
        '
        Me.lblProgressOngoing.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressOngoing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressOngoing.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressOngoing.ForeColor = System.Drawing.Color.Black
        Me.lblProgressOngoing.Location = New System.Drawing.Point(176, 6)
        Me.lblProgressOngoing.Name = "lblProgressOngoing"
        Me.lblProgressOngoing.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressOngoing.TabIndex = 72
        Me.lblProgressOngoing.Text = "審" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "査" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "中"
        Me.lblProgressOngoing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressExaminePD
        '
        Me.lblProgressExaminePD.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressExaminePD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressExaminePD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressExaminePD.ForeColor = System.Drawing.Color.Black
        Me.lblProgressExaminePD.Location = New System.Drawing.Point(139, 82)
        Me.lblProgressExaminePD.Name = "lblProgressExaminePD"
        Me.lblProgressExaminePD.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressExaminePD.TabIndex = 70
        Me.lblProgressExaminePD.Text = "保" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "留"
        Me.lblProgressExaminePD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressRepayment
        '
        Me.lblProgressRepayment.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressRepayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressRepayment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressRepayment.ForeColor = System.Drawing.Color.Black
        Me.lblProgressRepayment.Location = New System.Drawing.Point(338, 108)
        Me.lblProgressRepayment.Name = "lblProgressRepayment"
        Me.lblProgressRepayment.Size = New System.Drawing.Size(55, 26)
        Me.lblProgressRepayment.TabIndex = 69
        Me.lblProgressRepayment.Text = "返金"
        Me.lblProgressRepayment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressDecline
        '
        Me.lblProgressDecline.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressDecline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressDecline.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressDecline.ForeColor = System.Drawing.Color.Black
        Me.lblProgressDecline.Location = New System.Drawing.Point(338, 142)
        Me.lblProgressDecline.Name = "lblProgressDecline"
        Me.lblProgressDecline.Size = New System.Drawing.Size(55, 26)
        Me.lblProgressDecline.TabIndex = 68
        Me.lblProgressDecline.Text = "辞退"
        Me.lblProgressDecline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressPayNG
        '
        Me.lblProgressPayNG.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressPayNG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressPayNG.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressPayNG.ForeColor = System.Drawing.Color.Black
        Me.lblProgressPayNG.Location = New System.Drawing.Point(278, 81)
        Me.lblProgressPayNG.Name = "lblProgressPayNG"
        Me.lblProgressPayNG.Size = New System.Drawing.Size(42, 60)
        Me.lblProgressPayNG.TabIndex = 60
        Me.lblProgressPayNG.Text = "振込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "不能"
        Me.lblProgressPayNG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressComplete
        '
        Me.lblProgressComplete.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressComplete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressComplete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressComplete.ForeColor = System.Drawing.Color.Black
        Me.lblProgressComplete.Location = New System.Drawing.Point(337, 6)
        Me.lblProgressComplete.Name = "lblProgressComplete"
        Me.lblProgressComplete.Size = New System.Drawing.Size(42, 60)
        Me.lblProgressComplete.TabIndex = 59
        Me.lblProgressComplete.Text = "支給" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "完了"
        Me.lblProgressComplete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressPreparePay
        '
        Me.lblProgressPreparePay.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressPreparePay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressPreparePay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressPreparePay.ForeColor = System.Drawing.Color.Black
        Me.lblProgressPreparePay.Location = New System.Drawing.Point(278, 6)
        Me.lblProgressPreparePay.Name = "lblProgressPreparePay"
        Me.lblProgressPreparePay.Size = New System.Drawing.Size(42, 60)
        Me.lblProgressPreparePay.TabIndex = 58
        Me.lblProgressPreparePay.Text = "振込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成"
        Me.lblProgressPreparePay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressExamineNG
        '
        Me.lblProgressExamineNG.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressExamineNG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressExamineNG.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressExamineNG.ForeColor = System.Drawing.Color.Black
        Me.lblProgressExamineNG.Location = New System.Drawing.Point(110, 82)
        Me.lblProgressExamineNG.Name = "lblProgressExamineNG"
        Me.lblProgressExamineNG.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressExamineNG.TabIndex = 57
        Me.lblProgressExamineNG.Text = "不" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "備"
        Me.lblProgressExamineNG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressReturn
        '
        Me.lblProgressReturn.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressReturn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressReturn.ForeColor = System.Drawing.Color.Black
        Me.lblProgressReturn.Location = New System.Drawing.Point(9, 82)
        Me.lblProgressReturn.Name = "lblProgressReturn"
        Me.lblProgressReturn.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressReturn.TabIndex = 56
        Me.lblProgressReturn.Text = "返" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "戻"
        Me.lblProgressReturn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressExamine
        '
        Me.lblProgressExamine.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.lblProgressExamine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressExamine.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressExamine.ForeColor = System.Drawing.Color.Black
        Me.lblProgressExamine.Location = New System.Drawing.Point(116, 6)
        Me.lblProgressExamine.Name = "lblProgressExamine"
        Me.lblProgressExamine.Size = New System.Drawing.Size(42, 60)
        Me.lblProgressExamine.TabIndex = 55
        Me.lblProgressExamine.Text = "審査" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "済み"
        Me.lblProgressExamine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressAccept
        '
        Me.lblProgressAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblProgressAccept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressAccept.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressAccept.ForeColor = System.Drawing.Color.Black
        Me.lblProgressAccept.Location = New System.Drawing.Point(72, 6)
        Me.lblProgressAccept.Name = "lblProgressAccept"
        Me.lblProgressAccept.Size = New System.Drawing.Size(26, 60)
        Me.lblProgressAccept.TabIndex = 54
        Me.lblProgressAccept.Text = "受" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "付"
        Me.lblProgressAccept.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressPost
        '
        Me.lblProgressPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProgressPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressPost.ForeColor = System.Drawing.Color.Black
        Me.lblProgressPost.Location = New System.Drawing.Point(18, 6)
        Me.lblProgressPost.Name = "lblProgressPost"
        Me.lblProgressPost.Size = New System.Drawing.Size(36, 60)
        Me.lblProgressPost.TabIndex = 53
        Me.lblProgressPost.Text = "発" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "送"
        Me.lblProgressPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress4
        '
        Me.lblA_Progress4.AutoSize = True
        Me.lblA_Progress4.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress4.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress4.Location = New System.Drawing.Point(260, 29)
        Me.lblA_Progress4.Name = "lblA_Progress4"
        Me.lblA_Progress4.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress4.TabIndex = 75
        Me.lblA_Progress4.Text = "⇒"
        Me.lblA_Progress4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress3
        '
        Me.lblA_Progress3.AutoSize = True
        Me.lblA_Progress3.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress3.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress3.Location = New System.Drawing.Point(201, 29)
        Me.lblA_Progress3.Name = "lblA_Progress3"
        Me.lblA_Progress3.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress3.TabIndex = 73
        Me.lblA_Progress3.Text = "⇒"
        Me.lblA_Progress3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress5
        '
        Me.lblA_Progress5.AutoSize = True
        Me.lblA_Progress5.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress5.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress5.Location = New System.Drawing.Point(319, 29)
        Me.lblA_Progress5.Name = "lblA_Progress5"
        Me.lblA_Progress5.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress5.TabIndex = 64
        Me.lblA_Progress5.Text = "⇒"
        Me.lblA_Progress5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress2
        '
        Me.lblA_Progress2.AutoSize = True
        Me.lblA_Progress2.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress2.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress2.Location = New System.Drawing.Point(157, 29)
        Me.lblA_Progress2.Name = "lblA_Progress2"
        Me.lblA_Progress2.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress2.TabIndex = 63
        Me.lblA_Progress2.Text = "⇒"
        Me.lblA_Progress2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress1
        '
        Me.lblA_Progress1.AutoSize = True
        Me.lblA_Progress1.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress1.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress1.Location = New System.Drawing.Point(97, 29)
        Me.lblA_Progress1.Name = "lblA_Progress1"
        Me.lblA_Progress1.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress1.TabIndex = 62
        Me.lblA_Progress1.Text = "⇒"
        Me.lblA_Progress1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress0
        '
        Me.lblA_Progress0.AutoSize = True
        Me.lblA_Progress0.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress0.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress0.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress0.Location = New System.Drawing.Point(53, 29)
        Me.lblA_Progress0.Name = "lblA_Progress0"
        Me.lblA_Progress0.Size = New System.Drawing.Size(24, 16)
        Me.lblA_Progress0.TabIndex = 52
        Me.lblA_Progress0.Text = "⇒"
        Me.lblA_Progress0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress2Pd
        '
        Me.lblA_Progress2Pd.AutoSize = True
        Me.lblA_Progress2Pd.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress2Pd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress2Pd.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress2Pd.Location = New System.Drawing.Point(143, 65)
        Me.lblA_Progress2Pd.Name = "lblA_Progress2Pd"
        Me.lblA_Progress2Pd.Size = New System.Drawing.Size(20, 19)
        Me.lblA_Progress2Pd.TabIndex = 71
        Me.lblA_Progress2Pd.Text = "⇓"
        Me.lblA_Progress2Pd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress4Er
        '
        Me.lblA_Progress4Er.AutoSize = True
        Me.lblA_Progress4Er.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress4Er.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress4Er.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress4Er.Location = New System.Drawing.Point(286, 65)
        Me.lblA_Progress4Er.Name = "lblA_Progress4Er"
        Me.lblA_Progress4Er.Size = New System.Drawing.Size(20, 19)
        Me.lblA_Progress4Er.TabIndex = 67
        Me.lblA_Progress4Er.Text = "⇓"
        Me.lblA_Progress4Er.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress2Er
        '
        Me.lblA_Progress2Er.AutoSize = True
        Me.lblA_Progress2Er.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress2Er.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress2Er.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress2Er.Location = New System.Drawing.Point(114, 65)
        Me.lblA_Progress2Er.Name = "lblA_Progress2Er"
        Me.lblA_Progress2Er.Size = New System.Drawing.Size(20, 19)
        Me.lblA_Progress2Er.TabIndex = 66
        Me.lblA_Progress2Er.Text = "⇓"
        Me.lblA_Progress2Er.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress0Er
        '
        Me.lblA_Progress0Er.AutoSize = True
        Me.lblA_Progress0Er.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress0Er.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress0Er.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress0Er.Location = New System.Drawing.Point(13, 65)
        Me.lblA_Progress0Er.Name = "lblA_Progress0Er"
        Me.lblA_Progress0Er.Size = New System.Drawing.Size(20, 19)
        Me.lblA_Progress0Er.TabIndex = 65
        Me.lblA_Progress0Er.Text = "⇓"
        Me.lblA_Progress0Er.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_Progress0No
        '
        Me.lblA_Progress0No.AutoSize = True
        Me.lblA_Progress0No.BackColor = System.Drawing.Color.Transparent
        Me.lblA_Progress0No.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_Progress0No.ForeColor = System.Drawing.Color.Black
        Me.lblA_Progress0No.Location = New System.Drawing.Point(41, 65)
        Me.lblA_Progress0No.Name = "lblA_Progress0No"
        Me.lblA_Progress0No.Size = New System.Drawing.Size(20, 19)
        Me.lblA_Progress0No.TabIndex = 78
        Me.lblA_Progress0No.Text = "⇓"
        Me.lblA_Progress0No.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpProgressShowRepayment
        '
        Me.tbpProgressShowRepayment.BackColor = System.Drawing.Color.White
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblProgressCompleteR)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblProgressRepaymentFix)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblProgressCreateRepaymentData)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblProgressRegRepaymentBankInfo)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblProgressRepaymentTarget)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblA_ProgressRepayment3)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblA_ProgressRepayment1)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblA_ProgressRepayment0)
        Me.tbpProgressShowRepayment.Controls.Add(Me.lblA_ProgressRepayment2)
        Me.tbpProgressShowRepayment.Location = New System.Drawing.Point(4, 27)
        Me.tbpProgressShowRepayment.Name = "tbpProgressShowRepayment"
        Me.tbpProgressShowRepayment.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpProgressShowRepayment.Size = New System.Drawing.Size(402, 168)
        Me.tbpProgressShowRepayment.TabIndex = 2
        Me.tbpProgressShowRepayment.Text = "進捗状況"
        Me.tbpProgressShowRepayment.UseVisualStyleBackColor = True
        '
        'lblProgressCompleteR
        '
        Me.lblProgressCompleteR.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressCompleteR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressCompleteR.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressCompleteR.ForeColor = System.Drawing.Color.Black
        Me.lblProgressCompleteR.Location = New System.Drawing.Point(62, 16)
        Me.lblProgressCompleteR.Name = "lblProgressCompleteR"
        Me.lblProgressCompleteR.Size = New System.Drawing.Size(50, 60)
        Me.lblProgressCompleteR.TabIndex = 69
        Me.lblProgressCompleteR.Text = "支給" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "完了"
        Me.lblProgressCompleteR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressRepaymentFix
        '
        Me.lblProgressRepaymentFix.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressRepaymentFix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressRepaymentFix.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressRepaymentFix.ForeColor = System.Drawing.Color.Black
        Me.lblProgressRepaymentFix.Location = New System.Drawing.Point(287, 91)
        Me.lblProgressRepaymentFix.Name = "lblProgressRepaymentFix"
        Me.lblProgressRepaymentFix.Size = New System.Drawing.Size(50, 60)
        Me.lblProgressRepaymentFix.TabIndex = 65
        Me.lblProgressRepaymentFix.Text = "返金" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "完了"
        Me.lblProgressRepaymentFix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressCreateRepaymentData
        '
        Me.lblProgressCreateRepaymentData.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressCreateRepaymentData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressCreateRepaymentData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressCreateRepaymentData.ForeColor = System.Drawing.Color.Black
        Me.lblProgressCreateRepaymentData.Location = New System.Drawing.Point(199, 91)
        Me.lblProgressCreateRepaymentData.Name = "lblProgressCreateRepaymentData"
        Me.lblProgressCreateRepaymentData.Size = New System.Drawing.Size(70, 60)
        Me.lblProgressCreateRepaymentData.TabIndex = 63
        Me.lblProgressCreateRepaymentData.Text = "引き落し" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成"
        Me.lblProgressCreateRepaymentData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressRegRepaymentBankInfo
        '
        Me.lblProgressRegRepaymentBankInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.lblProgressRegRepaymentBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressRegRepaymentBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressRegRepaymentBankInfo.ForeColor = System.Drawing.Color.Black
        Me.lblProgressRegRepaymentBankInfo.Location = New System.Drawing.Point(131, 91)
        Me.lblProgressRegRepaymentBankInfo.Name = "lblProgressRegRepaymentBankInfo"
        Me.lblProgressRegRepaymentBankInfo.Size = New System.Drawing.Size(50, 60)
        Me.lblProgressRegRepaymentBankInfo.TabIndex = 55
        Me.lblProgressRegRepaymentBankInfo.Text = "返金" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "口座入力"
        Me.lblProgressRegRepaymentBankInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgressRepaymentTarget
        '
        Me.lblProgressRepaymentTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.lblProgressRepaymentTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgressRepaymentTarget.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressRepaymentTarget.ForeColor = System.Drawing.Color.Black
        Me.lblProgressRepaymentTarget.Location = New System.Drawing.Point(62, 91)
        Me.lblProgressRepaymentTarget.Name = "lblProgressRepaymentTarget"
        Me.lblProgressRepaymentTarget.Size = New System.Drawing.Size(50, 60)
        Me.lblProgressRepaymentTarget.TabIndex = 54
        Me.lblProgressRepaymentTarget.Text = "返金" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "対象" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "設定"
        Me.lblProgressRepaymentTarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_ProgressRepayment3
        '
        Me.lblA_ProgressRepayment3.AutoSize = True
        Me.lblA_ProgressRepayment3.BackColor = System.Drawing.Color.Transparent
        Me.lblA_ProgressRepayment3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_ProgressRepayment3.ForeColor = System.Drawing.Color.Black
        Me.lblA_ProgressRepayment3.Location = New System.Drawing.Point(268, 113)
        Me.lblA_ProgressRepayment3.Name = "lblA_ProgressRepayment3"
        Me.lblA_ProgressRepayment3.Size = New System.Drawing.Size(24, 16)
        Me.lblA_ProgressRepayment3.TabIndex = 71
        Me.lblA_ProgressRepayment3.Text = "⇒"
        Me.lblA_ProgressRepayment3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_ProgressRepayment1
        '
        Me.lblA_ProgressRepayment1.AutoSize = True
        Me.lblA_ProgressRepayment1.BackColor = System.Drawing.Color.Transparent
        Me.lblA_ProgressRepayment1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_ProgressRepayment1.ForeColor = System.Drawing.Color.Black
        Me.lblA_ProgressRepayment1.Location = New System.Drawing.Point(111, 113)
        Me.lblA_ProgressRepayment1.Name = "lblA_ProgressRepayment1"
        Me.lblA_ProgressRepayment1.Size = New System.Drawing.Size(24, 16)
        Me.lblA_ProgressRepayment1.TabIndex = 70
        Me.lblA_ProgressRepayment1.Text = "⇒"
        Me.lblA_ProgressRepayment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_ProgressRepayment0
        '
        Me.lblA_ProgressRepayment0.AutoSize = True
        Me.lblA_ProgressRepayment0.BackColor = System.Drawing.Color.Transparent
        Me.lblA_ProgressRepayment0.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_ProgressRepayment0.ForeColor = System.Drawing.Color.Black
        Me.lblA_ProgressRepayment0.Location = New System.Drawing.Point(79, 75)
        Me.lblA_ProgressRepayment0.Name = "lblA_ProgressRepayment0"
        Me.lblA_ProgressRepayment0.Size = New System.Drawing.Size(17, 16)
        Me.lblA_ProgressRepayment0.TabIndex = 64
        Me.lblA_ProgressRepayment0.Text = "⇓"
        Me.lblA_ProgressRepayment0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblA_ProgressRepayment2
        '
        Me.lblA_ProgressRepayment2.AutoSize = True
        Me.lblA_ProgressRepayment2.BackColor = System.Drawing.Color.Transparent
        Me.lblA_ProgressRepayment2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_ProgressRepayment2.ForeColor = System.Drawing.Color.Black
        Me.lblA_ProgressRepayment2.Location = New System.Drawing.Point(179, 113)
        Me.lblA_ProgressRepayment2.Name = "lblA_ProgressRepayment2"
        Me.lblA_ProgressRepayment2.Size = New System.Drawing.Size(24, 16)
        Me.lblA_ProgressRepayment2.TabIndex = 68
        Me.lblA_ProgressRepayment2.Text = "⇒"
        Me.lblA_ProgressRepayment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbpProgressDate
        '
        Me.tbpProgressDate.BackColor = System.Drawing.Color.White
        Me.tbpProgressDate.Controls.Add(Me.dgvProgressDate)
        Me.tbpProgressDate.Location = New System.Drawing.Point(4, 27)
        Me.tbpProgressDate.Name = "tbpProgressDate"
        Me.tbpProgressDate.Size = New System.Drawing.Size(402, 168)
        Me.tbpProgressDate.TabIndex = 1
        Me.tbpProgressDate.Text = "日付確認"
        Me.tbpProgressDate.UseVisualStyleBackColor = True
        '
        'dgvProgressDate
        '
        Me.dgvProgressDate.AllowUserToAddRows = False
        Me.dgvProgressDate.AllowUserToDeleteRows = False
        Me.dgvProgressDate.BackgroundColor = My.MySettings.Default.臨給画面背景色
        Me.dgvProgressDate.CausesValidation = False
        Me.dgvProgressDate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProgressDate.ColumnHeadersVisible = False
        Me.dgvProgressDate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvProgressDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvProgressDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvProgressDate.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvProgressDate.EnableHeadersVisualStyles = False
        Me.dgvProgressDate.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.dgvProgressDate.Location = New System.Drawing.Point(0, 0)
        Me.dgvProgressDate.MultiSelect = False
        Me.dgvProgressDate.Name = "dgvProgressDate"
        Me.dgvProgressDate.ReadOnly = True
        Me.dgvProgressDate.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvProgressDate.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvProgressDate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvProgressDate.RowTemplate.Height = 26
        Me.dgvProgressDate.RowTemplate.ReadOnly = True
        Me.dgvProgressDate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvProgressDate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvProgressDate.ShowCellErrors = False
        Me.dgvProgressDate.ShowEditingIcon = False
        Me.dgvProgressDate.ShowRowErrors = False
        Me.dgvProgressDate.Size = New System.Drawing.Size(402, 168)
        Me.dgvProgressDate.TabIndex = 82
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 187
        '
        'pnlPersonInfo
        '
        Me.pnlPersonInfo.Controls.Add(Me.lblAssistance)
        Me.pnlPersonInfo.Controls.Add(Me.lblTaxStatus)
        Me.pnlPersonInfo.Controls.Add(Me.chkDeputyApply)
        Me.pnlPersonInfo.Controls.Add(Me.lblHasLastPayment)
        Me.pnlPersonInfo.Controls.Add(Me.chkRescission)
        Me.pnlPersonInfo.Controls.Add(Me.lblPublicServant)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonNo)
        Me.pnlPersonInfo.Controls.Add(Me.chkRepayment)
        Me.pnlPersonInfo.Controls.Add(Me.lblDV)
        Me.pnlPersonInfo.Controls.Add(Me.cmbAddItem)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddItem)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_AddItem)
        Me.pnlPersonInfo.Controls.Add(Me.txtPersonName)
        Me.pnlPersonInfo.Controls.Add(Me.pnlRegistrantInfo)
        Me.pnlPersonInfo.Controls.Add(Me.btnSearch)
        Me.pnlPersonInfo.Controls.Add(Me.btnAccept)
        Me.pnlPersonInfo.Controls.Add(Me.chkDecline)
        Me.pnlPersonInfo.Controls.Add(Me.lblTelNo)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_TelNo)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddress1)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddress0)
        Me.pnlPersonInfo.Controls.Add(Me.lblH_Address)
        Me.pnlPersonInfo.Controls.Add(Me.lblAddressCode)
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
        Me.pnlPersonInfo.Location = New System.Drawing.Point(30, 88)
        Me.pnlPersonInfo.Name = "pnlPersonInfo"
        Me.pnlPersonInfo.Size = New System.Drawing.Size(681, 326)
        Me.pnlPersonInfo.TabIndex = 1
        '
        'lblAssistance
        '
        Me.lblAssistance.BackColor = System.Drawing.Color.Transparent
        Me.lblAssistance.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAssistance.ForeColor = System.Drawing.Color.Red
        Me.lblAssistance.Location = New System.Drawing.Point(574, 125)
        Me.lblAssistance.Name = "lblAssistance"
        Me.lblAssistance.Size = New System.Drawing.Size(105, 18)
        Me.lblAssistance.TabIndex = 93
        Me.lblAssistance.Text = "生活保護"
        Me.lblAssistance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTaxStatus
        '
        Me.lblTaxStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblTaxStatus.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaxStatus.ForeColor = System.Drawing.Color.Red
        Me.lblTaxStatus.Location = New System.Drawing.Point(574, 187)
        Me.lblTaxStatus.Name = "lblTaxStatus"
        Me.lblTaxStatus.Size = New System.Drawing.Size(105, 27)
        Me.lblTaxStatus.TabIndex = 92
        Me.lblTaxStatus.Text = "他市"
        Me.lblTaxStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDeputyApply
        '
        Me.chkDeputyApply.BackColor = System.Drawing.Color.Transparent
        Me.chkDeputyApply.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDeputyApply.Location = New System.Drawing.Point(228, 74)
        Me.chkDeputyApply.Name = "chkDeputyApply"
        Me.chkDeputyApply.Size = New System.Drawing.Size(110, 19)
        Me.chkDeputyApply.TabIndex = 5
        Me.chkDeputyApply.Text = "代理人申請"
        Me.chkDeputyApply.UseVisualStyleBackColor = False
        Me.chkDeputyApply.Visible = False
        '
        'lblHasLastPayment
        '
        Me.lblHasLastPayment.BackColor = System.Drawing.Color.Transparent
        Me.lblHasLastPayment.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHasLastPayment.ForeColor = System.Drawing.Color.Red
        Me.lblHasLastPayment.Location = New System.Drawing.Point(548, 296)
        Me.lblHasLastPayment.Name = "lblHasLastPayment"
        Me.lblHasLastPayment.Size = New System.Drawing.Size(132, 27)
        Me.lblHasLastPayment.TabIndex = 91
        Me.lblHasLastPayment.Text = "オンライン申請"
        Me.lblHasLastPayment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRescission
        '
        Me.chkRescission.BackColor = System.Drawing.Color.Transparent
        Me.chkRescission.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkRescission.Location = New System.Drawing.Point(360, 98)
        Me.chkRescission.Name = "chkRescission"
        Me.chkRescission.Size = New System.Drawing.Size(75, 19)
        Me.chkRescission.TabIndex = 7
        Me.chkRescission.Text = "不支給"
        Me.chkRescission.UseVisualStyleBackColor = False
        '
        'lblPublicServant
        '
        Me.lblPublicServant.BackColor = System.Drawing.Color.Transparent
        Me.lblPublicServant.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Bold)
        Me.lblPublicServant.Location = New System.Drawing.Point(575, 145)
        Me.lblPublicServant.Name = "lblPublicServant"
        Me.lblPublicServant.Size = New System.Drawing.Size(105, 50)
        Me.lblPublicServant.TabIndex = 90
        Me.lblPublicServant.Text = TEXT_PERSON_ATTRIBUTE_PUBLIC
        Me.lblPublicServant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPersonNo
        '
        Me.txtPersonNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.txtPersonNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPersonNo.Location = New System.Drawing.Point(89, 72)
        Me.txtPersonNo.MaxLength = 13
        Me.txtPersonNo.Name = "txtPersonNo"
        Me.txtPersonNo.Size = New System.Drawing.Size(121, 22)
        Me.txtPersonNo.TabIndex = 3
        Me.txtPersonNo.Text = "1234567890123"
        Me.txtPersonNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkRepayment
        '
        Me.chkRepayment.BackColor = System.Drawing.Color.Transparent
        Me.chkRepayment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkRepayment.Location = New System.Drawing.Point(444, 86)
        Me.chkRepayment.Name = "chkRepayment"
        Me.chkRepayment.Size = New System.Drawing.Size(92, 19)
        Me.chkRepayment.TabIndex = 8
        Me.chkRepayment.Text = "返金対象"
        Me.chkRepayment.UseVisualStyleBackColor = False
        '
        'lblDV
        '
        Me.lblDV.BackColor = System.Drawing.Color.Transparent
        Me.lblDV.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDV.ForeColor = System.Drawing.Color.Red
        Me.lblDV.Location = New System.Drawing.Point(575, 90)
        Me.lblDV.Name = "lblDV"
        Me.lblDV.Size = New System.Drawing.Size(105, 30)
        Me.lblDV.TabIndex = 89
        Me.lblDV.Text = "市外へ避難した方"
        Me.lblDV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbAddItem
        '
        Me.cmbAddItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmbAddItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAddItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbAddItem.ForeColor = System.Drawing.Color.Red
        Me.cmbAddItem.FormattingEnabled = True
        Me.cmbAddItem.Location = New System.Drawing.Point(345, 188)
        Me.cmbAddItem.Name = "cmbAddItem"
        Me.cmbAddItem.Size = New System.Drawing.Size(193, 20)
        Me.cmbAddItem.TabIndex = 9
        Me.cmbAddItem.Visible = False
        '
        'lblAddItem
        '
        Me.lblAddItem.BackColor = System.Drawing.Color.Transparent
        Me.lblAddItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddItem.ForeColor = System.Drawing.Color.Red
        Me.lblAddItem.Location = New System.Drawing.Point(344, 186)
        Me.lblAddItem.Name = "lblAddItem"
        Me.lblAddItem.Size = New System.Drawing.Size(196, 23)
        Me.lblAddItem.TabIndex = 87
        Me.lblAddItem.TabStop = False
        Me.lblAddItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_AddItem
        '
        Me.lblH_AddItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AddItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AddItem.ForeColor = System.Drawing.Color.White
        Me.lblH_AddItem.Location = New System.Drawing.Point(255, 186)
        Me.lblH_AddItem.Name = "lblH_AddItem"
        Me.lblH_AddItem.Size = New System.Drawing.Size(90, 23)
        Me.lblH_AddItem.TabIndex = 86
        Me.lblH_AddItem.Text = "加算対象"
        Me.lblH_AddItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblH_AddItem.Visible = False
        '
        'txtPersonName
        '
        Me.txtPersonName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtPersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonName.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPersonName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtPersonName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonName.Location = New System.Drawing.Point(89, 19)
        Me.txtPersonName.MaxLength = 100
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(451, 28)
        Me.txtPersonName.TabIndex = 1
        Me.txtPersonName.Text = "あいうえおかきくけこさしすせそたちつてと"
        '
        'pnlRegistrantInfo
        '
        Me.pnlRegistrantInfo.Controls.Add(Me.lblSendName)
        Me.pnlRegistrantInfo.Controls.Add(Me.lblH_SendName)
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
        Me.pnlRegistrantInfo.Location = New System.Drawing.Point(0, 211)
        Me.pnlRegistrantInfo.Name = "pnlRegistrantInfo"
        Me.pnlRegistrantInfo.Size = New System.Drawing.Size(542, 115)
        Me.pnlRegistrantInfo.TabIndex = 84
        '
        'lblSendName
        '
        Me.lblSendName.BackColor = System.Drawing.Color.Transparent
        Me.lblSendName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSendName.Location = New System.Drawing.Point(89, 46)
        Me.lblSendName.Name = "lblSendName"
        Me.lblSendName.Size = New System.Drawing.Size(452, 23)
        Me.lblSendName.TabIndex = 60
        Me.lblSendName.TabStop = False
        Me.lblSendName.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblSendName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_SendName
        '
        Me.lblH_SendName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_SendName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_SendName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_SendName.ForeColor = System.Drawing.Color.White
        Me.lblH_SendName.Location = New System.Drawing.Point(0, 46)
        Me.lblH_SendName.Name = "lblH_SendName"
        Me.lblH_SendName.Size = New System.Drawing.Size(90, 23)
        Me.lblH_SendName.TabIndex = 59
        Me.lblH_SendName.Text = "送付先宛名"
        Me.lblH_SendName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClassification
        '
        Me.lblClassification.BackColor = System.Drawing.Color.Transparent
        Me.lblClassification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClassification.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClassification.Location = New System.Drawing.Point(344, 0)
        Me.lblClassification.Name = "lblClassification"
        Me.lblClassification.Size = New System.Drawing.Size(100, 22)
        Me.lblClassification.TabIndex = 58
        Me.lblClassification.TabStop = False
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
        Me.lblH_Classification.TabIndex = 57
        Me.lblH_Classification.Text = "住民区分"
        Me.lblH_Classification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMoveAddress1
        '
        Me.lblMoveAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblMoveAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveAddress1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoveAddress1.Location = New System.Drawing.Point(89, 92)
        Me.lblMoveAddress1.Name = "lblMoveAddress1"
        Me.lblMoveAddress1.Size = New System.Drawing.Size(452, 22)
        Me.lblMoveAddress1.TabIndex = 56
        Me.lblMoveAddress1.TabStop = False
        Me.lblMoveAddress1.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblMoveAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMoveAddress0
        '
        Me.lblMoveAddress0.BackColor = System.Drawing.Color.Transparent
        Me.lblMoveAddress0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoveAddress0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMoveAddress0.Location = New System.Drawing.Point(89, 70)
        Me.lblMoveAddress0.Name = "lblMoveAddress0"
        Me.lblMoveAddress0.Size = New System.Drawing.Size(452, 23)
        Me.lblMoveAddress0.TabIndex = 55
        Me.lblMoveAddress0.TabStop = False
        Me.lblMoveAddress0.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblMoveAddress0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_MoveAddress
        '
        Me.lblH_MoveAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_MoveAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_MoveAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_MoveAddress.ForeColor = System.Drawing.Color.White
        Me.lblH_MoveAddress.Location = New System.Drawing.Point(0, 70)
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
        Me.lblDelete.Location = New System.Drawing.Point(404, 23)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(137, 22)
        Me.lblDelete.TabIndex = 53
        Me.lblDelete.TabStop = False
        Me.lblDelete.Text = "職権消除"
        Me.lblDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeleteCode
        '
        Me.lblDeleteCode.BackColor = System.Drawing.Color.Transparent
        Me.lblDeleteCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDeleteCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDeleteCode.Location = New System.Drawing.Point(344, 23)
        Me.lblDeleteCode.Name = "lblDeleteCode"
        Me.lblDeleteCode.Size = New System.Drawing.Size(61, 22)
        Me.lblDeleteCode.TabIndex = 52
        Me.lblDeleteCode.TabStop = False
        Me.lblDeleteCode.Text = "0"
        Me.lblDeleteCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_Delete
        '
        Me.lblH_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Delete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Delete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Delete.ForeColor = System.Drawing.Color.White
        Me.lblH_Delete.Location = New System.Drawing.Point(255, 23)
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
        Me.lblDeleteDate.Location = New System.Drawing.Point(89, 23)
        Me.lblDeleteDate.Name = "lblDeleteDate"
        Me.lblDeleteDate.Size = New System.Drawing.Size(161, 22)
        Me.lblDeleteDate.TabIndex = 50
        Me.lblDeleteDate.TabStop = False
        Me.lblDeleteDate.Text = "平成21年12月21日"
        Me.lblDeleteDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_DeleteDate
        '
        Me.lblH_DeleteDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DeleteDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DeleteDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DeleteDate.ForeColor = System.Drawing.Color.White
        Me.lblH_DeleteDate.Location = New System.Drawing.Point(0, 23)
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
        Me.lblRegistrantDate.TabStop = False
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
        Me.btnSearch.Location = New System.Drawing.Point(575, 12)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(105, 75)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "検索"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSearch.UseVisualStyleBackColor = False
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
        Me.btnAccept.Location = New System.Drawing.Point(574, 218)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Padding = New System.Windows.Forms.Padding(0, 0, 25, 0)
        Me.btnAccept.Size = New System.Drawing.Size(105, 75)
        Me.btnAccept.TabIndex = 10
        Me.btnAccept.Text = "受付"
        Me.btnAccept.UseVisualStyleBackColor = False
        '
        'chkDecline
        '
        Me.chkDecline.BackColor = System.Drawing.Color.Transparent
        Me.chkDecline.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDecline.Location = New System.Drawing.Point(360, 86)
        Me.chkDecline.Name = "chkDecline"
        Me.chkDecline.Size = New System.Drawing.Size(58, 19)
        Me.chkDecline.TabIndex = 6
        Me.chkDecline.Text = "辞退"
        Me.chkDecline.UseVisualStyleBackColor = False
        '
        'lblTelNo
        '
        Me.lblTelNo.BackColor = System.Drawing.Color.Transparent
        Me.lblTelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTelNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTelNo.Location = New System.Drawing.Point(89, 186)
        Me.lblTelNo.Name = "lblTelNo"
        Me.lblTelNo.Size = New System.Drawing.Size(161, 23)
        Me.lblTelNo.TabIndex = 72
        Me.lblTelNo.TabStop = False
        Me.lblTelNo.Text = "090-9999-9999"
        Me.lblTelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_TelNo
        '
        Me.lblH_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_TelNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_TelNo.ForeColor = System.Drawing.Color.White
        Me.lblH_TelNo.Location = New System.Drawing.Point(0, 186)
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
        Me.lblAddress1.Location = New System.Drawing.Point(89, 163)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(451, 22)
        Me.lblAddress1.TabIndex = 70
        Me.lblAddress1.TabStop = False
        Me.lblAddress1.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress0
        '
        Me.lblAddress0.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddress0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress0.Location = New System.Drawing.Point(89, 141)
        Me.lblAddress0.Name = "lblAddress0"
        Me.lblAddress0.Size = New System.Drawing.Size(451, 23)
        Me.lblAddress0.TabIndex = 69
        Me.lblAddress0.TabStop = False
        Me.lblAddress0.Text = "あいうえおかきくけこさしすせそたちつてと"
        Me.lblAddress0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_Address
        '
        Me.lblH_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Address.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Address.ForeColor = System.Drawing.Color.White
        Me.lblH_Address.Location = New System.Drawing.Point(0, 141)
        Me.lblH_Address.Name = "lblH_Address"
        Me.lblH_Address.Size = New System.Drawing.Size(90, 44)
        Me.lblH_Address.TabIndex = 68
        Me.lblH_Address.Text = "住所"
        Me.lblH_Address.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddressCode
        '
        Me.lblAddressCode.BackColor = System.Drawing.Color.Transparent
        Me.lblAddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddressCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddressCode.Location = New System.Drawing.Point(304, 118)
        Me.lblAddressCode.Name = "lblAddressCode"
        Me.lblAddressCode.Size = New System.Drawing.Size(236, 22)
        Me.lblAddressCode.TabIndex = 67
        Me.lblAddressCode.TabStop = False
        Me.lblAddressCode.Text = "01234567890123456789"
        Me.lblAddressCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_AddressCode
        '
        Me.lblH_AddressCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AddressCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AddressCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AddressCode.ForeColor = System.Drawing.Color.White
        Me.lblH_AddressCode.Location = New System.Drawing.Point(215, 118)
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
        Me.lblZip.Location = New System.Drawing.Point(89, 118)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(121, 22)
        Me.lblZip.TabIndex = 65
        Me.lblZip.TabStop = False
        Me.lblZip.Text = "123-4567"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_Zip
        '
        Me.lblH_Zip.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Zip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Zip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Zip.ForeColor = System.Drawing.Color.White
        Me.lblH_Zip.Location = New System.Drawing.Point(0, 118)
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
        Me.lblRelation.Location = New System.Drawing.Point(179, 95)
        Me.lblRelation.Name = "lblRelation"
        Me.lblRelation.Size = New System.Drawing.Size(159, 22)
        Me.lblRelation.TabIndex = 63
        Me.lblRelation.TabStop = False
        Me.lblRelation.Text = "世帯主"
        Me.lblRelation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRelationCode
        '
        Me.lblRelationCode.BackColor = System.Drawing.Color.Transparent
        Me.lblRelationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRelationCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRelationCode.Location = New System.Drawing.Point(89, 95)
        Me.lblRelationCode.Name = "lblRelationCode"
        Me.lblRelationCode.Size = New System.Drawing.Size(91, 22)
        Me.lblRelationCode.TabIndex = 62
        Me.lblRelationCode.TabStop = False
        Me.lblRelationCode.Text = "01234"
        Me.lblRelationCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_RelationCode
        '
        Me.lblH_RelationCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_RelationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_RelationCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_RelationCode.ForeColor = System.Drawing.Color.White
        Me.lblH_RelationCode.Location = New System.Drawing.Point(0, 95)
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
        Me.lblH_PersonNo.Location = New System.Drawing.Point(0, 72)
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
        Me.lblPersonAge.Location = New System.Drawing.Point(469, 49)
        Me.lblPersonAge.Name = "lblPersonAge"
        Me.lblPersonAge.Size = New System.Drawing.Size(71, 23)
        Me.lblPersonAge.TabIndex = 56
        Me.lblPersonAge.TabStop = False
        Me.lblPersonAge.Text = "99"
        Me.lblPersonAge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_PersonAge
        '
        Me.lblH_PersonAge.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonAge.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonAge.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonAge.Location = New System.Drawing.Point(420, 49)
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
        Me.lblPersonalSex.Location = New System.Drawing.Point(337, 49)
        Me.lblPersonalSex.Name = "lblPersonalSex"
        Me.lblPersonalSex.Size = New System.Drawing.Size(71, 23)
        Me.lblPersonalSex.TabIndex = 54
        Me.lblPersonalSex.TabStop = False
        Me.lblPersonalSex.Text = "男"
        Me.lblPersonalSex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_PersonSex
        '
        Me.lblH_PersonSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PersonSex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PersonSex.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PersonSex.ForeColor = System.Drawing.Color.White
        Me.lblH_PersonSex.Location = New System.Drawing.Point(288, 49)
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
        Me.txtPersonBD.Location = New System.Drawing.Point(89, 48)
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
        Me.lblH_PersonBD.Location = New System.Drawing.Point(0, 48)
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
        'pnlFunction
        '
        Me.pnlFunction.Controls.Add(Me.btnF05)
        Me.pnlFunction.Controls.Add(Me.btnF01)
        Me.pnlFunction.Controls.Add(Me.btnF12)
        Me.pnlFunction.Controls.Add(Me.btnF02)
        Me.pnlFunction.Controls.Add(Me.btnF11)
        Me.pnlFunction.Controls.Add(Me.btnF03)
        Me.pnlFunction.Controls.Add(Me.btnF10)
        Me.pnlFunction.Controls.Add(Me.btnF04)
        Me.pnlFunction.Controls.Add(Me.btnF09)
        Me.pnlFunction.Controls.Add(Me.btnF06)
        Me.pnlFunction.Controls.Add(Me.btnF08)
        Me.pnlFunction.Controls.Add(Me.btnF07)
        Me.pnlFunction.Controls.Add(Me.lblH_Function1)
        Me.pnlFunction.Controls.Add(Me.lblH_Function12)
        Me.pnlFunction.Controls.Add(Me.lblH_Function11)
        Me.pnlFunction.Controls.Add(Me.lblH_Function10)
        Me.pnlFunction.Controls.Add(Me.lblH_Function9)
        Me.pnlFunction.Controls.Add(Me.lblH_Function8)
        Me.pnlFunction.Controls.Add(Me.lblH_Function7)
        Me.pnlFunction.Controls.Add(Me.lblH_Function6)
        Me.pnlFunction.Controls.Add(Me.lblH_Function5)
        Me.pnlFunction.Controls.Add(Me.lblH_Function4)
        Me.pnlFunction.Controls.Add(Me.lblH_Function3)
        Me.pnlFunction.Controls.Add(Me.lblH_Function2)
        Me.pnlFunction.Location = New System.Drawing.Point(7, 650)
        Me.pnlFunction.Name = "pnlFunction"
        Me.pnlFunction.Size = New System.Drawing.Size(1186, 70)
        Me.pnlFunction.TabIndex = 10
        '
        'btnF05
        '
        Me.btnF05.BackColor = System.Drawing.Color.White
        Me.btnF05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF05.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF05.Location = New System.Drawing.Point(403, 20)
        Me.btnF05.Name = "btnF05"
        Me.btnF05.Size = New System.Drawing.Size(90, 40)
        Me.btnF05.TabIndex = 4
        Me.btnF05.Text = "更新" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.btnF05.UseVisualStyleBackColor = False
        '
        'btnF01
        '
        Me.btnF01.BackColor = System.Drawing.Color.White
        Me.btnF01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF01.Enabled = False
        Me.btnF01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF01.Location = New System.Drawing.Point(3, 20)
        Me.btnF01.Name = "btnF01"
        Me.btnF01.Size = New System.Drawing.Size(90, 40)
        Me.btnF01.TabIndex = 0
        Me.btnF01.UseVisualStyleBackColor = False
        '
        'btnF12
        '
        Me.btnF12.BackColor = System.Drawing.Color.White
        Me.btnF12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF12.Location = New System.Drawing.Point(1092, 20)
        Me.btnF12.Name = "btnF12"
        Me.btnF12.Size = New System.Drawing.Size(90, 40)
        Me.btnF12.TabIndex = 11
        Me.btnF12.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.btnF12.UseVisualStyleBackColor = False
        '
        'btnF02
        '
        Me.btnF02.BackColor = System.Drawing.Color.White
        Me.btnF02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF02.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF02.Location = New System.Drawing.Point(100, 20)
        Me.btnF02.Name = "btnF02"
        Me.btnF02.Size = New System.Drawing.Size(90, 40)
        Me.btnF02.TabIndex = 1
        Me.btnF02.Text = "詳細検索"
        Me.btnF02.UseVisualStyleBackColor = False
        '
        'btnF11
        '
        Me.btnF11.BackColor = System.Drawing.Color.White
        Me.btnF11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF11.Location = New System.Drawing.Point(995, 20)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(90, 40)
        Me.btnF11.TabIndex = 10
        Me.btnF11.Text = "日付履歴"
        Me.btnF11.UseVisualStyleBackColor = False
        '
        'btnF03
        '
        Me.btnF03.BackColor = System.Drawing.Color.White
        Me.btnF03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF03.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF03.Location = New System.Drawing.Point(197, 20)
        Me.btnF03.Name = "btnF03"
        Me.btnF03.Size = New System.Drawing.Size(90, 40)
        Me.btnF03.TabIndex = 2
        Me.btnF03.Text = "カナクリア"
        Me.btnF03.UseVisualStyleBackColor = False
        '
        'btnF10
        '
        Me.btnF10.BackColor = System.Drawing.Color.White
        Me.btnF10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF10.Location = New System.Drawing.Point(898, 20)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(90, 40)
        Me.btnF10.TabIndex = 9
        Me.btnF10.Text = "画面情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力"
        Me.btnF10.UseVisualStyleBackColor = False
        '
        'btnF04
        '
        Me.btnF04.BackColor = System.Drawing.Color.White
        Me.btnF04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF04.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF04.Location = New System.Drawing.Point(294, 20)
        Me.btnF04.Name = "btnF04"
        Me.btnF04.Size = New System.Drawing.Size(90, 40)
        Me.btnF04.TabIndex = 3
        Me.btnF04.Text = "バーコード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリア"
        Me.btnF04.UseVisualStyleBackColor = False
        '
        'btnF09
        '
        Me.btnF09.BackColor = System.Drawing.Color.White
        Me.btnF09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF09.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF09.Location = New System.Drawing.Point(801, 20)
        Me.btnF09.Name = "btnF09"
        Me.btnF09.Size = New System.Drawing.Size(90, 40)
        Me.btnF09.TabIndex = 8
        Me.btnF09.Text = "申請書画像"
        Me.btnF09.UseVisualStyleBackColor = False
        '
        'btnF06
        '
        Me.btnF06.BackColor = System.Drawing.Color.White
        Me.btnF06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF06.Enabled = False
        Me.btnF06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF06.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF06.Location = New System.Drawing.Point(500, 20)
        Me.btnF06.Name = "btnF06"
        Me.btnF06.Size = New System.Drawing.Size(90, 40)
        Me.btnF06.TabIndex = 5
        Me.btnF06.Text = "詳細確認" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(検索)"
        Me.btnF06.UseVisualStyleBackColor = False
        '
        'btnF08
        '
        Me.btnF08.BackColor = System.Drawing.Color.White
        Me.btnF08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF08.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF08.Location = New System.Drawing.Point(693, 20)
        Me.btnF08.Name = "btnF08"
        Me.btnF08.Size = New System.Drawing.Size(90, 40)
        Me.btnF08.TabIndex = 7
        Me.btnF08.Text = "再通知書" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.btnF08.UseVisualStyleBackColor = False
        '
        'btnF07
        '
        Me.btnF07.BackColor = System.Drawing.Color.White
        Me.btnF07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnF07.Enabled = False
        Me.btnF07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF07.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF07.Location = New System.Drawing.Point(597, 20)
        Me.btnF07.Name = "btnF07"
        Me.btnF07.Size = New System.Drawing.Size(90, 40)
        Me.btnF07.TabIndex = 6
        Me.btnF07.Text = "申請書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ラベル"
        Me.btnF07.UseVisualStyleBackColor = False
        '
        'lblH_Function1
        '
        Me.lblH_Function1.BackColor = System.Drawing.Color.DarkGray
        Me.lblH_Function1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function1.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function1.Location = New System.Drawing.Point(0, 0)
        Me.lblH_Function1.Name = "lblH_Function1"
        Me.lblH_Function1.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function1.TabIndex = 117
        Me.lblH_Function1.Text = "F1"
        Me.lblH_Function1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function12
        '
        Me.lblH_Function12.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function12.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function12.Location = New System.Drawing.Point(1089, 0)
        Me.lblH_Function12.Name = "lblH_Function12"
        Me.lblH_Function12.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function12.TabIndex = 128
        Me.lblH_Function12.Text = "F12"
        Me.lblH_Function12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function11
        '
        Me.lblH_Function11.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function11.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function11.Location = New System.Drawing.Point(992, 0)
        Me.lblH_Function11.Name = "lblH_Function11"
        Me.lblH_Function11.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function11.TabIndex = 127
        Me.lblH_Function11.Text = "F11"
        Me.lblH_Function11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function10
        '
        Me.lblH_Function10.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function10.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function10.Location = New System.Drawing.Point(895, 0)
        Me.lblH_Function10.Name = "lblH_Function10"
        Me.lblH_Function10.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function10.TabIndex = 126
        Me.lblH_Function10.Text = "F10"
        Me.lblH_Function10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function9
        '
        Me.lblH_Function9.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function9.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function9.Location = New System.Drawing.Point(798, 0)
        Me.lblH_Function9.Name = "lblH_Function9"
        Me.lblH_Function9.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function9.TabIndex = 125
        Me.lblH_Function9.Text = "F9"
        Me.lblH_Function9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function8
        '
        Me.lblH_Function8.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function8.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function8.Location = New System.Drawing.Point(690, 0)
        Me.lblH_Function8.Name = "lblH_Function8"
        Me.lblH_Function8.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function8.TabIndex = 124
        Me.lblH_Function8.Text = "F8"
        Me.lblH_Function8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function7
        '
        Me.lblH_Function7.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function7.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function7.Location = New System.Drawing.Point(594, 0)
        Me.lblH_Function7.Name = "lblH_Function7"
        Me.lblH_Function7.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function7.TabIndex = 123
        Me.lblH_Function7.Text = "F7"
        Me.lblH_Function7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function6
        '
        Me.lblH_Function6.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function6.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function6.Location = New System.Drawing.Point(497, 0)
        Me.lblH_Function6.Name = "lblH_Function6"
        Me.lblH_Function6.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function6.TabIndex = 122
        Me.lblH_Function6.Text = "F6"
        Me.lblH_Function6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function5
        '
        Me.lblH_Function5.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function5.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function5.Location = New System.Drawing.Point(400, 0)
        Me.lblH_Function5.Name = "lblH_Function5"
        Me.lblH_Function5.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function5.TabIndex = 121
        Me.lblH_Function5.Text = "F5"
        Me.lblH_Function5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function4
        '
        Me.lblH_Function4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function4.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function4.Location = New System.Drawing.Point(291, 0)
        Me.lblH_Function4.Name = "lblH_Function4"
        Me.lblH_Function4.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function4.TabIndex = 120
        Me.lblH_Function4.Text = "F4"
        Me.lblH_Function4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function3
        '
        Me.lblH_Function3.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function3.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function3.Location = New System.Drawing.Point(194, 0)
        Me.lblH_Function3.Name = "lblH_Function3"
        Me.lblH_Function3.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function3.TabIndex = 119
        Me.lblH_Function3.Text = "F3"
        Me.lblH_Function3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblH_Function2
        '
        Me.lblH_Function2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.lblH_Function2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Function2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Function2.ForeColor = System.Drawing.Color.Black
        Me.lblH_Function2.Location = New System.Drawing.Point(97, 0)
        Me.lblH_Function2.Name = "lblH_Function2"
        Me.lblH_Function2.Size = New System.Drawing.Size(97, 70)
        Me.lblH_Function2.TabIndex = 118
        Me.lblH_Function2.Text = "F2"
        Me.lblH_Function2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlBankInfo
        '
        Me.pnlBankInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlBankInfo.Controls.Add(Me.btnDeleteBankInfo)
        Me.pnlBankInfo.Controls.Add(Me.rdoSupplyWayCash)
        Me.pnlBankInfo.Controls.Add(Me.rdoSupplyWayPostOffice)
        Me.pnlBankInfo.Controls.Add(Me.rdoSupplyWayBank)
        Me.pnlBankInfo.Controls.Add(Me.pnlCash)
        Me.pnlBankInfo.Controls.Add(Me.pnlPostOffice)
        Me.pnlBankInfo.Controls.Add(Me.pnlBank)
        Me.pnlBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlBankInfo.Location = New System.Drawing.Point(742, 185)
        Me.pnlBankInfo.Name = "pnlBankInfo"
        Me.pnlBankInfo.Size = New System.Drawing.Size(430, 225)
        Me.pnlBankInfo.TabIndex = 7
        '
        'btnDeleteBankInfo
        '
        Me.btnDeleteBankInfo.BackColor = System.Drawing.Color.White
        Me.btnDeleteBankInfo.BackgroundImage = My.Resources.Resources.臨時画面振込背景
        Me.btnDeleteBankInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteBankInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteBankInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.btnDeleteBankInfo.Location = New System.Drawing.Point(300, 195)
        Me.btnDeleteBankInfo.Name = "btnDeleteBankInfo"
        Me.btnDeleteBankInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDeleteBankInfo.Size = New System.Drawing.Size(110, 24)
        Me.btnDeleteBankInfo.TabIndex = 6
        Me.btnDeleteBankInfo.TabStop = False
        Me.btnDeleteBankInfo.Text = "口座情報削除"
        Me.btnDeleteBankInfo.UseVisualStyleBackColor = False
        '
        'rdoSupplyWayCash
        '
        Me.rdoSupplyWayCash.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoSupplyWayCash.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.rdoSupplyWayCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoSupplyWayCash.CheckedBackgroundImage = My.Resources.Resources.臨時画面ボタン120_30選択
        Me.rdoSupplyWayCash.CheckedForeColor = System.Drawing.Color.Empty
        Me.rdoSupplyWayCash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoSupplyWayCash.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.rdoSupplyWayCash.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoSupplyWayCash.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSupplyWayCash.Location = New System.Drawing.Point(286, 18)
        Me.rdoSupplyWayCash.Name = "rdoSupplyWayCash"
        Me.rdoSupplyWayCash.Size = New System.Drawing.Size(120, 28)
        Me.rdoSupplyWayCash.TabIndex = 2
        Me.rdoSupplyWayCash.TabStop = True
        Me.rdoSupplyWayCash.Text = "現金支給"
        Me.rdoSupplyWayCash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoSupplyWayCash.UseVisualStyleBackColor = True
        '
        'rdoSupplyWayPostOffice
        '
        Me.rdoSupplyWayPostOffice.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoSupplyWayPostOffice.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.rdoSupplyWayPostOffice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoSupplyWayPostOffice.CheckedBackgroundImage = My.Resources.Resources.臨時画面ボタン120_30選択
        Me.rdoSupplyWayPostOffice.CheckedForeColor = System.Drawing.Color.Empty
        Me.rdoSupplyWayPostOffice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoSupplyWayPostOffice.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.rdoSupplyWayPostOffice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoSupplyWayPostOffice.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSupplyWayPostOffice.Location = New System.Drawing.Point(156, 18)
        Me.rdoSupplyWayPostOffice.Name = "rdoSupplyWayPostOffice"
        Me.rdoSupplyWayPostOffice.Size = New System.Drawing.Size(120, 28)
        Me.rdoSupplyWayPostOffice.TabIndex = 1
        Me.rdoSupplyWayPostOffice.TabStop = True
        Me.rdoSupplyWayPostOffice.Text = "ゆうちょ振込"
        Me.rdoSupplyWayPostOffice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoSupplyWayPostOffice.UseVisualStyleBackColor = True
        '
        'rdoSupplyWayBank
        '
        Me.rdoSupplyWayBank.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdoSupplyWayBank.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.rdoSupplyWayBank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rdoSupplyWayBank.CheckedBackgroundImage = My.Resources.Resources.臨時画面ボタン120_30選択
        Me.rdoSupplyWayBank.CheckedForeColor = System.Drawing.Color.Empty
        Me.rdoSupplyWayBank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoSupplyWayBank.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.rdoSupplyWayBank.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoSupplyWayBank.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoSupplyWayBank.Location = New System.Drawing.Point(26, 18)
        Me.rdoSupplyWayBank.Name = "rdoSupplyWayBank"
        Me.rdoSupplyWayBank.Size = New System.Drawing.Size(120, 28)
        Me.rdoSupplyWayBank.TabIndex = 0
        Me.rdoSupplyWayBank.TabStop = True
        Me.rdoSupplyWayBank.Text = "銀行振込"
        Me.rdoSupplyWayBank.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdoSupplyWayBank.UseVisualStyleBackColor = True
        '
        'pnlCash
        '
        Me.pnlCash.BackColor = System.Drawing.Color.Transparent
        Me.pnlCash.Controls.Add(Me.lblH_Cash)
        Me.pnlCash.Location = New System.Drawing.Point(92, 87)
        Me.pnlCash.Name = "pnlCash"
        Me.pnlCash.Size = New System.Drawing.Size(255, 94)
        Me.pnlCash.TabIndex = 5
        '
        'lblH_Cash
        '
        Me.lblH_Cash.BackColor = System.Drawing.Color.Transparent
        Me.lblH_Cash.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Cash.Location = New System.Drawing.Point(3, 24)
        Me.lblH_Cash.Name = "lblH_Cash"
        Me.lblH_Cash.Size = New System.Drawing.Size(249, 43)
        Me.lblH_Cash.TabIndex = 26
        Me.lblH_Cash.Text = "現金での支給を行います。"
        Me.lblH_Cash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPostOffice
        '
        Me.pnlPostOffice.BackColor = System.Drawing.Color.Transparent
        Me.pnlPostOffice.Controls.Add(Me.txtBookAccountName)
        Me.pnlPostOffice.Controls.Add(Me.lblH_BookAccountName)
        Me.pnlPostOffice.Controls.Add(Me.txtBookNo1)
        Me.pnlPostOffice.Controls.Add(Me.lblH_BookNo1)
        Me.pnlPostOffice.Controls.Add(Me.txtBookNo0)
        Me.pnlPostOffice.Controls.Add(Me.lblH_BookNo0)
        Me.pnlPostOffice.Location = New System.Drawing.Point(20, 92)
        Me.pnlPostOffice.Name = "pnlPostOffice"
        Me.pnlPostOffice.Size = New System.Drawing.Size(395, 82)
        Me.pnlPostOffice.TabIndex = 4
        '
        'txtBookAccountName
        '
        Me.txtBookAccountName.BackColor = System.Drawing.Color.White
        Me.txtBookAccountName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookAccountName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBookAccountName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBookAccountName.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBookAccountName.Location = New System.Drawing.Point(89, 57)
        Me.txtBookAccountName.MaxLength = 30
        Me.txtBookAccountName.Name = "txtBookAccountName"
        Me.txtBookAccountName.Size = New System.Drawing.Size(301, 23)
        Me.txtBookAccountName.TabIndex = 2
        Me.txtBookAccountName.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎ"
        '
        'lblH_BookAccountName
        '
        Me.lblH_BookAccountName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BookAccountName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BookAccountName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BookAccountName.ForeColor = System.Drawing.Color.White
        Me.lblH_BookAccountName.Location = New System.Drawing.Point(0, 57)
        Me.lblH_BookAccountName.Name = "lblH_BookAccountName"
        Me.lblH_BookAccountName.Size = New System.Drawing.Size(90, 22)
        Me.lblH_BookAccountName.TabIndex = 32
        Me.lblH_BookAccountName.Text = "名義人"
        Me.lblH_BookAccountName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBookNo1
        '
        Me.txtBookNo1.BackColor = System.Drawing.Color.White
        Me.txtBookNo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookNo1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtBookNo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBookNo1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBookNo1.Location = New System.Drawing.Point(89, 29)
        Me.txtBookNo1.MaxLength = 8
        Me.txtBookNo1.Name = "txtBookNo1"
        Me.txtBookNo1.Size = New System.Drawing.Size(101, 26)
        Me.txtBookNo1.TabIndex = 1
        Me.txtBookNo1.Text = "01234567"
        Me.txtBookNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH_BookNo1
        '
        Me.lblH_BookNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BookNo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BookNo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BookNo1.ForeColor = System.Drawing.Color.White
        Me.lblH_BookNo1.Location = New System.Drawing.Point(0, 29)
        Me.lblH_BookNo1.Name = "lblH_BookNo1"
        Me.lblH_BookNo1.Size = New System.Drawing.Size(90, 25)
        Me.lblH_BookNo1.TabIndex = 27
        Me.lblH_BookNo1.Text = "番号"
        Me.lblH_BookNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBookNo0
        '
        Me.txtBookNo0.BackColor = System.Drawing.Color.White
        Me.txtBookNo0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookNo0.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtBookNo0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBookNo0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBookNo0.Location = New System.Drawing.Point(89, 0)
        Me.txtBookNo0.MaxLength = 5
        Me.txtBookNo0.Name = "txtBookNo0"
        Me.txtBookNo0.Size = New System.Drawing.Size(70, 26)
        Me.txtBookNo0.TabIndex = 0
        Me.txtBookNo0.Text = "01234"
        Me.txtBookNo0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH_BookNo0
        '
        Me.lblH_BookNo0.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BookNo0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BookNo0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BookNo0.ForeColor = System.Drawing.Color.White
        Me.lblH_BookNo0.Location = New System.Drawing.Point(0, 0)
        Me.lblH_BookNo0.Name = "lblH_BookNo0"
        Me.lblH_BookNo0.Size = New System.Drawing.Size(90, 26)
        Me.lblH_BookNo0.TabIndex = 25
        Me.lblH_BookNo0.Text = "記号"
        Me.lblH_BookNo0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBank
        '
        Me.pnlBank.BackColor = System.Drawing.Color.Transparent
        Me.pnlBank.Controls.Add(Me.rdoBankItem4)
        Me.pnlBank.Controls.Add(Me.txtAccountName)
        Me.pnlBank.Controls.Add(Me.txtAccountNo)
        Me.pnlBank.Controls.Add(Me.lblBranchName)
        Me.pnlBank.Controls.Add(Me.txtBranchNameNo)
        Me.pnlBank.Controls.Add(Me.lblBankName)
        Me.pnlBank.Controls.Add(Me.txtBankNameNo)
        Me.pnlBank.Controls.Add(Me.rdoBankItem1)
        Me.pnlBank.Controls.Add(Me.rdoBankItem0)
        Me.pnlBank.Controls.Add(Me.lblH_AccountName)
        Me.pnlBank.Controls.Add(Me.lblH_AccountNo)
        Me.pnlBank.Controls.Add(Me.lblH_BranchName)
        Me.pnlBank.Controls.Add(Me.lblH_BankName)
        Me.pnlBank.Controls.Add(Me.lblH_BankItem)
        Me.pnlBank.Location = New System.Drawing.Point(20, 54)
        Me.pnlBank.Name = "pnlBank"
        Me.pnlBank.Size = New System.Drawing.Size(395, 141)
        Me.pnlBank.TabIndex = 3
        '
        'rdoBankItem4
        '
        Me.rdoBankItem4.AutoSize = True
        Me.rdoBankItem4.BackColor = System.Drawing.Color.Transparent
        Me.rdoBankItem4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoBankItem4.Location = New System.Drawing.Point(220, 3)
        Me.rdoBankItem4.Name = "rdoBankItem4"
        Me.rdoBankItem4.Size = New System.Drawing.Size(57, 19)
        Me.rdoBankItem4.TabIndex = 2
        Me.rdoBankItem4.Text = "貯蓄"
        Me.rdoBankItem4.UseVisualStyleBackColor = False
        '
        'txtAccountName
        '
        Me.txtAccountName.BackColor = System.Drawing.Color.White
        Me.txtAccountName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccountName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAccountName.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAccountName.Location = New System.Drawing.Point(89, 112)
        Me.txtAccountName.MaxLength = 30
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(301, 23)
        Me.txtAccountName.TabIndex = 6
        Me.txtAccountName.Text = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎ"
        '
        'txtAccountNo
        '
        Me.txtAccountNo.BackColor = System.Drawing.Color.White
        Me.txtAccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountNo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtAccountNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAccountNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccountNo.Location = New System.Drawing.Point(89, 84)
        Me.txtAccountNo.MaxLength = 7
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.Size = New System.Drawing.Size(101, 26)
        Me.txtAccountNo.TabIndex = 5
        Me.txtAccountNo.Text = "0123456"
        Me.txtAccountNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBranchName
        '
        Me.lblBranchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBranchName.Location = New System.Drawing.Point(159, 56)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(231, 26)
        Me.lblBranchName.TabIndex = 36
        Me.lblBranchName.TabStop = False
        Me.lblBranchName.Text = "2"
        Me.lblBranchName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBranchNameNo
        '
        Me.txtBranchNameNo.BackColor = System.Drawing.Color.White
        Me.txtBranchNameNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchNameNo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!)
        Me.txtBranchNameNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBranchNameNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBranchNameNo.Location = New System.Drawing.Point(89, 56)
        Me.txtBranchNameNo.MaxLength = 3
        Me.txtBranchNameNo.Name = "txtBranchNameNo"
        Me.txtBranchNameNo.Size = New System.Drawing.Size(71, 26)
        Me.txtBranchNameNo.TabIndex = 4
        Me.txtBranchNameNo.Text = "01234"
        Me.txtBranchNameNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBankName
        '
        Me.lblBankName.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblBankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBankName.Location = New System.Drawing.Point(159, 28)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(231, 26)
        Me.lblBankName.TabIndex = 34
        Me.lblBankName.TabStop = False
        Me.lblBankName.Text = "○○○○○○銀行"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBankNameNo
        '
        Me.txtBankNameNo.BackColor = System.Drawing.Color.White
        Me.txtBankNameNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankNameNo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBankNameNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtBankNameNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBankNameNo.Location = New System.Drawing.Point(89, 28)
        Me.txtBankNameNo.MaxLength = 4
        Me.txtBankNameNo.Name = "txtBankNameNo"
        Me.txtBankNameNo.Size = New System.Drawing.Size(71, 26)
        Me.txtBankNameNo.TabIndex = 3
        Me.txtBankNameNo.Text = "0123"
        Me.txtBankNameNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoBankItem1
        '
        Me.rdoBankItem1.AutoSize = True
        Me.rdoBankItem1.BackColor = System.Drawing.Color.Transparent
        Me.rdoBankItem1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoBankItem1.Location = New System.Drawing.Point(157, 3)
        Me.rdoBankItem1.Name = "rdoBankItem1"
        Me.rdoBankItem1.Size = New System.Drawing.Size(57, 19)
        Me.rdoBankItem1.TabIndex = 1
        Me.rdoBankItem1.Text = "当座"
        Me.rdoBankItem1.UseVisualStyleBackColor = False
        '
        'rdoBankItem0
        '
        Me.rdoBankItem0.AutoSize = True
        Me.rdoBankItem0.BackColor = System.Drawing.Color.Transparent
        Me.rdoBankItem0.Checked = True
        Me.rdoBankItem0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdoBankItem0.Location = New System.Drawing.Point(96, 3)
        Me.rdoBankItem0.Name = "rdoBankItem0"
        Me.rdoBankItem0.Size = New System.Drawing.Size(57, 19)
        Me.rdoBankItem0.TabIndex = 0
        Me.rdoBankItem0.TabStop = True
        Me.rdoBankItem0.Text = "普通"
        Me.rdoBankItem0.UseVisualStyleBackColor = False
        '
        'lblH_AccountName
        '
        Me.lblH_AccountName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AccountName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AccountName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AccountName.ForeColor = System.Drawing.Color.White
        Me.lblH_AccountName.Location = New System.Drawing.Point(0, 112)
        Me.lblH_AccountName.Name = "lblH_AccountName"
        Me.lblH_AccountName.Size = New System.Drawing.Size(90, 23)
        Me.lblH_AccountName.TabIndex = 30
        Me.lblH_AccountName.Text = "名義人"
        Me.lblH_AccountName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_AccountNo
        '
        Me.lblH_AccountNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AccountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AccountNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AccountNo.ForeColor = System.Drawing.Color.White
        Me.lblH_AccountNo.Location = New System.Drawing.Point(0, 84)
        Me.lblH_AccountNo.Name = "lblH_AccountNo"
        Me.lblH_AccountNo.Size = New System.Drawing.Size(90, 26)
        Me.lblH_AccountNo.TabIndex = 29
        Me.lblH_AccountNo.Text = "口座番号"
        Me.lblH_AccountNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_BranchName
        '
        Me.lblH_BranchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BranchName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BranchName.ForeColor = System.Drawing.Color.White
        Me.lblH_BranchName.Location = New System.Drawing.Point(0, 56)
        Me.lblH_BranchName.Name = "lblH_BranchName"
        Me.lblH_BranchName.Size = New System.Drawing.Size(90, 26)
        Me.lblH_BranchName.TabIndex = 28
        Me.lblH_BranchName.Text = "支店名"
        Me.lblH_BranchName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_BankName
        '
        Me.lblH_BankName.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BankName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BankName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BankName.ForeColor = System.Drawing.Color.White
        Me.lblH_BankName.Location = New System.Drawing.Point(0, 28)
        Me.lblH_BankName.Name = "lblH_BankName"
        Me.lblH_BankName.Size = New System.Drawing.Size(90, 26)
        Me.lblH_BankName.TabIndex = 27
        Me.lblH_BankName.Text = "銀行名"
        Me.lblH_BankName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_BankItem
        '
        Me.lblH_BankItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_BankItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_BankItem.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_BankItem.ForeColor = System.Drawing.Color.White
        Me.lblH_BankItem.Location = New System.Drawing.Point(0, 0)
        Me.lblH_BankItem.Name = "lblH_BankItem"
        Me.lblH_BankItem.Size = New System.Drawing.Size(90, 26)
        Me.lblH_BankItem.TabIndex = 26
        Me.lblH_BankItem.Text = "科目"
        Me.lblH_BankItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFamilyInfo
        '
        Me.pnlFamilyInfo.Controls.Add(Me.dgvFamilyInfo)
        Me.pnlFamilyInfo.Controls.Add(Me.btnFamilyInfoNarrow)
        Me.pnlFamilyInfo.Controls.Add(Me.btnFamilyInfoWide)
        Me.pnlFamilyInfo.Controls.Add(Me.lblH_FamilyInfo)
        Me.pnlFamilyInfo.Location = New System.Drawing.Point(20, 441)
        Me.pnlFamilyInfo.Name = "pnlFamilyInfo"
        Me.pnlFamilyInfo.Size = New System.Drawing.Size(1165, 199)
        Me.pnlFamilyInfo.TabIndex = 8
        '
        'dgvFamilyInfo
        '
        Me.dgvFamilyInfo.AllowUserToAddRows = False
        Me.dgvFamilyInfo.AllowUserToDeleteRows = False
        Me.dgvFamilyInfo.AllowUserToResizeColumns = False
        Me.dgvFamilyInfo.AllowUserToResizeRows = False
        Me.dgvFamilyInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFamilyInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvFamilyInfo.ColumnHeadersHeight = 27
        Me.dgvFamilyInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFamilyInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col状況, Me.col漢字氏名, Me.col続柄, Me.col性別, Me.col年齢, Me.col生年月日, Me.col給付額, Me.col個人番号, Me.col消除事由, Me.colカナ氏名, Me.col住民区分, Me.col加算対象})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFamilyInfo.DefaultCellStyle = DataGridViewCellStyle42
        Me.dgvFamilyInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvFamilyInfo.Location = New System.Drawing.Point(0, 22)
        Me.dgvFamilyInfo.MultiSelect = False
        Me.dgvFamilyInfo.Name = "dgvFamilyInfo"
        Me.dgvFamilyInfo.RowHeadersVisible = False
        Me.dgvFamilyInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvFamilyInfo.RowTemplate.Height = 26
        Me.dgvFamilyInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFamilyInfo.Size = New System.Drawing.Size(737, 177)
        Me.dgvFamilyInfo.TabIndex = 0
        '
        'col状況
        '
        Me.col状況.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col状況.DefaultCellStyle = DataGridViewCellStyle43
        Me.col状況.FillWeight = 75.0!
        Me.col状況.HeaderText = ""
        Me.col状況.MinimumWidth = 75
        Me.col状況.Name = "col状況"
        Me.col状況.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col状況.Width = 75
        '
        'col漢字氏名
        '
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle89.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.col漢字氏名.DefaultCellStyle = DataGridViewCellStyle89
        Me.col漢字氏名.FillWeight = 130.0!
        Me.col漢字氏名.HeaderText = "漢字氏名"
        Me.col漢字氏名.MinimumWidth = 130
        Me.col漢字氏名.Name = "col漢字氏名"
        Me.col漢字氏名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col漢字氏名.Width = 130
        '
        'col続柄
        '
        DataGridViewCellStyle90.ForeColor = System.Drawing.Color.Black
        Me.col続柄.DefaultCellStyle = DataGridViewCellStyle90
        Me.col続柄.FillWeight = 90.0!
        Me.col続柄.HeaderText = "続柄"
        Me.col続柄.MinimumWidth = 90
        Me.col続柄.Name = "col続柄"
        Me.col続柄.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col続柄.Width = 90
        '
        'col性別
        '
        Me.col性別.FillWeight = 50.0!
        Me.col性別.HeaderText = "性別"
        Me.col性別.MinimumWidth = 50
        Me.col性別.Name = "col性別"
        Me.col性別.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col性別.Width = 50
        '
        'col年齢
        '
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.col年齢.DefaultCellStyle = DataGridViewCellStyle4
        Me.col年齢.FillWeight = 50.0!
        Me.col年齢.HeaderText = "年齢"
        Me.col年齢.MinimumWidth = 50
        Me.col年齢.Name = "col年齢"
        Me.col年齢.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col年齢.Width = 50
        '
        'col生年月日
        '
        Me.col生年月日.FillWeight = 90.0!
        Me.col生年月日.HeaderText = "生年月日"
        Me.col生年月日.MinimumWidth = 90
        Me.col生年月日.Name = "col生年月日"
        Me.col生年月日.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col生年月日.Width = 90
        '
        'col給付額
        '
        Me.col給付額.FillWeight = 70.0!
        Me.col給付額.HeaderText = "給付額"
        Me.col給付額.MinimumWidth = 70
        Me.col給付額.Name = "col給付額"
        Me.col給付額.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col給付額.Width = 70
        '
        'col個人番号
        '
        Me.col個人番号.HeaderText = "宛名番号"
        Me.col個人番号.MinimumWidth = 100
        Me.col個人番号.Name = "col個人番号"
        Me.col個人番号.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'col消除事由
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col消除事由.DefaultCellStyle = DataGridViewCellStyle5
        Me.col消除事由.HeaderText = "消除事由"
        Me.col消除事由.MinimumWidth = 100
        Me.col消除事由.Name = "col消除事由"
        Me.col消除事由.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colカナ氏名
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colカナ氏名.DefaultCellStyle = DataGridViewCellStyle6
        Me.colカナ氏名.FillWeight = 150.0!
        Me.colカナ氏名.HeaderText = "カナ氏名"
        Me.colカナ氏名.MinimumWidth = 150
        Me.colカナ氏名.Name = "colカナ氏名"
        Me.colカナ氏名.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colカナ氏名.Width = 150
        '
        'col住民区分
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.col住民区分.DefaultCellStyle = DataGridViewCellStyle2
        Me.col住民区分.HeaderText = "住民区分"
        Me.col住民区分.Name = "col住民区分"
        Me.col住民区分.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col住民区分.Width = 80
        '
        'col加算対象
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col加算対象.DefaultCellStyle = DataGridViewCellStyle3
        Me.col加算対象.FillWeight = 360.0!
        Me.col加算対象.HeaderText = "加算対象"
        Me.col加算対象.Name = "col加算対象"
        Me.col加算対象.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.col加算対象.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.col加算対象.Visible = False
        Me.col加算対象.Width = 360
        '
        'btnFamilyInfoNarrow
        '
        Me.btnFamilyInfoNarrow.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.btnFamilyInfoNarrow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFamilyInfoNarrow.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFamilyInfoNarrow.ForeColor = System.Drawing.Color.White
        Me.btnFamilyInfoNarrow.Location = New System.Drawing.Point(1136, 1)
        Me.btnFamilyInfoNarrow.Name = "btnFamilyInfoNarrow"
        Me.btnFamilyInfoNarrow.Size = New System.Drawing.Size(28, 21)
        Me.btnFamilyInfoNarrow.TabIndex = 2
        Me.btnFamilyInfoNarrow.Text = "<<"
        Me.btnFamilyInfoNarrow.UseVisualStyleBackColor = False
        '
        'btnFamilyInfoWide
        '
        Me.btnFamilyInfoWide.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.btnFamilyInfoWide.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFamilyInfoWide.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFamilyInfoWide.ForeColor = System.Drawing.Color.White
        Me.btnFamilyInfoWide.Location = New System.Drawing.Point(709, 1)
        Me.btnFamilyInfoWide.Name = "btnFamilyInfoWide"
        Me.btnFamilyInfoWide.Size = New System.Drawing.Size(28, 21)
        Me.btnFamilyInfoWide.TabIndex = 1
        Me.btnFamilyInfoWide.Text = ">>"
        Me.btnFamilyInfoWide.UseVisualStyleBackColor = False
        '
        'lblH_FamilyInfo
        '
        Me.lblH_FamilyInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_FamilyInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_FamilyInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_FamilyInfo.ForeColor = System.Drawing.Color.White
        Me.lblH_FamilyInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblH_FamilyInfo.Name = "lblH_FamilyInfo"
        Me.lblH_FamilyInfo.Size = New System.Drawing.Size(736, 23)
        Me.lblH_FamilyInfo.TabIndex = 58
        Me.lblH_FamilyInfo.Text = "申請者・給付対象者"
        Me.lblH_FamilyInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlReason
        '
        Me.pnlReason.Controls.Add(Me.cmbReason)
        Me.pnlReason.Controls.Add(Me.lblH_Reason)
        Me.pnlReason.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlReason.Location = New System.Drawing.Point(758, 152)
        Me.pnlReason.Name = "pnlReason"
        Me.pnlReason.Size = New System.Drawing.Size(395, 30)
        Me.pnlReason.TabIndex = 5
        Me.pnlReason.Visible = False
        '
        'cmbReason
        '
        Me.cmbReason.BackColor = System.Drawing.Color.White
        Me.cmbReason.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReason.Font = New System.Drawing.Font("MS UI Gothic", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbReason.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbReason.FormattingEnabled = True
        Me.cmbReason.Location = New System.Drawing.Point(90, 0)
        Me.cmbReason.Name = "cmbReason"
        Me.cmbReason.Size = New System.Drawing.Size(300, 25)
        Me.cmbReason.TabIndex = 0
        '
        'lblH_Reason
        '
        Me.lblH_Reason.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Reason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Reason.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Reason.ForeColor = System.Drawing.Color.White
        Me.lblH_Reason.Location = New System.Drawing.Point(0, 0)
        Me.lblH_Reason.Name = "lblH_Reason"
        Me.lblH_Reason.Size = New System.Drawing.Size(90, 25)
        Me.lblH_Reason.TabIndex = 62
        Me.lblH_Reason.Text = "返戻理由"
        Me.lblH_Reason.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHeader
        '
        Me.pnlHeader.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHeader.Controls.Add(Me.lblFormName)
        Me.pnlHeader.Controls.Add(Me.lblDeputy)
        Me.pnlHeader.Controls.Add(Me.lblAcceptTerminal)
        Me.pnlHeader.Controls.Add(Me.lblAcceptPlace)
        Me.pnlHeader.Controls.Add(Me.lblH_AcceptTerminal)
        Me.pnlHeader.Controls.Add(Me.txtAcceptDate)
        Me.pnlHeader.Controls.Add(Me.btnAcceptDate)
        Me.pnlHeader.Controls.Add(Me.lblH_AcceptDate)
        Me.pnlHeader.Controls.Add(Me.lblH_AcceptPlace)
        Me.pnlHeader.Controls.Add(Me.txtBarcode)
        Me.pnlHeader.Controls.Add(Me.lblH_Barcode)
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1020, 82)
        Me.pnlHeader.TabIndex = 0
        '
        'lblFormName
        '
        Me.lblFormName.BackColor = System.Drawing.Color.Transparent
        Me.lblFormName.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.lblFormName.Location = New System.Drawing.Point(20, 43)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(375, 36)
        Me.lblFormName.TabIndex = 87
        Me.lblFormName.Text = "画面名"
        Me.lblFormName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeputy
        '
        Me.lblDeputy.AutoSize = True
        Me.lblDeputy.BackColor = System.Drawing.Color.Transparent
        Me.lblDeputy.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDeputy.ForeColor = System.Drawing.Color.White
        Me.lblDeputy.Location = New System.Drawing.Point(500, 47)
        Me.lblDeputy.Name = "lblDeputy"
        Me.lblDeputy.Size = New System.Drawing.Size(109, 19)
        Me.lblDeputy.TabIndex = 86
        Me.lblDeputy.Text = "代理人申込"
        '
        'lblAcceptTerminal
        '
        Me.lblAcceptTerminal.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblAcceptTerminal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAcceptTerminal.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAcceptTerminal.Location = New System.Drawing.Point(809, 43)
        Me.lblAcceptTerminal.Name = "lblAcceptTerminal"
        Me.lblAcceptTerminal.Size = New System.Drawing.Size(191, 26)
        Me.lblAcceptTerminal.TabIndex = 4
        Me.lblAcceptTerminal.TabStop = False
        Me.lblAcceptTerminal.Text = "市役所一号機"
        Me.lblAcceptTerminal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAcceptPlace
        '
        Me.lblAcceptPlace.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblAcceptPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAcceptPlace.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAcceptPlace.Location = New System.Drawing.Point(809, 14)
        Me.lblAcceptPlace.Name = "lblAcceptPlace"
        Me.lblAcceptPlace.Size = New System.Drawing.Size(191, 26)
        Me.lblAcceptPlace.TabIndex = 3
        Me.lblAcceptPlace.TabStop = False
        Me.lblAcceptPlace.Text = "○○市役所"
        Me.lblAcceptPlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblH_AcceptTerminal
        '
        Me.lblH_AcceptTerminal.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AcceptTerminal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AcceptTerminal.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AcceptTerminal.ForeColor = System.Drawing.Color.White
        Me.lblH_AcceptTerminal.Location = New System.Drawing.Point(720, 43)
        Me.lblH_AcceptTerminal.Name = "lblH_AcceptTerminal"
        Me.lblH_AcceptTerminal.Size = New System.Drawing.Size(90, 26)
        Me.lblH_AcceptTerminal.TabIndex = 18
        Me.lblH_AcceptTerminal.Text = "受付端末"
        Me.lblH_AcceptTerminal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAcceptDate
        '
        Me.txtAcceptDate.BackColor = System.Drawing.Color.White
        Me.txtAcceptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAcceptDate.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAcceptDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtAcceptDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAcceptDate.Location = New System.Drawing.Point(394, 14)
        Me.txtAcceptDate.MaxLength = 20
        Me.txtAcceptDate.Name = "txtAcceptDate"
        Me.txtAcceptDate.Size = New System.Drawing.Size(186, 26)
        Me.txtAcceptDate.TabIndex = 1
        Me.txtAcceptDate.Text = "平成21年12月21日"
        '
        'btnAcceptDate
        '
        Me.btnAcceptDate.BackColor = System.Drawing.Color.White
        Me.btnAcceptDate.BackgroundImage = My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnAcceptDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAcceptDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAcceptDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAcceptDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAcceptDate.Location = New System.Drawing.Point(585, 14)
        Me.btnAcceptDate.Name = "btnAcceptDate"
        Me.btnAcceptDate.Size = New System.Drawing.Size(120, 30)
        Me.btnAcceptDate.TabIndex = 2
        Me.btnAcceptDate.Text = "カレンダー"
        Me.btnAcceptDate.UseVisualStyleBackColor = False
        '
        'lblH_AcceptDate
        '
        Me.lblH_AcceptDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AcceptDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AcceptDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AcceptDate.ForeColor = System.Drawing.Color.White
        Me.lblH_AcceptDate.Location = New System.Drawing.Point(305, 14)
        Me.lblH_AcceptDate.Name = "lblH_AcceptDate"
        Me.lblH_AcceptDate.Size = New System.Drawing.Size(90, 26)
        Me.lblH_AcceptDate.TabIndex = 15
        Me.lblH_AcceptDate.Text = "受付日"
        Me.lblH_AcceptDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_AcceptPlace
        '
        Me.lblH_AcceptPlace.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_AcceptPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_AcceptPlace.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_AcceptPlace.ForeColor = System.Drawing.Color.White
        Me.lblH_AcceptPlace.Location = New System.Drawing.Point(720, 14)
        Me.lblH_AcceptPlace.Name = "lblH_AcceptPlace"
        Me.lblH_AcceptPlace.Size = New System.Drawing.Size(90, 26)
        Me.lblH_AcceptPlace.TabIndex = 13
        Me.lblH_AcceptPlace.Text = "受付場所"
        Me.lblH_AcceptPlace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.txtBarcode.Size = New System.Drawing.Size(186, 26)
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
        'pnlFamilyStateInfo
        '
        Me.pnlFamilyStateInfo.Controls.Add(Me.lblH_ReprintCount)
        Me.pnlFamilyStateInfo.Controls.Add(Me.lblReprintCount)
        Me.pnlFamilyStateInfo.Controls.Add(Me.chkNotReach)
        Me.pnlFamilyStateInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlFamilyStateInfo.Location = New System.Drawing.Point(758, 121)
        Me.pnlFamilyStateInfo.Name = "pnlFamilyStateInfo"
        Me.pnlFamilyStateInfo.Size = New System.Drawing.Size(395, 30)
        Me.pnlFamilyStateInfo.TabIndex = 4
        '
        'lblH_ReprintCount
        '
        Me.lblH_ReprintCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_ReprintCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_ReprintCount.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_ReprintCount.ForeColor = System.Drawing.Color.White
        Me.lblH_ReprintCount.Location = New System.Drawing.Point(0, 0)
        Me.lblH_ReprintCount.Name = "lblH_ReprintCount"
        Me.lblH_ReprintCount.Size = New System.Drawing.Size(90, 25)
        Me.lblH_ReprintCount.TabIndex = 93
        Me.lblH_ReprintCount.Text = "再発行回数"
        Me.lblH_ReprintCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblReprintCount
        '
        Me.lblReprintCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.lblReprintCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReprintCount.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblReprintCount.Location = New System.Drawing.Point(89, 0)
        Me.lblReprintCount.Name = "lblReprintCount"
        Me.lblReprintCount.Size = New System.Drawing.Size(101, 25)
        Me.lblReprintCount.TabIndex = 64
        Me.lblReprintCount.TabStop = False
        Me.lblReprintCount.Text = "1回"
        Me.lblReprintCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkNotReach
        '
        Me.chkNotReach.AutoSize = True
        Me.chkNotReach.BackColor = System.Drawing.Color.Transparent
        Me.chkNotReach.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNotReach.Location = New System.Drawing.Point(235, 4)
        Me.chkNotReach.Name = "chkNotReach"
        Me.chkNotReach.Size = New System.Drawing.Size(154, 19)
        Me.chkNotReach.TabIndex = 0
        Me.chkNotReach.Text = "申請勧奨通知不達"
        Me.chkNotReach.UseVisualStyleBackColor = False
        Me.chkNotReach.Visible = False
        '
        'pnlAgain
        '
        Me.pnlAgain.Controls.Add(Me.cmbAgain)
        Me.pnlAgain.Controls.Add(Me.lblH_Again)
        Me.pnlAgain.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlAgain.Location = New System.Drawing.Point(1021, 88)
        Me.pnlAgain.Name = "pnlAgain"
        Me.pnlAgain.Size = New System.Drawing.Size(395, 30)
        Me.pnlAgain.TabIndex = 6
        Me.pnlAgain.Visible = False
        '
        'cmbAgain
        '
        Me.cmbAgain.BackColor = System.Drawing.Color.White
        Me.cmbAgain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbAgain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAgain.Font = New System.Drawing.Font("MS UI Gothic", 12.75!)
        Me.cmbAgain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbAgain.FormattingEnabled = True
        Me.cmbAgain.Location = New System.Drawing.Point(90, 0)
        Me.cmbAgain.Name = "cmbAgain"
        Me.cmbAgain.Size = New System.Drawing.Size(300, 25)
        Me.cmbAgain.TabIndex = 0
        '
        'lblH_Again
        '
        Me.lblH_Again.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Again.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Again.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Again.ForeColor = System.Drawing.Color.White
        Me.lblH_Again.Location = New System.Drawing.Point(0, 0)
        Me.lblH_Again.Name = "lblH_Again"
        Me.lblH_Again.Size = New System.Drawing.Size(90, 25)
        Me.lblH_Again.TabIndex = 62
        Me.lblH_Again.Text = "組み戻し"
        Me.lblH_Again.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCover1
        '
        Me.pnlCover1.Controls.Add(Me.lblCover)
        Me.pnlCover1.Location = New System.Drawing.Point(0, 121)
        Me.pnlCover1.Name = "pnlCover1"
        Me.pnlCover1.Size = New System.Drawing.Size(1205, 528)
        Me.pnlCover1.TabIndex = 33
        Me.pnlCover1.Visible = False
        '
        'lblCover
        '
        Me.lblCover.BackColor = System.Drawing.Color.White
        Me.lblCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCover.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCover.ForeColor = System.Drawing.Color.DimGray
        Me.lblCover.Location = New System.Drawing.Point(419, 144)
        Me.lblCover.Name = "lblCover"
        Me.lblCover.Size = New System.Drawing.Size(360, 240)
        Me.lblCover.TabIndex = 33
        Me.lblCover.Text = "しばらくお待ちください"
        Me.lblCover.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCover2
        '
        Me.pnlCover2.Location = New System.Drawing.Point(0, 82)
        Me.pnlCover2.Name = "pnlCover2"
        Me.pnlCover2.Size = New System.Drawing.Size(711, 40)
        Me.pnlCover2.TabIndex = 34
        Me.pnlCover2.Visible = False
        '
        'pnlApplicationInfo
        '
        Me.pnlApplicationInfo.Controls.Add(Me.lblH_PaySum)
        Me.pnlApplicationInfo.Controls.Add(Me.lblPaySum)
        Me.pnlApplicationInfo.Controls.Add(Me.lblH_LastBarcord)
        Me.pnlApplicationInfo.Controls.Add(Me.lblLastBarcord)
        Me.pnlApplicationInfo.Controls.Add(Me.lblH_SendNo)
        Me.pnlApplicationInfo.Controls.Add(Me.lblSendNo)
        Me.pnlApplicationInfo.Location = New System.Drawing.Point(30, 415)
        Me.pnlApplicationInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlApplicationInfo.Name = "pnlApplicationInfo"
        Me.pnlApplicationInfo.Size = New System.Drawing.Size(681, 24)
        Me.pnlApplicationInfo.TabIndex = 2
        '
        'lblH_PaySum
        '
        Me.lblH_PaySum.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_PaySum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_PaySum.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_PaySum.ForeColor = System.Drawing.Color.White
        Me.lblH_PaySum.Location = New System.Drawing.Point(0, 0)
        Me.lblH_PaySum.Margin = New System.Windows.Forms.Padding(0)
        Me.lblH_PaySum.Name = "lblH_PaySum"
        Me.lblH_PaySum.Size = New System.Drawing.Size(90, 23)
        Me.lblH_PaySum.TabIndex = 73
        Me.lblH_PaySum.Text = "給付額計"
        Me.lblH_PaySum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPaySum
        '
        Me.lblPaySum.BackColor = System.Drawing.Color.Transparent
        Me.lblPaySum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPaySum.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPaySum.Location = New System.Drawing.Point(90, 0)
        Me.lblPaySum.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPaySum.Name = "lblPaySum"
        Me.lblPaySum.Size = New System.Drawing.Size(100, 23)
        Me.lblPaySum.TabIndex = 0
        Me.lblPaySum.TabStop = False
        Me.lblPaySum.Text = "30,000円"
        Me.lblPaySum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblH_LastBarcord
        '
        Me.lblH_LastBarcord.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_LastBarcord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_LastBarcord.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_LastBarcord.ForeColor = System.Drawing.Color.White
        Me.lblH_LastBarcord.Location = New System.Drawing.Point(193, 0)
        Me.lblH_LastBarcord.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblH_LastBarcord.Name = "lblH_LastBarcord"
        Me.lblH_LastBarcord.Size = New System.Drawing.Size(90, 23)
        Me.lblH_LastBarcord.TabIndex = 75
        Me.lblH_LastBarcord.Text = "前回バーコード"
        Me.lblH_LastBarcord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblH_LastBarcord.Visible = False
        '
        'lblLastBarcord
        '
        Me.lblLastBarcord.BackColor = System.Drawing.Color.Transparent
        Me.lblLastBarcord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLastBarcord.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLastBarcord.Location = New System.Drawing.Point(283, 0)
        Me.lblLastBarcord.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLastBarcord.Name = "lblLastBarcord"
        Me.lblLastBarcord.Size = New System.Drawing.Size(160, 23)
        Me.lblLastBarcord.TabIndex = 1
        Me.lblLastBarcord.TabStop = False
        Me.lblLastBarcord.Text = "01234567890123"
        Me.lblLastBarcord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLastBarcord.Visible = False
        '
        'lblH_SendNo
        '
        Me.lblH_SendNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_SendNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_SendNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_SendNo.ForeColor = System.Drawing.Color.White
        Me.lblH_SendNo.Location = New System.Drawing.Point(446, 0)
        Me.lblH_SendNo.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblH_SendNo.Name = "lblH_SendNo"
        Me.lblH_SendNo.Size = New System.Drawing.Size(80, 23)
        Me.lblH_SendNo.TabIndex = 78
        Me.lblH_SendNo.Text = "送付番号"
        Me.lblH_SendNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSendNo
        '
        Me.lblSendNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSendNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSendNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSendNo.Location = New System.Drawing.Point(526, 0)
        Me.lblSendNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSendNo.Name = "lblSendNo"
        Me.lblSendNo.Size = New System.Drawing.Size(150, 23)
        Me.lblSendNo.TabIndex = 2
        Me.lblSendNo.TabStop = False
        Me.lblSendNo.Text = "01234567890123"
        Me.lblSendNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlProgressInfo
        '
        Me.pnlProgressInfo.Controls.Add(Me.lblProgressInfo)
        Me.pnlProgressInfo.Location = New System.Drawing.Point(758, 88)
        Me.pnlProgressInfo.Name = "pnlProgressInfo"
        Me.pnlProgressInfo.Size = New System.Drawing.Size(260, 31)
        Me.pnlProgressInfo.TabIndex = 3
        '
        'lblProgressInfo
        '
        Me.lblProgressInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressInfo.ForeColor = System.Drawing.Color.Red
        Me.lblProgressInfo.Location = New System.Drawing.Point(0, 6)
        Me.lblProgressInfo.Name = "lblProgressInfo"
        Me.lblProgressInfo.Size = New System.Drawing.Size(260, 22)
        Me.lblProgressInfo.TabIndex = 0
        Me.lblProgressInfo.Text = "不備理由表示"
        Me.lblProgressInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm個別受付
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1200, 720)
        Me.Controls.Add(Me.pnlProgressInfo)
        Me.Controls.Add(Me.pnlApplicationInfo)
        Me.Controls.Add(Me.pnlAgain)
        Me.Controls.Add(Me.pnlFamilyStateInfo)
        Me.Controls.Add(Me.pnlReason)
        Me.Controls.Add(Me.pnlBankInfo)
        Me.Controls.Add(Me.pnlFunction)
        Me.Controls.Add(Me.tabProgressInfo)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlPersonInfo)
        Me.Controls.Add(Me.pnlFamilyInfo)
        Me.Controls.Add(Me.pnlCover2)
        Me.Controls.Add(Me.pnlCover1)
        Me.KeyPreview = True
        Me.Name = "frm個別受付"
        Me.tabProgressInfo.ResumeLayout(False)
        Me.tbpProgressShow.ResumeLayout(False)
        Me.tbpProgressShow.PerformLayout()
        Me.tbpProgressShowRepayment.ResumeLayout(False)
        Me.tbpProgressShowRepayment.PerformLayout()
        Me.tbpProgressDate.ResumeLayout(False)
        CType(Me.dgvProgressDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPersonInfo.ResumeLayout(False)
        Me.pnlPersonInfo.PerformLayout()
        Me.pnlRegistrantInfo.ResumeLayout(False)
        Me.pnlFunction.ResumeLayout(False)
        Me.pnlBankInfo.ResumeLayout(False)
        Me.pnlCash.ResumeLayout(False)
        Me.pnlPostOffice.ResumeLayout(False)
        Me.pnlPostOffice.PerformLayout()
        Me.pnlBank.ResumeLayout(False)
        Me.pnlBank.PerformLayout()
        Me.pnlFamilyInfo.ResumeLayout(False)
        CType(Me.dgvFamilyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReason.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFamilyStateInfo.ResumeLayout(False)
        Me.pnlFamilyStateInfo.PerformLayout()
        Me.pnlAgain.ResumeLayout(False)
        Me.pnlCover1.ResumeLayout(False)
        Me.pnlApplicationInfo.ResumeLayout(False)
        Me.pnlProgressInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
