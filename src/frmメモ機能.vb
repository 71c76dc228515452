''' <summary>
''' Edits one household's memo, keyed by gSystemMode, nationality and household code. The
''' constructor loads the text, turning stored LF line breaks into CRLF for the text box. On update,
''' the input is normalised back to LF and a COUNT query decides between INSERT and UPDATE. The
''' write and, when the text changed, a history row go into one transaction that is committed or
''' rolled back. The outcome is reported through Tag: Nothing when the dialog is closed with the
''' close button, and the saved memo text after a successful save.
''' </summary>
Public Class frmメモ機能
    Inherits frm受付系画面ベース
    Const SAVE_CRLF As String = vbLf
    Private mNationality As Integer
    Private mFaimlyCode As Long
    ''' <summary>
    ''' The memo as loaded. It is compared with the new text to decide whether a history row is
    ''' written.
    ''' </summary>
    Private mSaveMemo As String
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByRef intNationality As Integer, ByRef intFaimlyCode As Long, ByRef strMemo As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.Tag = Nothing

        mNationality = intNationality
        mFaimlyCode = intFaimlyCode
        mSaveMemo = strMemo
        ' Stored memos use LF only, while the multi-line text box needs CRLF; for example "a" &
        ' vbLf & "b" is shown as "a" & vbCrLf & "b".
        txtMemo.Text = strMemo.Replace(vbLf, vbCrLf)
    End Sub

    ''' <summary>
    ''' 入力モード対応
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()

        ' The button background is looked up in IMAGE_OPERATE_BUTTON_BACK by the current
        ' ColorMode, so both buttons follow the input mode.
        Dim eMode As ColorModeIndex = ColorMode

        Me.btnUpdate.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(eMode)
        Me.btnClose.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(eMode)

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時処理
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Clearing Tag tells the caller nothing was saved.
        Me.Tag = Nothing
        'フォームを閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' 更新ボタン押下時処理
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click


        Dim strMemo As String
        ' Input with no visible characters comes back as an empty string, so such a memo is saved
        ' as an empty value rather than skipped.
        strMemo = GetInputText()

        Dim arrUpdate() As String
        Dim arrWhere() As String
        Dim arrWhereValues() As String
        Dim arrValues() As String

        Dim bolRecordExist As Boolean
        Dim intCnt As Integer
        Dim strSql As String
        Dim bolRet As Boolean

        '画面の入力不可
        Me.Enabled = False
        ' The form is locked while the database work runs; every return path below restores
        ' Enabled and the cursor.
        Me.Cursor = Cursors.WaitCursor

        ReDim arrWhere(2)
        arrWhere(0) = "種別コード"
        arrWhere(1) = "国籍区分"
        arrWhere(2) = "世帯コード"

        ReDim arrWhereValues(2)
        ' These key values are concatenated into the SQL without quotes, so they must be numeric
        ' text.
        arrWhereValues(0) = gSystemMode.ToString()
        arrWhereValues(1) = mNationality.ToString()
        arrWhereValues(2) = mFaimlyCode.ToString()

        'Upsert対象と値
        ReDim arrUpdate(0) : ReDim arrValues(0)
        arrUpdate(0) = "メモ"
        ' The memo is the only quoted literal, with single quotes doubled; for example It's
        ' becomes 'It''s'.
        arrValues(0) = "'" & strMemo.Replace("'", "''") & "'"

        'メモ情報の有無
        bolRecordExist = False
        ' The existence check runs before the transaction. On failure the error message has
        ' already been shown inside GetMemoDataExist, so the method only unlocks the form and
        ' returns.
        bolRet = GetMemoDataExist(arrWhere, arrWhereValues, bolRecordExist)
        If bolRet = False Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '登録用トランザクション開始
        bolRet = gobjDB.DbBeginTrans()
        '失敗時
        If bolRet = False Then
            ' A failed begin leaves bolRet False. That skips the SQL, the history and the commit,
            ' and leads to the rollback call further down.
            ShowErrorMessageDB("メモ情報の登録準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        'エラー発生時処理中断
        If bolRet = True Then

            strSql = Nothing

            ' Builds, for example, UPDATE <table> SET メモ='x' WHERE 種別コード=1 AND 国籍区分=0 AND
            ' 世帯コード=123;. The INSERT branch lists the key columns first and メモ last, with the
            ' values in the same order.
            If bolRecordExist = True Then
                'メモ情報がある場合　＞　RD顔認証追加対応　20200521 修正
                strSql = "UPDATE " & TableMemo("メモ情報") & " SET "
                For intCnt = 0 To arrUpdate.Length - 1
                    If intCnt > 0 Then
                        strSql = strSql & ","
                    End If
                    strSql = strSql & arrUpdate(intCnt) & "=" & arrValues(intCnt)
                Next
                strSql = strSql & " WHERE "
                For intCnt = 0 To arrWhere.Length - 1
                    If intCnt > 0 Then
                        strSql = strSql & " AND "
                    End If
                    strSql = strSql & arrWhere(intCnt) & "=" & arrWhereValues(intCnt)
                Next
                strSql = strSql & ";"
            Else
                'メモ情報がない場合　＞　RD顔認証追加対応　20200521 修正
                strSql = "INSERT INTO " & TableMemo("メモ情報") & "("
                For intCnt = 0 To arrWhere.Length - 1
                    If intCnt > 0 Then strSql = strSql & ","
                    strSql = strSql & arrWhere(intCnt)
                Next
                For intCnt = 0 To arrUpdate.Length - 1
                    strSql = strSql & "," & arrUpdate(intCnt)
                Next
                strSql = strSql & ")VALUES("
                For intCnt = 0 To arrWhereValues.Length - 1
                    If intCnt > 0 Then strSql = strSql & ","
                    strSql = strSql & arrWhereValues(intCnt)
                Next
                For intCnt = 0 To arrValues.Length - 1
                    strSql = strSql & "," & arrValues(intCnt)
                Next
                strSql = strSql & ");"
            End If

            ' The second argument, 60, is also passed to RsSelect in GetMemoDataExist.
            bolRet = gobjDB.DbExecute(strSql, 60)
            'エラー時
            If bolRet = False Then
                ShowErrorMessageDB("メモ情報の登録中にエラーが発生しました。", gobjDB.エラー内容)
            End If

        End If

        '履歴登録
        If bolRet = True AndAlso mSaveMemo <> strMemo Then
            If bolRecordExist = True Then
                bolRet = gobjHistory.InsertHistoryMemo(gSystemMode, mFaimlyCode, HistoryAction.UPDATE)
            Else
                bolRet = gobjHistory.InsertHistoryMemo(gSystemMode, mFaimlyCode, HistoryAction.INSERT)
            End If
        End If

        'コミット
        If bolRet = True Then
            bolRet = gobjDB.DbCommitTrans()
            'エラー時
            If bolRet = False Then
                ShowErrorMessageDB("メモ情報の登録処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If
        ' Any failure after the begin step, including the begin itself, ends in a rollback.
        If bolRet = False Then
            gobjDB.DbRollbackTrans()
        End If

        Application.DoEvents()

        '画面の入力可
        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' Only a successful save stores the text in Tag and closes the dialog. On failure the
        ' dialog stays open so the user can retry.
        If (bolRet = True) Then
            Me.Tag = strMemo
            'フォームを閉じる
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns "" when no character is both non-control and non-whitespace; for example spaces,
    ''' tabs and line breaks only give "". Otherwise the text is returned with CRLF turned into LF
    ''' for storage.
    ''' </summary>
    Private Function GetInputText() As String
        Dim work As String = txtMemo.Text
        If work Is Nothing Then
            Return (String.Empty)
        End If
        '意味のある文字列の有り無し
        Dim bolWord As Boolean = False

        Dim intCnt As Integer
        For intCnt = 0 To work.Length() - 1
            If (Char.IsControl(work, intCnt) = False AndAlso Char.IsWhiteSpace(work, intCnt) = False) Then
                bolWord = True
                Exit For
            End If
        Next
        If bolWord = False Then
            Return (String.Empty)
        End If

        '戻り値生成
        Return (work.Replace(vbCrLf, vbLf))
    End Function

    Private Function GetMemoDataExist(ByRef strKeyFields() As String, ByRef strKeyValues() As String, ByRef pMemoData As Boolean) As Boolean
        'RD顔認証追加対応　20200521 修正
        pMemoData = False
        Dim rs As ADODB.Recordset = Nothing
        ' COUNT(*) returns one row, so EOF is normally False and the decision rests on the 件数
        ' value.
        Dim strSql As String = "SELECT COUNT(*)AS[件数] FROM " & TableMemo("メモ情報") & " WHERE "
        Dim intCnt As Integer
        For intCnt = 0 To strKeyFields.Length - 1
            If intCnt > 0 Then
                strSql = strSql & " AND "
            End If
            strSql = strSql & strKeyFields(intCnt) & "=" & strKeyValues(intCnt)
        Next
        strSql = strSql & ";"

        Dim bolRet As Boolean
        bolRet = gobjDB.RsSelect(strSql, rs, 60)

        If bolRet = False Then
            ShowErrorMessageDB("メモ情報の登録準備中にエラーが発生しました。", gobjDB.エラー内容)
            rs = Nothing
            Return False
        End If

        Try
            pMemoData = Not (rs.EOF)
            If pMemoData = True Then
                ' A count of 0 leads to an INSERT and 1 to an UPDATE. A higher count means
                ' duplicate keys, so an error is shown and False is returned, and nothing is
                ' written.
                Select Case (GetDBInteger(rs.Fields("件数").Value))
                    Case (0)
                        pMemoData = False
                    Case (1)
                        pMemoData = True
                    Case Else
                        ShowErrorMessageCommon("メモ情報のデータに問題があります。" & vbNewLine & "メモ情報を登録できません。", Me.Text)
                        bolRet = False
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessageDB("メモ情報の登録準備中にエラーが発生しました。", ex.Message)
            bolRet = False
        Finally
            ' The recordset is closed on every path through the Try block.
            rs.Close()
            rs = Nothing
        End Try

        ' Any failure also clears pMemoData, so callers never see True alongside a False result.
        If bolRet = False Then
            pMemoData = False
        End If
        Return bolRet
    End Function
End Class
