' Builds notices for benefit households and sends them either to a print job through an Access
' database template or to a CSV file, then can write the send date back to the benefit records.
' Load reads benefit class amounts, a font name and municipality settings. Print checks the
' inputs, GetPrintData loads households into dKyuufuData and their members into dKojinData,
' MakePrintData joins them by household code into dPrintData, and Array.Sort orders the result.
' Output then runs MakeCSVFile, or SetPrintData followed by mdlACPrin.ExecProc, and SetSentDate
' can stamp 勧奨通知送付日 with history rows in one transaction. The steps pass data only through the
' form's fields, so they must run in this order; a non-empty pバーコード turns the range run into a
' single-barcode reprint.
#Region " Imports定義 "
Imports System.Text
Imports EturanKanri.CDB
#End Region

Public Class frm申請勧奨通知書
	Inherits frm受付系画面ベース

#Region " メンバー変数の定義 "

	''' <summary>
	''' One notice per household. MakePrintData fills one entry for each dKyuufuData row, and Print
	''' sorts the array by ソート through CompareTo.
	''' </summary>
	Private Structure PRINT_DATA
        Implements System.IComparable
		Public バーコード As String
		Public 照会番号 As String
		Public カスタマーバーコード As String
		Public 郵便番号 As String
		Public 住所コード As String
		Public 住所1 As String
		Public 住所2 As String
		Public 住所3 As String
		Public 住所4 As String
		Public 送付氏名1 As String
		Public 送付氏名2 As String
		Public 送付氏名3 As String
		Public 給付額計 As String
		Public 基準額計 As String
		Public 加算額計 As String
		Public 給付対象数 As String
		Public 発送日 As String
		''' <summary>
		''' MakePrintData sizes 氏名, 続柄, 生年月日, 給付額 and 年齢 to 15 slots (0 to 14) and blanks them. Slot
		''' 0 holds the household's representative and the later slots hold the other members in
		''' query order.
		''' </summary>
		Public 氏名() As String
		Public 続柄() As String
		Public 生年月日() As String
		Public 給付額() As String
		Public 年齢() As String
		Public 給付対象() As String
        Public cb住所1 As String
        Public 市内外 As Integer
        Public 代表者番号 As Int64
        Public 世帯コード As Int64
        Public 本世帯コード As Int64
        Public ソート As String
        ''' <summary>
        ''' A Nothing key sorts after any other key, and two Nothing keys are equal. ソート stays Nothing when no person row
        ''' matched the household's 代表者番号. Keys go through String.CompareTo, which is
        ''' culture-sensitive, and Array.Sort does not keep equal keys in their original order.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim other As String = DirectCast(obj, PRINT_DATA).ソート
            If Me.ソート Is Nothing Then
                Return If(other Is Nothing, 0, 1)
            End If
            If other Is Nothing Then
                Return -1
            End If
            Return Me.ソート.CompareTo(other)
        End Function
	End Structure

	''' <summary>
	''' Municipality settings read on Load from v項目名_自治体, one field per キー１ value from 1 to 6. 市区町村名
	''' also selects per-site behaviour throughout the form.
	''' </summary>
	Private Structure JITITAI_DATA
		Public 市区町村名 As String
		Public 市区町村長氏名 As String
		Public 市区町村長役職 As String
		Public 申請期限日 As String
		Public 問合せ先 As String
		Public 問合せ先電話 As String
	End Structure

	''' <summary>
	''' One person row from the second GetPrintData query, filled by 個人情報抽出データ保存. Only the benefit
	''' field for the current gSystemMode is set.
	''' </summary>
	Private Structure KOJIN_DATA
		Public 個人番号 As Int64
		Public 世帯コード As Int64
		Public 氏名 As String
		Public 生年月日 As String
		Public 続柄コード As String
		Public 続柄名 As String
		Public 郵便番号 As String
		Public 住所コード As String
		Public 住所１ As String
		Public 住所２ As String
		Public 定額給付額区分 As Integer
		Public 子育て給付金フラグ As Integer
		Public 市内外 As Integer
        Public 本世帯コード As Int64
    End Structure

	''' <summary>
	''' One household benefit record from the first GetPrintData query. Null numeric columns become
	''' 0, and the barcode goes through NullToSpace.
	''' </summary>
	Private Structure KYUUFU_DATA
		Public 種別コード As Integer
		Public 国籍区分 As Integer
		Public 世帯コード As Int64
		Public 代表者番号 As Int64
		Public バーコード As String
		Public 申請者番号 As Int64
		Public 支給番号 As Int64
	End Structure


	''' <summary>
	''' When not empty, the form prints only this barcode. Load shows pnlRePrint, Print skips the
	''' date-range checks and GetPrintData filters on it. FormClosing clears it.
	''' </summary>
	Public pバーコード As String = ""
	Public p国籍区分 As String = ""
	Public p支給番号 As String = ""
	''' <summary>
	''' Database error text from the last failed データ抽出. GetPrintData clears it first, and Print
	''' passes it as detail only when it is not empty.
	''' </summary>
	Protected mstrエラー内容 As String
	''' <summary>
	''' Shared by most queries in the form. Each データ抽出 call passes it ByRef to gobjDB.RsSelect.
	''' </summary>
	Protected mobjRecordSet As ADODB.Recordset = Nothing

	Private Const cTitle As String = "申請勧奨通知書印刷"
	Private dServerNow As Date

	''' <summary>
	''' Base path of the print database without its extension. SetPrintData sets it and Print passes
	''' wMDB &amp; ".mdb" to mdlACPrin.ExecProc; it stays empty until SetPrintData runs.
	''' </summary>
	Private wMDB As String = ""

	''' <summary>
	''' "1" from cmdPreview and "0" from cmdPrint. SetPrintData writes it as Set1 of the 設定 row, and
	''' the CSV path does not read it.
	''' </summary>
	Private dPMode As String
	''' <summary>
	''' Message for the last failure of GetPrintData or Load, shown by Print or Load.
	''' </summary>
	Private ErrorMSG As String

	''' <summary>
	''' Relationship codes with 属性２ = '2', in key order, filled by 続柄コード情報取得.
	''' </summary>
	Private d続柄コード() As String

	Private d発送日 As Date
	'開始日
	Private d開始日 As Date
	'終了日
	Private d終了日 As Date
	'回数
	Private d回数 As String
	'期間１
	Private d期間1 As String
	'期間２
	Private d期間2 As String

	'受付処理用配列
	Private dPrintData() As PRINT_DATA
	''' <summary>
	''' One entry per matching 定額給付情報 row, ordered by 支給番号 in range mode. SetSentDate updates
	''' exactly these households.
	''' </summary>
	Private dKyuufuData() As KYUUFU_DATA
	''' <summary>
	''' Person rows ordered by household code and then by display order. MakePrintData matches them
	''' to dKyuufuData by 世帯コード.
	''' </summary>
	Private dKojinData() As KOJIN_DATA
	Private dJititaiData As JITITAI_DATA

	''' <summary>
	''' Benefit classes loaded on Load in キー１ order. MakePrintData indexes the array by position,
	''' which equals 区分ID when the keys start at 0 and rise by one.
	''' </summary>
	Private 給付金区分Info() As mdlメイン.s給付金区分

