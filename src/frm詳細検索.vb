''' <summary>
''' A modal search form: it collects person, household, document number, bank and memo criteria,
''' turns them into one SQL FROM/WHERE text, and loads at most 100 matching rows into an array of
''' SearchListData for the caller. The caller may preset keys through the property setters before
''' showing the form; Form_Shown copies the non-empty ones into the text boxes, while the getters
''' read back from the boxes. Load covers and disables the form, and Shown prefills and re-enables
''' it. The search button runs doSearch, which validates and builds the condition, counts the
''' matches, picks an ORDER BY and fills ResultData, then closes with OK only on success.
''' FormClosing copies the stored result into DialogResult, so every other way of closing yields
''' Cancel.
''' </summary>
Public Class frm詳細検索
    Inherits frm受付系画面ベース

#Region "フィールド"

    ''' <summary>
    ''' Minimum total length of the free-text criteria when no exact-match key is given;
    ''' doSearchGetSqlCondition compares it with intInputLength. A one-character kana name alone (1
    ''' &lt; 2) is rejected, while a two-character name passes.
    ''' </summary>
    Private Const cInputTextLengthMin As Integer = 2    '入力値の長さ(以上)
    ''' <summary>
    ''' Timeout in seconds passed to gobjDB.RsSelect for both the count query and the main query;
    ''' the bank and branch lookups pass 60 instead.
    ''' </summary>
    Private Const cSearchTimeOutSecond As Integer = 120 '検索タイムアウト秒数

    ''' <summary>
    ''' Preset values written by the setters. Form_Shown reads them only to prefill the boxes, and
    ''' the getters never return them, so a value that was set reads back as the box text.
    ''' </summary>
    Private mKey個人番号 As String = Nothing
    Private mKey漢字氏名 As String = Nothing
    Private mKeyカナ氏名 As String = Nothing
    Private mKey生年月日 As String = Nothing
    Private mKey現住所住所コード As String = Nothing
    Private mKey世帯コード As String = Nothing
    Private mKey送付番号 As String = Nothing
    Private mKey支給番号 As String = Nothing
    Private mKey口座銀行名カナ As String = Nothing
    Private mKey口座支店名カナ As String = Nothing

    ''' <summary>
    ''' Fixed by the constructor; it enables or disables the memo controls in Form_Shown and decides
    ''' whether the memo words become conditions.
    ''' </summary>
    Private mUseMemo As Boolean

    ''' <summary>
    ''' Set to Cancel by Load and the cancel button and to OK after a successful search; FormClosing
    ''' copies it to DialogResult, so the last value set wins whatever closed the form.
    ''' </summary>
    Private mDialogResult As DialogResult

    ''' <summary>
    ''' Nothing until a search succeeds; doSearch clears it first and sets it back to Nothing on any
    ''' failure, so callers never see partial or stale rows.
    ''' </summary>
    Private mResultData() As SearchListData = Nothing   '検索結果

#End Region

#Region "パブリック・プロパティ"

    '検索キー[個人番号]
    Public Property Key個人番号() As String
        Get
            ' Returns the trimmed box text, not mKey個人番号; doSearchGetSqlCondition reads these
            ' getters when it builds the query.
            Return txtPersonNo.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey個人番号 = value
        End Set
    End Property

    '検索キー[漢字氏名]
    Public Property Key漢字氏名() As String
        Get
            ' Tabs are removed before trimming.
            Return txtPersonName.Text.Replace(vbTab, String.Empty).Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey漢字氏名 = value
        End Set
    End Property

    '検索キー[カナ氏名]
    Public Property Keyカナ氏名() As String
        Get
            ' Tabs are stripped and the text is trimmed, then non-empty input is converted to
            ' half-width katakana, so hiragana or full-width entry such as "やまだ" becomes "ﾔﾏﾀﾞ"
            ' before the LIKE comparison.
            Dim strKey As String = txtPersonNameKana.Text.Replace(vbTab, String.Empty).Trim
            If Not String.IsNullOrEmpty(strKey) Then
                strKey = StrConv(strKey, VbStrConv.Narrow Or VbStrConv.Katakana)
            End If
            Return strKey
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKeyカナ氏名 = value
        End Set
    End Property

    '検索キー[生年月日]
    Public Property Key生年月日() As String
        Get
            ' Runs the date box's lost-focus action before reading it, so the text read reflects
            ' that handler even if focus never left the box.
            txtPersonBD.ActionLostFocus()
            Return txtPersonBD.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey生年月日 = value
        End Set
    End Property

    '検索キー[現住所住所コード]
    Public Property Key現住所住所コード() As String
        Get
            Return txtAddressCode.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey現住所住所コード = value
        End Set
    End Property

    '検索キー[世帯コード]
    Public Property Key世帯コード() As String
        Get
            Return txtFamilyCode.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey世帯コード = value
        End Set
    End Property

    '検索キー[送付番号]
    Public Property Key送付番号() As String
        Get
            Return txtSendDocNo.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey送付番号 = value
        End Set
    End Property

    '検索キー[支給番号]
    Public Property Key支給番号() As String
        Get
            Return txtProvideNo.Text.Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey支給番号 = value
        End Set
    End Property

    '検索キー[銀行名(カナ)]
    Public Property Key口座銀行名カナ() As String
        Get
            Return txtBankNameKana.Text.Replace(vbTab, String.Empty).Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey口座銀行名カナ = value
        End Set
    End Property

    '検索キー[口座支店名カナ]
    Public Property Key口座支店名カナ() As String
        Get
            Return txtBranchNameKana.Text.Replace(vbTab, String.Empty).Trim
        End Get
        Set(ByVal value As String)
            'パラメーター
            mKey口座支店名カナ = value
        End Set
    End Property

    '検索結果
    Public ReadOnly Property ResultData() As SearchListData()
        Get
            Return mResultData
        End Get
    End Property

#End Region

#Region "オーバーロード・メソッド"

    '●Form単位の背景色制御
    ' ボタンの画像設定（背景色による）
    Protected Overrides Sub SetModeImage()
        'このフォーム特有の操作
        Dim intColorMode As ColorModeIndex = ColorMode
        ' Each button image is chosen from its image table by the current ColorMode index.
        btnPersonBD.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intColorMode)
        btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(intColorMode)
        btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intColorMode)
    End Sub

