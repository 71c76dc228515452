' Finds one person row in the recipient person table from up to nine search keys and loads it into
' the form's data array for display or modification. doSearch builds a WHERE clause with
' doSearch_GetSqlConditionForPerson, which uses toSqlNumber for the numeric keys. It then counts
' the matches and rejects zero or more than 100. When several rows match, pickOutPerson chooses
' one and the clause is narrowed to that row's 個人番号 and 国籍区分. The single row is read into mData
' and mServerNow, provision data comes from doSearch_SetProvisionInfo, empty combo fields get
' defaults, and doSearch_Show and setStateView display the result.
Imports ADODB

Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース


    ''' <summary>
    ''' Returns True only when a person row has been loaded and shown. Each failure path shows its
    ''' own message and returns False. pKeys must have at least nine entries, indexed as in
    ''' doSearch_GetSqlConditionForPerson.
    ''' </summary>
    Private Function doSearch(ByRef pKeys() As String) As Boolean

        ' The form is disabled, given a wait cursor and has its layout suspended for the whole
        ' search. The tail of the method undoes all three on both the success and failure paths,
        ' so any new exit path must undo them too.
        Enabled = False
        Cursor = Cursors.WaitCursor
        SuspendLayout()

        Dim lngCount As Long = 0
        Dim blnRet As Boolean
        Dim State As FormState
        Dim stateBackup As FormState
        ' State is the view state applied on success. stateBackup keeps the entry value so that a
        ' failed search can put mFormState back as it was.
        State = mFormState
        stateBackup = mFormState

        Dim strWhere As String
        strWhere = doSearch_GetSqlConditionForPerson(pKeys)

        Dim strSql As String
        ' The rows are counted first, so empty or oversized results are rejected before any row
        ' data is fetched.
        strSql = "SELECT COUNT(*)AS[件数V] FROM " & TableRecipient("個人情報") & " p"
        strSql &= " WHERE " & strWhere & ";"

        Dim rs As ADODB.Recordset = Nothing
        blnRet = gobjDB.RsSelect(strSql, rs, 60)
        If blnRet = False Then
            ShowErrorMessageDB("個人情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
        Else
            Try
                ' An empty recordset leaves lngCount at 0, which the Select below reports as
                ' having no match.
                If rs.EOF = False Then
                    lngCount = GetDBLong(rs.Fields("件数V").Value)
                End If
            Catch ex As Exception
                ShowErrorMessageDB("個人情報の確認中にエラーが発生しました。", ex.Message)
                blnRet = False
            Finally
                rs.Close()
            End Try
        End If
        rs = Nothing

        If blnRet = True Then
            Dim blnKeyOnly As Boolean
            ' blnKeyOnly becomes True when keys 0 and 1 are both non-empty. The loop then resets
            ' it to False as soon as any of keys 2 to 8 is non-empty.
            blnKeyOnly = pKeys(0).Length > 0 And pKeys(1).Length > 0
            If blnKeyOnly = True Then
                For i As Integer = 0 To 8
                    If Not i = 0 And Not i = 1 AndAlso pKeys(i).Length > 0 Then
                        blnKeyOnly = False
                        Exit For
                    End If
                Next
            End If
            ' The accepted range is 1 to 100 inclusive. A count of 100 passes, while 101 and 0 are
            ' rejected with a message. On a pass, State becomes Shown_Modify only when mFormState
            ' was SearchWait_Modify; every other entry state leads to Shown_ShowOnly.
            Select Case lngCount
                Case Is < 1
                    ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                    blnRet = False
                Case Is > 100
                    ShowErrorMessageCommon("該当する情報が " & (100).ToString & "件以上存在します。" & ControlChars.CrLf &
                                           btnSearch.Text & "条件を確認してください。",
                                           Me.Text)
                    blnRet = False
                Case Else
                    If mFormState = FormState.SearchWait_Modify Then
                        State = FormState.Shown_Modify
                    Else
                        State = FormState.Shown_ShowOnly
                    End If
            End Select
        End If

        ' mFormState stays Setting while the row is picked and loaded. If any step fails, the end
        ' of the method restores it from stateBackup.
        mFormState = FormState.Setting
        If blnRet = True Then
            ' With exactly one match, the original clause already selects the row, so the picker
            ' is skipped.
            If lngCount > 1 Then
                Dim strOrderBy As String
                ' The sort order follows the first non-empty key, checked in the order 2, 5, 4, 7.
                ' For example, if keys 4 and 5 are both given, rows sort by カナ氏名 first. When none
                ' of these keys is set, rows fall back to the カナ氏名 order. Every order ends with
                ' 個人番号.
                If pKeys(2).Length > 0 Then
                    strOrderBy = "p.[国籍区分]ASC,p.[続柄コード]ASC,p.[生年月日]ASC,p.[個人番号]ASC"
                ElseIf pKeys(5).Length > 0 Then
                    strOrderBy = "p.[カナ氏名]ASC,p.[生年月日]ASC,p.[国籍区分]ASC,p.[個人番号]ASC"
                ElseIf pKeys(4).Length > 0 Then
                    strOrderBy = "p.[漢字氏名]ASC,p.[生年月日]ASC,p.[国籍区分]ASC,p.[個人番号]ASC"
                ElseIf pKeys(7).Length > 0 Then
                    strOrderBy = "p.[生年月日]ASC,p.[カナ氏名]ASC,p.[国籍区分]ASC,p.[個人番号]ASC"
                Else
                    strOrderBy = "p.[カナ氏名]ASC,p.[生年月日]ASC,p.[国籍区分]ASC,p.[個人番号]ASC"
                End If
                Dim pkey As Integer = Integer.MinValue
                Dim psubkey As Long = Long.MinValue
                ' pickOutPerson gets the same clause and order. Its pkey output is used as 国籍区分
                ' and its psubkey output as 個人番号 in the new clause below.
                blnRet = pickOutPerson(strWhere, strOrderBy, Nothing, pkey, psubkey)
                If blnRet = True Then
                    ' The search-key clause is replaced by the picked row's 個人番号 and 国籍区分 pair.
                    ' The fetch below is therefore filtered by that pair alone.
                    strWhere = "p.[個人番号]=" & psubkey.ToString
                    strWhere &= " AND p.[国籍区分]=" & pkey.ToString
                End If
            End If
        End If

        If blnRet = True Then
            clear(False)
            ' Besides p.*, the TOP 1 query adds computed columns: the server date, the two pay
            ' amounts, the birth date converted from its stored text, the age and the two reason
            ' texts. Their aliases are the dic keys read below.
            strSql = "SELECT TOP 1 p.*," & SQL_SERVER_DATE & "AS[サーバー日付]"
            strSql &= "," & SQL_PAY_FIXED & "AS[定額給付額V]"
            strSql &= "," & SQL_PAY_CHILD & "AS[子育て給付額V]"
            strSql &= "," & GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]"
            strSql &= "," & GetSqlFieldCalcAge("p.[生年月日]") & "AS[年齢I]"
            strSql &= "," & GetSqlFieldGetChangesText("p.[住定事由コード]") & "AS[住定事由S]"
            strSql &= "," & GetSqlFieldGetChangesText("p.[消除事由コード]") & "AS[消除事由S]"
            strSql &= " FROM " & TableRecipient("個人情報") & " p"
            strSql &= " WHERE " & strWhere & ";"
            blnRet = gobjDB.RsSelect(strSql, rs, 60)
            If blnRet = False Then
                ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
            Else
                Try
                    ' Every field is copied into a Hashtable keyed by column name so the
                    ' assignments below can look columns up by name. Hashtable.Add throws on a
                    ' duplicate key, and that exception ends in the Catch with blnRet False.
                    Dim dic As New Hashtable
                    Dim I As Integer
                    For I = 0 To rs.Fields.Count - 1
                        dic.Add(rs.Fields(I).Name, rs.Fields(I).Value)
                    Next
                    ' Each value goes through the GetDB converter that matches the type kept in
                    ' that mData slot. The later DirectCast to Long requires the boxed
                    ' EN_PROVISION_CODE value to be exactly a Long.
                    mData(genums.PersonEnumsItems.EN_PERSON_CODE) = GetDBLong(dic("個人番号"))
                    mData(genums.PersonEnumsItems.EN_NATIONALITY) = GetDBInteger(dic("国籍区分"))
                    mData(genums.PersonEnumsItems.EN_PROVISION_CODE) = GetDBLong(dic("世帯コード"))
                    mData(genums.PersonEnumsItems.EN_漢字_氏名) = GetDBString(dic("漢字氏名"))
                    mData(genums.PersonEnumsItems.EN_フリ_カナ_Name) = GetDBString(dic("カナ氏名"))
                    mData(genums.PersonEnumsItems.EN_SEX) = GetDBString(dic("性別"))
                    mData(genums.PersonEnumsItems.EN_BirthDate0) = GetDBDate(dic("生年月日D"))
                    mData(genums.PersonEnumsItems.EN_Age_years) = GetDBInteger(dic("年齢I"))
                    mData(genums.PersonEnumsItems.EN_続柄CODE) = GetDBString(dic("続柄コード"))
                    mData(genums.PersonEnumsItems.EN_続柄名称) = GetDBString(dic("続柄名"))
                    mData(genums.PersonEnumsItems.EN_現住所自治体コード) = GetDBInteger(dic("現住所自治体コード"))
                    mData(genums.PersonEnumsItems.EN_現住所住所コード) = GetDBString(dic("現住所住所コード"))
                    mData(genums.PersonEnumsItems.EN_現住所郵便番号) = GetDBInteger(dic("現住所郵便番号"))
                    mData(genums.PersonEnumsItems.EN_現住所１) = GetDBString(dic("現住所１"))
                    mData(genums.PersonEnumsItems.EN_現住所２) = GetDBString(dic("現住所２"))
                    mData(genums.PersonEnumsItems.EN_電話番号) = GetDBString(dic("電話番号"))
                    mData(genums.PersonEnumsItems.EN_住民_DATE) = GetDBDate(dic("住民日"))
                    mData(genums.PersonEnumsItems.EN_住民_RECIEVE_DATE) = GetDBDate(dic("住民届出日"))
                    mData(genums.PersonEnumsItems.EN_住定_DATE) = GetDBDate(dic("住定日"))
                    mData(genums.PersonEnumsItems.EN_住定_RECIEVE_DATE) = GetDBDate(dic("住定届出日"))
                    mData(genums.PersonEnumsItems.EN_住定_REASON_CODE) = GetDBString(dic("住定事由コード"))
                    mData(genums.PersonEnumsItems.EN_住定_REASON_CODE_NAME) = GetDBString(dic("住定事由S"))
                    mData(genums.PersonEnumsItems.EN_消除_DATE) = GetDBDate(dic("消除日"))
                    mData(genums.PersonEnumsItems.EN_消除_RECIEVE_DATE) = GetDBDate(dic("消除届出日"))
                    mData(genums.PersonEnumsItems.EN_消除_REASON_CODE) = GetDBString(dic("消除事由コード"))
                    mData(genums.PersonEnumsItems.EN_消除_REASON_CODE_NAME) = GetDBString(dic("消除事由S"))
                    mData(genums.PersonEnumsItems.EN_異動先_JichitaiCode) = GetDBInteger(dic("異動先自治体コード"))
                    mData(genums.PersonEnumsItems.EN_異動先_ADDRESS_CODE) = GetDBString(dic("異動先住所コード"))
                    mData(genums.PersonEnumsItems.EN_異動先_POST_NO) = GetDBInteger(dic("異動先郵便番号"))
                    mData(genums.PersonEnumsItems.EN_異動先_ADDRESS1) = GetDBString(dic("異動先住所１"))
                    mData(genums.PersonEnumsItems.EN_異動先_ADDRESS2) = GetDBString(dic("異動先住所２"))
                    mData(genums.PersonEnumsItems.EN_送付先_JichitaiCode) = GetDBInteger(dic("送付先自治体コード"))
                    mData(genums.PersonEnumsItems.EN_送付先_ADDRESS_CODE) = GetDBString(dic("送付先住所コード"))
                    mData(genums.PersonEnumsItems.EN_送付先_POST_NO) = GetDBInteger(dic("送付先郵便番号"))
                    mData(genums.PersonEnumsItems.EN_送付先_ADDRESS1) = GetDBString(dic("送付先住所１"))
                    mData(genums.PersonEnumsItems.EN_送付先_ADDRESS2) = GetDBString(dic("送付先住所２"))
                    mData(genums.PersonEnumsItems.EN_送付先_ATENAME) = GetDBString(dic("送付先宛名"))
                    mData(genums.PersonEnumsItems.EN__通称名_漢字_) = GetDBString(dic("通称名漢字"))
                    mData(genums.PersonEnumsItems.EN_在留資格) = GetDBString(dic("在留資格"))
                    mData(genums.PersonEnumsItems.EN_在留始期) = GetDBDate(dic("在留始期"))
                    mData(genums.PersonEnumsItems.EN_在留終期) = GetDBDate(dic("在留終期"))
                    mData(genums.PersonEnumsItems.EN_定額給付額区分) = GetDBString(dic("定額給付額区分"))
                    mData(genums.PersonEnumsItems.EN_定額給付額) = GetDBInteger(dic("定額給付額V"))
                    mData(genums.PersonEnumsItems.EN_定額給付リスト区分) = GetDBString(dic("定額給付リスト区分"))
                    mData(genums.PersonEnumsItems.EN_定額給付辞退フラグ) = GetDBString(dic("定額給付辞退フラグ"))
                    mData(genums.PersonEnumsItems.EN_定額給付_辞退日) = GetDBDate(dic("定額給付辞退日"))
                    mData(genums.PersonEnumsItems.EN_臨時給付返金フラグ) = GetDBString(dic("臨時給付返金フラグ"))
                    mData(genums.PersonEnumsItems.EN_臨時給付返金日) = GetDBDate(dic("臨時給付返金日"))
                    mData(genums.PersonEnumsItems.EN_BARCODE) = GetDBString(dic("バーコード"))
                    mData(genums.PersonEnumsItems.EN_子育て給付金フラグ) = GetDBString(dic("子育て給付金フラグ"))
                    mData(genums.PersonEnumsItems.EN_子育て給付額) = GetDBInteger(dic("子育て給付額V"))
                    mData(genums.PersonEnumsItems.EN_子育て給付辞退フラグ) = GetDBString(dic("子育て給付辞退フラグ"))
                    mData(genums.PersonEnumsItems.EN_子育て給付_辞退日) = GetDBDate(dic("子育て給付辞退日"))
                    mData(genums.PersonEnumsItems.EN_子育て給付返金フラグ) = GetDBString(dic("子育て給付返金フラグ"))
                    mData(genums.PersonEnumsItems.EN_子育て給付返金日) = GetDBDate(dic("子育て給付返金日"))
                    mData(genums.PersonEnumsItems.EN_子育てバーコード) = GetDBString(dic("子育てバーコード"))
                    mData(genums.PersonEnumsItems.EN_施設入所フラグ) = GetDBString(dic("施設入所フラグ"))
                    mData(genums.PersonEnumsItems.EN_DVフラグ) = GetDBString(dic("ＤＶフラグ"))
                    mData(genums.PersonEnumsItems.EN_修正日) = GetDBDate(dic("修正日"))
                    mData(genums.PersonEnumsItems.EN_修正理由) = GetDBString(dic("修正理由"))
                    mData(genums.PersonEnumsItems.EN_補正登録フラグ) = GetDBString(dic("補正登録フラグ"))
                    mData(genums.PersonEnumsItems.EN_加算項目０１) = GetDBString(dic("加算項目０１"))
                    mData(genums.PersonEnumsItems.EN_加算項目０２) = GetDBString(dic("加算項目０２"))
                    mData(genums.PersonEnumsItems.EN_加算項目０３) = GetDBString(dic("加算項目０３"))
                    mData(genums.PersonEnumsItems.EN_加算項目０４) = GetDBString(dic("加算項目０４"))
                    mData(genums.PersonEnumsItems.EN_加算項目０５) = GetDBString(dic("加算項目０５"))
                    mData(genums.PersonEnumsItems.EN_加算項目０６) = GetDBString(dic("加算項目０６"))
                    mData(genums.PersonEnumsItems.EN_加算項目０７) = GetDBString(dic("加算項目０７"))
                    mData(genums.PersonEnumsItems.EN_加算項目０８) = GetDBString(dic("加算項目０８"))
                    mData(genums.PersonEnumsItems.EN_加算項目０９) = GetDBString(dic("加算項目０９"))
                    mData(genums.PersonEnumsItems.EN_加算項目１０) = GetDBString(dic("加算項目１０"))
                    mData(genums.PersonEnumsItems.EN_加算項目１１) = GetDBString(dic("加算項目１１"))
                    mData(genums.PersonEnumsItems.EN_加算項目１２) = GetDBString(dic("加算項目１２"))
                    mData(genums.PersonEnumsItems.EN_加算項目１３) = GetDBString(dic("加算項目１３"))
                    mData(genums.PersonEnumsItems.EN_加算項目１４) = GetDBString(dic("加算項目１４"))
                    mData(genums.PersonEnumsItems.EN_その他申請) = GetDBString(dic("その他申請"))
                    ' mServerNow supplies the 修正日 value that is set further down for states after
                    ' Shown_BreakOff.
                    mServerNow = GetDBDate(dic("サーバー日付"))
                Catch ex As Exception
                    ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", ex.Message)
                    blnRet = False
                Finally
                    rs.Close()
                End Try
            End If
            rs = Nothing

            If blnRet = True Then
                ' Runs only after the person row has loaded. Its result decides success in the
                ' same way as the queries above.
                blnRet = doSearch_SetProvisionInfo(DirectCast(mData(genums.PersonEnumsItems.EN_PROVISION_CODE), Long))
            End If

            ' On failure, mData is cleared from index 0 up to and including EN_子育て給付返金日. mInfo is
            ' cleared in every row for columns 0 through EN_昭和.
            If blnRet = False Then
                For I As Integer = 0 To genums.PersonEnumsItems.EN_子育て給付返金日
                    mData(I) = Nothing
                Next
                For II As Integer = 0 To genums.NameEnumsItems.EN_昭和
                    For J As Integer = 0 To mInfo.GetLength(0) - 1
                        mInfo(J, II) = Nothing
                    Next
                Next
            End If
        End If

        If blnRet = True Then
            ' Defaults are filled only when mInfo at row gSystemMode, column 1 is False, and only
            ' for fields that are still empty.
            If Not DirectCast(mInfo(gSystemMode, 1), Boolean) Then
                If String.IsNullOrEmpty(DirectCast(mData(genums.PersonEnumsItems.EN_定額給付額区分), String)) Then
                    '定額給付額区分の初期表示
                    Dim cia As ComboItemAttribute
                    For I As Integer = 0 To mFixdKindDataSource.Count - 1
                        cia = CType(mFixdKindDataSource(I), ComboItemAttribute)
                        ' The first item whose Value is 0 supplies the default Code. If no item
                        ' has Value 0, the field stays empty.
                        If cia.Value = 0 Then
                            mData(genums.PersonEnumsItems.EN_定額給付額区分) = cia.Code
                            Exit For
                        End If
                    Next
                End If
                If String.IsNullOrEmpty(DirectCast(mData(genums.PersonEnumsItems.EN_子育て給付金フラグ), String)) Then
                    '子育て給付金フラグの初期表示
                    Dim cia As ComboItemAttribute
                    ' This default is read from the items of cmbChildKind itself, while the one
                    ' above is read from mFixdKindDataSource.
                    For I As Integer = 0 To cmbChildKind.Items.Count - 1
                        cia = CType(cmbChildKind.Items(I), ComboItemAttribute)
                        If cia.Value = 0 Then
                            mData(genums.PersonEnumsItems.EN_子育て給付金フラグ) = cia.Code
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        If blnRet = True Then
            ' This depends on the numeric order of FormState. Only a State whose value is greater
            ' than Shown_BreakOff gets 修正日 preset to the server date.
            If State > FormState.Shown_BreakOff Then
                mData(genums.PersonEnumsItems.EN_修正日) = mServerNow
            End If
        End If

        If blnRet = True Then
            ' On success, the loaded data is shown first and the view state is applied afterwards.
            doSearch_Show()
            setStateView(State)
        Else
            mFormState = stateBackup
        End If
        ' mFlagEdited is cleared on both outcomes, so a failed search resets it as well.
        mFlagEdited = False
        Enabled = True
        Cursor = Cursors.Default
        ResumeLayout()
        Return blnRet
    End Function


    ''' <summary>
    ''' Builds an AND-joined condition from pKeys(0) to pKeys(8), skipping empty keys. For example,
    ''' "123" at index 0 and "1" at index 1 give p.[個人番号]=123 AND p.[国籍区分]=1. The result is an empty
    ''' string when no key yields a condition.
    ''' </summary>
    Private Function doSearch_GetSqlConditionForPerson(ByRef pKeys() As String) As String
        Dim strWhere As String = String.Empty
        For i As Integer = 0 To 8
            If Not String.IsNullOrEmpty(pKeys(i)) Then
                Dim strCond As String = Nothing
                Select Case i
                    Case 0
                        ' Keys 0 to 2 are compared as numbers through toSqlNumber, while the text
                        ' keys are quoted with each single quote doubled.
                        strCond = "p.[個人番号]=" & toSqlNumber(pKeys(i))
                    Case 1
                        strCond = "p.[国籍区分]=" & toSqlNumber(pKeys(i))
                    Case 2
                        strCond = "p.[世帯コード]=" & toSqlNumber(pKeys(i))
                    Case 3
                        ' gSystemMode decides which barcode column key 3 is matched against. Any
                        ' mode other than 0 or 1 adds no condition.
                        Select Case gSystemMode
                            Case 0
                                strCond = "p.[バーコード]='" & pKeys(i).Replace("'", "''") & "'"
                            Case 1
                                strCond = "p.[子育てバーコード]='" & pKeys(i).Replace("'", "''") & "'"
                        End Select
                    Case 4
                        ' Both name keys are matched with LIKE, using the pattern that
                        ' GetSQLOutWild returns for the key.
                        strCond = "p.[漢字氏名] LIKE " & GetSQLOutWild(pKeys(i), 0)
                    Case 5
                        strCond = "p.[カナ氏名] LIKE " & GetSQLOutWild(pKeys(i), 0)
                    Case 6
                        strCond = "p.[性別]='" & pKeys(i).Replace("'", "''") & "'"
                    Case 7
                        ' Each underscore in LIKE matches exactly one character. The key is
                        ' yyyy, yyyyMM or yyyyMMdd (btnSearch_Click), matched against the stored
                        ' 8-character yyyyMMdd. Any other length adds no condition.
                        Select Case pKeys(i).Length
                            Case 4
                                strCond = "p.[生年月日] LIKE '" & pKeys(i).Replace("'", "''") & "____'"
                            Case 6
                                strCond = "p.[生年月日] LIKE '" & pKeys(i).Replace("'", "''") & "__'"
                            Case 8
                                strCond = "p.[生年月日]='" & pKeys(i).Replace("'", "''") & "'"
                        End Select
                    Case 8
                        strCond = "p.[続柄コード]='" & pKeys(i).Replace("'", "''") & "'"
                End Select
                ' A key that yields no condition, such as a birth date of another length, is
                ' skipped, so no dangling AND is added.
                If Not String.IsNullOrEmpty(strCond) Then
                    If Not String.IsNullOrEmpty(strWhere) Then
                        strWhere &= " AND "
                    End If
                    strWhere &= strCond
                End If
            End If
        Next
        Return strWhere
    End Function


    ''' <summary>
    ''' Turns a numeric key into an SQL literal by parsing it as a Long and formatting it again. For
    ''' example, " 0042" becomes 42.
    ''' </summary>
    Private Shared Function toSqlNumber(ByVal pValue As String) As String
        Dim lngValue As Long
        If Long.TryParse(pValue, lngValue) Then
            Return lngValue.ToString
        End If
        ' Text that does not parse, such as "12a" or a value beyond the Long range, becomes NULL.
        ' Under standard SQL, an equality comparison with NULL is never true, so that search finds
        ' no rows.
        Return "NULL"
    End Function


End Class
