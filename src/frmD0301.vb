' Recomputes the household benefit rows of the 定額給付情報 accept table from the person rows in the
' 個人情報 recipient table, one batch of households at a time. Both updateProvision overloads gather
' household codes with their 国籍区分, 代表者番号 and 状態フラグ into parallel arrays and hand each batch to
' updateProvisionData. One overload pages the database in ascending 世帯コード order with one
' transaction per page; the other takes caller-supplied lists. updateProvisionData reads the
' batch's persons, groups them by household and calls updateProvisionData_Update for each
' household, which writes totals and representative data and queues history entries that are
' flushed once per batch. After all batches, updateProvisionRelateData copies 国籍区分 into three
' linked tables, while mUpdateDataCount and mTargetDataCount are shared by every step and reported
' through setProgress.
Imports ADODB

Public Class frm給付情報更新ベース : Inherits frm受付一括系ベース

#Region "定数宣言"

    ''' <summary>
    ''' 一度の処理の単位件数(Default)
    ''' </summary>
    Private Const ACTION_STEP_PROVISION_DEFAULT As Integer = 100
    ''' <summary>
    ''' 一度の処理の単位件数(増加分)
    ''' </summary>
    Private Const ACTION_STEP_PROVISION_ADD As Integer = 25

    ''' <summary>
    ''' SQLのタイムアウト秒数(処理速度を優先)
    ''' </summary>
    Private Const ACTION_TIMEOUT_SELECT As Integer = 600
    ''' <summary>
    ''' SQLのタイムアウト秒数(確実に更新を優先)
    ''' </summary>
    Private Const ACTION_TIMEOUT_INSERT As Integer = 240

    ''' <summary>
    ''' 履歴データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const HISTORY_DOEVENTS_STEP_COUNT As Integer = 5

    ''' <summary>
    ''' 更新エラーは無視して処理を継続する？
    ''' </summary>
    Private Const UPDATE_ERROR_SKIP As Boolean = True

#Region "進捗画面表示の定義"
    ''' <summary>
    ''' 処理の進捗の更新単位件数
    ''' </summary>
    Private Const PROGRESS_STEP_COUNT As Long = 5
    ''' <summary>
    ''' "世帯の情報の件数を確認しています"
    ''' </summary>
    Private Const PROGRESS_MSG_COUNT_TARGET_DATA As String = "世帯の情報の件数を確認しています"
    ''' <summary>
    ''' "世帯の情報を確認しています"
    ''' </summary>
    Private Const PROGRESS_MSG_CHECK_PERSON_DATA As String = "世帯の情報を確認しています"
    ''' <summary>
    ''' "世帯の情報を集計しています"
    ''' </summary>
    Private Const PROGRESS_MSG_COUNT_PERSON_DATA As String = "世帯の情報を集計しています"
    ''' <summary>
    ''' "世帯の情報を取得しています"
    ''' </summary>
    Private Const PROGRESS_MSG_SELECT_PERSON_DATA As String = "世帯の情報を取得しています"
    ''' <summary>
    ''' "給付情報を更新しています"
    ''' </summary>
    Private Const PROGRESS_MSG_PROVISION_UPDATE As String = "給付情報を更新しています"
    ''' <summary>
    ''' "給付情報の履歴データを更新しています"
    ''' </summary>
    Private Const PROGRESS_MSG_PROVISION_HISTORY As String = "給付情報の履歴データを更新しています"
    ''' <summary>
    ''' "給付情報に連動する情報を確認しています"
    ''' </summary>
    Private Const PROGRESS_MSG_PROVISION_RELATE As String = "給付情報に連動する情報を確認しています"

#End Region

#End Region

#Region "構造体・Enum"
    ''' <summary>
    ''' 処理中の人物情報
    ''' </summary>
    ''' <remarks></remarks>
    Private Class PersonInfo
        ''' <summary>
        ''' Fills the numeric fields with MinValue sentinels and the flags with False until GetData
        ''' runs. It then picks the extra column list by system mode and sizes Values to match
        ''' Fields, with every slot set to an empty string.
        ''' </summary>
        Public Sub New(ByVal intSystemMode As Integer)
            MyBase.New()
            世帯コード = Long.MinValue
            個人番号 = Long.MinValue
            国籍区分 = Integer.MinValue
            給付額 = Integer.MinValue
            辞退フラグ = False
            不支給フラグ = False
            ' Mode 1 uses the child-benefit column list; every other mode, including 0, uses the
            ' fixed-benefit list.
            Select Case intSystemMode
                Case 1 ' 子育て
                    Fields = FIELD_NAMES_CHILD.Split(","c)
                Case Else
                    Fields = FIELD_NAMES_FIXED.Split(","c)
            End Select
            ' Values stays index-aligned with Fields: both lists hold four names, so Values gets
            ' indexes 0 to 3. Value() relies on this pairing.
            ReDim Values(Fields.Length - 1)
            For ii As Integer = 0 To Values.Length - 1
                Values(ii) = String.Empty
            Next
        End Sub
        ''' <summary>
        ''' Reads the recordset's current row only and does not advance it, so the caller must call
        ''' MoveNext itself, as the read loop in updateProvisionData does.
        ''' </summary>
        Public Sub New(ByVal intSystemMode As Integer, ByRef datRecordset As Recordset)
            Me.New(intSystemMode)
            GetData(datRecordset)
        End Sub
        ''' <summary>
        ''' The current row must expose 世帯コード, 個人番号, 国籍区分, 給付額 and 辞退フラグ plus every name in Fields.
        ''' The SELECT built in updateProvisionData aliases 給付額 and 辞退フラグ to satisfy this. 辞退フラグ
        ''' becomes True only when the column text is exactly "1".
        ''' </summary>
        Public Sub GetData(ByRef datRecordset As Recordset)
            世帯コード = gobjDBRelate.GetDBLong(datRecordset.Fields("世帯コード").Value)
            個人番号 = gobjDBRelate.GetDBLong(datRecordset.Fields("個人番号").Value)
            国籍区分 = gobjDBRelate.GetDBInteger(datRecordset.Fields("国籍区分").Value)
            給付額 = gobjDBRelate.GetDBInteger(datRecordset.Fields("給付額").Value)
            辞退フラグ = (gobjDBRelate.GetDBString(datRecordset.Fields("辞退フラグ").Value) = "1")
            不支給フラグ = (gobjDBRelate.GetDBString(datRecordset.Fields("辞退フラグ").Value) = "9")
            ' Each extra column is kept as text in the same order as Fields, so Values(ii) belongs
            ' to Fields(ii).
            For ii As Integer = 0 To Fields.Length - 1
                Values(ii) = gobjDBRelate.GetDBString(datRecordset.Fields(Fields(ii)).Value)
            Next
        End Sub
        ''' <summary>
        ''' Linear search with case-sensitive String.Equals. A known name returns its stored text,
        ''' which is an empty string before GetData. An unknown name returns Nothing, so callers can
        ''' tell a missing column from an empty one; for example, Value("ＤＶフラグ") returns Values(2).
        ''' </summary>
        Public Function Value(ByRef strField As String) As String
            For ii As Integer = 0 To Fields.Length - 1
                If Fields(ii).Equals(strField) Then
                    Return Values(ii)
                End If
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Stays Long.MinValue until GetData runs. It is the grouping key used by GroupBy in
        ''' updateProvisionData.
        ''' </summary>
        Public 世帯コード As Long
        ''' <summary>
        ''' Compared with the household's 代表者番号 to find the householder, or taken as the new 代表者番号
        ''' when the householder is reset.
        ''' </summary>
        Public 個人番号 As Long
        Public 国籍区分 As Integer
        ''' <summary>
        ''' Added into 給付額計 and counted into 世帯人数 only when greater than zero, so the
        ''' Integer.MinValue default never contributes.
        ''' </summary>
        Public 給付額 As Integer
        Public 辞退フラグ As Boolean
        Public 不支給フラグ As Boolean
        ''' <summary>
        ''' Column names chosen by system mode. Values holds their text at the same indexes.
        ''' </summary>
        Public Fields() As String
        Public Values() As String
        ''' <summary>
        ''' Comma-separated list split in the constructor. updateProvisionData repeats the same four
        ''' names in its SELECT, so both places must change together or GetData will ask for a
        ''' column the recordset lacks.
        ''' </summary>
        Public Const FIELD_NAMES_FIXED As String = "続柄コード,定額給付額区分,ＤＶフラグ,扶養主フラグ"
        Public Const FIELD_NAMES_CHILD As String = "続柄コード,子育て給付金フラグ,ＤＶフラグ,扶養主フラグ"
    End Class
    ''' <summary>
    ''' フォームの状態
    ''' </summary>
    ''' <remarks></remarks>
    Protected Enum UpdateFormState
        ''' <summary>
        ''' 初期処理
        ''' </summary>
        ''' <remarks></remarks>
        INITIALIZE
        ''' <summary>
        ''' 初期処理でエラー
        ''' </summary>
        ''' <remarks></remarks>
        INITIALIZE_ERROR
        ''' <summary>
        ''' 通常処理中
        ''' </summary>
        ''' <remarks></remarks>
        NORMAL
    End Enum
