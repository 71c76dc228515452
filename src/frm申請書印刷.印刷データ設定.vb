' Builds the Access print database for application forms. It copies a template file to a fresh
' working .mdb, stores the print settings, then writes each kept household in dPrintData as one or
' more rows of the 申請書 table inside a single transaction. SetPrintData walks dPrintData in order
' and gives each written household a sequence number in dシーケンス情報 from the SCnt counters.
' Households with more members than one page holds are split into continuation pages, tracked by
' the member index k. Column lists and values are built side by side as SQL text, with many
' substitutions chosen by dJititaiData.市区町村名, and SqlText escapes free text.
Imports ADODB
Imports System.ComponentModel

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' pFlg and pPrint are stored with the font name in the 設定 table. When MultiRepo is set, pSType
    ''' filters households by member count: 1 keeps single-member households, 0 keeps multi-member
    ''' ones, and any other value keeps both. Returns True once all household rows are committed.
    ''' Returns False when the database cannot be opened or a trapped insert error occurs. As side
    ''' effects it rebuilds d個人世帯数, d複数世帯数 and dシーケンス情報, and it can rewrite 口座番号 inside dPrintData.
    ''' </summary>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String, ByVal pSType As Integer) As Boolean
        Dim c As Long
        Dim i As Integer
        Dim j As Integer
        ' k carries the index of the next household member to print, from one page of a household
        ' to the next.
        Dim k As Integer
        Dim ixx As Integer
        ' L is the number of pages the current multi-page household needs. It also picks which
        ' SCnt counter numbers that household.
        Dim L As Integer
        Dim wMax As Integer
        ' wStep is how many rows pass between progress bar advances.
        Dim wStep As Integer
        'L123 スタート
        '送付番号
        Dim SCnt(6) As Long
        'L123 エンド

        d個人世帯数 = 0
        ' Within this method both tallies are only incremented, in the household loop, so they
        ' must start from zero on each call.
        d複数世帯数 = 0

        'OpenDataBaseでmdlACPrin.AccessDatabaseをファイルコピーするのでオリジナルを用意する
        wMDB = ""
        Dim fileName As String
        ' Dir returns an empty string when nothing matches. The custom folder is used only when
        ' custom\給付金印刷.org exists there. wMDB holds the base path without an extension; the .org
        ' template and the working .mdb are both derived from it.
        fileName = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If fileName <> "" Then
            'カスタマイズ(支援システム対応)
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        ' The working .mdb is deleted and recopied from the .org template on each run, so rows
        ' from an earlier run are not carried into this print. No On Error handler is active yet,
        ' so a missing template makes FileCopy raise straight to the caller.
        If Dir(wMDB & ".mdb") <> "" Then
            Kill(wMDB & ".mdb")
        End If
        FileCopy(wMDB & ".org", wMDB & ".mdb")

        ''Accessデータベースオープン
        If (OpenDataBase() = False) Then
            ' Nothing has been written and no transaction is open at this point, so returning
            ' needs no cleanup.
            Return False
        End If

        '印刷情報
        job_bar.Value = 0

        job_msg.Text = "印刷データ作成中..."

        ' DoEvents lets the form repaint the reset progress bar and the message before the long
        ' insert loop blocks the UI thread.
        Call System.Windows.Forms.Application.DoEvents()

        '印刷情報
        Dim wSQL As String
        wSQL = ""
        wSQL = wSQL + "INSERT INTO 設定 (Set1,Set2,Set3)"
        ' Exactly one settings row is written. Set1, Set2 and Set3 receive pFlg, pPrint and
        ' mFontName as quoted literals, each escaped by SqlText.
        wSQL = wSQL + " VALUES ( '" & SqlText(pFlg) & "','" & SqlText(pPrint) & "','" & SqlText(mFontName) & "')"

        ' The settings row gets its own transaction and is committed before the household rows
        ' start. A later rollback in ErrorExit therefore leaves this row in place.
        gConElect.BeginTrans()
        On Error GoTo ErrorExit
        gConElect.Execute(wSQL & ";")
        gConElect.CommitTrans()
        ' From here until the first insert in the loop re-arms the handler, runtime errors are
        ' raised to the caller instead of jumping to ErrorExit.
        On Error GoTo 0

        '基準額・加算額
        gConElect.BeginTrans()
        'L123 シーケンス対応スタート
        SCnt(0) = 100000
        ' SCnt holds seven running counters, each incremented before use. The first number taken
        ' from a counter is its start plus one; for example, the first household numbered from
        ' SCnt(1) gets 200001. Slots 0 to 2 serve 市内外 = 0 households of one to three pages. Slots
        ' 3 to 5 serve other 市内外 values with the same page counts. Slot 6 serves 文字数超過 = 1
        ' households.
        SCnt(1) = 200000
        SCnt(2) = 300000
        SCnt(3) = 400000
        SCnt(4) = 500000
        SCnt(5) = 600000
        SCnt(6) = 700000
        ' With chkADD checked and a municipality other than the three named ones, every household
        ' is numbered from SCnt(0) alone. That counter starts at 800000, or at Max送付No when that
        ' is larger. For example, Max送付No 812345 makes the first number 812346. The three named
        ' municipalities keep the default starts.
        If chkADD.Checked Then
            Select Case dJititaiData.市区町村名
                Case "syritec"
                    '新シーケンス
                Case "valvirio"
                    '新シーケンス
                Case "lanrino"
                    '新シーケンス
                Case Else
                    '全入力市区町村はこの位置
                    If Max送付No < 800000 Then
                        SCnt(0) = 800000 '市外
                    Else
                        SCnt(0) = Max送付No '市外
                    End If
            End Select
        End If

        ' dシーケンス情報 is sized to the same upper bound as dPrintData, so every household can get an
        ' entry even if none are skipped. ixx starts at -1 and is raised once per household that
        ' is numbered, so the first numbered household takes entry 0. Entries past the last ixx
        ' keep their default values.
        wMax = UBound(dPrintData)
        ixx = -1
        ReDim dシーケンス情報(wMax)
        If wMax < 100 Then
            wStep = wMax
        Else
            wStep = 100
        End If
        ' Below 100 rows the bar advances on every row. Otherwise it advances every wMax \ 100
        ' rows. For example, wMax 2500 gives a step of 25, which is roughly a hundred advances
        ' over the run.
        If wMax < 100 Then
            wStep = 1
        Else
            wStep = wMax \ 100
        End If
        For c = 0 To wMax
            ' A household without a 代表者番号 is skipped before it is counted, numbered, written or
            ' shown on the progress bar.
            If dPrintData(c).代表者番号 Is Nothing Then
                '!!!代表者不明(重複数0)
            Else
                wSQL = ""
                'L123
                'L123 ここにシーケンス処理(MultiRepoだけ？)
                If MultiRepo Then
                    ' The pSType filter runs before the tallies, so filtered-out households are
                    ' not counted. A household with 給付対象数 0 matches neither tally branch here, so
                    ' under MultiRepo it is not counted at all.
                    If pSType = 1 And dPrintData(c).給付対象数 > 1 Then
                        Continue For
                    End If
                    If pSType = 0 And dPrintData(c).給付対象数 = 1 Then
                        Continue For
                    End If
                    If dPrintData(c).給付対象数 = 1 Then
                        d個人世帯数 += 1
                    ElseIf dPrintData(c).給付対象数 > 1 Then
                        d複数世帯数 += 1
                    End If
                Else
                    ' Without MultiRepo, every household that has a representative is counted as
                    ' 複数, including a zero-member household that the next test then skips.
                    d複数世帯数 += 1
                End If
                ' A household whose 給付対象数 evaluates to 0 is dropped here. It gets no sequence
                ' number, writes no rows and does not advance the progress bar.
                If Val(dPrintData(c).給付対象数) = "0" Then
                    Continue For
                End If

                ' A household needs continuation pages when its member count exceeds what page 1
                ' holds, which is PMaxCnt + DaihyoCnt. L counts pages for the members beyond
                ' DaihyoCnt and rounds up. With PMaxCnt 5, DaihyoCnt 1 and 12 members, (12 - 1) \
                ' 5 = 2 with remainder 1, so L = 3. In this branch L is at least 2.
                If dPrintData(c).給付対象数 > PMaxCnt + DaihyoCnt Then
                    L = (dPrintData(c).給付対象数 - DaihyoCnt) \ PMaxCnt
                    If (dPrintData(c).給付対象数 - DaihyoCnt) Mod PMaxCnt > 0 Then
                        L += 1
                    End If
                    ixx += 1
                    ' The counter depends on L. A 文字数超過 = 1 household uses SCnt(6). Otherwise 市内外
                    ' = 0 uses SCnt(L - 1) and any other value uses SCnt(L + 2). So L = 2 picks
                    ' SCnt(1) or SCnt(4), and L = 3 picks SCnt(2) or SCnt(5). With chkADD and an
                    ' unnamed municipality, SCnt(0) is used regardless of L.
                    If chkADD.Checked Then
                        Select Case dJititaiData.市区町村名
                            Case "syritec", "valvirio", "lanrino"
                                '新シーケンス
                                If dPrintData(c).文字数超過 = 1 Then
                                    SCnt(6) += 1
                                    dシーケンス情報(ixx).SNumber = SCnt(6)
                                Else
                                    If dPrintData(c).市内外 = 0 Then
                                        SCnt(L - 1) += 1
                                        dシーケンス情報(ixx).SNumber = SCnt(L - 1)
                                    Else
                                        SCnt(L + 2) += 1
                                        dシーケンス情報(ixx).SNumber = SCnt(L + 2)
                                    End If
                                End If
                                ' Storing 世帯コード next to the number records which household
                                ' received it, in the same dシーケンス情報 slot ixx that the row insert
                                ' reads back.
                                dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                            Case Else
                                '全入力市区町村はこの位置
                                SCnt(0) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(0)
                                dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                        End Select
                    Else
                        If dPrintData(c).文字数超過 = 1 Then
                            SCnt(6) += 1
                            dシーケンス情報(ixx).SNumber = SCnt(6)
                        Else
                            If dPrintData(c).市内外 = 0 Then
                                SCnt(L - 1) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(L - 1)
                            Else
                                SCnt(L + 2) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(L + 2)
                            End If
                        End If
                        dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                    End If
                    'L123 シーケンスここまで

                    For j = 1 To L
                        ' Each j writes one 申請書 row whose ページ column is j. Page 1 carries the full
                        ' household header and the first PMaxCnt + DaihyoCnt members. Later pages
                        ' carry only the columns repeated on continuation rows plus the next
                        ' PMaxCnt members.
                        If j = 1 Then

                            wSQL = ""
                            wSQL = wSQL + "INSERT INTO 申請書 "
                            wSQL = wSQL + " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,世帯コード,"
                            wSQL = wSQL + "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
                            ' The column list is built in the same order as the VALUES list below.
                            ' Each conditional column here is paired with a value appended further
                            ' down under the same test, so adding or removing a column means
                            ' changing both places.
                            If gSystemMode = SystemMode.Kihon Then
                                wSQL = wSQL + "基準額計,加算額計,"
                            End If
                            wSQL = wSQL + "給付対象数,"
                            ' Column numbers start at 1 and member arrays start at 0. Column 氏名1
                            ' therefore receives member index 0, and the last column PMaxCnt +
                            ' DaihyoCnt receives index PMaxCnt + DaihyoCnt - 1.
                            For i = 1 To PMaxCnt + DaihyoCnt
                                wSQL = wSQL + "氏名" & i & ","
                                wSQL = wSQL + "氏名カナ" & i & ","
                                wSQL = wSQL + "続柄" & i & ","
                                wSQL = wSQL + "生年月日" & i & ","
                                wSQL = wSQL + "性別" & i & ","
                                wSQL = wSQL + "給付額" & i & ","
                                wSQL = wSQL + "年齢" & i & ","
                                If gSystemMode = SystemMode.Kihon Then
                                    wSQL = wSQL + "給付対象" & i & ","
                                    wSQL = wSQL + "申請" & i & ","
                                End If
                                wSQL = wSQL + "国籍区分" & i & ","
                                wSQL = wSQL + "個人番号" & i & ","
                            Next

                            ' These extra 15 columns exist only in these municipalities' column
                            ' lists. Their values are appended after the member loop under the
                            ' matching Select.
                            Select Case dJititaiData.市区町村名
                                Case "ixbetra", "pelmemex"
                                    'L123 ここに個人の由縁者重複者を表示する項目を追加します。
                                    wSQL = wSQL + "氏名15,氏名カナ15,生年月日15,性別15,"
                                Case "valvirio", "syritec", "lanrino"
                                    wSQL = wSQL + "申請15,"
                            End Select
                            wSQL = wSQL + "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,"
                            ' 振込予定日 is listed only for ixbetra with chkFubi checked. The value
                            ' placed there is 審査日時, appended later under the identical condition.
                            If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                                wSQL = wSQL + "振込予定日,"
                            End If

                            ' Values bind to columns by position, not by name. The value after
                            ' 代表者番号 is 重複対象 and lands in ゆうちょ名義人. 銀行名 lands in 金融機関名, and 支店名
                            ' lands in 口座種目.
                            wSQL = wSQL + "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
                            wSQL = wSQL + ",金融機関名,口座種目,口座番号,口座名義人"
                            Select Case dJititaiData.市区町村名
                                Case "ixvezo"
                                    wSQL = wSQL + ",記号番号)"
                                Case Else
                                    wSQL = wSQL + ")"
                            End Select

                            ' The same barcode fills both バーコード and 照会番号. The VALUES list opens a
                            ' quote here, and each later append starts with "','", which closes
                            ' the previous literal and opens the next one.
                            wSQL = wSQL + " VALUES ( '" & dPrintData(c).バーコード
                            wSQL = wSQL + "','" & dPrintData(c).バーコード
                            Select Case dJititaiData.市区町村名
                                Case "braralia"
                                    ' For braralia the 市区町村名 column gets the running row number
                                    ' ixx + 1 when chkFubi or chkKumi is checked, otherwise 未申告含む.
                                    ' The mayor-name and title columns get the two 基準日住所 lines,
                                    ' and 世帯コード gets 本世帯コード.
                                    wSQL = wSQL + "','" & SqlText(If(chkFubi.Checked Or chkKumi.Checked, (ixx + 1).ToString, dPrintData(c).未申告含む))
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).基準日住所１)
                                    wSQL = wSQL + "','" & SqlText(IIf(dPrintData(c).基準日住所２.Trim = "", "　", dPrintData(c).基準日住所２))
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).本世帯コード)
                                Case "calsalin", "ixbetra", "valvirio", "ixvezo", "pelmemex", "syritec", "lanrino"
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村名)
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).基準日住所１)
                                    ' In this group the mayor-name column gets 基準日住所１ and the
                                    ' title column gets 基準日住所２. A blank second line is replaced by
                                    ' a full-width space, and 世帯コード is left as an empty literal.
                                    wSQL = wSQL + "','" & SqlText(IIf(dPrintData(c).基準日住所２.Trim = "", "　", dPrintData(c).基準日住所２))
                                    wSQL = wSQL + "','"
                                Case Else
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村名)
                                    ' Municipalities outside both named groups print the mayor's
                                    ' name and title from dJititaiData, and 世帯コード is left empty.
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村長氏名)
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村長役職)   '2014/8/7 復活
                                    wSQL = wSQL + "','"
                            End Select
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).カスタマーバーコード)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).郵便番号)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).住所1)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).住所2)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).住所3)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).住所4)
                            ' The total amount is appended as it is, without SqlText.
                            wSQL = wSQL + "','" & dPrintData(c).給付額計
                            If dJititaiData.市区町村名 = "braralia" Then
                                ' For braralia the 申請期限日 column carries 外国人含む instead of the
                                ' deadline.
                                wSQL = wSQL + "','" & dPrintData(c).外国人含む
                            Else
                                ' Every household receives the same deadline from dJititaiData.
                                wSQL = wSQL + "','" & dJititaiData.申請期限日
                            End If
                            wSQL = wSQL + "','" & dPrintData(c).発送日
                            ' In Kihon mode two extra header values follow. The one bound to 加算額計
                            ' varies by municipality: the pension recipient count, the addition
                            ' target count, the reference-date postal code, or the actual 加算額計.
                            If gSystemMode = SystemMode.Kihon Then
                                wSQL = wSQL + "','" & dPrintData(c).基準額計
                                Select Case dJititaiData.市区町村名
                                    Case "valvirio", "ixbetra", "syritec", "lanrino"
                                        wSQL = wSQL + "','" & dPrintData(c).遺族障害年金受給数
                                    Case "bridevex"
                                        wSQL = wSQL + "','" & dPrintData(c).加算対象数
                                    Case "braralia"
                                        wSQL = wSQL + "','" & dPrintData(c).基準日郵便番号
                                    Case Else
                                        wSQL = wSQL + "','" & dPrintData(c).加算額計
                                End Select
                            End If
                            wSQL = wSQL + "','" & dPrintData(c).給付対象数
                            ' The loop ends with i equal to PMaxCnt + DaihyoCnt, which is the
                            ' first member index not yet printed. k picks that value up after the
                            ' 15 columns.
                            For i = 0 To PMaxCnt + DaihyoCnt - 1
                                ' Names and relationships go through SqlText. Birth date, sex,
                                ' amount and age are appended as stored.
                                wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(i))
                                wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(i))
                                If dJititaiData.市区町村名 = "ixbetra" Then
                                    ' For ixbetra the 続柄 column carries H27支給状況.
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).H27支給状況(i))
                                Else
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).続柄(i))
                                End If
                                wSQL = wSQL + "','" & dPrintData(c).生年月日(i)
                                wSQL = wSQL + "','" & dPrintData(c).性別(i)
                                ' For calsalin the 給付額 column gets '1' for an undeclared member
                                ' and an unquoted NULL otherwise. Both branches close their own
                                ' value, so the next append opens with ",'".
                                If dJititaiData.市区町村名 = "calsalin" Then
                                    wSQL = wSQL + "',"
                                    wSQL = wSQL + If(dPrintData(c).対象者(i).未申告, "'1'", "NULL")
                                Else
                                    wSQL = wSQL + "','" & dPrintData(c).給付額(i) & "'"
                                End If
                                ' The age value is left open; the next append, Kihon or not,
                                ' closes it.
                                wSQL = wSQL + ",'" & dPrintData(c).年齢(i)
                                If gSystemMode = SystemMode.Kihon Then
                                    ' In Kihon mode each member gets two more values, one for 給付対象
                                    ' and one for 申請. Each municipality branch below appends
                                    ' exactly two values.
                                    If dJititaiData.市区町村名 = "braralia" Then
                                        ' 高齢者向け給付金受給,
                                        wSQL = wSQL + "',"
                                        ' braralia 給付対象 code, first match wins: 1 for the elderly
                                        ' benefit, 2 for the survivor/disability pension, 3 for a
                                        ' personal number present, blank otherwise.
                                        If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                            wSQL = wSQL + "'1"
                                        ElseIf dPrintData(c).遺族障害年金受給(i) > 0 Then
                                            wSQL = wSQL + "'2"
                                        ElseIf Not String.IsNullOrEmpty(dPrintData(c).個人番号(i)) Then
                                            wSQL = wSQL + "'3"
                                        Else
                                            ' When no braralia code applies, this opens an empty
                                            ' literal so the 給付対象 column still receives a value.
                                            wSQL = wSQL + "'"
                                        End If
                                        ' 重複対象
                                        If Not dPrintData(c).被扶養者フラグ(i).Trim = "" And Not dPrintData(c).氏名(i).Trim = "" Then
                                            wSQL = wSQL + "','*******"
                                        Else
                                            wSQL = wSQL + "','　"
                                        End If
                                    ElseIf dJititaiData.市区町村名 = "ixbetra" Then
                                        ' For ixbetra, 給付対象 is "1" when the member has a survivor
                                        ' or disability pension count above zero, and empty
                                        ' otherwise.
                                        wSQL = wSQL + "','"
                                        If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                            wSQL = wSQL + "1"
                                        End If
                                        ' ixbetra 課税状況 codes 0, 1 and 2 become なし, 非課税 and 課税;
                                        ' any other code is written as asterisks.
                                        If dPrintData(c).課税状況(i).Trim = "0" Then
                                            wSQL = wSQL + "','なし"
                                        ElseIf dPrintData(c).課税状況(i).Trim = "1" Then
                                            wSQL = wSQL + "','非課税"
                                        ElseIf dPrintData(c).課税状況(i).Trim = "2" Then
                                            wSQL = wSQL + "','課税"
                                        Else
                                            wSQL = wSQL + "','*****"
                                        End If
                                    ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                        ' For calsalin, 給付対象 marks the pension and 申請 marks the
                                        ' elderly benefit. Either column is "1" when its count is
                                        ' above zero. Otherwise 給付対象 is empty and 申請 holds a
                                        ' full-width space.
                                        wSQL = wSQL + "','"
                                        '親の死去(遺族年金受給)
                                        If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                            wSQL = wSQL + "1"
                                        End If
                                        wSQL = wSQL + "','"
                                        ' 高齢者向け給付金受給,
                                        If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                            wSQL = wSQL + "1"
                                        Else
                                            wSQL = wSQL + "　"
                                        End If
                                    Else
                                        ' Other municipalities put the trimmed 加算対象番号 into 給付対象
                                        ' and a full-width space into 申請.
                                        wSQL = wSQL + "','" & dPrintData(c).加算対象番号(i).Trim
                                        wSQL = wSQL + "','　"
                                    End If

                                End If
                                ' The 国籍区分 column is 1 or 0 for ixbetra depending on whether 在留資格
                                ' is set, and carries 個人住民区分 for braralia.
                                If dJititaiData.市区町村名 = "ixbetra" Then
                                    If dPrintData(c).個人在留資格(i) <> "" Then
                                        wSQL = wSQL + "','1"
                                    Else
                                        wSQL = wSQL + "','0"
                                    End If
                                ElseIf dJititaiData.市区町村名 = "braralia" Then
                                    wSQL = wSQL + "','" & dPrintData(c).個人住民区分(i)
                                Else
                                    wSQL = wSQL + "','" & dPrintData(c).個人国籍区分(i)
                                End If
                                ' 個人番号 is the last value of each member, left open for the next
                                ' member or the following fixed columns to close.
                                wSQL = wSQL + "','" & dPrintData(c).個人番号(i)
                            Next

                            Select Case dJititaiData.市区町村名
                                Case "ixbetra"
                                    ' The 15 columns listed for ixbetra take the member at index
                                    ' 14. For pelmemex they repeat the member at index 0.
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(14))
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(14))
                                    wSQL = wSQL + "','" & dPrintData(c).生年月日(14)
                                    wSQL = wSQL + "','" & dPrintData(c).性別(14)
                                Case "pelmemex"
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(0))
                                    wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(0))
                                    wSQL = wSQL + "','" & dPrintData(c).生年月日(0)
                                    wSQL = wSQL + "','" & dPrintData(c).性別(0)
                            End Select

                            ' k now points at the first member that page 1 did not print.
                            ' Continuation pages start reading from there.
                            k = i
                            Select Case dJititaiData.市区町村名
                                Case "valvirio", "syritec", "lanrino"
                                    ' The 申請15 column listed for these three municipalities
                                    ' receives the 送付先住所使用 flag as "1" or "0".
                                    wSQL = wSQL + "','" & If(dPrintData(c).送付先住所使用, "1", "0")
                            End Select

                            Select Case dJititaiData.市区町村名
                                Case "valvirio", "ixvezo", "syritec", "lanrino"
                                    ' For these municipalities, on a normal run the 問合せ先 and
                                    ' 問合せ先電話 columns carry the household's two 基準住所 lines. With
                                    ' chkFubi or chkKumi checked, they carry the municipality's
                                    ' contact details instead.
                                    If chkFubi.Checked = False And chkKumi.Checked = False Then
                                        wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所１)
                                        wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所２)
                                    Else
                                        wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                                        wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                                    End If
                                Case Else
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                                    wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                            End Select
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名1)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名2)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名3)
                            wSQL = wSQL + "','" & dPrintData(c).住所コード
                            If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                                ' The 審査日時 value is formatted as yyyyMMdd HHmmssfff and placed in
                                ' the 振込予定日 column listed above.
                                wSQL = wSQL + "','" & dPrintData(c).審査日時.ToString("yyyyMMdd HHmmssfff")
                            End If

                            Dim PrintText As String
                            PrintText = String.Empty
                            ' ModeDocumentText becomes the 給付金タイトル value. It is the same for every
                            ' row in this run.
                            PrintText = ModeDocumentText

                            wSQL = wSQL + "','" & SqlText(PrintText)

                            ' 不備理由 is filled only when chkFubi or chkKumi is checked. Otherwise an
                            ' empty literal keeps the positions aligned.
                            If chkFubi.Checked Or chkKumi.Checked Then
                                wSQL = wSQL + "','" & SqlText(dPrintData(c).不備理由内容)
                            Else
                                wSQL = wSQL + "','"
                            End If
                            ' On a reprint, the row keeps the household's stored 送付番号. The SCnt
                            ' counters and dシーケンス情報 are still advanced above, but they are not
                            ' written.
                            If RePrint = False Then
                                wSQL = wSQL + "','" & dシーケンス情報(ixx).SNumber & "'"
                            Else
                                wSQL = wSQL + "','" & dPrintData(c).送付番号 & "'"
                            End If
                            ' The page number is written unquoted, directly after the closing
                            ' quote of the sequence number.
                            wSQL = wSQL + "," & j
                            wSQL = wSQL + ",'" & dPrintData(c).代表者番号 & "'"
                            wSQL = wSQL + ",'" & SqlText(dPrintData(c).重複対象) & "'"

                            'ゆうちょ名義人の区別
                            '2016/08/03 削除（金融機関名に含めるように変更）
                            wSQL = wSQL + ",'" & SqlText(dPrintData(c).銀行名) & "'"

                            ' 支店名変更
                            If dJititaiData.市区町村名 = "ixbetra" Then
                                ' For ixbetra, a ゆうちょ銀行 account has its branch name replaced by
                                ' asterisks in the 口座種目 slot.
                                If dPrintData(c).銀行名 = "ゆうちょ銀行" Then ' 支店名変更
                                    wSQL = wSQL + ",'" & "******'"
                                Else
                                    wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                                End If
                            Else
                                wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                            End If
                            ' 口座番号変更
                            If dJititaiData.市区町村名 = "ixbetra" Then
                                ' The padded account number is written back into dPrintData(c). It
                                ' stays padded after this method, and later pages of the same
                                ' household find it already at full length, so padding again
                                ' changes nothing.
                                If dPrintData(c).口座番号 <> "" Then
                                    If dPrintData(c).銀行名 = "ゆうちょ銀行" Then
                                        ' ixbetra pads the account number to 8 digits for ゆうちょ銀行
                                        ' and 7 otherwise, then replaces the first four with
                                        ' asterisks. For example, 12345 becomes 0012345 and prints
                                        ' as ****345. Padding guarantees Substring(4) has at least
                                        ' four characters to skip.
                                        dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(8, "0"c)
                                    Else
                                        dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                                    End If
                                    wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"

                                Else
                                    wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                                End If

                            ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                If dPrintData(c).口座番号 <> "" Then
                                    ' calsalin always pads to 7 digits before masking, whatever
                                    ' the bank.
                                    dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                                    wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"
                                Else
                                    wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                                End If
                            Else
                                wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                            End If
                            wSQL = wSQL + ",'" & SqlText(dPrintData(c).口座名義人) & "'"
                            ' Only ixvezo lists the 記号番号 column on these rows. It receives
                            ' 口座種別コード.
                            If dJititaiData.市区町村名 = "ixvezo" Then
                                wSQL = wSQL + ",'" & dPrintData(c).口座種別コード & "'"
                            End If
                            wSQL = wSQL + " )"
                        Else
                            If dJititaiData.市区町村名 = "pelmemex" Then
                                'L123 専用に作成
                                wSQL = BuildInsertQuery_pelmemex_Tail(dPrintData(c), j, k, dシーケンス情報(ixx).SNumber)
                                k = k + (PMaxCnt - 1)
                            Else
                                wSQL = ""
                                wSQL = wSQL + "INSERT INTO 申請書 "
                                ' Continuation rows repeat only the keys, shipping date, amounts,
                                ' member columns and the shared tail. Address, mayor and
                                ' recipient-name columns are left unset on these rows.
                                wSQL = wSQL + " (バーコード,照会番号,"
                                ' The braralia continuation row repeats the running row number in
                                ' 市区町村名 under the same condition as page 1, so all pages of a
                                ' household match.
                                If dJititaiData.市区町村名 = "braralia" AndAlso (chkFubi.Checked Or chkKumi.Checked) Then
                                    ' This braralia column is added only under chkFubi or chkKumi.
                                    ' The matching value is appended right after the two barcodes
                                    ' under the same condition.
                                    wSQL = wSQL + "市区町村名,"
                                End If
                                wSQL = wSQL + "発送日,"
                                If gSystemMode = SystemMode.Kihon Then
                                    wSQL = wSQL + "基準額計,加算額計,"
                                End If
                                wSQL = wSQL + "給付対象数,"
                                ' Continuation member columns start at DaihyoCnt + 1, so the
                                ' representative's columns stay empty on later pages. With
                                ' DaihyoCnt 1 and PMaxCnt 5, columns 2 to 6 are filled.
                                For i = DaihyoCnt + 1 To PMaxCnt + DaihyoCnt
                                    wSQL = wSQL + "氏名" & i & ","
                                    wSQL = wSQL + "氏名カナ" & i & ","
                                    wSQL = wSQL + "続柄" & i & ","
                                    wSQL = wSQL + "生年月日" & i & ","
                                    wSQL = wSQL + "性別" & i & ","
                                    wSQL = wSQL + "給付額" & i & ","
                                    wSQL = wSQL + "年齢" & i & ","
                                    If gSystemMode = SystemMode.Kihon Then
                                        wSQL = wSQL + "給付対象" & i & ","
                                        wSQL = wSQL + "申請" & i & ","
                                    End If
                                    wSQL = wSQL + "国籍区分" & i & ","
                                    wSQL = wSQL + "個人番号" & i & ","
                                Next
                                wSQL = wSQL + "問合せ先,問合せ先電話,住所コード,"
                                If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                                    wSQL = wSQL + "振込予定日,"
                                End If
                                ' 給付額計 is listed here only for these four municipalities. Its
                                ' value is appended after 住所コード and the optional 振込予定日, matching
                                ' this column's position in the list.
                                Select Case dJititaiData.市区町村名
                                    Case "ixvezo", "valvirio", "syritec", "lanrino"
                                        wSQL = wSQL + "給付額計,"
                                End Select

                                wSQL = wSQL + "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
                                wSQL = wSQL + ",金融機関名,口座種目,口座番号,口座名義人"
                                Select Case dJititaiData.市区町村名
                                    Case "ixvezo"
                                        wSQL = wSQL + ",記号番号)"
                                    Case Else
                                        wSQL = wSQL + ")"
                                End Select

                                wSQL = wSQL + " VALUES ( '" & dPrintData(c).バーコード
                                wSQL = wSQL + "','" & dPrintData(c).バーコード
                                If dJititaiData.市区町村名 = "braralia" AndAlso (chkFubi.Checked Or chkKumi.Checked) Then
                                    wSQL = wSQL + "','" & (ixx + 1).ToString
                                End If
                                wSQL = wSQL + "','" & dPrintData(c).発送日
                                If gSystemMode = SystemMode.Kihon Then
                                    wSQL = wSQL + "','" & dPrintData(c).基準額計
                                    '「給付額計」編集はスキップ
                                    Select Case dJititaiData.市区町村名
                                        Case "valvirio", "ixbetra", "syritec", "lanrino"
                                            wSQL = wSQL + "','" & dPrintData(c).遺族障害年金受給数
                                        Case "bridevex"
                                            wSQL = wSQL + "','" & dPrintData(c).加算対象数
                                        Case "braralia"
                                            wSQL = wSQL + "','" & dPrintData(c).基準日郵便番号
                                        Case Else
                                            wSQL = wSQL + "','" & dPrintData(c).加算額計
                                    End Select
                                End If
                                wSQL = wSQL + "','" & dPrintData(c).給付対象数
                                ' Page 2 reads members k through k + PMaxCnt - 1. With PMaxCnt 5
                                ' and DaihyoCnt 1, page 2 reads members 6 to 10 and page 3 reads
                                ' members 11 to 15.
                                For i = k To k + PMaxCnt - 1
                                    ' An index past the upper bound of the 氏名 array gets
                                    ' placeholder values instead of member data. This keeps the
                                    ' value count equal to the column list. ixbetra and calsalin
                                    ' fill those slots with asterisks and the rest with blanks.
                                    If i > dPrintData(c).氏名.GetUpperBound(0) Then
                                        If dJititaiData.市区町村名 = "ixbetra" Then
                                            wSQL = wSQL + "','**********" ' 氏名
                                            wSQL = wSQL + "','**********" ' カナ氏名
                                            wSQL = wSQL + "','***" ' 続柄
                                            wSQL = wSQL + "','*****" ' 生年月日
                                            wSQL = wSQL + "','" ' 性別
                                            wSQL = wSQL + "','" ' 給付額
                                            wSQL = wSQL + "','" ' 年齢
                                            If gSystemMode = SystemMode.Kihon Then
                                                wSQL = wSQL + "','" '給付対象
                                                wSQL = wSQL + "','*****" '申請
                                            End If
                                            wSQL = wSQL + "','" ' 国籍区分・在留資格
                                            wSQL = wSQL + "','" '個人番号
                                        ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                            wSQL = wSQL + "','＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊" '氏名
                                            wSQL = wSQL + "','＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊" 'カナ氏名
                                            wSQL = wSQL + "','" ' 続柄
                                            wSQL = wSQL + "','＊＊＊＊＊＊＊＊＊＊" '生年月日
                                            wSQL = wSQL + "','" ' 性別
                                            wSQL = wSQL + "','" ' 給付額
                                            wSQL = wSQL + "','" ' 年齢
                                            If gSystemMode = SystemMode.Kihon Then
                                                wSQL = wSQL + "','" '給付対象
                                                wSQL = wSQL + "','　" '申請
                                            End If
                                            wSQL = wSQL + "','" ' 国籍区分
                                            wSQL = wSQL + "','" '個人番号
                                        Else
                                            wSQL = wSQL + "','" ' 氏名
                                            wSQL = wSQL + "','" ' カナ氏名
                                            wSQL = wSQL + "','" ' 続柄
                                            wSQL = wSQL + "','" ' 生年月日
                                            wSQL = wSQL + "','" ' 性別
                                            wSQL = wSQL + "','" ' 給付額
                                            wSQL = wSQL + "','" ' 年齢
                                            If gSystemMode = SystemMode.Kihon Then
                                                wSQL = wSQL + "','" '給付対象
                                                wSQL = wSQL + "','　" '申請
                                            End If
                                            wSQL = wSQL + "','" ' 国籍区分・在留資格
                                            wSQL = wSQL + "','" '個人番号
                                        End If
                                    Else
                                        ' Members that exist are written with the same per-member
                                        ' rules as page 1, including the ixbetra 課税状況 labels なし,
                                        ' 非課税 and 課税.
                                        wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(i))
                                        wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(i))
                                        If dJititaiData.市区町村名 = "ixbetra" Then
                                            wSQL = wSQL + "','" & SqlText(dPrintData(c).H27支給状況(i))
                                        Else
                                            wSQL = wSQL + "','" & SqlText(dPrintData(c).続柄(i))
                                        End If
                                        wSQL = wSQL + "','" & dPrintData(c).生年月日(i)
                                        wSQL = wSQL + "','" & dPrintData(c).性別(i)
                                        If dJititaiData.市区町村名 = "calsalin" Then
                                            wSQL = wSQL + "',"
                                            wSQL = wSQL + If(dPrintData(c).対象者(i).未申告, "'1'", "NULL")
                                        Else
                                            wSQL = wSQL + "','" & dPrintData(c).給付額(i) & "'"
                                        End If
                                        wSQL = wSQL + ",'" & dPrintData(c).年齢(i)
                                        If gSystemMode = SystemMode.Kihon Then
                                            If dJititaiData.市区町村名 = "braralia" Then
                                                ' 高齢者向け給付金受給,
                                                wSQL = wSQL + "',"
                                                If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                                    wSQL = wSQL + "'1"
                                                ElseIf dPrintData(c).遺族障害年金受給(i) > 0 Then
                                                    wSQL = wSQL + "'2"
                                                ElseIf Not String.IsNullOrEmpty(dPrintData(c).個人番号(i)) Then
                                                    wSQL = wSQL + "'3"
                                                Else
                                                    wSQL = wSQL + "'"
                                                End If
                                                ' 重複対象
                                                If Not dPrintData(c).被扶養者フラグ(i).Trim = "" And Not dPrintData(c).氏名(i).Trim = "" Then
                                                    wSQL = wSQL + "','*******"
                                                Else
                                                    wSQL = wSQL + "','　"
                                                End If
                                            ElseIf dJititaiData.市区町村名 = "ixbetra" Then
                                                wSQL = wSQL + "','"
                                                If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                                    wSQL = wSQL + "1"
                                                End If
                                                If dPrintData(c).課税状況(i).Trim = "0" Then
                                                    wSQL = wSQL + "','なし"
                                                ElseIf dPrintData(c).課税状況(i).Trim = "1" Then
                                                    wSQL = wSQL + "','非課税"
                                                ElseIf dPrintData(c).課税状況(i).Trim = "2" Then
                                                    wSQL = wSQL + "','課税"
                                                Else
                                                    wSQL = wSQL + "','*****"
                                                End If
                                            ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                                wSQL = wSQL + "','"
                                                '親の死去(遺族年金受給)
                                                If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                                    wSQL = wSQL + "1"
                                                End If
                                                wSQL = wSQL + "','"
                                                ' 高齢者向け給付金受給,
                                                If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                                    wSQL = wSQL + "1"
                                                Else
                                                    wSQL = wSQL + "　"
                                                End If
                                            Else
                                                wSQL = wSQL + "','" & dPrintData(c).加算対象番号(i).Trim
                                                wSQL = wSQL + "','　"
                                            End If
                                        End If
                                        If dJititaiData.市区町村名 = "ixbetra" Then
                                            If dPrintData(c).個人在留資格(i) <> "" Then
                                                wSQL = wSQL + "','1"
                                            Else
                                                wSQL = wSQL + "','0"
                                            End If
                                        ElseIf dJititaiData.市区町村名 = "braralia" Then
                                            wSQL = wSQL + "','" & dPrintData(c).個人住民区分(i)
                                        Else
                                            wSQL = wSQL + "','" & dPrintData(c).個人国籍区分(i)
                                        End If
                                        wSQL = wSQL + "','" & dPrintData(c).個人番号(i)
                                    End If
                                Next
                                ' After the loop, i equals k + PMaxCnt, so the next page resumes
                                ' at the first member this page did not print.
                                k = i
                                Select Case dJititaiData.市区町村名
                                    Case "valvirio", "ixvezo", "syritec", "lanrino"
                                        If chkFubi.Checked = False And chkKumi.Checked = False Then
                                            wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所１)
                                            wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所２)
                                        Else
                                            wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                                            wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                                        End If
                                    Case Else
                                        wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                                        wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                                End Select
                                wSQL = wSQL + "','" & dPrintData(c).住所コード
                                If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                                    wSQL = wSQL + "','" & dPrintData(c).審査日時.ToString("yyyyMMdd HHmmssfff")
                                End If
                                ' 給付額計 is only in the continuation column list for these
                                ' municipalities; ixvezo gets asterisks instead of the amount.
                                Select Case dJititaiData.市区町村名
                                    Case "ixvezo"
                                        wSQL = wSQL + "','" + "******"
                                    Case "valvirio", "syritec", "lanrino"
                                        wSQL = wSQL + "','" & dPrintData(c).給付額計
                                End Select

                                Dim PrintText As String
                                PrintText = String.Empty
                                PrintText = ModeDocumentText

                                ' The shared tail from here on mirrors page 1: title, 不備理由,
                                ' sequence number, page, 代表者番号, and then the positional bank
                                ' fields.
                                wSQL = wSQL & "','" & SqlText(PrintText)

                                If chkFubi.Checked Or chkKumi.Checked Then
                                    wSQL = wSQL & "','" & SqlText(dPrintData(c).不備理由内容)
                                Else
                                    wSQL = wSQL & "','"
                                End If
                                If RePrint = False Then
                                    wSQL = wSQL & "','" & dシーケンス情報(ixx).SNumber & "'"
                                Else
                                    wSQL = wSQL & "','" & dPrintData(c).送付番号 & "'"
                                End If
                                wSQL = wSQL + "," & j
                                wSQL = wSQL + ",'" & dPrintData(c).代表者番号 & "'"
                                wSQL = wSQL + ",'" & SqlText(dPrintData(c).重複対象) & "'"

                                'ゆうちょ名義人の区別
                                '2016/08/03 削除（金融機関名に含めるように変更）
                                wSQL = wSQL + ",'" & SqlText(dPrintData(c).銀行名) & "'"

                                ' 支店名変更
                                If dJititaiData.市区町村名 = "ixbetra" Then
                                    If dPrintData(c).銀行名 = "ゆうちょ銀行" Then ' 支店名変更
                                        wSQL = wSQL + ",'" & "******'"
                                    Else
                                        wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                                    End If
                                Else
                                    wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                                End If
                                ' 口座番号変更
                                If dJititaiData.市区町村名 = "ixbetra" Then
                                    If dPrintData(c).口座番号 <> "" Then
                                        If dPrintData(c).銀行名 = "ゆうちょ銀行" Then
                                            dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(8, "0"c)
                                        Else
                                            dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                                        End If
                                        wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"

                                    Else
                                        wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                                    End If

                                ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                    If dPrintData(c).口座番号 <> "" Then
                                        dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                                        wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"
                                    Else
                                        wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                                    End If
                                Else
                                    wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                                End If
                                wSQL = wSQL + ",'" & SqlText(dPrintData(c).口座名義人) & "'"
                                If dJititaiData.市区町村名 = "ixvezo" Then
                                    wSQL = wSQL + ",'" & dPrintData(c).口座種別コード & "'"
                                End If
                                wSQL = wSQL + " )"
                            End If
                        End If
                        ' The handler is re-armed right before each insert. Each page is executed
                        ' as its own statement inside the open transaction. A failure on any page
                        ' jumps to ErrorExit, which rolls back every household row written so far.
                        On Error GoTo ErrorExit
                        gConElect.Execute(wSQL & ";")
                    Next

                Else


                    'システムエラー回避用
                    ixx += 1
                    ' Single-page households use the same counters as a one-page household would:
                    ' SCnt(0) for 市内外 = 0, SCnt(3) for other values, and SCnt(6) for 文字数超過 = 1.
                    ' Under chkADD with an unnamed municipality, they use SCnt(0) only.
                    If chkADD.Checked Then
                        Select Case dJititaiData.市区町村名
                            Case "syritec", "valvirio", "lanrino"
                                '新シーケンス
                                If dPrintData(c).文字数超過 = 1 Then
                                    SCnt(6) += 1
                                    dシーケンス情報(ixx).SNumber = SCnt(6)
                                Else
                                    If dPrintData(c).市内外 = 0 Then
                                        SCnt(0) += 1
                                        dシーケンス情報(ixx).SNumber = SCnt(0)
                                    Else
                                        SCnt(3) += 1
                                        dシーケンス情報(ixx).SNumber = SCnt(3)
                                    End If
                                End If
                                dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                            Case Else
                                '全入力市区町村はこの位置
                                SCnt(0) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(0)
                                dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                        End Select
                    Else
                        If dPrintData(c).文字数超過 = 1 Then
                            SCnt(6) += 1
                            dシーケンス情報(ixx).SNumber = SCnt(6)
                        Else
                            If dPrintData(c).市内外 = 0 Then
                                SCnt(0) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(0)
                            Else
                                SCnt(3) += 1
                                dシーケンス情報(ixx).SNumber = SCnt(3)
                            End If
                        End If
                        dシーケンス情報(ixx).世帯コード = dPrintData(c).世帯コード
                    End If
                    'システムエラー回避用

                    wSQL = wSQL + "INSERT INTO 申請書 "
                    ' wSQL was emptied at the top of this household's iteration, so appending here
                    ' starts a fresh statement.
                    wSQL = wSQL + " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,世帯コード,"
                    wSQL = wSQL + "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
                    If gSystemMode = SystemMode.Kihon Then
                        wSQL = wSQL + "基準額計,加算額計,"
                    End If
                    wSQL = wSQL + "給付対象数,"
                    For i = 1 To PMaxCnt + DaihyoCnt
                        wSQL = wSQL + "氏名" & i & ","
                        wSQL = wSQL + "氏名カナ" & i & ","
                        wSQL = wSQL + "続柄" & i & ","
                        wSQL = wSQL + "生年月日" & i & ","
                        wSQL = wSQL + "性別" & i & ","
                        wSQL = wSQL + "給付額" & i & ","
                        wSQL = wSQL + "年齢" & i & ","
                        If gSystemMode = SystemMode.Kihon Then
                            wSQL = wSQL + "給付対象" & i & ","
                            wSQL = wSQL + "申請" & i & ","
                        End If
                        wSQL = wSQL + "国籍区分" & i & ","
                        wSQL = wSQL + "個人番号" & i & ","
                    Next
                    Select Case dJititaiData.市区町村名
                        Case "ixbetra", "pelmemex"
                            wSQL = wSQL + "氏名15,氏名カナ15,生年月日15,性別15,"
                        Case "valvirio", "syritec", "lanrino"
                            wSQL = wSQL + "申請15,"
                    End Select
                    ' ixbetra gets 申請15 in addition to its four 15 columns. Its value is the 課税状況
                    ' label for member index 14.
                    If dJititaiData.市区町村名 = "ixbetra" Then
                        wSQL = wSQL + "申請15,"
                    End If
                    wSQL = wSQL + "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,"
                    If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                        wSQL = wSQL + "振込予定日,"
                    End If

                    wSQL = wSQL + "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
                    wSQL = wSQL + ",金融機関名,口座種目,口座番号,口座名義人"
                    ' Both cases append 記号番号, so every single-page row lists it. On multi-page
                    ' rows, only ixvezo lists it.
                    Select Case dJititaiData.市区町村名
                        Case "ixvezo"
                            wSQL = wSQL + ",記号番号)"
                        Case Else
                            wSQL = wSQL + ",記号番号)"
                    End Select

                    wSQL = wSQL + " VALUES ( '" & dPrintData(c).バーコード
                    wSQL = wSQL + "','" & dPrintData(c).バーコード
                    Select Case dJititaiData.市区町村名
                        Case "braralia"
                            ' The braralia header substitutions match page 1 of multi-page rows.
                            ' The running number ixx + 1 is the household's own dシーケンス情報 index
                            ' plus one.
                            wSQL = wSQL + "','" & SqlText(If(chkFubi.Checked Or chkKumi.Checked, (ixx + 1).ToString, dPrintData(c).未申告含む))
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).基準日住所１)
                            wSQL = wSQL + "','" & SqlText(IIf(dPrintData(c).基準日住所２.Trim = "", "　", dPrintData(c).基準日住所２))
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).本世帯コード)
                        Case "calsalin", "ixbetra", "valvirio", "ixvezo", "pelmemex", "syritec", "lanrino"
                            wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村名)
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).基準日住所１)
                            wSQL = wSQL + "','" & SqlText(IIf(dPrintData(c).基準日住所２.Trim = "", "　", dPrintData(c).基準日住所２))
                            wSQL = wSQL + "','"
                        Case Else
                            wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村名)
                            wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村長氏名)
                            wSQL = wSQL + "','" & SqlText(dJititaiData.市区町村長役職)   '2014/8/7 復活
                            wSQL = wSQL + "','"
                    End Select
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).カスタマーバーコード)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).郵便番号)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).住所1)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).住所2)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).住所3)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).住所4)

                    wSQL = wSQL + "','" & dPrintData(c).給付額計
                    If dJititaiData.市区町村名 = "braralia" Then
                        wSQL = wSQL + "','" & dPrintData(c).外国人含む
                    Else
                        wSQL = wSQL + "','" & dJititaiData.申請期限日
                    End If
                    wSQL = wSQL + "','" & dPrintData(c).発送日
                    If gSystemMode = SystemMode.Kihon Then
                        wSQL = wSQL + "','" & dPrintData(c).基準額計
                        Select Case dJititaiData.市区町村名
                            Case "valvirio", "ixbetra", "syritec", "lanrino"
                                wSQL = wSQL + "','" & dPrintData(c).遺族障害年金受給数
                            Case "bridevex"
                                wSQL = wSQL + "','" & dPrintData(c).加算対象数
                            Case "braralia"
                                wSQL = wSQL + "','" & dPrintData(c).基準日郵便番号
                            Case Else
                                wSQL = wSQL + "','" & dPrintData(c).加算額計
                        End Select
                    End If
                    wSQL = wSQL + "','" & dPrintData(c).給付対象数
                    ' The member loop writes the same column range as page 1 of a multi-page
                    ' household. Members beyond the household's count are written from whatever
                    ' the arrays hold at those indices.
                    For i = 0 To PMaxCnt + DaihyoCnt - 1
                        wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(i))
                        wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(i))
                        If dJititaiData.市区町村名 = "ixbetra" Then
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).H27支給状況(i))
                        Else
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).続柄(i))
                        End If
                        wSQL = wSQL + "','" & dPrintData(c).生年月日(i)
                        wSQL = wSQL + "','" & dPrintData(c).性別(i)
                        If dJititaiData.市区町村名 = "calsalin" Then
                            wSQL = wSQL + "',"
                            wSQL = wSQL + If(dPrintData(c).対象者(i).未申告, "'1'", "NULL")
                        Else
                            wSQL = wSQL + "','" & dPrintData(c).給付額(i) & "'"
                        End If

                        wSQL = wSQL + ",'" & dPrintData(c).年齢(i)
                        If gSystemMode = SystemMode.Kihon Then
                            If dJititaiData.市区町村名 = "braralia" Then
                                ' 高齢者向け給付金受給,
                                wSQL = wSQL + "',"
                                If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                    wSQL = wSQL + "'1"
                                ElseIf dPrintData(c).遺族障害年金受給(i) > 0 Then
                                    wSQL = wSQL + "'2"
                                ElseIf Not String.IsNullOrEmpty(dPrintData(c).個人番号(i)) Then
                                    wSQL = wSQL + "'3"
                                Else
                                    wSQL = wSQL + "'"
                                End If
                                ' 重複対象
                                If Not dPrintData(c).被扶養者フラグ(i).Trim = "" And Not dPrintData(c).氏名(i).Trim = "" Then
                                    wSQL = wSQL + "','*******"
                                Else
                                    wSQL = wSQL + "','　"
                                End If
                            ElseIf dJititaiData.市区町村名 = "ixbetra" Then
                                wSQL = wSQL + "','"
                                If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                    wSQL = wSQL + "1"
                                End If
                                If dPrintData(c).課税状況(i).Trim = "0" Then
                                    ' In single-page ixbetra rows, 課税状況 0 and 1 map to 他市 and
                                    ' ixbetra; any other code is written as asterisks.
                                    wSQL = wSQL + "','他市"
                                ElseIf dPrintData(c).課税状況(i).Trim = "1" Then
                                    wSQL = wSQL + "','ixbetra"
                                Else
                                    wSQL = wSQL + "','****"
                                End If
                            ElseIf dJititaiData.市区町村名 = "calsalin" Then
                                wSQL = wSQL + "','"
                                '親の死去(遺族年金受給)
                                If dPrintData(c).遺族障害年金受給(i) > 0 Then
                                    wSQL = wSQL + "1"
                                End If
                                wSQL = wSQL + "','"
                                ' 高齢者向け給付金受給,
                                If dPrintData(c).高齢者向け給付金受給(i) > 0 Then
                                    wSQL = wSQL + "1"
                                Else
                                    wSQL = wSQL + "　"
                                End If
                            Else
                                wSQL = wSQL + "','" & dPrintData(c).加算対象番号(i).Trim
                                wSQL = wSQL + "','　"
                            End If
                        End If
                        If dJititaiData.市区町村名 = "ixbetra" Then
                            If dPrintData(c).個人在留資格(i) <> "" Then
                                wSQL = wSQL + "','1"
                            Else
                                wSQL = wSQL + "','0"
                            End If
                        ElseIf dJititaiData.市区町村名 = "braralia" Then
                            wSQL = wSQL + "','" & dPrintData(c).個人住民区分(i)
                        Else
                            wSQL = wSQL + "','" & dPrintData(c).個人国籍区分(i)
                        End If
                        wSQL = wSQL + "','" & dPrintData(c).個人番号(i)
                    Next

                    Select Case dJititaiData.市区町村名
                        Case "ixbetra"
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(14))
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(14))
                            wSQL = wSQL + "','" & dPrintData(c).生年月日(14)
                            wSQL = wSQL + "','" & dPrintData(c).性別(14)
                            ' The ixbetra single-page row also writes the label for member index
                            ' 14 into 申請15.
                            If dPrintData(c).課税状況(14).Trim = "0" Then
                                wSQL = wSQL + "','他市"
                            ElseIf dPrintData(c).課税状況(14).Trim = "1" Then
                                wSQL = wSQL + "','ixbetra"
                            Else
                                wSQL = wSQL + "','****"
                            End If
                        Case "pelmemex"
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).氏名(0))
                            wSQL = wSQL + "','" & SqlText(dPrintData(c).カナ氏名(0))
                            wSQL = wSQL + "','" & dPrintData(c).生年月日(0)
                            wSQL = wSQL + "','" & dPrintData(c).性別(0)
                    End Select

                    Select Case dJititaiData.市区町村名
                        Case "valvirio", "syritec", "lanrino"
                            wSQL = wSQL + "','" & If(dPrintData(c).送付先住所使用, "1", "0")
                    End Select

                    Select Case dJititaiData.市区町村名
                        Case "valvirio", "ixvezo", "syritec", "lanrino"
                            If chkFubi.Checked = False And chkKumi.Checked = False Then
                                wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所１)
                                wSQL = wSQL + "','" & SqlText(dPrintData(c).基準住所２)
                            Else
                                wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                                wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                            End If
                        Case Else
                            wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先)
                            wSQL = wSQL + "','" & SqlText(dJititaiData.問合せ先電話)
                    End Select
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名1)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名2)
                    wSQL = wSQL + "','" & SqlText(dPrintData(c).送付氏名3)
                    wSQL = wSQL + "','" & dPrintData(c).住所コード
                    If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked Then
                        wSQL = wSQL + "','" & dPrintData(c).審査日時.ToString("yyyyMMdd HHmmssfff")
                    End If

                    Dim PrintText As String
                    PrintText = String.Empty
                    PrintText = ModeDocumentText

                    wSQL = wSQL & "','" & SqlText(PrintText)

                    If chkFubi.Checked Or chkKumi.Checked Then
                        wSQL = wSQL & "','" & SqlText(dPrintData(c).不備理由内容)
                    Else
                        wSQL = wSQL & "','"
                    End If
                    If RePrint = False Then
                        wSQL = wSQL & "','" & dシーケンス情報(ixx).SNumber & "'"
                    Else
                        wSQL = wSQL & "','" & dPrintData(c).送付番号 & "'"
                    End If
                    ' A single-page household is always written as page 1.
                    wSQL = wSQL + ",1"
                    wSQL = wSQL + ",'" & dPrintData(c).代表者番号 & "'"
                    wSQL = wSQL + ",'" & SqlText(dPrintData(c).重複対象) & "'"
                    wSQL = wSQL + ",'" & SqlText(dPrintData(c).銀行名) & "'"

                    ' For ixbetra, the 口座種目 slot receives the branch name, or asterisks for
                    ' ゆうちょ銀行, rather than an account-type label.
                    If dJititaiData.市区町村名 = "ixbetra" Then
                        If dPrintData(c).銀行名 = "ゆうちょ銀行" Then ' 支店名変更
                            wSQL = wSQL + ",'" & "******'"
                        Else
                            wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                        End If
                    Else
                        ' Outside ixbetra, the 口座種目 slot in single-page rows gets 普通 for code 0,
                        ' 当座 for code 1, and empty otherwise.
                        If dPrintData(c).口座種別コード = "0" Then
                            wSQL = wSQL + ",'普通'"
                        ElseIf dPrintData(c).口座種別コード = "1" Then
                            wSQL = wSQL + ",'当座'"
                        Else
                            wSQL = wSQL + ",''"
                        End If
                    End If

                    ' 口座番号変更
                    If dJititaiData.市区町村名 = "ixbetra" Then
                        If dPrintData(c).口座番号 <> "" Then
                            If dPrintData(c).銀行名 = "ゆうちょ銀行" Then
                                dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(8, "0"c)
                            Else
                                dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                            End If
                            wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"

                        Else
                            wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                        End If

                    ElseIf dJititaiData.市区町村名 = "calsalin" Then
                        If dPrintData(c).口座番号 <> "" Then
                            dPrintData(c).口座番号 = dPrintData(c).口座番号.PadLeft(7, "0"c)
                            wSQL = wSQL + ",'****" + dPrintData(c).口座番号.Substring(4, dPrintData(c).口座番号.Length - 4) + "'"
                        Else
                            wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                        End If
                    ElseIf dJititaiData.市区町村名 = "braralia" Then
                        ' braralia keeps the leading digits and masks the rest: 3 digits when
                        ' 金融機関区分 is 0, 4 when it is 1, an empty value otherwise. For example,
                        ' 1234567 with 区分 0 gives 123****. Strings.Left returns the whole value
                        ' when it is shorter.
                        If dPrintData(c).口座番号 Is Nothing Then
                            wSQL = wSQL + ",''"
                        ElseIf dPrintData(c).金融機関区分 = "0" Then
                            wSQL = wSQL + ",'" & Strings.Left(dPrintData(c).口座番号, 3) & "****'"
                        ElseIf dPrintData(c).金融機関区分 = "1" Then
                            wSQL = wSQL + ",'" & Strings.Left(dPrintData(c).口座番号, 4) & "****'"
                        Else
                            wSQL = wSQL + ",''"
                        End If
                    Else
                        wSQL = wSQL + ",'" & dPrintData(c).口座番号 & "'"
                    End If

                    wSQL = wSQL + ",'" & SqlText(dPrintData(c).口座名義人) & "'"

                    If dJititaiData.市区町村名 = "ixvezo" Then
                        wSQL = wSQL + ",'" & dPrintData(c).口座種別コード & "'"
                    Else
                        ' Elsewhere the branch name goes last, into the 記号番号 column listed for
                        ' single-page rows.
                        wSQL = wSQL + ",'" & SqlText(dPrintData(c).支店名) & "'"
                    End If
                    wSQL = wSQL + " )"

                    On Error GoTo ErrorExit
                    gConElect.Execute(wSQL & ";")
                End If

                'プログレスバー
                If (c Mod wStep) = 0 Then
                    If job_bar.Value < job_bar.Maximum Then
                        job_bar.Value += 1
                    End If
                End If
            End If
        Next
        ' All household rows are committed together, only after every household has been
        ' processed. The database is then closed before returning success.
        gConElect.CommitTrans()

        '' Accessデータベースクローズ
        Call CloseDataBase()

        On Error GoTo 0

        Return True

ErrorExit:
        ' The message shows the error description, and ErrorToString supplies the text for the
        ' error number.
        ShowErrorMessageException("印刷情報書込時(MDB)にエラーが発生しました" & vbCrLf + Err.Description, ErrorToString(Err.Number), cTitle, MessageBoxIcon.Hand)

        ' The rollback undoes the transaction that is open when the error occurs. When that is the
        ' household transaction, the settings row committed earlier stays in the .mdb.
        gConElect.RollbackTrans()

        '' Accessデータベースクローズ
        Call CloseDataBase()

        On Error GoTo 0

        Return False
    End Function

    ''' <summary>
    ''' SqlText turns Nothing into an empty string and doubles each apostrophe. For example, AB'C
    ''' becomes AB''C, so the value stays inside its single-quoted SQL literal. It is applied to the
    ''' free-text values above.
    ''' </summary>
    Private Function SqlText(ByVal pValue As String) As String
        If pValue Is Nothing Then
            Return ""
        End If
        Return pValue.Replace("'", "''")
    End Function

#Region " 任意型変数の文字列変換 Cnv "

    ''' <summary>
    ''' 任意の型の引数を文字列に変換する。
    ''' </summary>
    ''' <param name="pTarget">変換対象</param>
    ''' <returns>Cnvの値</returns>
    ''' <remarks></remarks>
    Private Function Cnv(ByVal pTarget As Object) As String

        ' Nothing becomes an empty string. Strings are tested before IsNumeric, so numeric-looking
        ' text such as "007" comes back unchanged. Only non-string numeric values go through Val;
        ' for example, the Integer 42 becomes 42 and returns as "42".
        If pTarget Is Nothing Then
            'VB.6時代の慣例にしたがい、文字列型と数値型の場合にのみ要素の値を戻す
            Return ""

        ElseIf TypeOf pTarget Is String Then
            Return CStr(pTarget)

        ElseIf IsNumeric(pTarget) Then
            ' Val returns a Double, which is implicitly converted to the String return type here.
            Return Val(CStr(pTarget))

        Else
            ' Any other object falls back to CStr. Objects that CStr cannot convert raise an
            ' exception to the caller.
            Return CStr(pTarget)

        End If

    End Function

#End Region


End Class
