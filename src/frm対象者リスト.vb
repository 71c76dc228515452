' Prints benefit application forms for the persons whose birth dates fall in a chosen period. The
' Preview and Print buttons set a mode flag and call Print, which checks the two era-formatted
' date boxes and the checkboxes, then runs GetPrintData2, MakePrintData2 and SetPrintData in that
' order before handing the generated Access file to ExecProc. GetPrintData2 loads the benefit
' category table and leaves the person query open in the shared mobjRecordSet field.
' MakePrintData2 rewinds that recordset and folds its rows into one PRINT_DATA per 支給番号.
' SetPrintData copies a template .org file to a fresh .mdb and inserts a settings row and one 申請書
' row per form, while gSystemMode picks the CHIIKI_LIFE or KOUSEI variant of views, filters and
' output columns throughout.
Imports ADODB
Imports GrapeCity.Win.BaseGrid
Imports GrapeCity.Win.WorkBook
Imports ExcelCreator

Imports System.Reflection.MethodBase

Public Class frm対象者リスト
    Inherits frm受付系画面ベース

    '----------------------------------------
    ' メンバー変数定義
    '----------------------------------------
    ''' <summary>
    ''' エラー内容
    ''' </summary>
    Protected mstrエラー内容 As String

    ''' <summary>
    ''' Recordset
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
    Protected mobjRecordSet2 As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Used as the title of every error dialog and passed to ExecProc together with the generated
    ''' .mdb path.
    ''' </summary>
    Private Const cTitle As String = "申請書印刷"

    Private dServerNow As Date
    ''' <summary>
    ''' Path of the print database without extension; SetPrintData sets it to the custom or default
    ''' location and Print appends .mdb when it calls ExecProc.
    ''' </summary>
    Private wMDB As String = ""
    ''' <summary>
    ''' Print mode written into 設定.Set1: the preview button sets "1" and the print button "0", each
    ''' just before calling Print.
    ''' </summary>
    Private dPMode As String
    ''' <summary>
    ''' User-facing failure text set by GetPrintData2; Print shows it alone, or together with
    ''' mstrエラー内容 when the database layer reported details.
    ''' </summary>
    Private ErrorMSG As String
    ''' <summary>
    ''' Filled by 続柄コード情報取得 with the キー１ values whose 属性２ is '2', in key order.
    ''' </summary>
    Private d続柄コード() As String

    ''' <summary>
    ''' Parsed from the two date boxes by Print and bound as the two parameters of the 生年月日 BETWEEN
    ''' filter, so both ends of the period are included.
    ''' </summary>
    Private d開始日, d終了日 As Date

    ''' <summary>
    ''' Set in Load from 属性１ of the label printer setting; True only when that value is "1".
    ''' </summary>
    Private LblPut As Boolean '@150204

    ''' <summary>
    ''' Set to False on load and exposed through IsUpdated.
    ''' </summary>
    Private mIsUpdated As Boolean

    ''' <summary>
    ''' One entry per 支給番号 group, built by MakePrintData2 and written row by row by SetPrintData.
    ''' </summary>
    Private dPrintData() As PRINT_DATA              '@150204
    ''' <summary>
    ''' Only reset to an empty array in GetPrintData2; its upper bound stays -1, which is what the
    ''' record-counting loop there reads.
    ''' </summary>
    Private dKyuufuData() As KYUUFU_DATA            '@150204
    Private dKojinData() As KOJIN_DATA              '@150204
    ''' <summary>
    ''' Municipality fields that SetPrintData writes unchanged into every 申請書 row.
    ''' </summary>
    Private dJititaiData As JITITAI_DATA            '@150204
    Private dFubiData() As FUBI_DATA                '@170602
    '@160407↓
    ''' <summary>
    ''' 給付金区分情報(Table:項目名フィールド:レコード番号[キー１] = 57の情報)
    ''' </summary>
    Private 給付金区分Info() As s給付金区分
    '@160407↑
#Region "定義"
    '@150204↓

    Private Structure PRINT_DATA
        ''' <summary>
        ''' One printed form: the header fields come from the representative's row, and the arrays
        ''' hold up to 15 persons, slot 0 for the representative and slots 1 to 14 for the others in
        ''' query order.
        ''' </summary>
        Dim バーコード As String
        Dim 照会番号 As String
        Dim カスタマーバーコード As String
        ''' <summary>
        ''' Postal code as "123-4567"; カスタマーバーコード holds the same seven digits without the hyphen.
        ''' </summary>
        Dim 郵便番号 As String
        Dim 住所コード As String
        ''' <summary>
        ''' 住所1 and 住所2 hold the first address line split at 20 characters; 住所3 and 住所4 hold the
        ''' second line split the same way.
        ''' </summary>
        Dim 住所1 As String
        Dim 住所2 As String

        Dim 住所3 As String
        Dim 住所4 As String
        ''' <summary>
        ''' The addressee name split into 20-character pieces.
        ''' </summary>
        Dim 送付氏名1 As String
        Dim 送付氏名2 As String
        Dim 送付氏名3 As String

        ''' <summary>
        ''' Formatted with thousands separators and a trailing 円; 加算額計 is 給付額計 minus 基準額計.
        ''' </summary>
        Dim 給付額計 As String
        Dim 基準額計 As String
        Dim 加算額計 As String

        'テーブル
        Dim 給付対象数 As String
        Dim 発送日 As String

        ''' <summary>
        ''' Each array is sized to 15 slots by MakePrintData2, and every slot starts as an empty
        ''' string.
        ''' </summary>
        Dim 氏名() As String
        Dim 続柄() As String
        Dim 生年月日() As String
        Dim 給付額() As String
        Dim 年齢() As String
        Dim 給付対象() As String
        'テーブル

        Dim 不備理由内容 As String

        Dim 世帯コード As Long
        Dim 送付番号 As Integer
        Dim 再送付番号 As Integer
    End Structure

    ''' <summary>
    ''' Municipality details repeated on every form.
    ''' </summary>
    Private Structure JITITAI_DATA
        '実施機関情報
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String
    End Structure

    ''' <summary>
    ''' Per-benefit record shape matching the 定額給付情報 columns selected by GetPrintData2.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
        Dim 世帯コード As Long
        Dim 代表者番号 As Long
        Dim バーコード As String
        Dim 申請者番号 As Long
        Dim 支給番号 As Long
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 送付番号 As Integer
        Dim 再送付番号 As Integer
    End Structure

    ''' <summary>
    ''' Person record built by 個人情報抽出データ保存 from raw 個人情報 columns.
    ''' </summary>
    Private Structure KOJIN_DATA
        Dim 個人番号 As Long
        Dim 世帯コード As Long
        Dim 氏名 As String
        Dim 生年月日 As Date
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所１ As String
        Dim 住所２ As String
        ''' <summary>
        ''' Only one of these two is filled, depending on gSystemMode.
        ''' </summary>
        Dim 定額給付額区分 As Integer               '@160122
        Dim 子育て給付金フラグ As Integer           '@160122   
    End Structure

    Private Structure FUBI_DATA
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 不備理由内容 As String
    End Structure
    '@150204↑