#End Region

	''' <summary>
	''' Builds a database-qualified prefix from gobjIni情報.DB_DatabaseJ: a database named X gives
	''' "X.dbo.", so a table name appended to it is read from that database. 受付ＤＢ物理名 does the same
	''' with DB_DatabaseU.
	''' </summary>
	Friend ReadOnly Property 受給者ＤＢ物理名 As String
		Get
			Return gobjIni情報.DB_DatabaseJ & ".dbo."
		End Get
	End Property

	Friend ReadOnly Property 受付ＤＢ物理名 As String
		Get
			Return gobjIni情報.DB_DatabaseU & ".dbo."
		End Get
	End Property

	''' <summary>
	''' Shared by the three calendar buttons. The clicked button's name picks which text box the
	''' calendar reads from and writes back to.
	''' </summary>
	Private Sub cmdカレンダー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
			  cmdカレンダー開始.Click, cmdカレンダー終了.Click, cmdカレンダー発送日.Click

		Dim frmCalendar As New frmカレンダー
        Dim workDate As Date
        Dim txt日付 As TextBox

        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            txt日付 = txt日付開始
        ElseIf CType(sender, Button).Name = cmdカレンダー終了.Name Then
            txt日付 = txt日付終了
        Else
            txt日付 = txt発送日
        End If

		With frmCalendar
            ' The calendar opens on the box's current date only when its text parses; otherwise it
            ' keeps its own default. On OK the box gets the chosen date in era format, and on
            ' cancel the box is left unchanged.
            If C日付.TryParse(txt日付.Text, workDate) Then
                .選択日付 = workDate
            End If

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txt日付.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
			End If

		End With

		frmCalendar.Dispose()

	End Sub



	Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
		Me.Close()
	End Sub


	''' <summary>
	''' Runs one output job. It checks the inputs, loads data with GetPrintData, builds and sorts
	''' dPrintData, writes a CSV or fills the print database and prints, and finally offers to
	''' record the send date. Both buttons call it, and they differ only in dPMode.
	''' </summary>
	Private Sub Print()

        Dim status_print As Boolean = False
        Dim status_print_sute As Boolean = False

        Me.job_bar.Value = 0
        Me.job_msg.Text = ""

        ' 発送日 is required in both modes. A valid value lands in d発送日, which MakePrintData,
        ' SetSentDate and the CSV date column all read.
        If txt発送日.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("発送日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        Else
            If C日付.TryParse(txt発送日.Text, d発送日) = False Then
                Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' A range run needs both dates, with the start not after the end, at least one status box
        ' (chk1_4, chk1_5) and at least one nationality box (chk2_1, chk2_2). GetPrintData builds
        ' its WHERE parentheses from these boxes and relies on each group having one box checked.
        If pバーコード = "" Then
			'期間の入力チェック
            With Me
                If .txt日付開始.Text.Trim = "" Then
                    Me.ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf .txt日付終了.Text.Trim = "" Then
                    Me.ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf Not C日付.TryParse(.txt日付開始.Text, d開始日) Then
                    Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf Not C日付.TryParse(.txt日付終了.Text, d終了日) Then
                    Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                    Exit Sub

                ElseIf d開始日 > d終了日 Then
                    Me.ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
                    Exit Sub

                Else
                    'チェックボックスの入力チェック
                    If .chk1_4.Checked Then status_print = True
                    If .chk1_5.Checked Then status_print = True

                    If status_print = False Then
                        Me.ShowErrorMessageCommon("出力対象（受付状況）が選択されていません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If .chk2_1.Checked Then status_print_sute = True
                    If .chk2_2.Checked Then status_print_sute = True
                    If status_print_sute = False Then
                        Me.ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                End If
            End With
        ElseIf p国籍区分 = "1" Then
            ' In reprint mode the nationality boxes are set from p国籍区分. "1" keeps only chk2_2 and
            ' any other value keeps only chk2_1, so both queries filter on that one nationality.
            Me.chk2_1.Checked = False
            Me.chk2_2.Checked = True
        Else
            Me.chk2_1.Checked = True
            Me.chk2_2.Checked = False
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The form stays disabled through data loading, output and SetSentDate. The Finally block
        ' re-enables it and resets the cursor on every exit from the Try, including the early Exit
        ' Sub paths.
        Me.Enabled = False

        Try
            'レコードセットの取得
            Me.job_msg.Text = "データ取得中…"
            If GetPrintData() = False Then
                ' An empty mstrエラー内容 means the query ran but returned no rows, so only ErrorMSG is
                ' shown. Otherwise the database error text is shown with it.
                If String.IsNullOrEmpty(Me.mstrエラー内容) Then
                    Me.ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
                Else
                    Me.ShowErrorMessageException(ErrorMSG, Me.mstrエラー内容, cTitle, MessageBoxIcon.Error)
                End If

                Me.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Me.job_msg.Text = "出力データ作成中…"
            '２次元マップ作成
            MakePrintData()
            ' Sorting must come after MakePrintData, which sets each entry's ソート key. The CSV
            ' sequence column and the print database rows both follow this sorted order.
            Array.Sort(dPrintData)

            'CSVFileへ出力
            If Me.chkCSV.Checked = True Then

                ' A failed CSV returns without asking about the send date, because MakeCSVFile has
                ' already shown the error.
                status_print = MakeCSVFile()
                If status_print = True Then
                    Me.ShowInformationMessage("CSVファイルを作成しました", cTitle)
                Else
                    Exit Sub
                End If
            Else

                'M_DBへ
                status_print = SetPrintData(dPMode, "申請勧奨通知書")
                If status_print = False Then
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If

                '印刷 
                mdlACPrin.ExecProc(wMDB & ".mdb", cTitle)

            End If

            ' Asked after every successful output, preview included. Answering yes writes d発送日 to
            ' every household in dKyuufuData.
            If MessageDialog.ShowQuestion(Me, "勧奨通知送付日を更新しますか？", False) = True Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Me.job_msg.Text = "勧奨通知送付日登録中…"
                SetSentDate()

                Me.Enabled = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
        Finally
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

	''' <summary>
	''' Doubles single quotes so a value can sit inside a '...' SQL literal; for example, ab'c
	''' becomes ab''c. Nothing becomes an empty string.
	''' </summary>
	Private Function SqlText(ByVal value As String) As String
		If value Is Nothing Then
			Return ""
		End If
		Return value.Replace("'", "''")
	End Function

	''' <summary>
	''' Loads the households into dKyuufuData and their members into dKojinData with two queries,
	''' and the second query reuses the first one's WHERE text (sqlwhere) as a derived table. It
	''' returns False with ErrorMSG set when either query fails or returns no rows. It reads
	''' dJititaiData, so Load must have filled that first.
	''' </summary>
	Private Function GetPrintData() As Boolean

		Dim status As Boolean = False
		Dim cou1 As Integer, cou2 As Integer, ii As Integer

		Dim strSQL As String = ""
		Dim str申請 As String = ""
		Dim str世帯 As String = ""
		Dim str国籍区分1 As String = ""
		Dim str国籍区分2 As String = ""

        'DB異常終了の場合のエラー内容保存
        mstrエラー内容 = String.Empty

        Dim sqlwhere As String = ""

        If pバーコード = "" Then
			strSQL = ""
			strSQL = strSQL & "SELECT *"
			strSQL = strSQL & " FROM "
            strSQL = strSQL & gobjDBRelate.TableAccept("定額給付情報")
			strSQL = strSQL & " WHERE ("

            ' Both modes restrict rows to the current gSystemMode and to households with a
            ' positive 給付額計.
            strSQL = strSQL & " (種別コード = " & gSystemMode & ") AND (給付額計 > 0) "

			strSQL = strSQL & " AND ("

			'受付状況
			If Me.chk1_4.Checked = True Then
				' Status 1 is matched on 発送日 and status 3 on 再発送日, each within d開始日 to d終了日
				' inclusive. With both boxes checked the two conditions are joined with OR.
				str世帯 = " (状態フラグ = 1"
				str世帯 = str世帯 & " AND 発送日 >= " & To日付型(d開始日) & ""
				str世帯 = str世帯 & " AND 発送日 <= " & To日付型(d終了日) & ")"
				strSQL = strSQL & str世帯
			End If

			If Me.chk1_5.Checked = True Then
				If str世帯 <> "" Then
					strSQL = strSQL & " OR "
				End If

				str申請 = " (状態フラグ = 3"
				str申請 = str申請 & " AND 再発送日 >= " & To日付型(d開始日) & ""
				str申請 = str申請 & " AND 再発送日 <= " & To日付型(d終了日) & ")"
				strSQL = strSQL & str申請
			End If

			' Closes the status group and opens the nationality group. The "))" below closes the
			' nationality group and the outer WHERE parenthesis.
			If str世帯 <> "" Or str申請 <> "" Then
				strSQL = strSQL & ") AND ("
			End If

			'国籍区分
			If Me.chk2_1.Checked = True Then
				str国籍区分1 = " (国籍区分 = 0) "
				strSQL = strSQL & str国籍区分1
			End If

			If Me.chk2_2.Checked = True Then
				If str国籍区分1 <> "" Then
					strSQL = strSQL & " OR "
				End If
				str国籍区分2 = " (国籍区分 = 1) "
				strSQL = strSQL & str国籍区分2
			End If

			strSQL = strSQL & "))"
			' sqlwhere keeps the query without ORDER BY so that it can be nested as a derived
			' table in the person query.
			sqlwhere = strSQL
			strSQL = strSQL & " ORDER BY 支給番号"

		Else
			strSQL = ""
			strSQL = strSQL & "SELECT *"
			strSQL = strSQL & " FROM "
            strSQL = strSQL & gobjDBRelate.TableAccept("定額給付情報")
			strSQL = strSQL & " WHERE ("

            strSQL = strSQL & " (種別コード = " & gSystemMode & ") AND (給付額計 > 0) "

            ' A reprint matches one barcode in one of four cases: status 1, status 2, status 5
            ' when 審査結果 is '1', or status 8 when 振込み結果 is '1'. No date range applies.
            strSQL = strSQL & " AND (バーコード ='" & SqlText(pバーコード) & "')"

            strSQL = strSQL & " AND (状態フラグ = 1 OR 状態フラグ = 2"

            strSQL = strSQL & " OR (状態フラグ = 5 AND 審査結果 = '1')"
            strSQL = strSQL & " OR (状態フラグ = 8 AND 振込み結果 = '1')))"

            sqlwhere = strSQL
		End If

		' cou1 is the last filled index and cou2 is the current capacity, which starts at 10,000
		' rows.
		cou1 = -1
		cou2 = 10000
		ReDim dKyuufuData(cou2 - 1)

        ' Only the seven KYUUFU_DATA columns are fetched. sqlwhere still holds the "*" form for
        ' the join built later.
        strSQL = strSQL.Replace("*", "種別コード, 国籍区分, 世帯コード, 代表者番号, バーコード, 申請者番号, 支給番号")

        ' 9600 is passed as the command timeout for this query, against 30 for the settings
        ' queries.
        status = データ抽出(strSQL, mobjRecordSet, 9600)

        If status = True Then
            With mobjRecordSet
                Do Until .EOF

                    cou1 += 1

                    '一般は一度に1万件までしか出力できないので
                    If Not Me.chkCSV.Checked Then
                        If cou1 >= cou2 Then
                            Me.ShowInformationMessage("印刷対象世帯数が" & cou2.ToString() & "件を越えました。" & ControlChars.CrLf & "該当世帯の最初の" & cou2.ToString() & "件分を出力します。", cTitle)
                            Exit Do
                        End If
                    Else
                        If cou1 >= cou2 Then
                            cou2 = cou2 + 10000
                            ReDim Preserve dKyuufuData(cou2 - 1)
                        End If
                    End If

                    '種別コード
                    dKyuufuData(cou1).種別コード = IIf(IsDBNull(.Fields("種別コード").Value), 0, .Fields("種別コード").Value)
                    '国籍区分
                    dKyuufuData(cou1).国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)
                    '世帯コード
                    dKyuufuData(cou1).世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)

                    '代表者番号
                    dKyuufuData(cou1).代表者番号 = IIf(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)

                    'バーコード
                    dKyuufuData(cou1).バーコード = NullToSpace(.Fields("バーコード").Value).ToString()

                    '申請者番号
                    dKyuufuData(cou1).申請者番号 = IIf(IsDBNull(.Fields("申請者番号").Value), 0, .Fields("申請者番号").Value)

                    '支給番号
                    dKyuufuData(cou1).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)


                    .MoveNext()
                Loop
                .Close()


            End With

            ' Trims unused capacity. With 2,500 rows cou1 is 2499 and the array becomes 0..2499. A
            ' loop stopped at the print limit leaves cou1 equal to cou2, so nothing is trimmed and
            ' 10,000 entries stay. With no rows, ReDim to -1 leaves the array empty.
            If cou1 < cou2 - 1 Then
                ReDim Preserve dKyuufuData(cou1)
            End If

        End If

        '0件の場合も処理中止する　回数のエラー対応
        If status = True And cou1 <> -1 Then
        Else
            ' Zero households also counts as a failure, so the Min and Max calls below and
            ' MakePrintData always get a non-empty dKyuufuData.
            ErrorMSG = "該当する給付情報が取得できませんでした"
            Return False
        End If

		str国籍区分1 = ""
		str国籍区分2 = ""
		strSQL = ""

        ' The person query reads the name fields, the benefit column for the current mode, and
        ' three address sets (送付先, 異動先, 現住所) that 個人情報抽出データ保存 chooses between.
        Dim table As StringBuilder = New StringBuilder(cou2 * 20)
        table.Append("SELECT ")
        table.Append("個人番号,個人情報.世帯コード,漢字氏名,カナ氏名,")
        ' 通称名漢字 is selected only for braralia, and 個人情報抽出データ保存 reads it only for braralia, so the
        ' two checks must stay in step.
        If dJititaiData.市区町村名 = "braralia" Then
            table.Append("通称名漢字,")
        End If

        table.Append("送付先宛名,生年月日,続柄コード,続柄名,本世帯コード,")
        table.Append("送付先郵便番号,送付先住所１,送付先住所２,送付先住所コード,")
        table.Append("異動先郵便番号,異動先住所１,異動先住所２,異動先住所コード,")
        table.Append("現住所郵便番号,現住所１,現住所２,現住所住所コード,")
        If gSystemMode = 0 Then
            table.Append("定額給付額区分")
        Else
            table.Append("子育て給付金フラグ")
        End If

        table.Append(" FROM")
        table.Append(" " & 受給者ＤＢ物理名 & "個人情報")
        ' Joins persons to the first query's households by both barcode and household code. The
        ' derived table is also limited to the min-to-max range of the loaded 世帯コード values, and
        ' the outer WHERE to the min-to-max range of the loaded barcodes. MakePrintData uses only
        ' the person rows whose 世帯コード appears in dKyuufuData.
        table.AppendFormat(" INNER JOIN ({0} AND [世帯コード] BETWEEN {1} AND {2}) AS target", _
            sqlwhere.Replace("*", "[バーコード],[世帯コード]"), _
            dKyuufuData.Min(Function(k) k.世帯コード), _
            dKyuufuData.Max(Function(k) k.世帯コード))
        table.Append(" ON 個人情報.バーコード = target.バーコード AND 個人情報.世帯コード = target.世帯コード")

        table.Append(" WHERE ")
		'給付額区分
        If gSystemMode = 0 Then
            ' For braralia a person also qualifies when the history column contains 1 or 2, even
            ' if the current value does not.
            If dJititaiData.市区町村名 = "braralia" Then
                table.Append(" (((定額給付額区分 = '1') OR (定額給付額区分 = '2'))" &
                " OR ((臨時給付判定履歴 LIKE '%1%') OR (臨時給付判定履歴 LIKE '%2%'))) ")
            Else
                table.Append(" ((定額給付額区分 = '1') OR (定額給付額区分 = '2')) ")
            End If

        Else
            If dJititaiData.市区町村名 = "braralia" Then
                table.Append(" (((子育て給付金フラグ = '1') OR (子育て給付金フラグ = '2'))" &
                " OR ((子育て給付判定履歴 LIKE '%1%') OR (子育て給付判定履歴 LIKE '%2%'))) ")
            Else
                table.Append(" ((子育て給付金フラグ = '1') OR (子育て給付金フラグ = '2'))")
            End If

        End If

        'バーコードの範囲指定
        table.AppendFormat(" AND [個人情報].[バーコード] BETWEEN '{0}' AND '{1}'", _
            SqlText(dKyuufuData.Min(Function(k) k.バーコード)), _
            SqlText(dKyuufuData.Max(Function(k) k.バーコード)))

        ' Person nationality uses the same boxes as the household query. In reprint mode only the
        ' nationality set from p国籍区分 is read.
        If Me.chk2_1.Checked = True Then
            table.Append(" AND (")
            str国籍区分1 = " (個人情報.国籍区分 = 0) "
            table.Append(str国籍区分1)
		End If

		If Me.chk2_2.Checked = True Then
            If str国籍区分1 <> "" Then
                table.Append(" OR ")
			Else
                table.Append(" AND (")
			End If
			str国籍区分2 = " (個人情報.国籍区分 = 1) "
            table.Append(str国籍区分2)
		End If

		If str国籍区分1 <> "" Or str国籍区分2 <> "" Then
            table.Append(")")
		End If

        ' Rows come grouped by household and in the mode's display-order column, and this is the
        ' order in which MakePrintData fills member slots from 1 upward.
        table.Append(" ORDER BY 個人情報.世帯コード, ")

        If gSystemMode = 0 Then
            '表示順
            table.Append("[臨給表示順]")
        Else
            '表示順
            table.Append("[子育表示順]")
        End If

		strSQL = table.ToString()

		'レコードセットを取得
		cou1 = -1
		' Capacity starts at indices 0..cou2 and doubles when exceeded: 0..10000 becomes 0..20000
		' when cou1 reaches 10001. The ReDim after the loop trims the array to cou1.
		ii = cou2
		ReDim dKojinData(ii)
		'個人情報データの取得
        status = データ抽出(strSQL, mobjRecordSet, 9600)
		If status = True Then
            With mobjRecordSet
                Do Until .EOF
                    cou1 += 1

                    If cou1 > ii Then
                        ii = ii * 2
                        ReDim Preserve dKojinData(ii)
                    End If
                    個人情報抽出データ保存(mobjRecordSet, dKojinData(cou1))
                    .MoveNext()
                Loop

                ReDim Preserve dKojinData(cou1)

            End With
		Else
			ErrorMSG = "個人情報が取得できませんでした"
			Return status
		End If

		' A query that succeeds with no rows still fails the run, with cou1 = -1 and dKojinData
		' left empty by the ReDim to -1.
		If cou1 = -1 Then
			status = False
			ErrorMSG = "該当する個人情報が取得できませんでした"
		End If

		Return status


	End Function

    ''' <summary>
    ''' Wraps gobjDB.RsSelect and, on failure, copies the database error text into mstrエラー内容. On
    ''' success it leaves mstrエラー内容 unchanged, so callers clear it first when they need to tell the
    ''' two cases apart.
    ''' </summary>
    Private Function データ抽出(strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional intCommandTimeout As Integer = 30) As Boolean

        Dim blnExecute As Boolean = False
        With gobjDB
            blnExecute = .RsSelect(strSql, objRecordSet, intCommandTimeout)
            If blnExecute = False Then
                mstrエラー内容 = .エラー内容
            End If

        End With

        Return blnExecute

    End Function

	''' <summary>
	''' The name comes from 送付先宛名, then 通称名漢字 (braralia only), then 漢字氏名, then カナ氏名. The address
	''' comes from 送付先 when 送付先住所１ is not blank, else from 異動先, else from 現住所. 市内外 0 later enables
	''' the customer barcode and writes "1" in the CSV, while 1 writes "9". A null birth date
	''' becomes Date.MinValue.ToString text rather than an era date.
	''' </summary>
	Private Sub 個人情報抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj個人情報 As KOJIN_DATA)

		'個人番号
		obj個人情報.個人番号 = CLng(NullToSpace(objRS.Fields("個人番号").Value).ToString)

		'世帯コード
		obj個人情報.世帯コード = CLng(NullToSpace(objRS.Fields("世帯コード").Value).ToString)

		'氏名
        If NullToSpace(objRS.Fields("漢字氏名").Value).ToString() <> "" Then
            obj個人情報.氏名 = (NullToSpace(objRS.Fields("漢字氏名").Value).ToString())
        Else
            obj個人情報.氏名 = (NullToSpace(objRS.Fields("カナ氏名").Value).ToString())
        End If

        If dJititaiData.市区町村名 = "braralia" Then
            If NullToSpace(objRS.Fields("通称名漢字").Value).ToString() <> "" Then
                obj個人情報.氏名 = (NullToSpace(objRS.Fields("通称名漢字").Value).ToString())
            End If
        End If

        If NullToSpace(objRS.Fields("送付先宛名").Value).ToString() <> "" Then
            obj個人情報.氏名 = (NullToSpace(objRS.Fields("送付先宛名").Value).ToString())
        End If

		'生年月日
		obj個人情報.生年月日 = If(Not IsDBNull(objRS.Fields("生年月日").Value),
            C日付.和暦変換(objRS.Fields("生年月日").Value, "gy年M月d日"), Date.MinValue.ToString)

		'続柄コード
		obj個人情報.続柄コード = (NullToSpace(objRS.Fields("続柄コード").Value).ToString())

		'続柄
		obj個人情報.続柄名 = (NullToSpace(objRS.Fields("続柄名").Value).ToString())

		'本世帯コード
		obj個人情報.本世帯コード = CLng(NullToSpace(objRS.Fields("本世帯コード").Value).ToString)

		'送付先住所コード
        If NullToSpace(objRS.Fields("送付先住所１").Value).ToString().Trim <> "" Then

            obj個人情報.住所コード = (NullToSpace(objRS.Fields("送付先住所コード").Value).ToString)
            ' Postal codes are read with Val and padded to seven digits: 601234 becomes "0601234"
            ' and a null becomes "0000000". MakePrintData needs at least seven characters when it
            ' inserts the hyphen.
            obj個人情報.郵便番号 = Format(If(Not IsDBNull(objRS.Fields("送付先郵便番号").Value),
                Val(objRS.Fields("送付先郵便番号").Value), 0.0), "0000000")
            If dJititaiData.市区町村名 = "braralia" Then
                ' For braralia, a 送付先 postal code starting with 285 counts as in-city (市内外 0).
                ' Within those, codes starting with 28509 keep the address as stored, and the
                ' others get 市区町村名 in front when chkCName is checked.
                If obj個人情報.郵便番号.Substring(0, 3) = "285" Then
                    If obj個人情報.郵便番号.Substring(0, 5) = "28509" Then
                        obj個人情報.住所１ = NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                        obj個人情報.住所２ = NullToSpace(objRS.Fields("送付先住所２").Value).ToString
                    Else
                        If chkCName.Checked Then
                            obj個人情報.住所１ = dJititaiData.市区町村名 & NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                        Else
                            obj個人情報.住所１ = NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                        End If

                        obj個人情報.住所２ = NullToSpace(objRS.Fields("送付先住所２").Value).ToString
                    End If
                    obj個人情報.市内外 = 0
                Else
                    obj個人情報.住所１ = NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                    obj個人情報.住所２ = NullToSpace(objRS.Fields("送付先住所２").Value).ToString
                    obj個人情報.市内外 = 1
                End If

            Else
                obj個人情報.住所１ = NullToSpace(objRS.Fields("送付先住所１").Value).ToString
                obj個人情報.住所２ = NullToSpace(objRS.Fields("送付先住所２").Value).ToString
                obj個人情報.市内外 = 1
            End If


        ElseIf NullToSpace(objRS.Fields("異動先住所１").Value).ToString().Trim <> "" Then

            ' The 異動先 address is used without the name prefix. 市内外 is 0 only for braralia with the
            ' 285 postal prefix.
            obj個人情報.住所コード = (NullToSpace(objRS.Fields("異動先住所コード").Value).ToString)
            obj個人情報.郵便番号 = Format(If(Not IsDBNull(objRS.Fields("異動先郵便番号").Value),
                Val(objRS.Fields("異動先郵便番号").Value), 0.0), "0000000")
            obj個人情報.住所１ = NullToSpace(objRS.Fields("異動先住所１").Value).ToString
            obj個人情報.住所２ = NullToSpace(objRS.Fields("異動先住所２").Value).ToString

            If dJititaiData.市区町村名 = "braralia" Then
                If obj個人情報.郵便番号.Substring(0, 3) = "285" Then
                    obj個人情報.市内外 = 0
                Else
                    obj個人情報.市内外 = 1
                End If
            Else
                obj個人情報.市内外 = 1
            End If
        Else

            ' 現住所 is used when both 送付先住所１ and 異動先住所１ are blank. Here chkCName adds the
            ' municipality name for every site.
            obj個人情報.住所コード = (NullToSpace(objRS.Fields("現住所住所コード").Value).ToString)
            obj個人情報.郵便番号 = Format(
                Val(If(IsDBNull(objRS.Fields("現住所郵便番号").Value), 0, objRS.Fields("現住所郵便番号").Value)), "0000000")
            If chkCName.Checked Then
                obj個人情報.住所１ = dJititaiData.市区町村名 & NullToSpace(objRS.Fields("現住所１").Value).ToString
            Else
                obj個人情報.住所１ = NullToSpace(objRS.Fields("現住所１").Value).ToString
            End If

            obj個人情報.住所２ = NullToSpace(objRS.Fields("現住所２").Value).ToString

            If dJititaiData.市区町村名 = "braralia" Then
                If obj個人情報.郵便番号.Substring(0, 3) = "285" Then
                    obj個人情報.市内外 = 0
                Else
                    obj個人情報.市内外 = 1
                End If
            Else
                ' Outside braralia only this current-address branch gives 市内外 0, so only these
                ' people can get a customer barcode.
                obj個人情報.市内外 = 0
            End If
        End If


		' Only the column for the current mode is read, which matches the column the query
		' selected. A null gives class 0.
		If gSystemMode = 0 Then
			obj個人情報.定額給付額区分 = If(IsDBNull(objRS.Fields("定額給付額区分").Value), 0, objRS.Fields("定額給付額区分").Value)
		ElseIf gSystemMode = 1 Then
			'子育て給付金フラグ
			obj個人情報.子育て給付金フラグ = If(IsDBNull(objRS.Fields("子育て給付金フラグ").Value), 0, objRS.Fields("子育て給付金フラグ").Value)
		End If


	End Sub

	''' <summary>
	''' Loads the relationship codes with 属性２ = '2' into d続柄コード, one element per row in key order.
	''' When the query fails the array stays empty and the method returns False.
	''' </summary>
	Private Function 続柄コード情報取得() As Boolean

		Dim status As Boolean = False
		Dim objRS As ADODB.Recordset = Nothing

		status = False

		Dim strSQL As String = ""
		strSQL = strSQL & "SELECT"
		strSQL = strSQL & " キー１"
		strSQL = strSQL & " FROM"
		strSQL = strSQL & " v項目名_続柄"
		strSQL = strSQL & " WHERE 属性２ = '2'"
		strSQL = strSQL & " ORDER BY キー１"
        status = データ抽出(strSQL, objRS, 30)
        Dim ii As Integer

		ReDim d続柄コード(-1)

		If status = True Then

            With objRS

                Do Until .EOF
                    ' Grows the array by one element per row, starting from the empty array set
                    ' above.
                    ii = UBound(d続柄コード) + 1
                    ReDim Preserve d続柄コード(ii)
                    d続柄コード(ii) = (NullToSpace(.Fields("キー１").Value).ToString())
                    .MoveNext()
                Loop

            End With
		End If

		Return status

	End Function

	''' <summary>
	''' Builds one PRINT_DATA per household by scanning dKojinData for rows with the same 世帯コード. The
	''' row whose 個人番号 equals the household's 代表者番号 supplies the address, the sender names and the
	''' sort key, and it goes to slot 0; other members fill slots 1 upward. The totals are summed
	''' over every matched member.
	''' </summary>
	Private Sub MakePrintData()
		Dim I As Int64
		Dim J As Int64
		Dim ii As Int64
		Dim param As Int64
		Dim cou1 As Integer


		' dPrintData has the same length and index order as dKyuufuData until Print sorts it.
		ReDim dPrintData(UBound(dKyuufuData))
		For I = 0 To UBound(dKyuufuData)

			' The member arrays get 15 slots each, all blanked, so unused slots hold empty strings
			' rather than Nothing.
			ReDim Preserve dPrintData(I).氏名(14)
			ReDim Preserve dPrintData(I).続柄(14)
			ReDim Preserve dPrintData(I).生年月日(14)
			ReDim Preserve dPrintData(I).給付額(14)
			ReDim Preserve dPrintData(I).年齢(14)

			For J = 0 To 14
				dPrintData(I).氏名(J) = ""
				dPrintData(I).続柄(J) = ""
				dPrintData(I).生年月日(J) = ""
				dPrintData(I).給付額(J) = ""
				dPrintData(I).年齢(J) = ""
			Next J

			'バーコード
			dPrintData(I).バーコード = dKyuufuData(I).バーコード

			'照会番号
			dPrintData(I).照会番号 = dKyuufuData(I).バーコード

			'発送日
			dPrintData(I).発送日 = C日付.和暦変換(d発送日, "gy年M月d日")
			' cou1 is the next free member slot and moves only when a non-representative is
			' placed. For example, members A, then the representative, then B land in slots 1, 0
			' and 2.
			cou1 = 1

			'給付額計
			Dim hou As Int64 = 0, kiso As Int64 = 0, kaz As Int64 = 0

            ' Every household scans the whole person array, so the cost grows with households
            ' times persons. Rows from other households are skipped by the 世帯コード test.
            For ii = 0 To UBound(dKojinData)

                If dKyuufuData(I).世帯コード = dKojinData(ii).世帯コード Then

                    '代表者
                    If dKojinData(ii).個人番号 = dKyuufuData(I).代表者番号 Then
                        param = 0

                        'cb住所1
                        If dJititaiData.市区町村名 = "valvirio" Then
                            ' For valvirio the barcode address goes through RepChouNo and stays
                            ' Nothing when blank. Other sites use the address unchanged.
                            If Not String.IsNullOrEmpty(dKojinData(ii).住所１.Trim) Then
                                dPrintData(I).cb住所1 = mdlACPrin.RepChouNo(dKojinData(ii).住所１)
                            End If
                        Else
                            dPrintData(I).cb住所1 = dKojinData(ii).住所１
                        End If

                        'カスタマーバーコード（19.01.28改修）
                        If dKojinData(ii).郵便番号.Trim <> "" And dKojinData(ii).市内外 = 0 Then

                            dPrintData(I).カスタマーバーコード = mdlACPrin.CBar処理(dKojinData(ii).郵便番号, dPrintData(I).cb住所1, "　" & dKojinData(ii).住所２)
                        Else
                            dPrintData(I).カスタマーバーコード = " "
                        End If

                        '郵便番号
                        dPrintData(I).郵便番号 = dKojinData(ii).郵便番号

                        '住所コード
                        dPrintData(I).住所コード = dKojinData(ii).住所コード

                        ' braralia sorts by barcode and other sites by the 7-digit postal code,
                        ' taken before the hyphen is inserted below. 本世帯コード is set only here, so
                        ' the CSV 世帯コード column is 0 elsewhere.
                        If dJititaiData.市区町村名 = "braralia" Then
                            dPrintData(I).本世帯コード = dKojinData(ii).本世帯コード
                            dPrintData(I).ソート = dPrintData(I).バーコード
                        Else
                            dPrintData(I).ソート = dKojinData(ii).郵便番号
                        End If
                        '住所1
                        If Len(dKojinData(ii).住所１) > 20 Then

                            dPrintData(I).住所1 = dKojinData(ii).住所１.Substring(0, 20)
                            dPrintData(I).住所2 = dKojinData(ii).住所１.Substring(20)

                        Else
                            dPrintData(I).住所1 = dKojinData(ii).住所１
                        End If

                        '住所2
                        If Len(dKojinData(ii).住所２) > 20 Then

                            dPrintData(I).住所3 = dKojinData(ii).住所２.Substring(0, 20)
                            dPrintData(I).住所4 = dKojinData(ii).住所２.Substring(20)

                        Else
                            dPrintData(I).住所3 = dKojinData(ii).住所２
                        End If

                        '郵便番号
                        dPrintData(I).郵便番号 = dPrintData(I).郵便番号.Substring(0, 3) & "-" & dPrintData(I).郵便番号.Substring(3, 4)

                        '送付氏名
                        If Len(dKojinData(ii).氏名) > 40 Then

                            ' Names longer than 40 characters fill three lines of 20, with the
                            ' last line taking the rest. A 45-character name splits 20/20/5, and a
                            ' 30-character name splits 20/10 with an empty third line.
                            dPrintData(I).送付氏名1 = dKojinData(ii).氏名.Substring(0, 20)
                            dPrintData(I).送付氏名2 = dKojinData(ii).氏名.Substring(20, 20)
                            dPrintData(I).送付氏名3 = dKojinData(ii).氏名.Substring(40)

                        ElseIf Len(dKojinData(ii).氏名) > 20 Then

                            dPrintData(I).送付氏名1 = dKojinData(ii).氏名.Substring(0, 20)
                            dPrintData(I).送付氏名2 = dKojinData(ii).氏名.Substring(20)
                            dPrintData(I).送付氏名3 = ""

                        Else

                            dPrintData(I).送付氏名1 = dKojinData(ii).氏名
                            dPrintData(I).送付氏名2 = ""
                            dPrintData(I).送付氏名3 = ""

                        End If
                        '市内外
                        dPrintData(I).市内外 = dKojinData(ii).市内外

                        '代表者番号

                        dPrintData(I).代表者番号 = dKojinData(ii).個人番号

                        dPrintData(I).世帯コード = dKojinData(ii).世帯コード


                    Else
                        param = cou1
                    End If


                    '専用枠に値をセットしていく
                    dPrintData(I).氏名(param) = dKojinData(ii).氏名
                    dPrintData(I).続柄(param) = dKojinData(ii).続柄名

                    '生年月日
                    dPrintData(I).生年月日(param) = C日付.和暦変換(dKojinData(ii).生年月日, "gy年M月d日")

                    '給付額区分
                    Dim kubun As Integer = If(gSystemMode = 0, dKojinData(ii).定額給付額区分, dKojinData(ii).子育て給付金フラグ)
                    ' kubun is the member's class value for the current mode. It indexes 給付金区分Info
                    ' by position to give the class name for the slot and, below, the class
                    ' amount.
                    dPrintData(I).給付額(param) = 給付金区分Info(kubun).区分名称

                    '給付額計
                    kiso = kiso + 給付金区分Info(kubun).区分金額 '計算する
                    '基準額計
                    hou = hou + 給付金区分Info(1).区分金額 '計算する

                    '年齢
                    dPrintData(I).年齢(param) = 年齢計算(gDATE_DATUM, dKojinData(ii).生年月日)

                    ' Only non-representatives advance cou1, so slot 0 is never reused.
                    If dKojinData(ii).個人番号 <> dKyuufuData(I).代表者番号 Then
                        cou1 = cou1 + 1
                    End If
                End If
            Next ii
            ' kiso sums each member's class amount, hou adds the amount at index 1 once per
            ' member, and 加算額計 is their difference. With an index-1 amount of 10,000, an index-2
            ' amount of 15,000 and members in classes 1, 1 and 2, the results are "35,000円",
            ' "30,000円" and "5,000円". A zero value formats as just "円" because every digit
            ' placeholder is #.
            dPrintData(I).給付額計 = Format(kiso, "#,###,###") & "円"
            dPrintData(I).基準額計 = Format(hou, "#,###,###") & "円"
            dPrintData(I).加算額計 = Format(kiso - hou, "#,###,###") & "円"

		Next I

	End Sub

	''' <summary>
	''' Prepares the print database. It copies the .org template to a fresh .mdb, stores the print
	''' mode, title and font in 設定, and inserts one 申請書 row per dPrintData entry in the sorted
	''' order. The dJititaiData values are repeated on every row, and any exception shows a message,
	''' rolls back an open transaction and returns False.
	''' </summary>
	Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean

		Dim blnTrans As Boolean = False
		Try
			Dim pPath As String
			Dim strSQL As String = ""

			Dim cou3 As Int64

			wMDB = ""
			pPath = ""
			' A template in the custom folder is used before the one beside the executable. wMDB
			' holds the chosen path without its extension.
			pPath = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org", Microsoft.VisualBasic.FileAttribute.Normal)
			If pPath <> "" Then
				wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
			Else
				wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
			End If

			' Any .mdb left from an earlier run is deleted, so each job starts from a clean copy
			' of the template.
			If Dir(wMDB & ".mdb", Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
				Kill(wMDB & ".mdb")
			End If

			FileCopy(wMDB & ".org", wMDB & ".mdb")


			If OpenDataBase() = False Then
				Return False
			End If

			strSQL = ""
			strSQL = strSQL & "INSERT INTO 設定 (Set1,Set2,Set3)"
			' pFlg is dPMode ("1" preview, "0" print), pPrint is the report title and mFontName is
			' the font read on Load. This row is committed on its own, before the data rows are
			' inserted.
			strSQL = strSQL & " VALUES ( '" & SqlText(pFlg) & "','" & SqlText(pPrint) & "','" & SqlText(mFontName) & "')"
			gConElect.BeginTrans()
			blnTrans = True
			gConElect.Execute(strSQL & ";")
			gConElect.CommitTrans()
			blnTrans = False

			' All 申請書 inserts share one transaction. If any row fails, every data row is rolled
			' back while the 設定 row stays committed.
			gConElect.BeginTrans()
			blnTrans = True

            For cou3 = 0 To UBound(dPrintData)

                strSQL = ""
                strSQL = strSQL & "INSERT INTO 申請書 "

                strSQL = strSQL & " ("
                strSQL = strSQL & "シーケンスNo, ページ,"
                strSQL = strSQL & "バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
                strSQL = strSQL & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
                strSQL = strSQL & "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,給付金タイトル)"
                strSQL = strSQL & " VALUES ( "

                ' シーケンスNo is the index padded to six digits (7 becomes "000007"), and ページ is the
                ' plain index, so pages follow the sorted order.
                strSQL = strSQL & "'" & cou3.ToString("d6") & "',"
                strSQL = strSQL & cou3.ToString() & ","
                strSQL = strSQL & "'" & SqlText(dPrintData(cou3).バーコード)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).照会番号)
                strSQL = strSQL & "','" & SqlText(dJititaiData.市区町村名)
                strSQL = strSQL & "','" & SqlText(dJititaiData.市区町村長氏名)
                strSQL = strSQL & "','" & SqlText(dJititaiData.市区町村長役職)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).カスタマーバーコード)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).郵便番号)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).住所1)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).住所2)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).住所3)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).住所4)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).給付額計)
                strSQL = strSQL & "','" & SqlText(dJititaiData.申請期限日)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).発送日)
                strSQL = strSQL & "','" & SqlText(dJititaiData.問合せ先)
                strSQL = strSQL & "','" & SqlText(dJititaiData.問合せ先電話)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).送付氏名1)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).送付氏名2)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).送付氏名3)
                strSQL = strSQL & "','" & SqlText(dPrintData(cou3).住所コード)
                Dim strName As String = String.Empty
                ' 給付金タイトル comes from ModeDocumentText, the same text Load uses for the nationality
                ' box labels.
                strName = ModeDocumentText
                strSQL = strSQL & "','" & SqlText(strName)
                strSQL = strSQL & "' )"

                gConElect.Execute(strSQL & ";")

            Next cou3

			gConElect.CommitTrans()
			blnTrans = False

			CloseDataBase()

			Return True


		Catch ex As Exception
			Me.ShowErrorMessageException("印刷情報設定時(MDB)にエラーが発生しました", ex.Message, cTitle, MessageBoxIcon.Error)
			' blnTrans is True only between a BeginTrans and its CommitTrans, so a rollback is
			' attempted only while a transaction is open.
			If blnTrans Then
				gConElect.RollbackTrans()
			End If
			Return False
		Finally
			CloseDataBase()
		End Try

	End Function

	''' <summary>
	''' The file name depends on gSystemMode. braralia replaces it and is the only site that fills
	''' code(), which lists the output columns in order. With code() empty, no fields are written.
	''' </summary>
	Private Function MakeCSVFile() As Boolean

		Dim csvfile As String = ""
		Dim debug_yubin As Boolean
		Dim debug_yubin_separate As Boolean
		Dim debug_shicyoson_separate As Boolean
		Dim debug_syori_ym As Boolean
		Dim str_StringBuilder As String
		Dim encoding_set As String
		Dim tantou_days As Integer
		Dim j As Integer
		Dim dDate As Date

		Dim str_title(1) As String
		Dim item As Integer = 100
		Dim output_item_max As Integer = 100
		Dim output_title(2) As String

        ' The default file sits beside the executable and is named by gSystemMode. A site block
        ' below may replace it.
        If gSystemMode = 0 Then
            csvfile = My.Application.Info.DirectoryPath & "\臨時福祉支給決定通知.CSV"
        ElseIf gSystemMode = 1 Then
            csvfile = My.Application.Info.DirectoryPath & "\子育て支給決定通知.CSV"
        End If

		Dim code(-1) As Integer
        Dim roop_count As Integer
        Dim i As Integer
        Dim k As Integer
        Dim yubin_temp As String
        Dim separator As String = ControlChars.Tab
        Dim hakkou_cou1 As Int64

        ' These flags switch formatting inside the column cases: debug_shicyoson_separate removes
        ' the postal hyphen and debug_syori_ym rewrites the send date. Only braralia turns them
        ' on.
        debug_yubin_separate = True
        debug_shicyoson_separate = False
        debug_yubin = False
        debug_syori_ym = False
        encoding_set = "utf-8"
        tantou_days = 0

        str_title(0) = "1"
        str_title(1) = "2"

        ' ixvezo keeps all the defaults, including the empty column list.
        If dJititaiData.市区町村名 = "ixvezo" Then

        ElseIf dJititaiData.市区町村名 = "braralia" Then
            debug_shicyoson_separate = True
            debug_syori_ym = True

            encoding_set = "utf-16"

            If gSystemMode = 0 Then

                ' The braralia column order is the same in both modes: kind, "1", in/out flag,
                ' barcode, sequence, household code, representative number, blank, postal code,
                ' address, name, blank, send date.
                ReDim code(12)
                csvfile = My.Application.Info.DirectoryPath & "\CALVODOR_RK80_01.CSV"

                code(0) = 1
                code(1) = 2
                code(2) = 3
                code(3) = 5
                code(4) = 4
                code(5) = 22
                code(6) = 18
                code(7) = 99
                code(8) = 7
                code(9) = 8
                code(10) = 11
                code(11) = 99

                '処理年月：yyyyMMdd
                code(12) = 19

            ElseIf gSystemMode = 1 Then

                ReDim code(12)
                csvfile = My.Application.Info.DirectoryPath & "\CALVODOR_KK80_01.CSV"

                code(0) = 1
                code(1) = 2
                code(2) = 3
                code(3) = 5
                code(4) = 4
                code(5) = 22
                code(6) = 18
                code(7) = 99
                code(8) = 7
                code(9) = 8
                code(10) = 11
                code(11) = 99

                '処理年月：yyyyMMdd
                code(12) = 19

            End If

        End If

        '存在する場合、削除する。
        If System.IO.File.Exists(csvfile) = True Then
            Kill(csvfile)
        End If

        'CSV出力
        Dim fs As IO.FileStream = System.IO.File.Create(csvfile)
        ' The file is deleted and recreated empty because every write below appends to it.
        fs.Close()

        str_StringBuilder = ""
        Dim csvData As New StringBuilder(30000)

        Try

            Dim upCou As Integer = dPrintData.GetUpperBound(0)

            Dim data_body As String
            Dim test_encod As System.Text.Encoding
            Dim utf8Enc2 As System.Text.Encoding

            ' Writes one line per dPrintData entry, in sorted order.
            For hakkou_cou1 = 0 To upCou 'データ件数分ループ

                'データ部（1件）
                k = 0
                data_body = ""

                For roop_count = 0 To code.GetUpperBound(0)

                    '埋め込みデータの挿入
                    If roop_count = 0 Then
                        ' No separator goes before the first column. Later columns are preceded by
                        ' a tab, or a comma for braralia. Values are not quoted.
                        separator = ""
                    Else
                        separator = ControlChars.Tab
                        If dJititaiData.市区町村名 = "braralia" Then
                            separator = ","
                        End If
                    End If

                    Select Case code(roop_count)

                        'データ部（取得）
                        Case 1  '1：区分 or  種別コード
                            csvData.Append(separator)
                            ' Writes "1" in mode 0 and "2" in any other mode.
                            data_body = IIf(gSystemMode = 0, "1", "2")
                            csvData.Append(data_body)
                            Continue For

                        Case 2  '2：新旧区分
                            csvData.Append(separator)
                            data_body = "1"
                            csvData.Append(data_body)
                            Continue For

                        Case 3  '3：表示区分（市内外）
                            csvData.Append(separator)
                            data_body = If(dPrintData(hakkou_cou1).市内外 = 0, "1", "9")
                            csvData.Append(data_body)
                            Continue For

                        Case 4  '4：連番
                            ' j starts at 0 on each call and counts lines, giving "00001", "00002"
                            ' and so on.
                            j = j + 1
                            csvData.Append(separator)
                            data_body = j.ToString("00000")
                            csvData.Append(data_body)
                            Continue For

                        Case 5  '5：バーコード
                            csvData.Append(separator)
                            data_body = dPrintData(hakkou_cou1).バーコード
                            csvData.Append(data_body)
                            Continue For

                        Case 6  '6：照会番号
                            ' Codes 6 and 23, and any code without a Case, add nothing, not even a
                            ' separator, so they produce no column.
                            Continue For

                        Case 7  '7：郵便番号
                            csvData.Append(separator)
                            yubin_temp = dPrintData(hakkou_cou1).郵便番号.Trim
                            If debug_shicyoson_separate = True Then
                                If yubin_temp.Trim <> "" Then
                                    ' braralia writes the code without the hyphen: "123-4567" →
                                    ' "1234567".
                                    yubin_temp = yubin_temp.Replace("-", "") 'ハイフン除去
                                End If
                            End If
                            csvData.Append(yubin_temp)
                            Continue For

                        Case 8  '8：住所１～住所４
                            csvData.Append(separator)
                            If dJititaiData.市区町村名 = "braralia" Then
                                ' braralia joins the two address lines with a full-width space.
                                data_body = dPrintData(hakkou_cou1).住所1 & dPrintData(hakkou_cou1).住所2 & "　" & dPrintData(hakkou_cou1).住所3 & dPrintData(hakkou_cou1).住所4
                            Else
                                data_body = dPrintData(hakkou_cou1).住所1 & dPrintData(hakkou_cou1).住所2 & dPrintData(hakkou_cou1).住所3 & dPrintData(hakkou_cou1).住所4
                            End If
                            csvData.Append(data_body)
                            Continue For

                        Case 11  '11：原簿氏名
                            csvData.Append(separator)
                            data_body = dPrintData(hakkou_cou1).送付氏名1 & dPrintData(hakkou_cou1).送付氏名2 & dPrintData(hakkou_cou1).送付氏名3
                            csvData.Append(data_body)
                            Continue For

                        Case 12  '12：住所コード
                            csvData.Append(separator)
                            data_body = dPrintData(hakkou_cou1).住所コード
                            csvData.Append(data_body)
                            Continue For


                        Case 18  '18：世帯員数
                            csvData.Append(separator)
                            ' Writes 代表者番号 as ten digits: 1234 becomes "0000001234".
                            data_body = Val(dPrintData(hakkou_cou1).代表者番号).ToString("0000000000")
                            csvData.Append(data_body)
                            Continue For

                        Case 19  '19:処理年月
                            csvData.Append(separator)
                            data_body = dPrintData(hakkou_cou1).発送日
                            ' braralia rewrites the era date as yyyyMMdd. If it does not parse,
                            ' the era text is written as is.
                            If debug_syori_ym = True Then
                                '処理年月：yyyyMMdd
                                If C日付.TryParse(dPrintData(hakkou_cou1).発送日, dDate) Then
                                    data_body = dDate.ToString("yyyyMMdd")
                                End If
                            End If
                            csvData.Append(data_body)
                            Continue For

                        Case 22  '22：世帯コード
                            csvData.Append(separator)
                            ' 本世帯コード is set only for braralia; elsewhere this writes "0000000000".
                            data_body = Val(dPrintData(hakkou_cou1).本世帯コード).ToString("0000000000")
                            csvData.Append(data_body)
                            Continue For

                        Case 23  '23：受付コード
                            Continue For

                        ' Code 99 writes an empty column, which is only the separator.
                        Case 99  '99：何もしない
                            csvData.Append(separator)
                            data_body = ""
                            csvData.Append(data_body)
                            Continue For
                    End Select

                Next

                csvData.Append(ControlChars.CrLf)

                ' Every 300 lines the buffer is appended to the file and cleared. With 650 lines,
                ' the writes hold indices 0–300 (301 lines), 301–600 (300 lines) and, after the
                ' loop, 601–649 (49 lines).
                If hakkou_cou1 > 0 And hakkou_cou1 Mod 300 = 0 Then
                    str_StringBuilder = csvData.ToString()
                    If dJititaiData.市区町村名 = "braralia" Then
                        test_encod = System.Text.Encoding.GetEncoding(encoding_set)
                        ' braralia writes UTF-16 little-endian with no byte order mark, replacing
                        ' the GetEncoding result. Other sites use the encoding named in
                        ' encoding_set.
                        test_encod = New System.Text.UnicodeEncoding(False, False)
                        My.Computer.FileSystem.WriteAllText( _
                                                    csvfile, _
                                                    str_StringBuilder, _
                                                    True, _
                                                    test_encod)
                    Else
                        My.Computer.FileSystem.WriteAllText( _
                                                csvfile, _
                                                str_StringBuilder, _
                                                True, _
                                                System.Text.Encoding.GetEncoding(encoding_set))
                    End If
                    csvData.Length = 0
                    str_StringBuilder = ""
                End If

            Next

            ' Appends whatever the last flush left, using the same encoding choice as the periodic
            ' writes.
            str_StringBuilder = csvData.ToString()

            If dJititaiData.市区町村名 = "braralia" Then
                utf8Enc2 = System.Text.Encoding.GetEncoding(encoding_set)
                utf8Enc2 = New System.Text.UnicodeEncoding(False, False)
                My.Computer.FileSystem.WriteAllText( _
                                                csvfile, _
                                                str_StringBuilder, _
                                                True, _
                                                utf8Enc2)
            Else
                My.Computer.FileSystem.WriteAllText( _
                                            csvfile, _
                                            str_StringBuilder, _
                                            True, _
                                            System.Text.Encoding.GetEncoding(encoding_set))
            End If

            csvData.Length = 0
            str_StringBuilder = ""

            Return True

        Catch ex As Exception

            ' For a failure inside the loop, the message names the barcode and column index being
            ' written, because hakkou_cou1 and roop_count still hold the failing step's values.
            Me.ShowErrorMessageException(ex.Message & "(バーコード:" & dPrintData(hakkou_cou1).バーコード & ",出力項目:" & roop_count & ",対象者項目:" & i & ")", String.Empty, "CSV出力", MessageBoxIcon.Error)

            Return False

        End Try


    End Function

	''' <summary>
	''' Preview and, when chkCSV is checked, CSV output both run through here with dPMode "1".
	''' </summary>
	Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
		dPMode = "1"
		Print()
	End Sub

	Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		dPMode = "0"
		Print()
	End Sub

	''' <summary>
	''' Clears the reprint inputs so that a later Load of this instance starts in range mode. p国籍区分
	''' keeps its value.
	''' </summary>
	Private Sub frm申請書印刷_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		pバーコード = ""
		p支給番号 = ""

	End Sub

	''' <summary>
	''' Loads what Print needs: benefit classes into 給付金区分Info, the font name into mFontName and the
	''' municipality settings into dJititaiData. 発送日 and the range start default to today and the
	''' range end to tomorrow. If the class or municipality query fails, the output controls are
	''' disabled and loading stops.
	''' </summary>
	Private Sub frm申請書印刷_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		mstrエラー内容 = String.Empty

		If pバーコード <> "" Then
			pnlRePrint.Top = 40
			pnlRePrint.Left = 5
			pnlRePrint.Visible = True
		Else
			pnlRePrint.Visible = False
		End If

		'日付の取得
		SetgDateDatum()

		Dim status As Boolean
		Dim strSQL As String = ""

        Dim strName As String = String.Empty
        strName = ModeDocumentText
        ' The nationality box labels join ModeDocumentText with a suffix, so they follow the
        ' current mode.
        Me.chk2_1.Text = strName & "（世帯）"
        Me.chk2_2.Text = strName & "（外国人登録者）"

        '発送日
        Me.txt発送日.Text = C日付.和暦変換(Now, "gy年M月d日")

        '開始日
        Me.txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")

		'終了日
		Me.txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")

		status = False
		Dim intCou As Integer

		strSQL = ""
		strSQL = strSQL & "SELECT"
		strSQL = strSQL & " キー１,翻訳１,翻訳２"
		strSQL = strSQL & " FROM"
		If gSystemMode = 0 Then
			strSQL = strSQL & " v項目名_定額給付額区分"
		Else
			strSQL = strSQL & " v項目名_子育て給付金区分"
		End If
		strSQL = strSQL & " ORDER BY キー１"

        status = データ抽出(strSQL, mobjRecordSet, 30)

        ' Starts from an empty array and grows it by one element per row. 区分金額 is 翻訳２ passed
        ' through NullToZero and CInt.
        intCou = -1
        ReDim 給付金区分Info(intCou)

		If status = True Then
            With mobjRecordSet
                Do Until .EOF
                    intCou = 給付金区分Info.GetUpperBound(0) + 1
					ReDim Preserve 給付金区分Info(intCou)

					給付金区分Info(intCou).区分ID = CInt(.Fields("キー１").Value)
					給付金区分Info(intCou).区分名称 = (NullToSpace(.Fields("翻訳１").Value).ToString())
                    給付金区分Info(intCou).区分金額 = CInt(NullToZero(.Fields("翻訳２").Value))
                    .MoveNext()
                Loop
            End With
            mobjRecordSet = Nothing
        Else
            ErrorMSG = "給付金区分情報が取得できませんでした"
            Me.ShowErrorMessageException(ErrorMSG, Me.mstrエラー内容, cTitle, MessageBoxIcon.Error)
            Me.cmdPrint.Enabled = False
            Me.cmdPreview.Enabled = False
            Me.chkCSV.Enabled = False
            Return
        End If


        'フォント情報の取得
        strSQL = "SELECT [属性１],[翻訳２] "
        strSQL = strSQL & " FROM [項目名] "
        strSQL = strSQL & " WHERE [項目種別コード] = '62' AND [キー1] = '1'"

        status = データ抽出(strSQL, mobjRecordSet, 30)

        ' The font name stays empty when the query fails or returns no rows; with several rows,
        ' the last one wins.
        mFontName = ""

        If status = True Then
            With mobjRecordSet
                Do Until .EOF
                    mFontName = NullToSpace(.Fields("翻訳２").Value)
                    .MoveNext()
                Loop
            End With
        End If

        strSQL = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " GetDate()AS[サーバー日時],キー１"
        strSQL = strSQL & ",翻訳１"
        strSQL = strSQL & " FROM "
        strSQL = strSQL & gobjDBRelate.TableAccept("v項目名_自治体")
        strSQL = strSQL & " ORDER BY キー１"


        status = データ抽出(strSQL, mobjRecordSet, 30)

        If status = True Then

            With mobjRecordSet

                Do Until .EOF

                    ' キー１ values 1 to 6 each fill one JITITAI_DATA field, in field order. Other
                    ' keys are ignored, and a key with no row leaves its field Nothing.
                    If .Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If


                    If .Fields("キー１").Value = 2 Then
                        dJititaiData.市区町村長氏名 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    If .Fields("キー１").Value = 3 Then
                        dJititaiData.市区町村長役職 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    If .Fields("キー１").Value = 4 Then
                        dJititaiData.申請期限日 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    If .Fields("キー１").Value = 5 Then
                        dJititaiData.問合せ先 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    If .Fields("キー１").Value = 6 Then
                        dJititaiData.問合せ先電話 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    ' GetDate() comes back on every row, so dServerNow ends with the last row's
                    ' value; a null gives Date.MinValue.
                    dServerNow = IIf(IsDBNull(.Fields("サーバー日時").Value), Date.MinValue, CDate(.Fields("サーバー日時").Value))

                    .MoveNext()

                Loop
            End With
        Else
            ErrorMSG = "自治体情報が取得できませんでした"
            Me.ShowErrorMessageException(ErrorMSG, Me.mstrエラー内容, cTitle, MessageBoxIcon.Error)
            Me.cmdPrint.Enabled = False
            Me.cmdPreview.Enabled = False
            Me.chkCSV.Enabled = False
            Exit Sub
        End If

        ' These sites start with chkCName unchecked, so addresses get no municipality-name prefix
        ' unless the user checks the box.
        Select Case dJititaiData.市区町村名
            Case "ixvezo", "bridevex", "ixbetra"
                Me.chkCName.Checked = False
        End Select

    End Sub

    ''' <summary>
    ''' Writes d発送日 into 勧奨通知送付日 for every household in dKyuufuData and records history for each
    ''' one, all inside one database transaction. UPDATEs go out in batches, and history rows are
    ''' inserted through a delegate while the UI keeps polling. The transaction commits only if
    ''' every step succeeded; any failure rolls it back.
    ''' </summary>
    Private Sub SetSentDate()

        Dim status As Boolean = False
        Dim cou As Integer


        'ヒストリ管理クラスの初期化
        gobjHistory.BatchTargetClear()

        status = gobjDB.DbBeginTrans()
        If status = False Then
            Me.ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "送付日登録", MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.job_bar.Value = 0
        ' The bar allows two steps per 200 households, one per batch and one per second of waiting
        ' on history, so 1,000 households give a maximum of 10. Below 200 households the maximum
        ' is 0 and the bar does not move.
        Me.job_bar.Maximum = CInt(dKyuufuData.Length \ 200) * 2

        Dim strSql As String = ""

        strSql = ""
        strSql = strSql & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"

        strSql = strSql & " SET "
        strSql = strSql & " 勧奨通知送付日 = " & To日付型(d発送日)
        strSql = strSql & " WHERE"
        ' AppendFormat fills {0} and {1} per household with 世帯コード and 国籍区分. The trailing ';' lets
        ' several statements share one DbExecute call.
        strSql = strSql & " 世帯コード = {0}"
        strSql = strSql & " AND 国籍区分 = {1}"
        strSql = strSql & " AND 種別コード = " & gSystemMode & ";"

        Dim sb As New StringBuilder

        For cou = 0 To UBound(dKyuufuData)

            'ヒストリ管理クラスのＳＱＬ情報の追加
            sb.AppendFormat(strSql, _
                            dKyuufuData(cou).世帯コード, _
                            dKyuufuData(cou).国籍区分)

            ' Each household is also registered as an UPDATE target for history. A failure clears
            ' the pending batch and leaves the loop, which ends in a rollback.
            status = gobjHistory.BatchTargetSaveProvision(gSystemMode, dKyuufuData(cou).国籍区分, dKyuufuData(cou).世帯コード, HistoryAction.UPDATE)
            If status = False Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "送付日登録", MessageBoxIcon.Error)
                sb.Length = 0
                Exit For
            End If

            '200件毎にSQLを発行
            If status = True Then
                ' Batches are sent when cou is a multiple of 200: index 0 alone, then 1–200,
                ' 201–400 and so on. The rest is sent after the loop.
                If cou Mod 200 = 0 Then
                    status = gobjDB.DbExecute(sb.ToString, 60)
                    sb.Length = 0
                    If status = False Then
                        Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "送付日登録", MessageBoxIcon.Error)
                        Exit For
                    End If
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                    If Me.job_bar.Value < Me.job_bar.Maximum Then
                        Me.job_bar.Value += 1
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

        Next

        If sb.Length > 0 Then
            status = gobjDB.DbExecute(sb.ToString, 60)
            sb.Length = 0
            If status = False Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "送付日登録", MessageBoxIcon.Error)
            End If
        End If

        If status = True Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' BatchInsertHistory runs through the delegate's BeginInvoke while this loop sleeps
            ' one second at a time, advancing the bar and calling DoEvents. Print still has the
            ' form disabled, so user input is not taken meanwhile, and EndInvoke returns the
            ' insert's result.
            Dim f = New Func(Of Boolean)(Function() gobjHistory.BatchInsertHistory())
            Dim ar As IAsyncResult = f.BeginInvoke(Nothing, Nothing)
            Do While ar.IsCompleted = False
                Threading.Thread.Sleep(1000)
                If Me.job_bar.Value < Me.job_bar.Maximum Then
                    Me.job_bar.Value += 1
                End If
                System.Windows.Forms.Application.DoEvents()
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Loop
            status = f.EndInvoke(ar)
            If status = False Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "送付日登録", MessageBoxIcon.Error)
            End If
        End If

        ' Commits only when both the updates and the history succeeded. The completion message
        ' shows only after a successful commit.
        If status = True Then
            'トランザクションクローズ
            status = gobjDB.DbCommitTrans()
            If status = False Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "送付日登録", MessageBoxIcon.Error)
            End If

            'トランザクションクローズOK
            If status = True Then
                Me.job_bar.Value = Me.job_bar.Maximum
                Me.ShowInformationMessage("送付日の登録が完了しました", "送付日登録")
            End If
        End If

        ' Any failure above, including a failed commit, ends in a rollback.
        If status = False Then
            status = gobjDB.DbRollbackTrans()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' CSV mode disables cmdPrint and relabels cmdPreview, so CSV output always goes through
    ''' cmdPreview_Click.
    ''' </summary>
    Private Sub chkCSV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCSV.CheckedChanged
        If Me.chkCSV.Checked Then
            Me.cmdPrint.Enabled = False
            Me.cmdPreview.Text = "出力"
        Else
            Me.cmdPrint.Enabled = True
            Me.cmdPreview.Text = "ﾌﾟﾚﾋﾞｭｰ"
        End If
    End Sub

#Region " モードによって変化するイメージを変える "
	''' <summary>
	''' Sets the button backgrounds from image arrays indexed by the current ColorMode value.
	''' </summary>
	Protected Overrides Sub SetModeImage()

        Dim index As Integer = CInt(ColorMode)

        '共通ボタン
        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(index)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(index)
        '操作ボタン
        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)
        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)
		Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)

	End Sub
#End Region


End Class
