' Saves the edits on an individual acceptance screen to the database in a single transaction.
' UpdateDB first updates the household's 定額給付情報 row, then updates 個人情報 for each member that
' PersonUpdating reports as changed, then updates or inserts the bank-info row, queuing history
' targets along the way; it commits only when every step succeeded and otherwise rolls back once
' at the end. PersonUpdating and UpdateDB_Person_OptionalSetting are overridable hooks that decide
' which members are written and what extra columns they get. Separate routines write the 申請勧奨不達
' flag on its own and add a search-display log row. The nested FunctionObject pairs a label with a
' button and keeps two parallel states, normal and secret, selected by mViewIndex, redrawing
' through setView whenever a setting that affects what is shown changes.
Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Data.SqlClient

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' intProgress chooses the status written and which date column is stamped, and datData
    ''' supplies the entered values. A datData field left at its sentinel (Date.MinValue, Nothing,
    ''' an empty string, or a None or Fault code) is not written. On success the screen is reloaded
    ''' by barcode search.
    ''' </summary>
    Protected Sub UpdateDB(ByRef intProgress As ProgressCode, ByRef datData As UpdateAcceptData)
        Dim i As Integer
        ' Only one member may carry the deputy-application flag, counted on the edited mE arrays
        ' of the current mode. For example, two ticked members give a count of 2, and the method
        ' returns before the wait state or any transaction starts. Other modes skip this check.
        If mdlメイン.gSystemMode = SystemMode.臨時給付 Then
            Dim DeputyApplyNum As Integer = 0
            For i = 0 To m世帯人数I - 1
                If mE代理人申請臨給B(i) Then DeputyApplyNum += 1
            Next
            If DeputyApplyNum > 1 Then
                ShowErrorMessageInput(chkDeputyApply.Text + "は1人にのみ設定できます。")
                Exit Sub
            End If
        ElseIf mdlメイン.gSystemMode = SystemMode.子育て給付 Then
            Dim DeputyApplyNum As Integer = 0
            For i = 0 To m世帯人数I - 1
                If mE代理人申請子育B(i) Then DeputyApplyNum += 1
            Next
            If DeputyApplyNum > 1 Then
                ShowErrorMessageInput(chkDeputyApply.Text + "は1人にのみ設定できます。")
                Exit Sub
            End If
        End If
        Dim OK As Boolean = True

        setWait(True)

        ' Clears history targets queued by an earlier run, so BatchInsertHistory at the end writes
        ' only this save's entries.
        mdlメイン.gobjHistory.BatchTargetClear()

        Dim actionName As String = btnAccept.Text.Replace(vbLf, String.Empty)
        ' Every stamp uses the server time mServerNow, not the local clock. stServerNow is the
        ' format used in the household and bank statements, and stServerNowSQL is the format used
        ' in the per-person statements.
        Dim stServerNow As String = CDB.To日付型(mServerNow)
        Dim stServerNowSQL As String = GetSqlDateValueString(mServerNow)

        Dim IsBankInfoUpdate As Boolean = False
        Dim CountMessage As String = Nothing
        ' The existing bank-info row count decides between UPDATE (1) and INSERT (0). A negative
        ' count is a query error whose text is in CountMessage. More than one row is treated as
        ' bad data and the save is refused. Both errors stop before the transaction begins.
        Select Case getBankInfoDataCount(CountMessage)
            Case 0
                IsBankInfoUpdate = False
            Case 1
                IsBankInfoUpdate = True
            Case Is < 0
                ShowErrorMessageDB(actionName + "登録準備中にエラーが発生しました。", CountMessage)
                OK = False
            Case Else
                ShowErrorMessageCommon(bankInfoTableName + "のデータに問題があります。" & vbCrLf & actionName + "登録できません。")
                OK = False
        End Select
        If OK = False Then setWait(False) : Exit Sub

        ' If BeginTrans fails, OK stays False, so every later step is skipped and the rollback
        ' near the end still runs.
        OK = gobjDB.DbBeginTrans()
        If OK = False Then
            ShowErrorMessageDB(actionName + "登録準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        ' changeStateFlag records whether anything that warrants a write was added to the SET
        ' list, and the household UPDATE runs only when it is True. With None or Fault, the
        ' current m進捗状況I is written back unchanged, so that case alone does not set the flag.
        Dim changeStateFlag As Boolean = False
        Dim strSQL As String = Nothing
        If OK Then
            strSQL = "UPDATE " + TableAccept("定額給付情報")
            Select Case intProgress
                Case ProgressCode.ResultRescission
                    ' Rescission writes the fixed values 5 for the state and 4 for the result, and
                    ' the check below keeps the reception date out of a rescission.
                    strSQL += " SET [状態フラグ]=" + (5).ToString + ",[審査結果]='" + (4).ToString + "'"
                    changeStateFlag = True
                Case ProgressCode.None, ProgressCode.Fault
                    strSQL += " SET [状態フラグ]='" + CInt(m進捗状況I).ToString + "'"
                Case Else
                    strSQL += " SET [状態フラグ]='" + CInt(intProgress).ToString + "'"
                    changeStateFlag = True
            End Select
            If datData.受付日D <> Date.MinValue AndAlso Not intProgress = ProgressCode.ResultRescission Then
                strSQL += ",[受付日]=" + CDB.To日付型(datData.受付日D)
                changeStateFlag = True
            End If
            ' Element 0 of 口座情報S is the payment method, and elements 1 to 7 feed the bank-info
            ' statement further down. A Nothing array still clears 給付方法 but does not count as a
            ' change.
            If Not datData.口座情報S Is Nothing Then
                If Not datData.口座情報S(0) Is Nothing Then
                    strSQL += ",[給付方法]='" + datData.口座情報S(0).Replace("'", "''") + "'"
                Else
                    strSQL += ",[給付方法]=NULL"
                End If
                changeStateFlag = True
            Else
                strSQL += ",[給付方法]=NULL"
            End If
            ' Each progress stamps its own date column with the server date. Review with the
            ' result 審査中 stamps only the in-review date; any other review result stamps both the
            ' review date and the review datetime.
            Select Case intProgress
                Case ProgressCode.返戻P
                    strSQL += ",[返戻日]=" + stServerNow
                Case ProgressCode.審査P
                    If datData.審査結果I = InspectResultCode.審査中 Then
                        strSQL += ",[審査中設定日]=" + stServerNow
                    Else
                        strSQL += ",[審査日]=" + stServerNow
                        strSQL += ",[審査日時]=" + SQL_SERVER_NOW
                    End If
                Case ProgressCode.口座登録P
                    strSQL += ",[口座情報登録日]=" + stServerNow
                Case ProgressCode.辞退P
                    strSQL += ",[辞退日]=" + stServerNow
                Case ProgressCode.振込P
                    strSQL += ",[振込み日]=" + stServerNow
                Case ProgressCode.返金対象P
                    strSQL += ",[返金対象登録日]=" + stServerNow
                Case ProgressCode.返金口座登録P
                    strSQL += ",[返金口座登録日]=" + stServerNow
                Case ProgressCode.返金データ作成P
                    strSQL += ",[返金データ作成日]=" + stServerNow
                Case ProgressCode.返金済P
                    strSQL += ",[返金日]=" + stServerNow
            End Select
            ' For account registration or transfer when no review date exists yet (m審査日D is
            ' MinValue), the review date is filled in as well, unless 口座情報S is present and its
            ' first element is "3". For example, 口座情報S(0)="3" leaves the review date unset, while
            ' a Nothing array stamps it.
            Select Case intProgress
                Case ProgressCode.口座登録P, ProgressCode.振込P
                    If m審査日D = Date.MinValue Then
                        If (Not (Not datData.口座情報S Is Nothing AndAlso datData.口座情報S.FirstOrDefault() = "3")) Then
                            strSQL += ",[審査日]=" + stServerNow
                            strSQL += ",[審査日時]=" + SQL_SERVER_NOW
                        End If
                    End If
            End Select
            If Not String.IsNullOrEmpty(datData.返戻理由S) Then
                strSQL += ",[返戻理由]='" + datData.返戻理由S.Replace("'", "''") + "'"
                changeStateFlag = True
            End If
            If datData.審査結果I <> InspectResultCode.None AndAlso datData.審査結果I <> InspectResultCode.Fault Then
                strSQL += ",[審査結果]='" + CInt(datData.審査結果I).ToString + "'"
                changeStateFlag = True
            End If
            If Not String.IsNullOrEmpty(datData.不備理由S) Then
                strSQL += ",[不備理由]='" + datData.不備理由S.Replace("'", "''") + "'"
                changeStateFlag = True
            End If
            If datData.振込結果I <> TransferResultCode.None AndAlso datData.振込結果I <> TransferResultCode.Fault Then
                strSQL += ",[振込み結果]='" + CInt(datData.振込結果I).ToString + "'"
                changeStateFlag = True
            End If
            If Not String.IsNullOrEmpty(datData.障害理由S) Then
                strSQL += ",[振込み障害理由]='" + datData.障害理由S.Replace("'", "''") + "'"
                changeStateFlag = True
            End If
            If Not String.IsNullOrEmpty(datData.返金理由S) Then
                strSQL += ",[返金理由]='" + datData.返金理由S.Replace("'", "''") + "'"
                changeStateFlag = True
            End If
            ' Unlike the other reason fields, where an empty string means the column is left
            ' alone, 組戻理由S tells Nothing (leave the column) apart from an empty string (set it to
            ' NULL).
            If Not datData.組戻理由S Is Nothing Then
                If String.IsNullOrEmpty(datData.組戻理由S) Then
                    strSQL += ",[組戻し理由]=NULL"
                Else
                    strSQL += ",[組戻し理由]='" + datData.組戻理由S.Replace("'", "''") + "'"
                End If
                changeStateFlag = True
            End If
            ' The benefit total and the member count are recomputed from the edited arrays each
            ' time, except on the repayment form.
            If IsFormRepayment = False Then
                strSQL += ",[給付額計]=" + GetValuePaySum(m世帯人数I, m給付額I, mE給付辞退B, mE個人不支給B).ToString
                strSQL += ",[世帯人数]=" + GetValueTargetCount(m世帯人数I, m給付額I, mE個人不支給B).ToString
                changeStateFlag = True
            End If
            ' The reception place and terminal are recorded only together with a reception date.
            If datData.受付日D <> Date.MinValue Then
                strSQL += ",[受付場所コード]='" + g受付場所コード + "'"
                strSQL += ",[受付端末]='" + gobjIni情報.端末名称.Replace("'", "''") + "'"
                changeStateFlag = True
            End If
            If IsNotReachEdit Then
                strSQL += ",[申請勧奨不達]='" + CType(gobjDBRelate.GetNotReachDBValue(m申請勧奨不達B), String) + "'"
                changeStateFlag = True
            End If
            ' The row is keyed by system mode and household code. A history target is queued only
            ' after the UPDATE succeeds.
            If changeStateFlag Then
                strSQL = strSQL + " WHERE [種別コード]=" + mdlメイン.gSystemMode.ToString
                strSQL = strSQL + " AND [世帯コード]=" + m世帯コードL.ToString
                strSQL += ";"
                OK = gobjDB.DbExecute(strSQL, 60)
                If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjDB.エラー内容)
                If OK Then
                    OK = gobjHistory.BatchTargetSaveProvision(mdlメイン.gSystemMode, m世帯コードL, HistoryAction.UPDATE)
                    If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
        End If

        If OK Then
            Dim dataCheck As Boolean
            ' The default PersonUpdating compares the original m arrays with the edited mE arrays.
            ' Unchanged members produce no statement.
            For i = 0 To m世帯人数I - 1
                dataCheck = Me.PersonUpdating(i)
                If dataCheck Then
                    strSQL = String.Empty
                    ' Decline wins over non-payment: 1 means declined, 9 means non-payment, and 0
                    ' clears the flag and the date. For example, a member with both edited flags
                    ' set is written as 1.
                    If m給付辞退B(i) <> mE給付辞退B(i) OrElse m個人不支給B(i) <> mE個人不支給B(i) Then
                        Select Case mdlメイン.gSystemMode
                            Case SystemMode.臨時給付
                                If mE給付辞退B(i) Then
                                    strSQL += "[定額給付辞退フラグ]='" + (1).ToString + "',[定額給付辞退日]=" + stServerNowSQL
                                ElseIf mE個人不支給B(i) Then
                                    strSQL += "[定額給付辞退フラグ]='" + (9).ToString + "',[定額給付辞退日]=" + stServerNowSQL
                                Else
                                    strSQL += "[定額給付辞退フラグ]='" + (0).ToString + "',[定額給付辞退日]=''"
                                End If
                            Case SystemMode.子育て給付
                                If mE給付辞退B(i) Then
                                    strSQL += "[子育て給付辞退フラグ]='" + (1).ToString + "',[子育て給付辞退日]=" + stServerNowSQL
                                ElseIf mE個人不支給B(i) Then
                                    strSQL += "[子育て給付辞退フラグ]='" + (9).ToString + "',[子育て給付辞退日]=" + stServerNowSQL
                                Else
                                    strSQL += "[子育て給付辞退フラグ]='" + (0).ToString + "',[子育て給付辞退日]=''"
                                End If
                        End Select
                    End If
                    ' The refund flag is written independently of the decline flag, joined to it
                    ' with a comma when both have changed.
                    If m返金対象B(i) <> mE返金対象B(i) Then
                        If Not String.IsNullOrEmpty(strSQL) Then strSQL += ","
                        Select Case mdlメイン.gSystemMode
                            Case SystemMode.臨時給付
                                If mE返金対象B(i) Then
                                    strSQL += "[臨時給付返金フラグ]='" + "1" + "',[臨時給付返金日]=" + stServerNowSQL
                                Else
                                    strSQL += "[臨時給付返金フラグ]='" + "0" + "',[臨時給付返金日]=''"
                                End If
                            Case SystemMode.子育て給付
                                If mE返金対象B(i) Then
                                    strSQL += "[子育て給付返金フラグ]='" + "1" + "',[子育て給付返金日]=" + stServerNowSQL
                                Else
                                    strSQL += "[子育て給付返金フラグ]='" + "0" + "',[子育て給付返金日]=''"
                                End If
                        End Select
                    End If

                    ' A subclass can add extra assignments here. In the base class a member whose
                    ' only change is a deputy flag produces an empty fragment and an empty strSQL,
                    ' so no statement runs for that member even though PersonUpdating returned
                    ' True.
                    Dim OptionalSet As String = UpdateDB_Person_OptionalSetting(i)
                    If String.IsNullOrEmpty(OptionalSet) AndAlso String.IsNullOrEmpty(strSQL) Then Continue For
                    If Not String.IsNullOrEmpty(OptionalSet) And Not String.IsNullOrEmpty(strSQL) Then OptionalSet = "," + OptionalSet

                    strSQL = "UPDATE " + TableRecipient("個人情報") + " SET " + strSQL
                    strSQL += OptionalSet
                    strSQL = strSQL + " WHERE [個人番号]=" + m個人番号L(i).ToString
                    strSQL = strSQL + " AND [世帯コード]=" + m世帯コードL.ToString
                    strSQL += ";"
                    OK = gobjDB.DbExecute(strSQL, 60)
                    ' The first failing member ends the loop, and the False result carries through
                    ' to the rollback.
                    If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjDB.エラー内容) : Exit For
                    If OK Then
                        OK = gobjHistory.BatchTargetSavePerson(m個人番号L(i), HistoryAction.UPDATE)
                        If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjHistory.ErrorMessage) : Exit For
                    End If
                End If
            Next
        End If

        ' strFields and booFieldsNumber are parallel arrays, and index ix maps to 口座情報S(ix + 1).
        ' Columns flagged as numbers go through ToSqlNumberLiteral instead of being quoted.
        If OK And (Not datData.口座情報S Is Nothing) Then
            Dim strFields(6) As String
            Dim booFieldsNumber(6) As Boolean

            strFields(0) = "[支給方法区分]"
            strFields(1) = "[金融機関区分]"
            strFields(2) = "[金融機関コード]"
            strFields(3) = "[支店コード]"
            strFields(4) = "[口座種類コード]"
            strFields(5) = "[口座番号]"
            strFields(6) = "[口座名義人カナ]"

            booFieldsNumber(0) = False
            booFieldsNumber(1) = False
            booFieldsNumber(2) = True
            booFieldsNumber(3) = True
            booFieldsNumber(4) = False
            booFieldsNumber(5) = True
            booFieldsNumber(6) = False

            ' The UPDATE rewrites all seven columns, so a Nothing element clears its column to
            ' NULL, and it resets 削除フラグ to '0'.
            If IsBankInfoUpdate Then
                strSQL = "UPDATE " + TableAccept(bankInfoTableName)
                strSQL = strSQL + " SET "
                Dim ix As Integer
                For ix = 0 To 6
                    If ix > 0 Then strSQL = strSQL + ","
                    If Not datData.口座情報S(ix + 1) Is Nothing Then
                        If Not booFieldsNumber(ix) Then
                            strSQL = strSQL + strFields(ix) + "='" + datData.口座情報S(ix + 1).Replace("'", "''") + "'"
                        Else
                            strSQL = strSQL + strFields(ix) + "=" + ToSqlNumberLiteral(datData.口座情報S(ix + 1))
                        End If
                    Else
                        strSQL = strSQL + strFields(ix) + "=NULL"
                    End If
                Next ix
                strSQL = strSQL + ",[削除フラグ]='0'"
                strSQL = strSQL + " WHERE [種別コード]=" + mdlメイン.gSystemMode.ToString
                strSQL = strSQL + " AND [世帯コード]=" + m世帯コードL.ToString
                strSQL += ";"
            Else
                ' The INSERT also supplies the key columns 種別コード, 国籍区分 and 世帯コード, and sets 削除フラグ
                ' to '0'.
                strSQL = "INSERT INTO " + TableAccept(bankInfoTableName)
                strSQL = strSQL + "([種別コード],[国籍区分],[世帯コード]"
                Dim ix As Integer
                For ix = 0 To 6
                    strSQL = strSQL + "," + strFields(ix)
                Next ix
                strSQL = strSQL + ",[削除フラグ])VALUES(" + mdlメイン.gSystemMode.ToString
                strSQL = strSQL + "," + m国籍区分I.ToString
                strSQL = strSQL + "," + m世帯コードL.ToString

                For ix = 0 To 6
                    If Not datData.口座情報S(ix + 1) Is Nothing Then
                        If Not booFieldsNumber(ix) Then
                            strSQL = strSQL + ",'" + datData.口座情報S(ix + 1).Replace("'", "''") + "'"
                        Else
                            strSQL = strSQL + "," + ToSqlNumberLiteral(datData.口座情報S(ix + 1))
                        End If
                    Else
                        strSQL = strSQL + ",NULL"
                    End If
                Next ix
                strSQL = strSQL + ",'0');"
            End If
            OK = gobjDB.DbExecute(strSQL, 60)
            If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjDB.エラー内容)
            If OK Then
                ' The history action matches the statement just run (UPDATE or INSERT), and
                ' booProvision reports whether this is the non-repayment form.
                Dim booProvision As Boolean = (IsFormRepayment = False)

                If IsBankInfoUpdate Then
                    OK = gobjHistory.BatchTargetSavePayInfo(booProvision, mdlメイン.gSystemMode, m世帯コードL, HistoryAction.UPDATE)
                Else
                    OK = gobjHistory.BatchTargetSavePayInfo(booProvision, mdlメイン.gSystemMode, m世帯コードL, HistoryAction.INSERT)
                End If
                If OK = False Then ShowErrorMessageDB(actionName + "登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If

        If OK Then
            ' The queued history rows are written inside the same transaction, so a failure here
            ' undoes the data changes too.
            OK = gobjHistory.BatchInsertHistory()
            If OK = False Then ShowErrorMessageDB("処理履歴の登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
        End If

        If OK Then
            OK = gobjDB.DbCommitTrans()
            If OK = False Then ShowErrorMessageDB(actionName + "登録処理中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        ' This is the single rollback point for any failure, including a failed BeginTrans.
        If OK = False Then gobjDB.DbRollbackTrans()

        If OK = False Then setWait(False) : Return

        ShowInformationMessage(actionName + "を登録しました。", Me.Text)

        ' Reloading by barcode refreshes the screen from the saved data and resets the original
        ' arrays used for later change checks.
        txtBarcode.Text = mバーコードS
        doSearch(SearchKind.KeyBarCode)
    End Sub

    ''' <summary>
    ''' Returns True when any of the five flag pairs differs between the original m array and the
    ''' edited mE array. The deputy flags of both modes are compared regardless of the current mode.
    ''' </summary>
    Default Protected Overridable ReadOnly Property PersonUpdating(ByVal ix As Integer) As Boolean
        Get
            If m給付辞退B(ix) <> mE給付辞退B(ix) OrElse m個人不支給B(ix) <> mE個人不支給B(ix) OrElse _
               m代理人申請臨給B(ix) <> mE代理人申請臨給B(ix) OrElse m代理人申請子育B(ix) <> mE代理人申請子育B(ix) OrElse _
               m返金対象B(ix) <> mE返金対象B(ix) Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Extension point that returns extra "[column]=value" assignments for a member's 個人情報 UPDATE;
    ''' the base class returns none. The caller adds the joining comma, so the fragment must not
    ''' start with one.
    ''' </summary>
    Protected Overridable Function UpdateDB_Person_OptionalSetting(ByVal ix As Integer) As String
        Return ""
    End Function

    ''' <summary>
    ''' Parses the value with the invariant culture and number style. For example, "0123" becomes
    ''' 123 and "1,234" becomes 1234, while "12a" fails to parse and is returned quoted as '12a'.
    ''' </summary>
    Private Shared Function ToSqlNumberLiteral(ByVal value As String) As String
        Dim number As Decimal
        If Decimal.TryParse(value, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, number) Then
            Return number.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" + value.Replace("'", "''") + "'"
    End Function

    ''' <summary>
    ''' With bolHistorySet True, the update runs in its own transaction with a history entry,
    ''' followed by a commit or rollback. With False, it only runs the UPDATE: no transaction is
    ''' opened, no history is written, and nothing is committed or rolled back. The form stays
    ''' disabled while this runs.
    ''' </summary>
    Private Sub updateDBNotReachState(Optional ByRef bolHistorySet As Boolean = True)

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim bok As Boolean = True
        If bolHistorySet Then
            bok = gobjDB.DbBeginTrans
            If (bok = False) Then
                ShowErrorMessageDB(chkNotReach.Text + "登録準備中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If (bok) Then
            Dim strSQL As String = "UPDATE " + TableAccept("定額給付情報")
            strSQL = strSQL + " SET [申請勧奨不達]='" & CType(gobjDBRelate.GetNotReachDBValue(m申請勧奨不達B), String) & "'"
            strSQL = strSQL + " WHERE [種別コード]=" + mdlメイン.gSystemMode.ToString
            strSQL = strSQL + " AND [世帯コード]=" + m世帯コードL.ToString
            strSQL += ";"
            bok = gobjDB.DbExecute(strSQL, 60)
            If (bok = False) Then ShowErrorMessageDB(chkNotReach.Text + "登録中にエラーが発生しました。", gobjDB.エラー内容)

            If bolHistorySet Then
                If (bok) Then
                    bok = gobjHistory.InsertHistoryProvision(mdlメイン.gSystemMode, m世帯コードL, HistoryAction.UPDATE)
                    If (bok = False) Then ShowErrorMessageDB(chkNotReach.Text + "登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
        End If
        If bolHistorySet = True Then
            If (bok) Then
                bok = gobjDB.DbCommitTrans()
                If (bok = False) Then ShowErrorMessageDB(chkNotReach.Text + "登録処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
            If (bok = False) Then gobjDB.DbRollbackTrans()
        End If


        ' Processes pending window messages while the form is still disabled, before input is
        ' re-enabled.
        System.Windows.Forms.Application.DoEvents()

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Logs which household was displayed, by whom and where. It uses the local Now(), not the
    ''' server time, and ignores the result of DbExecute, so a failed log write is not reported. The
    ''' screen name is the label text with its brackets trimmed.
    ''' </summary>
    Private Sub insertDBSearchLog()
        Dim ssSQL As String
        ssSQL = "INSERT INTO " + TableAccept("検索表示履歴_個別受付") + _
                "([処理日時], [ユーザーID], [画面名], [種別コード], " + _
                "[国籍区分], [世帯コード], [代表者番号], [代表者氏名], " + _
                "[処理実施場所], [処理端末]) " + _
                "VALUES (" + gobjDBRelate.GetSqlDateTimeValue(Now())

        ssSQL = ssSQL + ", '" + gobjユーザー.ユーザーID
        ssSQL = ssSQL + "', N'" + lblFormName.Text.Trim("["c, "]"c)
        ssSQL = ssSQL + "', " + mdlメイン.gSystemMode.ToString
        ssSQL = ssSQL + ", " + m国籍区分I.ToString
        ssSQL = ssSQL + ", " + m世帯コードL.ToString
        ssSQL = ssSQL + ", " + m代表者個人番号L.ToString
        ssSQL = ssSQL + ", N'" + m漢字氏名S(0).ToString.Replace("'", "''")
        ssSQL = ssSQL + "', '" + g受付場所コード
        ssSQL = ssSQL + "', N'" + gobjIni情報.端末名称.Replace("'", "''") + "')"

        gobjDB.DbExecute(ssSQL, 60)
    End Sub

    ''' <summary>
    ''' Keeps the grid enabled only while it is visible.
    ''' </summary>
    Private Sub dgvProgressDate_VisibleChanged(sender As Object, e As EventArgs) Handles dgvProgressDate.VisibleChanged
        dgvProgressDate.Enabled = dgvProgressDate.Visible
    End Sub

    Partial Protected Class FunctionObject
        ''' <summary>
        ''' mViewIndex selects slot 0 (normal) or slot 1 (secret) in the mUsable, mEnabled and mText
        ''' arrays.
        ''' </summary>
        Private mLabel As System.Windows.Forms.Label
        Private mButton As System.Windows.Forms.Button
        Private mViewIndex As Integer
        Private mShowSecretState As FormState
        Private mUsable() As Boolean
        Private mEnabled() As Boolean
        Private mText() As String
        Private mLabelImageUsable As Image
        Private mLabelImageUnusable As Image
        Private mButtonImageUsable As Image
        Private mButtonImageUnusable As Image

        ''' <summary>
        ''' Both text slots start from the button's text, so HasSecretView starts False, and a slot
        ''' is usable only when that text is non-empty.
        ''' </summary>
        Public Sub New(ByRef lblLabel As System.Windows.Forms.Label, ByRef btnButton As System.Windows.Forms.Button)
            mLabel = lblLabel
            mButton = btnButton

            mViewIndex = 0
            mShowSecretState = FormState.Shown

            mText = {mButton.Text, mButton.Text}
            mUsable = {Not String.IsNullOrEmpty(mButton.Text), Not String.IsNullOrEmpty(mButton.Text)}
            mEnabled = {True, True}

            mLabelImageUsable = Nothing
            mLabelImageUnusable = Nothing
            mButtonImageUsable = Nothing
            mButtonImageUnusable = Nothing

            mLabel.BackColor = Color.Transparent
            mLabel.ForeColor = Color.White
            mLabel.BorderStyle = System.Windows.Forms.BorderStyle.None
            mLabel.ImageAlign = ContentAlignment.TopCenter

            Call setView()
        End Sub
        Public ReadOnly Property Button() As System.Windows.Forms.Button
            Get
                Return mButton
            End Get
        End Property
        Public Property ButtonImageUsable() As Image
            Get
                Return mButtonImageUsable
            End Get
            Set(ByVal Value As Image)
                mButtonImageUsable = Value

                Call setView()
            End Set
        End Property
        Public Property ButtonImageUnusable() As Image
            Get
                Return mButtonImageUnusable
            End Get
            Set(ByVal Value As Image)
                mButtonImageUnusable = Value

                Call setView()
            End Set
        End Property
        ''' <summary>
        ''' Enabled, Text and Usable read whichever slot mViewIndex currently selects.
        ''' </summary>
        Public ReadOnly Property Enabled() As Boolean
            Get
                Return mEnabled(mViewIndex)
            End Get
        End Property
        ''' <summary>
        ''' While the two texts are equal, the secret slot mirrors the normal slot, so a single
        ''' setting covers both views.
        ''' </summary>
        Public Property EnabledNormal() As Boolean
            Get
                Return mEnabled(0)
            End Get
            Set(ByVal Value As Boolean)
                mEnabled(0) = Value

                If Me.HasSecretView = False Then
                    mEnabled(1) = Value
                End If
                Call setView()
            End Set
        End Property
        ''' <summary>
        ''' Redraws only when the secret view is currently shown, because otherwise the change is
        ''' not visible.
        ''' </summary>
        Public Property EnabledSecret() As Boolean
            Get
                Return mEnabled(1)
            End Get
            Set(ByVal Value As Boolean)
                mEnabled(1) = Value

                If Me.IsSecretView Then
                    Call setView()
                End If
            End Set
        End Property
        ''' <summary>
        ''' A secret view exists only when the normal and secret texts differ.
        ''' </summary>
        Public ReadOnly Property HasSecretView() As Boolean
            Get
                Return Not (mText(0).Equals(mText(1)))
            End Get
        End Property
        ''' <summary>
        ''' The getter returns True only when slot 1 is selected and the texts differ. The setter
        ''' selects the slot regardless, so with equal texts, reads still come from slot 1.
        ''' </summary>
        Public Property IsSecretView() As Boolean
            Get
                If mViewIndex = 0 Then
                    Return False
                Else
                    If Me.HasSecretView = False Then
                        Return False
                    Else
                        Return True
                    End If
                End If
            End Get
            Set(ByVal Value As Boolean)
                If Value Then
                    mViewIndex = 1
                Else
                    mViewIndex = 0
                End If

                Call setView()
            End Set
        End Property
        Public ReadOnly Property Label() As System.Windows.Forms.Label
            Get
                Return mLabel
            End Get
        End Property
        Public Property LabelImageUsable() As Image
            Get
                Return mLabelImageUsable
            End Get
            Set(ByVal Value As Image)
                mLabelImageUsable = Value
                Call setView()
            End Set
        End Property
        Public Property LabelImageUnusable() As Image
            Get
                Return mLabelImageUnusable
            End Get
            Set(ByVal Value As Image)
                mLabelImageUnusable = Value

                Call setView()
            End Set
        End Property
        ''' <summary>
        ''' Stored and returned only; setting it does not redraw.
        ''' </summary>
        Public Property ShowSecretState() As FormState
            Get
                Return mShowSecretState
            End Get
            Set(ByVal Value As FormState)
                mShowSecretState = Value
            End Set
        End Property
        ''' <summary>
        ''' Writes both slots, which makes HasSecretView False.
        ''' </summary>
        Public Property Text() As String
            Get
                Return mText(mViewIndex)
            End Get
            Set(ByVal Value As String)
                Me.TextNormal = Value
                Me.TextSecret = Value
            End Set
        End Property
        ''' <summary>
        ''' The text is stored before UsableNormal runs, so that setter sees the new HasSecretView.
        ''' For example, with both texts "A", setting "B" makes the texts differ, so slot 1 is no
        ''' longer mirrored, and an empty value marks slot 0 unusable.
        ''' </summary>
        Public Property TextNormal() As String
            Get
                Return mText(0)
            End Get
            Set(ByVal Value As String)
                mText(0) = Value

                Me.UsableNormal = Not String.IsNullOrEmpty(Value)
                If Me.IsSecretView = False Then
                    Call setView()
                End If
            End Set
        End Property
        Public Property TextSecret() As String
            Get
                Return mText(1)
            End Get
            Set(ByVal Value As String)
                mText(1) = Value

                Me.UsableSecret = Not String.IsNullOrEmpty(Value)
                If Me.IsSecretView = True Then
                    Call setView()
                End If
            End Set
        End Property
        Public ReadOnly Property Usable() As Boolean
            Get
                Return mUsable(mViewIndex)
            End Get
        End Property
        ''' <summary>
        ''' Mirrors into the secret slot while no separate secret text exists, as EnabledNormal
        ''' does.
        ''' </summary>
        Public Property UsableNormal() As Boolean
            Get
                Return mUsable(0)
            End Get
            Set(ByVal Value As Boolean)
                mUsable(0) = Value

                If Me.HasSecretView = False Then
                    mUsable(1) = Value
                End If
                Call setView()
            End Set
        End Property
        Public Property UsableSecret() As Boolean
            Get
                Return mUsable(1)
            End Get
            Set(ByVal Value As Boolean)
                mUsable(1) = Value

                If Me.IsSecretView Then
                    Call setView()
                End If
            End Set
        End Property
    End Class

End Class
