' Prints refund-request notices, one per benefit household, and then records the dispatch date
' against those households. Load fills 給付金区分Info and mFontName, and the Preview and Print buttons
' depend on both. Print then validates the form and calls the steps in a fixed order. GetPrintData
' fills dJititaiData, dKyuufuData and dKojinData. MakePrintData builds dPrintData from those
' arrays. SetPrintData writes everything into a fresh copy of the template .mdb. ExecProc receives
' that file's path, and SetSentDate stamps 返金依頼書発送日 inside a DB transaction together with history
' rows. A barcode preset in pバーコード switches the whole flow from a date-range search to a
' single-record search.
Option Strict Off
Option Explicit On
Imports ADODB
Public Class frm組戻し通知書
    Inherits frm受付系画面ベース
    ''' *****************************************************************************
    ''' <summary>不備情報を保持する構造体</summary>
    ''' *****************************************************************************
    Private Structure FUBI_DATA
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 不備理由内容 As String
    End Structure
    ''' *****************************************************************************
    ''' <summary>自治体情報を保持する構造体</summary>
    ''' *****************************************************************************
    Private Structure JITITAI_DATA
        ''' <summary>
        ''' Each field is filled from the v項目名_自治体 row whose キー１ is 1 to 6, in declaration order. A
        ''' key with no row leaves its field Nothing, which goes into the 申請書 row as an empty quoted
        ''' value.
        ''' </summary>
        Dim 市区町村名 As String                         '市区町村名
        Dim 市区町村長氏名 As String                     '市区町村長氏名
        Dim 市区町村長役職 As String                     '市区町村長役職
        Dim 申請期限日 As String                         '申請期限日
        Dim 問合せ先 As String                           '問合せ先
        Dim 問合せ先電話 As String                       '問合せ先電話
    End Structure
    ''' *****************************************************************************
    ''' <summary>個人情報を保持する構造体</summary>
    ''' *****************************************************************************
    Private Structure KOJIN_DATA
        ''' <summary>
        ''' Both key fields are assigned from text with Option Strict Off, so the text is converted
        ''' implicitly to Long on assignment.
        ''' </summary>
        Dim 個人番号 As Long                        '個人番号(key1)
        Dim 世帯コード As Long                      '世帯コード(key1)
        Dim 氏名 As String
        Dim 生年月日 As Date
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所１ As String
        Dim 住所２ As String
        ''' <summary>
        ''' Used directly as an index into 給付金区分Info. A value of 0 on the representative's row keeps
        ''' that person's name out of the slot list in MakePrintData.
        ''' </summary>
        Dim 給付額区分 As Integer
        ''' <summary>
        ''' Only the value 1 counts a person toward the refund totals and fills that person's 給付額
        ''' slot.
        ''' </summary>
        Dim 返金フラグ As Integer                             '定額給付返金フラグ・
    End Structure
    ''' *****************************************************************************
    ''' <summary>給付情報を保持する構造体</summary>
    ''' *****************************************************************************
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer           '種別コード
        Dim 国籍区分 As Integer           '国籍区分
        ''' <summary>
        ''' Joins a benefit row to its people in 個人情報, and to the household's UPDATE in SetSentDate.
        ''' </summary>
        Dim 世帯コード As Long              '世帯コード(key1)
        ''' <summary>
        ''' Compared with each person's 個人番号 to pick the addressee, whose address and name go on the
        ''' envelope fields.
        ''' </summary>
        Dim 代表者番号 As Long              '代表者番号
        Dim バーコード As String            'バーコード(key2)
        Dim 申請者番号 As Long              '申請者番号
        Dim 支給番号 As Long                '支給№(key2)
    End Structure
    ''' *****************************************************************************
    ''' <summary>印刷用データを保持する構造体</summary>
    ''' *****************************************************************************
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
        ''' <summary>
        ''' MakePrintData sizes these per-person arrays to 15 slots, 0 to 14. Slot 0 is reserved for
        ''' the representative and the other members fill slots from 1 onward.
        ''' </summary>
        Dim 氏名() As String
        Dim 続柄() As String
        Dim 生年月日() As String
        Dim 給付額() As String
        Dim 年齢() As String
        Dim 給付対象() As String
        Dim 世帯コード As Long          '世帯コード
        Dim 送付日 As Date              '送付日
        Dim 不備理由内容 As String      '不備理由内容
    End Structure
    '---------------------------------------------------------------------------
    'DBデータ取得関連の定義
    Public pバーコード As String = ""              '選択対象バーコード
    ''' <summary>
    ''' Read only in barcode mode: "1" ticks chk2_2 alone and any other value ticks chk2_1 alone.
    ''' This drives the 国籍区分 filter on the 個人情報 query.
    ''' </summary>
    Public p国籍区分 As String = ""              '選択対象国籍区分
    Public p支給番号 As String = ""             '選択対象支給番号
    ''' <summary>
    ''' Holds DB error detail from the last failed データ抽出. Print shows the detailed error form only
    ''' when this is non-empty.
    ''' </summary>
    Protected mstrエラー内容 As String
    ''' <summary>
    ''' Shared by the queries in Load and GetPrintData. Each データ抽出 call replaces it through its
    ''' ByRef argument.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
    '---------------------------------------------------------------------------
    '帳票関連の定義
    Private Const cTitle As String = "返金依頼書印刷"
    ''' <summary>
    ''' Overwritten on every municipality row from GetDate(), so the last row's value remains. A
    ''' null value gives Date.MinValue.
    ''' </summary>
    Private dServerNow As Date                        'サーバー日付
    '---------------------------------------------------------------------------
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            ' Yields a "database.dbo." prefix for three-part table names in the 個人情報 query.
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            ' Same prefix form for the accept database, used by the UPDATE in SetSentDate.
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property
    ''' <summary>
    ''' Path of the print database without its extension. SetPrintData sets it and Print appends
    ''' ".mdb" for ExecProc.
    ''' </summary>
    Private wMDB As String = ""
    ''' <summary>
    ''' "1" for preview and "0" for print, set by the button handlers. It is written as Set1 of the
    ''' 設定 row.
    ''' </summary>
    Private dPMode As String
    ''' <summary>
    ''' User-facing message set by whichever load step failed. Print and Load display it.
    ''' </summary>
    Private ErrorMSG As String
    '---------------------------------------------------------------------------
    Private d続柄コード() As String                           '続柄コード
    ''' <summary>
    ''' Parsed in Print and reused by MakePrintData (printed date) and SetSentDate (stored date).
    ''' </summary>
    Private d発送日 As Date
    ''' <summary>
    ''' The range bounds are parsed only in range mode. In barcode mode they keep earlier values,
    ''' which the barcode query does not read.
    ''' </summary>
    Private d開始日 As Date
    Private d終了日 As Date
    Private dPrintData() As PRINT_DATA
    Private dKyuufuData() As KYUUFU_DATA
    Private dKojinData() As KOJIN_DATA
    Private dJititaiData As JITITAI_DATA
    Private dFubiData() As FUBI_DATA
    '---------------------------------------------------------------------------
    Private 給付金区分Info() As s給付金区分
    '---------------------------------------------------------------------------
    Private Sub cmdカレンダー_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles _
            cmdカレンダー発送日.Click, _
            cmdカレンダー開始.Click, _
            cmdカレンダー終了.Click
        Dim Carender As New frmカレンダー
        Dim TextBoxObj As TextBox
        Dim DefaultDate As Date
        ' The sender's name picks the target text box. Any button other than the start and end
        ' buttons falls through to the dispatch-date box.
        Select Case CType(sender, Button).Name
            Case cmdカレンダー開始.Name
                TextBoxObj = txt日付開始
            Case cmdカレンダー終了.Name
                TextBoxObj = txt日付終了
            Case Else
                TextBoxObj = txt発送日
        End Select
        With Carender
            ' Seeds the calendar only when the box already holds a parsable date. Otherwise the
            ' calendar keeps its own default.
            If C日付.TryParse(TextBoxObj.Text, DefaultDate) Then
                .選択日付 = DefaultDate
            End If
            If .ShowDialog() = DialogResult.OK Then
                ' Writes back in the same era format that Load uses, so Print can parse it again.
                TextBoxObj.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' Forms shown with ShowDialog are not disposed when closed, so the calendar is released
        ' here.
        Carender.Dispose()
    End Sub
    '********************************************************************************
    '* 機能      : 戻るボタン押下時のイベント処理
    '********************************************************************************
    Private Sub cmd戻る_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cmd戻る.Click
        ' Closing raises FormClosing, which clears the preset barcode and 支給番号.
        Close()
    End Sub
    Private Sub Print()
        Dim Message As String
        Dim chk1 As Boolean = False
        Dim chk2 As Boolean = False
        ' Checks run in order and stop at the first failure: dispatch date, then, in range mode
        ' only, range start, range end, range order, and the two checkbox groups.
        If Me.txt発送日.Text.Trim = "" Then
            Message = "発送日が入力されていません"
            Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
            Exit Sub
        ElseIf C日付.TryParse(Me.txt発送日.Text, d発送日) Then
            If Me.pバーコード = "" Then
                If Me.txt日付開始.Text.Trim = "" Then
                    Message = "期間の開始日が入力されていません"
                    Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf Me.txt日付終了.Text.Trim = "" Then
                    Message = "期間の終了日が入力されていません"
                    Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf C日付.TryParse(Me.txt日付開始.Text, d開始日) = False Then
                    Message = "入力された日付が正しくありません"
                    Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf C日付.TryParse(Me.txt日付終了.Text, d終了日) = False Then
                    Message = "入力された日付が正しくありません"
                    Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf d開始日 > d終了日 Then
                    Message = "期間の終了日に開始日以前の日付が指定されています"
                    Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    With Me
                        ' At least one status box (chk1_4, chk1_5) and at least one nationality
                        ' box (chk2_1, chk2_2) must be ticked. GetPrintData builds its OR groups
                        ' from these boxes.
                        If .chk1_4.Checked = True Then chk1 = True
                        If .chk1_5.Checked = True Then chk1 = True
                        If chk1 = False Then
                            Message = "出力対象（受付状況）が選択されていません"
                            Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        If .chk2_1.Checked = True Then chk2 = True
                        If .chk2_2.Checked = True Then chk2 = True
                        If chk2 = False Then
                            Message = "出力対象（支給内容）が選択されていません"
                            Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End With
                End If
            Else
                ' In barcode mode the checkboxes are set from p国籍区分 rather than read. This makes
                ' the later 個人情報 filter select only the preset record's nationality class.
                If Me.p国籍区分 = "1" Then
                    chk2_1.Checked = False
                    chk2_2.Checked = True
                Else
                    chk2_1.Checked = True
                    chk2_2.Checked = False
                End If
            End If
        Else
            Message = "入力された日付が正しくありません"
            Me.ShowErrorMessageCommon(Message, cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' GetPrintData returns False with ErrorMSG set. The detailed message form is used only
        ' when a DB error was captured in mstrエラー内容.
        If GetPrintData() = False Then                                                  ' DBからデータを抽出・編集 
            If String.IsNullOrEmpty(Me.mstrエラー内容) = True Then
                Me.ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            Else
                Me.ShowErrorMessageException(ErrorMSG, Me.mstrエラー内容, cTitle, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        MakePrintData()                                                                 '印刷レイアウトデータ編集
        ' If writing the .mdb fails, the method stops before ExecProc and before any dispatch date
        ' is stored.
        If SetPrintData(dPMode, "申請勧奨通知書") = False Then Exit Sub       '帳票印刷データ設定
        ExecProc(Me.wMDB & ".mdb", cTitle)                                      '対象自治体帳票出力関数実行
        ' Runs after output for both preview and print, because both buttons reach this line.
        Call SetSentDate()
    End Sub
    Private Function GetPrintData() As Boolean
        Dim lngRtn As Integer
        Dim ii As Long
        Dim strSQL As String
        Dim strWORK1 As String
        Dim strWORK2 As String
        Dim strWORK3 As String
        Dim strWORK4 As String
        Dim result As Boolean = False
        strWORK1 = ""
        strWORK2 = ""
        strWORK3 = ""
        strWORK4 = ""
        ' Cleared first, so a stale error from an earlier call cannot change which message form
        ' Print uses.
        mstrエラー内容 = String.Empty
        'データ抽出（印刷対象自治体情報取得）
        strSQL = ""
        strSQL = strSQL & "SELECT"
        ' Selects GetDate() on every row so the server time arrives with the municipality items.
        strSQL = strSQL & " GetDate()AS[サーバー日時],キー１"
        strSQL = strSQL & ",翻訳１"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & gobjDBRelate.TableAccept("v項目名_自治体")
        strSQL = strSQL & " ORDER BY キー１"
        result = データ抽出(strSQL, mobjRecordSet)
        If result Then
            With Me.mobjRecordSet
                Do Until .EOF
                    ' Each row fills at most one field by its キー１. Rows with other keys are read
                    ' only for the server time.
                    If .Fields("キー１").Value = 1 Then   '市町村名
                        Me.dJititaiData.市区町村名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    If .Fields("キー１").Value = 2 Then   '市町村長氏名
                        Me.dJititaiData.市区町村長氏名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    If .Fields("キー１").Value = 3 Then   '市町村長役職
                        Me.dJititaiData.市区町村長役職 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    If .Fields("キー１").Value = 4 Then
                        Me.dJititaiData.申請期限日 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    If .Fields("キー１").Value = 5 Then
                        Me.dJititaiData.問合せ先 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    If .Fields("キー１").Value = 6 Then
                        Me.dJititaiData.問合せ先電話 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    Me.dServerNow = IIf(IsDBNull(.Fields("サーバー日時").Value), Date.MinValue, CDate(.Fields("サーバー日時").Value))
                    .MoveNext()
                Loop
            End With
        Else
            ErrorMSG = "自治体情報が取得できませんでした"
            ' Exit Function here returns the default False, because GetPrintData is never assigned
            ' on this path.
            Exit Function
        End If
        ' Range mode builds WHERE ((種別) AND (status terms) AND (nationality terms)). For example,
        ' with both status boxes and only chk2_1 ticked, the status terms are (状態フラグ = 10 AND 発送日
        ' IS NULL) OR (状態フラグ IN (10,16,17) AND 再発送日 within the range), and the nationality part is
        ' (国籍区分 = 0). Print guarantees at least one term in each group.
        If Me.pバーコード = "" Then
            'a1.請求情報より受給資格がある申請者を取得
            strSQL = ""
            strSQL = strSQL & "SELECT *"
            strSQL = strSQL & " FROM "
            strSQL = strSQL & gobjDBRelate.TableAccept("定額給付情報")
            strSQL = strSQL & " WHERE ("
            strSQL = strSQL & " (種別コード = " & gSystemMode & ") "
            strSQL = strSQL & " AND ("
            If Me.chk1_4.Checked = True Then
                strWORK1 = " (状態フラグ = 10"
                strWORK1 = strWORK1 & " AND 発送日 IS NULL )"
                strSQL = strSQL & strWORK1
            End If
            If Me.chk1_5.Checked = True Then
                If strWORK1 <> "" Then strSQL = strSQL & " OR "
                strWORK2 = " (状態フラグ IN (10,16,17)"
                ' Both range bounds are inclusive. They are formatted by To日付型 for the SQL text.
                strWORK2 = strWORK2 & " AND 再発送日 >= " & CDB.To日付型(d開始日) & ""
                strWORK2 = strWORK2 & " AND 再発送日 <= " & CDB.To日付型(d終了日) & ")"
                strSQL = strSQL & strWORK2
            End If
            If strWORK1 <> "" Or strWORK2 <> "" Then strSQL = strSQL & ") AND ("
            If Me.chk2_1.Checked = True Then
                strWORK3 = " (国籍区分 = 0) "
                strSQL = strSQL & strWORK3
            End If
            If Me.chk2_2.Checked = True Then
                If strWORK3 <> "" Then strSQL = strSQL & " OR "
                strWORK4 = " (国籍区分 = 1) "
                strSQL = strSQL & strWORK4
            End If
            strSQL = strSQL & "))"
            strSQL = strSQL & " ORDER BY 支給番号"
        Else
            strSQL = ""
            strSQL = strSQL & "SELECT *"
            strSQL = strSQL & " FROM "
            strSQL = strSQL & gobjDBRelate.TableAccept("定額給付情報")
            strSQL = strSQL & " WHERE ("
            strSQL = strSQL & " (種別コード = " & gSystemMode & ") "
            ' The barcode is quoted through SqlText so embedded single quotes stay inside the
            ' literal.
            strSQL = strSQL & " AND (バーコード ='" & SqlText(Me.pバーコード) & "')"
            strSQL = strSQL & " AND (状態フラグ IN (10,16,17)))"
        End If

        lngRtn = -1
        ' ReDim to -1 gives an empty array with UBound -1, so the first append lands at index 0.
        ReDim dKyuufuData(lngRtn)
        result = データ抽出(strSQL, mobjRecordSet, 180)
        If result Then
            With Me.mobjRecordSet
                Do Until .EOF
                    ' lngRtn is the next free index. Once it reaches 1000, indexes 0 to 999 are
                    ' filled and reading stops with a notice.
                    lngRtn = UBound(dKyuufuData) + 1
                    'ワークサイズ確認
                    If lngRtn >= 1000 Then
                        Me.ShowInformationMessage("印刷対象世帯数が1000件を越えました。" & vbNewLine & "該当世帯の最初の1000件分を出力します。", cTitle)
                        Exit Do
                    End If
                    'ワーク領域確保
                    ReDim Preserve dKyuufuData(lngRtn)
                    ' IIf evaluates both branches, but every branch only reads the field, so nulls
                    ' simply map to 0.
                    Me.dKyuufuData(lngRtn).種別コード = IIf(IsDBNull(.Fields("種別コード").Value), 0, .Fields("種別コード").Value)
                    Me.dKyuufuData(lngRtn).国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)
                    Me.dKyuufuData(lngRtn).世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                    Me.dKyuufuData(lngRtn).代表者番号 = IIf(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)
                    Me.dKyuufuData(lngRtn).バーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString
                    Me.dKyuufuData(lngRtn).申請者番号 = IIf(IsDBNull(.Fields("申請者番号").Value), 0, .Fields("申請者番号").Value)
                    Me.dKyuufuData(lngRtn).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                    .MoveNext()
                Loop
            End With
        End If
        ' lngRtn stays -1 when the query returned no rows, which is treated like a failed query.
        If result = False Or lngRtn = -1 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            result = False
            Exit Function
        End If
        'a6.個人情報より給付対象者を取得
        strWORK3 = ""
        strWORK4 = ""
        strSQL = ""
        strSQL = strSQL & "SELECT *"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " " & 受給者ＤＢ物理名 & "個人情報"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " ("
        ' One OR term per household, joined with " OR" except after the last. For codes 5 and 7
        ' this gives ( (世帯コード = 5) OR (世帯コード = 7)), up to 1000 terms.
        For ii = 0 To UBound(dKyuufuData)
            strSQL = strSQL & " (世帯コード = " & dKyuufuData(ii).世帯コード & ")"
            If ii < UBound(dKyuufuData) Then strSQL = strSQL & " OR"
        Next
        strSQL = strSQL & ")"
        ' The nationality filter is opened with " AND (" by whichever box comes first and closed
        ' once at the end. With neither box ticked, no filter is added.
        If chk2_1.Checked = True Then                               '世帯主
            strSQL = strSQL & " AND ("
            strWORK3 = " (国籍区分 = 0) "
            strSQL = strSQL & strWORK3
        End If
        If chk2_2.Checked = True Then                               '外国人
            If strWORK3 <> "" Then
                strSQL = strSQL & " OR "
            Else
                strSQL = strSQL & " AND ("
            End If
            strWORK4 = " (国籍区分 = 1) "
            strSQL = strSQL & strWORK4
        End If
        If strWORK3 <> "" Or strWORK4 <> "" Then strSQL = strSQL & ")"
        ' This order decides slot numbering in MakePrintData. Members of a household appear by
        ' relationship code, then birth date, then number.
        strSQL = strSQL & " ORDER BY 世帯コード, 続柄コード, 生年月日, 個人番号"
        lngRtn = -1
        ReDim dKojinData(lngRtn)
        result = データ抽出(strSQL, mobjRecordSet, 180)
        If result Then                                                      '個人情報が抽出できた場合
            Do Until mobjRecordSet.EOF
                個人情報抽出データ保存(mobjRecordSet, dKojinData)
                ' Tracks the last filled index, so it stays -1 only when no person row was read.
                lngRtn = UBound(dKojinData)
                mobjRecordSet.MoveNext()
            Loop
        Else
            ErrorMSG = "個人情報が取得できませんでした"
            Exit Function
        End If
        If lngRtn = -1 Then
            result = False
            ErrorMSG = "該当する個人情報が取得できませんでした"
        End If
        GetPrintData = result
    End Function
    '********************************************************************************
    '* 機能      : 引数のSQL文を用いて、レコードセットを作成する
    '********************************************************************************
    Private Function データ抽出( _
            ByVal strSql As String, _
            ByRef objRecordSet As ADODB.Recordset, _
            Optional ByVal intCommandTimeout As Integer = 30) As Boolean
        Dim result As Boolean = False
        With gobjDB
            ' Runs the query through gobjDB.RsSelect with the given timeout. On failure the DB
            ' error text is kept for Print's message choice.
            result = .RsSelect(strSql, objRecordSet, intCommandTimeout)
            If result = False Then
                mstrエラー内容 = .エラー内容
            End If
        End With
        Return result
    End Function
    '********************************************************************************
    '* 機能      : SQL文の文字列リテラル用に単一引用符を重ねる
    '********************************************************************************
    Private Shared Function SqlText(ByVal value As String) As String
        ' Nothing is returned unchanged and concatenates as an empty string. Otherwise each quote
        ' is doubled, so a'b becomes a''b.
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function
    Private Sub 個人情報抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj個人情報() As KOJIN_DATA)
        '---------------------------------------------------------------------------
        '機能: 抽出した個人情報を保存するためのサブルーチン
        '---------------------------------------------------------------------------
        Dim iPos As Integer
        ' Grows the caller's array by one and fills the new last element. Callers start from an
        ' array ReDimmed to -1.
        iPos = UBound(obj個人情報) + 1
        ReDim Preserve obj個人情報(iPos)
        With obj個人情報(iPos)
            .個人番号 = CDB.NullToSpace(objRS.Fields("個人番号").Value).ToString
            .世帯コード = CDB.NullToSpace(objRS.Fields("世帯コード").Value).ToString
            ' The kanji name is preferred, with the kana name used when the kanji name is blank.
            If CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString <> "" Then
                .氏名 = CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString                        '氏名
            Else
                .氏名 = CDB.NullToSpace(objRS.Fields("カナ氏名").Value).ToString                        '氏名
            End If
            ' A null birth date becomes Date.MinValue instead of raising on assignment.
            .生年月日 = IIf(IsDBNull(objRS.Fields("生年月日").Value), Date.MinValue, objRS.Fields("生年月日").Value) '生年月日
            .続柄コード = CDB.NullToSpace(objRS.Fields("続柄コード").Value).ToString        '続柄コード
            .続柄名 = CDB.NullToSpace(objRS.Fields("続柄名").Value).ToString        '続柄名
            ' Address priority is the send-to address, then the moved-to address, then the current
            ' address. Each level is chosen by whether its postal code is non-blank.
            If CDB.NullToSpace(objRS.Fields("送付先郵便番号").Value).ToString.Trim <> "" Then
                .住所コード = CDB.NullToSpace(objRS.Fields("送付先住所コード").Value).ToString              '住所コード
                ' Format with "0000000" left-pads a numeric code to seven digits, so 12345 becomes
                ' 0012345. MakePrintData later splits it as 3 + 4.
                .郵便番号 = Format(objRS.Fields("送付先郵便番号").Value, "0000000")                     '郵便番号
                .住所１ = CDB.NullToSpace(objRS.Fields("送付先住所１").Value).ToString                      '住所１
                .住所２ = CDB.NullToSpace(objRS.Fields("送付先住所２").Value).ToString                      '住所２
            Else
                If CDB.NullToSpace(objRS.Fields("異動先郵便番号").Value).ToString.Trim <> "" Then
                    .住所コード = CDB.NullToSpace(objRS.Fields("異動先住所コード").Value).ToString              '住所コード
                    .郵便番号 = Format(objRS.Fields("異動先郵便番号").Value, "0000000")                     '郵便番号
                    .住所１ = CDB.NullToSpace(objRS.Fields("異動先住所１").Value).ToString                      '住所１
                    .住所２ = CDB.NullToSpace(objRS.Fields("異動先住所２").Value).ToString                      '住所２
                Else
                    .住所コード = CDB.NullToSpace(objRS.Fields("現住所住所コード").Value).ToString              '住所コード
                    ' A null current postal code is formatted from 0, giving seven zeros, so the
                    ' later split still finds seven characters.
                    .郵便番号 = Format(IIf(IsDBNull(objRS.Fields("現住所郵便番号").Value), 0, objRS.Fields("現住所郵便番号").Value), "0000000")   '郵便番号
                    .住所１ = CDB.NullToSpace(objRS.Fields("現住所１").Value).ToString                      '住所１
                    .住所２ = CDB.NullToSpace(objRS.Fields("現住所２").Value).ToString                      '住所２
                End If
            End If
            ' System mode 0 reads the fixed-benefit columns and mode 1 reads the child-rearing
            ' columns. Any other mode leaves both fields 0.
            If gSystemMode = 0 Then
                .給付額区分 = IIf(IsDBNull(objRS.Fields("定額給付額区分").Value), 0, objRS.Fields("定額給付額区分").Value)      '給付額区分
                .返金フラグ = IIf(IsDBNull(objRS.Fields("臨時給付返金フラグ").Value), 0, objRS.Fields("臨時給付返金フラグ").Value)  '定額給付返金フラグ
            ElseIf gSystemMode = 1 Then
                .給付額区分 = IIf(IsDBNull(objRS.Fields("子育て給付金フラグ").Value), 0, objRS.Fields("子育て給付金フラグ").Value)        '子育て金額区分
                .返金フラグ = IIf(IsDBNull(objRS.Fields("子育て給付返金フラグ").Value), 0, objRS.Fields("子育て給付返金フラグ").Value)      '子育て給付返金フラグ
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the relationship codes whose 属性２ is '2' into d続柄コード, in キー１ order. It uses its own
    ''' recordset so the shared mobjRecordSet is untouched. On a failed query the array stays empty
    ''' and False is returned.
    ''' </summary>
    Private Function 続柄コード情報取得() As Boolean
        '---------------------------------------------------------------------------
        '機能: 続柄コード情報を取得するサブルーチン
        '
        '戻り: 取得できた場合 True
        '---------------------------------------------------------------------------
        Dim result As Boolean
        Dim MAXCOUNT As Integer
        Dim mobjRecordSet1 As ADODB.Recordset = Nothing
        result = False
        Dim strSQL As String = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " キー１"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " v項目名_続柄"
        strSQL = strSQL & " WHERE 属性２ = '2'"
        strSQL = strSQL & " ORDER BY キー１"
        result = データ抽出(strSQL, mobjRecordSet1)
        ReDim d続柄コード(-1)
        If result Then                                                      '続柄コードが抽出できた場合
            With mobjRecordSet1
                Do Until .EOF
                    MAXCOUNT = UBound(d続柄コード) + 1
                    ReDim Preserve d続柄コード(MAXCOUNT)
                    d続柄コード(MAXCOUNT) = CDB.NullToSpace(.Fields("キー１").Value).ToString
                    mobjRecordSet1.MoveNext()
                Loop
            End With
        End If
        Return result
    End Function
    Private Sub MakePrintData()
        Dim ii As Long
        Dim jj As Long
        Dim li続柄Pos As Integer
        Dim ll給付金Amount As Long
        Dim li給付額Pos As Integer
        Dim ll基準金額 As Long
        Dim ll加算額 As Long
        For ii = 0 To UBound(dKyuufuData)
            ' dPrintData is kept index-aligned with dKyuufuData, one element per household.
            ReDim Preserve dPrintData(ii)
            With dPrintData(ii)
                ReDim Preserve .氏名(14)
                ReDim Preserve .続柄(14)
                ReDim Preserve .生年月日(14)
                ReDim Preserve .給付額(14)
                ReDim Preserve .年齢(14)
                ' All 15 slots are reset to empty strings so unfilled slots print blank.
                For jj = 0 To 14
                    .氏名(jj) = ""
                    .続柄(jj) = ""
                    .生年月日(jj) = ""
                    .給付額(jj) = ""
                    .年齢(jj) = ""
                Next
                dPrintData(ii).バーコード = dKyuufuData(ii).バーコード
                dPrintData(ii).照会番号 = dKyuufuData(ii).バーコード

                dPrintData(ii).発送日 = C日付.和暦変換(Me.d発送日, "gy年M月d日")

                ' Slot 0 belongs to the representative, so other members are numbered from 1.
                li続柄Pos = 1                                                                   '本人は続柄部分が空なので初期値は1とする
                ll給付金Amount = 0
                ll基準金額 = 0
                ll加算額 = 0
                ' Scans every loaded person for each household and acts only on rows with the same
                ' 世帯コード.
                For jj = 0 To UBound(dKojinData)                                  '個人情報オブジェクトでループ
                    If dKyuufuData(ii).世帯コード = dKojinData(jj).世帯コード Then    '世帯コードがマッチした時
                        If dKojinData(jj).個人番号 = dKyuufuData(ii).代表者番号 Then   '個人番号が代表者番号と一致した時
                            ' A representative with 給付額区分 0 gets position -1, which skips the slot
                            ' writes. Any other class puts the representative in slot 0.
                            If dKojinData(jj).給付額区分 = 0 Then li給付額Pos = -1 Else li給付額Pos = 0    ' 給付額区分が０の時ポインタをマイナスに
                            ' The customer barcode field gets the unhyphenated seven-digit code.
                            ' The printed postal code is hyphenated a few lines below.
                            dPrintData(ii).カスタマーバーコード = dKojinData(jj).郵便番号
                            dPrintData(ii).郵便番号 = dKojinData(jj).郵便番号
                            dPrintData(ii).住所コード = dKojinData(jj).住所コード
                            ' Addresses are cut at 20 characters: a 25-character 住所１ gives 20
                            ' characters in 住所1 and 5 in 住所2. A short 住所２ goes to 住所4 with 住所3
                            ' left empty.
                            If Len(dKojinData(jj).住所１) > 20 Then
                                dPrintData(ii).住所1 = dKojinData(jj).住所１.Substring(0, 20)
                                dPrintData(ii).住所2 = dKojinData(jj).住所１.Substring(20)
                            Else
                                dPrintData(ii).住所1 = dKojinData(jj).住所１
                                dPrintData(ii).住所2 = ""
                            End If
                            If Len(dKojinData(jj).住所２) > 20 Then
                                dPrintData(ii).住所3 = dKojinData(jj).住所２.Substring(0, 20)
                                dPrintData(ii).住所4 = dKojinData(jj).住所２.Substring(20)
                            Else
                                dPrintData(ii).住所3 = ""
                                dPrintData(ii).住所4 = dKojinData(jj).住所２
                            End If
                            ' Inserts a hyphen after three digits, so 1234567 becomes 123-4567.
                            ' This needs at least seven characters.
                            dPrintData(ii).郵便番号 = dPrintData(ii).郵便番号.Substring(0, 3) & "-" & dPrintData(ii).郵便番号.Substring(3, 4)
                            ' Names are split into lines of 20 characters: a 45-character name
                            ' gives 20, 20 and 5.
                            If Len(dKojinData(jj).氏名) > 40 Then
                                dPrintData(ii).送付氏名1 = dKojinData(jj).氏名.Substring(0, 20)
                                dPrintData(ii).送付氏名2 = dKojinData(jj).氏名.Substring(20, 20)
                                dPrintData(ii).送付氏名3 = dKojinData(jj).氏名.Substring(40)

                            ElseIf Len(dKojinData(jj).氏名) > 20 Then
                                dPrintData(ii).送付氏名1 = dKojinData(jj).氏名.Substring(0, 20)
                                dPrintData(ii).送付氏名2 = dKojinData(jj).氏名.Substring(20)
                                dPrintData(ii).送付氏名3 = ""

                            Else
                                dPrintData(ii).送付氏名1 = dKojinData(jj).氏名
                                dPrintData(ii).送付氏名2 = ""
                                dPrintData(ii).送付氏名3 = ""

                            End If
                        Else
                            ' Non-representatives take the current relationship slot. Slots end at
                            ' 14, so at most 14 members besides the representative fit.
                            li給付額Pos = li続柄Pos
                        End If
                        If li給付額Pos >= 0 Then
                            .氏名(li給付額Pos) = dKojinData(jj).氏名
                            .続柄(li給付額Pos) = dKojinData(jj).続柄名
                        End If
                        ' Only refunding members add to the totals. Each adds its own class amount
                        ' and one copy of entry 1's amount. For two refunders with amounts 12000
                        ' and 20000, and entry 1 at 12000, the totals are 32000, base 24000 and
                        ' addition 8000.
                        If dKojinData(jj).返金フラグ = 1 Then
                            If li給付額Pos >= 0 Then .給付額(li給付額Pos) = 給付金区分Info(dKojinData(jj).給付額区分).区分名称
                            ll給付金Amount = ll給付金Amount + 給付金区分Info(dKojinData(jj).給付額区分).区分金額
                            ll基準金額 = ll基準金額 + 給付金区分Info(1).区分金額                                   '国基準額は全て同額なので区分1の金額を加算
                        End If
                        ' Only non-representatives advance the slot, so the representative never
                        ' uses a numbered slot wherever it falls in the sort order.
                        If dKojinData(jj).個人番号 <> dKyuufuData(ii).代表者番号 Then
                            li続柄Pos = li続柄Pos + 1
                        End If
                    End If
                Next
                ' The "#,###,###" format groups thousands, so 32000 becomes "32,000円". A total of
                ' 0 formats as an empty number, leaving just "円".
                dPrintData(ii).給付額計 = Format(ll給付金Amount, "#,###,###") & "円"
                dPrintData(ii).基準額計 = Format(ll基準金額, "#,###,###") & "円"
                .加算額計 = Format(ll給付金Amount - ll基準金額, "#,###,###") & "円"
            End With

        Next
    End Sub
    '---------------------------------------------------------------------------
    '印刷用データベースの作成
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean
        wMDB = ""
        Dim ii As Long
        Dim strDirName As String = ""
        ' Dir returns the file name when the file exists. A template under custom takes precedence
        ' over the one in the application folder.
        strDirName = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If strDirName <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If
        ' The previous .mdb is deleted and the .org template copied over, so each run starts from
        ' an empty template.
        If Dir(wMDB & ".mdb") <> "" Then Kill(wMDB & ".mdb")
        FileCopy(wMDB & ".org", wMDB & ".mdb")
        ' If the print database cannot be opened, Exit Function returns the default False.
        If OpenDataBase() = False Then
            Exit Function
        End If
        Dim sqlCmd As String = ""                                       '印刷設定(Font及び起動モード)
        sqlCmd = sqlCmd & "INSERT INTO 設定 (Set1,Set2,Set3)"
        ' The settings row carries the print mode, the title passed by Print, and the font name
        ' read in Load.
        sqlCmd = sqlCmd & " VALUES ( '" & SqlText(pFlg) & "','" & SqlText(pPrint) & "','" & SqlText(mFontName) & "')"
        gConElect.BeginTrans()
        ' From here any runtime error jumps to E_Rtn, which rolls back the open transaction and
        ' closes the database.
        On Error GoTo E_Rtn
        gConElect.Execute(sqlCmd & ";")
        gConElect.CommitTrans()
        On Error GoTo 0

        ' All household rows go in one transaction, so a failure rolls them all back. The settings
        ' row was already committed separately above.
        gConElect.BeginTrans()                                         '印刷データ設定設定用（世帯分）
        For ii = 0 To UBound(dPrintData)
            sqlCmd = ""
            sqlCmd = sqlCmd & "INSERT INTO 申請書 "
            sqlCmd = sqlCmd & " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            sqlCmd = sqlCmd & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
            sqlCmd = sqlCmd & "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,給付金タイトル)"
            sqlCmd = sqlCmd & " VALUES ( '" & SqlText(dPrintData(ii).バーコード)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).照会番号)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.市区町村名)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.市区町村長氏名)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.市区町村長役職)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).カスタマーバーコード)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).郵便番号)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).住所1)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).住所2)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).住所3)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).住所4)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).給付額計)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.申請期限日)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).発送日)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.問合せ先)
            sqlCmd = sqlCmd & "','" & SqlText(dJititaiData.問合せ先電話)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).送付氏名1)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).送付氏名2)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).送付氏名3)
            sqlCmd = sqlCmd & "','" & SqlText(dPrintData(ii).住所コード)
            Dim kyufuName As String = String.Empty
            ' The same title text from ModeDocumentText is written on every household row.
            kyufuName = ModeDocumentText
            sqlCmd = sqlCmd & "','" & SqlText(kyufuName)
            sqlCmd = sqlCmd & "' )"
            On Error GoTo E_Rtn
            gConElect.Execute(sqlCmd & ";")
        Next
        gConElect.CommitTrans()
        CloseDataBase()
        On Error GoTo 0

        ' Returns before the E_Rtn label, so the error handler runs only after a jump.
        Return True
E_Rtn:
        Me.ShowErrorMessageException("印刷情報設定時(MDB)にエラーが発生しました", ErrorToString(Err.Number), cTitle, MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        Return False
    End Function
    '---------------------------------------------------------------------------
    '********************************************************************************
    '* 機能 : プレビューボタン押下時の処理
    '********************************************************************************
    Private Sub cmdPreview_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cmdPreview.Click
        ' Preview mode "1" is passed as Set1 through Print.
        dPMode = "1"
        Call Print()
    End Sub
    '********************************************************************************
    '* 機能 : 印刷ボタン押下時の処理
    '********************************************************************************
    Private Sub cmdPrint_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cmdPrint.Click
        ' Print mode "0" is passed as Set1 through Print.
        dPMode = "0"
        Call Print()
    End Sub
    '********************************************************************************
    '* 機能      : フォームのClose時のイベント処理
    '********************************************************************************
    Private Sub frm申請書印刷_FormClosing( _
            ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        ' Clearing the preset makes a later Print on this instance use range mode. p国籍区分 is left
        ' as it is.
        Me.pバーコード = ""
        Me.p支給番号 = ""
    End Sub
    '********************************************************************************
    '* 機能      : フォームのLoad時のイベント処理
    '********************************************************************************
    Private Sub frm申請書印刷_Load( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles MyBase.Load
        Dim result As Boolean = False
        Dim s種別Maxpos As Integer
        Dim strSQLWORK As String
        ' System mode 1 relabels the nationality boxes for the child-rearing benefit. Their
        ' meaning as 国籍区分 0 and 1 is unchanged.
        If gSystemMode = 1 Then
            Me.chk2_1.Text = "子育て世帯臨時特例給付金（世帯）"
            Me.chk2_2.Text = "子育て世帯臨時特例給付金（外国人登録者）"
        End If
        ' Defaults are today for dispatch and range start and tomorrow for range end, all in the
        ' era format Print parses.
        txt発送日.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")
        result = False
        strSQLWORK = ""
        strSQLWORK = "SELECT"
        strSQLWORK = strSQLWORK & " キー１,翻訳１,翻訳２"
        strSQLWORK = strSQLWORK & " FROM"
        ' Mode 0 reads the fixed-benefit class view and any other mode reads the child-rearing
        ' class view. The rows become 給付金区分Info.
        If gSystemMode = 0 Then
            strSQLWORK = strSQLWORK & " v項目名_定額給付額区分"
        Else
            strSQLWORK = strSQLWORK & " v項目名_子育て給付金区分"
        End If
        strSQLWORK = strSQLWORK & " ORDER BY キー１"
        result = データ抽出(strSQLWORK, mobjRecordSet)
        s種別Maxpos = -1
        ReDim 給付金区分Info(s種別Maxpos)
        If result Then
            With mobjRecordSet
                Do Until .EOF
                    ' Appends one entry per row. Entries are positional, in キー１ order.
                    s種別Maxpos = Me.給付金区分Info.GetUpperBound(0) + 1
                    ReDim Preserve Me.給付金区分Info(s種別Maxpos)
                    Me.給付金区分Info(s種別Maxpos).区分ID = CInt(.Fields("キー１").Value)    '給付額区分
                    Me.給付金区分Info(s種別Maxpos).区分名称 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString       '表示名称
                    Me.給付金区分Info(s種別Maxpos).区分金額 = CInt(CDB.NullToZero(.Fields("翻訳２").Value))    '定額給付額・子育て金額
                    .MoveNext()
                Loop
                mobjRecordSet = Nothing
            End With
        Else
            ErrorMSG = "給付金区分情報が取得できませんでした"
            Me.ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            ' Both output buttons are disabled because MakePrintData cannot price members without
            ' the class table.
            Me.cmdPreview.Enabled = False
            Me.cmdPrint.Enabled = False
            Exit Sub
        End If
        strSQLWORK = "SELECT [属性１],[翻訳２] "
        strSQLWORK = strSQLWORK & " FROM [項目名] "
        ' Reads the report font from item type 62, key 1. When several rows match, the last one
        ' wins. With none, the font stays empty.
        strSQLWORK = strSQLWORK & " WHERE [項目種別コード] = '62' AND [キー1] = '1'"
        result = データ抽出(strSQLWORK, mobjRecordSet)
        mFontName = ""
        If result Then
            With mobjRecordSet
                Do Until .EOF
                    mFontName = CDB.NullToSpace(.Fields("翻訳２").Value)
                    .MoveNext()
                Loop
            End With
        End If
    End Sub
    '********************************************************************************
    '* 機能      : 送付日を登録する
    '********************************************************************************
    Private Sub SetSentDate()
        Dim result As Boolean = False
        Dim i As Integer
        Dim strSQLWORK As String = ""
        ' Clears pending history targets so only this run's households are recorded.
        gobjHistory.BatchTargetClear()
        ' The UPDATEs and the history insert share one transaction, so a failure at any step rolls
        ' all of them back.
        result = gobjDB.DbBeginTrans()
        If Not result Then
            Me.ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            Exit Sub
        End If
        For i = 0 To UBound(dKyuufuData)
            strSQLWORK = ""
            strSQLWORK = strSQLWORK & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            strSQLWORK = strSQLWORK & " SET "
            ' Stamps the dispatch date per household and system mode, so every row of that
            ' household for this mode gets the date, not only the printed barcode.
            strSQLWORK = strSQLWORK & " 返金依頼書発送日 = " & CDB.To日付型(d発送日)
            strSQLWORK = strSQLWORK & " WHERE"
            strSQLWORK = strSQLWORK & " 世帯コード = " & dKyuufuData(i).世帯コード
            strSQLWORK = strSQLWORK & " AND 種別コード = " & gSystemMode
            result = gobjDB.DbExecute(strSQLWORK, 60)
            If Not result Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            End If
            '履歴の場合
            If result Then
                ' The history target uses the same condition as the UPDATE, so it covers exactly
                ' the rows just changed.
                strSQLWORK = "世帯コード = " & dKyuufuData(i).世帯コード
                strSQLWORK = strSQLWORK & " AND 種別コード = " & gSystemMode
                result = gobjHistory.BatchTargetSaveProvision(strSQLWORK, HistoryAction.UPDATE)
                If Not result Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
                End If
            End If
            ' Stops at the first failed household. Its error has already been shown.
            If Not result Then Exit For
        Next
        If result Then
            'bat履歴保存
            result = gobjHistory.BatchInsertHistory()
            '失敗したらエラー処理
            If Not result Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
            End If
        End If
        If result Then
            result = gobjDB.DbCommitTrans()
            If Not result Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            End If
        End If
        ' Any failure, whether in an UPDATE, a history step or the commit, ends in a rollback.
        If Not result Then
            result = gobjDB.DbRollbackTrans()
        End If
    End Sub
    '********************************************************************************
    '* 機能 : ボタン画像を読込む
    '********************************************************************************
    Protected Overrides Sub SetModeImage()
        ' The current color mode selects the images. Calendar buttons use the common button image
        ' and the action buttons use the operate image.
        Dim modeIndex As ColorModeIndex
        modeIndex = ColorMode
        cmdカレンダー発送日.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
    End Sub
End Class