#End Region

#Region "変数宣言"
    ''' <summary>
    ''' 一度の処理の単位件数
    ''' </summary>
    Private ACTION_STEP_PROVISION As Integer
    ''' <summary>
    ''' フォームの状態 
    ''' </summary>
    ''' <remarks></remarks>
    Private mFormState As UpdateFormState
    ''' <summary>
    ''' 世帯主の続柄コード 
    ''' </summary>
    ''' <remarks></remarks>
    Private mMstHouseholderCode As String
    ''' <summary>
    ''' 処理済の件数
    ''' </summary>
    Private mUpdateDataCount As Long
    ''' <summary>
    ''' 処理対象世帯の件数
    ''' </summary>
    Private mTargetDataCount As Long
#End Region

#Region "画面の基本処理"
    ''' <summary>
    ''' Resets the batch size, form state, householder code and both counters before the base OnLoad
    ''' runs. The form is then disabled with a wait cursor until OnShown has finished loading the
    ''' householder relation code.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' 変数の初期化
        ACTION_STEP_PROVISION = ACTION_STEP_PROVISION_DEFAULT
        mFormState = UpdateFormState.INITIALIZE
        mMstHouseholderCode = String.Empty
        mUpdateDataCount = 0L
        mTargetDataCount = 0L
        ClearLogInfo()
        MyBase.OnLoad(e)
        ' 画面の初期化
        Me.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
    End Sub
    ''' <summary>
    ''' The lookup runs only when gobjDB exists; without it the state simply becomes NORMAL. A
    ''' failed lookup and an empty code each set INITIALIZE_ERROR, and both messages can appear. The
    ''' base OnShown runs before the form is re-enabled.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        If (Not (gobjDB Is Nothing)) Then
            Dim strSqlstr As String = Nothing
            Dim datFamily As New C給付情報管理()
            ' strSqlstr receives the SQL text used for the error message. The code itself is read
            ' from mMstHouseholderCode right after the call.
            If datFamily.世帯主続柄コード検索(mMstHouseholderCode, strSqlstr) = False Then
                ShowErrorMessageDB("世帯主続柄コードの取得でエラーが発生しました。", strSqlstr)
                mFormState = UpdateFormState.INITIALIZE_ERROR
            End If
            datFamily = Nothing
            If (String.IsNullOrEmpty(mMstHouseholderCode)) Then
                ShowErrorMessageCommon("世帯主の続柄コードが設定されていないため処理できません。" & vbNewLine & "マスタ登録メニューの「多目的」で世帯主の続柄コードを設定してください。")
                mFormState = UpdateFormState.INITIALIZE_ERROR
            End If
        End If
        ' INITIALIZE_ERROR is final for this form instance: once set, nothing here moves the state
        ' back to NORMAL.
        If Not (mFormState = UpdateFormState.INITIALIZE_ERROR) Then
            mFormState = UpdateFormState.NORMAL
        End If
        MyBase.OnShown(e)
        ' 実質初期化
        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
#End Region

#Region "取込元データの処理"

#Region "画面への通知"
    ''' <summary>
    ''' [virtual]返金処理の状態を画面に通知する
    ''' </summary>
    ''' <param name="intUpdatedCount">[i/ ]給付更新対象のもの</param>
    ''' <param name="intTargetCount">[i/ ]処理対象世帯の件数</param>
    ''' <param name="strStateMessage">[i/ ]状態を示すメッセージ</param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnUpdateProvisionActionProgress(ByRef intUpdatedCount As Long, _
                                                                ByRef intTargetCount As Long, _
                                                                ByRef strStateMessage As String)

    End Sub
#End Region

#Region "フォームの状態"
    ''' <summary>
    ''' フォームの状態
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property FormState() As UpdateFormState
        Get
            ' Lets derived forms check whether initialization ended in NORMAL or INITIALIZE_ERROR.
            FormState = mFormState
        End Get
    End Property
#End Region

#Region "給付額の更新処理"

    ''' <summary>
    ''' [virtual]給付額の更新処理
    ''' </summary>
    ''' <param name="lstProgressCodes">[ /i]取込対象の状態フラグの配列(Null=すべてが対象)</param>
    ''' <param name="isResetHouseholder">[ /i]世帯主情報をリセットする？</param>
    ''' <param name="isPersonOnlyTarget">[ /i]対象システムが個人情報のみか？</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function updateProvision(ByRef lstProgressCodes As ArrayList, _
                                        ByRef isResetHouseholder As Boolean, _
                                        ByRef isPersonOnlyTarget As Boolean) As Boolean
        ' writeStartLog clears the log info and writes the start line before anything else. The
        ' paged run's log therefore begins with this call.
        writeStartLog()
        ' 対象件数の確認
        Dim strTempSql As String
        Dim strSql_From As String = " FROM " & TableAccept("定額給付情報") ' 親テーブル
        Dim strSql_Where As String
        ' The base filter keeps the current system mode, 国籍区分 0 or 1, and 状態フラグ below 90. The same
        ' WHERE text is used for both the count query and the page query, so both see the same set
        ' of rows.
        strSql_Where = " WHERE [種別コード]=" & gSystemMode.ToString
        strSql_Where &= " AND [国籍区分] IN (0,1)"
        strSql_Where &= " AND [状態フラグ]<90"   ' 無効分はスキップ
        ' When the list is Nothing or empty, no extra filter is added. One code adds an equality
        ' test; more codes add an IN list, for example {10,20} gives " AND [状態フラグ]IN(10,20)".
        ' Items must be boxed Integer, because DirectCast throws for any other type such as Long.
        If (lstProgressCodes Is Nothing = False) Then
            Dim intCount As Integer = lstProgressCodes.Count
            If intCount = 1 Then
                strSql_Where &= " AND [状態フラグ]=" & DirectCast(lstProgressCodes.Item(0), Integer).ToString
            ElseIf 1 < intCount Then
                strSql_Where &= " AND [状態フラグ]IN("
                For ii As Integer = 0 To lstProgressCodes.Count - 1
                    If (0 < ii) Then strSql_Where &= ","
                    strSql_Where &= DirectCast(lstProgressCodes.Item(ii), Integer).ToString
                Next
                strSql_Where &= ")"
            End If
        End If
        ' Both counters restart at zero, so progress reports count only this run.
        mUpdateDataCount = 0L
        mTargetDataCount = 0L
        setProgress(PROGRESS_MSG_COUNT_TARGET_DATA)
        Dim datRecordsetTarget As Recordset = Nothing
        ' The COUNT result becomes mTargetDataCount, which setActionStepProvision uses to size the
        ' batches. If this query fails, the function returns False before any page is read or
        ' updated.
        Dim blnResultTarget As Boolean = gobjDB.RsSelect("SELECT COUNT(*)AS[件数]" & strSql_From & strSql_Where & ";", datRecordsetTarget, ACTION_TIMEOUT_SELECT)
        If (blnResultTarget) Then
            Try
                If (datRecordsetTarget.EOF = False) Then
                    mTargetDataCount = GetDBLong(datRecordsetTarget.Fields("件数").Value)
                End If
            Catch excp As Exception
                ShowErrorMessageDB("対象の給付情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
                blnResultTarget = False
            Finally
                If (datRecordsetTarget Is Nothing = False) Then
                    datRecordsetTarget.Close()
                    datRecordsetTarget = Nothing
                End If
            End Try
        Else
            ShowErrorMessageDB("対象の給付情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        If blnResultTarget = False Then
            Return blnResultTarget
        End If
        ' Must run after the count, because a small total shrinks the batch size to the total
        ' itself.
        setActionStepProvision()
        ' データの取得
        Dim blnData As Boolean = False
        ' Four parallel arrays sized to one batch; index ii in each describes the same household.
        ' With a total of 0 the size is 0, the TOP 0 page is empty and the loop ends after one
        ' empty round.
        Dim lngTargetCodes() As Long = New Long(ACTION_STEP_PROVISION - 1) {}
        Dim intTargetKinds() As Integer = New Integer(lngTargetCodes.Length - 1) {}
        Dim lngHouseholder() As Long = New Long(lngTargetCodes.Length - 1) {}
        Dim intTargetCodes() As Integer = New Integer(lngTargetCodes.Length - 1) {}
        ' Holds the last 世帯コード of the previous page as text. Nothing means the first page, which
        ' uses "0", so only codes above 0 are visited.
        Dim lngCodeOffset As String = Nothing ' 次の開始位置
        ' Keyset paging: each round takes the next N households above the previous page's last
        ' code. For example, with N=100 and a first page ending at code 512, the next page uses
        ' [世帯コード]>512. The {0} placeholder is filled by String.Format.
        strTempSql = "SELECT TOP " & ACTION_STEP_PROVISION.ToString & " [国籍区分],[世帯コード],[代表者番号],[状態フラグ]" & strSql_From & strSql_Where
        strTempSql &= " AND [世帯コード]>{0}"
        strTempSql &= " ORDER BY [世帯コード]ASC;"
        Dim blnResult As Boolean = True
        ' blnResult is forced back to True at the end of every round, so only blnData ends the
        ' loop. It becomes True on an empty page, a short page or a read error.
        While (blnResult = True And blnData = False) ' 処理対象データがない
            setProgress(PROGRESS_MSG_CHECK_PERSON_DATA)
            ' Each page gets its own transaction, opened before the page is read. It is committed
            ' when updateProvisionData succeeds and rolled back otherwise, so one failing page
            ' does not undo earlier pages.
            gobjDB.DbBeginTrans()
            Dim datRecordset As Recordset = Nothing
            '
            blnResult = gobjDB.RsSelect(String.Format(strTempSql, If(lngCodeOffset Is Nothing, "0", lngCodeOffset)), datRecordset, ACTION_TIMEOUT_SELECT)
            Dim intCount As Integer = 0
            If blnResult = True Then
                setProgress(PROGRESS_MSG_COUNT_PERSON_DATA)
                Try
                    ' An empty page sets blnData and ends the loop after this round; intCount
                    ' stays 0, so updateProvisionData returns True without work.
                    blnData = datRecordset.EOF
                    ' データが存在する場合
                    If (datRecordset.EOF = False) Then
                        ' Copies up to N rows. On a short page the arrays are trimmed with ReDim
                        ' Preserve to intCount, which only happens on the final page. A page of
                        ' exactly N rows is not trimmed and is followed by one more query that
                        ' comes back empty.
                        For ii As Integer = 0 To ACTION_STEP_PROVISION - 1
                            intTargetKinds(ii) = GetDBInteger(datRecordset.Fields("国籍区分").Value)
                            lngTargetCodes(ii) = GetDBLong(datRecordset.Fields("世帯コード").Value)
                            lngHouseholder(ii) = GetDBLong(datRecordset.Fields("代表者番号").Value)
                            intTargetCodes(ii) = GetDBInteger(datRecordset.Fields("状態フラグ").Value)
                            intCount += 1
                            datRecordset.MoveNext()
                            If datRecordset.EOF And intCount < ACTION_STEP_PROVISION Then
                                ReDim Preserve intTargetKinds(intCount - 1)
                                ReDim Preserve lngTargetCodes(intCount - 1)
                                ReDim Preserve lngHouseholder(intCount - 1)
                                ReDim Preserve intTargetCodes(intCount - 1)
                                Exit For ' ループ脱出
                            End If
                        Next
                        ' Rows are ordered ascending, so the last copied code is the page's
                        ' highest and becomes the lower bound of the next page.
                        lngCodeOffset = lngTargetCodes(intCount - 1).ToString
                        ' For example, with N=100, a page of 37 rows sets blnData and ends the
                        ' loop after this page is updated; a full page of 100 rows leads to
                        ' another round.
                        blnData = (intCount < ACTION_STEP_PROVISION) ' ACTION_STEP_PARSON分未満(残り件数)の場合は処理後に終了する
                    End If
                Catch excp As Exception
                    writeErrorLog("給付情報の確認中にエラーが発生しました。", excp.Message, strTempSql)
                    blnResult = False
                    blnData = True
                End Try
            Else
                writeErrorLog("給付情報の確認中にエラーが発生しました。", gobjDB.エラー内容, strTempSql)
                blnData = True
            End If
            ' The page recordset is closed before the update statements run in the same
            ' transaction.
            If (datRecordset Is Nothing = False) Then
                datRecordset.Close()
                datRecordset = Nothing
            End If
            If (blnResult = True) Then
                blnResult = updateProvisionData(lngTargetCodes, intTargetKinds, lngHouseholder, intTargetCodes, intCount, isResetHouseholder, isPersonOnlyTarget)
            End If
            If blnResult = True Then
                gobjDB.DbCommitTrans()
            Else
                gobjDB.DbRollbackTrans()
            End If
            ' Because of this reset, blnResult is always True after the loop, so
            ' updateProvisionRelateData runs whenever the count step succeeded.
            blnResult = True ' 更新エラーは無視して処理を継続する
        End While

        ' 終了処理
        intTargetKinds = Nothing
        lngTargetCodes = Nothing
        lngHouseholder = Nothing
        If (blnResult = True) Then
            blnResult = updateProvisionRelateData()
        End If
        writeEndLog()
        Return blnResult
    End Function

    ''' <summary>
    ''' [virtual]給付額の更新処理
    ''' </summary>
    ''' <param name="int国籍区分">[ /i]</param>
    ''' <param name="lng世帯コード">[ /i]</param>
    ''' <param name="lng代表者番号">[ /i]</param>
    ''' <param name="int状態フラグ">[ /i]</param>
    ''' <param name="isResetHouseholder">[ /i]世帯主情報をリセットする？</param>
    ''' <param name="isPersonOnlyTarget">[ /i]対象システムが個人情報のみか？</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function updateProvision(ByRef int国籍区分 As Collections.ArrayList, _
                                        ByRef lng世帯コード As Collections.ArrayList, _
                                        ByRef lng代表者番号 As Collections.ArrayList, _
                                        ByRef int状態フラグ As Collections.ArrayList, _
                                        ByRef isResetHouseholder As Boolean, _
                                        ByRef isPersonOnlyTarget As Boolean) As Boolean

        ' The counters are cleared before validation, so a rejected call leaves them at zero. Only
        ' the 国籍区分 and 世帯コード lists are checked for Nothing and equal length; the other two lists
        ' must hold at least as many items or indexing will throw.
        mUpdateDataCount = 0L
        mTargetDataCount = 0L
        If (int国籍区分 Is Nothing = True Or lng世帯コード Is Nothing = True) Then
            Return False
        End If
        If (int国籍区分.Count <> lng世帯コード.Count) Then
            Return False
        End If
        ' An empty list returns True before writeStartLog, so nothing is logged.
        mTargetDataCount = int国籍区分.Count
        If (mTargetDataCount < 1L) Then
            ' 処理を行う対象が存在しない
            Return True
        End If
        Dim lngTargetCount As Integer = CInt(mTargetDataCount)
        writeStartLog()
        ' Called after mTargetDataCount is set so the batch size can collapse to the total. For
        ' example, 110 items with the default step become a single batch of 110.
        setActionStepProvision()
        ' 前処理完了
        Dim lngTargetCodes() As Long = New Long(Math.Min(lngTargetCount, ACTION_STEP_PROVISION) - 1) {}
        Dim intTargetKinds() As Integer = New Integer(lngTargetCodes.Length - 1) {}
        Dim lngHouseholder() As Long = New Long(lngTargetCodes.Length - 1) {}
        Dim intTargetCodes() As Integer = New Integer(lngTargetCodes.Length - 1) {}
        Dim blnResult As Boolean = True
        ' Counts finished batches here, not household codes.
        Dim lngCodeOffset As Integer = 0
        For ii As Integer = 0 To lngTargetCount - 1
            ' Maps the overall position to a slot in the batch arrays. For example, with step 100,
            ' ii=250 after two flushed batches gives intIndex 50.
            Dim intIndex As Integer = ii - (ACTION_STEP_PROVISION * lngCodeOffset)
            'Data Load
            intTargetKinds(intIndex) = DirectCast(int国籍区分(ii), Integer)
            lngTargetCodes(intIndex) = DirectCast(lng世帯コード(ii), Long)
            lngHouseholder(intIndex) = DirectCast(lng代表者番号(ii), Long)
            intTargetCodes(intIndex) = DirectCast(int状態フラグ(ii), Integer)
            ' DBに反映
            If (ii = lngTargetCount - 1 OrElse (ii + 1) Mod ACTION_STEP_PROVISION = 0) Then
                blnResult = updateProvisionData(lngTargetCodes, intTargetKinds, lngHouseholder, intTargetCodes, intIndex + 1, isResetHouseholder, isPersonOnlyTarget)
                ' The first failing batch stops the loop and also skips updateProvisionRelateData.
                If (blnResult = False) Then
                    ' 更新処理でエラー
                    Exit For
                End If
                ' ACTION_STEP_PARSON件毎に処理している
                lngCodeOffset += 1
            End If
        Next
        ' 領域を開放
        intTargetKinds = Nothing
        lngTargetCodes = Nothing
        lngHouseholder = Nothing
        If (blnResult = True) Then
            blnResult = updateProvisionRelateData()
        End If
        writeEndLog()
        Return blnResult
    End Function

    ''' <summary>
    ''' ログ書き込み処理
    ''' </summary>
    ''' <returns>処理の成否</returns>
    ''' <remarks></remarks>
    Protected Function writeEndLog() As Boolean
        ' The leading empty string and newline put a blank line before the end line and its
        ' timestamp.
        Dim strMessage As String
        strMessage = String.Empty & vbNewLine & "処理終了" & vbTab & C日付.西暦変換(DateTime.Now, LOG_DATETIME_FORMAT)
        Return WriteLog(strMessage)
    End Function
    ''' <summary>
    ''' エラーログ書き込み処理
    ''' </summary>
    ''' <param name="strTitle">[i/ ]エラーの表題</param>
    ''' <param name="strDetails">[i/ ]エラーの詳細</param>
    ''' <returns>処理の結果</returns>
    ''' <remarks></remarks>
    Protected Function writeErrorLog(ByRef strTitle As String, ByRef strDetails As String) As Boolean
        ' Long.MinValue means "no household code" and the empty string means "no SQL". The
        ' four-argument overload omits a line for either.
        Return writeErrorLog(strTitle, strDetails, Long.MinValue, String.Empty)
    End Function
    ''' <summary>
    ''' エラーログ書き込み処理
    ''' </summary>
    ''' <param name="strTitle">[i/ ]エラーの表題</param>
    ''' <param name="strDetails">[i/ ]エラーの詳細</param>
    ''' <param name="lngFamilyCode">[i/ ]エラーの世帯コード</param>
    ''' <returns>処理の結果</returns>
    ''' <remarks></remarks>
    Protected Function writeErrorLog(ByRef strTitle As String, ByRef strDetails As String, ByRef lngFamilyCode As Long) As Boolean
        ' Chosen when the third argument is a Long household code. The SQL part is left empty.
        Return writeErrorLog(strTitle, strDetails, lngFamilyCode, String.Empty)
    End Function
    ''' <summary>
    ''' エラーログ書き込み処理
    ''' </summary>
    ''' <param name="strTitle">[i/ ]エラーの表題</param>
    ''' <param name="strDetails">[i/ ]エラーの詳細</param>
    ''' <param name="strSqlStr">[i/ ]SQLの情報</param>
    ''' <returns>処理の結果</returns>
    ''' <remarks></remarks>
    Protected Function writeErrorLog(ByRef strTitle As String, ByRef strDetails As String, ByRef strSqlStr As String) As Boolean
        ' Chosen when the third argument is SQL text, for example from updateProvisionData and
        ' updateProvisionRelateData.
        Return writeErrorLog(strTitle, strDetails, Long.MinValue, strSqlStr)
    End Function
    ''' <summary>
    ''' エラーログ書き込み処理
    ''' </summary>
    ''' <param name="strTitle">[i/ ]エラーの表題</param>
    ''' <param name="strDetails">[i/ ]エラーの詳細</param>
    ''' <param name="lngFamilyCode">[i/ ]エラーの世帯コード</param>
    ''' <param name="strSqlStr">[i/ ]SQLの情報</param>
    ''' <returns>処理の結果</returns>
    ''' <remarks></remarks>
    Protected Function writeErrorLog(ByRef strTitle As String, _
                                        ByRef strDetails As String, _
                                        ByRef lngFamilyCode As Long, _
                                        ByRef strSqlStr As String) As Boolean
        ' Builds one tab-indented line per non-empty part. Newlines inside the details are
        ' replaced by spaces so each detail stays on one log line, and the household line appears
        ' only for codes above Long.MinValue.
        Dim strMessage As String = String.Empty
        If Not String.IsNullOrEmpty(strTitle) Then
            strMessage &= vbNewLine & vbTab & strTitle
        End If
        If Not String.IsNullOrEmpty(strDetails) Then
            strMessage &= vbNewLine & vbTab & strDetails.Replace(vbNewLine, " ")
        End If
        If lngFamilyCode > Long.MinValue Then
            strMessage &= vbNewLine & vbTab & "世帯コード" & vbTab & lngFamilyCode.ToString
        End If
        If Not String.IsNullOrEmpty(strSqlStr) Then
            strMessage &= vbNewLine & vbTab & strSqlStr
        End If
        Return WriteLog(strMessage)
    End Function

    ''' <summary>
    ''' ログ書き込み処理
    ''' </summary>
    ''' <returns>処理の成否</returns>
    ''' <remarks></remarks>
    Protected Function writeStartLog() As Boolean
        ' ClearLogInfo runs before the start line is written, so each run's entries begin with
        ' this line.
        ClearLogInfo()
        Dim strMessage As String = "処理開始" & vbTab & C日付.西暦変換(DateTime.Now, LOG_DATETIME_FORMAT)
        Return WriteLog(strMessage)
    End Function
