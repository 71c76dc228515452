' Loads every member of one household from the personal information table into this form's
' per-person arrays, using one index per member. doSearch_GetDataPersons builds a single query
' whose benefit column depends on gSystemMode and copies the rows into hashtables. It then sizes
' every array to the row count, maps each row using name rules that vary with GOVERNMENT_NAME, and
' finally moves the household head to index 0. All arrays share the same index, so a new
' per-person array must be added wherever they are resized, filled, saved, shifted and restored.
' Failures are shown through the message helpers and returned as False.
Option Strict On

Imports ADODB

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Number of rows loaded by the last successful search; every per-person array below is resized
    ''' to this count, so valid indexes run from 0 to m世帯人数I - 1.
    ''' </summary>
    Protected m世帯人数I As Integer

    ''' <summary>
    ''' Parallel per-person arrays; the same index refers to the same member in all of them, and
    ''' after a load the household head sits at index 0 when found.
    ''' </summary>
    Protected m個人番号L() As Long
    Protected m個人国籍区分I() As Integer
    Protected m漢字氏名S() As String
    Protected mカナ氏名S() As String
    Protected m性別S() As String
    Protected m生年月日D() As Date
    Protected m年齢I() As Integer
    Protected m続柄コードS() As String
    Protected m続柄名S() As String
    Protected m現住所住所コードS() As String
    Protected m現住所郵便番号S() As String
    Protected m現住所0S() As String
    Protected m現住所1S() As String
    Protected m電話番号S() As String
    Protected m住民日S() As String
    Protected m住民区分S() As String
    Protected m消除日S() As String
    Protected m消除事由コードS() As String
    Protected m消除事由S() As String
    Protected m異動先住所0S() As String
    Protected m異動先住所1S() As String
    Protected m送付先宛名S() As String
    Protected m送付先カナS() As String

    ''' <summary>
    ''' Benefit state per member; which database columns feed these depends on gSystemMode when the
    ''' row is mapped.
    ''' </summary>
    Protected m給付額I() As Integer
    Protected m申請方法I() As Integer
    Protected m給付辞退B() As Boolean
    Protected m子育て給付金フラグI() As Integer
    Protected m個人不支給B() As Boolean
    Protected m公務員B() As Boolean
    Protected m代理人申請臨給B() As Boolean
    Protected m代理人申請子育B() As Boolean
    Protected mDV() As DVFlag

    Protected m申請書ファイル名S() As String
    Protected m申請書画像パスS() As String
    Protected m返金対象B() As Boolean
    Protected m課税状況I() As Integer
    Protected mその他申請I() As Integer
    Protected m未申告() As Boolean
    Protected m施設入所フラグ() As HomeFlag
    Protected m代理人氏名S() As String
    ''' <summary>
    ''' Each element is its own ArrayList of ComboItemAttribute entries taken from mMasterAddItem,
    ''' one list per member.
    ''' </summary>
    Protected m加算対象項目() As System.Collections.ArrayList
    Protected mS前年支払一覧B() As Boolean


    ''' <summary>
    ''' Copies of the flags as they stood when loaded, written once per row right after the
    ''' originals are read.
    ''' </summary>
    Protected mE給付辞退B() As Boolean
    Protected mE個人不支給B() As Boolean
    Protected mE代理人申請臨給B() As Boolean
    Protected mE代理人申請子育B() As Boolean
    Protected mE返金対象B() As Boolean


    '加算対象項目のマスタ

    Private Function doSearch_GetDataPersons(ByRef intFamilyCode As Long, ByRef intHeaderPersonalNo As Long) As Boolean

        Dim strSQL As String
        Dim rs As Recordset = Nothing
        '処理結果保持

        Dim bolResult As Boolean
        ' The benefit amount is aliased as 子育て給付額V when gSystemMode is 1 and as 定額給付額V otherwise;
        ' the per-row mapping below must read the matching alias. 性別S comes from a LEFT JOIN, so a
        ' member without a gender translation is still returned, with a null value.
        strSQL =
            "SELECT p.*,v1.[翻訳１]AS[性別S]"
        '給付額
        Select Case gSystemMode
            Case 1
                strSQL = strSQL & "," & SQL_PAY_CHILD & "AS[子育て給付額V]"
            Case Else
                strSQL = strSQL & "," & SQL_PAY_FIXED & "AS[定額給付額V]"
        End Select
        strSQL = strSQL &
            "," & GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]" &
            "," & GetSqlFieldCalcAge("p.[生年月日]") & "AS[年齢I]" &
            "," & GetSqlFieldGetChangesText("p.[消除事由コード]") & "AS[消除事由S]" &
            " FROM " & TableRecipient("個人情報") & " p" &
            " LEFT JOIN " & TableAccept("v項目名_性別") & " v1 ON p.[性別]=v1.[キー１]" &
            " WHERE " & GetSqlWhereFamilyPerson(intFamilyCode, "p.") &
            " ORDER BY " & GetSqlOrderFamilyPerson("p.") &
            ";"

        ' On failure the error is shown and the recordset reference is dropped, so the close step
        ' at the end is skipped.
        bolResult = gobjDB.RsSelect(strSQL, rs, 60)
        If bolResult = False Then
            Call ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
            rs = Nothing
        End If

        If bolResult = True Then
            Try
                Dim lst As System.Collections.ArrayList
                Dim items As System.Collections.Hashtable
                Dim i As Integer, j As Integer

                lst = New System.Collections.ArrayList

                ' Rows are copied into hashtables keyed by column name so the mapping can read
                ' them by name. Hashtable.Add throws on a duplicate key, so p.* must not contain a
                ' name equal to one of the aliases; if it did, the Catch would make the whole load
                ' return False.
                Do Until rs.EOF

                    items = New System.Collections.Hashtable

                    For i = 0 To rs.Fields.Count - 1
                        items.Add(rs.Fields(i).Name, rs.Fields(i).Value)
                    Next

                    lst.Add(items)

                    rs.MoveNext()

                Loop

                ' The count is stored before the empty check, so an empty result sets m世帯人数I to 0
                ' while the arrays keep their earlier contents.
                m世帯人数I = lst.Count
                If lst.Count <= 0 Then
                    Call ShowErrorMessageCommon("該当する個人情報がありません。", Me.Text)
                    bolResult = False
                End If

                If bolResult = True Then

                    ' ReDim without Preserve discards the previous household's data. Every array
                    ' gets the same size, which keeps index i pointing at the same member across
                    ' all of them.
                    ReDim m個人番号L(m世帯人数I - 1)
                    ReDim m個人国籍区分I(m世帯人数I - 1)
                    ReDim m漢字氏名S(m世帯人数I - 1)
                    ReDim mカナ氏名S(m世帯人数I - 1)
                    ReDim m性別S(m世帯人数I - 1)
                    ReDim m生年月日D(m世帯人数I - 1)
                    ReDim m年齢I(m世帯人数I - 1)
                    ReDim m続柄コードS(m世帯人数I - 1)
                    ReDim m続柄名S(m世帯人数I - 1)
                    ReDim m現住所住所コードS(m世帯人数I - 1)
                    ReDim m現住所郵便番号S(m世帯人数I - 1)
                    ReDim m現住所0S(m世帯人数I - 1)
                    ReDim m現住所1S(m世帯人数I - 1)
                    ReDim m電話番号S(m世帯人数I - 1)
                    ReDim m住民日S(m世帯人数I - 1)
                    ReDim m住民区分S(m世帯人数I - 1)
                    ReDim m消除日S(m世帯人数I - 1)
                    ReDim m消除事由コードS(m世帯人数I - 1)
                    ReDim m消除事由S(m世帯人数I - 1)
                    ReDim m異動先住所0S(m世帯人数I - 1)
                    ReDim m異動先住所1S(m世帯人数I - 1)
                    ReDim m送付先宛名S(m世帯人数I - 1)
                    ReDim m送付先カナS(m世帯人数I - 1)

                    ReDim m給付額I(m世帯人数I - 1)
                    ReDim m申請方法I(m世帯人数I - 1)
                    ReDim m給付辞退B(m世帯人数I - 1)
                    ReDim m子育て給付金フラグI(m世帯人数I - 1)
                    ReDim m個人不支給B(m世帯人数I - 1)
                    ReDim m公務員B(m世帯人数I - 1)
                    ReDim m代理人申請臨給B(m世帯人数I - 1)
                    ReDim m代理人申請子育B(m世帯人数I - 1)
                    ReDim mDV(m世帯人数I - 1)
                    ReDim m加算対象項目(m世帯人数I - 1)

                    ReDim m申請書ファイル名S(m世帯人数I - 1)
                    ReDim m申請書画像パスS(m世帯人数I - 1)
                    ReDim m返金対象B(m世帯人数I - 1)
                    ReDim m課税状況I(m世帯人数I - 1)
                    ReDim mその他申請I(m世帯人数I - 1)
                    ReDim m未申告(m世帯人数I - 1)
                    ReDim m施設入所フラグ(m世帯人数I - 1)
                    ReDim m代理人氏名S(m世帯人数I - 1)
                    ReDim mS前年支払一覧B(m世帯人数I - 1)

                    ReDim mE給付辞退B(m世帯人数I - 1)
                    ReDim mE個人不支給B(m世帯人数I - 1)
                    ReDim mE代理人申請臨給B(m世帯人数I - 1)
                    ReDim mE代理人申請子育B(m世帯人数I - 1)
                    ReDim mE返金対象B(m世帯人数I - 1)

                    For i = 0 To m世帯人数I - 1

                        items = CType(lst(i), System.Collections.Hashtable)

                        ' Each hashtable is read in the ORDER BY sequence of the query, so index i
                        ' matches row i until the head is moved.
                        m個人番号L(i) = GetDBLong(items("個人番号"))
                        m個人国籍区分I(i) = GetDBInteger(items("国籍区分"))
                        m漢字氏名S(i) = GetDBString(items("漢字氏名"))
                        mカナ氏名S(i) = GetDBString(items("カナ氏名"))
                        ' 住民区分 is read before the name rules because the ixvezo case below depends
                        ' on it.
                        m住民区分S(i) = GetDBString(items("住民区分"))

                        ' Display names are adjusted by GOVERNMENT_NAME after 住民区分 is read,
                        ' because the ixvezo rule depends on it.
                        Select Case GOVERNMENT_NAME
                            ' For braralia, a non-blank 通称名漢字 replaces the kanji name and clears
                            ' the kana name; a blank one keeps the registered names.
                            Case "braralia"
                                '通称名漢字があれば書き換える
                                Dim tempStr As String
                                tempStr = GetDBString(items("通称名漢字"))
                                If String.IsNullOrEmpty(tempStr.Trim) = False Then
                                    m漢字氏名S(i) = tempStr
                                    mカナ氏名S(i) = String.Empty
                                End If
                            ' For calsalin, 氏名利用区分 "2" puts 英字氏名 into the kanji slot and leaves
                            ' the kana untouched, "3" uses both 通称名 columns, and any other value
                            ' keeps the registered names.
                            Case "calsalin"
                                Dim tempStr As String
                                tempStr = GetDBString(items("氏名利用区分"))
                                Select Case tempStr
                                    '氏名利用区分が2であれば英字氏名ｗ表示する
                                    '氏名利用区分が3であれば通称名漢字ｗ表示する
                                    Case "2"
                                        m漢字氏名S(i) = GetDBString(items("英字氏名"))
                                    Case "3"
                                        m漢字氏名S(i) = GetDBString(items("通称名漢字"))
                                        mカナ氏名S(i) = GetDBString(items("通称名カナ"))
                                End Select
                            ' For ixvezo, members whose 住民区分 is "0" keep their registered names;
                            ' any other value uses 通称名 when present and otherwise falls back to
                            ' 英字氏名 with an empty kana.
                            Case "ixvezo"
                                Select Case m住民区分S(i)
                                    Case Is <> "0"
                                        Dim tempStr As String
                                        tempStr = GetDBString(items("通称名漢字"))
                                        If String.IsNullOrEmpty(tempStr.Trim) = False Then
                                            m漢字氏名S(i) = tempStr
                                            mカナ氏名S(i) = GetDBString(items("通称名カナ"))
                                        Else
                                            m漢字氏名S(i) = GetDBString(items("英字氏名"))
                                            mカナ氏名S(i) = String.Empty
                                        End If
                                End Select
                        End Select

                        m性別S(i) = GetDBString(items("性別S"))

                        m生年月日D(i) = GetDBDate(items("生年月日D"))
                        m年齢I(i) = GetDBInteger(items("年齢I"))

                        m続柄コードS(i) = GetDBString(items("続柄コード"))
                        m続柄名S(i) = GetDBString(items("続柄名"))

                        m現住所住所コードS(i) = GetDBString(items("現住所住所コード"))

                        ' Integer.MinValue is treated as no postal code, which leaves the element
                        ' Nothing rather than an empty string; any other value is formatted with
                        ' the 000-0000 pattern.
                        j = GetDBInteger(items("現住所郵便番号"))
                        If CInt(j) <> Integer.MinValue Then
                            m現住所郵便番号S(i) = C日付.NumberFormat(j, "000-0000")
                        End If
                        m現住所0S(i) = GetDBString(items("現住所１"))
                        m現住所1S(i) = GetDBString(items("現住所２"))
                        m電話番号S(i) = GetDBString(items("電話番号"))

                        ' Dates stored as yyyyMMdd text are converted to yyyy/MM/dd for display,
                        ' for example 20240105 to 2024/01/05.
                        m住民日S(i) = C日付.日付変換(GetDBString(items("住民日")), "yyyyMMdd", "yyyy/MM/dd")

                        m消除日S(i) = C日付.日付変換(GetDBString(items("消除日")), "yyyyMMdd", "yyyy/MM/dd")

                        m消除事由コードS(i) = GetDBString(items("消除事由コード"))
                        m消除事由S(i) = GetDBString(items("消除事由S"))

                        ' The send-to address lines are preferred. Only when both are empty does
                        ' the move-destination address take over, so one filled send-to line is
                        ' enough to keep the send-to values.
                        m異動先住所0S(i) = GetDBString(items("送付先住所１"))
                        m異動先住所1S(i) = GetDBString(items("送付先住所２"))
                        '送付先住所が入っていなければ異動先住所を取得する

                        If m異動先住所0S(i).Length < 1 And m異動先住所1S(i).Length < 1 Then
                            m異動先住所0S(i) = GetDBString(items("異動先住所１"))
                            m異動先住所1S(i) = GetDBString(items("異動先住所２"))
                        End If


                        m送付先宛名S(i) = GetDBString(items("送付先宛名"))
                        m送付先カナS(i) = GetDBString(items("送付先カナ"))

                        m申請方法I(i) = GetDBInteger(items("申請方法"), 0)
                        m子育て給付金フラグI(i) = GetDBInteger(items("子育て給付金フラグ"), 0)
                        ' Modes 0 and 1 read different column sets. A mode other than these leaves
                        ' the benefit fields at their ReDim defaults of 0 and False, even though
                        ' the query still returns 定額給付額V.
                        Select Case gSystemMode
                            Case 0
                                '定額給付　申請方法
                                m給付額I(i) = GetDBInteger(items("定額給付額V"))
                                ' One flag column gives two outcomes: "1" marks 辞退 and "9" marks
                                ' 不支給, so the two are never both True; any other value leaves both
                                ' False.
                                m給付辞退B(i) = GetDBString(items("定額給付辞退フラグ")) = "1"
                                m個人不支給B(i) = GetDBString(items("定額給付辞退フラグ")) = "9"
                                m返金対象B(i) = GetDBString(items("臨時給付返金フラグ")) = "1"

                                m公務員B(i) = False
                            Case 1
                                m給付額I(i) = GetDBInteger(items("子育て給付額V"))
                                m給付辞退B(i) = GetDBString(items("子育て給付辞退フラグ")) = "1"
                                m個人不支給B(i) = GetDBString(items("子育て給付辞退フラグ")) = "9"
                                m返金対象B(i) = GetDBString(items("子育て給付返金フラグ")) = "1"

                                ' The value is trimmed and uppercased first, so " p" also counts
                                ' as a match; in mode 0 this flag is always False.
                                m公務員B(i) = GetDBString(items("子育公務員")).Trim.ToUpper = "P"
                        End Select


                        ' A null or empty DV flag maps to None. Otherwise Enum.Parse accepts a
                        ' member name or a numeric string, and any other text throws, which ends
                        ' the whole load through the Catch.
                        If IsDBNull(items("ＤＶフラグ")) OrElse
                                String.IsNullOrEmpty(GetDBString(items("ＤＶフラグ"))) Then
                            mDV(i) = DVFlag.None
                        Else
                            mDV(i) = CType([System].Enum.Parse(GetType(DVFlag), GetDBString(items("ＤＶフラグ"))), DVFlag)
                        End If
                        m課税状況I(i) = GetDBInteger(items("課税状況"), 0)
                        mその他申請I(i) = GetDBInteger(items("その他申請"), 0)

                        ' Only the exact string "1" counts as 未申告; a null or any other value gives
                        ' False.
                        m未申告(i) = GetDBString(items("未申告")) = "1"

                        ' Same null, empty and Enum.Parse handling as the DV flag, here applied to
                        ' HomeFlag.
                        If IsDBNull(items("施設入所フラグ")) OrElse
                                String.IsNullOrEmpty(GetDBString(items("施設入所フラグ"))) Then
                            m施設入所フラグ(i) = HomeFlag.None
                        Else
                            m施設入所フラグ(i) = CType([System].Enum.Parse(GetType(HomeFlag), GetDBString(items("施設入所フラグ"))), HomeFlag)
                        End If

                        m申請書ファイル名S(i) = GetDBString(items("申請書画像ファイル名"))
                        m申請書画像パスS(i) = GetDBString(items("申請書画像パス"))

                        m代理人氏名S(i) = GetDBString(items("代理人氏名"))

                        '加算対象項目
                        m加算対象項目(i) = New System.Collections.ArrayList
                        ' Column names are built with full-width digits left-padded with a
                        ' full-width zero: j=3 gives 加算項目０３ and j=12 gives 加算項目１２. Only the value
                        ' "1" selects an item.
                        For j = 1 To 14
                            If GetDBString(items("加算項目" & StrConv(j.ToString(), VbStrConv.Wide).PadLeft(2, "０"c))) = "1" Then
                                Dim cbi As ComboItemAttribute
                                ' Every master entry whose Code equals j is added, so a duplicated
                                ' code in mMasterAddItem adds that item twice; CInt throws if a
                                ' Code is not numeric.
                                For k As Integer = 0 To mMasterAddItem.Count - 1
                                    cbi = CType(mMasterAddItem(k), ComboItemAttribute)
                                    If CInt(cbi.Code) = j Then
                                        m加算対象項目(i).Add(cbi)
                                    End If
                                Next
                            End If
                        Next j

                        ' Snapshot taken after the mode-specific mapping, so it holds the values
                        ' exactly as loaded.
                        mE給付辞退B(i) = m給付辞退B(i)
                        mE個人不支給B(i) = m個人不支給B(i)
                        mE代理人申請臨給B(i) = m代理人申請臨給B(i)
                        mE代理人申請子育B(i) = m代理人申請子育B(i)
                        mE返金対象B(i) = m返金対象B(i)

                        ' Each hashtable is released once mapped; lst is cleared after the loop.
                        items.Clear()
                        items = Nothing
                    Next

                    lst.Clear()
                    lst = Nothing

                    '世帯主を先頭に移動させる
                    '世帯主が先頭にいなければ

                    If m個人番号L(0) <> intHeaderPersonalNo Then
                        For i = 1 To m世帯人数I - 1

                            If m個人番号L(i) = intHeaderPersonalNo Then
                                'i番目を0番目にコピー
                                With Me
                                    ' Every per-person array must be saved here, shifted in the
                                    ' loop below and restored at index 0; leaving one out would
                                    ' pair that member's value with the wrong person.
                                    Dim _個人番号L As Long = m個人番号L(i)
                                    Dim _個人国籍区分I As Integer = m個人国籍区分I(i)
                                    Dim _漢字氏名S As String = m漢字氏名S(i)
                                    Dim _カナ氏名S As String = mカナ氏名S(i)
                                    Dim _性別S As String = m性別S(i)
                                    Dim _生年月日D As Date = m生年月日D(i)
                                    Dim _年齢I As Integer = m年齢I(i)
                                    Dim _続柄コードS As String = m続柄コードS(i)
                                    Dim _続柄名S As String = m続柄名S(i)
                                    Dim _現住所住所コードS As String = m現住所住所コードS(i)
                                    Dim _現住所郵便番号S As String = m現住所郵便番号S(i)
                                    Dim _現住所0S As String = m現住所0S(i)
                                    Dim _現住所1S As String = m現住所1S(i)
                                    Dim _電話番号S As String = m電話番号S(i)
                                    Dim _住民日S As String = m住民日S(i)
                                    Dim _住民区分S As String = m住民区分S(i)
                                    Dim _消除日S As String = m消除日S(i)
                                    Dim _消除事由コードS As String = m消除事由コードS(i)
                                    Dim _消除事由S As String = m消除事由S(i)
                                    Dim _異動先住所0S As String = m異動先住所0S(i)
                                    Dim _異動先住所1S As String = m異動先住所1S(i)
                                    Dim _送付先宛名S As String = m送付先宛名S(i)
                                    Dim _送付先カナS As String = m送付先カナS(i)
                                    Dim _給付額I As Integer = m給付額I(i)
                                    Dim _申請方法I As Integer = m申請方法I(i)
                                    Dim _給付辞退B As Boolean = m給付辞退B(i)
                                    Dim _子育て給付金フラグI As Integer = m子育て給付金フラグI(i)
                                    Dim _個人不支給B As Boolean = m個人不支給B(i)
                                    Dim _公務員B As Boolean = m公務員B(i)
                                    Dim _代理人申請臨給B As Boolean = m代理人申請臨給B(i)
                                    Dim _代理人申請子育B As Boolean = m代理人申請子育B(i)
                                    Dim _DV As DVFlag = mDV(i)
                                    Dim _加算対象項目 As System.Collections.ArrayList = m加算対象項目(i)
                                    Dim _申請書ファイル名S As String = m申請書ファイル名S(i)
                                    Dim _申請書画像パスS As String = m申請書画像パスS(i)

                                    Dim _返金対象B As Boolean = m返金対象B(i)
                                    Dim _代理人氏名S As String = m代理人氏名S(i)
                                    Dim _課税状況I As Integer = m課税状況I(i)
                                    Dim _その他申請I As Integer = mその他申請I(i)
                                    Dim _未申告 As Boolean = m未申告(i)
                                    Dim _施設入所フラグ As HomeFlag = m施設入所フラグ(i)
                                    Dim _S前年支払一覧B As Boolean = mS前年支払一覧B(i)

                                    Dim _E給付辞退B As Boolean = mE給付辞退B(i)
                                    Dim _E個人不支給B As Boolean = mE個人不支給B(i)
                                    Dim _E代理人申請臨給B As Boolean = mE代理人申請臨給B(i)
                                    Dim _E代理人申請子育B As Boolean = mE代理人申請子育B(i)
                                    Dim _E返金対象B As Boolean = mE返金対象B(i)


                                    ' The loop runs downward so that each element is copied before
                                    ' its slot is overwritten; running upward would spread element
                                    ' 0 over all of them.
                                    For j = i - 1 To 0 Step -1
                                        .m個人番号L(j + 1) = .m個人番号L(j)
                                        .m個人国籍区分I(j + 1) = .m個人国籍区分I(j)
                                        .m漢字氏名S(j + 1) = .m漢字氏名S(j)
                                        .mカナ氏名S(j + 1) = .mカナ氏名S(j)
                                        .m性別S(j + 1) = .m性別S(j)
                                        .m生年月日D(j + 1) = .m生年月日D(j)
                                        .m年齢I(j + 1) = .m年齢I(j)
                                        .m続柄コードS(j + 1) = .m続柄コードS(j)
                                        .m続柄名S(j + 1) = .m続柄名S(j)
                                        .m現住所住所コードS(j + 1) = .m現住所住所コードS(j)
                                        .m現住所郵便番号S(j + 1) = .m現住所郵便番号S(j)
                                        .m現住所0S(j + 1) = .m現住所0S(j)
                                        .m現住所1S(j + 1) = .m現住所1S(j)
                                        .m電話番号S(j + 1) = .m電話番号S(j)
                                        .m住民日S(j + 1) = .m住民日S(j)
                                        .m住民区分S(j + 1) = .m住民区分S(j)
                                        .m消除日S(j + 1) = .m消除日S(j)
                                        .m消除事由コードS(j + 1) = .m消除事由コードS(j)
                                        .m消除事由S(j + 1) = .m消除事由S(j)
                                        .m異動先住所0S(j + 1) = .m異動先住所0S(j)
                                        .m異動先住所1S(j + 1) = .m異動先住所1S(j)
                                        .m送付先宛名S(j + 1) = .m送付先宛名S(j)
                                        .m送付先カナS(j + 1) = .m送付先カナS(j)
                                        .m給付額I(j + 1) = .m給付額I(j)
                                        .m申請方法I(j + 1) = .m申請方法I(j)
                                        .m給付辞退B(j + 1) = .m給付辞退B(j)
                                        .m子育て給付金フラグI(j + 1) = .m子育て給付金フラグI(j)
                                        .m個人不支給B(j + 1) = .m個人不支給B(j)
                                        .m公務員B(j + 1) = .m公務員B(j)
                                        .m代理人申請臨給B(j + 1) = .m代理人申請臨給B(j)
                                        .m代理人申請子育B(j + 1) = .m代理人申請子育B(j)
                                        .mDV(j + 1) = .mDV(j)
                                        .m加算対象項目(j + 1) = .m加算対象項目(j)
                                        .m申請書ファイル名S(j + 1) = .m申請書ファイル名S(j)
                                        .m申請書画像パスS(j + 1) = .m申請書画像パスS(j)
                                        .m返金対象B(j + 1) = .m返金対象B(j)
                                        .m代理人氏名S(j + 1) = .m代理人氏名S(j)
                                        .m課税状況I(j + 1) = .m課税状況I(j)
                                        .mその他申請I(j + 1) = .mその他申請I(j)
                                        .m未申告(j + 1) = .m未申告(j)
                                        .m施設入所フラグ(j + 1) = .m施設入所フラグ(j)
                                        .mS前年支払一覧B(j + 1) = .mS前年支払一覧B(j)
                                        .mE給付辞退B(j + 1) = .mE給付辞退B(j)
                                        .mE個人不支給B(j + 1) = .mE個人不支給B(j)
                                        .mE代理人申請臨給B(j + 1) = .mE代理人申請臨給B(j)
                                        .mE代理人申請子育B(j + 1) = .mE代理人申請子育B(j)
                                        .mE返金対象B(j + 1) = .mE返金対象B(j)
                                    Next j
                                    .m個人番号L(0) = _個人番号L
                                    .m個人国籍区分I(0) = _個人国籍区分I
                                    .m漢字氏名S(0) = _漢字氏名S
                                    .mカナ氏名S(0) = _カナ氏名S
                                    .m性別S(0) = _性別S
                                    .m生年月日D(0) = _生年月日D
                                    .m年齢I(0) = _年齢I
                                    .m続柄コードS(0) = _続柄コードS
                                    .m続柄名S(0) = _続柄名S
                                    .m現住所住所コードS(0) = _現住所住所コードS
                                    .m現住所郵便番号S(0) = _現住所郵便番号S
                                    .m現住所0S(0) = _現住所0S
                                    .m現住所1S(0) = _現住所1S
                                    .m電話番号S(0) = _電話番号S
                                    .m住民日S(0) = _住民日S
                                    .m住民区分S(0) = _住民区分S
                                    .m消除日S(0) = _消除日S
                                    .m消除事由コードS(0) = _消除事由コードS
                                    .m消除事由S(0) = _消除事由S
                                    .m異動先住所0S(0) = _異動先住所0S
                                    .m異動先住所1S(0) = _異動先住所1S
                                    .m送付先宛名S(0) = _送付先宛名S
                                    .m送付先カナS(0) = _送付先カナS
                                    .m給付額I(0) = _給付額I
                                    .m申請方法I(0) = _申請方法I
                                    .m給付辞退B(0) = _給付辞退B
                                    .m子育て給付金フラグI(0) = _子育て給付金フラグI
                                    .m個人不支給B(0) = _個人不支給B
                                    .m公務員B(0) = _公務員B
                                    .m代理人申請臨給B(0) = _代理人申請臨給B
                                    .m代理人申請子育B(0) = _代理人申請子育B
                                    .mDV(0) = _DV
                                    .m加算対象項目(0) = _加算対象項目
                                    .m申請書ファイル名S(0) = _申請書ファイル名S
                                    .m申請書画像パスS(0) = _申請書画像パスS
                                    .m返金対象B(0) = _返金対象B
                                    .m代理人氏名S(0) = _代理人氏名S
                                    .m課税状況I(0) = _課税状況I
                                    .mその他申請I(0) = _その他申請I
                                    .m未申告(0) = _未申告
                                    .m施設入所フラグ(0) = _施設入所フラグ
                                    .mS前年支払一覧B(0) = _S前年支払一覧B
                                    .mE給付辞退B(0) = _E給付辞退B
                                    .mE個人不支給B(0) = _E個人不支給B
                                    .mE代理人申請臨給B(0) = _E代理人申請臨給B
                                    .mE代理人申請子育B(0) = _E代理人申請子育B
                                    .mE返金対象B(0) = _E返金対象B

                                End With
                                ' Only the first member with the head's number is moved.
                                Exit For
                            End If

                        Next i
                    End If
                End If

            Catch ex As Exception
                ' Any exception raised while reading or mapping lands here; arrays already resized
                ' may then be partly filled, and the caller receives False.
                Call ShowErrorMessageDB("個人情報の検索中にエラーが発生しました。", ex.Message)
                bolResult = False
            End Try

        End If

        ' The recordset is closed on success and after a caught exception; it stays Nothing only
        ' when the select itself failed.
        If rs Is Nothing = False Then
            rs.Close()
            rs = Nothing
        End If

        ' Neither ByRef parameter is assigned here, so callers see their values unchanged.
        Return bolResult

    End Function


End Class
