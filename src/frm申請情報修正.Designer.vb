<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm申請情報修正
    Inherits EturanKanri.frm受付系画面ベース

#Region "Windows フォーム デザイナーで生成されたコード "

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblH_DateRepayment = New System.Windows.Forms.Label()
        Me.lblH_DatePaySchedule = New System.Windows.Forms.Label()
        Me.lblH_DateDecline = New System.Windows.Forms.Label()
        Me.lblH_DatePay = New System.Windows.Forms.Label()
        Me.lblH_DatePostNotice = New System.Windows.Forms.Label()
        Me.lblH_DateRegBankInfo = New System.Windows.Forms.Label()
        Me.lblH_DateExamine = New System.Windows.Forms.Label()
        Me.lblH_DateAccept = New System.Windows.Forms.Label()
        Me.lblH_DatePostAgain = New System.Windows.Forms.Label()
        Me.lblH_DateReturn = New System.Windows.Forms.Label()
        Me.lblH_DatePost = New System.Windows.Forms.Label()
        Me.lblH_DateUrgePost = New System.Windows.Forms.Label()
        Me.lblH_DateImperfectionPost = New System.Windows.Forms.Label()
        Me.lblH_DateApplicationSendOn = New System.Windows.Forms.Label()
        Me.lblH_DateUrgeSendOn = New System.Windows.Forms.Label()
        Me.txtDateAccept = New TextBoxDate()
        Me.txtDatePost = New TextBoxDate()
        Me.txtDateReturn = New TextBoxDate()
        Me.txtDatePostAgain = New TextBoxDate()
        Me.txtDateUrgePost = New TextBoxDate()
        Me.txtDateImperfectionPost = New TextBoxDate()
        Me.txtDateApplicationSendOn = New TextBoxDate()
        Me.txtDateUrgeSendOn = New TextBoxDate()
        Me.txtDateExamine = New TextBoxDate()
        Me.txtDateRegBankInfo = New TextBoxDate()
        Me.txtDatePostNotice = New TextBoxDate()
        Me.txtDatePaySchedule = New TextBoxDate()
        Me.txtDatePay = New TextBoxDate()
        Me.txtDateRepayment = New TextBoxDate()
        Me.txtDateDecline = New TextBoxDate()
        Me.pnlEditDate = New System.Windows.Forms.Panel()
        Me.btnDatePostSupportTicket = New ButtonCalendar()
        Me.lblH_DatePostSupportTicket = New System.Windows.Forms.Label()
        Me.txtDatePostSupportTicket = New TextBoxDate()
        Me.btnDateOngoing = New ButtonCalendar()
        Me.txtDateOngoing = New TextBoxDate()
        Me.lblH_DateOngoing = New System.Windows.Forms.Label()
        Me.btnDateAgainPost = New ButtonCalendar()
        Me.txtDateAgainPost = New TextBoxDate()
        Me.lblH_DateAgainPost = New System.Windows.Forms.Label()
        Me.btnDateCreateRepaymentData = New ButtonCalendar()
        Me.txtDateCreateRepaymentData = New TextBoxDate()
        Me.lblH_DateCreateRepaymentData = New System.Windows.Forms.Label()
        Me.btnDateRegRepaymentBankInfo = New ButtonCalendar()
        Me.txtDateRegRepaymentBankInfo = New TextBoxDate()
        Me.lblH_DateRegRepaymentBankInfo = New System.Windows.Forms.Label()
        Me.btnDateRepaymentTarget = New ButtonCalendar()
        Me.txtDateRepaymentTarget = New TextBoxDate()
        Me.lblH_DateRepaymentTarget = New System.Windows.Forms.Label()
        Me.btnDateReceiveRepaymentPost = New ButtonCalendar()
        Me.txtDateReceiveRepaymentPost = New TextBoxDate()
        Me.lblH_DateReceiveRepaymentPost = New System.Windows.Forms.Label()
        Me.btnDateRequestRepaymentPost = New ButtonCalendar()
        Me.txtDateRequestRepaymentPost = New TextBoxDate()
        Me.lblH_DateRequestRepaymentPost = New System.Windows.Forms.Label()
        Me.nupReprintCount = New System.Windows.Forms.NumericUpDown()
        Me.lblH_ReprintCount = New System.Windows.Forms.Label()
        Me.btnDateDecline = New ButtonCalendar()
        Me.btnDateRepayment = New ButtonCalendar()
        Me.btnDatePay = New ButtonCalendar()
        Me.btnDatePaySchedule = New ButtonCalendar()
        Me.btnDatePostNotice = New ButtonCalendar()
        Me.btnDateRegBankInfo = New ButtonCalendar()
        Me.btnDateExamine = New ButtonCalendar()
        Me.btnDateAccept = New ButtonCalendar()
        Me.btnDateUrgeSendOn = New ButtonCalendar()
        Me.btnDateApplicationSendOn = New ButtonCalendar()
        Me.btnDateImperfectionPost = New ButtonCalendar()
        Me.btnDateUrgePost = New ButtonCalendar()
        Me.btnDatePostAgain = New ButtonCalendar()
        Me.btnDateReturn = New ButtonCalendar()
        Me.btnDatePost = New ButtonCalendar()
        Me.lblA_ReprintCount = New LabelNoClear()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlEditDate.SuspendLayout()
        CType(Me.nupReprintCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblH_DateRepayment
        '
        Me.lblH_DateRepayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateRepayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateRepayment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateRepayment.ForeColor = System.Drawing.Color.White
        Me.lblH_DateRepayment.Location = New System.Drawing.Point(503, 238)
        Me.lblH_DateRepayment.Name = "lblH_DateRepayment"
        Me.lblH_DateRepayment.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateRepayment.TabIndex = 86
        Me.lblH_DateRepayment.Text = "返金日"
        Me.lblH_DateRepayment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DatePaySchedule
        '
        Me.lblH_DatePaySchedule.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePaySchedule.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePaySchedule.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePaySchedule.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePaySchedule.Location = New System.Drawing.Point(0, 442)
        Me.lblH_DatePaySchedule.Name = "lblH_DatePaySchedule"
        Me.lblH_DatePaySchedule.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePaySchedule.TabIndex = 84
        Me.lblH_DatePaySchedule.Text = "振込予定年月日"
        Me.lblH_DatePaySchedule.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateDecline
        '
        Me.lblH_DateDecline.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateDecline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateDecline.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateDecline.ForeColor = System.Drawing.Color.White
        Me.lblH_DateDecline.Location = New System.Drawing.Point(503, 34)
        Me.lblH_DateDecline.Name = "lblH_DateDecline"
        Me.lblH_DateDecline.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateDecline.TabIndex = 83
        Me.lblH_DateDecline.Text = "辞退年月日"
        Me.lblH_DateDecline.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DatePay
        '
        Me.lblH_DatePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePay.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePay.Location = New System.Drawing.Point(0, 476)
        Me.lblH_DatePay.Name = "lblH_DatePay"
        Me.lblH_DatePay.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePay.TabIndex = 74
        Me.lblH_DatePay.Text = "振込年月日"
        Me.lblH_DatePay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DatePostNotice
        '
        Me.lblH_DatePostNotice.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePostNotice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePostNotice.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePostNotice.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePostNotice.Location = New System.Drawing.Point(0, 408)
        Me.lblH_DatePostNotice.Name = "lblH_DatePostNotice"
        Me.lblH_DatePostNotice.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePostNotice.TabIndex = 73
        Me.lblH_DatePostNotice.Text = "支給通知書類発送年月日"
        Me.lblH_DatePostNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateRegBankInfo
        '
        Me.lblH_DateRegBankInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateRegBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateRegBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateRegBankInfo.ForeColor = System.Drawing.Color.White
        Me.lblH_DateRegBankInfo.Location = New System.Drawing.Point(0, 374)
        Me.lblH_DateRegBankInfo.Name = "lblH_DateRegBankInfo"
        Me.lblH_DateRegBankInfo.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateRegBankInfo.TabIndex = 72
        Me.lblH_DateRegBankInfo.Text = "口座情報入力年月日"
        Me.lblH_DateRegBankInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateExamine
        '
        Me.lblH_DateExamine.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateExamine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateExamine.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateExamine.ForeColor = System.Drawing.Color.White
        Me.lblH_DateExamine.Location = New System.Drawing.Point(0, 306)
        Me.lblH_DateExamine.Name = "lblH_DateExamine"
        Me.lblH_DateExamine.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateExamine.TabIndex = 71
        Me.lblH_DateExamine.Text = "審査済み年月日"
        Me.lblH_DateExamine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateAccept
        '
        Me.lblH_DateAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateAccept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateAccept.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateAccept.ForeColor = System.Drawing.Color.White
        Me.lblH_DateAccept.Location = New System.Drawing.Point(0, 272)
        Me.lblH_DateAccept.Name = "lblH_DateAccept"
        Me.lblH_DateAccept.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateAccept.TabIndex = 70
        Me.lblH_DateAccept.Text = "受付済み年月日"
        Me.lblH_DateAccept.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DatePostAgain
        '
        Me.lblH_DatePostAgain.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePostAgain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePostAgain.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePostAgain.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePostAgain.Location = New System.Drawing.Point(0, 68)
        Me.lblH_DatePostAgain.Name = "lblH_DatePostAgain"
        Me.lblH_DatePostAgain.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePostAgain.TabIndex = 69
        Me.lblH_DatePostAgain.Text = "再発送年月日"
        Me.lblH_DatePostAgain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateReturn
        '
        Me.lblH_DateReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateReturn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateReturn.ForeColor = System.Drawing.Color.White
        Me.lblH_DateReturn.Location = New System.Drawing.Point(0, 34)
        Me.lblH_DateReturn.Name = "lblH_DateReturn"
        Me.lblH_DateReturn.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateReturn.TabIndex = 68
        Me.lblH_DateReturn.Text = "返戻年月日"
        Me.lblH_DateReturn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DatePost
        '
        Me.lblH_DatePost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePost.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePost.Location = New System.Drawing.Point(0, 0)
        Me.lblH_DatePost.Name = "lblH_DatePost"
        Me.lblH_DatePost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePost.TabIndex = 67
        Me.lblH_DatePost.Text = "発送年月日"
        Me.lblH_DatePost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateUrgePost
        '
        Me.lblH_DateUrgePost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateUrgePost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateUrgePost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateUrgePost.ForeColor = System.Drawing.Color.White
        Me.lblH_DateUrgePost.Location = New System.Drawing.Point(0, 136)
        Me.lblH_DateUrgePost.Name = "lblH_DateUrgePost"
        Me.lblH_DateUrgePost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateUrgePost.TabIndex = 87
        Me.lblH_DateUrgePost.Text = "勧奨通知送付年月日"
        Me.lblH_DateUrgePost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateImperfectionPost
        '
        Me.lblH_DateImperfectionPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateImperfectionPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateImperfectionPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateImperfectionPost.ForeColor = System.Drawing.Color.White
        Me.lblH_DateImperfectionPost.Location = New System.Drawing.Point(0, 170)
        Me.lblH_DateImperfectionPost.Name = "lblH_DateImperfectionPost"
        Me.lblH_DateImperfectionPost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateImperfectionPost.TabIndex = 88
        Me.lblH_DateImperfectionPost.Text = "不備通知送付年月日"
        Me.lblH_DateImperfectionPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateApplicationSendOn
        '
        Me.lblH_DateApplicationSendOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateApplicationSendOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateApplicationSendOn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateApplicationSendOn.ForeColor = System.Drawing.Color.White
        Me.lblH_DateApplicationSendOn.Location = New System.Drawing.Point(0, 204)
        Me.lblH_DateApplicationSendOn.Name = "lblH_DateApplicationSendOn"
        Me.lblH_DateApplicationSendOn.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateApplicationSendOn.TabIndex = 89
        Me.lblH_DateApplicationSendOn.Text = "申請書転送年月日"
        Me.lblH_DateApplicationSendOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblH_DateUrgeSendOn
        '
        Me.lblH_DateUrgeSendOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateUrgeSendOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateUrgeSendOn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateUrgeSendOn.ForeColor = System.Drawing.Color.White
        Me.lblH_DateUrgeSendOn.Location = New System.Drawing.Point(0, 238)
        Me.lblH_DateUrgeSendOn.Name = "lblH_DateUrgeSendOn"
        Me.lblH_DateUrgeSendOn.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateUrgeSendOn.TabIndex = 90
        Me.lblH_DateUrgeSendOn.Text = "勧奨通知転送年月日"
        Me.lblH_DateUrgeSendOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDateAccept
        '
        Me.txtDateAccept.BackColor = System.Drawing.Color.White
        Me.txtDateAccept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateAccept.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateAccept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateAccept.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateAccept.Location = New System.Drawing.Point(189, 272)
        Me.txtDateAccept.MaxLength = 20
        Me.txtDateAccept.Name = "txtDateAccept"
        Me.txtDateAccept.Size = New System.Drawing.Size(187, 28)
        Me.txtDateAccept.TabIndex = 14
        Me.txtDateAccept.Text = "平成25年12月31日"
        '
        'txtDatePost
        '
        Me.txtDatePost.BackColor = System.Drawing.Color.White
        Me.txtDatePost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePost.Location = New System.Drawing.Point(189, 0)
        Me.txtDatePost.MaxLength = 20
        Me.txtDatePost.Name = "txtDatePost"
        Me.txtDatePost.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePost.TabIndex = 0
        Me.txtDatePost.Text = "平成25年12月31日"
        '
        'txtDateReturn
        '
        Me.txtDateReturn.BackColor = System.Drawing.Color.White
        Me.txtDateReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateReturn.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateReturn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateReturn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateReturn.Location = New System.Drawing.Point(189, 34)
        Me.txtDateReturn.MaxLength = 20
        Me.txtDateReturn.Name = "txtDateReturn"
        Me.txtDateReturn.Size = New System.Drawing.Size(187, 28)
        Me.txtDateReturn.TabIndex = 2
        Me.txtDateReturn.Text = "平成25年12月31日"
        '
        'txtDatePostAgain
        '
        Me.txtDatePostAgain.BackColor = System.Drawing.Color.White
        Me.txtDatePostAgain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePostAgain.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePostAgain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePostAgain.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePostAgain.Location = New System.Drawing.Point(189, 68)
        Me.txtDatePostAgain.MaxLength = 20
        Me.txtDatePostAgain.Name = "txtDatePostAgain"
        Me.txtDatePostAgain.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePostAgain.TabIndex = 4
        Me.txtDatePostAgain.Text = "平成25年12月31日"
        '
        'txtDateUrgePost
        '
        Me.txtDateUrgePost.BackColor = System.Drawing.Color.White
        Me.txtDateUrgePost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateUrgePost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateUrgePost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateUrgePost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateUrgePost.Location = New System.Drawing.Point(189, 136)
        Me.txtDateUrgePost.MaxLength = 20
        Me.txtDateUrgePost.Name = "txtDateUrgePost"
        Me.txtDateUrgePost.Size = New System.Drawing.Size(187, 28)
        Me.txtDateUrgePost.TabIndex = 6
        Me.txtDateUrgePost.Text = "平成25年12月31日"
        '
        'txtDateImperfectionPost
        '
        Me.txtDateImperfectionPost.BackColor = System.Drawing.Color.White
        Me.txtDateImperfectionPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateImperfectionPost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateImperfectionPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateImperfectionPost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateImperfectionPost.Location = New System.Drawing.Point(189, 170)
        Me.txtDateImperfectionPost.MaxLength = 20
        Me.txtDateImperfectionPost.Name = "txtDateImperfectionPost"
        Me.txtDateImperfectionPost.Size = New System.Drawing.Size(187, 28)
        Me.txtDateImperfectionPost.TabIndex = 8
        Me.txtDateImperfectionPost.Text = "平成25年12月31日"
        '
        'txtDateApplicationSendOn
        '
        Me.txtDateApplicationSendOn.BackColor = System.Drawing.Color.White
        Me.txtDateApplicationSendOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateApplicationSendOn.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateApplicationSendOn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateApplicationSendOn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateApplicationSendOn.Location = New System.Drawing.Point(189, 204)
        Me.txtDateApplicationSendOn.MaxLength = 20
        Me.txtDateApplicationSendOn.Name = "txtDateApplicationSendOn"
        Me.txtDateApplicationSendOn.Size = New System.Drawing.Size(187, 28)
        Me.txtDateApplicationSendOn.TabIndex = 10
        Me.txtDateApplicationSendOn.Text = "平成25年12月31日"
        '
        'txtDateUrgeSendOn
        '
        Me.txtDateUrgeSendOn.BackColor = System.Drawing.Color.White
        Me.txtDateUrgeSendOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateUrgeSendOn.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateUrgeSendOn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateUrgeSendOn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateUrgeSendOn.Location = New System.Drawing.Point(189, 238)
        Me.txtDateUrgeSendOn.MaxLength = 20
        Me.txtDateUrgeSendOn.Name = "txtDateUrgeSendOn"
        Me.txtDateUrgeSendOn.Size = New System.Drawing.Size(187, 28)
        Me.txtDateUrgeSendOn.TabIndex = 12
        Me.txtDateUrgeSendOn.Text = "平成25年12月31日"
        '
        'txtDateExamine
        '
        Me.txtDateExamine.BackColor = System.Drawing.Color.White
        Me.txtDateExamine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateExamine.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateExamine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateExamine.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateExamine.Location = New System.Drawing.Point(189, 306)
        Me.txtDateExamine.MaxLength = 20
        Me.txtDateExamine.Name = "txtDateExamine"
        Me.txtDateExamine.Size = New System.Drawing.Size(187, 28)
        Me.txtDateExamine.TabIndex = 16
        Me.txtDateExamine.Text = "平成25年12月31日"
        '
        'txtDateRegBankInfo
        '
        Me.txtDateRegBankInfo.BackColor = System.Drawing.Color.White
        Me.txtDateRegBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateRegBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateRegBankInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateRegBankInfo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateRegBankInfo.Location = New System.Drawing.Point(189, 374)
        Me.txtDateRegBankInfo.MaxLength = 20
        Me.txtDateRegBankInfo.Name = "txtDateRegBankInfo"
        Me.txtDateRegBankInfo.Size = New System.Drawing.Size(187, 28)
        Me.txtDateRegBankInfo.TabIndex = 18
        Me.txtDateRegBankInfo.Text = "平成25年12月31日"
        '
        'txtDatePostNotice
        '
        Me.txtDatePostNotice.BackColor = System.Drawing.Color.White
        Me.txtDatePostNotice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePostNotice.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePostNotice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePostNotice.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePostNotice.Location = New System.Drawing.Point(189, 408)
        Me.txtDatePostNotice.MaxLength = 20
        Me.txtDatePostNotice.Name = "txtDatePostNotice"
        Me.txtDatePostNotice.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePostNotice.TabIndex = 20
        Me.txtDatePostNotice.Text = "平成25年12月31日"
        '
        'txtDatePaySchedule
        '
        Me.txtDatePaySchedule.BackColor = System.Drawing.Color.White
        Me.txtDatePaySchedule.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePaySchedule.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePaySchedule.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePaySchedule.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePaySchedule.Location = New System.Drawing.Point(189, 442)
        Me.txtDatePaySchedule.MaxLength = 20
        Me.txtDatePaySchedule.Name = "txtDatePaySchedule"
        Me.txtDatePaySchedule.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePaySchedule.TabIndex = 22
        Me.txtDatePaySchedule.Text = "平成25年12月31日"
        '
        'txtDatePay
        '
        Me.txtDatePay.BackColor = System.Drawing.Color.White
        Me.txtDatePay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePay.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePay.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePay.Location = New System.Drawing.Point(189, 476)
        Me.txtDatePay.MaxLength = 20
        Me.txtDatePay.Name = "txtDatePay"
        Me.txtDatePay.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePay.TabIndex = 24
        Me.txtDatePay.Text = "平成25年12月31日"
        '
        'txtDateRepayment
        '
        Me.txtDateRepayment.BackColor = System.Drawing.Color.White
        Me.txtDateRepayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateRepayment.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateRepayment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateRepayment.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateRepayment.Location = New System.Drawing.Point(692, 238)
        Me.txtDateRepayment.MaxLength = 20
        Me.txtDateRepayment.Name = "txtDateRepayment"
        Me.txtDateRepayment.Size = New System.Drawing.Size(187, 28)
        Me.txtDateRepayment.TabIndex = 36
        Me.txtDateRepayment.Text = "平成25年12月31日"
        '
        'txtDateDecline
        '
        Me.txtDateDecline.BackColor = System.Drawing.Color.White
        Me.txtDateDecline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateDecline.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateDecline.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateDecline.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateDecline.Location = New System.Drawing.Point(692, 34)
        Me.txtDateDecline.MaxLength = 20
        Me.txtDateDecline.Name = "txtDateDecline"
        Me.txtDateDecline.Size = New System.Drawing.Size(187, 28)
        Me.txtDateDecline.TabIndex = 26
        Me.txtDateDecline.Text = "平成25年12月31日"
        '
        'pnlEditDate
        '
        Me.pnlEditDate.Controls.Add(Me.btnDatePostSupportTicket)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePostSupportTicket)
        Me.pnlEditDate.Controls.Add(Me.txtDatePostSupportTicket)
        Me.pnlEditDate.Controls.Add(Me.btnDateOngoing)
        Me.pnlEditDate.Controls.Add(Me.txtDateOngoing)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateOngoing)
        Me.pnlEditDate.Controls.Add(Me.btnDateAgainPost)
        Me.pnlEditDate.Controls.Add(Me.txtDateAgainPost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateAgainPost)
        Me.pnlEditDate.Controls.Add(Me.btnDateCreateRepaymentData)
        Me.pnlEditDate.Controls.Add(Me.txtDateCreateRepaymentData)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateCreateRepaymentData)
        Me.pnlEditDate.Controls.Add(Me.btnDateRegRepaymentBankInfo)
        Me.pnlEditDate.Controls.Add(Me.txtDateRegRepaymentBankInfo)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateRegRepaymentBankInfo)
        Me.pnlEditDate.Controls.Add(Me.btnDateRepaymentTarget)
        Me.pnlEditDate.Controls.Add(Me.txtDateRepaymentTarget)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateRepaymentTarget)
        Me.pnlEditDate.Controls.Add(Me.btnDateReceiveRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.txtDateReceiveRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateReceiveRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.btnDateRequestRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.txtDateRequestRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateRequestRepaymentPost)
        Me.pnlEditDate.Controls.Add(Me.nupReprintCount)
        Me.pnlEditDate.Controls.Add(Me.lblH_ReprintCount)
        Me.pnlEditDate.Controls.Add(Me.btnDateDecline)
        Me.pnlEditDate.Controls.Add(Me.btnDateRepayment)
        Me.pnlEditDate.Controls.Add(Me.btnDatePay)
        Me.pnlEditDate.Controls.Add(Me.btnDatePaySchedule)
        Me.pnlEditDate.Controls.Add(Me.btnDatePostNotice)
        Me.pnlEditDate.Controls.Add(Me.btnDateRegBankInfo)
        Me.pnlEditDate.Controls.Add(Me.btnDateExamine)
        Me.pnlEditDate.Controls.Add(Me.btnDateAccept)
        Me.pnlEditDate.Controls.Add(Me.btnDateUrgeSendOn)
        Me.pnlEditDate.Controls.Add(Me.btnDateApplicationSendOn)
        Me.pnlEditDate.Controls.Add(Me.btnDateImperfectionPost)
        Me.pnlEditDate.Controls.Add(Me.btnDateUrgePost)
        Me.pnlEditDate.Controls.Add(Me.btnDatePostAgain)
        Me.pnlEditDate.Controls.Add(Me.btnDateReturn)
        Me.pnlEditDate.Controls.Add(Me.btnDatePost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePost)
        Me.pnlEditDate.Controls.Add(Me.txtDateDecline)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateReturn)
        Me.pnlEditDate.Controls.Add(Me.txtDateRepayment)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePostAgain)
        Me.pnlEditDate.Controls.Add(Me.txtDatePay)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateAccept)
        Me.pnlEditDate.Controls.Add(Me.txtDatePaySchedule)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateExamine)
        Me.pnlEditDate.Controls.Add(Me.txtDatePostNotice)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateRegBankInfo)
        Me.pnlEditDate.Controls.Add(Me.txtDateRegBankInfo)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePostNotice)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePay)
        Me.pnlEditDate.Controls.Add(Me.txtDateExamine)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateDecline)
        Me.pnlEditDate.Controls.Add(Me.txtDateUrgeSendOn)
        Me.pnlEditDate.Controls.Add(Me.lblH_DatePaySchedule)
        Me.pnlEditDate.Controls.Add(Me.txtDateApplicationSendOn)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateRepayment)
        Me.pnlEditDate.Controls.Add(Me.txtDateImperfectionPost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateUrgePost)
        Me.pnlEditDate.Controls.Add(Me.txtDateUrgePost)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateImperfectionPost)
        Me.pnlEditDate.Controls.Add(Me.txtDatePostAgain)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateApplicationSendOn)
        Me.pnlEditDate.Controls.Add(Me.txtDateReturn)
        Me.pnlEditDate.Controls.Add(Me.lblH_DateUrgeSendOn)
        Me.pnlEditDate.Controls.Add(Me.txtDatePost)
        Me.pnlEditDate.Controls.Add(Me.txtDateAccept)
        Me.pnlEditDate.Controls.Add(Me.lblA_ReprintCount)
        Me.pnlEditDate.Location = New System.Drawing.Point(12, 12)
        Me.pnlEditDate.Name = "pnlEditDate"
        Me.pnlEditDate.Size = New System.Drawing.Size(960, 528)
        Me.pnlEditDate.TabIndex = 1
        '
        'btnDatePostSupportTicket
        '
        Me.btnDatePostSupportTicket.BackColor = System.Drawing.Color.White
        Me.btnDatePostSupportTicket.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePostSupportTicket.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePostSupportTicket.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePostSupportTicket.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePostSupportTicket.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePostSupportTicket.Location = New System.Drawing.Point(879, 476)
        Me.btnDatePostSupportTicket.Name = "btnDatePostSupportTicket"
        Me.btnDatePostSupportTicket.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePostSupportTicket.TabIndex = 116
        Me.btnDatePostSupportTicket.Text = "カレンダー"
        Me.btnDatePostSupportTicket.UseVisualStyleBackColor = False
        '
        'lblH_DatePostSupportTicket
        '
        Me.lblH_DatePostSupportTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DatePostSupportTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DatePostSupportTicket.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DatePostSupportTicket.ForeColor = System.Drawing.Color.White
        Me.lblH_DatePostSupportTicket.Location = New System.Drawing.Point(503, 476)
        Me.lblH_DatePostSupportTicket.Name = "lblH_DatePostSupportTicket"
        Me.lblH_DatePostSupportTicket.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DatePostSupportTicket.TabIndex = 117
        Me.lblH_DatePostSupportTicket.Text = "応援券発送年月日"
        Me.lblH_DatePostSupportTicket.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDatePostSupportTicket
        '
        Me.txtDatePostSupportTicket.BackColor = System.Drawing.Color.White
        Me.txtDatePostSupportTicket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDatePostSupportTicket.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDatePostSupportTicket.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDatePostSupportTicket.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDatePostSupportTicket.Location = New System.Drawing.Point(692, 476)
        Me.txtDatePostSupportTicket.MaxLength = 20
        Me.txtDatePostSupportTicket.Name = "txtDatePostSupportTicket"
        Me.txtDatePostSupportTicket.Size = New System.Drawing.Size(187, 28)
        Me.txtDatePostSupportTicket.TabIndex = 115
        Me.txtDatePostSupportTicket.Text = "平成25年12月31日"
        '
        'btnDateOngoing
        '
        Me.btnDateOngoing.BackColor = System.Drawing.Color.White
        Me.btnDateOngoing.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateOngoing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateOngoing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateOngoing.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateOngoing.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateOngoing.Location = New System.Drawing.Point(376, 340)
        Me.btnDateOngoing.Name = "btnDateOngoing"
        Me.btnDateOngoing.Size = New System.Drawing.Size(80, 28)
        Me.btnDateOngoing.TabIndex = 114
        Me.btnDateOngoing.Text = "カレンダー"
        Me.btnDateOngoing.UseVisualStyleBackColor = False
        '
        'txtDateOngoing
        '
        Me.txtDateOngoing.BackColor = System.Drawing.Color.White
        Me.txtDateOngoing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateOngoing.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateOngoing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateOngoing.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateOngoing.Location = New System.Drawing.Point(189, 340)
        Me.txtDateOngoing.MaxLength = 20
        Me.txtDateOngoing.Name = "txtDateOngoing"
        Me.txtDateOngoing.Size = New System.Drawing.Size(187, 28)
        Me.txtDateOngoing.TabIndex = 113
        Me.txtDateOngoing.Text = "平成25年12月31日"
        '
        'lblH_DateOngoing
        '
        Me.lblH_DateOngoing.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateOngoing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateOngoing.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateOngoing.ForeColor = System.Drawing.Color.White
        Me.lblH_DateOngoing.Location = New System.Drawing.Point(0, 340)
        Me.lblH_DateOngoing.Name = "lblH_DateOngoing"
        Me.lblH_DateOngoing.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateOngoing.TabIndex = 112
        Me.lblH_DateOngoing.Text = "審査中設定年月日"
        Me.lblH_DateOngoing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateAgainPost
        '
        Me.btnDateAgainPost.BackColor = System.Drawing.Color.White
        Me.btnDateAgainPost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateAgainPost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateAgainPost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateAgainPost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateAgainPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateAgainPost.Location = New System.Drawing.Point(879, 0)
        Me.btnDateAgainPost.Name = "btnDateAgainPost"
        Me.btnDateAgainPost.Size = New System.Drawing.Size(80, 28)
        Me.btnDateAgainPost.TabIndex = 110
        Me.btnDateAgainPost.Text = "カレンダー"
        Me.btnDateAgainPost.UseVisualStyleBackColor = False
        '
        'txtDateAgainPost
        '
        Me.txtDateAgainPost.BackColor = System.Drawing.Color.White
        Me.txtDateAgainPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateAgainPost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateAgainPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateAgainPost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateAgainPost.Location = New System.Drawing.Point(692, 0)
        Me.txtDateAgainPost.MaxLength = 20
        Me.txtDateAgainPost.Name = "txtDateAgainPost"
        Me.txtDateAgainPost.Size = New System.Drawing.Size(187, 28)
        Me.txtDateAgainPost.TabIndex = 109
        Me.txtDateAgainPost.Text = "平成25年12月31日"
        '
        'lblH_DateAgainPost
        '
        Me.lblH_DateAgainPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateAgainPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateAgainPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateAgainPost.ForeColor = System.Drawing.Color.White
        Me.lblH_DateAgainPost.Location = New System.Drawing.Point(503, 0)
        Me.lblH_DateAgainPost.Name = "lblH_DateAgainPost"
        Me.lblH_DateAgainPost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateAgainPost.TabIndex = 111
        Me.lblH_DateAgainPost.Text = "組み戻し通知発送日"
        Me.lblH_DateAgainPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateCreateRepaymentData
        '
        Me.btnDateCreateRepaymentData.BackColor = System.Drawing.Color.White
        Me.btnDateCreateRepaymentData.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateCreateRepaymentData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateCreateRepaymentData.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateCreateRepaymentData.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateCreateRepaymentData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateCreateRepaymentData.Location = New System.Drawing.Point(879, 204)
        Me.btnDateCreateRepaymentData.Name = "btnDateCreateRepaymentData"
        Me.btnDateCreateRepaymentData.Size = New System.Drawing.Size(80, 28)
        Me.btnDateCreateRepaymentData.TabIndex = 35
        Me.btnDateCreateRepaymentData.Text = "カレンダー"
        Me.btnDateCreateRepaymentData.UseVisualStyleBackColor = False
        '
        'txtDateCreateRepaymentData
        '
        Me.txtDateCreateRepaymentData.BackColor = System.Drawing.Color.White
        Me.txtDateCreateRepaymentData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreateRepaymentData.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateCreateRepaymentData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateCreateRepaymentData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateCreateRepaymentData.Location = New System.Drawing.Point(694, 204)
        Me.txtDateCreateRepaymentData.MaxLength = 20
        Me.txtDateCreateRepaymentData.Name = "txtDateCreateRepaymentData"
        Me.txtDateCreateRepaymentData.Size = New System.Drawing.Size(187, 28)
        Me.txtDateCreateRepaymentData.TabIndex = 34
        Me.txtDateCreateRepaymentData.Text = "平成25年12月31日"
        '
        'lblH_DateCreateRepaymentData
        '
        Me.lblH_DateCreateRepaymentData.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateCreateRepaymentData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateCreateRepaymentData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateCreateRepaymentData.ForeColor = System.Drawing.Color.White
        Me.lblH_DateCreateRepaymentData.Location = New System.Drawing.Point(503, 204)
        Me.lblH_DateCreateRepaymentData.Name = "lblH_DateCreateRepaymentData"
        Me.lblH_DateCreateRepaymentData.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateCreateRepaymentData.TabIndex = 108
        Me.lblH_DateCreateRepaymentData.Text = "返金データ作成日"
        Me.lblH_DateCreateRepaymentData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateRegRepaymentBankInfo
        '
        Me.btnDateRegRepaymentBankInfo.BackColor = System.Drawing.Color.White
        Me.btnDateRegRepaymentBankInfo.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateRegRepaymentBankInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateRegRepaymentBankInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateRegRepaymentBankInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateRegRepaymentBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateRegRepaymentBankInfo.Location = New System.Drawing.Point(879, 170)
        Me.btnDateRegRepaymentBankInfo.Name = "btnDateRegRepaymentBankInfo"
        Me.btnDateRegRepaymentBankInfo.Size = New System.Drawing.Size(80, 28)
        Me.btnDateRegRepaymentBankInfo.TabIndex = 33
        Me.btnDateRegRepaymentBankInfo.Text = "カレンダー"
        Me.btnDateRegRepaymentBankInfo.UseVisualStyleBackColor = False
        '
        'txtDateRegRepaymentBankInfo
        '
        Me.txtDateRegRepaymentBankInfo.BackColor = System.Drawing.Color.White
        Me.txtDateRegRepaymentBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateRegRepaymentBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateRegRepaymentBankInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateRegRepaymentBankInfo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateRegRepaymentBankInfo.Location = New System.Drawing.Point(692, 170)
        Me.txtDateRegRepaymentBankInfo.MaxLength = 20
        Me.txtDateRegRepaymentBankInfo.Name = "txtDateRegRepaymentBankInfo"
        Me.txtDateRegRepaymentBankInfo.Size = New System.Drawing.Size(187, 28)
        Me.txtDateRegRepaymentBankInfo.TabIndex = 32
        Me.txtDateRegRepaymentBankInfo.Text = "平成25年12月31日"
        '
        'lblH_DateRegRepaymentBankInfo
        '
        Me.lblH_DateRegRepaymentBankInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateRegRepaymentBankInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateRegRepaymentBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateRegRepaymentBankInfo.ForeColor = System.Drawing.Color.White
        Me.lblH_DateRegRepaymentBankInfo.Location = New System.Drawing.Point(503, 170)
        Me.lblH_DateRegRepaymentBankInfo.Name = "lblH_DateRegRepaymentBankInfo"
        Me.lblH_DateRegRepaymentBankInfo.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateRegRepaymentBankInfo.TabIndex = 105
        Me.lblH_DateRegRepaymentBankInfo.Text = "返金口座入力日"
        Me.lblH_DateRegRepaymentBankInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateRepaymentTarget
        '
        Me.btnDateRepaymentTarget.BackColor = System.Drawing.Color.White
        Me.btnDateRepaymentTarget.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateRepaymentTarget.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateRepaymentTarget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateRepaymentTarget.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateRepaymentTarget.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateRepaymentTarget.Location = New System.Drawing.Point(879, 102)
        Me.btnDateRepaymentTarget.Name = "btnDateRepaymentTarget"
        Me.btnDateRepaymentTarget.Size = New System.Drawing.Size(80, 28)
        Me.btnDateRepaymentTarget.TabIndex = 29
        Me.btnDateRepaymentTarget.Text = "カレンダー"
        Me.btnDateRepaymentTarget.UseVisualStyleBackColor = False
        '
        'txtDateRepaymentTarget
        '
        Me.txtDateRepaymentTarget.BackColor = System.Drawing.Color.White
        Me.txtDateRepaymentTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateRepaymentTarget.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateRepaymentTarget.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateRepaymentTarget.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateRepaymentTarget.Location = New System.Drawing.Point(692, 102)
        Me.txtDateRepaymentTarget.MaxLength = 20
        Me.txtDateRepaymentTarget.Name = "txtDateRepaymentTarget"
        Me.txtDateRepaymentTarget.Size = New System.Drawing.Size(187, 28)
        Me.txtDateRepaymentTarget.TabIndex = 28
        Me.txtDateRepaymentTarget.Text = "平成25年12月31日"
        '
        'lblH_DateRepaymentTarget
        '
        Me.lblH_DateRepaymentTarget.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateRepaymentTarget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateRepaymentTarget.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateRepaymentTarget.ForeColor = System.Drawing.Color.White
        Me.lblH_DateRepaymentTarget.Location = New System.Drawing.Point(503, 102)
        Me.lblH_DateRepaymentTarget.Name = "lblH_DateRepaymentTarget"
        Me.lblH_DateRepaymentTarget.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateRepaymentTarget.TabIndex = 102
        Me.lblH_DateRepaymentTarget.Text = "返金対象登録日"
        Me.lblH_DateRepaymentTarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateReceiveRepaymentPost
        '
        Me.btnDateReceiveRepaymentPost.BackColor = System.Drawing.Color.White
        Me.btnDateReceiveRepaymentPost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateReceiveRepaymentPost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateReceiveRepaymentPost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateReceiveRepaymentPost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateReceiveRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateReceiveRepaymentPost.Location = New System.Drawing.Point(879, 272)
        Me.btnDateReceiveRepaymentPost.Name = "btnDateReceiveRepaymentPost"
        Me.btnDateReceiveRepaymentPost.Size = New System.Drawing.Size(80, 28)
        Me.btnDateReceiveRepaymentPost.TabIndex = 39
        Me.btnDateReceiveRepaymentPost.Text = "カレンダー"
        Me.btnDateReceiveRepaymentPost.UseVisualStyleBackColor = False
        '
        'txtDateReceiveRepaymentPost
        '
        Me.txtDateReceiveRepaymentPost.BackColor = System.Drawing.Color.White
        Me.txtDateReceiveRepaymentPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateReceiveRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateReceiveRepaymentPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateReceiveRepaymentPost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateReceiveRepaymentPost.Location = New System.Drawing.Point(692, 272)
        Me.txtDateReceiveRepaymentPost.MaxLength = 20
        Me.txtDateReceiveRepaymentPost.Name = "txtDateReceiveRepaymentPost"
        Me.txtDateReceiveRepaymentPost.Size = New System.Drawing.Size(187, 28)
        Me.txtDateReceiveRepaymentPost.TabIndex = 38
        Me.txtDateReceiveRepaymentPost.Text = "平成25年12月31日"
        '
        'lblH_DateReceiveRepaymentPost
        '
        Me.lblH_DateReceiveRepaymentPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateReceiveRepaymentPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateReceiveRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateReceiveRepaymentPost.ForeColor = System.Drawing.Color.White
        Me.lblH_DateReceiveRepaymentPost.Location = New System.Drawing.Point(503, 272)
        Me.lblH_DateReceiveRepaymentPost.Name = "lblH_DateReceiveRepaymentPost"
        Me.lblH_DateReceiveRepaymentPost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateReceiveRepaymentPost.TabIndex = 99
        Me.lblH_DateReceiveRepaymentPost.Text = "返金受領書発送日"
        Me.lblH_DateReceiveRepaymentPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateRequestRepaymentPost
        '
        Me.btnDateRequestRepaymentPost.BackColor = System.Drawing.Color.White
        Me.btnDateRequestRepaymentPost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateRequestRepaymentPost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateRequestRepaymentPost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateRequestRepaymentPost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateRequestRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateRequestRepaymentPost.Location = New System.Drawing.Point(879, 136)
        Me.btnDateRequestRepaymentPost.Name = "btnDateRequestRepaymentPost"
        Me.btnDateRequestRepaymentPost.Size = New System.Drawing.Size(80, 28)
        Me.btnDateRequestRepaymentPost.TabIndex = 31
        Me.btnDateRequestRepaymentPost.Text = "カレンダー"
        Me.btnDateRequestRepaymentPost.UseVisualStyleBackColor = False
        '
        'txtDateRequestRepaymentPost
        '
        Me.txtDateRequestRepaymentPost.BackColor = System.Drawing.Color.White
        Me.txtDateRequestRepaymentPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateRequestRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateRequestRepaymentPost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.txtDateRequestRepaymentPost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDateRequestRepaymentPost.Location = New System.Drawing.Point(692, 136)
        Me.txtDateRequestRepaymentPost.MaxLength = 20
        Me.txtDateRequestRepaymentPost.Name = "txtDateRequestRepaymentPost"
        Me.txtDateRequestRepaymentPost.Size = New System.Drawing.Size(187, 28)
        Me.txtDateRequestRepaymentPost.TabIndex = 30
        Me.txtDateRequestRepaymentPost.Text = "平成25年12月31日"
        '
        'lblH_DateRequestRepaymentPost
        '
        Me.lblH_DateRequestRepaymentPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_DateRequestRepaymentPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_DateRequestRepaymentPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_DateRequestRepaymentPost.ForeColor = System.Drawing.Color.White
        Me.lblH_DateRequestRepaymentPost.Location = New System.Drawing.Point(503, 136)
        Me.lblH_DateRequestRepaymentPost.Name = "lblH_DateRequestRepaymentPost"
        Me.lblH_DateRequestRepaymentPost.Size = New System.Drawing.Size(190, 28)
        Me.lblH_DateRequestRepaymentPost.TabIndex = 96
        Me.lblH_DateRequestRepaymentPost.Text = "返金依頼書発送日"
        Me.lblH_DateRequestRepaymentPost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nupReprintCount
        '
        Me.nupReprintCount.BackColor = System.Drawing.Color.White
        Me.nupReprintCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nupReprintCount.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nupReprintCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.nupReprintCount.Location = New System.Drawing.Point(190, 102)
        Me.nupReprintCount.Name = "nupReprintCount"
        Me.nupReprintCount.Size = New System.Drawing.Size(55, 28)
        Me.nupReprintCount.TabIndex = 34
        Me.nupReprintCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblH_ReprintCount
        '
        Me.lblH_ReprintCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_ReprintCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_ReprintCount.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_ReprintCount.ForeColor = System.Drawing.Color.White
        Me.lblH_ReprintCount.Location = New System.Drawing.Point(0, 102)
        Me.lblH_ReprintCount.Name = "lblH_ReprintCount"
        Me.lblH_ReprintCount.Size = New System.Drawing.Size(190, 28)
        Me.lblH_ReprintCount.TabIndex = 91
        Me.lblH_ReprintCount.Text = "再発行回数"
        Me.lblH_ReprintCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDateDecline
        '
        Me.btnDateDecline.BackColor = System.Drawing.Color.White
        Me.btnDateDecline.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateDecline.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateDecline.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateDecline.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateDecline.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateDecline.Location = New System.Drawing.Point(879, 34)
        Me.btnDateDecline.Name = "btnDateDecline"
        Me.btnDateDecline.Size = New System.Drawing.Size(80, 28)
        Me.btnDateDecline.TabIndex = 27
        Me.btnDateDecline.Text = "カレンダー"
        Me.btnDateDecline.UseVisualStyleBackColor = False
        '
        'btnDateRepayment
        '
        Me.btnDateRepayment.BackColor = System.Drawing.Color.White
        Me.btnDateRepayment.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateRepayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateRepayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateRepayment.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateRepayment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateRepayment.Location = New System.Drawing.Point(879, 238)
        Me.btnDateRepayment.Name = "btnDateRepayment"
        Me.btnDateRepayment.Size = New System.Drawing.Size(80, 28)
        Me.btnDateRepayment.TabIndex = 37
        Me.btnDateRepayment.Text = "カレンダー"
        Me.btnDateRepayment.UseVisualStyleBackColor = False
        '
        'btnDatePay
        '
        Me.btnDatePay.BackColor = System.Drawing.Color.White
        Me.btnDatePay.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePay.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePay.Location = New System.Drawing.Point(376, 476)
        Me.btnDatePay.Name = "btnDatePay"
        Me.btnDatePay.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePay.TabIndex = 25
        Me.btnDatePay.Text = "カレンダー"
        Me.btnDatePay.UseVisualStyleBackColor = False
        '
        'btnDatePaySchedule
        '
        Me.btnDatePaySchedule.BackColor = System.Drawing.Color.White
        Me.btnDatePaySchedule.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePaySchedule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePaySchedule.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePaySchedule.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePaySchedule.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePaySchedule.Location = New System.Drawing.Point(376, 442)
        Me.btnDatePaySchedule.Name = "btnDatePaySchedule"
        Me.btnDatePaySchedule.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePaySchedule.TabIndex = 23
        Me.btnDatePaySchedule.Text = "カレンダー"
        Me.btnDatePaySchedule.UseVisualStyleBackColor = False
        '
        'btnDatePostNotice
        '
        Me.btnDatePostNotice.BackColor = System.Drawing.Color.White
        Me.btnDatePostNotice.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePostNotice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePostNotice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePostNotice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePostNotice.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePostNotice.Location = New System.Drawing.Point(376, 408)
        Me.btnDatePostNotice.Name = "btnDatePostNotice"
        Me.btnDatePostNotice.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePostNotice.TabIndex = 21
        Me.btnDatePostNotice.Text = "カレンダー"
        Me.btnDatePostNotice.UseVisualStyleBackColor = False
        '
        'btnDateRegBankInfo
        '
        Me.btnDateRegBankInfo.BackColor = System.Drawing.Color.White
        Me.btnDateRegBankInfo.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateRegBankInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateRegBankInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateRegBankInfo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateRegBankInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateRegBankInfo.Location = New System.Drawing.Point(376, 374)
        Me.btnDateRegBankInfo.Name = "btnDateRegBankInfo"
        Me.btnDateRegBankInfo.Size = New System.Drawing.Size(80, 28)
        Me.btnDateRegBankInfo.TabIndex = 19
        Me.btnDateRegBankInfo.Text = "カレンダー"
        Me.btnDateRegBankInfo.UseVisualStyleBackColor = False
        '
        'btnDateExamine
        '
        Me.btnDateExamine.BackColor = System.Drawing.Color.White
        Me.btnDateExamine.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateExamine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateExamine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateExamine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateExamine.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateExamine.Location = New System.Drawing.Point(376, 306)
        Me.btnDateExamine.Name = "btnDateExamine"
        Me.btnDateExamine.Size = New System.Drawing.Size(80, 28)
        Me.btnDateExamine.TabIndex = 17
        Me.btnDateExamine.Text = "カレンダー"
        Me.btnDateExamine.UseVisualStyleBackColor = False
        '
        'btnDateAccept
        '
        Me.btnDateAccept.BackColor = System.Drawing.Color.White
        Me.btnDateAccept.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateAccept.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateAccept.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateAccept.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateAccept.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateAccept.Location = New System.Drawing.Point(376, 272)
        Me.btnDateAccept.Name = "btnDateAccept"
        Me.btnDateAccept.Size = New System.Drawing.Size(80, 28)
        Me.btnDateAccept.TabIndex = 15
        Me.btnDateAccept.Text = "カレンダー"
        Me.btnDateAccept.UseVisualStyleBackColor = False
        '
        'btnDateUrgeSendOn
        '
        Me.btnDateUrgeSendOn.BackColor = System.Drawing.Color.White
        Me.btnDateUrgeSendOn.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateUrgeSendOn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateUrgeSendOn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateUrgeSendOn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateUrgeSendOn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateUrgeSendOn.Location = New System.Drawing.Point(376, 238)
        Me.btnDateUrgeSendOn.Name = "btnDateUrgeSendOn"
        Me.btnDateUrgeSendOn.Size = New System.Drawing.Size(80, 28)
        Me.btnDateUrgeSendOn.TabIndex = 13
        Me.btnDateUrgeSendOn.Text = "カレンダー"
        Me.btnDateUrgeSendOn.UseVisualStyleBackColor = False
        '
        'btnDateApplicationSendOn
        '
        Me.btnDateApplicationSendOn.BackColor = System.Drawing.Color.White
        Me.btnDateApplicationSendOn.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateApplicationSendOn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateApplicationSendOn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateApplicationSendOn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateApplicationSendOn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateApplicationSendOn.Location = New System.Drawing.Point(376, 204)
        Me.btnDateApplicationSendOn.Name = "btnDateApplicationSendOn"
        Me.btnDateApplicationSendOn.Size = New System.Drawing.Size(80, 28)
        Me.btnDateApplicationSendOn.TabIndex = 11
        Me.btnDateApplicationSendOn.Text = "カレンダー"
        Me.btnDateApplicationSendOn.UseVisualStyleBackColor = False
        '
        'btnDateImperfectionPost
        '
        Me.btnDateImperfectionPost.BackColor = System.Drawing.Color.White
        Me.btnDateImperfectionPost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateImperfectionPost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateImperfectionPost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateImperfectionPost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateImperfectionPost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateImperfectionPost.Location = New System.Drawing.Point(376, 170)
        Me.btnDateImperfectionPost.Name = "btnDateImperfectionPost"
        Me.btnDateImperfectionPost.Size = New System.Drawing.Size(80, 28)
        Me.btnDateImperfectionPost.TabIndex = 9
        Me.btnDateImperfectionPost.Text = "カレンダー"
        Me.btnDateImperfectionPost.UseVisualStyleBackColor = False
        '
        'btnDateUrgePost
        '
        Me.btnDateUrgePost.BackColor = System.Drawing.Color.White
        Me.btnDateUrgePost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateUrgePost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateUrgePost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateUrgePost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateUrgePost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateUrgePost.Location = New System.Drawing.Point(376, 136)
        Me.btnDateUrgePost.Name = "btnDateUrgePost"
        Me.btnDateUrgePost.Size = New System.Drawing.Size(80, 28)
        Me.btnDateUrgePost.TabIndex = 7
        Me.btnDateUrgePost.Text = "カレンダー"
        Me.btnDateUrgePost.UseVisualStyleBackColor = False
        '
        'btnDatePostAgain
        '
        Me.btnDatePostAgain.BackColor = System.Drawing.Color.White
        Me.btnDatePostAgain.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePostAgain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePostAgain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePostAgain.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePostAgain.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePostAgain.Location = New System.Drawing.Point(376, 68)
        Me.btnDatePostAgain.Name = "btnDatePostAgain"
        Me.btnDatePostAgain.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePostAgain.TabIndex = 5
        Me.btnDatePostAgain.Text = "カレンダー"
        Me.btnDatePostAgain.UseVisualStyleBackColor = False
        '
        'btnDateReturn
        '
        Me.btnDateReturn.BackColor = System.Drawing.Color.White
        Me.btnDateReturn.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDateReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDateReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDateReturn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDateReturn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDateReturn.Location = New System.Drawing.Point(376, 34)
        Me.btnDateReturn.Name = "btnDateReturn"
        Me.btnDateReturn.Size = New System.Drawing.Size(80, 28)
        Me.btnDateReturn.TabIndex = 3
        Me.btnDateReturn.Text = "カレンダー"
        Me.btnDateReturn.UseVisualStyleBackColor = False
        '
        'btnDatePost
        '
        Me.btnDatePost.BackColor = System.Drawing.Color.White
        Me.btnDatePost.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面ボタン120_30非選択
        Me.btnDatePost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDatePost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatePost.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDatePost.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDatePost.Location = New System.Drawing.Point(376, 0)
        Me.btnDatePost.Name = "btnDatePost"
        Me.btnDatePost.Size = New System.Drawing.Size(80, 28)
        Me.btnDatePost.TabIndex = 1
        Me.btnDatePost.Text = "カレンダー"
        Me.btnDatePost.UseVisualStyleBackColor = False
        '
        'lblA_ReprintCount
        '
        Me.lblA_ReprintCount.AutoSize = True
        Me.lblA_ReprintCount.BackColor = System.Drawing.Color.Transparent
        Me.lblA_ReprintCount.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA_ReprintCount.Location = New System.Drawing.Point(248, 106)
        Me.lblA_ReprintCount.Name = "lblA_ReprintCount"
        Me.lblA_ReprintCount.Size = New System.Drawing.Size(28, 19)
        Me.lblA_ReprintCount.TabIndex = 93
        Me.lblA_ReprintCount.Text = "回"
        Me.lblA_ReprintCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.White
        Me.btnUpdate.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUpdate.Image = Global.EturanKanri.My.Resources.Resources.更新
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.Location = New System.Drawing.Point(432, 546)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(120, 45)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "  更新"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.BackgroundImage = Global.EturanKanri.My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Image = Global.EturanKanri.My.Resources.Resources.戻る小
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(852, 546)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(120, 44)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "  閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frm申請情報修正
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(984, 602)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlEditDate)
        Me.Name = "frm申請情報修正"
        Me.ShowInTaskbar = False
        Me.Text = "申請情報修正"
        Me.pnlEditDate.ResumeLayout(False)
        Me.pnlEditDate.PerformLayout()
        CType(Me.nupReprintCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents lblH_DateRepayment As System.Windows.Forms.Label
    Friend WithEvents lblH_DatePaySchedule As System.Windows.Forms.Label
    Friend WithEvents lblH_DateDecline As System.Windows.Forms.Label
    Friend WithEvents lblH_DatePay As System.Windows.Forms.Label
    Friend WithEvents lblH_DatePostNotice As System.Windows.Forms.Label
    Friend WithEvents lblH_DateRegBankInfo As System.Windows.Forms.Label
    Friend WithEvents lblH_DateExamine As System.Windows.Forms.Label
    Friend WithEvents lblH_DateAccept As System.Windows.Forms.Label
    Friend WithEvents lblH_DatePostAgain As System.Windows.Forms.Label
    Friend WithEvents lblH_DateReturn As System.Windows.Forms.Label
    Friend WithEvents lblH_DatePost As System.Windows.Forms.Label
    Friend WithEvents lblH_DateUrgePost As System.Windows.Forms.Label
    Friend WithEvents lblH_DateImperfectionPost As System.Windows.Forms.Label
    Friend WithEvents lblH_DateApplicationSendOn As System.Windows.Forms.Label
    Friend WithEvents lblH_DateUrgeSendOn As System.Windows.Forms.Label
    Friend WithEvents txtDateAccept As TextBoxDate
    Friend WithEvents txtDatePost As TextBoxDate
    Friend WithEvents txtDateReturn As TextBoxDate
    Friend WithEvents txtDatePostAgain As TextBoxDate
    Friend WithEvents txtDateUrgePost As TextBoxDate
    Friend WithEvents txtDateImperfectionPost As TextBoxDate
    Friend WithEvents txtDateApplicationSendOn As TextBoxDate
    Friend WithEvents txtDateUrgeSendOn As TextBoxDate
    Friend WithEvents txtDateExamine As TextBoxDate
    Friend WithEvents txtDateRegBankInfo As TextBoxDate
    Friend WithEvents txtDatePostNotice As TextBoxDate
    Friend WithEvents txtDatePaySchedule As TextBoxDate
    Friend WithEvents txtDatePay As TextBoxDate
    Friend WithEvents txtDateRepayment As TextBoxDate
    Friend WithEvents txtDateDecline As TextBoxDate
    Friend WithEvents pnlEditDate As System.Windows.Forms.Panel
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDateAccept As ButtonCalendar
    Friend WithEvents btnDateUrgeSendOn As ButtonCalendar
    Friend WithEvents btnDateApplicationSendOn As ButtonCalendar
    Friend WithEvents btnDateImperfectionPost As ButtonCalendar
    Friend WithEvents btnDateUrgePost As ButtonCalendar
    Friend WithEvents btnDatePostAgain As ButtonCalendar
    Friend WithEvents btnDateReturn As ButtonCalendar
    Friend WithEvents btnDatePost As ButtonCalendar
    Friend WithEvents btnDateDecline As ButtonCalendar
    Friend WithEvents btnDateRepayment As ButtonCalendar
    Friend WithEvents btnDatePay As ButtonCalendar
    Friend WithEvents btnDatePaySchedule As ButtonCalendar
    Friend WithEvents btnDatePostNotice As ButtonCalendar
    Friend WithEvents btnDateRegBankInfo As ButtonCalendar
    Friend WithEvents btnDateExamine As ButtonCalendar
    Friend WithEvents lblH_ReprintCount As System.Windows.Forms.Label
    Friend WithEvents nupReprintCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblA_ReprintCount As EturanKanri.LabelNoClear
    Friend WithEvents btnDateReceiveRepaymentPost As ButtonCalendar
    Friend WithEvents txtDateReceiveRepaymentPost As TextBoxDate
    Friend WithEvents lblH_DateReceiveRepaymentPost As System.Windows.Forms.Label
    Friend WithEvents btnDateRequestRepaymentPost As ButtonCalendar
    Friend WithEvents txtDateRequestRepaymentPost As TextBoxDate
    Friend WithEvents lblH_DateRequestRepaymentPost As System.Windows.Forms.Label
    Friend WithEvents btnDateRegRepaymentBankInfo As ButtonCalendar
    Friend WithEvents txtDateRegRepaymentBankInfo As TextBoxDate
    Friend WithEvents lblH_DateRegRepaymentBankInfo As System.Windows.Forms.Label
    Friend WithEvents btnDateRepaymentTarget As ButtonCalendar
    Friend WithEvents txtDateRepaymentTarget As TextBoxDate
    Friend WithEvents lblH_DateRepaymentTarget As System.Windows.Forms.Label
    Friend WithEvents btnDateCreateRepaymentData As ButtonCalendar
    Friend WithEvents txtDateCreateRepaymentData As TextBoxDate
    Friend WithEvents lblH_DateCreateRepaymentData As System.Windows.Forms.Label
    Friend WithEvents btnDateAgainPost As ButtonCalendar
    Friend WithEvents txtDateAgainPost As TextBoxDate
    Friend WithEvents lblH_DateAgainPost As System.Windows.Forms.Label
    Friend WithEvents lblH_DateOngoing As System.Windows.Forms.Label
    Friend WithEvents btnDateOngoing As ButtonCalendar
    Friend WithEvents txtDateOngoing As TextBoxDate
    Friend WithEvents btnDatePostSupportTicket As ButtonCalendar
    Friend WithEvents lblH_DatePostSupportTicket As System.Windows.Forms.Label
    Friend WithEvents txtDatePostSupportTicket As TextBoxDate
End Class
