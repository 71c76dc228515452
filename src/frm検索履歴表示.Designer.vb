<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm検索履歴表示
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm検索履歴表示))
        Me.dgvSearchInfo = New System.Windows.Forms.DataGridView()
        Me.col処理日時 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colユーザーID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col画面名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colバーコード = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col代表者番号 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col代表者氏名 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sourcePage = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.cmbDateTime = New System.Windows.Forms.ComboBox()
        Me.lblH_Reason = New System.Windows.Forms.Label()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDisplay = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.navPage = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.btnFirstPage = New System.Windows.Forms.ToolStripButton()
        Me.btnPrevPage = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.txtCurrntPage = New System.Windows.Forms.ToolStripTextBox()
        Me.lblAllPage = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnNextPage = New System.Windows.Forms.ToolStripButton()
        Me.btnLastPage = New System.Windows.Forms.ToolStripButton()
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sourcePage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.navPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvSearchInfo
        '
        Me.dgvSearchInfo.AllowUserToAddRows = False
        Me.dgvSearchInfo.AllowUserToDeleteRows = False
        Me.dgvSearchInfo.AllowUserToResizeColumns = False
        Me.dgvSearchInfo.AllowUserToResizeRows = False
        Me.dgvSearchInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSearchInfo.AutoGenerateColumns = False
        Me.dgvSearchInfo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchInfo.ColumnHeadersHeight = 20
        Me.dgvSearchInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSearchInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col処理日時, Me.colユーザーID, Me.col画面名, Me.colバーコード, Me.col代表者番号, Me.col代表者氏名})
        Me.dgvSearchInfo.DataSource = Me.sourcePage
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(169, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchInfo.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvSearchInfo.GridColor = System.Drawing.Color.Gray
        Me.dgvSearchInfo.Location = New System.Drawing.Point(12, 42)
        Me.dgvSearchInfo.MultiSelect = False
        Me.dgvSearchInfo.Name = "dgvSearchInfo"
        Me.dgvSearchInfo.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchInfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvSearchInfo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvSearchInfo.RowTemplate.Height = 26
        Me.dgvSearchInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchInfo.ShowEditingIcon = False
        Me.dgvSearchInfo.ShowRowErrors = False
        Me.dgvSearchInfo.Size = New System.Drawing.Size(886, 547)
        Me.dgvSearchInfo.TabIndex = 0
        Me.dgvSearchInfo.VirtualMode = True
        '
        'col処理日時
        '
        Me.col処理日時.DataPropertyName = "処理日時"
        DataGridViewCellStyle2.Format = "yyyy-MM-dd HH:mm:ss"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.col処理日時.DefaultCellStyle = DataGridViewCellStyle2
        Me.col処理日時.HeaderText = "処理日時"
        Me.col処理日時.Name = "col処理日時"
        Me.col処理日時.ReadOnly = True
        Me.col処理日時.Width = 130
        '
        'colユーザーID
        '
        Me.colユーザーID.DataPropertyName = "ユーザーID"
        Me.colユーザーID.HeaderText = "ユーザーID"
        Me.colユーザーID.Name = "colユーザーID"
        Me.colユーザーID.ReadOnly = True
        '
        'col画面名
        '
        Me.col画面名.DataPropertyName = "画面名"
        Me.col画面名.HeaderText = "画面名"
        Me.col画面名.Name = "col画面名"
        Me.col画面名.ReadOnly = True
        Me.col画面名.Width = 150
        '
        'colバーコード
        '
        Me.colバーコード.DataPropertyName = "世帯コード"
        DataGridViewCellStyle3.Format = "0000000000"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colバーコード.DefaultCellStyle = DataGridViewCellStyle3
        Me.colバーコード.HeaderText = "バーコード"
        Me.colバーコード.Name = "colバーコード"
        Me.colバーコード.ReadOnly = True
        '
        'col代表者番号
        '
        Me.col代表者番号.DataPropertyName = "代表者番号"
        DataGridViewCellStyle5.Format = "0000000000"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.col代表者番号.DefaultCellStyle = DataGridViewCellStyle5
        Me.col代表者番号.HeaderText = "代表者宛名番号"
        Me.col代表者番号.MinimumWidth = 100
        Me.col代表者番号.Name = "col代表者番号"
        Me.col代表者番号.ReadOnly = True
        Me.col代表者番号.Width = 110
        '
        'col代表者氏名
        '
        Me.col代表者氏名.DataPropertyName = "代表者氏名"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.col代表者氏名.DefaultCellStyle = DataGridViewCellStyle6
        Me.col代表者氏名.HeaderText = "代表者氏名"
        Me.col代表者氏名.Name = "col代表者氏名"
        Me.col代表者氏名.ReadOnly = True
        Me.col代表者氏名.Width = 220
        '
        'sourcePage
        '
        Me.sourcePage.AllowNew = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Image = My.Resources.Resources.戻る小
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(790, 601)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(108, 33)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "  キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.Color.White
        Me.btnSelect.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelect.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.Image = My.Resources.Resources.選択
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(12, 601)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelect.Size = New System.Drawing.Size(108, 33)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "     選択"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'cmbDateTime
        '
        Me.cmbDateTime.BackColor = System.Drawing.Color.White
        Me.cmbDateTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbDateTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateTime.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbDateTime.FormattingEnabled = True
        Me.cmbDateTime.Items.AddRange(New Object() {"ALL"})
        Me.cmbDateTime.Location = New System.Drawing.Point(87, 9)
        Me.cmbDateTime.Name = "cmbDateTime"
        Me.cmbDateTime.Size = New System.Drawing.Size(211, 27)
        Me.cmbDateTime.TabIndex = 153
        '
        'lblH_Reason
        '
        Me.lblH_Reason.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.lblH_Reason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH_Reason.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblH_Reason.ForeColor = System.Drawing.Color.White
        Me.lblH_Reason.Location = New System.Drawing.Point(12, 9)
        Me.lblH_Reason.Name = "lblH_Reason"
        Me.lblH_Reason.Size = New System.Drawing.Size(75, 27)
        Me.lblH_Reason.TabIndex = 154
        Me.lblH_Reason.Text = "処理日時"
        Me.lblH_Reason.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbUser
        '
        Me.cmbUser.BackColor = System.Drawing.Color.White
        Me.cmbUser.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(394, 9)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(167, 27)
        Me.cmbUser.TabIndex = 155
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(319, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 27)
        Me.Label1.TabIndex = 156
        Me.Label1.Text = "ユーザー"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDisplay
        '
        Me.cmbDisplay.BackColor = System.Drawing.Color.White
        Me.cmbDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbDisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDisplay.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDisplay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(35, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.cmbDisplay.FormattingEnabled = True
        Me.cmbDisplay.Location = New System.Drawing.Point(637, 9)
        Me.cmbDisplay.Name = "cmbDisplay"
        Me.cmbDisplay.Size = New System.Drawing.Size(197, 27)
        Me.cmbDisplay.TabIndex = 157
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(157, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(580, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 27)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "画面"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'navPage
        '
        Me.navPage.AddNewItem = Nothing
        Me.navPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.navPage.BackColor = System.Drawing.Color.White
        Me.navPage.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.navPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.navPage.BindingSource = Me.sourcePage
        Me.navPage.CountItem = Nothing
        Me.navPage.DeleteItem = Nothing
        Me.navPage.Dock = System.Windows.Forms.DockStyle.None
        Me.navPage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.navPage.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.navPage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFirstPage, Me.btnPrevPage, Me.BindingNavigatorSeparator, Me.txtCurrntPage, Me.lblAllPage, Me.BindingNavigatorSeparator1, Me.btnNextPage, Me.btnLastPage})
        Me.navPage.Location = New System.Drawing.Point(304, 604)
        Me.navPage.MoveFirstItem = Me.btnFirstPage
        Me.navPage.MoveLastItem = Me.btnLastPage
        Me.navPage.MoveNextItem = Nothing
        Me.navPage.MovePreviousItem = Nothing
        Me.navPage.Name = "navPage"
        Me.navPage.PositionItem = Nothing
        Me.navPage.Size = New System.Drawing.Size(217, 31)
        Me.navPage.TabIndex = 159
        Me.navPage.Text = "BindingNavigator1"
        '
        'btnFirstPage
        '
        Me.btnFirstPage.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnFirstPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirstPage.Image = CType(resources.GetObject("btnFirstPage.Image"), System.Drawing.Image)
        Me.btnFirstPage.Name = "btnFirstPage"
        Me.btnFirstPage.RightToLeftAutoMirrorImage = True
        Me.btnFirstPage.Size = New System.Drawing.Size(28, 28)
        Me.btnFirstPage.Text = "最初に移動"
        '
        'btnPrevPage
        '
        Me.btnPrevPage.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnPrevPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrevPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrevPage.Image = CType(resources.GetObject("btnPrevPage.Image"), System.Drawing.Image)
        Me.btnPrevPage.Name = "btnPrevPage"
        Me.btnPrevPage.RightToLeftAutoMirrorImage = True
        Me.btnPrevPage.Size = New System.Drawing.Size(28, 28)
        Me.btnPrevPage.Text = "前のページへ"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'txtCurrntPage
        '
        Me.txtCurrntPage.AccessibleName = "位置"
        Me.txtCurrntPage.AutoSize = False
        Me.txtCurrntPage.BackColor = System.Drawing.Color.White
        Me.txtCurrntPage.Name = "txtCurrntPage"
        Me.txtCurrntPage.Size = New System.Drawing.Size(50, 25)
        Me.txtCurrntPage.Text = "0"
        Me.txtCurrntPage.ToolTipText = "現在のページ"
        '
        'lblAllPage
        '
        Me.lblAllPage.Name = "lblAllPage"
        Me.lblAllPage.Size = New System.Drawing.Size(38, 28)
        Me.lblAllPage.Text = "/ {0}"
        Me.lblAllPage.ToolTipText = "総ページ数"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btnNextPage
        '
        Me.btnNextPage.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnNextPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNextPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNextPage.Image = CType(resources.GetObject("btnNextPage.Image"), System.Drawing.Image)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.RightToLeftAutoMirrorImage = True
        Me.btnNextPage.Size = New System.Drawing.Size(28, 28)
        Me.btnNextPage.Text = "次のページへ"
        '
        'btnLastPage
        '
        Me.btnLastPage.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Me.btnLastPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLastPage.Image = CType(resources.GetObject("btnLastPage.Image"), System.Drawing.Image)
        Me.btnLastPage.Name = "btnLastPage"
        Me.btnLastPage.RightToLeftAutoMirrorImage = True
        Me.btnLastPage.Size = New System.Drawing.Size(28, 28)
        Me.btnLastPage.Text = "最後に移動"
        '
        'frm検索履歴表示
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(910, 646)
        Me.Controls.Add(Me.navPage)
        Me.Controls.Add(Me.cmbDisplay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbDateTime)
        Me.Controls.Add(Me.lblH_Reason)
        Me.Controls.Add(Me.dgvSearchInfo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.MinimizeBox = False
        Me.Name = "frm検索履歴表示"
        Me.ShowInTaskbar = False
        Me.Text = "検索表示履歴"
        CType(Me.dgvSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sourcePage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.navPage.ResumeLayout(False)
        Me.navPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents cmbDateTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblH_Reason As System.Windows.Forms.Label
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sourcePage As System.Windows.Forms.BindingSource
    Friend WithEvents navPage As System.Windows.Forms.BindingNavigator
    Friend WithEvents lblAllPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnFirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrevPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtCurrntPage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvSearchInfo As System.Windows.Forms.DataGridView
    Friend WithEvents col処理日時 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colユーザーID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col画面名 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colバーコード As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col代表者番号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col代表者氏名 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