#End Region

#Region "イベント・プロシージャ"

    '戻る
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves mResultData as Load or the last failed search left it.
        mDialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '検索
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The form closes only when the search succeeds; on failure doSearch has already shown its
        ' message, and the form stays open for the user to correct the input.
        If Me.doSearch Then
            mDialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    'フォーム終了前
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the window's close box, so the caller's result comes
        ' only from mDialogResult.
        Me.DialogResult = mDialogResult
    End Sub

    'フォームロード
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'データクリア
        mDialogResult = Windows.Forms.DialogResult.Cancel
        ' Cleared so that reopening the form cannot hand back rows from an earlier search.
        mResultData = Nothing

        'カナ氏名
        Me.SetFontFamilyForPersonName()
        ' Applies the name font setup before lblH_PersonName is resized to the text box height
        ' below.
        Me.SetFontForPersonNameText(txtPersonName)

        '項目合わせ　氏名
        lblH_PersonName.Height = txtPersonName.Height

        '生年月日
        btnPersonBD.SetLink(txtPersonBD)

        '入力項目をクリアする
        ClearControlOnContainer(Me.pnlPerson)
        ' Both panels are cleared here, so after Form_Shown only the non-empty preset keys appear
        ' in the boxes.
        ClearControlOnContainer(Me.pnlFamily)
        '本番処理時の待機画面表示
        lblCover.BringToFront()
        ' The cover label and wait cursor stay up, and the form stays disabled, until Form_Shown
        ' has prefilled the keys and restores them.
        lblCover.Visible = True
        Me.UseWaitCursor = True                       'マウスカーソルを砂時計に
        Me.Cursor = Cursors.WaitCursor                'マウスカーソルを砂時計に
        Me.Enabled = False

    End Sub

    'フォーム表示後
    Private Sub Form_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        '画面再描画
        Me.Refresh()

        '支給メモ
        txtMemo.Enabled = mUseMemo
        ' The memo box and its labels follow the constructor flag; when it is False the memo text
        ' is also ignored by the search.
        lblH_Memo.Enabled = mUseMemo
        lblMessage_Memo.Enabled = mUseMemo

        '個人番号
        If Not String.IsNullOrEmpty(mKey個人番号) Then
            ' Each preset is copied only when non-empty, so a Nothing or empty key leaves the
            ' cleared box empty.
            txtPersonNo.Text = mKey個人番号
        End If

        '氏名[漢字]
        If Not String.IsNullOrEmpty(mKey漢字氏名) Then
            txtPersonName.Text = mKey漢字氏名
        End If

        '氏名[半角カナ]
        If Not String.IsNullOrEmpty(mKeyカナ氏名) Then
            txtPersonNameKana.Text = mKeyカナ氏名
        End If

        '生年月日
        If Not String.IsNullOrEmpty(mKey生年月日) Then
            txtPersonBD.Text = mKey生年月日
        End If

        '住所コード
        If Not String.IsNullOrEmpty(mKey現住所住所コード) Then
            txtAddressCode.Text = mKey現住所住所コード
        End If

        '世帯コード
        If Not String.IsNullOrEmpty(mKey世帯コード) Then
            txtFamilyCode.Text = mKey世帯コード
        End If

        '送付番号
        If Not String.IsNullOrEmpty(mKey送付番号) Then
            txtSendDocNo.Text = mKey送付番号
        End If

        '支給番号
        If Not String.IsNullOrEmpty(mKey支給番号) Then
            txtProvideNo.Text = mKey支給番号
        End If

        '銀行名(カナ)
        If Not String.IsNullOrEmpty(mKey口座銀行名カナ) Then
            txtBankNameKana.Text = mKey口座銀行名カナ
        End If

        '支店名(カナ)
        If Not String.IsNullOrEmpty(mKey口座支店名カナ) Then
            txtBranchNameKana.Text = mKey口座支店名カナ
        End If

        '本番処理時の待機画面表示
        lblCover.Visible = False
        ' Undoes the busy state set in Form_Load, once all presets are in place.
        Me.Enabled = True
        Me.Cursor = Cursors.Default                 'マウスカーソルを元に
        Me.UseWaitCursor = False                    'マウスカーソルを元に
    End Sub

#End Region