#End Region

    Public ReadOnly Property IsUpdated() As Boolean
        Get
            Return mIsUpdated
        End Get
    End Property

    ''' <summary>
    ''' Database name plus ".dbo.", so SQL on the current connection can name tables of the 受給者
    ''' database, e.g. a database X gives "X.dbo.個人情報".
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Same prefix for the 受付 database.
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Shared by both calendar buttons: the sender's name picks the date box, the box's current
    ''' date preselects the calendar if it parses, and an OK result writes the chosen date back in
    ''' Japanese era form.
    ''' </summary>
    Private Sub cmdカレンダー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        Dim 選択日付 As Date
        Dim objFrm As New frmカレンダー
        Dim txt As TextBox

        Select Case DirectCast(sender, Button).Name

            Case cmdカレンダー開始.Name
                txt = txt日付開始
            Case cmdカレンダー終了.Name
                txt = txt日付終了
            ' Any other sender leaves without opening the dialog.
            Case Else
                Exit Sub
        End Select
        With objFrm
            If C日付.TryParse(txt.Text, 選択日付) Then
                .選択日付 = 選択日付
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txt.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If

        End With
        ' The dialog is disposed after both OK and cancel.
        objFrm.Dispose()

    End Sub

    Private Sub cmd戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates input, then runs extraction, form building and database generation in order; each
    ''' step depends on state the previous one left in fields.
    ''' </summary>
    Private Sub Print()
        Dim blnShimei As Boolean = False
        Dim blnSeriDate As Boolean = False
        Dim sPrintPG As String
        With Me
            '開始日付が指定されていない場合
            If .txt日付開始.Text.Trim = "" Then
                Call ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            '終了日付が指定されていない場合
            If .txt日付終了.Text.Trim = "" Then
                Call ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            '開始日付・終了日付のエラーチェック
            If Not C日付.TryParse(.txt日付開始.Text, d開始日) Then
                Call ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not C日付.TryParse(.txt日付終了.Text, d終了日) Then
                Call ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Equal dates are accepted; only a start later than the end is rejected.
            If d開始日 > d終了日 Then
                Call ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The 1_x boxes are optional exclusions, so this flag is not required here; it is
            ' overwritten by SetPrintData's result later.
            If .chk1_1.Checked = True Then blnShimei = True
            If .chk1_2.Checked = True Then blnShimei = True
            If .chk2_1.Checked = True Then blnSeriDate = True
            If .chk2_2.Checked = True Then blnSeriDate = True

            ' At least one nationality box must be checked; otherwise the last group of
            ' GetPrintData2's WHERE clause would be left empty.
            If blnSeriDate = False Then
                Call ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

        End With
        ' The form stays disabled during the work so the DoEvents calls inside the loops cannot
        ' run another click into the same fields; every exit below re-enables it.
        Me.Enabled = False

        '給付データ抽出
        If GetPrintData2() = False Then
            ' mstrエラー内容 is only filled when a database call failed, so an empty value means the
            ' query ran but found no rows.
            If String.IsNullOrEmpty(mstrエラー内容) Then
                Call ShowErrorMessageCommon(ErrorMSG, cTitle, System.Windows.Forms.MessageBoxIcon.Error)
            Else
                Call ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, System.Windows.Forms.MessageBoxIcon.Error)
            End If
            Me.Enabled = True
            Exit Sub
        End If

        ' Relies on mobjRecordSet still holding the person query that GetPrintData2 ran.
        MakePrintData2()

        sPrintPG = "申請書_世帯"

        ' SetPrintData reports write failures itself, so a False here only needs to re-enable the
        ' form.
        blnShimei = SetPrintData(dPMode, sPrintPG)

        If blnShimei = False Then
            Me.Enabled = True
            Exit Sub
        End If

        ' ExecProc receives the regenerated database file with the mode row already stored in 設定.
        Call ExecProc(wMDB & ".mdb", cTitle)

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True only when the category table loaded and the person query returned at least one
    ''' row; on success the person rows stay in mobjRecordSet, with the cursor at EOF.
    ''' </summary>
    Private Function GetPrintData2() As Boolean

        Dim bRtn As Boolean = False
        Dim i As Integer

        Dim sSQL As String = ""
        Dim sWhere1 As String = ""
        Dim sWhere2 As String = ""
        Dim sWhere3 As String = ""

        Dim sWhereShimeiNo As String = ""
        Dim sWhereSeriDate As String = ""

        Dim sWhere3_1 As String = "" '国籍
        Dim sWhere3_2 As String = "" '給付区分

        ' Cleared first so Print can tell a database error from an empty result.
        mstrエラー内容 = String.Empty

        '処理バー初期化
        job_bar.Value = 0
        job_msg.Text = "出力データ抽出中..." '@150204
        ' Lets the status text repaint before the queries block the UI thread.
        Application.DoEvents()

        '給付金区分情報
        sSQL = ""
        sSQL = sSQL & "SELECT"
        sSQL = sSQL & " キー１,翻訳１,翻訳２"
        sSQL = sSQL & " FROM"
        ' CHIIKI_LIFE reads the 定額給付額区分 categories; every other mode reads the 子育て給付金区分
        ' categories.
        If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
            sSQL = sSQL & " v項目名_定額給付額区分"
        Else
            sSQL = sSQL & " v項目名_子育て給付金区分"
        End If
        sSQL = sSQL & " ORDER BY キー１"

        bRtn = データ抽出(sSQL, mobjRecordSet)
        i = -1
        ' An upper bound of -1 gives an empty array, so the first row lands at index 0.
        ReDim 給付金区分Info(i)
        If bRtn = True Then
            With mobjRecordSet
                Do Until .EOF
                    ' Entries are appended in キー１ order; later lookups index this array directly
                    ' by a person's category value.
                    i = 給付金区分Info.GetUpperBound(0) + 1
                    ReDim Preserve 給付金区分Info(i)
                    給付金区分Info(i).区分ID = CInt(mobjRecordSet.Fields("キー１").Value)
                    給付金区分Info(i).区分名称 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                    給付金区分Info(i).区分金額 = CInt(CDB.NullToZero(mobjRecordSet.Fields("翻訳２").Value))
                    .MoveNext()
                Loop
            End With
            ' Released so the same field can receive the person query below.
            mobjRecordSet = Nothing
        Else
            ErrorMSG = "給付金区分情報が取得できませんでした"
            Return (bRtn)
        End If

        '@170602↓=========================================================

        sSQL = ""
        ' 出力不備理由 is 不備理由 for status 5 with 審査結果 '1', 振込み障害理由 for status 8 with 振込み結果 '1', and NULL
        ' otherwise; 氏名 prefers the kanji name over the kana name.
        sSQL = sSQL & "SELECT [定額給付情報].[種別コード],[定額給付情報].[国籍区分],[定額給付情報].[世帯コード],"
        sSQL = sSQL & " [定額給付情報].[代表者番号],[定額給付情報].[バーコード],[定額給付情報].[申請者番号],"
        sSQL = sSQL & " [定額給付情報].[支給番号],[定額給付情報].[状態フラグ],"
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 状態フラグ = 5 AND 審査結果 = '1' THEN 不備理由"
        sSQL = sSQL & " WHEN 状態フラグ = 8 AND 振込み結果 = '1' THEN 振込み障害理由"
        sSQL = sSQL & " ELSE NULL END) AS 出力不備理由, "
        sSQL = sSQL & " [定額給付情報].[送付番号],[定額給付情報].[再送付番号],"
        sSQL = sSQL & " [個人情報].[個人番号],"
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 漢字氏名 IS NOT NULL AND 漢字氏名 <> '' THEN 漢字氏名"
        sSQL = sSQL & " ELSE カナ氏名 END) AS 氏名, "
        sSQL = sSQL & " [個人情報].[生年月日],[個人情報].[続柄コード],[個人情報].[続柄名],"
        ' Each address column cascades on which postal code is non-empty: 送付先 first, then 異動先,
        ' else 現住所. The code and both lines follow the same test, so they never mix sources.
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先郵便番号"
        sSQL = sSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先郵便番号"
        sSQL = sSQL & " ELSE 現住所郵便番号 END) AS 郵便番号, "
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所コード"
        sSQL = sSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所コード"
        sSQL = sSQL & " ELSE 現住所住所コード END) AS 住所コード, "
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所１"
        sSQL = sSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所１"
        sSQL = sSQL & " ELSE 現住所１ END) AS 住所１, "
        sSQL = sSQL & " (CASE "
        sSQL = sSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所２"
        sSQL = sSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所２"
        sSQL = sSQL & " ELSE 現住所２ END) AS 住所２, "
        sSQL = sSQL & " [個人情報].[定額給付額区分],[個人情報].[子育て給付金フラグ]"
        sSQL = sSQL & " FROM"
        ' Joined on both 世帯コード and 国籍区分, giving one row per person in each benefit record's
        ' household.
        sSQL = sSQL & " 定額給付情報 INNER JOIN " & 受給者ＤＢ物理名 & "個人情報"
        sSQL = sSQL & " ON 定額給付情報.世帯コード = " & 受給者ＤＢ物理名 & "個人情報.世帯コード"
        sSQL = sSQL & " AND 定額給付情報.国籍区分 = " & 受給者ＤＢ物理名 & "個人情報.国籍区分"
        '@170602↑=========================================================

        '---------------------------------------------------
        '個人情報抽出
        '---------------------------------------------------
        sSQL = sSQL & " WHERE ("
        ' The numeric value of gSystemMode is compared with 種別コード.
        sSQL = sSQL & " ([定額給付情報].[種別コード] = " & gSystemMode & ") "
        sSQL = sSQL & " AND ("
        ' With both exclusions set, the clause becomes "WHERE ((種別) AND (変更 AND 辞退 AND 生年月日)
        ' AND (世帯 OR 外国人))". With neither set, the period stands alone in the second group.
        If chk1_1.Checked = True Then
            '-----------------------------------------------------------------
            '　変更分を除く(現対象者のみ)
            '-----------------------------------------------------------------
            If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                ' Keeps only persons with category 1 or 2, while KOUSEI keeps persons flagged '1';
                ' in any other mode sWhere1 stays empty and no filter is added.
                sWhere1 = " (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2'))"
            ElseIf gSystemMode = DATA_KIND.KOUSEI Then
                sWhere1 = " (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付金フラグ] = '1')"
            End If
            sSQL = sSQL & sWhere1
        End If

        If chk1_2.Checked = True Then
            '-----------------------------------------------------------------
            '　辞退分を除く
            '-----------------------------------------------------------------
            If sWhere1 <> "" Then sSQL = sSQL & " AND "
            ' The AND is only added when the first exclusion produced text.
            If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                ' Drops persons whose decline flag equals the 辞退 code, compared as text.
                sWhere2 = " (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付辞退フラグ] <> '" & CInt(PersonDeclineCode.辞退).ToString & "')"
            ElseIf gSystemMode = DATA_KIND.KOUSEI Then
                sWhere2 = " (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付辞退フラグ] <> '" & CInt(PersonDeclineCode.辞退).ToString & "')"
            End If
            sSQL = sSQL & sWhere2
        End If

        ' The 生年月日 period that Print checked, d開始日 to d終了日, given as parameters.
        If sWhere1 <> "" Or sWhere2 <> "" Then sSQL = sSQL & " AND "
        ' The two ? markers are bound in order to d開始日 and d終了日 by データ抽出.
        sWhereSeriDate = " (" & 受給者ＤＢ物理名 & "[個人情報].[生年月日] BETWEEN ? AND ?)"
        sSQL = sSQL & sWhereSeriDate

        ' sWhere3 and sWhereShimeiNo stay empty, but the period clause is always present, so this
        ' condition always holds and ') AND (' is always emitted.
        If sWhere1 <> "" Or sWhere2 <> "" Or sWhere3 <> "" Or sWhereShimeiNo <> "" Or sWhereSeriDate <> "" Then
            sSQL = sSQL & ") AND ("
        End If

        ' 0 selects households and 1 selects foreign registrants; when both boxes are checked, the
        ' two tests are joined with OR.
        If chk2_1.Checked = True Then
            '-----------------------------------------------------------------
            '　世帯
            '-----------------------------------------------------------------
            sWhere3_1 = " ([定額給付情報].[国籍区分] = 0) "
            sSQL = sSQL & sWhere3_1
        End If

        If chk2_2.Checked = True Then
            '-----------------------------------------------------------------
            '　外国人登録者
            '-----------------------------------------------------------------
            If sWhere3_1 <> "" Then sSQL = sSQL & " OR "
            sWhere3_2 = " ([定額給付情報].[国籍区分] = 1) "
            sSQL = sSQL & sWhere3_2
        End If

        ' Closes the nationality group and the outer WHERE parenthesis.
        sSQL = sSQL & "))"

        ' Sorting by 支給番号 first lets MakePrintData2 start a new form whenever that number changes;
        ' within a form, persons follow 世帯コード, 続柄コード, birth date and 個人番号.
        sSQL = sSQL & " ORDER BY [定額給付情報].[支給番号],"
        sSQL = sSQL & 受給者ＤＢ物理名 & "[個人情報].[世帯コード], "
        sSQL = sSQL & 受給者ＤＢ物理名 & "[個人情報].[続柄コード], "
        sSQL = sSQL & 受給者ＤＢ物理名 & "[個人情報].[生年月日], "
        sSQL = sSQL & 受給者ＤＢ物理名 & "[個人情報].[個人番号]"

        i = -1
        ReDim dKyuufuData(i)

        ' The person query gets an 1800-second timeout, and the date values fill the ? markers in
        ' order.
        bRtn = データ抽出(sSQL, mobjRecordSet, 1800, New Object() {d開始日, d終了日})
        If bRtn = True Then
            With mobjRecordSet
                Do Until .EOF
                    'レコードがあった時点でExitDo
                    i = UBound(dKyuufuData) + 1
                    ' dKyuufuData never grows, so i is 0 on every row and this never exits early;
                    ' the loop walks to EOF, leaving i at 0 when any row exists and at -1 when
                    ' none does.
                    If i > 0 Then
                        Exit Do
                    End If
                    .MoveNext()
                Loop
            End With
        End If

        ' Also covers an empty result, which is reported through ErrorMSG while mstrエラー内容 stays
        ' empty.
        If (bRtn = False) Or (i = -1) Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            job_msg.Text = ""
            bRtn = False
            Return (bRtn)
        End If
        '@150204↑
        Return (bRtn)
    End Function

    ''' <summary>
    ''' Runs a SELECT through gobjDB.RsSelect; values fills the ? placeholders in order, and Nothing
    ''' becomes an empty array. On failure the database error text is copied to mstrエラー内容 for Print
    ''' to show.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 30, Optional ByVal values() As Object = Nothing) As Boolean
        データ抽出 = False
        With gobjDB
            データ抽出 = .RsSelect(strSql, objRecordSet, intCommandTimeout, If(values, {}))
            If データ抽出 = False Then
                mstrエラー内容 = .エラー内容
            End If
        End With
    End Function

    ''' <summary>
    ''' Appends one KOJIN_DATA built from the current row of a recordset holding raw 個人情報 columns;
    ''' the array must already exist, because UBound on it fixes the new index.
    ''' </summary>
    Private Sub 個人情報抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj個人情報() As KOJIN_DATA)
        Dim index As Integer

        '********************************
        '個人番号     ：Number
        '世帯コード   ：Number
        '氏名         ：String
        '生年月日     ：Date
        '続柄コード   ：String
        '続柄名       ：String
        '住所コード   ：String
        '郵便番号     ：String
        '住所１       ：String
        '住所２       ：String
        '********************************

        '@170316↓
        index = UBound(obj個人情報) + 1
        ' Growing by one keeps earlier entries, e.g. an array ending at index 2 gains index 3.
        ReDim Preserve obj個人情報(index)
        '@170316↑

        With obj個人情報(index)
            '個人番号
            .個人番号 = CDB.NullToSpace(objRS.Fields("個人番号").Value).ToString
            '世帯コード
            .世帯コード = CDB.NullToSpace(objRS.Fields("世帯コード").Value).ToString()
            '氏名
            If CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString() <> "" Then
                ' Uses the kanji name if it is non-empty, else the kana name, matching the 氏名 CASE
                ' in GetPrintData2.
                .氏名 = CDB.NullToSpace(objRS.Fields("漢字氏名").Value).ToString()
            Else
                .氏名 = CDB.NullToSpace(objRS.Fields("カナ氏名").Value).ToString()
            End If
            '生年月日
            .生年月日 = IIf(IsDBNull(objRS.Fields("生年月日").Value), Date.MinValue, objRS.Fields("生年月日").Value)
            '続柄コード
            .続柄コード = CDB.NullToSpace(objRS.Fields("続柄コード").Value).ToString()
            '続柄名
            .続柄名 = CDB.NullToSpace(objRS.Fields("続柄名").Value).ToString()
            '郵便番号
            If CDB.NullToSpace(objRS.Fields("送付先郵便番号").Value).ToString().Trim <> "" Then
                '送付先郵便番号がある場合
                '住所コード
                .住所コード = CDB.NullToSpace(objRS.Fields("送付先住所コード").Value).ToString()
                ' Same source order as the SQL CASE, but the test is on trimmed text, so an
                ' all-space postal code counts as empty here.
                .郵便番号 = Format(objRS.Fields("送付先郵便番号").Value, "0000000")
                '住所１
                .住所１ = CDB.NullToSpace(objRS.Fields("送付先住所１").Value).ToString()
                '住所２
                .住所２ = CDB.NullToSpace(objRS.Fields("送付先住所２").Value).ToString()
            ElseIf CDB.NullToSpace(objRS.Fields("異動先郵便番号").Value).ToString().Trim <> "" Then
                '送付先郵便番号が無くて異動先郵便番号がある場合
                '住所コード
                .住所コード = CDB.NullToSpace(objRS.Fields("異動先住所コード").Value).ToString()
                .郵便番号 = Format(objRS.Fields("異動先郵便番号").Value, "0000000")
                '住所１
                .住所１ = CDB.NullToSpace(objRS.Fields("異動先住所１").Value).ToString()
                '住所２
                .住所２ = CDB.NullToSpace(objRS.Fields("異動先住所２").Value).ToString()
            Else
                '送付先郵便番号が無くて異動先郵便番号も入っていない場合
                '住所コード
                .住所コード = CDB.NullToSpace(objRS.Fields("現住所住所コード").Value).ToString()
                '@170602↓
                .郵便番号 = Format(IIf(IsDBNull(objRS.Fields("現住所郵便番号").Value), 0, objRS.Fields("現住所郵便番号").Value), "0000000")
                '@170602↑
                '住所１
                .住所１ = CDB.NullToSpace(objRS.Fields("現住所１").Value).ToString()
                '住所２
                .住所２ = CDB.NullToSpace(objRS.Fields("現住所２").Value).ToString()
            End If
            ' Only the field for the current mode is filled; the other keeps 0.
            If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                '@160122↓
                .定額給付額区分 = IIf(IsDBNull(objRS.Fields("定額給付額区分").Value), 0, objRS.Fields("定額給付額区分").Value)
                '@160122↑
            ElseIf gSystemMode = DATA_KIND.KOUSEI Then
                .子育て給付金フラグ = IIf(IsDBNull(objRS.Fields("子育て給付金フラグ").Value), 0, objRS.Fields("子育て給付金フラグ").Value)    '@160122
            End If
        End With

    End Sub


    ''' <summary>
    ''' Loads the 続柄 keys whose 属性２ is '2' into d続柄コード; the array is emptied first, so it is also
    ''' empty after a failed query.
    ''' </summary>
    Private Function 続柄コード情報取得() As Boolean

        Dim bRtn As Boolean

        bRtn = False

        Dim sSQL As String = ""
        Dim i As Integer

        ' A local recordset, so this does not disturb the person rows held in the field of the
        ' same name.
        Dim mobjRecordSet As ADODB.Recordset = Nothing

        '-------------------------------------------------
        '続柄コード抽出
        '-------------------------------------------------
        sSQL = ""
        sSQL += "SELECT"
        sSQL += " キー１"
        sSQL += " FROM"
        sSQL += " v項目名_続柄"
        sSQL += " WHERE 属性２ = '2'"

        sSQL = sSQL & " ORDER BY キー１"

        bRtn = データ抽出(sSQL, mobjRecordSet)

        ReDim d続柄コード(-1)
        If bRtn = True Then
            With mobjRecordSet
                Do Until .EOF
                    i = UBound(d続柄コード) + 1
                    ReDim Preserve d続柄コード(i)
                    d続柄コード(i) = CDB.NullToSpace(mobjRecordSet.Fields("キー１").Value).ToString
                    .MoveNext()
                Loop
            End With
        End If

        Return (bRtn)
    End Function

    ''' <summary>
    ''' Folds the sorted person rows into dPrintData, one form per 支給番号. The representative's row
    ''' supplies the address block and slot 0, and every other person takes the next slot from 1.
    ''' The running totals are rewritten after each row, so the last row of a group leaves the final
    ''' values.
    ''' </summary>
    Private Sub MakePrintData2()

        Dim i As Long
        Dim j As Long
        Dim DetailNo As Integer
        Dim RowNo As Integer
        ' Sentinel so that the first row opens a new form.
        Dim OldShimeiNo As Long = -1
        Dim TotalKingaku As Long
        Dim TotalKizyunngaku As Long
        Dim Total加算額 As Long
        Dim TotalCount As Integer

        Dim c送付種別コード As Integer '1:定期、2:再送
        Dim c国籍区分 As Integer '0:世帯、1:外国人登録
        Dim c世帯コード As Long
        Dim c代表者番号 As Long '仮で20120926

        Dim Cバーコード As String '@1501224バーコード
        Dim C申請者番号 As Long
        Dim c支給番号 As Long
        Dim c状態フラグ As Integer
        Dim c不備理由 As Integer
        Dim C送付番号 As Integer
        Dim C再送付番号 As Integer

        Dim C個人番号 As Long
        Dim c氏名 As String
        Dim C生年月日 As Date
        Dim c続柄コード As String
        Dim c続柄名 As String
        Dim c定額給付額区分 As Integer

        With mobjRecordSet
            i = -1
            ' GetPrintData2 left the cursor at EOF, so the walk must rewind first.
            .MoveFirst()
            Do Until .EOF

                ' Null numeric columns default to 0, and a null birth date defaults to
                ' Date.MinValue.
                c送付種別コード = IIf(IsDBNull(.Fields("種別コード").Value), 0, .Fields("種別コード").Value)
                c国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)
                c世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                c代表者番号 = IIf(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)
                Cバーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString
                C申請者番号 = IIf(IsDBNull(.Fields("申請者番号").Value), 0, .Fields("申請者番号").Value)
                c支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                c状態フラグ = IIf(IsDBNull(.Fields("状態フラグ").Value), 0, .Fields("状態フラグ").Value)
                c不備理由 = IIf(IsDBNull(.Fields("出力不備理由").Value), 0, .Fields("出力不備理由").Value)
                C送付番号 = IIf(IsDBNull(.Fields("送付番号").Value), 0, .Fields("送付番号").Value)
                C再送付番号 = IIf(IsDBNull(.Fields("再送付番号").Value), 0, .Fields("再送付番号").Value)

                C個人番号 = IIf(IsDBNull(.Fields("個人番号").Value), 0, .Fields("個人番号").Value)
                c氏名 = CDB.NullToSpace(.Fields("氏名").Value).ToString()
                C生年月日 = IIf(IsDBNull(.Fields("生年月日").Value), Date.MinValue, .Fields("生年月日").Value)
                c続柄コード = CDB.NullToSpace(.Fields("続柄コード").Value).ToString()
                c続柄名 = CDB.NullToSpace(.Fields("続柄名").Value).ToString()

                ' Both modes store the person's category in the same variable, which is used below
                ' as the index into 給付金区分Info.
                If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                    c定額給付額区分 = IIf(IsDBNull(.Fields("定額給付額区分").Value), 0, .Fields("定額給付額区分").Value)
                ElseIf gSystemMode = DATA_KIND.KOUSEI Then
                    c定額給付額区分 = IIf(IsDBNull(.Fields("子育て給付金フラグ").Value), 0, .Fields("子育て給付金フラグ").Value)
                End If

                ' A change of 支給番号 starts a new form; this depends on the ORDER BY in
                ' GetPrintData2 keeping each number's rows together.
                If OldShimeiNo <> c支給番号 Then
                    i += 1
                    OldShimeiNo = c支給番号
                    ' Resizing to i keeps the earlier forms of this run, and by the end drops any
                    ' entries a previous run left beyond the last index.
                    ReDim Preserve dPrintData(i)
                    dPrintData(i) = New PRINT_DATA
                    ReDim Preserve dPrintData(i).氏名(14)
                    ReDim Preserve dPrintData(i).続柄(14)
                    ReDim Preserve dPrintData(i).生年月日(14)
                    ReDim Preserve dPrintData(i).給付額(14)
                    ReDim Preserve dPrintData(i).年齢(14)
                    ReDim Preserve dPrintData(i).給付対象(14)

                    For j = 0 To 14
                        dPrintData(i).氏名(j) = ""
                        dPrintData(i).続柄(j) = ""
                        dPrintData(i).生年月日(j) = ""
                        dPrintData(i).給付額(j) = ""
                        dPrintData(i).年齢(j) = ""
                        dPrintData(i).給付対象(j) = ""
                    Next j

                    dPrintData(i).バーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString

                    '基本情報変数
                    DetailNo = 1
                    ' Totals and the next detail slot restart for each form.
                    TotalKingaku = 0
                    TotalKizyunngaku = 0
                    Total加算額 = 0
                    TotalCount = 0

                End If

                '氏名と郵便番号はNULLの場合があるので
                If C個人番号 = c代表者番号 Then
                    Dim wウンコ郵便番号 As String = Format(IIf(IsDBNull(.Fields("郵便番号").Value), 0, .Fields("郵便番号").Value), "0000000")

                    Dim wウンコ住所1 As String = CDB.NullToSpace(.Fields("住所１").Value).ToString()
                    Dim wウンコ住所2 As String = CDB.NullToSpace(.Fields("住所２").Value).ToString()
                    ' The representative always occupies slot 0 and does not advance DetailNo.
                    RowNo = 0
                    dPrintData(i).カスタマーバーコード = wウンコ郵便番号
                    ' Inserts the hyphen after three digits, e.g. "1234567" becomes "123-4567".
                    dPrintData(i).郵便番号 = wウンコ郵便番号.Substring(0, 3) & "-" & wウンコ郵便番号.Substring(3, 4)
                    dPrintData(i).住所コード = CDB.NullToSpace(.Fields("住所コード").Value).ToString()
                    If Len(wウンコ住所1) > 20 Then
                        dPrintData(i).住所1 = wウンコ住所1.Substring(0, 20)
                        dPrintData(i).住所2 = wウンコ住所1.Substring(20)
                    Else
                        dPrintData(i).住所1 = wウンコ住所1.Trim
                    End If
                    If Len(wウンコ住所2) > 20 Then
                        dPrintData(i).住所3 = wウンコ住所2.Substring(0, 20)
                        dPrintData(i).住所4 = wウンコ住所2.Substring(20)
                    Else
                        dPrintData(i).住所4 = wウンコ住所2.Trim
                    End If
                    ' Names are cut into 20-character pieces: 45 characters give 20, 20 and 5, and
                    ' 30 characters give 20 and 10.
                    If Len(c氏名) > 40 Then
                        dPrintData(i).送付氏名1 = c氏名.Substring(0, 20)
                        dPrintData(i).送付氏名2 = c氏名.Substring(20, 20)
                        dPrintData(i).送付氏名3 = c氏名.Substring(40)
                    ElseIf Len(c氏名) > 20 Then
                        dPrintData(i).送付氏名1 = c氏名.Substring(0, 20)
                        dPrintData(i).送付氏名2 = c氏名.Substring(20)
                        dPrintData(i).送付氏名3 = ""
                    Else
                        dPrintData(i).送付氏名1 = c氏名
                        dPrintData(i).送付氏名2 = ""
                        dPrintData(i).送付氏名3 = ""
                    End If

                    dPrintData(i).世帯コード = c世帯コード
                    dPrintData(i).送付番号 = C送付番号
                    dPrintData(i).再送付番号 = C再送付番号

                Else

                    ' Other persons fill slots 1, 2 and so on in query order; only 15 slots exist.
                    RowNo = DetailNo

                End If

                dPrintData(i).氏名(RowNo) = c氏名
                dPrintData(i).続柄(RowNo) = c続柄名
                dPrintData(i).生年月日(RowNo) = C日付.和暦変換(C生年月日, "gy年M月d日")    '年月　をつけて
                ' The category value indexes 給付金区分Info directly, so a person with category 2 shows
                ' the name and amount stored at position 2.
                dPrintData(i).給付額(RowNo) = 給付金区分Info(c定額給付額区分).区分名称

                TotalKingaku = TotalKingaku + 給付金区分Info(c定額給付額区分).区分金額
                ' The base total adds the amount at position 1 for every person. With 10000 at
                ' position 1 and 15000 at position 2, a household with categories 1, 1 and 2 gets
                ' 給付額計 35000, 基準額計 30000 and 加算額計 5000.
                TotalKizyunngaku = TotalKizyunngaku + 給付金区分Info(1).区分金額
                TotalCount = TotalCount + 1

                ' Age at gDATE_DATUM, the reference date set by SetgDateDatum on load.
                dPrintData(i).年齢(RowNo) = 年齢計算(Format(gDATE_DATUM, "yyyy/MM/dd"), CStr(C生年月日))

                If C個人番号 <> c代表者番号 Then
                    DetailNo = DetailNo + 1
                End If

                ' Rewritten on every row, so the group's last row leaves the complete totals.
                dPrintData(i).給付額計 = Format(TotalKingaku, "#,###,###") & "円"
                dPrintData(i).基準額計 = Format(TotalKizyunngaku, "#,###,###") & "円"
                dPrintData(i).加算額計 = Format((TotalKingaku - TotalKizyunngaku), "#,###,###") & "円"
                ' The integer count is stored as text in the string field.
                dPrintData(i).給付対象数 = TotalCount
                job_msg.Text = "出力データ格納中(" & (i + 1) & "件)..."
                Application.DoEvents()
                .MoveNext()
            Loop
        End With

    End Sub

    ''' <summary>
    ''' Builds the print database: it copies the template .org to a fresh .mdb, stores the mode and
    ''' program name in 設定, and inserts one 申請書 row per dPrintData entry inside a transaction.
    ''' Returns False when the database cannot be opened or a write fails.
    ''' </summary>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean

        Dim j As Long
        Dim i As Integer
        Dim Buf As String = ""

        wMDB = ""

        ' A template under custom\ takes precedence over the one in the application folder.
        Buf = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org", FileAttribute.Normal)

        If Buf <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        ' Any .mdb from a previous run is deleted, so every run starts from an unmodified copy of
        ' the template.
        If Dir(wMDB & ".mdb", FileAttribute.Normal) <> "" Then
            Kill(wMDB & ".mdb")
        End If
        FileCopy(wMDB & ".org", wMDB & ".mdb")

        ' When opening fails, nothing has been written yet and False is returned.
        If OpenDataBase() = False Then
            Return (False)
        End If

        job_bar.Value = 0
        job_msg.Text = "印刷データ作成中..." '@150204
        Application.DoEvents()

        '//////////////////////////
        '印刷メインテーブル
        '//////////////////////////
        Buf = ""
        ' pFlg is the preview/print mode and pPrint the form program name; Set3 gets a single
        ' space.
        Buf = Buf & "INSERT INTO 設定 (Set1,Set2,Set3)" '@150204
        Buf = Buf & " VALUES ( '" & pFlg & "','" & pPrint & "',' ')" '@150204

        gConElect.BeginTrans()
        ' The settings row is committed on its own, so a later failure rolls back only the 申請書
        ' rows.
        On Error GoTo Cleanup
        gConElect.Execute(Buf & ";")
        gConElect.CommitTrans()
        On Error GoTo 0

        gConElect.BeginTrans()

        ' All form rows go into one transaction, which is committed after the loop.
        For j = 0 To UBound(dPrintData)

            Buf = ""

            Buf = Buf & "INSERT INTO 申請書 "

            ' The column list must match the VALUES below in count and order. CHIIKI_LIFE adds
            ' 基準額計 and 加算額計, and KOUSEI adds 給付対象n after each person's five columns; both parts
            ' use the same mode tests.
            Buf = Buf & " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            Buf = Buf & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
            If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                Buf = Buf & "基準額計,加算額計,"
            End If
            Buf = Buf & "給付対象数,"

            ' Column suffixes 1 to 15 correspond to array slots 0 to 14.
            For i = 1 To 15
                Buf = Buf & "氏名" & i & ","
                Buf = Buf & "続柄" & i & ","
                Buf = Buf & "生年月日" & i & ","
                Buf = Buf & "給付額" & i & ","
                Buf = Buf & "年齢" & i & ","
                If gSystemMode = DATA_KIND.KOUSEI Then
                    Buf = Buf & "給付対象" & i & ","
                End If
            Next

            Buf = Buf & "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,"
            Buf = Buf & "給付金タイトル,不備理由)"   '@150204

            ' Every value is written as a quoted text literal, with its quotes doubled by SQL文字列.
            Buf = Buf & " VALUES ( '" & SQL文字列(dPrintData(j).バーコード)                 '１．バーコード
            ' 照会番号 receives the barcode as well.
            Buf = Buf & "','" & SQL文字列(dPrintData(j).バーコード) '仮（元照会番号取り得ず）
            Buf = Buf & "','" & SQL文字列(dJititaiData.市区町村名)           '２．市区町村名
            Buf = Buf & "','" & SQL文字列(dJititaiData.市区町村長氏名)             '３．市区町村長氏名
            Buf = Buf & "','" & SQL文字列(dJititaiData.市区町村長役職)   '４．市区町村長役職
            Buf = Buf & "','" & SQL文字列(dPrintData(j).カスタマーバーコード)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).郵便番号)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).住所1)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).住所2)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).住所3)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).住所4)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).給付額計)
            Buf = Buf & "','" & SQL文字列(dJititaiData.申請期限日)           '６．申請期限日
            Buf = Buf & "','" & SQL文字列(dPrintData(j).発送日)              '７．発送日
            If gSystemMode = DATA_KIND.CHIIKI_LIFE Then
                Buf = Buf & "','" & SQL文字列(dPrintData(j).基準額計)
                Buf = Buf & "','" & SQL文字列(dPrintData(j).加算額計)
            End If
            Buf = Buf & "','" & SQL文字列(dPrintData(j).給付対象数)

            ' Slot 0, the representative, becomes 氏名1, and each later slot takes the next suffix.
            For i = 0 To 14

                Buf = Buf & "','" & SQL文字列(dPrintData(j).氏名(i))
                Buf = Buf & "','" & SQL文字列(dPrintData(j).続柄(i))
                Buf = Buf & "','" & SQL文字列(dPrintData(j).生年月日(i))
                Buf = Buf & "','" & SQL文字列(dPrintData(j).給付額(i))
                Buf = Buf & "','" & SQL文字列(dPrintData(j).年齢(i))
                If gSystemMode = DATA_KIND.KOUSEI Then
                    Buf = Buf & "','" & SQL文字列(dPrintData(j).給付対象(i))
                End If
            Next

            Buf = Buf & "','" & SQL文字列(dJititaiData.問合せ先)           '問い合わせ先
            Buf = Buf & "','" & SQL文字列(dJititaiData.問合せ先電話)             '問い合わせ電話
            '@20130825添え状を見せるためのデータ
            Buf = Buf & "','" & SQL文字列(dPrintData(j).送付氏名1)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).送付氏名2)
            Buf = Buf & "','" & SQL文字列(dPrintData(j).送付氏名3) '@20130815

            '＊住所コード取り出ず
            Buf = Buf & "','" & SQL文字列(dPrintData(j).住所コード) '子世帯住所コード
            Dim sFusei As String = String.Empty
            '@150204↓
            sFusei = ModeDocumentText
            '@150204↑
            Buf = Buf & "','" & SQL文字列(sFusei)    '適用・不備理由
            ' By position, ModeDocumentText fills 給付金タイトル, and this trailing empty literal fills
            ' 不備理由.
            Buf = Buf & "','"  '不備項目
            Buf = Buf & "' )"

            ' Any runtime error from here jumps to Cleanup, which rolls back the open transaction.
            On Error GoTo Cleanup
            gConElect.Execute(Buf & ";")

            ' Advances the progress bar without exceeding its maximum.
            If job_bar.Value < job_bar.Maximum Then job_bar.Value += 1
        Next j

        gConElect.CommitTrans()

        Call CloseDataBase()

        On Error GoTo 0

        Return True

' Reached only through On Error: it reports the error text, rolls back the open transaction,
' closes the database and returns False.
Cleanup:
        Call ShowErrorMessageException("印刷情報書込時(MDB)にエラーが発生しました", ErrorToString(Err.Number), cTitle, System.Windows.Forms.MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        Call CloseDataBase()
        On Error GoTo 0
        Return False

    End Function

    ''' <summary>
    ''' SQL文字列リテラル用に単一引用符をエスケープします
    ''' </summary>
    Private Function SQL文字列(ByVal value As String) As String
        ' Doubling quotes keeps a value from ending the literal early, e.g. it's becomes it''s.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Preview and print differ only in the mode written to 設定.
    ''' </summary>
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        dPMode = "1"
        Call Print()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        dPMode = "0"
        Call Print()
    End Sub

    ''' <summary>
    ''' Sets the KOUSEI checkbox labels, the age reference date, the label printer setting and a
    ''' default period from today to tomorrow.
    ''' </summary>
    Private Sub frm申請書印刷_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mIsUpdated = False
        Dim bRtn As Boolean
        Dim sSQL As String

        If gSystemMode = DATA_KIND.KOUSEI Then
            chk2_1.Text = "子育て世帯臨時特例給付金（世帯）"
            chk2_2.Text = "子育て世帯臨時特例給付金（外国人登録者）"
        End If

        Call SetgDateDatum() '年齢計算のための基準となる日付をセット

        'ラベルプリンタ情報を取得
        sSQL = "SELECT [属性１],[翻訳２] "
        ' Reads 属性１ and 翻訳２ of item type 61 with key 1; if several rows match, the last one wins.
        sSQL = sSQL & " FROM [項目名] "
        sSQL = sSQL & " WHERE [項目種別コード] = '61' AND [キー1] = '1'"

        bRtn = データ抽出(sSQL, mobjRecordSet)
        If bRtn = True Then
            With mobjRecordSet
                While .EOF = False
                    LabelPrinterName = CStr(CDB.NullToSpace(.Fields("翻訳２").Value)) '@150204
                    ' A 属性１ value of "1" enables label output.
                    LblPut = IIf(CDB.NullToSpace(.Fields("属性１").Value) = "1", True, False)
                    .MoveNext()
                End While
            End With
        End If
        mobjRecordSet = Nothing

        ' Uses the same era format that the calendar dialog writes back.
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")

    End Sub

    ''' <summary>
    ''' Applies the button background images for the current ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim mode As ColorModeIndex = ColorMode
        With Me
            .cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
            .cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
            .cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
            .cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
            .cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        End With
    End Sub
End Class
