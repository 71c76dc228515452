' Runs the keyword search on the benefit-record edit form, and fills the household grid.
' keywordSearch_GetSqlCondition checks the search text boxes and builds a FROM/WHERE clause, or
' returns Nothing. keywordSearch_GetDataCount accepts the search only when 1 to 100 rows match.
' keywordSearch then adds keywordSearch_GetSqlOrder, reads the matches into a pick list, and
' passes the chosen barcode to barcodeSearch. setPersonDataOrder and showData work on the
' per-member m… arrays, which share one index up to m世帯人数I. showData lists every member and opens
' the details of member 0, which is the representative once setPersonDataOrder has run.
Imports System.ComponentModel   ' 20230512 Add
Imports System.Globalization   ' 20230512 Add
Partial Public Class frm給付情報個別修正
    Inherits EturanKanri.frm受付系画面ベース


#Region "定数"

#Region "使用する文字単位最大"

#End Region

#Region "使用する定数"
#End Region

#End Region

#Region "変数"

#Region "RsSelect時に使用"
#End Region

#Region "列挙体"
#End Region

#End Region

#Region "検索画面からの遷移"

#Region "キーワード検索"
    ''' <summary>
    ''' Returns True only when a match was picked and loaded by barcodeSearch. Each failure path has
    ''' already shown its own message to the user, so the caller only needs the flag.
    ''' </summary>
    Private Function keywordSearch() As Boolean


        Dim strSqlCondition As String = Me.keywordSearch_GetSqlCondition

        ' Returns here before the form is disabled, so on invalid input there is no cursor or
        ' Enabled state to restore.
        If String.IsNullOrEmpty(strSqlCondition) Then
            Return False
        End If


        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False


        ' Integer.MinValue means failure: either a query error, or a count outside 1 to 100 that
        ' has already been reported. Any other value sets the size of the list array.
        Dim intDataCount As Integer = Me.keywordSearch_GetDataCount(strSqlCondition)
        Dim ret As Boolean = intDataCount <> Integer.MinValue

        Dim rs As ADODB.Recordset = Nothing
        If ret Then
            ' The ORDER BY is chosen from the same clause text, so its sort keys follow the fields
            ' that were actually searched.
            Dim strSqlOrder As String = Me.keywordSearch_GetSqlOrder(strSqlCondition)
            ' The condition string begins with " FROM …", so it can be appended straight after the
            ' column list. 生年月日 is turned into a date column through GetSqlFieldCharToDate so that
            ' GetDBDate can read it.
            Dim strSql As String = "SELECT d.[バーコード]AS[給付情報バーコード],p.*,v1.[翻訳１]AS[性別S]," &
                                   Me.GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D],d.[支給番号]" & strSqlCondition & strSqlOrder & ";"
            ret = gobjDB.RsSelect(strSql, rs, 60)
            If Not ret Then
                ShowErrorMessageDB("検索中にエラーが発生しました。", gobjDB.エラー内容)
                rs = Nothing
            End If
        End If

        ' Holds one entry per matching row. It is only created when the query returned rows.
        Dim ary() As SearchListData = Nothing
        If ret Then
            Try
                ' The count query already found at least one row. An empty result here can only
                ' come from data that changed between the two queries.
                ret = Not rs.EOF
                If Not ret Then
                    ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                End If
                If ret Then
                    ' The array is sized from the count query, and the loop reads that many rows
                    ' in order. An exception while reading is caught below and ends the search
                    ' with False.
                    ReDim ary(intDataCount - 1)
                    For i As Integer = 0 To intDataCount - 1
                        ary(i) = New SearchListData
                        ary(i).バーコードS = GetDBString(rs.Fields("給付情報バーコード").Value)
                        ary(i).漢字氏名S = GetDBString(rs.Fields("漢字氏名").Value)
                        ary(i).カナ氏名S = GetDBString(rs.Fields("カナ氏名").Value)
                        ' The displayed name depends on the municipality. Municipalities not
                        ' listed keep 漢字氏名 and カナ氏名 exactly as stored.
                        Select Case GOVERNMENT_NAME
                            Case "佐倉市"
                                '20201113 add
                                Dim TsushouName As String = GetDBString(rs.Fields("通称名漢字").Value)

                                ' The value is trimmed first, so a 通称名漢字 made only of spaces
                                ' counts as absent and the legal name is kept.
                                If Not String.IsNullOrEmpty(TsushouName.Trim) Then
                                    '通称名漢字が存在する場合は漢字氏名に通称名漢字を設定し、カナ氏名は未表示にする
                                    ary(i).漢字氏名S = TsushouName
                                    ary(i).カナ氏名S = String.Empty
                                End If

                            Case "船橋市"
                                '20201113 add
                                Dim Riyoukubun As String = GetDBString(rs.Fields("氏名利用区分").Value)
                                ' Code "2" shows the 英字氏名 in the kanji column and keeps the kana
                                ' name. Code "3" replaces both names with the 通称名 pair. Any other
                                ' code keeps the stored names.
                                If Riyoukubun = "2" Then
                                    ary(i).漢字氏名S = GetDBString(rs.Fields("英字氏名").Value)
                                ElseIf Riyoukubun = "3" Then
                                    ary(i).漢字氏名S = GetDBString(rs.Fields("通称名漢字").Value)
                                    ary(i).カナ氏名S = GetDBString(rs.Fields("通称名カナ").Value)
                                End If

                            Case "富士宮市"
                                '20211006 add
                                Dim JuminKubun As String = GetDBString(rs.Fields("住民区分").Value) '住民区分で判断 0は住民なので法録名

                                ' Only non-resident rows (住民区分 other than "0") are changed. A
                                ' non-blank 通称名漢字 chooses the 通称名 pair; otherwise 英字氏名 is shown
                                ' with no kana.
                                If JuminKubun <> 0.ToString Then

                                    Dim HorokumeiFlag As String = GetDBString(rs.Fields("通称名漢字").Value)

                                    If Not String.IsNullOrEmpty(HorokumeiFlag.Trim) Then
                                        '対象が法録名を申請している市民の場合
                                        '法録の場合 給付情報の住民区分は 法外なので
                                        '市民マスタの-種類-で判断
                                        ary(i).漢字氏名S = HorokumeiFlag
                                        ary(i).カナ氏名S = GetDBString(rs.Fields("通称名カナ").Value)
                                    Else
                                        '法録ではない場合、使用する名前情報が出生名
                                        ary(i).漢字氏名S = GetDBString(rs.Fields("英字氏名").Value)
                                        ary(i).カナ氏名S = String.Empty
                                    End If
                                End If

                            Case Else
                                'なにもしない。
                        End Select

                        ' 生年月日D comes from the converted column in the SELECT, not from the raw
                        ' character field.
                        ary(i).生年月日D = GetDBDate(rs.Fields("生年月日D").Value)
                        ary(i).生年月日表記S = GetSearchFormatBD(ary(i).生年月日D)
                        ary(i).性別S = GetDBString(rs.Fields("性別").Value)
                        ary(i).性別表記S = GetDBString(rs.Fields("性別S").Value)
                        ' The 支給番号 is padded with zeros to the length of the row's barcode. For
                        ' example, a barcode of 10 characters and 支給番号 123 give "0000000123".
                        ary(i).支給番号S = GetDBLong(rs.Fields("支給番号").Value).ToString.PadLeft(ary(i).バーコードS.Length, "0"c)
                        rs.MoveNext()
                    Next
                End If
            Catch ex As Exception
                ShowErrorMessageDB("検索中にエラーが発生しました。", ex.Message)
                ret = False
            Finally
                ' rs is always set on this path, because the block only runs after RsSelect
                ' succeeded.
                rs.Close()
                rs = Nothing
            End Try
        End If

        Dim strBarcode As String
        If ret Then
            ' SearchDataExtract returns the barcode of the chosen entry. An empty value means
            ' nothing was chosen, and the search stops without loading.
            strBarcode = Me.SearchDataExtract(ary)
            ret = Not String.IsNullOrEmpty(strBarcode)
            If ret Then
                ret = Me.barcodeSearch(strBarcode)
            End If
        End If


        ' The UI state is restored in the reverse order it was set, whatever the result was.
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
        Return ret

    End Function

    ''' <summary>
    ''' Returns the number of matching rows, or Integer.MinValue after showing a message. The count
    ''' is Long so that it can hold the sentinel before the final CInt; that conversion only ever
    ''' sees 1–100 or the sentinel.
    ''' </summary>
    Private Function keywordSearch_GetDataCount(ByRef strSqlCondition As String) As Integer

        '検索処理
        Dim cnt As Long
        Dim rs As ADODB.Recordset = Nothing

        ' The clause from keywordSearch_GetSqlCondition already starts with FROM, so the count
        ' uses exactly the same joins and filters as the main select.
        Dim strSql As String = "SELECT Count(*)AS[件数]" & strSqlCondition & ";"
        If Not gobjDB.RsSelect(strSql, rs, 60) Then
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
            rs = Nothing
            Return Integer.MinValue
        End If

        Dim ret As Boolean = True

        ' An empty recordset leaves the count at 0, which is then reported as "no matching data".
        cnt = 0L
        Try
            If Not rs.EOF Then
                cnt = GetDBLong(rs.Fields("件数").Value)
            End If
        Catch ex As Exception
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
            cnt = Integer.MinValue
        Finally
            rs.Close()
            rs = Nothing
        End Try

        ' A count that is already the sentinel skips the range check, so the user sees only one
        ' message.
        If cnt <> Integer.MinValue Then
            Dim strMsg As String = Nothing

            ' Exactly 100 rows is accepted. For example, 0 rows gives "no matching data", 150 rows
            ' asks the user to narrow the search, and both return Integer.MinValue.
            If cnt < 1 Then
                strMsg = "該当する情報がありません。"
            ElseIf cnt > 100 Then
                strMsg = "該当する情報が " & 100.ToString & "件以上存在します。" & vbNewLine & "検索条件を確認してください。"
            End If

            If Not String.IsNullOrEmpty(strMsg) Then
                ShowErrorMessageCommon(strMsg, Me.Text)
                cnt = Integer.MinValue
            End If
        End If

        Return CInt(cnt)

    End Function

    ''' <summary>
    ''' Builds " FROM … WHERE …" from the search boxes. It returns Nothing when a barcode is filled
    ''' in, when a number or date cannot be parsed, or when the search terms are too weak. The
    ''' message has already been shown and the bad text box selected.
    ''' </summary>
    Private Function keywordSearch_GetSqlCondition() As String

        Dim strMsg As String
        Dim ctrl As Control
        Dim blnInput As Boolean
        Dim blnInputWords As Boolean
        Dim intInputCount As Integer
        Dim lngNum As Long
        Dim retNum As Boolean
        Dim strIn As String

        'バーコードはここでキャッチ　フォームの検索モード批判式に対応 20201107
        Dim strBarcode As String
        ' A barcode in the box blocks keyword search entirely. The user must clear it before
        ' searching by keyword.
        strBarcode = Me.txtBarcode.Text.Trim()
        If Not String.IsNullOrEmpty(strBarcode) Then
            ShowErrorMessageInput("バーコードを入力した状態での検索は実行できません。")
            Me.txtBarcode.SelectAll()
            Return Nothing
        End If

        ' Base filter: the current system mode's 種別コード, 状態フラグ below 90, and the family-person
        ' condition for the "p." alias.
        Dim strSqlCondition As String = " WHERE d.[種別コード]=" & gSystemMode.ToString
        '名寄せ済を考慮  20160114
        strSqlCondition &= " AND [状態フラグ]<" & 90.ToString
        strSqlCondition &= " AND " & Me.GetSqlWhereFamilyPerson(Long.MinValue, "p.")

        Dim strSqlNameCondition As String = String.Empty
        strMsg = Nothing
        ctrl = Nothing
        blnInput = False
        blnInputWords = False
        intInputCount = 0
        lngNum = Long.MinValue
        retNum = True

        ' Once retNum is False, every later field is skipped. The first field that fails to parse
        ' decides the message and which box gets selected.
        strIn = Me.txtProvideNo.Text.Trim
        If Not String.IsNullOrEmpty(strIn) Then
            blnInput = True
            blnInputWords = True
            retNum = Long.TryParse(strIn, lngNum)
            If retNum Then
                strSqlCondition &= " AND d.[支給番号]=" & lngNum.ToString
            Else
                strMsg = Me.lblH_ProvideNo.Text & "には数字を入力してください。"
                ctrl = Me.txtProvideNo
            End If
        End If

        ' Parsing with Long.TryParse before building SQL means "0012" is sent as 12.
        ' CONVERT(bigint, …) makes the column compare numerically as well.
        If retNum Then
            strIn = Me.txtSendDocNo.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                blnInputWords = True
                retNum = Long.TryParse(strIn, lngNum)
                If retNum Then
                    strSqlCondition &= " AND CONVERT(bigint,d.[送付番号])=" & lngNum.ToString
                Else
                    strMsg = Me.lblH_SendDocNo.Text & "には数字を入力してください。"
                    ctrl = Me.txtSendDocNo
                End If
            End If
        End If

        If retNum Then
            ' Each name character adds to intInputCount. The converted LIKE operand from
            ' GetSQLOutWild is appended as is, and the same value tests the 通称名 column when
            ' IsUseSearchTrivialName is on.
            strIn = Me.txtPersonNameKana.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                intInputCount += strIn.Length
                '要望 20141202
                strIn = Me.GetSQLOutWild(strIn, 0)
                If IsUseSearchTrivialName Then
                    '通称名を検索時にも利用
                    strSqlNameCondition &= " AND(p.[カナ氏名] LIKE " & strIn & " OR p.[通称名カナ] LIKE " & strIn & ")"
                Else
                    strSqlNameCondition &= " AND p.[カナ氏名] LIKE " & strIn
                End If
            End If
        End If

        If retNum Then
            strIn = Me.txtPersonName.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                intInputCount += strIn.Length
                '要望 20141202
                strIn = Me.GetSQLOutWild(strIn, 0)
                If IsUseSearchTrivialName Then
                    '通称名を検索時にも利用
                    strSqlNameCondition &= " AND(p.[漢字氏名] LIKE " & strIn & " OR p.[通称名漢字] LIKE " & strIn & ")"
                Else
                    strSqlNameCondition &= " AND p.[漢字氏名] LIKE " & strIn
                End If
            End If
        End If

        If retNum Then
            ' ActionLostFocus is called on the date box first, so its Text is read after that
            ' call, not as typed.
            Me.txtPersonBD.ActionLostFocus()
            strIn = Me.txtPersonBD.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                ' GetSqlDateTextValue returns an empty string for text that cannot be used as a
                ' date. That becomes the date error message.
                strIn = Me.GetSqlDateTextValue(strIn)
                retNum = Not String.IsNullOrEmpty(strIn)
                If retNum Then
                    ' A year (4 characters) or year-month (6) becomes a LIKE with "_" for the
                    ' missing digits, worth 2 or 4 input points. A full date (8) is an exact match
                    ' and is enough on its own. Other lengths add no condition.
                    Select Case strIn.Length
                        '生年月日検索が四桁の時の検索式を修正 20141202
                        Case 4 '年のみ
                            strSqlNameCondition &= " AND p.[生年月日] LIKE '" & strIn & "____'"
                            intInputCount += 2

                        Case 6 '年月
                            strSqlNameCondition &= " AND p.[生年月日] LIKE '" & strIn & "__'"
                            intInputCount += 4

                        Case 8 '年月日
                            strSqlNameCondition &= " AND p.[生年月日]='" & strIn & "'"
                            blnInputWords = True

                    End Select
                Else
                    strMsg = Me.lblH_PersonBD.Text & "に日付として使用できない値が入力されています。"
                    ctrl = Me.txtPersonBD
                End If
            End If
        End If

        If retNum Then
            strIn = Me.txtPersonNo.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                blnInputWords = True
                retNum = Long.TryParse(strIn, lngNum)
                If retNum Then
                    strSqlNameCondition &= " AND p.[個人番号]=" & lngNum.ToString
                Else
                    strMsg = Me.lblH_PersonNo.Text & "には数字を入力してください。"
                    ctrl = Me.txtPersonNo
                End If
            End If
        End If

        If retNum Then
            strIn = Me.txtAddressCode.Text.Trim
            If Not String.IsNullOrEmpty(strIn) Then
                blnInput = True
                intInputCount += strIn.Length
                ' The address code is counted by its length like the names, but is converted with
                ' the second GetSQLOutWild mode.
                strSqlNameCondition &= " AND p.[現住所住所コード] LIKE " & Me.GetSQLOutWild(strIn, 1)
            End If
        End If

        '無条件では検索しない
        If retNum Then
            ' At least one box must be filled in; the search never runs on the base filter alone.
            retNum = blnInput
            If Not retNum Then
                strMsg = "検索条件を入力してください。"
            End If
        End If

        If retNum Then
            ' 支給番号, 送付番号, 個人番号 and a full birth date each pass by themselves. Otherwise at least 2
            ' points are needed. For example, one kana character fails, two pass, and a birth year
            ' alone (2 points) passes.
            If Not blnInputWords Then
                '検索単語数
                blnInputWords = intInputCount >= 2
            End If
            retNum = blnInputWords

            If Not retNum Then
                strMsg = "検索条件が少なすぎます。"
            End If
        End If

        Dim strSqlFrom As String = Nothing
        If Not retNum Then
            If Not String.IsNullOrEmpty(strMsg) Then
                Me.ShowErrorMessageInput(strMsg)
            End If
            ' ctrl is only ever set to one of the search text boxes, so the cast to TextBox holds.
            If ctrl IsNot Nothing Then
                CType(ctrl, TextBox).SelectAll()
            End If
        Else
            ' The opening parenthesis pairs with the one closing each JOIN below, which groups the
            ' first join before the gender lookup.
            strSqlFrom = " FROM (" & Me.TableAccept("定額給付情報") & " d"
            ' With no person condition, each benefit record joins only to its representative
            ' (代表者番号), giving one row per record. With person conditions, it joins every member of
            ' the household, so a record appears once for each matching member.
            If String.IsNullOrEmpty(strSqlNameCondition) Then
                strSqlFrom &= " LEFT JOIN " & Me.TableRecipient("個人情報") & " p ON d.[世帯コード]=p.[世帯コード] AND d.[代表者番号]=p.[個人番号])"
            Else
                strSqlFrom &= " INNER JOIN " & Me.TableRecipient("個人情報") & " p ON d.[世帯コード]=p.[世帯コード])"
            End If
            ' The gender lookup is a LEFT JOIN, so a person with no matching 性別 key is still
            ' listed, with an empty 性別S.
            strSqlFrom &= " LEFT JOIN " & Me.TableAccept("v項目名_性別") & " v1 ON p.[性別]=v1.[キー１]"
            strSqlFrom &= strSqlCondition & strSqlNameCondition
        End If


        Return strSqlFrom
    End Function

    ''' <summary>
    ''' Builds the ORDER BY by looking for column names in the clause text. Keys are added in front
    ''' in this order: 支給番号, 送付番号, 個人番号, 現住所住所コード, then the name and date keys.
    ''' </summary>
    Private Function keywordSearch_GetSqlOrder(ByRef strCondition As String) As String

        Dim ret As String = Nothing

        ' The clause always starts with " FROM", so a real match can never be at index 0. A test
        ' of "> 0" is therefore enough to tell whether the column appears.
        If strCondition.IndexOf("[カナ氏名]") > 0 Then
            ret = "p.[カナ氏名]ASC,p.[漢字氏名]ASC,p.[生年月日]ASC"
        ElseIf strCondition.IndexOf("[漢字氏名]") > 0 Then
            ret = "p.[漢字氏名]ASC,p.[カナ氏名]ASC,p.[生年月日]ASC"
        ElseIf strCondition.IndexOf("[生年月日]") > 0 Then
            ret = "p.[生年月日]ASC,p.[カナ氏名]ASC,p.[漢字氏名]ASC"
        Else
            ret = "p.[生年月日]ASC,p.[漢字氏名]ASC,p.[カナ氏名]ASC"
        End If

        ' For example, searching by kana and address code gives
        ' "p.[現住所住所コード]ASC,p.[カナ氏名]ASC,p.[漢字氏名]ASC,p.[生年月日]ASC,p.[個人番号]ASC".
        If strCondition.IndexOf("[現住所住所コード]") > 0 Then
            ret = "p.[現住所住所コード]ASC," & ret
        End If

        If strCondition.IndexOf("[個人番号]") > 0 Then
            ret = "p.[個人番号]ASC," & ret
        Else
            ret &= ",p.[個人番号]ASC"
        End If

        If strCondition.IndexOf("[送付番号]") > 0 Then
            ret = "d.[送付番号]ASC," & ret
        End If

        If strCondition.IndexOf("[支給番号]") > 0 Then
            ret = "d.[支給番号]ASC," & ret
        End If

        ' The string starts with a space so that it can be appended straight after the WHERE
        ' conditions.
        ret = " ORDER BY " & ret

        Return ret
    End Function

