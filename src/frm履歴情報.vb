' Searches for one household or person by barcode, payment number or personal details, then shows
' the selected kind of history in a grid and can export that grid to an Excel sheet. The grid's
' columns come from the returned recordset. A search first calls getInputKey, which fills the
' mSearchKey fields, and then searchKeyDaya, which counts matches, builds SQL from those fields
' and may let the user pick one of several hits, storing the result in mTargetData. doSearch then
' fetches history by household code or personal number, and showHistory fills the grid.
' createExcel relies on mTargetData and mTargetKind still holding the last successful search, and
' clearShowData keeps the Excel button disabled until rows are shown. When the form is opened with
' a barcode, it locks its inputs and searches as soon as it is displayed.
Imports System.IO

''' <summary>
''' The HistoryKind values equal the integer Tag strings of the rdoKind radio buttons, so the
''' selected kind is read and compared through those tags. HistorySearchDataIdx gives the slot of
''' each field in the string arrays built by searchKeyDaya, and its member count sets their length.
''' </summary>
Public Class frm履歴情報
    Inherits frm受付系画面ベース

#Region " 定数 "
    '履歴情報の種別-----------------
    Private Enum HistoryKind
        給付情報 = 0
        振込情報 = 1
        返金口座情報 = 2
        個人情報 = 3
        メモ情報 = 4
    End Enum

    '検索データ情報 Index-----------------
    Private Enum HistorySearchDataIdx
        バーコード
        国籍区分
        世帯コード
        漢字氏名
        カナ氏名
        生年月日
        性別
        個人番号
        支給番号
        現住所住所コード
    End Enum


    '検索入力の長さの最低値-------------
    Private Const cInputTextLengthMin As Integer = 2

    'EXCEL情報-----------------
    Private Const cExcelSourceFileName As String = "履歴情報.xls"
    ''' <summary>
    ''' The workbook is built in a temporary copy of the template and then copied over the path
    ''' chosen in the save dialog, so this name is only the file name the dialog suggests.
    ''' </summary>
    Private Const cExcelCreateFileName As String = "履歴情報.xls"
    Private Const cDialogFilter As String = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"

#End Region

#Region " イベント "
    ''' <summary>From the main menu: no barcode, so the screen is not locked to one household.</summary>
    Public Sub New()
        ' Passes Nothing, so mDefaultKeyバーコード stays empty and isDefaultLock is False.
        Me.New(Nothing)
    End Sub

    ''' <summary>
    ''' A non-empty barcode makes isDefaultLock True, which Form_Shown uses to lock the inputs and
    ''' run the first search.
    ''' </summary>
    Public Sub New(ByRef strバーコード As String)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mDefaultKeyバーコード = strバーコード

    End Sub

    ''' <summary>
    ''' Runs after Form_Load, so in locked mode it replaces the cleared state with the read-only
    ''' layout and an immediate barcode search; without a barcode nothing happens here.
    ''' </summary>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If Me.isDefaultLock Then
            Me.setReadOnlyPanel(Me.pnlBarcode)
            Me.setReadOnlyPanel(Me.pnlPerson)
            Me.btnClear.Visible = False

            '入力項目を全てロックする-------------------
            Dim lblReadOnly As New LabelNoClear
            ' Buttons inside the locked panels are hidden by setReadOnlyPanel, so this label takes
            ' the date button's position and caption with the header-label style, keeping the
            ' caption on screen.
            lblReadOnly.Left = Me.btnPersonBD.Left
            lblReadOnly.Top = Me.btnPersonBD.Top
            lblReadOnly.Width = Me.btnPersonBD.Width
            lblReadOnly.Height = Me.lblH_AddressCode.Height
            lblReadOnly.BackColor = Me.lblH_AddressCode.BackColor
            lblReadOnly.ForeColor = Me.lblH_AddressCode.ForeColor
            lblReadOnly.Font = Me.lblH_AddressCode.Font
            lblReadOnly.TextAlign = Me.lblH_AddressCode.TextAlign
            lblReadOnly.Text = Me.btnPersonBD.Text
            Me.btnPersonBD.Parent.Controls.Add(lblReadOnly)

            '履歴情報種別の「個人情報」は操作できないので非表示にする------------
            For Each c As Control In Me.pnlKind.Controls
                ' Only radio buttons whose Tag is a string that parses as an integer are checked,
                ' and the loop stops at the first one tagged 個人情報. With that kind selected,
                ' pnlBarcode is disabled and the fixed barcode would not be used as a key.
                If TypeOf c Is RadioButton AndAlso TypeOf c.Tag Is String Then
                    Dim intTag As Integer = Integer.MinValue
                    If Integer.TryParse(c.Tag, intTag) Then
                        If intTag = HistoryKind.個人情報 Then
                            c.Visible = False
                            Exit For
                        End If
                    End If
                End If
            Next

            '履歴情報種別のデフォルト値を給付情報に設定-----------------
            Me.SetRadioSelectValue(Me.pnlKind, CInt(HistoryKind.給付情報).ToString)
            ' isBarcode True makes getInputKey use only the barcode and payment number, so the
            ' read-only person fields play no part in this search.
            Me.txtBarcode.Text = Me.mDefaultKeyバーコード
            Me.doSearch(True)
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Me.clearControl()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Me.doSearch(False)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The name header label is given the text box height after the name font is applied, so
        ' the two stay aligned.
        Me.SetFontFamilyForPersonName()
        Me.SetFontForPersonNameText(Me.txtPersonName)
        Me.lblH_PersonName.Height = Me.txtPersonName.Height

        Me.clearControl()
        ' Clearing pnlKind leaves no kind selected, and doSearch refuses to search without one, so
        ' the default kind is set again after clearControl.
        Me.SetRadioSelectValue(Me.pnlKind, CInt(HistoryKind.給付情報).ToString)
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim strFileName As String

        '保存先の選択-----------
        Dim dlgPath As New SaveFileDialog()
        ' The dialog is disposed before the long export runs. An empty path means the user
        ' cancelled, and then nothing is built.
        dlgPath.FileName = cExcelCreateFileName
        dlgPath.Title = Me.Text
        dlgPath.Filter = cDialogFilter
        dlgPath.InitialDirectory = gobjIni情報.ExcelFolder
        dlgPath.RestoreDirectory = True    ' ダイアログを閉じる前にカレントディレクトリを復元する
        dlgPath.OverwritePrompt = True    ' ファイル名が既に存在している場合に上書きの確認をする

        Dim strSaveFilePath As String = Nothing
        If dlgPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strSaveFilePath = dlgPath.FileName
        End If
        dlgPath.Dispose()
        dlgPath = Nothing

        '保存先が選択されている場合-------------------
        If String.IsNullOrEmpty(strSaveFilePath) = False Then
            '表示カーソルを「WaitCursor」にする
            Me.Enabled = False
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor

            ' createExcel fills a temporary copy of the template and returns its path, or Nothing
            ' on failure. Only that path is copied to the chosen destination, overwriting any
            ' existing file because the dialog has already asked.
            strFileName = Me.createExcel()

            If String.IsNullOrEmpty(strFileName) = False Then
                Try
                    File.Copy(strFileName, strSaveFilePath, True)
                    Me.ShowInformationMessage("ファイルを保存しました。", Me.Text)

                    Try
                        ' Removing the temporary file is best effort: a failure here is ignored
                        ' and does not turn the completed save into an error message.
                        File.Delete(strFileName)
                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                    Me.ShowErrorMessageCommon("ファイルの保存に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
                End Try
            End If

            '表示カーソルを「Default」に戻す
            System.Windows.Forms.Application.DoEvents() 'フォームのクリック時に砂時計化するのを避ける
            Me.Cursor = Cursors.Default
            Me.UseWaitCursor = False
            Me.Enabled = True
        End If

    End Sub

    Private Sub dgvHistory_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvHistory.CellPainting
        '行ヘッダーに行番号を表示する------------
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Only row-header cells (column index -1) of data rows are painted here. The grid
            ' draws every part except the content background, then the 1-based row number is
            ' centred, so row index 0 shows 1. Handled stops the default header drawing.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentBackground)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, e.CellBounds, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Handled = True
        End If
    End Sub

    Private Sub SearchControl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtSikyuNo.KeyDown _
              , txtBarcode.KeyDown _
              , txtPersonName.KeyDown _
              , txtPersonNameKana.KeyDown _
              , txtPersonNo.KeyDown _
              , txtPersonBD.KeyDown _
              , txtAddressCode.KeyDown

        Dim isBarcode As Boolean

        ' Enter in the barcode or payment-number box with text searches by those two keys only.
        ' Enter in any other listed box, or in those two when they are empty, goes through the
        ' search button, which calls doSearch(False) and so uses the person fields.
        If e.KeyData = Keys.Enter Then
            If sender.Equals(Me.txtBarcode) AndAlso String.IsNullOrEmpty(Me.txtBarcode.Text.Trim) = False Then
                '入力されたバーコードを検索する-------------
                isBarcode = True
                Me.doSearch(isBarcode)
            ElseIf sender.Equals(Me.txtSikyuNo) AndAlso String.IsNullOrEmpty(Me.txtSikyuNo.Text.Trim) = False Then
                '入力された支給番号を検索する-------------
                isBarcode = True
                Me.doSearch(isBarcode)
            Else
                ' Focusing the button first makes the current text box lose focus before the click
                ' runs.
                If Me.btnSearch.CanFocus Then Me.btnSearch.Focus()
                Me.btnSearch.PerformClick()
            End If
        End If

    End Sub

    Private Sub rdoKind_Click(sender As Object, e As EventArgs) _
        Handles rdoKind0.Click, rdoKind1.Click, rdoKind2.Click, rdoKind3.Click, rdoKind4.Click
        ' In locked mode, clicking a kind searches again straight away for the fixed barcode; only
        ' a checked button triggers it.
        If Me.isDefaultLock AndAlso CType(sender, RadioButton).Checked Then Me.doSearch(True)
    End Sub

    Private Sub rdoKind_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rdoKind0.CheckedChanged, rdoKind1.CheckedChanged, rdoKind2.CheckedChanged, rdoKind3.CheckedChanged, rdoKind4.CheckedChanged
        ' While 個人情報 is checked, pnlBarcode is disabled, and getInputKey then leaves the barcode
        ' and payment-number keys empty, so a person search uses only the person fields.
        ' Unchecking re-enables the panel.
        Dim objSender As RadioButton = CType(sender, RadioButton)
        'バーコードパネルは「個人情報」選択時はロック------------------------------
        If TypeOf objSender.Tag Is String Then
            Dim intTag As Integer = Integer.MinValue
            If Integer.TryParse(CType(objSender.Tag, String), intTag) Then
                If intTag = HistoryKind.個人情報 Then Me.pnlBarcode.Enabled = Not objSender.Checked
            End If
        End If

    End Sub
#End Region

#Region " メソッド "
    Protected Overrides Sub SetModeImage()
        ' ColorMode is used as an index into the shared image arrays, so each button's background
        ' follows the current colour mode.
        Dim intModeIndex As Integer = CInt(Me.ColorMode)
        Me.btnPersonBD.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intModeIndex)
        Me.btnClear.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intModeIndex)
        Me.btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(intModeIndex)
        Me.btnExcel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intModeIndex)
        Me.btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intModeIndex)
    End Sub


    '入力項目クリア
    Private Sub clearControl()
        '表示内容を初期化する----------------
        Me.clearShowData()

        '入力項目クリア----------------
        Me.ClearControlOnContainer(Me.pnlBarcode)
        Me.ClearControlOnContainer(Me.pnlKind)
        Me.ClearControlOnContainer(Me.pnlPerson)

        '検索してた対象の種別、及び対象データは「無し」に設定--------------
        Me.mTargetKind = Nothing
        ' Resetting the target kind and data ties them to the cleared grid, so nothing from an
        ' earlier search remains for createExcel.
        Me.mTargetData = Nothing
    End Sub

    '検索して表示していた内容を初期化する
    Private Sub clearShowData()
        '表示内容を初期化する----------------
        Me.dgvHistory.Rows.Clear()
        ' Columns are removed as well as rows because showHistory rebuilds the columns from each
        ' recordset's field list. The Excel button stays off until showHistory finds rows.
        Me.dgvHistory.Columns.Clear()
        Me.btnExcel.Enabled = False
    End Sub

    Private Function createExcel() As String
        Dim strExcelSource As String    'エクセル雛形のファイルパス
        Dim strExcelTemplate As String  'エクセルテンプレート
        Dim cRateExcel As ExcelCreator.XlsCreator
        Dim bolStatus As Boolean        '動作する為のステータス

        Dim clmHistory As Integer
        Dim intMaxColIdx As Integer
        Dim szVariablePos As Size        '変数名の座標
        Dim rowHistory As Integer
        Dim sizeords As Size
        Dim intRownum As Integer
        Dim clmOrder As Integer
        Dim rowOrder As Integer

        ' Fills a temporary copy of the template, locating cells by placeholder names and using
        ' mTargetData and the grid, then returns that copy's path. On any exception it shows a
        ' message and returns Nothing. If no template path is obtained, nothing is written and the
        ' empty path is returned, which btnExcel_Click treats as no file.
        strExcelSource = Me.GetExcelSourceFilePath(cExcelSourceFileName)
        bolStatus = True 'ステータス処理を初期化する
        strExcelTemplate = Nothing
        cRateExcel = New ExcelCreator.XlsCreator

        Try
            'Excel雛形をテンプレートに変換
            strExcelTemplate = Me.GetExcelTempFilePath(strExcelSource)
            If String.IsNullOrEmpty(strExcelTemplate) = False Then
                cRateExcel.OpenBook(strExcelTemplate, "")

                '個人番号、氏名を設定する---------------------------
                cRateExcel.Cell("**個人番号").Str = Me.mTargetData(HistorySearchDataIdx.個人番号)
                cRateExcel.Cell("**氏名カナ").Str = Me.mTargetData(HistorySearchDataIdx.カナ氏名)
                cRateExcel.Cell("**氏名漢字").Str = Me.mTargetData(HistorySearchDataIdx.漢字氏名)
                cRateExcel.Cell("**種別").Str = Me.getRadioText(Me.pnlKind, Me.mTargetKind)

                'データ表示用エクセルシートの２行目を列の数分コピーする
                '(列目は「変数名_**見出し」に当たる為除く)-------------------------------------------
                '履歴情報の見出し
                szVariablePos = cRateExcel.GetVarNamePos("**見出し", 0)
                ' GetVarNamePos gives the column in Width and the row in Height. The last grid
                ' column written is capped so the sheet column never passes 255. For example, with
                ' the heading at column 3 and 300 grid columns, Min(299, 252) = 252, which fills
                ' sheet columns 3 to 255.
                intMaxColIdx = Math.Min(Me.dgvHistory.ColumnCount - 1, 255 - szVariablePos.Width)
                For clmHistory = 0 To intMaxColIdx
                    If clmHistory > 0 Then
                        ' Each new heading cell is first pasted from the cell to its left, so the
                        ' template's formatting spreads along the row before the text is set.
                        cRateExcel.Pos(szVariablePos.Width + (clmHistory - 1), szVariablePos.Height).Copy()
                        cRateExcel.Pos(szVariablePos.Width + clmHistory, szVariablePos.Height).Paste()
                    End If
                    cRateExcel.Pos(szVariablePos.Width + clmHistory, szVariablePos.Height).Str = Me.dgvHistory.Columns.Item(clmHistory).HeaderText
                Next clmHistory

                '履歴情報本体（番号を含める）
                sizeords = cRateExcel.GetVarNamePos("**内容", 0)
                ' Only the column of the **番号 placeholder is taken; the number is written in that
                ' column on each data row.
                intRownum = cRateExcel.GetVarNamePos("**番号", 0).Width
                intMaxColIdx = Math.Min(Me.dgvHistory.ColumnCount - 1, 255 - sizeords.Width)
                ' The last row index is capped by EXCEL_MAX_ROW counted from the first data row,
                ' so a grid longer than the sheet allows is cut off.
                rowOrder = Math.Min(Me.dgvHistory.RowCount - 1, EXCEL_MAX_ROW - sizeords.Height)

                '列をコピーしあらかじめ作っておく------------
                For clmOrder = 1 To intMaxColIdx
                    ' The first data row is widened once here, so every later row copied from it
                    ' already has all the columns.
                    cRateExcel.Pos(sizeords.Width + (clmOrder - 1), sizeords.Height).Copy()
                    cRateExcel.Pos(sizeords.Width + clmOrder, sizeords.Height).Paste()
                Next clmOrder

                '行をコピーしながら埋めていく-------------
                For rowHistory = 0 To rowOrder
                    ' rowOrder is reused as the sheet row. The For upper bound was evaluated once
                    ' when the loop started, so this reassignment does not change how many rows
                    ' are written. Each row after the first copies the row above; for example,
                    ' rowHistory 2 copies sheet row Height+1 to Height+2.
                    rowOrder = sizeords.Height + rowHistory
                    If rowHistory > 0 Then cRateExcel.RowCopy(rowOrder - 1, rowOrder)
                    '番号-----------
                    cRateExcel.Pos(intRownum, rowOrder).Str = (rowHistory + 1).ToString
                    For clmOrder = 0 To intMaxColIdx
                        '各項目-----------
                        cRateExcel.Pos(sizeords.Width + clmOrder, rowOrder).Str = Me.dgvHistory(clmOrder, rowHistory).Value.ToString
                    Next clmOrder
                Next rowHistory

                'エクセル処理
                cRateExcel.CloseBook(bolStatus)

            End If

        Catch ex As Exception
            Me.ShowErrorMessageCommon("ファイルの出力に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
            bolStatus = False
        Finally
            If cRateExcel IsNot Nothing Then
                ' The creator is disposed whether or not writing succeeded.
                cRateExcel.Dispose()
                cRateExcel = Nothing
            End If
        End Try

        ' The template copy is returned only when no exception occurred.
        If bolStatus Then
            Return strExcelTemplate
        Else
            Return Nothing
        End If

    End Function

    Private Sub setReadOnlyPanel(ByVal pnlContainer As Panel)
        ' Walks the panel recursively: text boxes become read-only with the title background,
        ' buttons are hidden, and nested panels get the same treatment. Other controls are left as
        ' they are.
        For Each c As Control In pnlContainer.Controls
            If TypeOf c Is TextBox Then
                CType(c, TextBox).ReadOnly = True
                c.BackColor = MyBase.TitleOnBackColor
            ElseIf TypeOf c Is Button Then
                c.Visible = False
            ElseIf TypeOf c Is Panel Then
                Me.setReadOnlyPanel(CType(c, Panel))
            End If
        Next

    End Sub

    '入力された条件から履歴情報を検索する
    Private Sub doSearch(ByRef isBarcode As Boolean)

        '検索して表示していた内容を初期化する----------------
        Me.clearShowData()
        ' Previous results and the previous target are dropped first, so any early exit leaves an
        ' empty grid, a disabled Excel button and no target.
        Me.mTargetKind = Nothing
        Me.mTargetData = Nothing

        '入力された条件を取得する------------
        Me.mTargetKind = Me.GetRadioSelectValue(Me.pnlKind)
        ' mTargetKind is the selected radio's Tag string. A Tag that is not an integer ends the
        ' search without a message.
        If String.IsNullOrEmpty(Me.mTargetKind) Then
            Me.ShowErrorMessageInput("検索する履歴情報の種別を選択してください。")
            Exit Sub
        End If

        Dim intTargetKind As Integer = Integer.MinValue
        If Integer.TryParse(Me.mTargetKind, intTargetKind) = False Then
            Exit Sub
        End If

        '入力キーを取得する--------------------
        If Me.getInputKey(isBarcode) = False Then Exit Sub

        '表示カーソルを「WaitCursor」にする
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        '検索値情報取得-----------
        Me.mTargetData = Me.searchKeyDaya(intTargetKind <> HistoryKind.個人情報)


        ' Every kind except 個人情報 looks up the household; 個人情報 looks up the person alone. Nothing
        ' from searchKeyDaya means an error, no match, too many matches or a cancelled choice, and
        ' the form simply returns to normal.
        If Me.mTargetData IsNot Nothing Then
            ' 世帯コード is filled only by household lookups, so it is parsed only in the household
            ' cases. The personal number is written from a Long by searchKeyDaya.
            Dim lngTargetPersonNo As Long = Long.Parse(Me.mTargetData(HistorySearchDataIdx.個人番号))
            Dim rcHistory As ADODB.Recordset = Nothing

            Select Case intTargetKind
                Case HistoryKind.給付情報
                    rcHistory = gobjHistory.SelectHistoryProvision(gSystemMode, Long.Parse(Me.mTargetData(HistorySearchDataIdx.世帯コード)))
                Case HistoryKind.振込情報
                    rcHistory = gobjHistory.SelectHistoryPayInfo(True, gSystemMode, Long.Parse(Me.mTargetData(HistorySearchDataIdx.世帯コード)))
                Case HistoryKind.返金口座情報
                    rcHistory = gobjHistory.SelectHistoryPayInfo(False, gSystemMode, Long.Parse(Me.mTargetData(HistorySearchDataIdx.世帯コード)))
                Case HistoryKind.個人情報
                    rcHistory = gobjHistory.SelectHistoryPerson(lngTargetPersonNo)
                Case HistoryKind.メモ情報
                    rcHistory = gobjHistory.SelectHistoryMemo(gSystemMode, Long.Parse(Me.mTargetData(HistorySearchDataIdx.世帯コード)))
            End Select
            ' When a lookup returns Nothing without an error message, no message is shown and the
            ' grid stays empty.
            If rcHistory Is Nothing And String.IsNullOrEmpty(gobjHistory.ErrorMessage) = False Then
                Me.ShowErrorMessageDB("履歴情報の取得に失敗しました。", gobjHistory.ErrorMessage)
            End If

            If rcHistory IsNot Nothing Then
                ' The search fields are overwritten with the chosen record only when the grid was
                ' filled without error, so they show whose history is displayed.
                If Me.showHistory(rcHistory) Then
                    Me.txtBarcode.Text = Me.mTargetData(HistorySearchDataIdx.バーコード)
                    Me.txtSikyuNo.Text = Me.mTargetData(HistorySearchDataIdx.支給番号)
                    '個人番号を表示--------------------------------------------------
                    If lngTargetPersonNo <> Long.MinValue Then
                        Me.txtPersonNo.Text = Me.mTargetData(HistorySearchDataIdx.個人番号)
                    End If
                    ' Name, birth date and address are copied only when a kanji name exists. They
                    ' stay empty when the DV flag hides them.
                    If String.IsNullOrEmpty(Me.mTargetData(HistorySearchDataIdx.漢字氏名)) = False Then
                        Me.txtPersonNameKana.Text = Me.mTargetData(HistorySearchDataIdx.カナ氏名)
                        Me.txtPersonName.Text = Me.mTargetData(HistorySearchDataIdx.漢字氏名)
                        Me.txtPersonBD.Text = Me.mTargetData(HistorySearchDataIdx.生年月日)
                        Me.txtAddressCode.Text = Me.mTargetData(HistorySearchDataIdx.現住所住所コード)
                    End If
                End If

                ' The recordset is closed whether or not showing it succeeded.
                rcHistory.Close()
                rcHistory = Nothing
            End If
        End If

        '表示カーソルを「Default」に戻す
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False

    End Sub

    Private ReadOnly Property isDefaultLock As Boolean
        Get
            ' Locked mode is decided solely by whether the constructor received a non-empty
            ' barcode.
            Return String.IsNullOrEmpty(Me.mDefaultKeyバーコード) = False
        End Get
    End Property

    '個人名称取得用関数
    Private Function searchKeyDaya(ByRef isFamilyData As Boolean) As String()
        ' Finds the target record in three steps: a count query, then either the data query (when
        ' the count is positive) or a lookup of the newest history entry (when it is zero), and
        ' finally a choice among several rows. Returns an array indexed by HistorySearchDataIdx,
        ' or Nothing after an error, no match, 100 or more matches, or a cancelled choice.
        Dim arrData As String() = Nothing

        Dim lngCount As Long = Me.searchKeyDayaCheckCount(isFamilyData)
        ' Long.MinValue from the count query signals a database error that has already been
        ' reported.
        If lngCount < 0 Then
            Return arrData
        End If

        ' Any count of 100 or more is refused before data is read.
        If lngCount >= 100 Then
            Me.ShowErrorMessageCommon("該当する情報が " & 100.ToString & "件以上存在します。" & vbCrLf & _
                                      "検索条件を確認してください。")
            Return arrData
        End If

        Dim strSql As String = Nothing

        ' A zero count means the current tables have no match, so the search falls back to the
        ' newest history entry for the barcode, payment number or personal number. Without those
        ' keys the fallback SQL is empty and the search reports that no data exists.
        If lngCount > 0 Then
            If isFamilyData Then
                strSql = Me.getSqlSearchFamily(True)
            Else
                strSql = Me.getSqlSearchPerson(True)
            End If
        Else
            If isFamilyData Then
                strSql = Me.getSqlSearchFamilyHistory()
            Else
                strSql = Me.getSqlSearchPersonHistory()
            End If
            If String.IsNullOrEmpty(strSql) Then
                Me.ShowErrorMessageCommon("該当する情報がありません。")
                Return arrData
            End If
        End If

        Dim arrReturn As New ArrayList
        ' The array length is the number of HistorySearchDataIdx members, so adding a member
        ' widens every row.
        Dim intArrSize As Integer = [Enum].GetValues(GetType(HistorySearchDataIdx)).Length

        Dim rcsHistory As ADODB.Recordset = Nothing
        Dim bolRet As Boolean = gobjDB.RsSelect(strSql, rcsHistory, 60)
        If bolRet Then
            Try
                While rcsHistory.EOF = False And bolRet
                    ' The data query takes TOP 101, so a 101st row stops the loop here with the
                    ' same too-many message even if the count query reported fewer.
                    If arrReturn.Count >= 100 Then
                        Me.ShowErrorMessageCommon("該当する情報が " & 100.ToString & "件以上存在します。" & vbCrLf & _
                                                  "検索条件を確認してください。")
                        bolRet = False
                    End If
                    If bolRet Then
                        Dim arrTmp(intArrSize - 1) As String
                        Dim intC As Integer
                        Dim lngTmp As Long

                        '全ての項目を空文字で初期化する-----------------------
                        For intC = 0 To arrTmp.Length - 1
                            ' Slots that are never filled stay empty strings rather than Nothing,
                            ' for example the household fields in a person search.
                            arrTmp(intC) = String.Empty
                        Next

                        '取得内容を格納する------------
                        If isFamilyData Then
                            '世帯情報の場合
                            arrTmp(HistorySearchDataIdx.バーコード) = Me.GetDBString(rcsHistory.Fields("バーコード").Value)
                            lngTmp = Me.GetDBLong(rcsHistory.Fields("世帯コード").Value)
                            arrTmp(HistorySearchDataIdx.世帯コード) = lngTmp.ToString
                            lngTmp = Me.GetDBLong(rcsHistory.Fields("支給番号").Value)
                            ' The payment number is zero-padded to the barcode's length; for
                            ' example, barcode length 10 and payment number 123 give 0000000123.
                            arrTmp(HistorySearchDataIdx.支給番号) = lngTmp.ToString.PadLeft(arrTmp(HistorySearchDataIdx.バーコード).Length, "0"c)
                        End If

                        '表示を許可するかどうか------------------
                        Dim isShowSearchData As Boolean = True
                        ' When the DV flag is 1, names, birth date and address are stored only if
                        ' IsShowPersonDataDV allows it. Nationality, personal number and sex are
                        ' stored in every case.
                        If Me.GetDBString(rcsHistory.Fields("ＤＶフラグ").Value) = "1" Then
                            isShowSearchData = Me.IsShowPersonDataDV
                        End If
                        arrTmp(HistorySearchDataIdx.国籍区分) = Me.GetDBInteger(rcsHistory.Fields("国籍区分").Value).ToString
                        lngTmp = Me.GetDBLong(rcsHistory.Fields("個人番号").Value)
                        arrTmp(HistorySearchDataIdx.個人番号) = lngTmp.ToString
                        arrTmp(HistorySearchDataIdx.性別) = Me.GetDBString(rcsHistory.Fields("性別S").Value)
                        If isShowSearchData Then
                            arrTmp(HistorySearchDataIdx.漢字氏名) = Me.GetDBString(rcsHistory.Fields("漢字氏名").Value)
                            arrTmp(HistorySearchDataIdx.カナ氏名) = Me.GetDBString(rcsHistory.Fields("カナ氏名").Value)
                            arrTmp(HistorySearchDataIdx.生年月日) = C日付.和暦変換(Me.GetDBDate(rcsHistory.Fields("生年月日D").Value), "gy年M月d日")
                            arrTmp(HistorySearchDataIdx.現住所住所コード) = Me.GetDBString(rcsHistory.Fields("現住所住所コード").Value)
                        End If

                        arrReturn.Add(arrTmp)
                    End If

                    rcsHistory.MoveNext()
                End While
            Catch ex As Exception
                Me.ShowErrorMessageDB("検索中にエラーが発生しました。", ex.Message)
                bolRet = False
            Finally
                rcsHistory.Close()
                rcsHistory = Nothing
            End Try
        Else
            Me.ShowErrorMessageDB("検索中にエラーが発生しました。", gobjDB.エラー内容)
            rcsHistory = Nothing
        End If

        ' An empty result with no earlier error is reported as no data and yields Nothing.
        If bolRet AndAlso arrReturn.Count < 1 Then
            Me.ShowErrorMessageCommon("該当する情報がありません。")
            bolRet = False
        End If

        If bolRet = True Then
            ' With several rows, the user picks one in frm履歴情報検索結果, which receives the slot index
            ' of the identifying column: payment number for household rows and personal number for
            ' person rows. A dialog result other than OK leaves Nothing.
            If arrReturn.Count > 1 Then
                Dim intBarCodeIdx As Integer
                If isFamilyData Then
                    intBarCodeIdx = HistorySearchDataIdx.支給番号
                Else
                    intBarCodeIdx = HistorySearchDataIdx.個人番号
                End If
                'データが２件以上の場合、どちらにするかフォームを表示し、選択された内容を設定--------------------
                Dim frmSelect As frm履歴情報検索結果
                frmSelect = New frm履歴情報検索結果(intBarCodeIdx, arrReturn)
                If frmSelect.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    arrData = frmSelect.SelectedData
                End If
                If frmSelect.IsDisposed = False Then frmSelect.Dispose()
                frmSelect = Nothing
            Else
                'データが１件なのでそのまま参照してリターン-------------
                arrData = CType(arrReturn.Item(0), String())
            End If
        End If

        If arrReturn IsNot Nothing Then
            arrReturn.Clear()
            arrReturn = Nothing
        End If

        Return arrData

    End Function

    ''' <summary>
    ''' Runs the Count(*) form of the same query searchKeyDaya will use. It returns the 件数 value, 0
    ''' for an empty recordset, or Long.MinValue after a reported error.
    ''' </summary>
    Private Function searchKeyDayaCheckCount(ByRef isFamilyData As Boolean) As Long
        Dim strSql As String
        If isFamilyData Then
            strSql = Me.getSqlSearchFamily(False)
        Else
            strSql = Me.getSqlSearchPerson(False)
        End If

        Dim lngCount As Long = 0
        Dim rcsData As ADODB.Recordset = Nothing
        Dim bolRet As Boolean = gobjDB.RsSelect(strSql, rcsData, 60)
        If bolRet Then
            Try
                If rcsData.EOF = False Then lngCount = Me.GetDBLong(rcsData.Fields("件数").Value)
            Catch ex As Exception
                Me.ShowErrorMessageDB("検索中にエラーが発生しました。", ex.Message)
                bolRet = False
            Finally
                rcsData.Close()
                rcsData = Nothing
            End Try
        Else
            Me.ShowErrorMessageDB("検索中にエラーが発生しました。", gobjDB.エラー内容)
            rcsData = Nothing
        End If

        If bolRet = True Then
            Return lngCount
        Else
            Return Long.MinValue
        End If
    End Function

    '履歴情報表示取得
    Private Function showHistory(ByRef rcHistory As ADODB.Recordset) As Boolean
        '表示内容を初期化する----------------
        Me.clearShowData()

        ' Builds one text column per recordset field, titled with the field name, then adds every
        ' record as a row of strings. On any error the partly filled grid is cleared and False is
        ' returned. A successful but empty result returns True with a message, so doSearch still
        ' fills the search fields.
        Dim bolRet As Boolean = True
        Try
            Dim strD() As String
            Dim intColIdx As Integer
            Dim dcolAdd As DataGridViewTextBoxColumn

            For intColIdx = 0 To rcHistory.Fields.Count - 1
                'データグリッドに列情報を追加する---------------
                dcolAdd = New DataGridViewTextBoxColumn
                dcolAdd.Name = "colHistory" & intColIdx.ToString
                dcolAdd.HeaderText = rcHistory.Fields(intColIdx).Name
                dcolAdd.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Me.dgvHistory.Columns.Add(dcolAdd)
            Next intColIdx

            '履歴情報をセット------------------------------------------------------
            While rcHistory.EOF = False
                ReDim strD(0 To rcHistory.Fields.Count - 1)
                For intColIdx = 0 To rcHistory.Fields.Count - 1
                    '文字に変換する
                    strD(intColIdx) = Me.GetDBString(rcHistory.Fields(intColIdx).Value)
                Next intColIdx

                '行追加
                Me.dgvHistory.Rows.Add(strD)
                rcHistory.MoveNext()
            End While
        Catch ex As Exception
            Me.ShowErrorMessageDB("履歴の表示中にエラーが発生しました。", ex.Message)
            bolRet = False
        End Try

        If bolRet = False Then
            Me.dgvHistory.Rows.Clear()
            Me.dgvHistory.Columns.Clear()
        End If

        Me.dgvHistory.PerformLayout()
        ' The Excel button follows the row count, so an empty or failed result cannot be exported.
        Me.btnExcel.Enabled = (Me.dgvHistory.RowCount > 0)

        If bolRet AndAlso Me.dgvHistory.RowCount < 1 Then
            Me.ShowErrorMessageCommon("履歴情報が存在していません。", Me.Text)
        End If

        Return bolRet
    End Function

    '検索キーを入力項目から取得する
    Private Function getInputKey(ByRef isBarcode As Boolean) As Boolean
        Dim strTmp As String

        ' All keys are reset first, so a key left over from an earlier search never reaches the
        ' SQL builders. Long.MinValue marks an unset personal number.
        Me.mSearchKeyバーコード = Nothing
        Me.mSearchKey支給番号 = Nothing
        Me.mSearchKey個人番号 = Long.MinValue
        Me.mSearchKeyカナ氏名 = Nothing
        Me.mSearchKey漢字氏名 = Nothing
        Me.mSearchKey生年月日 = Nothing
        Me.mSearchKey現住所住所コード = Nothing

        Dim bolStatus As Boolean = True   'ステータス処理を初期化する

        ' The barcode and payment number are read only while pnlBarcode is enabled, which is not
        ' the case while 個人情報 is selected.
        If Me.pnlBarcode.Enabled Then
            Me.mSearchKeyバーコード = Me.txtBarcode.Text.Trim
            Me.mSearchKey支給番号 = Me.txtSikyuNo.Text.Trim
        End If

        ' With isBarcode True, the person fields are skipped and the result is True. Otherwise the
        ' barcode and payment number alone do not count as a search condition.
        If isBarcode = False Then
            Dim bolKey As Boolean = False
            Dim bolUseSearchKey As Boolean = False
            ' bolKey records that some person field was entered. bolUseSearchKey records that the
            ' input is specific enough, which a personal number or a full 8-character date
            ' provides on its own.
            Dim intInputStringLength As Integer = 0

            If bolStatus Then
                strTmp = Me.txtPersonNo.Text.Trim
                If String.IsNullOrEmpty(strTmp) = False Then
                    bolKey = True
                    bolUseSearchKey = True
                    '数字に変換する
                    bolStatus = Long.TryParse(strTmp, Me.mSearchKey個人番号)
                    If bolStatus = False Then
                        Me.ShowErrorMessageInput(Me.lblH_PersonNo.Text & "には数字を入力してください。")
                        Me.txtPersonNo.SelectAll()
                    End If
                End If
            End If

            If bolStatus Then
                Me.mSearchKeyカナ氏名 = Me.txtPersonNameKana.Text.Replace(vbTab, String.Empty).Trim
                If String.IsNullOrEmpty(Me.mSearchKeyカナ氏名) = False Then
                    bolKey = True
                    intInputStringLength += Me.mSearchKeyカナ氏名.Length
                    ' The length is counted on the text as typed, and only then is the kana
                    ' converted to half-width katakana for matching.
                    Me.mSearchKeyカナ氏名 = StrConv(Me.mSearchKeyカナ氏名, VbStrConv.Katakana Or VbStrConv.Narrow)
                End If
            End If

            If bolStatus Then
                Me.mSearchKey漢字氏名 = Me.txtPersonName.Text.Replace(vbTab, String.Empty).Trim
                If String.IsNullOrEmpty(Me.mSearchKey漢字氏名) = False Then
                    bolKey = True
                    intInputStringLength += Me.mSearchKey漢字氏名.Length
                End If
            End If

            If bolStatus Then
                Me.txtPersonBD.ActionLostFocus()
                strTmp = Me.txtPersonBD.Text.Trim
                If String.IsNullOrEmpty(strTmp) = False Then
                    bolKey = True
                    'SQL用日付形式に変換する------------
                    strTmp = Me.GetSqlDateTextValue(strTmp)
                    bolStatus = String.IsNullOrEmpty(strTmp) = False
                    If bolStatus = False Then
                        Me.ShowErrorMessageInput(Me.btnPersonBD.Text & "に日付として使用できない値が入力されています。")
                        Me.txtPersonBD.SelectAll()
                    Else
                        Me.mSearchKey生年月日 = strTmp
                        ' Date keys of 4 and 6 characters add 2 and 4 to the length score, an
                        ' 8-character date is enough on its own, and other lengths add nothing.
                        Select Case Me.mSearchKey生年月日.Length
                            Case 4
                                intInputStringLength += 2
                            Case 6
                                intInputStringLength += 4
                            Case 8
                                bolUseSearchKey = True
                        End Select
                    End If
                End If
            End If

            If bolStatus Then
                Me.mSearchKey現住所住所コード = Me.txtAddressCode.Text.Trim
                If String.IsNullOrEmpty(Me.mSearchKey現住所住所コード) = False Then
                    bolKey = True
                    intInputStringLength += Me.mSearchKey現住所住所コード.Length
                End If
            End If

            '文字列が入力されていない場合
            If bolStatus Then
                bolStatus = bolKey
                If bolStatus = False Then
                    Me.ShowErrorMessageInput("検索条件を入力してください。")
                End If
            End If

            If bolStatus Then
                If bolUseSearchKey = False Then
                    ' Partial keys are accepted when their combined score reaches
                    ' cInputTextLengthMin (2). A one-character kana name alone scores 1 and is
                    ' refused, while a one-character kana plus a one-character kanji name scores 2
                    ' and is accepted.
                    bolUseSearchKey = intInputStringLength >= cInputTextLengthMin
                End If
                bolStatus = bolUseSearchKey
                If bolStatus = False Then
                    Me.ShowErrorMessageInput("検索条件が少なすぎます。")
                End If
            End If
        End If

        Return bolStatus

    End Function

    Private Function getRadioText(ByRef pnlTarget As Panel, ByRef strValue As String) As String
        Dim rdo As RadioButton

        ' Returns the caption of the first radio button whose Tag string equals the value, or an
        ' empty string when none matches.
        For Each c As Control In pnlTarget.Controls
            If TypeOf c Is RadioButton Then
                rdo = CType(c, RadioButton)
                If c.Tag IsNot Nothing AndAlso TypeOf c.Tag Is String AndAlso CType(c.Tag, String).Equals(strValue) Then
                    Return c.Text
                End If
            End If
        Next
        Return String.Empty
    End Function

    Private Function getSqlInputPerson(ByRef strTableName As String) As String
        ' Joins one condition per set person key with AND, prefixing each column with the table
        ' alias passed in. With no keys it returns an empty string, so callers add no WHERE or
        ' AND.
        Dim strSql As String = String.Empty
        If Me.mSearchKey個人番号 <> Long.MinValue Then
            If String.IsNullOrEmpty(strSql) = False Then strSql &= " AND "
            strSql &= strTableName & "[個人番号]=" & Me.mSearchKey個人番号.ToString
        End If
        If String.IsNullOrEmpty(Me.mSearchKeyカナ氏名) = False Then
            If String.IsNullOrEmpty(strSql) = False Then strSql &= " AND "
            strSql &= strTableName & "[カナ氏名] LIKE " & Me.GetSQLOutWild(Me.mSearchKeyカナ氏名, 0)
        End If
        If String.IsNullOrEmpty(Me.mSearchKey漢字氏名) = False Then
            If String.IsNullOrEmpty(strSql) = False Then strSql &= " AND "
            strSql &= strTableName & "[漢字氏名] LIKE " & Me.GetSQLOutWild(Me.mSearchKey漢字氏名, 0)
        End If
        If String.IsNullOrEmpty(Me.mSearchKey生年月日) = False Then
            Dim strSqlBirthday As String = Nothing
            Select Case Me.mSearchKey生年月日.Length
                Case 4
                    ' Shorter date keys match by prefix: four characters get four trailing
                    ' single-character wildcards and six get two, so both match 8-character stored
                    ' values. Any other length adds no date condition.
                    strSqlBirthday = strTableName & "[生年月日] LIKE '" & Me.mSearchKey生年月日 & "____'"
                Case 6
                    strSqlBirthday = strTableName & "[生年月日] LIKE '" & Me.mSearchKey生年月日 & "__'"
                Case 8
                    strSqlBirthday = strTableName & "[生年月日]='" & Me.mSearchKey生年月日 & "'"
            End Select
            If String.IsNullOrEmpty(strSqlBirthday) = False Then
                If String.IsNullOrEmpty(strSql) = False Then strSql &= " AND "
                strSql &= strSqlBirthday
            End If
        End If
        If String.IsNullOrEmpty(Me.mSearchKey現住所住所コード) = False Then
            If String.IsNullOrEmpty(strSql) = False Then strSql &= " AND "
            strSql &= strTableName & "[現住所住所コード] LIKE " & Me.GetSQLOutWild(Me.mSearchKey現住所住所コード, 1)
        End If
        Return strSql
    End Function

    Private Function getSqlOrder(ByRef strTableName As String) As String
        ' The first entered key among kana name, kanji name and birth date leads the sort. An
        ' address code, when given, goes before all of them; for example, kana plus address gives
        ' p.[現住所住所コード]ASC,p.[カナ氏名]ASC,p.[漢字氏名]ASC,p.[生年月日]ASC.
        Dim strSql As String = Nothing
        If String.IsNullOrEmpty(Me.mSearchKeyカナ氏名) = False Then
            strSql = strTableName & "[カナ氏名]ASC," & strTableName & "[漢字氏名]ASC," & strTableName & "[生年月日]ASC"
        ElseIf String.IsNullOrEmpty(Me.mSearchKey漢字氏名) = False Then
            strSql = strTableName & "[漢字氏名]ASC," & strTableName & "[カナ氏名]ASC," & strTableName & "[生年月日]ASC"
        ElseIf String.IsNullOrEmpty(Me.mSearchKey生年月日) = False Then
            strSql = strTableName & "[生年月日]ASC," & strTableName & "[カナ氏名]ASC," & strTableName & "[漢字氏名]ASC"
        Else
            strSql = strTableName & "[生年月日]ASC," & strTableName & "[漢字氏名]ASC," & strTableName & "[カナ氏名]ASC"
        End If
        If String.IsNullOrEmpty(Me.mSearchKey現住所住所コード) = False Then
            strSql = strTableName & "[現住所住所コード]ASC," & strSql
        End If
        Return strSql
    End Function

    Private Function getSqlSearchDataPersonFields() As String
        ' The parameterless form returns the full field list.
        Return Me.getSqlSearchDataPersonFields(False)
    End Function

    Private Function getSqlSearchDataPersonFields(ByRef isOnlyKey As Boolean) As String
        ' The key-only list still returns every column name that searchKeyDaya reads, with NULL in
        ' place of the values. This lets the same reading code serve the personal history lookup.
        If isOnlyKey = False Then
            Return "p.[国籍区分],p.[個人番号],p.[漢字氏名],p.[カナ氏名],p.[現住所住所コード],p.[ＤＶフラグ]," & _
                   "v1.[翻訳１]AS[性別S]," & Me.GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]"
        Else
            Return "p.[国籍区分],p.[個人番号],(NULL)AS[漢字氏名],(NULL)AS[カナ氏名],(NULL)AS[現住所住所コード],(NULL)AS[ＤＶフラグ],(NULL)AS[性別S],(NULL)AS[生年月日D]"
        End If
    End Function

    Private Function getSqlSearchFamily(ByRef isGetData As Boolean) As String
        Dim strSql As String
        Dim strInputPerson As String

        ' The count form and the data form share the same FROM and WHERE clauses, so the count
        ' predicts the data query. TOP 101 lets searchKeyDaya detect more than 100 rows.
        If isGetData Then
            strSql = "SELECT TOP " & 101.ToString & " d.[バーコード],d.[国籍区分],d.[世帯コード],d.[支給番号]," & Me.getSqlSearchDataPersonFields()
        Else
            strSql = "SELECT Count(*)AS[件数]"
        End If

        ' Each household row is joined to the person whose number equals its 代表者番号. The sex-name
        ' view is joined only in the data form, since only that form selects 性別S.
        strSql &= " FROM (" & Me.TableAccept("定額給付情報") & " d" & _
                  " LEFT JOIN " & Me.TableRecipient("個人情報") & " p" & _
                  " ON d.[世帯コード]=p.[世帯コード] AND d.[代表者番号]=p.[個人番号])"

        If isGetData Then
            strSql &= " LEFT JOIN " & Me.TableAccept("v項目名_性別") & " v1" & _
                      " ON p.[性別]=v1.[キー１]"
        End If

        ' Rows are limited to the current gSystemMode kind code, and text keys have single quotes
        ' doubled before being embedded.
        strSql &= " WHERE d.[種別コード]=" & gSystemMode.ToString
        If String.IsNullOrEmpty(Me.mSearchKeyバーコード) = False Then strSql &= " AND d.[バーコード]='" & Me.mSearchKeyバーコード.Replace("'", "''") & "'"
        If String.IsNullOrEmpty(Me.mSearchKey支給番号) = False Then strSql &= " AND d.[支給番号]='" & Me.mSearchKey支給番号.Replace("'", "''") & "'"
        strInputPerson = Me.getSqlInputPerson("p.")
        If String.IsNullOrEmpty(strInputPerson) = False Then
            strSql &= " AND " & strInputPerson
        End If

        If isGetData Then
            strSql &= " ORDER BY " & Me.getSqlOrder("p.") & ";"
        Else
            strSql &= ";"
        End If

        Return strSql
    End Function

    Private Function getSqlSearchFamilyHistory() As String
        Dim strSql As String
        ' The fallback returns the newest household history row, by descending 履歴番号, for the
        ' barcode or payment number. Person keys are not applied, and with neither key it returns
        ' an empty string.
        If String.IsNullOrEmpty(Me.mSearchKeyバーコード) And String.IsNullOrEmpty(Me.mSearchKey支給番号) Then Return String.Empty

        strSql = "SELECT TOP 1 d.[バーコード],d.[国籍区分],d.[世帯コード],d.[支給番号]," & Me.getSqlSearchDataPersonFields()
        strSql &= " FROM (" & Me.TableAccept("受付処理履歴_給付情報") & " d" & _
                  " LEFT JOIN " & Me.TableRecipient("個人情報") & " p" & _
                  " ON d.[世帯コード]=p.[世帯コード] AND d.[代表者番号]=p.[個人番号])" & _
                  " LEFT JOIN " & Me.TableAccept("v項目名_性別") & " v1" & _
                  " ON p.[性別]=v1.[キー１]"
        strSql &= " WHERE d.[種別コード]=" & gSystemMode.ToString
        If String.IsNullOrEmpty(Me.mSearchKeyバーコード) = False Then strSql &= " AND d.[バーコード]='" & Me.mSearchKeyバーコード.Replace("'", "''") & "'"
        If String.IsNullOrEmpty(Me.mSearchKey支給番号) = False Then strSql &= " AND d.[支給番号]='" & Me.mSearchKey支給番号.Replace("'", "''") & "'"
        strSql &= " ORDER BY d.[履歴番号]DESC;"

        Return strSql
    End Function

    Private Function getSqlSearchPerson(ByRef isGetData As Boolean) As String
        Dim strSql As String

        ' Searches people directly by the person keys. When none is set, no WHERE clause is added.
        If isGetData Then
            strSql = "SELECT TOP " & 101.ToString & " " & Me.getSqlSearchDataPersonFields()
        Else
            strSql = "SELECT Count(*)AS[件数]"
        End If

        strSql &= " FROM " & Me.TableRecipient("個人情報") & " p"

        If isGetData Then
            strSql &= " LEFT JOIN " & Me.TableAccept("v項目名_性別") & " v1" & _
                      " ON p.[性別]=v1.[キー１]"
        End If

        Dim strInputPerson As String = Me.getSqlInputPerson("p.")
        If String.IsNullOrEmpty(strInputPerson) = False Then
            strSql &= " WHERE " & strInputPerson
        End If

        If isGetData Then
            strSql &= " ORDER BY " & Me.getSqlOrder("p.") & ";"
        Else
            strSql &= ";"
        End If

        Return strSql
    End Function

    Private Function getSqlSearchPersonHistory() As String
        Dim strSql As String
        ' The personal history fallback needs a personal number and returns only its newest
        ' history row.
        If Me.mSearchKey個人番号 = Long.MinValue Then Return String.Empty

        strSql = "SELECT TOP 1 " & Me.getSqlSearchDataPersonFields(True) & _
                 " FROM " & Me.TableAccept("受付処理履歴_個人情報") & " p" & _
                 " WHERE p.[個人番号]=" & Me.mSearchKey個人番号.ToString & _
                 " ORDER BY p.[履歴番号]DESC;"

        Return strSql
    End Function

#End Region

#Region " プロパティー "

#End Region

#Region " 変数 "
    ''' <summary>
    ''' Set once by the constructor; a non-empty value means locked mode.
    ''' </summary>
    Private mDefaultKeyバーコード As String

    ''' <summary>
    ''' The mSearchKey fields are filled by getInputKey and read by the SQL builders. String keys
    ''' hold either Nothing or trimmed text.
    ''' </summary>
    Private mSearchKeyバーコード As String
    Private mSearchKey支給番号 As String
    Private mSearchKey個人番号 As Long
    Private mSearchKeyカナ氏名 As String
    Private mSearchKey漢字氏名 As String
    Private mSearchKey生年月日 As String
    Private mSearchKey現住所住所コード As String
    ''' <summary>
    ''' Tag string of the kind used by the last search, or Nothing.
    ''' </summary>
    Private mTargetKind As String
    ''' <summary>
    ''' Row chosen by the last search, indexed by HistorySearchDataIdx; Nothing when no target is
    ''' set.
    ''' </summary>
    Private mTargetData As String()
#End Region


End Class
