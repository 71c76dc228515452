''' <summary>
''' Prints refund request letters for one benefit type, one letter per household. On load the form
''' reads the benefit categories, the report font name and the municipality fields, and it disables
''' printing if either the categories or the municipality read fails. Print checks the inputs, then
''' runs GetPrintData, MakePrintData, SetPrintData, ExecProc and SetSentDate in that order. Each
''' step reads the module arrays that the step before it filled. When pバーコード is set, the form works
''' in reissue mode: the period and filter checks are skipped and only that one barcode is selected.
''' </summary>
Public Class frm返金依頼書
    Inherits EturanKanri.frm受付系画面ベース

    '*************************************
    ' モジュール変数定義
    '*************************************
#Region " モジュール変数  "
    ''' <summary>
    ''' A non-empty value puts the form in reissue mode. Load shows pnlRePrint, Print skips the
    ''' period and filter checks, and GetPrintData selects only this barcode. FormClosing clears it.
    ''' </summary>
    Public pバーコード As String = ""
    ''' <summary>
    ''' Read only in reissue mode. "1" checks chk2_2 alone and any other value checks chk2_1 alone,
    ''' and those boxes then filter the personal-information query.
    ''' </summary>
    Public p国籍区分 As String = ""
    Public p支給番号 As String = ""

    ''' <summary>
    ''' GetPrintData clears this, and データ抽出 fills it with the database error text when a query
    ''' fails. Print uses it to choose between a plain data message and a detailed exception
    ''' message.
    ''' </summary>
    Protected mstrエラー内容 As String

    ''' <summary>
    ''' Shared by the queries made through データ抽出. Each reader loops it to EOF before the next query
    ''' replaces it.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
#End Region
    '*************************************
    ' 列挙、定数、構造体
    '*************************************