#End Region

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Long.MinValue in m世帯コードL means no household is loaded. Any other value makes this property
    ''' True.
    ''' </summary>
    Private ReadOnly Property isUsableDelete() As Boolean
        Get
            Return Me.m世帯コードL <> Long.MinValue
        End Get
    End Property
#End Region

#Region "共通処理"

#Region "編集"
    ''' <summary>
    ''' Moves the representative (m代表者個人番号L) to index 0 in every per-member array. Earlier members
    ''' shift down one place and keep their order. For example, [A,B,R,C] becomes [R,A,B,C].
    ''' </summary>
    Private Sub setPersonDataOrder()
        ' Nothing is done when there is only one member or none, or when the representative is
        ' already first. If the representative is not found, the arrays are left as they are.
        If Me.m個人番号L.Length < 2 Then
            Exit Sub
        End If
        If Me.m個人番号L(0) = Me.m代表者個人番号L Then
            Exit Sub
        End If

        For idx As Integer = 1 To Me.m個人番号L.Length - 1
            If Me.m個人番号L(idx) = Me.m代表者個人番号L Then
                Dim idx2 As Integer
                Dim lng個人番号L As Long
                Dim int個人国籍区分I As Integer
                Dim str漢字氏名S As String
                Dim strカナ氏名S As String
                Dim str性別S As String
                Dim dat生年月日D As Date
                Dim int年齢I As Integer
                Dim str続柄コードS As String
                Dim str続柄名S As String
                Dim str現住所住所コードS As String
                Dim str現住所郵便番号S As String
                Dim str現住所0S As String
                Dim str現住所1S As String
                Dim str電話番号S As String
                Dim str住民日S As String
                Dim str住民区分S As String
                Dim str消除日S As String
                Dim str消除事由コードS As String
                Dim str消除事由S As String
                Dim str異動先住所0S As String
                Dim str異動先住所1S As String
                Dim int給付額I As Integer
                Dim b給付辞退B As Boolean
                Dim b個人不支給B As Boolean
                Dim enum施設入所 As HomeFlag
                Dim enumDV As DVFlag
                Dim alst加算対象項目 As ArrayList
                Dim b返金対象B As Boolean
                Dim bそのB As Boolean

                ' The representative's values are saved from every parallel array before the shift
                ' overwrites slot idx. A new per-member array must be added to this save, to the
                ' shift loop and to the restore, or the rows fall out of step.
                lng個人番号L = Me.m個人番号L(idx) : int個人国籍区分I = Me.m個人国籍区分I(idx)

                str漢字氏名S = Me.m漢字氏名S(idx) : strカナ氏名S = Me.mカナ氏名S(idx) : str性別S = Me.m性別S(idx)
                dat生年月日D = Me.m生年月日D(idx) : int年齢I = Me.m年齢I(idx)
                str続柄コードS = Me.m続柄コードS(idx) : str続柄名S = Me.m続柄名S(idx) : str現住所住所コードS = Me.m現住所住所コードS(idx) : str現住所郵便番号S = Me.m現住所郵便番号S(idx)
                str現住所0S = Me.m現住所0S(idx) : str現住所1S = Me.m現住所1S(idx)
                str電話番号S = Me.m電話番号S(idx)
                str住民日S = Me.m住民日S(idx) : str住民区分S = Me.m住民区分S(idx) : str消除日S = Me.m消除日S(idx) : str消除事由コードS = Me.m消除事由コードS(idx) : str消除事由S = Me.m消除事由S(idx)
                str異動先住所0S = Me.m異動先住所0S(idx) : str異動先住所1S = Me.m異動先住所1S(idx)


                int給付額I = Me.m給付額I(idx) : b給付辞退B = Me.m給付辞退B(idx) : b個人不支給B = Me.m個人不支給B(idx)
                enum施設入所 = Me.m施設入所(idx)
                enumDV = Me.mDV(idx)
                alst加算対象項目 = Me.m加算対象項目(idx)
                b返金対象B = Me.m返金対象B(idx)
                bそのB = Me.mその他申請B(idx)


                ' The loop copies from the back, from idx-1 down to 0, so each slot is read before
                ' it is overwritten.
                For idx2 = idx - 1 To 0 Step -1
                    Me.m個人番号L(idx2 + 1) = Me.m個人番号L(idx2) : Me.m個人国籍区分I(idx2 + 1) = Me.m個人国籍区分I(idx2)
                    Me.m漢字氏名S(idx2 + 1) = Me.m漢字氏名S(idx2) : Me.mカナ氏名S(idx2 + 1) = Me.mカナ氏名S(idx2) : Me.m性別S(idx2 + 1) = Me.m性別S(idx2)
                    Me.m生年月日D(idx2 + 1) = Me.m生年月日D(idx2) : Me.m年齢I(idx2 + 1) = Me.m年齢I(idx2)
                    Me.m続柄コードS(idx2 + 1) = Me.m続柄コードS(idx2) : Me.m続柄名S(idx2 + 1) = Me.m続柄名S(idx2) : Me.m現住所住所コードS(idx2 + 1) = Me.m現住所住所コードS(idx2) : Me.m現住所郵便番号S(idx2 + 1) = Me.m現住所郵便番号S(idx2)
                    Me.m現住所0S(idx2 + 1) = Me.m現住所0S(idx2) : Me.m現住所1S(idx2 + 1) = Me.m現住所1S(idx2)
                    Me.m電話番号S(idx2 + 1) = Me.m電話番号S(idx2)
                    Me.m住民日S(idx2 + 1) = Me.m住民日S(idx2) : Me.m住民区分S(idx2 + 1) = Me.m住民区分S(idx2) : Me.m消除日S(idx2 + 1) = Me.m消除日S(idx2) : Me.m消除事由コードS(idx2 + 1) = Me.m消除事由コードS(idx2) : Me.m消除事由S(idx2 + 1) = Me.m消除事由S(idx2)
                    Me.m異動先住所0S(idx2 + 1) = Me.m異動先住所0S(idx2) : Me.m異動先住所1S(idx2 + 1) = Me.m異動先住所1S(idx2)
                    Me.m給付額I(idx2 + 1) = Me.m給付額I(idx2) : Me.m給付辞退B(idx2 + 1) = Me.m給付辞退B(idx2) : Me.m個人不支給B(idx2 + 1) = Me.m個人不支給B(idx2)
                    Me.m施設入所(idx2 + 1) = Me.m施設入所(idx2)
                    Me.mDV(idx2 + 1) = Me.mDV(idx2)
                    Me.m加算対象項目(idx2 + 1) = Me.m加算対象項目(idx2)
                    Me.m返金対象B(idx2 + 1) = Me.m返金対象B(idx2)
                    Me.mその他申請B(idx2 + 1) = Me.mその他申請B(idx2)
                Next

                ' The saved values go into slot 0, completing the rotation of positions 0 to idx.
                Me.m個人番号L(0) = lng個人番号L : Me.m個人国籍区分I(0) = int個人国籍区分I
                Me.m漢字氏名S(0) = str漢字氏名S : Me.mカナ氏名S(0) = strカナ氏名S : Me.m性別S(0) = str性別S

                Me.m生年月日D(0) = dat生年月日D : Me.m年齢I(0) = int年齢I
                Me.m続柄コードS(0) = str続柄コードS : Me.m続柄名S(0) = str続柄名S : Me.m現住所住所コードS(0) = str現住所住所コードS : Me.m現住所郵便番号S(0) = str現住所郵便番号S
                Me.m現住所0S(0) = str現住所0S : Me.m現住所1S(0) = str現住所1S
                Me.m電話番号S(0) = str電話番号S
                Me.m住民日S(0) = str住民日S : Me.m住民区分S(0) = str住民区分S : Me.m消除日S(0) = str消除日S : Me.m消除事由コードS(0) = str消除事由コードS : Me.m消除事由S(0) = str消除事由S
                Me.m異動先住所0S(0) = str異動先住所0S : Me.m異動先住所1S(0) = str異動先住所1S
                Me.m給付額I(0) = int給付額I : Me.m給付辞退B(0) = b給付辞退B : Me.m個人不支給B(0) = b個人不支給B

                Me.m施設入所(0) = enum施設入所
                Me.mDV(0) = enumDV
                Me.m加算対象項目(0) = alst加算対象項目
                Me.m返金対象B(0) = b返金対象B
                Me.mその他申請B(0) = bそのB

                Exit For
            End If
        Next idx
    End Sub