#Region "メソッド"

    '検索を行ないます。
    '戻り値：正常終了=True/エラー発生=False
    Private Function doSearch() As Boolean

        ' Tracks success through the stages of condition, count, query and read; each stage runs
        ' only if every earlier one succeeded.
        Dim blnIsSuccess As Boolean
        Dim stcRs As ADODB.Recordset
        Dim lngDataCount As Integer
        Dim strSqlOrderBy As String
        Dim strSql As String

        '検索結果をクリア
        mResultData = Nothing

        blnIsSuccess = True

        '本番処理時の待機画面表示
        lblCover.BringToFront()
        ' The same busy pattern as Load; it is undone at the end of this method on every return
        ' path.
        lblCover.Visible = True
        Me.UseWaitCursor = True                       'マウスカーソルを砂時計に
        Me.Cursor = Cursors.WaitCursor                'マウスカーソルを砂時計に
        Me.Enabled = False

        '画面再描画
        Me.Refresh()

        '検索条件を作成する
        Dim strSqlCondition As String = doSearchGetSqlCondition()

        ' An empty or Nothing condition means validation failed and a message was already shown. A
        ' valid condition always starts with " FROM ".
        If String.IsNullOrEmpty(strSqlCondition) Then
            blnIsSuccess = False
        End If

        lngDataCount = 0

        '件数を取得する
        If blnIsSuccess Then
            ' Integer.MinValue means the count query failed or the count was outside 1 to 100;
            ' doSearchGetDataCount has already told the user which.
            lngDataCount = doSearchGetDataCount(strSqlCondition)
            If lngDataCount = Integer.MinValue Then
                'エラー終了
                blnIsSuccess = False
            ElseIf lngDataCount < 1 Then
                'データがない
                Me.ShowErrorMessageCommon("該当する情報がありません。", Text)
                blnIsSuccess = False
            End If
        End If

        '検索を行ないます
        stcRs = Nothing
        ' IndexOf looks for column names across the whole FROM/WHERE text, joins included, and a
        ' result above 0 means found, since the text starts with " FROM ". The base order is
        ' chosen by kana name, then kanji name, then birth date.
        If blnIsSuccess Then
            '並び順を決めます
            If (strSqlCondition.IndexOf("[カナ氏名]") > 0) Then
                '2)カナ氏名
                strSqlOrderBy = "p.[カナ氏名]ASC,p.[漢字氏名]ASC,p.[生年月日]ASC"
            ElseIf (strSqlCondition.IndexOf("[漢字氏名]") > 0) Then
                '3)漢字氏名
                strSqlOrderBy = "p.[漢字氏名]ASC,p.[カナ氏名]ASC,p.[生年月日]ASC"
            ElseIf (strSqlCondition.IndexOf("[生年月日]") > 0) Then
                '4)生年月日
                strSqlOrderBy = "p.[生年月日]ASC,p.[カナ氏名]ASC,p.[漢字氏名]ASC"
            Else
                '1)上記以外
                strSqlOrderBy = "p.[生年月日]ASC,p.[漢字氏名]ASC,p.[カナ氏名]ASC"
            End If
            ' Each match below is put in front of the list, so the last check ends up first: the
            ' final priority is 支給番号, 送付番号, 個人番号, 世帯コード, 現住所住所コード, then the base three columns.
            If (strSqlCondition.IndexOf("[現住所住所コード]") > 0) Then
                '4)現住所住所コード
                strSqlOrderBy = "p.[現住所住所コード]ASC," & strSqlOrderBy
            End If
            ' The inner join always contains d.[世帯コード]=p.[世帯コード], so this prefix is added on every
            ' search.
            If (strSqlCondition.IndexOf("[世帯コード]") > 0) Then
                '5)世帯コード
                strSqlOrderBy = "p.[世帯コード]ASC," & strSqlOrderBy
            End If
            If (strSqlCondition.IndexOf("[個人番号]") > 0) Then
                '6)個人番号
                strSqlOrderBy = "p.[個人番号]ASC," & strSqlOrderBy
            Else
                ' Without a 個人番号 match, it is appended as the last tie-breaker instead of being
                ' put first.
                strSqlOrderBy &= ",p.[個人番号]ASC"
            End If

            If (strSqlCondition.IndexOf("[送付番号]") > 0) Then
                '7)送付番号
                strSqlOrderBy = "d.[送付番号]ASC," & strSqlOrderBy
            End If
            If (strSqlCondition.IndexOf("[支給番号]") > 0) Then
                '8)支給番号
                strSqlOrderBy = "d.[支給番号]ASC," & strSqlOrderBy
            End If

            ' The built list already carries ASC on each column, so only the keyword is added in
            ' front.
            strSqlOrderBy = " ORDER BY " & strSqlOrderBy

            ' The select takes the benefit barcode under an alias, all person columns, the gender
            ' label from v1, the birth date converted by GetSqlFieldCharToDate as 生年月日D, and 支給番号;
            ' the FROM/WHERE text and the ORDER BY follow.
            strSql = "SELECT d.[バーコード]AS[給付情報バーコード],p.*,v1.[翻訳１]AS[性別S],"
            strSql &= Me.GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D],d.[支給番号]"
            strSql &= strSqlCondition
            strSql &= strSqlOrderBy
            strSql &= ";"

            ' On failure the database error text from gobjDB is shown, and the recordset reference
            ' is dropped without closing.
            blnIsSuccess = gobjDB.RsSelect(strSql, stcRs, cSearchTimeOutSecond)

            If Not blnIsSuccess Then
                Me.ShowErrorMessageDB("検索中にエラーが発生しました。", gobjDB.エラー内容)
                stcRs = Nothing
            End If
        End If

        If blnIsSuccess Then
            ' The Finally closes the recordset whether the read succeeds or throws.
            Try
                'データがあるか
                blnIsSuccess = Not stcRs.EOF
                If Not blnIsSuccess Then
                    Me.ShowErrorMessageCommon("該当する情報がありません。", Text)
                End If

                If blnIsSuccess Then
                    ' The array is sized from the earlier count, and the loop reads exactly that
                    ' many rows without checking EOF again. If fewer rows come back than were
                    ' counted, the field read fails, and the Catch discards everything.
                    ReDim mResultData(lngDataCount - 1)
                    For intIndex As Integer = 0 To lngDataCount - 1
                        mResultData(intIndex) = New SearchListData
                        mResultData(intIndex).バーコードS = Me.GetDBString(stcRs.Fields("給付情報バーコード").Value)
                        mResultData(intIndex).漢字氏名S = Me.GetDBString(stcRs.Fields("漢字氏名").Value)
                        mResultData(intIndex).カナ氏名S = Me.GetDBString(stcRs.Fields("カナ氏名").Value)
                        mResultData(intIndex).生年月日D = Me.GetDBDate(stcRs.Fields("生年月日D").Value)
                        ' The display text is derived from the converted date, not read from the
                        ' database.
                        mResultData(intIndex).生年月日表記S = Me.GetSearchFormatBD(mResultData(intIndex).生年月日D)

                        ' The raw gender code comes from the person row, and its label comes from
                        ' the LEFT JOINed view, so a missing label does not drop the row.
                        mResultData(intIndex).性別S = Me.GetDBString(stcRs.Fields("性別").Value)
                        mResultData(intIndex).性別表記S = Me.GetDBString(stcRs.Fields("性別S").Value)

                        ' 支給番号 is zero-padded to the barcode's length: 123 with an 8-character
                        ' barcode becomes "00000123", and with an empty barcode it stays "123".
                        mResultData(intIndex).支給番号S = Me.GetDBLong(stcRs.Fields("支給番号").Value).ToString.PadLeft(mResultData(intIndex).バーコードS.Length, "0"c)

                        stcRs.MoveNext()
                    Next
                End If
            Catch ex As Exception
                Me.ShowErrorMessageDB("検索中にエラーが発生しました。", ex.Message)
                blnIsSuccess = False
            Finally
                ' Closing here also covers the early exit when the recordset is already at EOF.
                stcRs.Close()
                stcRs = Nothing
            End Try
        End If

        If Not blnIsSuccess Then
            ' Any failed stage leaves ResultData as Nothing, never a partially filled array.
            mResultData = Nothing
        End If

        '本番処理時の待機画面表示
        lblCover.Visible = False
        ' Restores the state set at the top, whatever the outcome, before returning.
        Me.Enabled = True
        Me.Cursor = Cursors.Default                 'マウスカーソルを元に
        Me.UseWaitCursor = False                    'マウスカーソルを元に

        '終了
        Return blnIsSuccess
    End Function

    '検索条件を元に件数を取得します
    '戻り値：正常終了=1～/エラー発生=IntegerMinValue
    Private Function doSearchGetDataCount(ByRef strSqlCondition As String) As Integer
        ' Held as Long during the read and returned as Integer, with Integer.MinValue as the
        ' single signal for an error or a count outside the accepted range.
        Dim lngResult As Long
        Dim stcRs As ADODB.Recordset
        Dim blnIsSuccess As Boolean
        Dim strSql As String

        '件数を取得する
        strSql = "SELECT Count(*)AS[件数]" & strSqlCondition & ";"
        stcRs = Nothing
        ' The message is shown here, so the caller only needs to test for Integer.MinValue.
        If Not gobjDB.RsSelect(strSql, stcRs, cSearchTimeOutSecond) Then
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
            stcRs = Nothing
            Return Integer.MinValue
        End If

        blnIsSuccess = True
        lngResult = 0

        Try
            ' An empty recordset leaves the count at 0, which falls into the "no data" message
            ' below.
            If Not stcRs.EOF Then
                lngResult = Me.GetDBLong(stcRs.Fields("件数").Value)
            End If
        Catch ex As Exception
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
            lngResult = Integer.MinValue
        Finally
            stcRs.Close()
            stcRs = Nothing
        End Try

        ' Only counts from 1 to 100 pass. For example, 0 shows "no data", 150 shows "100 or more,
        ' check the criteria", and both then become Integer.MinValue, while exactly 100 is
        ' accepted.
        If lngResult <> Integer.MinValue Then
            Dim strMsg As String = Nothing

            If lngResult < 1 Then
                strMsg = "該当する情報がありません。"
            ElseIf lngResult > 100 Then
                strMsg = "該当する情報が " & 100.ToString & "件以上存在します。" & vbCrLf & "検索条件を確認してください。"
            End If

            If Not String.IsNullOrEmpty(strMsg) Then
                Me.ShowErrorMessageCommon(strMsg, Me.Text)
                lngResult = Integer.MinValue
            End If
        End If

        ' By now the value is within 1 to 100 or is Integer.MinValue, so CInt fits it.
        Return CInt(lngResult)
    End Function

    '検索を実行する為のSQL文を作成する
    '戻り値：正常終了=条件文字列/エラー発生=Nothing
    Private Function doSearchGetSqlCondition() As String
        ' The text box to highlight when a field's input is invalid.
        Dim ctlError As TextBox
        Dim strErrorMsg As String
        ' Becomes True when any field has input; with no input at all the search is refused.
        Dim blnIsInputChk As Boolean            '入力チェック
        ' Set by any exact-match key (個人番号, a full 8-digit birth date, 世帯コード, 送付番号 or 支給番号), which
        ' makes the criteria narrow enough without any text-length check.
        Dim blnIsPersonWithOneFlg As Boolean    '絞り込み条件が十分か
        Dim strArrBankCode() As String
        Dim strArrBranchCode() As String
        ' The summed length of partial-match input. A year-only birth date adds 2, a year and
        ' month add 4, and bank, branch and memo words add their own lengths.
        Dim intInputLength As Integer           '入力データ総数
        Dim lngWork As Long
        Dim blnIsSuccess As Boolean
        Dim strResult As String = String.Empty
        Dim strWork As String
        Dim blnIsBankUse As Boolean
        Dim blnIsMemoUse As Boolean
        ' True when any person-level key is used; when it stays False, the join keeps only the
        ' person whose number matches the benefit row's 代表者番号.
        Dim blnIsPersonUse As Boolean = False   '個人情報の条件があるか
        Dim ArrList As ArrayList
        Dim intIndex As Integer
        Dim sbWork As System.Text.StringBuilder

        blnIsBankUse = False
        blnIsMemoUse = False
        strArrBankCode = Nothing
        strArrBranchCode = Nothing
        strErrorMsg = Nothing
        ctlError = Nothing
        blnIsInputChk = False
        blnIsPersonWithOneFlg = False
        intInputLength = 0
        strWork = Nothing
        lngWork = Long.MinValue
        ' Every block below runs only while this is still True, so the first invalid field sets
        ' the message and the highlighted box, and the rest are skipped.
        blnIsSuccess = True

        '個人番号=[個人情報.個人番号]
        If blnIsSuccess Then
            strWork = Me.Key個人番号
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                blnIsPersonWithOneFlg = True
                ' Numeric keys are parsed and written back as numbers, so "00123" becomes =123;
                ' text that does not parse stops the build with a message.
                blnIsSuccess = Long.TryParse(strWork, lngWork)
                If blnIsSuccess Then
                    blnIsPersonUse = True
                    strResult &= " AND p.[個人番号]=" & lngWork.ToString
                Else
                    strErrorMsg = lblH_PersonNo.Text & "には数字を入力してください。"
                    ctlError = txtPersonNo
                End If
            End If
        End If

        '漢字氏名LIKE 個人情報漢字氏名
        If blnIsSuccess Then
            strWork = Me.Key漢字氏名
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                intInputLength += strWork.Length
                blnIsPersonUse = True
                ' The LIKE pattern comes from GetSQLOutWild; the second argument differs by field:
                ' 0 for names, 1 for the address code and -1 for memo words.
                strResult &= " AND p.[漢字氏名] LIKE " & Me.GetSQLOutWild(strWork, 0)
            End If
        End If

        'カナ氏名LIKE 個人情報カナ氏名
        If blnIsSuccess Then
            strWork = Me.Keyカナ氏名
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                intInputLength += strWork.Length
                blnIsPersonUse = True
                strResult &= " AND p.[カナ氏名] LIKE " & Me.GetSQLOutWild(strWork, 0)
            End If
        End If

        '生年月日=[個人情報.生年月日]
        If blnIsSuccess Then
            strWork = Me.Key生年月日
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                ' GetSqlDateTextValue returns empty for text that is not a usable date. Lengths 4,
                ' 6 and 8 become year-prefix LIKE, year-month LIKE and exact match; any other
                ' length adds no condition, though the input flag is already set.
                strWork = Me.GetSqlDateTextValue(strWork)
                blnIsSuccess = Not String.IsNullOrEmpty(strWork)
                If blnIsSuccess Then
                    Select Case strWork.Length
                        Case 4
                            '年のみ
                            '"1234" + "____" は  12340000以上、 12349999 以下 で検索
                            'LIKE検索を行なう
                            strResult &= " AND p.[生年月日] LIKE '" & strWork & "____'"
                            ' A bare year counts as 2 characters and a year-month as 4 toward the
                            ' minimum length; only the full 8-digit date counts as an exact key.
                            intInputLength += 2
                            blnIsPersonUse = True
                        Case 6
                            '年月のみ
                            '"123406" + "__" は 12340600以上、 12340699 以下 で検索
                            'LIKE検索を行なう
                            strResult &= " AND p.[生年月日] LIKE '" & strWork & "__'"
                            intInputLength += 4
                            blnIsPersonUse = True
                        Case 8
                            '完全一致
                            strResult &= " AND p.[生年月日]='" & strWork & "'"
                            blnIsPersonWithOneFlg = True
                            blnIsPersonUse = True
                    End Select
                Else
                    strErrorMsg = btnPersonBD.Text & "に日付として使用できない値が入力されています。"
                    ctlError = txtPersonBD
                End If
            End If
        End If

        '現住所住所コードLIKE 個人情報住所コード
        If blnIsSuccess Then
            strWork = Me.Key現住所住所コード
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                intInputLength += strWork.Length
                blnIsPersonUse = True
                ' The address code sets the person flag, so it lifts the representative-only join
                ' restriction, just as the name keys do.
                strResult &= " AND p.[現住所住所コード] LIKE " & Me.GetSQLOutWild(strWork, 1)
            End If
        End If

        '世帯コード完全一致 個人情報世帯コード
        If blnIsSuccess Then
            strWork = Me.Key世帯コード
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                blnIsPersonWithOneFlg = True
                blnIsSuccess = Long.TryParse(strWork, lngWork)
                If blnIsSuccess Then
                    blnIsPersonUse = True
                    strResult &= " AND p.[世帯コード]=" & lngWork.ToString
                Else
                    strErrorMsg = lblH_FamilyCode.Text & "には数字を入力してください。"
                    ctlError = txtFamilyCode
                End If
            End If
        End If

        '送付番号完全一致 定額給付情報送付番号
        If blnIsSuccess Then
            strWork = Me.Key送付番号
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                blnIsPersonWithOneFlg = True
                blnIsSuccess = Long.TryParse(strWork, lngWork)
                If blnIsSuccess Then
                    ' The column is converted to bigint in the query, so the comparison is
                    ' numeric. This key and 支給番号 do not set blnIsPersonUse, so used alone they
                    ' return the household's representative only.
                    strResult &= " AND CONVERT(bigint,d.[送付番号])=" & lngWork.ToString
                Else
                    strErrorMsg = lblH_SendDocNo.Text & "には数字を入力してください。"
                    ctlError = txtSendDocNo
                End If
            End If
        End If

        '支給番号完全一致 定額給付情報支給番号
        If blnIsSuccess Then
            strWork = Me.Key支給番号
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                blnIsPersonWithOneFlg = True
                blnIsSuccess = Long.TryParse(strWork, lngWork)
                If blnIsSuccess Then
                    strResult &= " AND d.[支給番号]=" & lngWork.ToString
                Else
                    strErrorMsg = lblH_ProvideNo.Text & "には数字を入力してください。"
                    ctlError = txtProvideNo
                End If
            End If
        End If

        '銀行名(カナ)LIKE 振込口座情報/返金口座情報口座銀行名
        If blnIsSuccess Then
            ' The bank kana is passed through GetBankText and then matched as a prefix in the bank
            ' master to get bank codes; the codes, not the name, become the condition.
            strWork = GetBankText(Me.Key口座銀行名カナ, 0)
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                intInputLength += strWork.Length
                blnIsBankUse = True
                ' When no bank matches or the lookup fails, this returns one element holding
                ' Integer.MaxValue's text, so a bank condition is still added instead of being
                ' dropped.
                strArrBankCode = Me.getBankCodeFromName(strWork, Integer.MaxValue)
            End If
        End If

        '口座支店名カナLIKE 振込口座情報/返金口座情報口座支店名
        If blnIsSuccess Then
            strWork = GetBankText(Me.Key口座支店名カナ, 0)
            If Not String.IsNullOrEmpty(strWork) Then
                blnIsInputChk = True
                intInputLength += strWork.Length
                blnIsBankUse = True
                ' The branch lookup is limited to the bank codes just found and returns paired
                ' arrays; the bank array is then replaced by the pairs' bank column, so the
                ' indexes of the two arrays line up.
                ArrList = Me.getBranchCodeFromName(strWork, strArrBankCode, Integer.MaxValue)
                strArrBankCode = DirectCast(ArrList(0), String())
                strArrBranchCode = DirectCast(ArrList(1), String())
            End If
        End If

        '上記で1件でも見つかった場合銀行条件追加
        If blnIsSuccess AndAlso (strArrBankCode IsNot Nothing) Then
            ' With branches the codes become OR'ed pairs. Two pairs give " AND((i.[金融機関コード]=1 AND
            ' i.[支店コード]=10)OR(i.[金融機関コード]=2 AND i.[支店コード]=20))". Bank codes alone give an IN list,
            ' or an equality when there is one code.
            If (strArrBranchCode IsNot Nothing) Then
                strResult &= " AND("
                For intIndex = 0 To strArrBankCode.Length - 1
                    If (intIndex > 0) Then
                        strResult &= "OR"
                    End If
                    strResult &= "(i.[金融機関コード]=" & strArrBankCode(intIndex) &
                                 " AND i.[支店コード]=" & strArrBranchCode(intIndex) & ")"
                Next
                strResult &= ")"
            ElseIf (strArrBankCode.Length > 1) Then
                strResult &= " AND i.[金融機関コード]IN(" & String.Join(",", strArrBankCode) & ")"
            Else
                strResult &= " AND i.[金融機関コード]=" & strArrBankCode(0)
            End If
        End If

        '支給メモLIKE スペース区切りでAND(単語抽出)
        If blnIsSuccess AndAlso mUseMemo Then
            ' Tabs become spaces and the text is split on whitespace, and each word becomes its
            ' own AND'ed LIKE. For example, "高齢 申請" gives two conditions and adds 4 to the input
            ' length.
            strWork = txtMemo.Text.Replace(vbTab, " ").Trim
            If Not String.IsNullOrEmpty(strWork) Then
                sbWork = New System.Text.StringBuilder
                ' Char.IsWhiteSpace also treats the full-width space as a separator, and runs of
                ' spaces add nothing because the buffer is empty between them.
                For Each cWork As Char In strWork
                    If Char.IsWhiteSpace(cWork) Then
                        '空白区切り
                        If (sbWork.Length > 0) Then
                            blnIsInputChk = True
                            intInputLength += sbWork.Length
                            blnIsMemoUse = True
                            strResult &= " AND m.[メモ] LIKE " & Me.GetSQLOutWild(sbWork.ToString, -1)
                            sbWork.Remove(0, sbWork.Length)
                        End If
                    Else
                        sbWork.Append(cWork)
                    End If
                Next
                ' The last word has no space after it, so it is flushed here.
                If (sbWork.Length > 0) Then
                    '残りデータの処理
                    blnIsInputChk = True
                    intInputLength += sbWork.Length
                    blnIsMemoUse = True
                    strResult &= " AND m.[メモ] LIKE " & Me.GetSQLOutWild(sbWork.ToString, -1)
                    sbWork.Remove(0, sbWork.Length)
                End If
            End If
        End If

        '入力有無チェック
        If blnIsSuccess Then
            ' Criteria that parsed but were all empty reach here with the input flag False and are
            ' refused.
            blnIsSuccess = blnIsInputChk
            If Not blnIsSuccess Then
                strErrorMsg = "検索条件を入力してください。"
            End If
        End If

        '入力件数チェック
        If blnIsSuccess Then
            ' An exact key alone is enough; otherwise the summed partial-match length must reach
            ' cInputTextLengthMin (2).
            If (Not blnIsPersonWithOneFlg) Then
                blnIsPersonWithOneFlg = (intInputLength >= cInputTextLengthMin)
            End If
            blnIsSuccess = blnIsPersonWithOneFlg
            If Not blnIsSuccess Then
                strErrorMsg = "検索条件が少なすぎます。"
            End If
        End If

        '検索テーブル参照
        If blnIsSuccess Then
            ' The FROM text is built only after validation. Benefit rows d join persons p on
            ' 世帯コード, and without person keys the join also requires d.[代表者番号]=p.[個人番号].
            strWork = "(" & Me.TableAccept("定額給付情報") & " d"
            strWork &= " INNER JOIN " & Me.TableRecipient("個人情報") & " p ON d.[世帯コード]=p.[世帯コード]"
            If (Not blnIsPersonUse) Then
                strWork &= " AND d.[代表者番号]=p.[個人番号]"
            End If

            strWork &= ")LEFT JOIN " & Me.TableAccept("v項目名_性別") & " v1 ON p.[性別]=v1.[キー１]"
            If (blnIsBankUse) Then
                ' Each extra join wraps the join text built so far in parentheses, the nested form
                ' the first join already uses.
                strWork = "(" & strWork
                ' i is the UNION of non-deleted 振込情報 and 返金口座情報 rows, joined on 種別コード and 世帯コード,
                ' so a bank condition can match either account source.
                strWork &= ")INNER JOIN(SELECT [種別コード],[世帯コード],[金融機関コード],[支店コード]"
                strWork &= " FROM " & Me.TableAccept("振込情報") & " WHERE [削除フラグ]<>'1'"
                strWork &= " UNION SELECT [種別コード],[世帯コード],[金融機関コード],[支店コード]"
                strWork &= " FROM " & Me.TableAccept("返金口座情報") & " WHERE [削除フラグ]<>'1'"
                strWork &= ") i ON i.[種別コード]=d.[種別コード] AND i.[世帯コード]=d.[世帯コード]"
            End If
            If (blnIsMemoUse) Then
                strWork = "(" & strWork
                ' The memo join is added only when at least one memo word was taken, so an empty
                ' memo box does not narrow the rows.
                strWork &= ")INNER JOIN " & Me.TableMemo("メモ情報") & " m ON d.[種別コード]=m.[種別コード] AND d.[世帯コード]=m.[世帯コード]"
            End If
            ' Limits rows to the current gSystemMode's 種別コード and to 状態フラグ below 90, then adds the
            ' condition from GetSqlWhereFamilyPerson for alias p.
            strWork &= " WHERE d.[種別コード]=" & gSystemMode.ToString
            strWork &= " AND d.[状態フラグ]<" & 90.ToString
            strWork &= " AND " & Me.GetSqlWhereFamilyPerson(Long.MinValue, "p.")   '個人を追加する
            ' The collected conditions each start with " AND", so they follow the WHERE directly;
            ' the result begins with " FROM " and is shared by the count and select queries.
            strResult = " FROM " & strWork & strResult
        End If

        If Not blnIsSuccess Then
            'エラーあり
            If (Not String.IsNullOrEmpty(strErrorMsg)) Then
                ' Shows the first error found, selects the text of the box that caused it, and
                ' returns Nothing so that doSearch stops.
                Me.ShowErrorMessageInput(strErrorMsg)
            End If
            If (ctlError IsNot Nothing) Then
                ctlError.SelectAll()
            End If
            strResult = Nothing
        End If

        Return strResult
    End Function

    '入力されたを元に、銀行金融機関コードを取得します
    '銀行コードの配列コードを返します
    '発生エラー時：intNotDataValueにより変更
    Private Function getBankCodeFromName(ByRef strNameKana As String,
                                         ByRef intNotDataValue As Integer) As String()

        Dim strResult() As String = Nothing
        Dim strSql As String
        Dim stcRs As ADODB.Recordset
        Dim blnIsSuccess As Boolean

        ' Finds distinct bank codes whose kana name starts with the input; single quotes are
        ' doubled before the text goes into the literal.
        strSql = "SELECT DISTINCT [銀行コード] FROM " & Me.TableAccept("銀行マスタ")
        strSql &= " WHERE [銀行名カナ] LIKE '" & strNameKana.Replace("'", "''") & "%';"

        stcRs = Nothing
        blnIsSuccess = gobjDB.RsSelect(strSql, stcRs, 60)

        If blnIsSuccess Then

            Try
                ' The array grows by one element per row through ReDim Preserve, starting from a
                ' single element.
                Do Until stcRs.EOF
                    If (strResult Is Nothing) Then
                        ReDim strResult(0)
                    Else
                        ReDim Preserve strResult(strResult.Length)
                    End If
                    ' Each code passes through GetDBInteger and ToString, so the list holds
                    ' integer text, which fits the numeric comparisons built from it.
                    strResult(strResult.Length - 1) = Me.GetDBInteger(stcRs.Fields("銀行コード").Value).ToString
                    stcRs.MoveNext()
                Loop
            Catch ex As Exception
                Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
                blnIsSuccess = False
            Finally
                stcRs.Close()
                stcRs = Nothing
            End Try
        Else
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        ' With no rows or a failed query, the placeholder value is returned instead of Nothing.
        ' After a read error, rows read before the failure are kept.
        If (strResult Is Nothing) Then
            'データが取得できなかった場合
            ReDim strResult(0)
            strResult(0) = intNotDataValue.ToString
        End If

        Return strResult
    End Function

    '入力されたを元に、銀行支店金融機関コードを取得します
    'コード抽出後は必ず対になっているコードが抽出されます
    '戻り値：([銀行コードArray],[支店コードArray])
    Private Function getBranchCodeFromName(ByRef strNameKana As String,
                                           ByRef strBankCode() As String,
                                           ByRef intNotDataValue As Integer) As ArrayList

        Dim ArrList As ArrayList
        Dim strBankResult() As String = Nothing
        Dim strBranchResult() As String = Nothing
        Dim strSql As String
        Dim stcRs As ADODB.Recordset
        Dim blnIsSuccess As Boolean

        ' Finds distinct bank and branch pairs by branch kana prefix, limited to the given bank
        ' codes by comparing them as integers; when the bank lookup found nothing, that list holds
        ' only its placeholder.
        strSql = "SELECT DISTINCT [銀行コード],[支店コード] FROM " & Me.TableAccept("銀行マスタ")
        strSql &= " WHERE [支店名カナ] LIKE '" & strNameKana.Replace("'", "''") & "%'"
        If (strBankCode IsNot Nothing) AndAlso (strBankCode.Length > 0) Then
            strSql &= " AND CAST([銀行コード] AS int) IN(" & String.Join(",", strBankCode) & ")"
        End If
        strSql &= ";"

        stcRs = Nothing
        blnIsSuccess = gobjDB.RsSelect(strSql, stcRs, 60)

        If blnIsSuccess Then

            Try
                Do Until stcRs.EOF
                    ' Both arrays are grown together on each row, so index i of the bank array
                    ' pairs with index i of the branch array.
                    If (strBankResult Is Nothing) Then
                        ReDim strBankResult(0)
                        ReDim strBranchResult(0)
                    Else
                        ReDim Preserve strBankResult(strBankResult.Length)
                        ReDim Preserve strBranchResult(strBranchResult.Length)
                    End If
                    strBankResult(strBankResult.Length - 1) = Me.GetDBInteger(stcRs.Fields("銀行コード").Value).ToString
                    strBranchResult(strBranchResult.Length - 1) = Me.GetDBInteger(stcRs.Fields("支店コード").Value).ToString
                    stcRs.MoveNext()
                Loop
            Catch ex As Exception
                Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
                blnIsSuccess = False
            Finally
                stcRs.Close()
                stcRs = Nothing
            End Try
        Else
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        ' The placeholder is written to both arrays, so the caller still gets a one-pair result.
        If (strBankResult Is Nothing) Then
            'データが取得できなかった場合
            ReDim strBankResult(0)
            strBankResult(0) = intNotDataValue.ToString
            ReDim strBranchResult(0)
            strBranchResult(0) = intNotDataValue.ToString
        End If

        '戻り値設定
        ArrList = New ArrayList
        ' The caller reads element 0 as the bank codes and element 1 as the branch codes, so this
        ' order must not change.
        ArrList.Add(strBankResult)
        ArrList.Add(strBranchResult)

        Return ArrList
    End Function

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' The memo flag is fixed for the form's lifetime; the key fields are reset here, and callers
    ''' set keys afterwards through the properties.
    ''' </summary>
    Public Sub New(ByRef isUseMemo As Boolean)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mUseMemo = isUseMemo
        mKey個人番号 = Nothing
        mKey漢字氏名 = Nothing
        mKeyカナ氏名 = Nothing
        mKey生年月日 = Nothing
        mKey現住所住所コード = Nothing
        mKey世帯コード = Nothing
        mKey送付番号 = Nothing
        mKey支給番号 = Nothing
        mKey口座銀行名カナ = Nothing
        mKey口座支店名カナ = Nothing
    End Sub

#End Region

End Class