#Region " 列挙、定数、構造体定義  "
    Private Const cTitle As String = "返金依頼書印刷"

    ''' <summary>
    ''' Taken from GetDate() on each municipality row during load, so the value from the last row
    ''' read is the one kept.
    ''' </summary>
    Private dServerNow As Date
    ''' <summary>
    ''' Path without extension of the working Access file that SetPrintData chooses and recreates.
    ''' Print appends ".mdb" to it and passes it to ExecProc.
    ''' </summary>
    Private wMDB As String = ""
    ''' <summary>
    ''' Set to "1" by the preview button and "0" by the print button, then written as Set1 in the 設定
    ''' table.
    ''' </summary>
    Private dPMode As String                    'アクセス帳票区分
    ''' <summary>
    ''' Message shown when a read fails or finds no rows.
    ''' </summary>
    Private ErrorMSG As String
    ''' <summary>
    ''' Filled by 続柄コード情報取得 with the キー１ values whose 属性２ is '2', in key order.
    ''' </summary>
    Private d続柄コード() As String
    ''' <summary>
    ''' Parsed from txt発送日 in Print. MakePrintData prints it on every letter, and SetSentDate stores
    ''' it in the database.
    ''' </summary>
    Private d発送日 As Date
    ''' <summary>
    ''' The period bounds are parsed only when there is no reissue barcode. GetPrintData then uses
    ''' them as an inclusive range on 返金依頼書発送日.
    ''' </summary>
    Private d開始日 As Date
    Private d終了日 As Date
    ''' <summary>
    ''' One element per household letter. MakePrintData rebuilds it, and SetPrintData writes it out.
    ''' </summary>
    Private dPrintData() As PRINT_DATA
    ''' <summary>
    ''' Benefit records selected by GetPrintData, holding at most 1000 rows. Index ii here matches
    ''' index ii of dPrintData.
    ''' </summary>
    Private dKyuufuData() As KYUUFU_DATA
    ''' <summary>
    ''' Personal rows for every household selected, across all households, appended by 個人情報抽出データ保存.
    ''' </summary>
    Private dKojinData() As KOJIN_DATA
    Private dJititaiData As JITITAI_DATA
    ''' <summary>
    ''' Lookup from refund reason code to display text, used to fill 不備理由内容.
    ''' </summary>
    Private dFubiData() As FUBI_DATA
    ''' <summary>
    ''' Benefit categories in キー１ order. MakePrintData uses a person's 給付額区分 directly as the array
    ''' position.
    ''' </summary>
    Private 給付金区分Info() As mdlメイン.s給付金区分

    ''' <summary>
    ''' One benefit record. 世帯コード links it to the personal rows, 代表者番号 picks the person the letter
    ''' is addressed to, and 不備理由 holds the record's 返金理由 code.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
        Dim 世帯コード As Long
        Dim 代表者番号 As Long
        Dim バーコード As String
        Dim 申請者番号 As Long
        Dim 支給番号 As Long '2014/5/7 Ⅴ5-3-2 ※仕様変更
        Dim 不備理由 As Integer
    End Structure

    ''' <summary>
    ''' One resident row. 市内外 is 1 when the address came from the 送付先 or 異動先 columns and 0 when it
    ''' came from the current address; only 0 gets a customer barcode.
    ''' </summary>
    Private Structure KOJIN_DATA
        Dim 個人番号 As Long
        Dim 世帯コード As Long
        Dim 氏名 As String
        Dim 生年月日 As String
        Dim 年齢 As String
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所１ As String
        Dim 住所２ As String
        Dim 給付額区分 As Integer
        Dim 返金フラグ As String
        Dim 市内外 As Integer
    End Structure

    ''' <summary>
    ''' Municipality strings loaded from keys 1 to 6 of the municipality view at form load. Every
    ''' letter gets the same values.
    ''' </summary>
    Private Structure JITITAI_DATA
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String

    End Structure

    ''' <summary>
    ''' One printed letter. The per-person arrays have 15 slots (0 to 14), which become the numbered
    ''' columns 1 to 15 of the 申請書 table.
    ''' </summary>
    Private Structure PRINT_DATA
        Dim バーコード As String
        Dim 照会番号 As String
        Dim カスタマーバーコード As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所1 As String
        Dim 住所2 As String
        Dim 住所3 As String
        Dim 住所4 As String
        Dim 送付氏名1 As String
        Dim 送付氏名2 As String
        Dim 送付氏名3 As String
        Dim 給付額計 As String
        Dim 基準額計 As String
        Dim 加算額計 As String
        Dim 給付対象数 As String
        Dim 発送日 As String
        Dim 氏名() As String
        Dim 続柄() As String
        Dim 生年月日() As String
        Dim 給付額() As String
        Dim 年齢() As String
        Dim 給付対象() As String
        Dim 世帯コード As Long
        Dim 送付日 As Date
        Dim 不備理由内容 As String
        Dim cb住所1 As String
        Dim 国籍区分 As Integer
    End Structure

    ''' <summary>
    ''' Maps a refund reason code to its text, loaded from v項目名_返金理由.
    ''' </summary>
    Private Structure FUBI_DATA
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 不備理由内容 As String
    End Structure

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Prefixes the database name from the ini settings with ".dbo.", so appending a table name
    ''' gives a three-part name such as "&lt;db&gt;.dbo.個人情報".
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as the recipient database property, but for the reception database that
    ''' SetSentDate updates.
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property
#End Region


#Region "イベントハンドラー"

    ''' <summary>
    ''' One handler serves all three calendar buttons. It matches the sender's name to choose the
    ''' target text box, preselects the date already typed there if it parses, and writes the chosen
    ''' date back in Japanese era format.
    ''' </summary>
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, _
                                                                           cmdカレンダー終了.Click, _
                                                                           cmdカレンダー発送日.Click
        'カレンダー起動.vb参照！！
        Dim myCal As New frmカレンダー
        Dim txt日付 As TextBox
        Dim d日付 As DateTime
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            txt日付 = txt日付開始
        ElseIf CType(sender, Button).Name = cmdカレンダー終了.Name Then
            txt日付 = txt日付終了
        Else
            txt日付 = txt発送日
        End If
        With myCal
            '選択日付が指定されている場合にセット。
            If C日付.TryParse(txt日付.Text, d日付) Then .選択日付 = d日付
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt日付.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        myCal.Dispose()
    End Sub
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Checks the inputs, builds the data, writes the Access file, runs the report and then stamps
    ''' the dispatch date. Any failed check shows a message and stops before anything is written.
    ''' </summary>
    Private Sub Print()
        Dim bln主表示条件設定 As Boolean = False
        Dim bln副表示条件設定 As Boolean = False

        '発送日チェック
        If txt発送日.Text.Trim = "" Then
            ShowErrorMessageCommon("発送日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' TryParse stores the result in d発送日, which MakePrintData and SetSentDate read later.
        If C日付.TryParse(txt発送日.Text, d発送日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        '期間チェック
        If pバーコード = "" Then
            '2015/4/11 バーコード 再発行対応　START
            With Me
                '2015/4/11 バーコード 再発行対応　END
                '日付チェック
                If .txt日付開始.Text.Trim = "" Then
                    ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If .txt日付終了.Text.Trim = "" Then
                    ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                If C日付.TryParse(.txt日付開始.Text, d開始日) = False Then
                    ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                If C日付.TryParse(.txt日付終了.Text, d終了日) = False Then
                    ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' An equal start and end date passes; only a start later than the end is rejected.
                If d開始日 > d終了日 Then
                    ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                'チェック(受付状況（主表示条件）)
                If .chk1_4.Checked = True Then bln主表示条件設定 = True
                If .chk1_5.Checked = True Then bln主表示条件設定 = True

                ' GetPrintData needs at least one status condition and at least one nationality
                ' condition to build its grouped WHERE clause.
                If bln主表示条件設定 = False Then
                    ShowErrorMessageCommon("出力対象（受付状況）が選択されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                'チェック(支給内容（副表示条件）)
                If .chk2_1.Checked = True Then bln副表示条件設定 = True
                If .chk2_2.Checked = True Then bln副表示条件設定 = True

                If bln副表示条件設定 = False Then
                    ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End With

        Else
            ' In reissue mode the nationality boxes are set from the caller's value instead of
            ' being checked, because GetPrintData's personal query reads them.
            If p国籍区分 = "1" Then
                chk2_1.Checked = False
                chk2_2.Checked = True
            Else
                chk2_1.Checked = True
                chk2_2.Checked = False

            End If
        End If
        '印刷データ取得
        '印刷メソッドを直接呼ぶボタンが存在するため
        If GetPrintData() = False Then
            If String.IsNullOrEmpty(mstrエラー内容) = True Then 'データの内容に問題がある時にセットする
                ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            Else
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        '印刷データセット
        MakePrintData()
        '給付金印刷テーブルに書き込む
        bln主表示条件設定 = SetPrintData(dPMode, "返金依頼書")
        If bln主表示条件設定 = False Then Exit Sub

        ' November 10, 2015 Unicode版へ Ⅳ-5-3-1 START
        mdlACPrin.ExecProc(wMDB & ".mdb", cTitle)
        ' November 10, 2015 Unicode版へ Ⅳ-5-3-1 END

        SetSentDate()

    End Sub

    ''' <summary>
    ''' Reads three result sets in order: refund reason texts, then benefit records, then personal
    ''' rows for those records' households. The third query is built from the second one's results,
    ''' so the order cannot change. It returns False with ErrorMSG set when no benefit record or no
    ''' personal row is found.
    ''' </summary>
    Private Function GetPrintData() As Boolean
        Dim wRet As Boolean = False
        Dim i As Integer
        Dim ii As Long
        Dim wFubi理由 As String = ""
        Dim ステータス As String = ""
        Dim 状態フラグWHERE As String = ""
        Dim KokumoWhere As String = ""
        Dim KokuHiWhere As String = ""
        mstrエラー内容 = String.Empty

        '**不備理由内容データを取得
        '不備理由コードは不備の種類の数だけ存在する
        '不備コードの内容を取得する事が目的である
        wFubi理由 = ""
        wFubi理由 = wFubi理由 & "SELECT キー1, 翻訳1 FROM v項目名_返金理由 "
        wFubi理由 = wFubi理由 & "ORDER BY キー1"

        wRet = データ抽出(wFubi理由, mobjRecordSet)

        ' ReDim to -1 gives an empty array whose UBound is -1, so each loop can append at UBound +
        ' 1 starting from 0.
        i = -1
        ReDim dFubiData(i)

        If wRet = True Then
            'レコードが確定する前に処理を行うと落ちる事があるため
            'このように一度レコードセットに格納する
            With mobjRecordSet
                Do Until .EOF
                    i = UBound(dFubiData) + 1
                    ReDim Preserve dFubiData(i)
                    ' A null reason code becomes 0.
                    dFubiData(i).不備理由 = IIf(IsDBNull(.Fields("キー1").Value), 0, .Fields("キー1").Value)
                    dFubiData(i).不備理由内容 = IIf(IsDBNull(.Fields("翻訳1").Value), 0, .Fields("翻訳1").Value)
                    .MoveNext()
                Loop
                mobjRecordSet = Nothing
            End With
        End If

        ' Normal mode filters by the status and nationality checkboxes. Reissue mode selects only
        ' the given barcode.
        If pバーコード = "" Then

            '給付情報の抽出
            wFubi理由 = ""
            wFubi理由 = wFubi理由 & "SELECT *"
            wFubi理由 = wFubi理由 & " FROM "
            wFubi理由 = wFubi理由 & gobjDBRelate.TableAccept("定額給付情報")
            wFubi理由 = wFubi理由 & " WHERE ("
            ' gSystemMode limits the rows to the benefit type the program is running for.
            wFubi理由 = wFubi理由 & " (種別コード = " & gSystemMode & ") "
            wFubi理由 = wFubi理由 & " AND ("

            '発送済み分の同封書類一覧の条件設定
            '主表示条件
            If Me.chk1_4.Checked = True Then
                状態フラグWHERE = " (状態フラグ = 10"
                '2015/4/12 検索対象に、返金依頼書印刷日の条件を追加 START
                状態フラグWHERE = 状態フラグWHERE & " AND 返金依頼書発送日 IS NULL )"
                '2015/4/12 検索対象に、返金依頼書印刷日の条件を追加 END
                wFubi理由 = wFubi理由 & 状態フラグWHERE
            End If

            ' chk1_5 selects statuses 10, 16 and 17 whose send date falls in the inclusive period.
            ' It is joined to the chk1_4 condition with OR, so with both boxes checked a record
            ' matching either one is selected.
            If Me.chk1_5.Checked = True Then
                If 状態フラグWHERE <> "" Then
                    wFubi理由 = wFubi理由 & " OR "
                End If

                ステータス = " (状態フラグ IN (10,16,17)"
                ステータス = ステータス & " AND 返金依頼書発送日 >= " & CDB.To日付型(d開始日) & ""
                ステータス = ステータス & " AND 返金依頼書発送日 <= " & CDB.To日付型(d終了日) & ")"
                wFubi理由 = wFubi理由 & ステータス
            End If

            ' Closes the status group and opens the nationality group. With both status boxes and
            ' chk2_1 checked, the WHERE reads: ( (種別コード = m)  AND ( (…IS NULL ) OR (…) ) AND (
            ' (国籍区分 = 0) ))
            If 状態フラグWHERE <> "" Or ステータス <> "" Then
                wFubi理由 = wFubi理由 & ") AND ("

            End If


            '副表示条件
            If chk2_1.Checked = True Then
                KokumoWhere = " (国籍区分 = 0) "
                wFubi理由 = wFubi理由 & KokumoWhere
            End If

            If chk2_2.Checked = True Then
                If KokumoWhere <> "" Then
                    wFubi理由 = wFubi理由 & " OR "
                End If
                KokuHiWhere = " (国籍区分 = 1) "
                wFubi理由 = wFubi理由 & KokuHiWhere
            End If

            ' Closes the nationality group and the outer parenthesis opened after WHERE.
            wFubi理由 = wFubi理由 & "))"

            wFubi理由 = wFubi理由 & " ORDER BY 支給番号"

        Else
            wFubi理由 = ""
            wFubi理由 = wFubi理由 & "SELECT *"
            wFubi理由 = wFubi理由 & " FROM "
            wFubi理由 = wFubi理由 & gobjDBRelate.TableAccept("定額給付情報")
            wFubi理由 = wFubi理由 & " WHERE ("
            wFubi理由 = wFubi理由 & " (種別コード = " & gSystemMode & ") "
            ' Single quotes in the barcode are doubled, so the value cannot end the SQL string
            ' literal.
            wFubi理由 = wFubi理由 & " AND (バーコード ='" & Replace(pバーコード, "'", "''") & "')"
            wFubi理由 = wFubi理由 & " AND (状態フラグ IN (10,16,17)))"
        End If

        i = -1
        ReDim dKyuufuData(i)
        ' Uses a 1800-second command timeout instead of データ抽出's default of 30.
        wRet = データ抽出(wFubi理由, mobjRecordSet, 1800)

        If wRet = True Then
            With mobjRecordSet
                Do Until .EOF
                    i = UBound(dKyuufuData) + 1
                    ' The cap is checked before the row is stored, so the array stops growing once
                    ' it holds 1000 rows.
                    If i >= 1000 Then
                        ShowInformationMessage("印刷対象世帯数が1000件を越えました。" & vbNewLine & _
                                               "該当世帯の最初の1000件分を出力します。", cTitle)
                        Exit Do
                    End If


                    ReDim Preserve dKyuufuData(i)

                    ' Each null numeric column becomes 0, and a null barcode goes through
                    ' NullToSpace.
                    dKyuufuData(i).種別コード = IIf(IsDBNull(.Fields("種別コード").Value), 0, .Fields("種別コード").Value)
                    dKyuufuData(i).国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)
                    dKyuufuData(i).世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                    dKyuufuData(i).代表者番号 = IIf(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)
                    dKyuufuData(i).バーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString
                    dKyuufuData(i).申請者番号 = IIf(IsDBNull(.Fields("申請者番号").Value), 0, .Fields("申請者番号").Value)
                    '2014/5/7 Ⅴ5-3-2 ※仕様変更
                    dKyuufuData(i).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                    ' The record's 返金理由 column is kept as 不備理由 and later matched against
                    ' dFubiData.
                    dKyuufuData(i).不備理由 = IIf(IsDBNull(.Fields("返金理由").Value), 0, .Fields("返金理由").Value)
                    .MoveNext()

                Loop
            End With

        End If

        ' i stays -1 when the query fails or returns no rows, and either case ends the method.
        If wRet = False Or i = -1 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            wRet = False
            Return wRet
        End If

        '個人情報の抽出

        '副表示条件
        KokumoWhere = ""
        KokuHiWhere = ""

        wFubi理由 = ""
        ' Adds two computed columns: BD, the birth date in Japanese era form, and 年齢, the age
        ' computed from the client's current date passed as yyyyMMdd.
        wFubi理由 = wFubi理由 & "SELECT *, dbo.ASFN_日付変換(生年月日,'gggyy年MM月dd日',0) as BD, "
        wFubi理由 = wFubi理由 & "dbo.ASFN_年齢('" & Format(Date.Now, "yyyyMMdd") & "',生年月日) as 年齢"
        wFubi理由 = wFubi理由 & " FROM"
        wFubi理由 = wFubi理由 & " " & 受給者ＤＢ物理名 & "個人情報"
        wFubi理由 = wFubi理由 & " WHERE "

        wFubi理由 = wFubi理由 & " ("

        ' Builds one OR term per benefit record. For households 5 and 9 it gives " ( (世帯コード = 5)
        ' OR (世帯コード = 9))", so the clause grows with the number of records, up to 1000 terms.
        For ii = 0 To UBound(dKyuufuData)
            wFubi理由 = wFubi理由 & " (世帯コード = " & dKyuufuData(ii).世帯コード & ")"

            If ii < UBound(dKyuufuData) Then
                wFubi理由 = wFubi理由 & " OR"
            End If

        Next

        wFubi理由 = wFubi理由 & ")"


        ' The nationality group opens with " AND (" at whichever box is checked first, and a
        ' second condition is joined with OR.
        If chk2_1.Checked = True Then
            wFubi理由 = wFubi理由 & " AND ("
            KokumoWhere = " (国籍区分 = 0) "
            wFubi理由 = wFubi理由 & KokumoWhere
        End If

        If chk2_2.Checked = True Then
            If KokumoWhere <> "" Then
                wFubi理由 = wFubi理由 & " OR "
            Else
                wFubi理由 = wFubi理由 & " AND ("
            End If
            KokuHiWhere = " (国籍区分 = 1) "
            wFubi理由 = wFubi理由 & KokuHiWhere
        End If


        If KokumoWhere <> "" Or KokuHiWhere <> "" Then
            wFubi理由 = wFubi理由 & ")"
        End If

        ' Keeps each household's members together in relationship-code order, which decides the
        ' order of the name slots on each letter.
        wFubi理由 = wFubi理由 & " ORDER BY 世帯コード, 続柄コード, 生年月日, 個人番号"

        i = -1
        ReDim dKojinData(i)
        wRet = データ抽出(wFubi理由, mobjRecordSet, 1800)

        If wRet = True Then
            With mobjRecordSet
                Do Until .EOF
                    個人情報抽出データ保存(mobjRecordSet, dKojinData)

                    ' i holds the last filled index, so it remains -1 when the query returns no
                    ' rows.
                    i = UBound(dKojinData)
                    .MoveNext()

                Loop
            End With
        Else
            ErrorMSG = "個人情報が取得できませんでした"
            Return wRet
        End If

        If i = -1 Then
            wRet = False
            ErrorMSG = "該当する個人情報が取得できませんでした"
        End If


        Return wRet

    End Function

    ''' <summary>
    ''' Runs a SELECT through gobjDB. On failure it copies the database error text into mstrエラー内容
    ''' for the caller's message. The default timeout is 30 seconds.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 30) As Boolean
        Dim result As Boolean = False
        With gobjDB
            result = .RsSelect(strSql, objRecordSet, intCommandTimeout)
            If Not result Then
                mstrエラー内容 = .エラー内容
            End If
        End With
        Return result
    End Function
    ''' <summary>
    ''' Appends one KOJIN_DATA to the array from the current recordset row. It is called once per
    ''' row, so the array grows by one each time.
    ''' </summary>
    Private Sub 個人情報抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj個人情報() As KOJIN_DATA)
        Dim intNo As Integer = UBound(obj個人情報) + 1

        ReDim Preserve obj個人情報(intNo)

        With obj個人情報(intNo)
            .個人番号 = CDB.NullToSpace(objRS.Fields("個人番号").Value).ToString
            .世帯コード = CDB.NullToSpace(objRS.Fields("世帯コード").Value).ToString
            ' Uses the kanji name and falls back to the kana name when the kanji name is blank.
            If CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString <> "" Then
                .氏名 = CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString
            Else
                .氏名 = CDB.NullToSpace(objRS.Fields("カナ氏名").Value).ToString
            End If

            .生年月日 = IIf(IsDBNull(objRS.Fields("BD").Value), "", objRS.Fields("BD").Value)
            .年齢 = IIf(IsDBNull(objRS.Fields("年齢").Value), "", objRS.Fields("年齢").Value)
            .続柄コード = CDB.NullToSpace(objRS.Fields("続柄コード").Value).ToString
            .続柄名 = CDB.NullToSpace(objRS.Fields("続柄名").Value).ToString
            ' The address source is chosen by priority: the 送付先 columns if their postal code is
            ' non-blank, then the 異動先 columns, then the current address.
            If CDB.NullToSpace(objRS.Fields("送付先郵便番号").Value).ToString.Trim <> "" Then
                .住所コード = CDB.NullToSpace(objRS.Fields("送付先住所コード").Value).ToString
                ' Val followed by the 0000000 format pads the number to seven digits, so "60000"
                ' becomes "0060000"; MakePrintData later hyphenates it.
                .郵便番号 = Format(Val(objRS.Fields("送付先郵便番号").Value), "0000000")
                .住所１ = CDB.NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                .住所２ = CDB.NullToSpace(objRS.Fields("送付先住所２").Value).ToString
                .市内外 = 1
            ElseIf CDB.NullToSpace(objRS.Fields("異動先郵便番号").Value).ToString.Trim <> "" Then
                .住所コード = CDB.NullToSpace(objRS.Fields("異動先住所コード").Value).ToString
                .郵便番号 = Format(Val(objRS.Fields("異動先郵便番号").Value), "0000000")
                .住所１ = CDB.NullToSpace(objRS.Fields("異動先住所１").Value).ToString
                .住所２ = CDB.NullToSpace(objRS.Fields("異動先住所２").Value).ToString
                .市内外 = 1
            Else
                .住所コード = CDB.NullToSpace(objRS.Fields("現住所住所コード").Value).ToString
                ' A null postal code on the current address is turned into 0 before formatting,
                ' giving "0000000".
                .郵便番号 = Format(Val(IIf(IsDBNull((objRS.Fields("現住所郵便番号").Value)), 0, objRS.Fields("現住所郵便番号").Value)), "0000000")
                ' When chkCName is checked, only the current-address branch prefixes the
                ' municipality name loaded at form load.
                If chkCName.Checked Then
                    .住所１ = dJititaiData.市区町村名 & CDB.NullToSpace(objRS.Fields("現住所１").Value).ToString
                Else
                    .住所１ = CDB.NullToSpace(objRS.Fields("現住所１").Value).ToString
                End If
                .住所２ = CDB.NullToSpace(objRS.Fields("現住所２").Value).ToString
                .市内外 = 0
            End If

            ' gSystemMode chooses which category and refund-flag columns to read. For any other
            ' mode both fields keep their default values.
            If gSystemMode = 0 Then
                .給付額区分 = IIf(IsDBNull(objRS.Fields("定額給付額区分").Value), 0, objRS.Fields("定額給付額区分").Value)
                .返金フラグ = IIf(IsDBNull(objRS.Fields("臨時給付返金フラグ").Value), "", objRS.Fields("臨時給付返金フラグ").Value)
            ElseIf gSystemMode = 1 Then
                .給付額区分 = IIf(IsDBNull(objRS.Fields("子育て給付金フラグ").Value), 0, objRS.Fields("子育て給付金フラグ").Value)
                .返金フラグ = IIf(IsDBNull(objRS.Fields("子育て給付返金フラグ").Value), "", objRS.Fields("子育て給付返金フラグ").Value)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Loads the relationship codes whose 属性２ is '2' into d続柄コード in key order. The array is emptied
    ''' first, so it stays empty when the query fails.
    ''' </summary>
    Private Function 続柄コード情報取得() As Boolean
        Dim wRet As Boolean
        Dim wRecordSet As ADODB.Recordset = Nothing
        Dim wSelectS As String
        Dim i As Integer

        wRet = False

        wSelectS = ""
        wSelectS = wSelectS & "SELECT"
        wSelectS = wSelectS & " キー１"
        wSelectS = wSelectS & " FROM"
        wSelectS = wSelectS & " v項目名_続柄"
        wSelectS = wSelectS & " WHERE 属性２ = '2'"
        wSelectS = wSelectS & " ORDER BY キー１"

        wRet = データ抽出(wSelectS, wRecordSet)

        ReDim d続柄コード(-1)

        If wRet = True Then
            With wRecordSet
                Do Until .EOF
                    i = UBound(d続柄コード) + 1
                    ReDim Preserve d続柄コード(i)
                    d続柄コード(i) = CDB.NullToSpace(.Fields("キー１").Value).ToString
                    .MoveNext()
                Loop
            End With
        End If

        続柄コード情報取得 = wRet

    End Function

    ''' <summary>
    ''' Builds one letter per benefit record by scanning every personal row for the same household.
    ''' The representative supplies the postal code, the address and the addressee name, and each
    ''' row whose refund flag is "1" fills a name slot. It also adds up the category amounts for the
    ''' three totals.
    ''' </summary>
    Private Sub MakePrintData()

        Dim ii As Long
        Dim jj As Long
        Dim ss As Long
        Dim kk As Integer
        Dim lll As Long

        Dim llll As Long
        Dim x As Long

        Dim iii As Integer

        ' Erase sets the array to Nothing, so ReDim Preserve below starts from an empty array on
        ' each run.
        Erase dPrintData

        For ii = 0 To UBound(dKyuufuData)

            ' Each letter gets 15 person slots, all cleared to empty strings, so unused slots are
            ' written as blanks.
            ReDim Preserve dPrintData(ii)
            ReDim Preserve dPrintData(ii).氏名(14)
            ReDim Preserve dPrintData(ii).続柄(14)
            ReDim Preserve dPrintData(ii).生年月日(14)
            ReDim Preserve dPrintData(ii).給付額(14)
            ReDim Preserve dPrintData(ii).年齢(14)
            For jj = 0 To 14
                dPrintData(ii).氏名(jj) = ""
                dPrintData(ii).続柄(jj) = ""
                dPrintData(ii).生年月日(jj) = ""
                dPrintData(ii).給付額(jj) = ""
                dPrintData(ii).年齢(jj) = ""

            Next

            dPrintData(ii).バーコード = dKyuufuData(ii).バーコード
            dPrintData(ii).照会番号 = dKyuufuData(ii).バーコード
            dPrintData(ii).発送日 = C日付.和暦変換(d発送日, "gy年M月d日")
            dPrintData(ii).国籍区分 = dKyuufuData(ii).国籍区分
            ' iii is the next free slot for a non-representative, starting at 1 because slot 0 is
            ' kept for a flagged representative.
            iii = 1
            llll = 0
            lll = 0
            x = 0
            For ss = 0 To UBound(dKojinData)

                If dKyuufuData(ii).世帯コード = dKojinData(ss).世帯コード Then
                    If dKojinData(ss).個人番号 = dKyuufuData(ii).代表者番号 Then
                        ' An unflagged representative sets kk to -1, which is never used because
                        ' only flagged rows fill a slot, and resets iii to 0 so the members start
                        ' at slot 0. With the representative read first plus two flagged members,
                        ' the slots are 0, 1, 2 when the representative is flagged and 0, 1 when
                        ' not.
                        If dKojinData(ss).返金フラグ <> "1" Then
                            kk = -1
                            iii = 0
                        Else
                            kk = 0
                        End If

                        ' Only when the municipality name equals this literal does the barcode
                        ' address go through RepChouNo. That happens only for a non-blank address,
                        ' so otherwise cb住所1 keeps its default.
                        If dJititaiData.市区町村名 = "valvirio" Then
                            If dKojinData(ss).住所１.Trim <> String.Empty Then
                                dPrintData(ii).cb住所1 = RepChouNo(dKojinData(ss).住所１)
                            End If
                        Else
                            dPrintData(ii).cb住所1 = dKojinData(ss).住所１
                        End If

                        ' A customer barcode is built only for current addresses (市内外 = 0) that
                        ' have a postal code. Any other address gets a single space.
                        If dKojinData(ss).郵便番号.Trim <> "" And dKojinData(ss).市内外 = 0 Then
                            dPrintData(ii).カスタマーバーコード = CBar処理(dKojinData(ss).郵便番号, dPrintData(ii).cb住所1, "　" & dKojinData(ss).住所２)
                        Else
                            dPrintData(ii).カスタマーバーコード = " "
                        End If

                        dPrintData(ii).郵便番号 = dKojinData(ss).郵便番号
                        dPrintData(ii).住所コード = dKojinData(ss).住所コード
                        ' Splits at 20 characters, so a 25-character address gives 20 characters
                        ' in 住所1 and the last 5 in 住所2. The second address field splits the same
                        ' way into 住所3 and 住所4.
                        If Len(dKojinData(ss).住所１) > 20 Then
                            dPrintData(ii).住所1 = dKojinData(ss).住所１.Substring(0, 20)
                            dPrintData(ii).住所2 = dKojinData(ss).住所１.Substring(20)
                        Else
                            dPrintData(ii).住所1 = dKojinData(ss).住所１
                        End If
                        If Len(dKojinData(ss).住所２) > 20 Then
                            dPrintData(ii).住所3 = dKojinData(ss).住所２.Substring(0, 20)
                            dPrintData(ii).住所4 = dKojinData(ss).住所２.Substring(20)
                        Else
                            dPrintData(ii).住所3 = dKojinData(ss).住所２
                        End If

                        ' Turns the seven-digit postal code into "ddd-dddd", for example "1000001"
                        ' becomes "100-0001".
                        dPrintData(ii).郵便番号 = dPrintData(ii).郵便番号.Substring(0, 3) & "-" & dPrintData(ii).郵便番号.Substring(3, 4)


                        ' Splits the name over up to three lines of 20 characters each. The third
                        ' line takes everything past character 40.
                        If Len(dKojinData(ss).氏名) > 40 Then
                            dPrintData(ii).送付氏名1 = dKojinData(ss).氏名.Substring(0, 20)
                            dPrintData(ii).送付氏名2 = dKojinData(ss).氏名.Substring(20, 20)
                            dPrintData(ii).送付氏名3 = dKojinData(ss).氏名.Substring(40)
                        ElseIf Len(dKojinData(ss).氏名) > 20 Then
                            dPrintData(ii).送付氏名1 = dKojinData(ss).氏名.Substring(0, 20)
                            dPrintData(ii).送付氏名2 = dKojinData(ss).氏名.Substring(20)
                            dPrintData(ii).送付氏名3 = ""
                        Else
                            dPrintData(ii).送付氏名1 = dKojinData(ss).氏名
                            dPrintData(ii).送付氏名2 = ""
                            dPrintData(ii).送付氏名3 = ""
                        End If
                    Else
                        kk = iii
                    End If

                    ' Only flagged persons count toward the totals. lll adds each person's own
                    ' category amount, and llll adds the amount at array position 1 for each
                    ' flagged person.
                    If dKojinData(ss).返金フラグ = "1" Then
                        dPrintData(ii).氏名(kk) = dKojinData(ss).氏名
                        dPrintData(ii).続柄(kk) = dKojinData(ss).続柄名
                        dPrintData(ii).給付額(kk) = 給付金区分Info(dKojinData(ss).給付額区分).区分名称
                        lll = lll + 給付金区分Info(dKojinData(ss).給付額区分).区分金額
                        llll = llll + 給付金区分Info(1).区分金額

                        dPrintData(ii).生年月日(kk) = dKojinData(ss).生年月日
                        dPrintData(ii).年齢(kk) = dKojinData(ss).年齢

                        If dKojinData(ss).個人番号 <> dKyuufuData(ii).代表者番号 Then
                            iii = iii + 1
                        End If
                    End If

                End If

            Next

            ' With amounts 10000 and 15000 and a position-1 amount of 10000, the totals are
            ' "25,000円", "20,000円" and "5,000円". A total of 0 formats to an empty string and
            ' prints as "円".
            dPrintData(ii).給付額計 = Format(lll, "#,###,###") & "円"
            dPrintData(ii).基準額計 = Format(llll, "#,###,###") & "円"
            dPrintData(ii).加算額計 = Format((lll - llll), "#,###,###") & "円"

            ' The last dFubiData entry matching the record's reason code wins. With no match
            ' 不備理由内容 stays Nothing, which Sql文字列 turns into an empty string.
            If dFubiData.GetUpperBound(0) > -1 Then

                For jj = 0 To dFubiData.GetUpperBound(0)

                    If dFubiData(jj).不備理由 = dKyuufuData(ii).不備理由 Then
                        dPrintData(ii).不備理由内容 = dFubiData(jj).不備理由内容
                    End If

                Next

            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks the template folder: the custom folder when custom\給付金印刷.org exists, otherwise the
    ''' application folder. It deletes any previous .mdb, copies the .org template over it and opens
    ''' it. It then inserts the settings row in its own transaction and all letters in a second one,
    ''' and on error rolls back, closes and returns False.
    ''' </summary>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean
        Dim ss As Long
        Dim ii As Integer
        Dim sDummy As String = ""
        wMDB = ""

        sDummy = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")

        If sDummy <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        If Dir(wMDB & ".mdb") <> "" Then
            Kill(wMDB & ".mdb")
        End If
        FileCopy((wMDB & ".org"), (wMDB & ".mdb"))

        If mdlACPrin.OpenDataBase() = False Then
            Return False
        End If
        Dim wInsertS As String = ""
        wInsertS = ""
        wInsertS = wInsertS & "INSERT INTO 設定 (Set1,Set2,Set3)"

        ' The settings row holds the mode ("0" print, "1" preview), the report name and the font
        ' name read at load.
        wInsertS = wInsertS & " VALUES ( '" & Sql文字列(pFlg) & "','" & Sql文字列(pPrint) & "','" & Sql文字列(mdlACPrin.mFontName) & "')"

        gConElect.BeginTrans()

        On Error GoTo ERRROUTE

        gConElect.Execute(wInsertS & ";")
        gConElect.CommitTrans()
        On Error GoTo 0

        gConElect.BeginTrans()

        For ss = 0 To UBound(dPrintData)

            wInsertS = ""
            wInsertS = wInsertS & "INSERT INTO 申請書 "
            wInsertS = wInsertS & " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            wInsertS = wInsertS & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"

            ' The column list names 15 numbered groups of five fields. The values loop below uses
            ' slots 0 to 14 in the same order, so slot 0 goes to column 1.
            For ii = 1 To 15

                wInsertS = wInsertS & "氏名" & ii & ","
                wInsertS = wInsertS & "続柄" & ii & ","
                wInsertS = wInsertS & "生年月日" & ii & ","
                wInsertS = wInsertS & "給付額" & ii & ","
                wInsertS = wInsertS & "年齢" & ii & ","

            Next

            wInsertS = wInsertS & "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,給付金タイトル,不備理由)"

            wInsertS = wInsertS & " VALUES ( '" & Sql文字列(dPrintData(ss).バーコード)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).照会番号)
            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.市区町村名)
            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.市区町村長氏名)
            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.市区町村長役職)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).カスタマーバーコード)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).郵便番号)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).住所1)
            ' The second address line is stored with a leading full-width space.
            wInsertS = wInsertS & "','" & "　" & Sql文字列(dPrintData(ss).住所2)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).住所3)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).住所4)


            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).給付額計)
            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.申請期限日)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).発送日)

            For ii = 0 To 14

                wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).氏名(ii))
                wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).続柄(ii))
                wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).生年月日(ii))
                wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).給付額(ii))
                wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).年齢(ii))


            Next

            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.問合せ先)
            wInsertS = wInsertS & "','" & Sql文字列(dJititaiData.問合せ先電話)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).送付氏名1)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).送付氏名2)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).送付氏名3)
            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).住所コード)

            Dim doumoStr As String = String.Empty
            ' The text tied to the current document mode fills the 給付金タイトル column, and the same
            ' text labels the nationality checkboxes at load.
            doumoStr = ModeDocumentText

            wInsertS = wInsertS & "','" & Sql文字列(doumoStr)

            wInsertS = wInsertS & "','" & Sql文字列(dPrintData(ss).不備理由内容)
            wInsertS = wInsertS & "' )"
            ' The error handler stays active through the loop, so a failed insert rolls back every
            ' letter inserted so far.
            On Error GoTo ERRROUTE
            gConElect.Execute(wInsertS & ";")
        Next
        gConElect.CommitTrans()
        CloseDataBase()
        On Error GoTo 0

        SetPrintData = True
        Exit Function
ERRROUTE:
        ShowErrorMessageException("印刷情報設定時(MDB)にエラーが発生しました", ErrorToString(Err.Number), cTitle, MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        SetPrintData = False
        Exit Function
    End Function

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted SQL literal. Nothing becomes an empty string,
    ''' so unset fields insert ''.
    ''' </summary>
    Private Function Sql文字列(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

#End Region
    ' ****************************************************************
    ' プレビューボタン
    '*****************************************************************

    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreview.Click
        dPMode = "1"
        Print()
    End Sub
    ' ****************************************************************
    ' 印刷ボタン
    '*****************************************************************

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        dPMode = "0"
        Print()
    End Sub

#Region "フォームイベント"
    ''' <summary>
    ''' Clears the reissue values, so a later Load on the same instance starts in normal mode.
    ''' </summary>
    Private Sub frm申請書印刷_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pバーコード = ""
        p支給番号 = ""

    End Sub
    ''' <summary>
    ''' Sets the screen defaults: the send date and period start are today and the period end is
    ''' tomorrow. It then reads the benefit categories, the font name and the municipality fields in
    ''' that order. If the categories or the municipality data fail, it disables both print buttons
    ''' and stops, while a failed font read only leaves mFontName empty.
    ''' </summary>
    Private Sub frm申請書印刷_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bln復帰値 As Boolean
        Dim sDummy As String


        If pバーコード <> "" Then
            pnlRePrint.Top = 40
            pnlRePrint.Left = 5
            pnlRePrint.Visible = True
        Else
            pnlRePrint.Visible = False
        End If

        '文面出力区分に対応する文言をラベルにセット
        Dim testStr As String = String.Empty
        testStr = ModeDocumentText
        chk2_1.Text = testStr & "（世帯）"
        chk2_2.Text = testStr & "（外国人登録者）"
        txt発送日.Text = C日付.和暦変換(Now, "gy年M月d日")    '発送日の初期設定
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")
        '給付金区分情報の取得
        bln復帰値 = False
        sDummy = ""
        sDummy = ""
        sDummy = sDummy & "SELECT"
        sDummy = sDummy & " キー１,翻訳１,翻訳２"
        sDummy = sDummy & " FROM"
        ' gSystemMode 0 reads the fixed-amount category view; any other mode reads the
        ' child-rearing category view.
        If gSystemMode = 0 Then
            sDummy = sDummy & " v項目名_定額給付額区分"
        Else
            sDummy = sDummy & " v項目名_子育て給付金区分"
        End If
        sDummy = sDummy & " ORDER BY キー１"
        bln復帰値 = データ抽出(sDummy, mobjRecordSet)

        Dim wCounter As Integer = -1
        ReDim 給付金区分Info(wCounter)
        If bln復帰値 = True Then
            With mobjRecordSet
                Do Until .EOF
                    ' Entries are appended in キー１ order, and MakePrintData relies on that position
                    ' to look up a person's category.
                    wCounter = 給付金区分Info.GetUpperBound(0) + 1
                    ReDim Preserve 給付金区分Info(wCounter)
                    給付金区分Info(wCounter).区分ID = CType(mobjRecordSet.Fields("キー１").Value, Integer)
                    給付金区分Info(wCounter).区分名称 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                    給付金区分Info(wCounter).区分金額 = CType(CDB.NullToZero(mobjRecordSet.Fields("翻訳２").Value), Integer)
                    .MoveNext()
                Loop
                mobjRecordSet = Nothing
            End With
        Else
            ErrorMSG = "給付金区分情報が取得できませんでした"
            ' Leaving here skips the municipality data, so printing is disabled.
            ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False
            Exit Sub
        End If
        'Load時にフォントネームの設定をディクショナリに追加
        sDummy = "SELECT [属性１],[翻訳２] "
        sDummy = sDummy & " FROM [項目名] "
        sDummy = sDummy & " WHERE [項目種別コード] = '62' AND [キー1] = '1'"
        bln復帰値 = データ抽出(sDummy, mobjRecordSet)
        mFontName = ""
        ' When several rows match, the last row's font name is the one kept.
        If CBool(bln復帰値) = True Then
            With mobjRecordSet
                Do Until .EOF
                    mFontName = CDB.NullToSpace(.Fields("翻訳２").Value)
                    .MoveNext()
                Loop
            End With
        End If
        sDummy = ""

        sDummy = sDummy & "SELECT"
        sDummy = sDummy & " GetDate()AS[サーバー日時],キー１"
        sDummy = sDummy & ",翻訳１"
        sDummy = sDummy & " FROM "
        sDummy = sDummy & gobjDBRelate.TableAccept("v項目名_自治体")
        sDummy = sDummy & " ORDER BY キー１"
        bln復帰値 = データ抽出(sDummy, mobjRecordSet)

        If bln復帰値 = True Then
            With mobjRecordSet
                ' 自治体コードの取得
                Do Until .EOF
                    '2015/8/4 統合宛名フラグに関わらず、市区町村名は表示する
                    If mobjRecordSet.Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString

                    End If
                    If mobjRecordSet.Fields("キー１").Value = 2 Then
                        dJititaiData.市区町村長氏名 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString

                    End If
                    If mobjRecordSet.Fields("キー１").Value = 3 Then
                        dJititaiData.市区町村長役職 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString

                    End If
                    If mobjRecordSet.Fields("キー１").Value = 4 Then
                        dJititaiData.申請期限日 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString

                    End If
                    If mobjRecordSet.Fields("キー１").Value = 5 Then
                        dJititaiData.問合せ先 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString

                    End If
                    If mobjRecordSet.Fields("キー１").Value = 6 Then
                        dJititaiData.問合せ先電話 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                    End If

                    dServerNow = IIf(IsDBNull(mobjRecordSet.Fields("サーバー日時").Value), DateTime.MinValue, CDate(mobjRecordSet.Fields("サーバー日時").Value))

                    .MoveNext()
                Loop
            End With
        Else
            ErrorMSG = "自治体情報が取得できませんでした"
            ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False
            Exit Sub
        End If

        ' For these three municipality names chkCName is cleared, so current addresses are not
        ' prefixed with the municipality name.
        Select Case dJititaiData.市区町村名
            Case "ixvezo", "bridevex", "ixbetra"

                chkCName.Checked = False
        End Select
    End Sub

#End Region



    ''' <summary>
    ''' Writes the dispatch date to 返金依頼書発送日 on every selected record in one transaction, queueing a
    ''' history entry for each update. Rows match by household, benefit type and nationality, so
    ''' every record sharing those three values is stamped. Stamped records no longer match chk1_4's
    ''' IS NULL condition but can still be found through the chk1_5 date range.
    ''' </summary>
    Private Sub SetSentDate()

        Dim bln結果 As Boolean = False
        Dim i As Integer
        Dim sSQL As String = ""

        ' Clears any history targets queued earlier, so only this batch's rows are recorded.
        gobjHistory.BatchTargetClear()
        bln結果 = gobjDB.DbBeginTrans
        If bln結果 = False Then
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            Exit Sub
        End If
        For i = 0 To UBound(dKyuufuData)

            sSQL = ""
            sSQL = sSQL & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            sSQL = sSQL & " SET "
            '2015/4/12 検索対象に、返金依頼書印刷日の条件を追加 START
            sSQL = sSQL & " 返金依頼書発送日 = " & CDB.To日付型(d発送日)
            '2015/4/12 検索対象に、返金依頼書印刷日の条件を追加 END
            sSQL = sSQL & " WHERE"
            sSQL = sSQL & " 世帯コード = " & dKyuufuData(i).世帯コード
            sSQL = sSQL & " AND 種別コード = " & gSystemMode
            sSQL = sSQL & " AND 国籍区分 = " & dKyuufuData(i).国籍区分
            bln結果 = gobjDB.DbExecute(sSQL, 60)

            If bln結果 = False Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)

            End If

            If bln結果 Then
                ' The history condition repeats the UPDATE's WHERE clause, so the history covers
                ' the same rows.
                sSQL = "世帯コード = " & dKyuufuData(i).世帯コード
                sSQL = sSQL & " AND 種別コード = " & gSystemMode
                sSQL = sSQL & " AND 国籍区分 = " & dKyuufuData(i).国籍区分
                bln結果 = gobjHistory.BatchTargetSaveProvision(sSQL, HistoryAction.UPDATE)
                If bln結果 = False Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)

                End If
            End If


            ' The first failure stops the loop, and the rollback below then undoes every update
            ' made so far.
            If bln結果 = False Then Exit For
        Next
        If bln結果 Then
            bln結果 = gobjHistory.BatchInsertHistory()
            If Not bln結果 Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
            End If
        End If

        If bln結果 Then
            bln結果 = gobjDB.DbCommitTrans
            If bln結果 = False Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)

            End If
        End If
        ' Any failure in the updates, the history insert or the commit ends in a rollback.
        If bln結果 = False Then
            bln結果 = gobjDB.DbRollbackTrans
        End If
    End Sub

    ''' <summary>
    ''' Gives the calendar buttons the common background and the preview, print and back buttons the
    ''' operation background for the current color mode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim ci As ColorModeIndex = ColorMode
        cmdカレンダー発送日.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(ci)
        cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(ci)
        cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(ci)
        cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ci)
        cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ci)
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ci)
    End Sub

End Class