#End Region

#End Region

#Region "子メソッド：補助処理"

    ''' <summary>
    ''' 世帯コード(indexOf)を取得する
    ''' </summary>
    ''' <param name="lngTarget">[i/ ]</param>
    ''' <param name="lngFamilyCodes">[i/ ]</param>
    ''' <param name="intCount">[i/ ]有効な情報の件数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFamilyCodeIndex(ByRef lngTarget As Long, ByRef lngFamilyCodes() As Long, ByRef intCount As Integer) As Integer
        ' Long.MinValue is treated as "no code" and never searched. Array.IndexOf scans the whole
        ' array and returns the first match. Not-found is reported as Integer.MinValue rather than
        ' -1, and callers compare against that value.
        If (lngTarget > Long.MinValue) Then
            Dim intIndex As Integer = Array.IndexOf(lngFamilyCodes, lngTarget)
            If (intIndex >= 0) Then
                Return intIndex
            Else
                Return Integer.MinValue
            End If
        End If
        Return Integer.MinValue
    End Function

#End Region

#Region "子メソッド：処理"

    ''' <summary>
    ''' ACTION_STEP_PROVISIONを設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setActionStepProvision()
        ' 一度の処理の単位件数
        ACTION_STEP_PROVISION = ACTION_STEP_PROVISION_DEFAULT
        ' A positive ini value overrides the default of 100. If the total is at most the step plus
        ' 25, the step becomes the total so a small remainder is not split into its own batch. For
        ' example, a total of 120 gives a step of 120, 126 gives 100, and 0 gives 0.
        If (gobjIni情報 Is Nothing = False) Then
            If (0 < gobjIni情報.給付情報全更新単位件数) Then
                ACTION_STEP_PROVISION = gobjIni情報.給付情報全更新単位件数
            End If
        End If
        ' 残りの件数が「一度の処理の単位件数」を大きく超えない場合で
        If (mTargetDataCount <= ACTION_STEP_PROVISION + ACTION_STEP_PROVISION_ADD) Then
            ACTION_STEP_PROVISION = CInt(mTargetDataCount)
        End If

    End Sub

