<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmオンライン給付
    Inherits frm個別受付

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
        components = New System.ComponentModel.Container()
        SuspendLayout()
        ' 
        ' lblAcceptDate
        ' 
        lblAcceptDate.BorderStyle = BorderStyle.FixedSingle
        lblAcceptDate.Font = New Font("MS UI Gothic", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        lblAcceptDate.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblAcceptDate.Location = New Point(394, 14)
        lblAcceptDate.Size = New Size(186, 26)
        lblAcceptDate.TabIndex = 88
        ' 
        ' lblDecline
        ' 
        lblDecline.BackColor = Color.Transparent
        lblDecline.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblDecline.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblDecline.Location = New Point(363, 86)
        lblDecline.Size = New Size(55, 19)
        lblDecline.TabIndex = 92
        lblDecline.Text = "辞退"
        lblDecline.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblRescission
        ' 
        lblRescission.BackColor = Color.Transparent
        lblRescission.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblRescission.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblRescission.Location = New Point(363, 86)
        lblRescission.Size = New Size(72, 19)
        lblRescission.TabIndex = 93
        lblRescission.Text = "不支給"
        lblRescission.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblRepayment
        ' 
        lblRepayment.BackColor = Color.Transparent
        lblRepayment.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblRepayment.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblRepayment.Location = New Point(447, 86)
        lblRepayment.Size = New Size(89, 19)
        lblRepayment.TabIndex = 94
        lblRepayment.Text = "返金対象"
        lblRepayment.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblNotReach
        ' 
        lblNotReach.BackColor = Color.Transparent
        lblNotReach.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblNotReach.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblNotReach.Location = New Point(238, 4)
        lblNotReach.Size = New Size(151, 19)
        lblNotReach.TabIndex = 94
        lblNotReach.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblBankItem0
        ' 
        lblBankItem0.BackColor = Color.Transparent
        lblBankItem0.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblBankItem0.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBankItem0.Location = New Point(99, 3)
        lblBankItem0.Size = New Size(54, 19)
        lblBankItem0.TabIndex = 37
        lblBankItem0.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblBankItem1
        ' 
        lblBankItem1.BackColor = Color.Transparent
        lblBankItem1.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblBankItem1.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBankItem1.Location = New Point(160, 3)
        lblBankItem1.Size = New Size(54, 19)
        lblBankItem1.TabIndex = 38
        lblBankItem1.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblBankItem4
        ' 
        lblBankItem4.BackColor = Color.Transparent
        lblBankItem4.Font = New Font("MS UI Gothic", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        lblBankItem4.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBankItem4.Location = New Point(223, 3)
        lblBankItem4.Size = New Size(54, 19)
        lblBankItem4.TabIndex = 39
        lblBankItem4.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' lblBankNameNo
        ' 
        lblBankNameNo.BorderStyle = BorderStyle.FixedSingle
        lblBankNameNo.Font = New Font("MS UI Gothic", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        lblBankNameNo.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBankNameNo.Location = New Point(89, 28)
        lblBankNameNo.Size = New Size(71, 26)
        lblBankNameNo.TabIndex = 40
        lblBankNameNo.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' lblBranchNameNo
        ' 
        lblBranchNameNo.BorderStyle = BorderStyle.FixedSingle
        lblBranchNameNo.Font = New Font("MS UI Gothic", 14.25F)
        lblBranchNameNo.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBranchNameNo.Location = New Point(89, 56)
        lblBranchNameNo.Size = New Size(71, 26)
        lblBranchNameNo.TabIndex = 41
        lblBranchNameNo.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' lblAccountNo
        ' 
        lblAccountNo.BorderStyle = BorderStyle.FixedSingle
        lblAccountNo.Font = New Font("MS UI Gothic", 14.25F)
        lblAccountNo.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblAccountNo.Location = New Point(89, 84)
        lblAccountNo.Size = New Size(101, 26)
        lblAccountNo.TabIndex = 42
        lblAccountNo.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lblAccountName
        ' 
        lblAccountName.BorderStyle = BorderStyle.FixedSingle
        lblAccountName.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        lblAccountName.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblAccountName.Location = New Point(89, 112)
        lblAccountName.Size = New Size(301, 23)
        lblAccountName.TabIndex = 43
        ' 
        ' lblBookNo0
        ' 
        lblBookNo0.BorderStyle = BorderStyle.FixedSingle
        lblBookNo0.Font = New Font("MS UI Gothic", 14.25F)
        lblBookNo0.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBookNo0.Location = New Point(89, 0)
        lblBookNo0.Size = New Size(70, 26)
        lblBookNo0.TabIndex = 33
        lblBookNo0.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lblBookNo1
        ' 
        lblBookNo1.BorderStyle = BorderStyle.FixedSingle
        lblBookNo1.Font = New Font("MS UI Gothic", 14.25F)
        lblBookNo1.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBookNo1.Location = New Point(89, 29)
        lblBookNo1.Size = New Size(101, 26)
        lblBookNo1.TabIndex = 34
        lblBookNo1.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' lblBookAccountName
        ' 
        lblBookAccountName.BorderStyle = BorderStyle.FixedSingle
        lblBookAccountName.Font = New Font("MS UI Gothic", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        lblBookAccountName.ForeColor = Color.FromArgb(CByte(11), CByte(35), CByte(69))
        lblBookAccountName.Location = New Point(89, 57)
        lblBookAccountName.Size = New Size(301, 23)
        lblBookAccountName.TabIndex = 35
        ' 
        ' frmオンライン給付
        '
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1200, 720)
        Name = "frmオンライン給付"
        Text = "オンライン申請（支給済み）"
        ResumeLayout(False)
    End Sub


End Class