#End Region

    ''' <summary>
    ''' Fills the screen from the loaded m… fields: barcode, numbers, one grid row per member up to
    ''' m世帯人数I, then the details of member 0.
    ''' </summary>
    Private Sub showData()
        Me.clearControl()

        ' The form state is set to Setting before the controls are filled.
        Me.mFormState = FormState.Setting

        Me.txtBarcode.Text = Me.mバーコードS '        現在のバーコードを表示
        ' A 送付番号 of 0 or less is shown as an empty box instead of a number.
        Me.txtProvideNo.Text = Me.m支給番号L.ToString

        '送付番号を表示　20160205
        Me.txtSendDocNo.Text = If(Me.m送付番号L > 0L, Me.m送付番号L.ToString, "")

        Me.dgvFamilyInfo.Rows.Clear()
        ' The grid gets one row per member and is cleared first, so rows from a previous household
        ' never remain.
        Me.dgvFamilyInfo.RowCount = Me.m世帯人数I

        For i As Integer = 0 To Me.m世帯人数I - 1
            Dim blnShow As Boolean = True
            ' For a member with a DV flag, the name, kana and birth-date cells are left empty
            ' unless IsShowPersonDataDV allows them.
            If Me.mDV(i) <> DVFlag.None Then
                blnShow = Me.IsShowPersonDataDV
            End If

            Dim intIdx As Integer = i
            Me.dgvFamilyInfo.Rows(intIdx).Tag = True
            ' The handler is the shared method of frm個別受付, attached to each new row's cell
            ' collection.
            AddHandler Me.dgvFamilyInfo.Rows(intIdx).Cells.CollectionChanged, AddressOf frm個別受付.familyInfoCells_CollectionChanged

            Dim str As String = String.Empty
            If Me.mDV(i) <> DVFlag.None Then
                str = [Enum].GetName(GetType(DVFlag), Me.mDV(i))
            End If

            ' Column 0 shows the DV flag's enum name, or an empty string when the flag is None.
            Me.dgvFamilyInfo(0, intIdx) = Me.CreateCellTextBox(str)

            If blnShow Then
                Me.dgvFamilyInfo(1, intIdx) = Me.CreateCellTextBox(Me.m漢字氏名S(i))
                Me.dgvFamilyInfo(9, intIdx) = Me.CreateCellTextBox(Me.mカナ氏名S(i))

                Me.dgvFamilyInfo(5, intIdx) = Me.CreateCellTextBox(Me.GetSearchFormatBD(Me.m生年月日D(i)))
            End If

            ' A negative age is not shown.
            If Me.m年齢I(i) >= 0 Then
                Me.dgvFamilyInfo(4, intIdx) = Me.CreateCellTextBox(Me.m年齢I(i).ToString)
            End If

            Me.dgvFamilyInfo(2, intIdx) = Me.CreateCellTextBox(Me.m続柄名S(i))
            Me.dgvFamilyInfo(3, intIdx) = Me.CreateCellTextBox(Me.m性別S(i))
            Me.dgvFamilyInfo(8, intIdx) = Me.CreateCellTextBox(Me.m消除事由S(i))

            '20170810 現住所郵便番号S(i)による区分表示から住民区分利用による区分表示に変更

            Dim intNum As Integer = 0


            ' A blank 住民区分 is treated as 0. Text that is not a number, or a number with no
            ' PersonClassificationKind name, is shown as 1. For example, "3" with no enum name
            ' shows kind 1.
            If String.IsNullOrEmpty(Me.m住民区分S(i)) Then

                intNum = 0

            ElseIf Not Integer.TryParse(Me.m住民区分S(i), intNum) Then

                intNum = 1

            ElseIf String.IsNullOrEmpty([Enum].GetName(GetType(PersonClassificationKind), intNum)) Then

                intNum = 1

            End If

            ' Kind 0 gets the first classification colour; every other kind gets the second.
            Select Case intNum


                Case 0 '住民
                    Me.dgvFamilyInfo(10, intIdx) = Me.CreateCellTextBox([Enum].GetName(GetType(PersonClassificationKind), intNum), Me.COLOR_CLASSIFICATION(0))

                Case Else
                    Me.dgvFamilyInfo(10, intIdx) = Me.CreateCellTextBox([Enum].GetName(GetType(PersonClassificationKind), intNum), Me.COLOR_CLASSIFICATION(1))

            End Select

            ' Column 7 pads the 個人番号 to 10 digits, so 12345 is shown as "0000012345".
            Me.dgvFamilyInfo(6, intIdx) = Me.CreateCellTextBox(Me.GetAmountMoneyText(Me.m給付額I(i), Me.m給付辞退B(i), Me.m個人不支給B(i)))
            '修正時データエラー箇所 取得住民データで0Padがされていたため変更　20151007
            Me.dgvFamilyInfo(7, intIdx) = Me.CreateCellTextBox(Me.m個人番号L(i).ToString.PadLeft(10, "0"c))
            ' The combo box lists this member's 加算対象項目 entries, which are read as
            ' ComboItemAttribute values.
            Dim itemsString() As ComboItemString = New ComboItemString(Me.m加算対象項目(i).Count - 1) {}
            For j As Integer = 0 To Me.m加算対象項目(i).Count - 1
                Dim ciaItem As ComboItemAttribute = CType(Me.m加算対象項目(i)(j), ComboItemAttribute)
                itemsString(j) = New ComboItemString(ciaItem.Display, ciaItem.Code)
            Next

            Me.dgvFamilyInfo(11, intIdx) = Me.CreateCellComboBox(itemsString)
            ' Only the combo box cell can be edited; every text cell in the row is read-only.
            For j As Integer = 0 To Me.dgvFamilyInfo.ColumnCount - 1
                Me.dgvFamilyInfo(j, intIdx).ReadOnly = TypeOf Me.dgvFamilyInfo(j, intIdx) IsNot DataGridViewComboBoxCell
            Next

            ' A row is drawn in red when its amount is 0 or less, or when the benefit was declined
            ' or marked as not paid to that person.
            If Me.m給付額I(i) <= 0 OrElse Me.m給付辞退B(i) OrElse Me.m個人不支給B(i) Then
                Me.dgvFamilyInfo.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                Me.dgvFamilyInfo.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Red
            Else
                Me.dgvFamilyInfo.Rows(i).DefaultCellStyle.ForeColor = Color.Black
                Me.dgvFamilyInfo.Rows(i).DefaultCellStyle.SelectionForeColor = Color.Black
            End If
        Next

        If Me.m世帯人数I > 0 Then
            Me.dgvFamilyInfo.Rows(0).Selected = True
            Me.dgvFamilyInfo.FirstDisplayedScrollingRowIndex = 0
            Me.dgvFamilyInfo.FirstDisplayedScrollingColumnIndex = 0
        End If

        Me.dgvFamilyInfo.Refresh()

        If Me.m世帯人数I > 0 Then
            Me.showPersonData(0)
        End If
    End Sub

#End Region

#Region "初期処理"

#End Region

End Class