#Region "進捗更新処理"
    ''' <summary>
    ''' 進捗度合いの更新を行う
    ''' </summary>
    ''' <param name="strStateMessage">[i/ ]状態を示すメッセージ</param>
    ''' <remarks></remarks>
    Private Sub setProgress(ByRef strStateMessage As String)
        ' Passes the shared counters to the overridable hook, then DoEvents processes queued
        ' window messages so the display repaints during the long loops.
        OnUpdateProvisionActionProgress(mUpdateDataCount, mTargetDataCount, strStateMessage)
        ' 画面の反映
        System.Windows.Forms.Application.DoEvents()
    End Sub
#End Region

    ''' <summary>
    ''' 給付額の更新処理
    ''' </summary>
    ''' <param name="lngFamilyCodes">[i/o]世帯コード</param>
    ''' <param name="intKeyKinds">[i/o]国籍区分</param>
    ''' <param name="lngHouseholder">[ /i]代表者番号の情報</param>
    ''' <param name="intProgressCodes">[ /i]状態フラグの情報</param>
    ''' <param name="intCount">[ /i]件数</param>
    ''' <param name="isResetHouseholder">[ /i]世帯主情報をリセットする？</param>
    ''' <param name="isPersonOnlyTarget">[ /i]対象システムが個人情報のみか？</param>
    ''' <remarks></remarks>
    Private Function updateProvisionData(ByRef lngFamilyCodes() As Long, _
                                            ByRef intKeyKinds() As Integer, _
                                            ByRef lngHouseholder() As Long, _
                                            ByRef intProgressCodes() As Integer, _
                                            ByRef intCount As Integer, _
                                            ByRef isResetHouseholder As Boolean, _
                                            ByRef isPersonOnlyTarget As Boolean) As Boolean
        ' No slots in use means nothing to read or update, and the batch counts as a success.
        If (intCount <= 0) Then
            ' 処理を行う対象が存在しない
            Return True
        End If
        setProgress(PROGRESS_MSG_SELECT_PERSON_DATA)
        ' The minimum and maximum over the first intCount codes bound the person query. For
        ' example, codes {105,101,230} give [世帯コード]>100 AND [世帯コード]<231.
        Dim lngMaxCode As Long = lngFamilyCodes(0)
        Dim lngMinCode As Long = lngFamilyCodes(0)
        For ii As Integer = 1 To intCount - 1
            lngMaxCode = Math.Max(lngMaxCode, lngFamilyCodes(ii))
            lngMinCode = Math.Min(lngMinCode, lngFamilyCodes(ii))
        Next
        ' 汎用データの読込み
        gobjHistory.BatchTargetClear()
        ' Clears the history queue before the batch; the BatchTargetSave calls in
        ' updateProvisionData_Update fill it and BatchInsertHistory writes it at the end. The
        ' SELECT aliases the pay expression to 給付額 and the mode's decline flag to 辞退フラグ, then
        ' brackets each PersonInfo field name, so "a,b" becomes "[a],[b]".
        Dim strTempSql As String = "SELECT [世帯コード],[国籍区分],[個人番号],"
        ' 指定項目の選択
        Select Case gSystemMode
            Case 1 ' 子育て
                strTempSql &= SQL_PAY_CHILD.Replace("p.", String.Empty) & "AS[給付額],[子育て給付辞退フラグ]AS[辞退フラグ]"
                strTempSql &= ",[" & "続柄コード,子育て給付金フラグ,ＤＶフラグ,扶養主フラグ".Replace(",", "],[") & "]"
            Case Else ' 臨時特例を返金対象とする
                strTempSql &= SQL_PAY_FIXED.Replace("p.", String.Empty) & "AS[給付額],[定額給付辞退フラグ]AS[辞退フラグ]"
                strTempSql &= ",[" & "続柄コード,定額給付額区分,ＤＶフラグ,扶養主フラグ".Replace(",", "],[") & "]"
        End Select
        '  親テーブルを取得 
        strTempSql &= " FROM " & TableRecipient("個人情報")
        ' A single-code batch uses equality; otherwise a range is used, whose bounds of min-1 and
        ' max+1 make it inclusive of both ends.
        If (lngMaxCode = lngMinCode) Then ' ★A000922対応
            strTempSql &= " WHERE [世帯コード]=" & lngMaxCode.ToString
            ' 世帯コードだけで個人を特定できない運用ではバーコードも条件にする
            If Not (GOVERNMENT_NAME = "ixbetra") Then
                ' In this branch the バーコード column must equal the single household code written as
                ' text.
                strTempSql &= " AND [バーコード] = '" & lngMaxCode.ToString & "'"
            End If
        Else
            strTempSql &= " WHERE [世帯コード]>" & (lngMinCode - 1).ToString
            strTempSql &= " AND [世帯コード]<" & (lngMaxCode + 1).ToString
            ' 世帯コードだけで個人を特定できない運用ではバーコードも条件にする
            If Not (GOVERNMENT_NAME = "ixbetra") Then
                ' バーコード is compared as text here, so it is matched against each household code of
                ' the batch. The numeric 世帯コード range still applies.
                strTempSql &= " AND [バーコード] IN ('" & String.Join("','", lngFamilyCodes.Take(intCount).Select(Function(c) c.ToString).ToArray()) & "')"
            End If
        End If
        ' The person filter comes from gobjDBRelate: the per-system target filter when
        ' isPersonOnlyTarget is True, otherwise the family filter with no specific household.
        If (isPersonOnlyTarget = True) Then
            strTempSql &= " AND " & gobjDBRelate.GetSqlWhereTargetPerson(GOVERNMENT_NAME, gSystemMode)
        Else
            strTempSql &= " AND " & gobjDBRelate.GetSqlWhereFamilyPerson(GOVERNMENT_NAME, Long.MinValue)
        End If
        ' The order matters: when the householder is reset, updateProvisionData_Update takes the
        ' first person of each household as the new representative. GroupBy keeps this row order
        ' inside each group.
        strTempSql &= " ORDER BY [世帯コード]ASC,"
        strTempSql = strTempSql & GetSqlOrderFamilyPerson()
        strTempSql = strTempSql & ",[個人番号]ASC;"
        Dim datRecordset As Recordset = Nothing
        ' A failed read is logged but returns True, so the paged caller still commits and moves on
        ' to the next page.
        Dim blnResult As Boolean = gobjDB.RsSelect(strTempSql, datRecordset, ACTION_TIMEOUT_SELECT)
        If (blnResult = False) Then
            writeErrorLog("給付額の確認中にエラーが発生しました。", gobjDB.エラー内容, strTempSql)
            If (datRecordset Is Nothing = False) Then
                datRecordset.Close()
                datRecordset = Nothing
            End If
            Return True ' データの読込に失敗した場合、読込に失敗した旨の通知を行う
        End If

        ' データが存在する場合
        If (blnResult = True) Then
            setProgress(PROGRESS_MSG_PROVISION_UPDATE)
            ' Kept outside the loop so the catch block can log the last household code that was
            ' read.
            Dim lngFamilyCode As Long = Long.MinValue
            Dim lngPersonCode As Long = Long.MinValue
            Dim personList As List(Of PersonInfo) = New List(Of PersonInfo)
            Dim blnUpdate As Boolean
            Try
                ' The range query can return households that lie between batch codes without being
                ' in the batch, such as 150 between 101 and 230. Only rows whose code is found in
                ' the batch array are kept.
                Do While (datRecordset.EOF = False) And (blnResult = True)
                    lngFamilyCode = GetDBLong(datRecordset.Fields("世帯コード").Value)
                    blnUpdate = (getFamilyCodeIndex(lngFamilyCode, lngFamilyCodes, intCount) <> Integer.MinValue)
                    If (blnUpdate = True) Then
                        If (blnResult = True) Then
                            personList.Add(New PersonInfo(gSystemMode, datRecordset))
                        End If
                    End If
                    datRecordset.MoveNext()
                Loop
                If (datRecordset Is Nothing = False) Then
                    datRecordset.Close()
                    datRecordset = Nothing
                End If
                ' 世帯毎の世帯主を探す
                If (blnResult = True And personList.Any) Then
                    ' One group per household, in the order the codes first appear. Persons inside
                    ' a group keep the recordset order.
                    Dim series As IEnumerable(Of IGrouping(Of Long, PersonInfo)) = personList.GroupBy(Function(p) p.世帯コード)
                    For Each group In series
                        If (Not (group.Key = Long.MinValue)) Then
                            ' The batch index supplies this household's 代表者番号, 国籍区分 and 状態フラグ.
                            ' Setting the slot to Long.MinValue afterwards marks it as done for
                            ' the second pass.
                            Dim intIndex As Integer = getFamilyCodeIndex(group.Key, lngFamilyCodes, intCount)
                            If (intIndex <> Integer.MinValue) Then
                                blnResult = updateProvisionData_Update(group.Key, lngHouseholder(intIndex), intKeyKinds(intIndex), intProgressCodes(intIndex), group.ToList, isResetHouseholder)
                                blnResult = True
                                ' 更新しない
                                lngFamilyCodes(intIndex) = Long.MinValue
                            End If
                        End If
                    Next
                    personList.Clear()
                End If
                ' 残りの件数を更新
                If (blnResult = True) Then
                    ' Second pass: households in the batch that had no person rows are updated
                    ' with an empty list. When totals may be written, this sets 給付額計 and 世帯人数 to
                    ' 0.
                    personList.Clear()
                    For ii As Integer = 0 To intCount - 1
                        If (Not (lngFamilyCodes(ii) = Long.MinValue)) Then
                            blnResult = updateProvisionData_Update(lngFamilyCodes(ii), lngHouseholder(ii), intKeyKinds(ii), intProgressCodes(ii), personList, isResetHouseholder)
                            blnResult = True
                        End If
                    Next
                End If
                setProgress(PROGRESS_MSG_PROVISION_UPDATE)
                ' 更新時の履歴を更新する
                If (blnResult = True) Then
                    setProgress(PROGRESS_MSG_PROVISION_HISTORY)
                    ' The queued history targets are written once per batch. A failure is logged
                    ' and treated as success so the batch is still committed.
                    blnResult = gobjHistory.BatchInsertHistory(HISTORY_DOEVENTS_STEP_COUNT, True)
                    If (blnResult = False) Then
                        writeErrorLog("給付情報の履歴更新中にエラーが発生しました。", gobjHistory.ErrorMessage)
                        blnResult = True ' 読込に失敗した場合、処理を強制続行させる
                    End If
                    setProgress(PROGRESS_MSG_PROVISION_HISTORY)
                End If
            Catch excp As Exception
                ' An exception is logged with the last household code read. The recordset, if
                ' still open, is closed just below.
                writeErrorLog("給付情報の更新処理中にエラーが発生しました。", excp.Message, lngFamilyCode)
                ' 汎用処理なので有無を言わさずロールバック
            End Try
            personList.Clear()
        End If
        If (datRecordset Is Nothing = False) Then
            datRecordset.Close()
            datRecordset = Nothing
        End If
        '
        Return blnResult
    End Function

    ''' <summary>
    ''' 給付額の情報を更新する
    ''' </summary>
    ''' <param name="lngFamilyCode">[i/o]更新対象の世帯コード</param>
    ''' <param name="lngHouseholder">[i/ ]代表者番号</param>
    ''' <param name="intKind">[i/ ]国籍区分</param>
    ''' <param name="intProgressCode">[i/ ]状態フラグ</param>
    ''' <param name="datInfo">[i/ ]国籍区分・給付額情報</param>
    ''' <param name="isResetHouseholder">[ /i]世帯主情報をリセットする？</param>
    ''' <remarks></remarks>
    Private Function updateProvisionData_Update(ByRef lngFamilyCode As Long, _
                                                    ByRef lngHouseholder As Long, _
                                                    ByRef intKind As Integer, _
                                                    ByRef intProgressCode As Integer, _
                                                    ByRef datInfo As List(Of PersonInfo), _
                                                    ByRef isResetHouseholder As Boolean) As Boolean
        ' When the householder is not reset, the household's 国籍区分 is taken from the person whose
        ' 個人番号 equals 代表者番号. It stays Integer.MinValue when no such person is in the list.
        Dim blnPersonUpdate As Boolean
        Dim lngPersons() As PersonInfo = datInfo.ToArray
        Dim intHouseholderKind As Integer = Integer.MinValue
        If (isResetHouseholder = False) Then
            ' 世帯主情報を削除している場合、世帯主のデータは削除されているため
            For ii As Integer = 0 To lngPersons.Count - 1
                If (lngPersons(ii).個人番号 = lngHouseholder) Then
                    intHouseholderKind = lngPersons(ii).国籍区分
                    Exit For
                End If
            Next
        End If
        Dim lngPersonCode As Long = Long.MinValue
        ' On reset, the first listed person supplies both the 国籍区分 and the new 代表者番号. With an
        ' empty list nothing is taken and lngPersonCode stays Long.MinValue.
        If (isResetHouseholder = True AndAlso 0 < lngPersons.Count) Then ' 世帯主情報を削除した場合、先頭の情報を採用する
            intHouseholderKind = lngPersons(0).国籍区分
            lngPersonCode = lngPersons(0).個人番号
        End If
        ' 対象テーブルに指定項目が登録されているものしか更新できない
        Dim blnUpdateSum As Boolean = gobjDBRelate.IsUnlockPaySum(intProgressCode)
        Dim blnResult As Boolean = True
        Dim strTempSql As String
        Dim strSqlField As String = String.Empty

        If (blnUpdateSum = True) Then
            strSqlField = " SET [給付額計]=" & GetValuePaySum(lngPersons)
            strSqlField &= ",[世帯人数]=" & GetValueTargetCount(lngPersons)
        End If
        ' 世帯主の情報が取得できない、世帯主情報を削除した場合
        blnPersonUpdate = False
        ' A new representative sets both 国籍区分 and 代表者番号. "SET " or "," is chosen by whether a
        ' totals clause already exists.
        If (lngPersonCode <> Long.MinValue) Then
            If (strSqlField = String.Empty) Then
                strSqlField &= "SET "
            Else
                strSqlField &= ","
            End If
            strSqlField &= "[国籍区分]=" & intHouseholderKind.ToString
            strSqlField &= ",[代表者番号]=" & lngPersonCode.ToString
            blnPersonUpdate = True
        End If
        ' Without a reset, only 国籍区分 is written, and only when the householder was found with a
        ' different value. For example, intKind 0 with the householder at 1 writes [国籍区分]=1.
        If (lngPersonCode = Long.MinValue AndAlso intHouseholderKind <> intKind AndAlso intHouseholderKind <> Integer.MinValue) Then
            ' 世帯主情報が取得できない場合で国籍区分が変わっている場合
            If (strSqlField = String.Empty) Then
                strSqlField &= "SET "
            Else
                strSqlField &= ","
            End If
            strSqlField &= "[国籍区分]=" & intHouseholderKind.ToString
            blnPersonUpdate = True
        End If

        ' With nothing to change no statement runs, but the call still counts as a successful
        ' update below.
        If (strSqlField <> String.Empty) Then
            ' The WHERE uses the old 国籍区分 (intKind), because this same UPDATE may change that
            ' column.
            Dim strCondition As String = "[種別コード]=" & gSystemMode.ToString & " AND [国籍区分]=" & intKind.ToString & " AND [世帯コード]=" & lngFamilyCode.ToString
            strTempSql = "UPDATE " & TableAccept("定額給付情報") & strSqlField & " WHERE " & strCondition & ";"
            blnResult = gobjDB.DbExecute(strTempSql, ACTION_TIMEOUT_INSERT)
            If (blnResult = False) Then
                writeErrorLog("給付情報の更新中にエラーが発生しました。", gobjDB.エラー内容, lngFamilyCode, strTempSql)
            Else
                ' The history key uses the new 国籍区分 when this update changed it, otherwise the old
                ' one, so it matches the row as it now stands.
                gobjHistory.BatchTargetSaveProvision(gSystemMode, If(blnPersonUpdate = True, intHouseholderKind, intKind), lngFamilyCode, HistoryAction.UPDATE)
            End If
            ' 世帯主が変わるので個人情報も更新
            If (lngPersonCode <> Long.MinValue) Then
                Dim strSqlSet As String = ""
                If (gSystemMode = 0) Then
                    strSqlSet = "SET 臨給表示順 = '01' "
                ElseIf (gSystemMode = 1) Then
                    strSqlSet = "SET 子育表示順 = '01' "
                End If
                strCondition = "[個人番号]=" & lngPersonCode.ToString
                ' 世帯コードだけで個人を特定できない運用ではバーコードも条件にする
                If Not (GOVERNMENT_NAME = "ixbetra") Then
                    strCondition = strCondition & " AND [バーコード]=" & "'" & lngFamilyCode & "'"
                End If
                strTempSql = "UPDATE " & TableRecipient("個人情報") & strSqlSet & " WHERE " & strCondition & ";"
                blnResult = gobjDB.DbExecute(strTempSql, ACTION_TIMEOUT_INSERT)
                If (blnResult = False) Then
                    writeErrorLog("個人情報の更新中にエラーが発生しました。", gobjDB.エラー内容, lngFamilyCode, strTempSql)
                Else
                    ' The person history gets the household code unless GOVERNMENT_NAME matches
                    ' the single value tested above, in which case it gets Nothing.
                    Dim StrHouseholder As String = If(GOVERNMENT_NAME = "ixbetra", Nothing, lngFamilyCode.ToString)
                    gobjHistory.BatchTargetSavePerson(lngPersonCode, StrHouseholder, HistoryAction.UPDATE)
                End If
            End If
        End If
        '
        If (blnResult = True) Then
            ' Counts each household that ended successfully, including those with no statement,
            ' and reports progress every fifth one.
            mUpdateDataCount += 1L
            If (mUpdateDataCount Mod PROGRESS_STEP_COUNT = 0L) Then
                setProgress(PROGRESS_MSG_PROVISION_UPDATE)
            End If
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' 給付額の合計値を取得する
    ''' </summary>
    ''' <param name="pPerson">[i/ ]給付額の情報を参照する対象者の情報</param>
    ''' <returns>給付額の合計値</returns>
    ''' <remarks></remarks>
    Private Function GetValuePaySum(ByRef pPerson() As PersonInfo) As Integer
        ' Adds 給付額 only for persons who are not declined, not flagged 不支給, and have an amount
        ' above zero. For example, amounts 12000, 8000 declined and 0 give 12000. Integer addition
        ' is overflow-checked, so a huge total throws and is caught in updateProvisionData.
        Dim lngResult As Integer = 0
        For ii As Integer = 0 To pPerson.Count - 1
            Dim pData As PersonInfo = pPerson(ii)
            If (pData.辞退フラグ = False) Then
                If (pData.不支給フラグ = False) Then
                    If (0 < pData.給付額) Then
                        lngResult += pData.給付額
                    End If
                End If
            End If
        Next
        GetValuePaySum = lngResult
    End Function

    ''' <summary>
    ''' 世帯人数を取得する
    ''' </summary>
    ''' <param name="pPerson">[i/ ]人数の情報を参照する対象者の情報</param>
    ''' <returns>人数の合計値</returns>
    ''' <remarks></remarks>
    Private Function GetValueTargetCount(ByRef pPerson() As PersonInfo) As Integer
        ' Counts persons with a positive amount who are not flagged 不支給. Declined persons are
        ' still counted here but excluded from the sum: 12000, 12000 declined and 0 give a sum of
        ' 12000 and a count of 2.
        Dim lngResult As Integer = 0
        For ii As Integer = 0 To pPerson.Count - 1
            Dim pData As PersonInfo = pPerson(ii)
            If (0 < pData.給付額) Then ' 「給付額」が存在する場合給付の対象としている
                If (pData.不支給フラグ = False) Then ' 「不支給フラグ」がONではない(不支給fはFalse)
                    lngResult += 1
                End If
            End If
        Next
        GetValueTargetCount = lngResult
    End Function

    ''' <summary>
    ''' 更新処理に伴ったデータの連動更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>別処理(C給付情報管理.vb)に実装されている処理だが、仕様的に同期すべきと判断</remarks>
    Private Function updateProvisionRelateData() As Boolean
        ' Each statement uses the UPDATE ... FROM join form to copy 国籍区分 from 定額給付情報 into linked
        ' rows with the same 種別コード and 世帯コード but a different 国籍区分. It covers whole tables, not
        ' only the processed batch.
        Dim blnResult As Boolean = True
        '
        Dim strTempSql As String = "UPDATE tg SET [国籍区分]=pv.[国籍区分] FROM "
        Dim strSqlRelate As String = " tg INNER JOIN " & TableAccept("定額給付情報") & " pv"
        strSqlRelate &= " ON tg.[種別コード]=pv.[種別コード] AND tg.[世帯コード]=pv.[世帯コード] AND tg.[国籍区分]!=pv.[国籍区分];"
        ' An upper bound of 2 gives three statements: 振込情報, 返金口座情報 and メモ情報.
        Dim strTempSqls(2) As String

        strTempSqls(0) = strTempSql & TableAccept("振込情報") & strSqlRelate
        strTempSqls(1) = strTempSql & TableAccept("返金口座情報") & strSqlRelate
        strTempSqls(2) = strTempSql & TableMemo("メモ情報") & strSqlRelate
        setProgress(PROGRESS_MSG_PROVISION_RELATE)
        Dim blnError As Boolean = False
        ' Every table is attempted even after a failure. The result is False if any statement
        ' failed, and each failure is logged with its SQL.
        For ii As Integer = 0 To strTempSqls.Length - 1
            If Not (gobjDB.DbExecute(strTempSqls(ii), ACTION_TIMEOUT_INSERT)) Then
                blnResult = False
                writeErrorLog("給付情報に連動する情報の確認中にエラーが発生しました。", gobjDB.エラー内容, strTempSqls(ii))
            End If
            setProgress(PROGRESS_MSG_PROVISION_RELATE)
        Next
        Return blnResult
    End Function
#End Region

End Class
