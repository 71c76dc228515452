' Loads one benefit record and its household members for the individual-correction form, resets
' the form's data and controls, and deletes a household's benefit data. barcodeSearch_GetData
' first resets every member field through clearData, reads one benefit row by barcode, then uses
' that row's household code to read the household members into parallel per-person arrays sized by
' barcodeSearch_GetDataInitializePersonArray. deleteData relies on the system mode, nationality
' class and household code kept from that load; it writes history records and then deletes rows
' from four tables inside one transaction. clearControl and clearPersonControl reset screen
' controls, while clearData resets only the member fields.
Option Explicit On

Imports ADODB

Partial Public Class frm給付情報個別修正
    Inherits frm受付系画面ベース

#Region "「バーコード検索」から呼ばれるメソッド"

    ''' <summary>
    ''' データ取得処理
    ''' </summary>
    Private Function barcodeSearch_GetData(ByRef strBarcode As String) As Boolean
        ' Every member field is reset first, so a failed or empty search leaves the cleared values
        ' rather than a mix of old and new data. Returns True only when both the benefit query and
        ' the household query succeed; each failure shows its own message and skips the later
        ' steps.
        clearData()
        Dim fSucceed As Boolean = True

        'バーコードで給付情報を検索する
        If fSucceed Then
            Dim rs1 As Recordset = Nothing
            Dim str給付情報検索SQL As String

            'SQL文の指定
            str給付情報検索SQL = "SELECT TOP 1 * FROM " & TableAccept("定額給付情報")
            str給付情報検索SQL &= " WHERE [種別コード]=" & gSystemMode.ToString
            str給付情報検索SQL &= " AND [バーコード]=" & gobjDBRelate.GetSqlStringValue(strBarcode)
            str給付情報検索SQL &= " AND [状態フラグ]<" & (90).ToString
            str給付情報検索SQL &= ";"

            'SQL文の実行
            fSucceed = gobjDB.RsSelect(str給付情報検索SQL, rs1, 60)
            If Not fSucceed Then
                ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
                ' Setting rs1 to Nothing makes the release block below skip Close on a recordset
                ' that was never returned.
                rs1 = Nothing
            End If

            'レコードセットをフィールドに転記
            If fSucceed Then
                Try
                    'レコード０件ならエラー終了
                    fSucceed = Not rs1.EOF
                    If Not fSucceed Then
                        ShowErrorMessageCommon("該当する給付情報がありません。", Me.Text)
                        Exit Try
                    End If

                    mバーコードS = GetDBString(rs1.Fields("バーコード").Value)
                    ' The nationality class and household code read here are two of the three keys
                    ' that deleteData later filters on.
                    m国籍区分I = GetDBInteger(rs1.Fields("国籍区分").Value)
                    ' The household code must be set here because the second query builds its
                    ' member filter from it.
                    m世帯コードL = GetDBLong(rs1.Fields("世帯コード").Value)
                    m進捗状況I = GetDBProgressCode(rs1.Fields("状態フラグ").Value)
                    m支給番号L = GetDBLong(rs1.Fields("支給番号").Value)
                    m送付番号L = GetDBLong(rs1.Fields("送付番号").Value)
                    m代表者個人番号L = GetDBLong(rs1.Fields("代表者番号").Value)
                    ' The edit copy of the representative number starts equal to the loaded one;
                    ' its nationality counterpart is set only after the members are loaded.
                    mE代表者個人番号L = m代表者個人番号L
                Catch ex As Exception
                    ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", ex.Message)
                    fSucceed = False
                End Try
            End If

            ' リソースを解放
            If rs1 IsNot Nothing Then
                ' The recordset is closed whether reading its fields succeeded or failed.
                rs1.Close()
                rs1 = Nothing
            End If
        End If

        If fSucceed Then
            Dim rs2 As Recordset = Nothing
            Dim str個人情報検索SQL As String

            'SQL文の指定
            str個人情報検索SQL = "SELECT p.*,v1.[翻訳１]AS[性別S]"
            ' The benefit amount expression differs by mode: mode 1 uses the child-rearing
            ' expression and every other mode the fixed-amount one, under the aliases read back
            ' further down.
            Select Case gSystemMode
                Case 1
                    '子育て給付額取得
                    str個人情報検索SQL &= "," & SQL_PAY_CHILD & "AS[子育て給付額V]"
                Case Else
                    '定額給付額取得
                    str個人情報検索SQL &= "," & SQL_PAY_FIXED & "AS[定額給付額V]"
            End Select
            str個人情報検索SQL &= "," & GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]"
            str個人情報検索SQL &= "," & GetSqlFieldCalcAge("p.[生年月日]") & "AS[年齢I]"
            str個人情報検索SQL &= "," & GetSqlFieldGetChangesText("p.[消除事由コード]") & "AS[消除事由S]"
            str個人情報検索SQL &= " FROM " & TableRecipient("個人情報") & " p"
            ' LEFT JOIN keeps members whose gender code has no entry in the gender name view;
            ' their 性別S value is then null.
            str個人情報検索SQL &= " LEFT JOIN " & TableAccept("v項目名_性別") & " v1 ON p.[性別]=v1.[キー１]"
            '結合条件
            str個人情報検索SQL &= " WHERE " & GetSqlWhereFamilyPerson(m世帯コードL, "p.")
            str個人情報検索SQL &= " ORDER BY " & GetSqlOrderFamilyPerson("p.")
            str個人情報検索SQL &= ";"

            'SQL文の実行
            fSucceed = gobjDB.RsSelect(str個人情報検索SQL, rs2, 60)
            If Not fSucceed Then
                ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
                rs2 = Nothing
            End If

            If fSucceed Then
                Try
                    ' Rows are first copied into one Hashtable per record, keyed by field name, so
                    ' the member count is known before the per-person arrays are sized.
                    Dim listHashTable As New ArrayList
                    Dim hash As Hashtable
                    Do Until rs2.EOF
                        hash = New Hashtable
                        For intFieldCount As Integer = 0 To rs2.Fields.Count - 1
                            hash.Add(rs2.Fields(intFieldCount).Name, rs2.Fields(intFieldCount).Value)
                        Next
                        listHashTable.Add(hash)
                        rs2.MoveNext()
                    Loop

                    '-----------------------------------------------------------------------------------
                    'レコード数の取得
                    '-----------------------------------------------------------------------------------
                    m世帯人数I = listHashTable.Count
                    ' Upper bound for the arrays: a household of three members gives 2, and an
                    ' empty result gives -1, which yields zero-length arrays and a loop that never
                    ' runs.
                    Dim intRecordCount As Integer = m世帯人数I - 1

                    '-----------------------------------------------------------------------------------
                    'データの保持
                    '-----------------------------------------------------------------------------------
                    '保持配列の初期化
                    barcodeSearch_GetDataInitializePersonArray(intRecordCount)

                    For i As Integer = 0 To intRecordCount
                        hash = CType(listHashTable(i), Hashtable)
                        m個人番号L(i) = GetDBLong(hash("個人番号"))
                        m個人国籍区分I(i) = GetDBInteger(hash("国籍区分"))
                        m漢字氏名S(i) = GetDBString(hash("漢字氏名"))
                        mカナ氏名S(i) = GetDBString(hash("カナ氏名"))
                        m住民区分S(i) = GetDBString(hash("住民区分"))

                        ' Display names can be overridden per municipality; in this branch a
                        ' nonblank alias in either kanji or kana replaces both names, even when
                        ' the other alias is blank.
                        If GOVERNMENT_NAME = "佐倉市" Then
                            Dim strTsusyoKanji As String = GetDBString(hash("通称名漢字"))
                            Dim strTsusyoKana As String = GetDBString(hash("通称名カナ"))

                            '通称名が設定されている場合は、氏名に上書きする。
                            If Not String.IsNullOrEmpty(strTsusyoKanji.Trim) Or Not String.IsNullOrEmpty(strTsusyoKana.Trim) Then
                                m漢字氏名S(i) = strTsusyoKanji
                                mカナ氏名S(i) = strTsusyoKana
                            End If
                        ElseIf GOVERNMENT_NAME = "船橋市" Then
                            ' Name usage code 2 replaces only the kanji name with the romanized
                            ' name, code 3 replaces both names with the alias, and any other code
                            ' keeps the registered names.
                            Select Case GetDBString(hash("氏名利用区分"))
                                Case "2" '英字氏名
                                    m漢字氏名S(i) = GetDBString(hash("英字氏名"))

                                Case "3" '通称名
                                    m漢字氏名S(i) = GetDBString(hash("通称名漢字"))
                                    mカナ氏名S(i) = GetDBString(hash("通称名カナ"))

                            End Select
                        ElseIf GOVERNMENT_NAME = "富士宮市" Then
                            ' Only members whose resident class is not 0 are affected: a nonblank
                            ' kanji alias replaces both names, otherwise the romanized name is
                            ' shown and the kana name is emptied.
                            If m住民区分S(i) <> "0" Then
                                Dim strTsusyoKanji As String = GetDBString(hash("通称名漢字"))

                                If Not String.IsNullOrEmpty(strTsusyoKanji.Trim) Then
                                    m漢字氏名S(i) = strTsusyoKanji
                                    mカナ氏名S(i) = GetDBString(hash("通称名カナ"))
                                Else
                                    m漢字氏名S(i) = GetDBString(hash("英字氏名"))
                                    mカナ氏名S(i) = String.Empty
                                End If
                            End If
                        End If

                        m性別S(i) = GetDBString(hash("性別S"))
                        m生年月日D(i) = GetDBDate(hash("生年月日D"))
                        m年齢I(i) = GetDBInteger(hash("年齢I"))
                        m続柄コードS(i) = GetDBString(hash("続柄コード"))
                        m続柄名S(i) = GetDBString(hash("続柄名"))
                        m現住所住所コードS(i) = GetDBString(hash("現住所住所コード"))

                        Dim intPostCode As Integer = GetDBInteger(hash("現住所郵便番号"))
                        ' Integer.MinValue is treated as no value, so a missing postal code leaves
                        ' this entry Nothing instead of formatting it.
                        If intPostCode <> Integer.MinValue Then
                            m現住所郵便番号S(i) = C日付.NumberFormat(intPostCode, "000-0000")
                        End If

                        m現住所0S(i) = GetDBString(hash("現住所１"))
                        m現住所1S(i) = GetDBString(hash("現住所２"))
                        m電話番号S(i) = GetDBString(hash("電話番号"))
                        ' Dates are held in the table as yyyyMMdd text and kept in the arrays as
                        ' yyyy/MM/dd strings.
                        m住民日S(i) = C日付.日付変換(GetDBString(hash("住民日")), "yyyyMMdd", "yyyy/MM/dd")
                        m消除日S(i) = C日付.日付変換(GetDBString(hash("消除日")), "yyyyMMdd", "yyyy/MM/dd")
                        m消除事由コードS(i) = GetDBString(hash("消除事由コード"))
                        m消除事由S(i) = GetDBString(hash("消除事由S"))
                        m異動先住所0S(i) = GetDBString(hash("送付先住所１"))
                        m異動先住所1S(i) = GetDBString(hash("送付先住所２"))
                        ' When neither destination address line is present, both lines are taken
                        ' from the moved-to address, so the two lines always come from the same
                        ' source.
                        If m異動先住所0S(i).Length < 1 And m異動先住所1S(i).Length < 1 Then
                            '送付先住所が登録されていない場合は、異動後住所を利用する。
                            m異動先住所0S(i) = GetDBString(hash("異動先住所１"))
                            m異動先住所1S(i) = GetDBString(hash("異動先住所２"))
                        End If

                        ' Amount, decline, non-payment and refund values are read only for modes 0
                        ' and 1; any other mode leaves the array defaults of 0 and False.
                        Select Case gSystemMode
                            Case 0
                                ' 定額給付金
                                m給付額I(i) = GetDBInteger(hash("定額給付額V"))
                                ' One decline flag column yields two exclusive states: value 1
                                ' marks a declined person and value 9 a person not paid; any other
                                ' value leaves both False.
                                m給付辞退B(i) = (GetDBString(hash("定額給付辞退フラグ")) = (1).ToString)
                                m個人不支給B(i) = (GetDBString(hash("定額給付辞退フラグ")) = (9).ToString)

                                m返金対象B(i) = (GetDBString(hash("臨時給付返金フラグ")) = "1")
                            Case 1
                                ' 子育て給付金
                                m給付額I(i) = GetDBInteger(hash("子育て給付額V"))
                                m給付辞退B(i) = (GetDBString(hash("子育て給付辞退フラグ")) = (1).ToString)
                                m個人不支給B(i) = (GetDBString(hash("子育て給付辞退フラグ")) = (9).ToString)

                                m返金対象B(i) = (GetDBString(hash("子育て給付返金フラグ")) = "1")
                        End Select

                        Dim strValue As String
                        strValue = GetDBString(hash("施設入所フラグ"))
                        ' An empty flag maps to None. A value that is neither numeric nor a
                        ' member name makes Enum.Parse throw, and the Catch below then fails the
                        ' whole load.
                        m施設入所(i) = If(String.IsNullOrEmpty(strValue), HomeFlag.None, CType([Enum].Parse(GetType(HomeFlag), strValue), HomeFlag))

                        Dim strDVValue As String
                        strDVValue = GetDBString(hash("ＤＶフラグ"))
                        ' The DV flag follows the same empty-to-None parsing rule as the facility
                        ' flag above.
                        mDV(i) = If(String.IsNullOrEmpty(strDVValue), DVFlag.None, CType([Enum].Parse(GetType(DVFlag), strDVValue), DVFlag))

                        '加算対象項目の設定
                        m加算対象項目(i) = New ArrayList
                        ' Column names are built with full-width digits padded by a full-width
                        ' zero: j = 3 gives 加算項目０３ and j = 12 gives 加算項目１２. Each flagged item is
                        ' matched against mMasterAddItem by numeric code, so a code listed twice
                        ' in the master is added twice and a flag with no master entry adds
                        ' nothing.
                        For j As Integer = 1 To 14
                            If GetDBString(hash("加算項目" & StrConv(j.ToString, vbWide).PadLeft(2, "０"c))) = "1" Then
                                Dim objComboItemAttribute As ComboItemAttribute
                                For k As Integer = 0 To mMasterAddItem.Count - 1
                                    objComboItemAttribute = CType(mMasterAddItem(k), ComboItemAttribute)
                                    ' CInt throws for a non-numeric master code, and the Catch
                                    ' below then fails the whole load.
                                    If CInt(objComboItemAttribute.Code) = j Then
                                        m加算対象項目(i).Add(objComboItemAttribute)
                                    End If
                                Next
                            End If
                        Next

                        ' Mode 0 reads the plain other-application column; every other mode reads
                        ' the child-rearing one.
                        Dim strTargetItem As String = If(gSystemMode = 0, "その他申請", "その他申請子育て")
                        ' The value is converted to an integer before the text comparison, so only
                        ' an integer value of 1 sets the flag.
                        mその他申請B(i) = (GetDBInteger(hash(strTargetItem)).ToString = "1")

                        ' Each row's table is emptied once its values are copied, and the whole
                        ' list is dropped after the loop.
                        hash.Clear()
                        hash = Nothing
                    Next

                    listHashTable.Clear()
                    listHashTable = Nothing

                    ' setPersonDataOrder runs only after every array is filled, and the
                    ' representative check below reads element 0 after it.
                    Call setPersonDataOrder()

                    ' The representative's nationality is copied only when the first member is the
                    ' representative; otherwise it keeps the Integer.MinValue set by clearData.
                    ' The Length check covers an empty household.
                    If m個人番号L.Length > 0 AndAlso m個人番号L(0) = m代表者個人番号L Then mE代表者国籍区分I = m個人国籍区分I(0)
                Catch ex As Exception
                    ' Any exception while reading fields, parsing flags or converting codes ends
                    ' here and fails the whole load, leaving the arrays partly filled.
                    ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", ex.Message)
                    fSucceed = False
                End Try
            End If

            ' リソースを解放
            If rs2 IsNot Nothing Then
                rs2.Close()
                rs2 = Nothing
            End If
        End If

        Return fSucceed
    End Function

    ''' <summary>
    ''' 世帯人数に基づいて入力用配列を初期化
    ''' </summary>
    ''' <param name="intUbound">世帯人数を－１した数</param>
    Private Sub barcodeSearch_GetDataInitializePersonArray(ByRef intUbound As Integer)
        ' ReDim without Preserve discards earlier contents. Any negative bound produces
        ' zero-length arrays rather than Nothing, so later code can read Length without a null
        ' check; both branches must list the same arrays, and the add-item entries stay Nothing
        ' until the caller fills them.
        If intUbound >= 0 Then
            ReDim m個人番号L(intUbound)
            ReDim m個人国籍区分I(intUbound)
            ReDim m漢字氏名S(intUbound)
            ReDim mカナ氏名S(intUbound)
            ReDim m性別S(intUbound)
            ReDim m生年月日D(intUbound)
            ReDim m年齢I(intUbound)
            ReDim m続柄コードS(intUbound)
            ReDim m続柄名S(intUbound)
            ReDim m現住所住所コードS(intUbound)
            ReDim m現住所郵便番号S(intUbound)
            ReDim m現住所0S(intUbound)
            ReDim m現住所1S(intUbound)
            ReDim m電話番号S(intUbound)
            ReDim m住民日S(intUbound)
            ReDim m住民区分S(intUbound)
            ReDim m消除日S(intUbound)
            ReDim m消除事由コードS(intUbound)
            ReDim m消除事由S(intUbound)
            ReDim m異動先住所0S(intUbound)
            ReDim m異動先住所1S(intUbound)
            ReDim m給付額I(intUbound)
            ReDim m給付辞退B(intUbound)
            ReDim m個人不支給B(intUbound)
            ReDim m施設入所(intUbound)
            ReDim mDV(intUbound)
            ReDim m加算対象項目(intUbound)
            ReDim m返金対象B(intUbound)
            ReDim mその他申請B(intUbound)
        Else
            ReDim m個人番号L(-1)
            ReDim m個人国籍区分I(-1)
            ReDim m漢字氏名S(-1)
            ReDim mカナ氏名S(-1)
            ReDim m性別S(-1)
            ReDim m生年月日D(-1)
            ReDim m年齢I(-1)
            ReDim m続柄コードS(-1)
            ReDim m続柄名S(-1)
            ReDim m現住所住所コードS(-1)
            ReDim m現住所郵便番号S(-1)
            ReDim m現住所0S(-1)
            ReDim m現住所1S(-1)
            ReDim m電話番号S(-1)
            ReDim m住民日S(-1)
            ReDim m住民区分S(-1)
            ReDim m消除日S(-1)
            ReDim m消除事由コードS(-1)
            ReDim m消除事由S(-1)
            ReDim m異動先住所0S(-1)
            ReDim m異動先住所1S(-1)
            ReDim m給付額I(-1)
            ReDim m給付辞退B(-1)
            ReDim m個人不支給B(-1)
            ReDim m施設入所(-1)
            ReDim mDV(-1)
            ReDim m加算対象項目(-1)
            ReDim m返金対象B(-1)
            ReDim mその他申請B(-1)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' 全コントロールをクリアする
    ''' </summary>
    Private Sub clearControl()
        ' mFormState is Setting while controls are cleared and becomes SearchWait only after the
        ' buttons are disabled.
        mFormState = FormState.Setting

        'ヘッダー部
        Me.ClearControlOnContainer(Me.pnlHeader)

        '個人テーブル部
        clearPersonControl()

        '世帯情報リスト部
        lblClassification.ForeColor = COLOR_CLASSIFICATION(0)
        lblClassification.Font = FONT_CLASSIFICATION(0)
        Me.ClearListTable(Me.dgvFamilyInfo, 6)
        ' After ClearListTable, every remaining grid row's Tag is reset to False.
        For i As Integer = 0 To Me.dgvFamilyInfo.RowCount - 1
            Me.dgvFamilyInfo.Rows(i).Tag = False
        Next

        'ボタン部
        btnUpdate.Enabled = False
        btnDelete.Enabled = False

        'フォームの状態を設定
        mFormState = FormState.SearchWait
    End Sub

    ''' <summary>
    ''' 画面項目以外のメンバ変数を初期化（nothingクリア）
    ''' </summary>
    Private Sub clearData()
        ' Integer.MinValue, Long.MinValue and ProgressCode.None act as the no-value markers for
        ' the scalars; arrays become Nothing here, unlike the zero-length arrays made by
        ' barcodeSearch_GetDataInitializePersonArray.
        mIndexActivePerson = Integer.MinValue

        'Scalar
        mバーコードS = String.Empty
        m国籍区分I = Integer.MinValue
        m世帯コードL = Long.MinValue
        m進捗状況I = ProgressCode.None
        m支給番号L = Long.MinValue
        m送付番号L = Long.MinValue
        m代表者個人番号L = Long.MinValue
        m世帯人数I = 0

        'Array
        m個人番号L = Nothing
        m個人国籍区分I = Nothing
        m漢字氏名S = Nothing
        mカナ氏名S = Nothing
        m性別S = Nothing
        m生年月日D = Nothing
        m年齢I = Nothing
        m続柄コードS = Nothing
        m続柄名S = Nothing
        m現住所住所コードS = Nothing
        m現住所郵便番号S = Nothing
        m現住所0S = Nothing
        m現住所1S = Nothing
        m電話番号S = Nothing
        m住民日S = Nothing
        m住民区分S = Nothing
        m消除日S = Nothing
        m消除事由コードS = Nothing
        m消除事由S = Nothing
        m異動先住所0S = Nothing
        m異動先住所1S = Nothing
        m給付額I = Nothing
        m給付辞退B = Nothing
        m個人不支給B = Nothing
        m施設入所 = Nothing
        mDV = Nothing
        m返金対象B = Nothing

        ' Each inner ArrayList of add items is emptied before the outer array is dropped; entries
        ' that are already Nothing are skipped.
        If Not m加算対象項目 Is Nothing Then
            For i As Integer = 0 To m加算対象項目.Length - 1
                If Not m加算対象項目(i) Is Nothing Then
                    m加算対象項目(i).Clear()
                    m加算対象項目(i) = Nothing
                End If
            Next
            m加算対象項目 = Nothing
        End If

        mその他申請B = Nothing

        mE代表者個人番号L = Long.MinValue
        mE代表者国籍区分I = Integer.MinValue

    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    Private Function deleteData() As Boolean
        ' Deletes every benefit-related row of the loaded household inside one transaction, so it
        ' needs gSystemMode, m国籍区分I and m世帯コードL from a prior successful barcodeSearch_GetData.
        ' History rows are written before any row is deleted, and each step runs only if all
        ' earlier steps succeeded.
        Dim strSql As String
        Dim fSucceed As Boolean

        'トランザクション開始
        fSucceed = gobjDB.DbBeginTrans()
        If Not fSucceed Then ShowErrorMessageDB("給付情報の削除準備中にエラーが発生しました。", gobjDB.エラー内容)

        '履歴管理情報登録
        If fSucceed Then
            ' 処理履歴（世帯情報）登録
            fSucceed = gobjHistory.InsertHistoryProvision(gSystemMode, m世帯コードL, HistoryAction.DELETE)
            ' 処理履歴（給付情報）登録（状態フラグ）
            If fSucceed Then fSucceed = gobjHistory.InsertHistoryPayInfo(True, gSystemMode, m世帯コードL, HistoryAction.DELETE)
            ' 処理履歴（給付情報）登録（給付フラグ）
            If fSucceed Then fSucceed = gobjHistory.InsertHistoryPayInfo(False, gSystemMode, m世帯コードL, HistoryAction.DELETE)
            ' 処理履歴（メモ情報）登録
            If fSucceed Then fSucceed = gobjHistory.InsertHistoryMemo(gSystemMode, m世帯コードL, HistoryAction.DELETE)
            If Not fSucceed Then ShowErrorMessageDB("処理履歴の登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
        End If

        '給付テーブル削除
        If fSucceed Then
            ' All four deletes use the same key of system mode, nationality class and household
            ' code, so rows of other modes for the same household are kept.
            strSql = "DELETE " & Me.TableAccept("定額給付情報")
            strSql &= " WHERE [種別コード]=" & gSystemMode.ToString
            strSql &= " AND [国籍区分]=" & m国籍区分I.ToString
            strSql &= " AND [世帯コード]=" & m世帯コードL.ToString
            strSql &= ";"
            fSucceed = gobjDB.DbExecute(strSql, 60)
            If Not fSucceed Then ShowErrorMessageDB("給付情報の削除中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        '振込テーブル削除
        If fSucceed Then
            strSql = "DELETE " & Me.TableAccept("振込情報")
            strSql &= " WHERE [種別コード]=" & gSystemMode.ToString
            strSql &= " AND [国籍区分]=" & m国籍区分I.ToString
            strSql &= " AND [世帯コード]=" & m世帯コードL.ToString
            strSql &= ";"
            fSucceed = gobjDB.DbExecute(strSql, 60)
            If Not fSucceed Then ShowErrorMessageDB("振込情報の削除中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        '返金口座情報
        If fSucceed Then
            strSql = "DELETE " & Me.TableAccept("返金口座情報")
            strSql &= " WHERE [種別コード]=" & gSystemMode.ToString
            strSql &= " AND [国籍区分]=" & m国籍区分I.ToString
            strSql &= " AND [世帯コード]=" & m世帯コードL.ToString
            strSql &= ";"
            fSucceed = gobjDB.DbExecute(strSql, 60)
            If Not fSucceed Then ShowErrorMessageDB("返金口座情報の削除中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        'メモ情報テーブルの削除
        If fSucceed Then
            strSql = "DELETE " & Me.TableMemo("メモ情報")
            strSql &= " WHERE [種別コード]=" & gSystemMode.ToString
            strSql &= " AND [国籍区分]=" & m国籍区分I.ToString
            strSql &= " AND [世帯コード]=" & m世帯コードL.ToString
            strSql &= ";"
            fSucceed = gobjDB.DbExecute(strSql, 60)
            If Not fSucceed Then ShowErrorMessageDB("メモ情報の削除中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        'トランザクション終了
        If fSucceed Then
            fSucceed = gobjDB.DbCommitTrans()
            If Not fSucceed Then ShowErrorMessageDB("給付情報の削除処理中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        ' Any failed step, including the commit itself, leads to a rollback of the work done
        ' inside the transaction.
        If Not fSucceed Then gobjDB.DbRollbackTrans()

        Return fSucceed
    End Function

    ''' <summary>
    ''' 個人情報コントロールをクリアする
    ''' </summary>
    Private Sub clearPersonControl()
        ' Resets only the person and registrant panels and their indicators, leaving the header
        ' and household list untouched, so clearControl can use it as one part of a full reset.
        Me.ClearControlOnContainer(Me.pnlPersonInfo)
        chkHouseholder.Enabled = False
        cmbAddItem.Visible = False
        lblDeputyApply.Visible = False
        lblDV.Visible = False
        lblDecline.Visible = False
        lblRepayment.Visible = False

        Me.ClearControlOnContainer(Me.pnlRegistrantInfo)
    End Sub

End Class
