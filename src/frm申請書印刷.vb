' Drives printing of benefit application documents and records what was sent. On load the form
' reads municipality data, font, label printer, layout limits and other settings from the 項目名
' master into form-level fields. A non-empty pバーコード switches the form into reprint layout. The
' preview and print buttons set dPMode before calling the print routine. SetSeqNo and SetSentDate
' then write send status back to 定額給付情報 inside one transaction each. The document number is read
' by Load管理番号 on load and saved by Update管理番号 on close, both under the same 項目名 key.
Imports ADODB
Imports System.Data.SqlClient
Imports ExcelCreator.Workbook
Imports ExcelCreator.Workbook.Cell
Partial Public Class frm申請書印刷
    Inherits EturanKanri.frm受付系画面ベース

    ''' <summary>
    ''' Used as the caption of the error shown during load when the municipality code is missing.
    ''' </summary>
    Private Const cTitle As String = "申請書印刷"


    ''' <summary>
    ''' Rebuilds 給付金印刷.mdb from the .org template beside the executable. It writes the print mode
    ''' and report name into 設定, inserts one sample 申請書 row, closes the database and then runs
    ''' 支給通知書印刷 against the file.
    ''' </summary>
    Private Sub TestPrint2()
        Dim jSyoriId As Long

        Dim i As Integer
        Dim vSQL As String
        Dim iFull As String
        '---2009.12.20再度追加（用紙をテストで印刷する暫定メニュー）
        iFull = My.Application.Info.DirectoryPath & "\給付金印刷"
        ' Deleting the previous .mdb before copying means the sample row goes into a fresh copy of
        ' the template instead of being added to rows from an earlier run.
        If Dir(iFull & ".mdb").Trim <> "" Then Kill(iFull & ".mdb")
        FileCopy(iFull & ".org", iFull & ".mdb")
        ' If the copied database cannot be opened, the routine stops before any insert.
        If Not mdlACPrin.OpenDataBase() Then
            Exit Sub
        End If
        vSQL = ""
        vSQL = vSQL & "INSERT INTO 設定 (Set1,Set2,Set3)"
        ' Set1 carries the current dPMode value and Set2 names the report, so the procedure run
        ' later sees which mode and document were chosen.
        vSQL = vSQL & " VALUES ( '" & dPMode & "','" & "支給通知書" & "',' ')"
        gConElect.BeginTrans()
        gConElect.Execute(vSQL & ";")
        gConElect.CommitTrans()
        jSyoriId = 1
        ' Runs exactly once, because jSyoriId starts at 1 and the condition is <= 1.
        Do While jSyoriId <= 1
            vSQL = ""
            vSQL = vSQL & "INSERT INTO 申請書 (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            vSQL = vSQL & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
            ' The column list holds 15 groups of six per-person columns (氏名1…対象者15), so the VALUES
            ' part must supply 90 per-person values in the same order.
            For i = 1 To 15
                vSQL = vSQL & "氏名" & i & ","
                vSQL = vSQL & "続柄" & i & ","
                vSQL = vSQL & "生年月日" & i & ","
                vSQL = vSQL & "給付額" & i & ","
                vSQL = vSQL & "年齢" & i & ","
                vSQL = vSQL & "対象者" & i & ","
            Next i
            vSQL = vSQL & "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,対象者数)"
            ' Each piece begins with "','", which closes the previous quoted value and opens the
            ' next. The id is formatted to seven digits (1 -> "0000001") and used for both バーコード
            ' and 照会番号.
            vSQL = vSQL & " VALUES ( '" & Format(jSyoriId, "0000000")
            vSQL = vSQL & "','" & Format(jSyoriId, "0000000")
            vSQL = vSQL & "','" & "○○市"

            vSQL = vSQL & "','" & "○○太郎"
            vSQL = vSQL & "','" & "○○市長"

            vSQL = vSQL & "','" & "1234567"
            vSQL = vSQL & "','" & "123-4567"
            vSQL = vSQL & "','" & "○○県○○市"
            vSQL = vSQL & "','" & "○○１－２－３"
            vSQL = vSQL & "','" & " "
            vSQL = vSQL & "','" & " "
            vSQL = vSQL & "','" & "24,000円"
            vSQL = vSQL & "','" & "平成21年10月21日"
            vSQL = vSQL & "','" & "平成21年4月1日"


            vSQL = vSQL & "','" & "給付太郎"
            vSQL = vSQL & "','" & "世帯主"
            vSQL = vSQL & "','" & "昭和40年1月20日"
            vSQL = vSQL & "','" & "12,000円"
            ' The age comes from 年齢計算 with a fixed reference date and is converted with CStr,
            ' because every value in this statement is quoted text.
            vSQL = vSQL & "','" & CStr(年齢計算("平成21年2月1日", "昭和40年1月20日"))
            vSQL = vSQL & "','"
            vSQL = vSQL & "','" & "給付花子"
            vSQL = vSQL & "','" & "妻"
            vSQL = vSQL & "','" & "昭和45年2月20日"
            vSQL = vSQL & "','" & "12,000円"
            vSQL = vSQL & "','" & CStr(年齢計算("平成21年2月1日", "昭和45年2月20日"))
            vSQL = vSQL & "','"

            ' Persons 3 to 15 are padded with empty strings: 13 passes of six values, plus two
            ' filled persons of six each, gives the 90 per-person values.
            For i = 2 To 14
                vSQL = vSQL & "','"
                vSQL = vSQL & "','"

                vSQL = vSQL & "','"

                vSQL = vSQL & "','"
                vSQL = vSQL & "','"
                vSQL = vSQL & "','"
            Next
            vSQL = vSQL & "','" & "○○市○○課"
            vSQL = vSQL & "','" & "03-987-9876"
            vSQL = vSQL & "','" & "給付太郎"

            vSQL = vSQL & "','"
            vSQL = vSQL & "','"
            vSQL = vSQL & "','"
            ' The closing quote ends the last opened value, 対象者数, which is left as an empty
            ' string.
            vSQL = vSQL & "' )"
            gConElect.BeginTrans()
            gConElect.Execute(vSQL & ";")
            gConElect.CommitTrans()
            jSyoriId = jSyoriId + 1
        Loop

        ' The connection opened by OpenDataBase is closed before ExecProc runs the named procedure
        ' on the same file.
        Call CloseDataBase()

        Call ExecProc(iFull & ".mdb", "支給通知書印刷")
    End Sub


    ''' <summary>
    ''' Button1 and Button2 differ only in the mode they leave in the shared dPMode field before
    ''' TestPrint runs, so the value must be set before the call.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        dPMode = "1" 'プレビュー

        Call TestPrint()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dPMode = "0" '印刷

        Call TestPrint()
    End Sub

    ''' <summary>
    ''' Like the test buttons, preview and print share one routine and differ only in dPMode, which
    ''' has to be set first.
    ''' </summary>
    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        dPMode = "1" 'プレビュー

        Call Print()

    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        dPMode = "0" '印刷

        Call Print()
    End Sub

    ''' <summary>
    ''' If the number box is visible and not blank, asks whether to save it. The barcode and 支給番号
    ''' properties are cleared on every close, so the next load, which tests pバーコード, starts in
    ''' normal rather than reprint layout.
    ''' </summary>
    Private Sub frm申請書印刷_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txt番号.Visible = True Then
            If Not String.IsNullOrEmpty(txt番号.Text.Trim) Then
                If MessageBox.Show("文書管理番号を保存しますか？", "交付通知書印刷", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Update管理番号()
                End If
            End If
        End If
        Me.pバーコード = ""
        Me.p支給番号 = ""

    End Sub
    ''' <summary>
    ''' Upserts the document number under 項目種別コード '49', キー１ = gSystemMode and キー２ '1', the same key
    ''' that Load管理番号 reads. MERGE updates 翻訳１ when the row exists and inserts it otherwise, so
    ''' repeated saves keep one row.
    ''' </summary>
    Private Sub Update管理番号()
        Dim vSql As String = "MERGE INTO [項目名] AS target "
        ' Single quotes in the entered number are doubled so they can be embedded in the literal;
        ' for example a'b becomes a''b.
        vSql &= "USING (SELECT '49','" & gSystemMode & "','1', '" & txt番号.Text.Trim.Replace("'", "''") & "') AS source ([項目種別コード], [キー１], [キー２], [翻訳１])"
        vSql &= "ON target.[項目種別コード] = source.[項目種別コード] AND target.[キー１] = source.[キー１] AND target.[キー２] = source.[キー２] "
        vSql &= "WHEN MATCHED THEN "
        vSql &= "UPDATE SET [翻訳１] = source.[翻訳１] "
        vSql &= "WHEN NOT MATCHED THEN "
        vSql &= "INSERT([項目種別コード], [キー１], [キー２], [翻訳１]) VALUES (source.[項目種別コード], source.[キー１], source.[キー２], source.[翻訳１])"
        vSql &= ";"

        gobjDB.DbExecute(vSql, 60)

    End Sub

    Private Sub frm申請書印刷_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reprint mode moves the reprint panel into place and hides the CSV option and the
        ' number-selection frame. Unchecking CSV first ensures CSV output cannot stay selected
        ' while it is hidden.
        If pバーコード <> "" Then
            Me.pnlRePrint.Top = 53
            Me.pnlRePrint.Left = 5
            Me.pnlRePrint.Visible = True
            Me.chkCSV.Checked = False
            Me.chkCSV.Visible = False
            Me.fraSelNo.Visible = False
        Else
            Me.pnlRePrint.Visible = False
            Me.chkCSV.Visible = True
            Me.fraSelNo.Visible = True
        End If
        ' Cleared on each load; only a committed SetSeqNo or SetSentDate sets it back to True.
        mIsUpdated = False
        Me.lbl支給番号.Text = Me.p支給番号

        '===================OEMV#29 再発行対応 2012/06/02
        Dim moji As String = String.Empty
        moji = ModeDocumentText()
        Me.chk2_1.Text = moji & "（世帯）"
        Me.chk2_2.Text = moji & "（外国人登録者）"
        '===============================================================

        Call SetgDateDatum()

        d年金基準日 = "1949/3/1"

        bln住所市名付加 = True
        Dim レコードロード As Boolean
        Dim SQL As String
        Dim h As Integer
        SQL = ""
        SQL = SQL & "SELECT"
        ' GetDate() is returned on every row so the server time arrives without a second query.
        ' The loop overwrites dServerNow on each row and keeps the last one.
        SQL = SQL & " GetDate()AS[サーバー日時],キー１"
        SQL = SQL & ",翻訳１"
        SQL = SQL & " FROM"
        SQL = SQL & " v項目名_自治体"
        SQL = SQL & " ORDER BY キー１"

        レコードロード = データ抽出(SQL, mobjRecordSet, 30)
        ' If the municipality query fails, both print buttons are disabled and load stops here, so
        ' the font, printer and layout settings below are not read.
        If Not レコードロード Then
            ErrorMSG = "自治体情報が取得できませんでした"
            cmdPreview.Enabled = False '印刷ボタン使用不可
            cmdPrint.Enabled = False '印刷ボタン使用不可
            Exit Sub
        End If

        Do While Not mobjRecordSet.EOF
            ' キー１ decides which dJititaiData field the row fills. Codes other than 1–6 and 84 are
            ' ignored, and a repeated code keeps the later row.
            h = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー１").Value)

            If h = 1 Then
                '市区町村名(自治体名)符号１
                dJititaiData.市区町村名 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 2 Then
                '市区町村長氏名符号２
                dJititaiData.市区町村長氏名 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 3 Then
                '市区町村長役職符号３
                dJititaiData.市区町村長役職 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 4 Then
                '申請期限日符号４
                dJititaiData.申請期限日 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 5 Then
                '問合せ先符号５
                dJititaiData.問合せ先 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 6 Then
                '問合せ先電話符号６
                dJititaiData.問合せ先電話 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            ElseIf h = 84 Then
                dJititaiData.市区町村コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
            End If
            dServerNow = gobjDBRelate.GetDBDate(mobjRecordSet.Fields("サーバー日時").Value) 'サーバー日時
            mobjRecordSet.MoveNext()
        Loop
        mobjRecordSet = Nothing

        ' Nothing is normalised to "" so the comparison below and later uses see an empty string.
        ' The warning does not stop the load.
        If dJititaiData.市区町村コード Is Nothing Then
            dJititaiData.市区町村コード = ""
        End If
        If dJititaiData.市区町村コード = "" Then
            ShowErrorMessageCommon("自治体コード(市区町村コード)が登録されていません" & vbCrLf & _
                                    "住民区分による抽出は出来ません", cTitle)
        End If

        ' Per-municipality defaults for the option checkboxes; names not listed keep the designer
        ' defaults.
        Select Case dJititaiData.市区町村名
            Case "市川市"
                d基盤連携 = False
                chkCName.Checked = False
            Case "佐倉市"
                Label6.Visible = True
                chk2_1.Visible = True
                chk2_2.Visible = True
                chk2_2.Checked = False
                If Not String.IsNullOrEmpty(pバーコード) Then chkSin.Checked = True
            Case "船橋市"
                chkCName.Checked = True
                chkSin.Checked = True
            Case "富士宮市", "弘前市"
                chkCName.Checked = False
        End Select

        ' Runs after the municipality defaults, so when useIrregularDefault is set chkSin ends
        ' unchecked even where a case above checked it.
        If useIrregularDefault Then
            chkFubi.Checked = True
            chkNotSin.Checked = True
            chkSin.Checked = False
        End If

        'フォント名
        SQL = "SELECT [属性１],[翻訳２] "
        SQL = SQL & " FROM [項目名] "
        SQL = SQL & " WHERE [項目種別コード] = '62' AND [キー1] = '1'"
        レコードロード = データ抽出(SQL, mobjRecordSet, 30)
        mFontName = String.Empty
        If レコードロード Then

            Do While Not mobjRecordSet.EOF
                mFontName = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳２").Value) 'フォント名
                mobjRecordSet.MoveNext()
            Loop

        End If


        ' Label printer name and flag come from kind '61'; LblPut is True only when 属性１ is 1.
        ' Neither is reset first, so a failed query leaves any earlier values in place.
        SQL = "SELECT [属性１],[翻訳２] "
        SQL = SQL & " FROM [項目名] "
        SQL = SQL & " WHERE [項目種別コード] = '61' AND [キー1] = '1'"
        レコードロード = データ抽出(SQL, mobjRecordSet, 30)
        If レコードロード Then

            Do While Not mobjRecordSet.EOF
                LabelPrinterName = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳２").Value)
                LblPut = (gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("属性１").Value) = 1)
                mobjRecordSet.MoveNext()
            Loop
        End If

        ' Layout settings use kind '65' with キー1 '1' when gSystemMode is 0 and '2' for any other
        ' mode.
        SQL = "SELECT [属性１],[属性２],[翻訳２],[属性３] "
        SQL = SQL & " FROM [項目名] "
        If gSystemMode = 0 Then
            SQL = SQL & " WHERE [項目種別コード] = '65' AND [キー1] = '1'"
        Else
            SQL = SQL & " WHERE [項目種別コード] = '65' AND [キー1] = '2'"
        End If
        レコードロード = データ抽出(SQL, mobjRecordSet, 30)
        ' Defaults used when no row is found: 15 persons per sheet, DaihyoCnt 1, a single report
        ' and d外生年月日西暦 False. Each returned row overwrites all four values.
        RepoName = ""
        MultiRepo = False
        PMaxCnt = 15
        DaihyoCnt = 1
        d外生年月日西暦 = False
        If レコードロード Then
            Do While Not mobjRecordSet.EOF
                PMaxCnt = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("翻訳２").Value)
                DaihyoCnt = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("属性１").Value)
                MultiRepo = (gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("属性２").Value) = 1)
                d外生年月日西暦 = (gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("属性３").Value) = 1)
                mobjRecordSet.MoveNext()
            Loop
        End If

        SQL = "SELECT [属性１],[属性２],[属性３] "
        SQL = SQL & " FROM [項目名] "
        SQL = SQL & " WHERE [項目種別コード] = '67' AND [キー1] = '1'"
        レコードロード = データ抽出(SQL, mobjRecordSet, 30)
        ' The three slots are cleared before reading kind '67', so they stay empty strings when no
        ' row exists.
        d前年度口座不使用(0) = ""
        d前年度口座不使用(1) = ""
        d前年度口座不使用(2) = ""
        If レコードロード Then
            Do While Not mobjRecordSet.EOF
                d前年度口座不使用(0) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("属性１").Value)
                d前年度口座不使用(1) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("属性２").Value)
                d前年度口座不使用(2) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("属性３").Value)
                mobjRecordSet.MoveNext()
            Loop
        End If

        ' The reason list is built only in normal mode. A "0" entry labelled 全て is put ahead of
        ' the reasons from v項目名_不備理由, and the combo binds Key as value and Value as display text.
        If String.IsNullOrEmpty(pバーコード) Then
            SQL = "SELECT * FROM [v項目名_不備理由]"
            If データ抽出(SQL, mobjRecordSet, 30) Then
                listFubi.Clear()
                listFubi.Add(New KeyValuePair(Of String, String)("0", "全て"))
                Do Until mobjRecordSet.EOF
                    listFubi.Add(New KeyValuePair(Of String, String)(gobjDBRelate.GetDBString(mobjRecordSet.Fields("キー１").Value),
                                                                         gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)))
                    mobjRecordSet.MoveNext()
                Loop

                cmbFubiRiyu.DataSource = listFubi
                cmbFubiRiyu.DisplayMember = "Value"
                cmbFubiRiyu.ValueMember = "Key"
                cmbFubiRiyu.Visible = True
            End If
        End If

        ' A municipality-specific default number, replaced by the saved number whenever Load管理番号
        ' returns a non-empty string.
        If dJititaiData.市区町村名 = "佐倉市" Then
            txt番号.Text = "佐市税第０号"
        End If
        Dim init番号 As String
        init番号 = Load管理番号()

        If Not String.IsNullOrEmpty(init番号) Then txt番号.Text = init番号

        mobjRecordSet = Nothing


        ' Dates are shown in Japanese era form through C日付.和暦変換. The range ends tomorrow, so by
        ' default it spans today and the next day.
        txt発送日.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")

    End Sub

    ''' <summary>
    ''' Returns 翻訳１ for the same key that Update管理番号 writes, passed through CDB.NullToSpace. Returns
    ''' "" when the query fails or finds no row, and the last row if there are several.
    ''' </summary>
    Private Function Load管理番号() As String
        Dim mSql As String = "SELECT [翻訳１] FROM [項目名] "
        mSql &= "WHERE [項目種別コード] = '49' AND [キー１] = '" & gSystemMode & "' AND [キー２] = '1'"
        If データ抽出(mSql, mobjRecordSet, 30) Then
            Dim ret As String = ""
            With mobjRecordSet
                Do Until .EOF
                    ret = CDB.NullToSpace(.Fields("翻訳１").Value)
                    .MoveNext()
                Loop
            End With
            Return ret
        End If

        Return ""
    End Function


    ''' <summary>
    ''' In one transaction, marks every household in dシーケンス情報 with 状態フラグ 1 and the send date, adding
    ''' 送付番号 only when Max送付No &gt; -1. The first failing UPDATE ends the loop and rolls everything
    ''' back; mIsUpdated becomes True only after a commit.
    ''' </summary>
    Private Sub SetSeqNo()
        Dim tRet As Boolean = False
        Dim i As Integer
        Dim mSql As String = ""

        gobjHistory.BatchTargetClear()

        'トランザクション開始
        tRet = gobjDB.DbBeginTrans()
        If Not tRet Then
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The maximum is the element count, so an upper bound of 9 gives 10 steps. DoEvents lets
        ' the label repaint during the loop.
        job_bar.Maximum = dシーケンス情報.GetUpperBound(0) + 1
        job_bar.Value = 0
        job_msg.Text = "申請書出力情報保存中..."
        Application.DoEvents()

        For i = 0 To dシーケンス情報.GetUpperBound(0)
            mSql = ""
            mSql &= "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            mSql &= " SET "
            mSql &= " 状態フラグ = 1,"
            mSql &= " 発送日 = " & CDB.To日付型(d発送日)
            If Max送付No > -1 Then
                mSql &= ", 送付番号 = " & dシーケンス情報(i).SNumber
            End If

            mSql &= " WHERE"
            mSql &= " 世帯コード = " & dシーケンス情報(i).世帯コード
            mSql &= " AND 種別コード = " & gSystemMode
            tRet = gobjDB.DbExecute(mSql, 60)
            If Not tRet Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Error)
                Exit For
            End If

            ' Keeps Value from going past Maximum, which a ProgressBar rejects with an exception.
            If job_bar.Value < job_bar.Maximum Then
                job_bar.Value = job_bar.Value + 1
                job_msg.Text = "申請書出力情報保存中...(" & job_bar.Value & "/" & job_bar.Maximum & ")"
                Application.DoEvents()
            End If
        Next

        If tRet Then
            tRet = gobjDB.DbCommitTrans()
            If Not tRet Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "シーケンス番号登録", MessageBoxIcon.Error)
            End If
        End If

        If Not tRet Then
            tRet = gobjDB.DbRollbackTrans()
            Exit Sub
        End If

        mIsUpdated = True
    End Sub

    ''' <summary>
    ''' Updates one 定額給付情報 row per printed record and writes matching history, all in one
    ''' transaction that commits only if every update and the history insert succeed.
    ''' </summary>
    Private Sub SetSentDate()
        Dim tRet As Boolean = False
        Dim i As Integer
        Dim mSql As String = ""

        gobjHistory.BatchTargetClear()

        'トランザクション開始
        tRet = gobjDB.DbBeginTrans()
        If Not tRet Then
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Error)
            Exit Sub
        End If

        For i = 0 To UBound(dPrintData)
            mSql = ""
            mSql &= "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            mSql &= " SET "
            ' A first send (送付番号 0) gets status 1, the send date and a running number Max送付No + i
            ' + 1; for example, with Max 120, i = 0 gives 121 and i = 1 gives 122. A resend gets
            ' status 3, the redelivery date and 再送付番号 + 1, plus any checked notice dates.
            If dPrintData(i).送付番号 = 0 Then
                mSql &= " 状態フラグ = 1,"
                mSql &= " 発送日 = " & CDB.To日付型(d発送日)
                If Max送付No > -1 Then
                    mSql &= ", 送付番号 = " & Max送付No + (i + 1)
                End If
            ElseIf dPrintData(i).送付番号 > 0 Then
                If dJititaiData.市区町村名 = "弘前市" And chkFubi.Checked Then
                    '宛名印刷を行った場合は、状態フラグは変えず、再発送日付のみ書き換える
                    '理由：全自動用画面で交付決定時に実行されるDBトリガーにて、
                    '不備データ取消処理が行われてしまうのを避ける
                    mSql &= " 不備通知送付日 = " & CDB.To日付型(d発送日)
                ElseIf dJititaiData.市区町村名 = "弘前市" And chkKumi.Checked Then
                    mSql &= " 組戻し通知発送日 = " & CDB.To日付型(d発送日)
                Else
                    mSql &= " 状態フラグ = 3,"
                    mSql &= " 再発送日 = " & CDB.To日付型(d発送日)
                    mSql &= ", 再送付番号 = " & dPrintData(i).再送付番号 + 1
                    If chkFubi.Checked Then mSql &= ", 不備通知送付日 = " & CDB.To日付型(d発送日)
                    If chkKumi.Checked Then mSql &= ", 組戻し通知発送日 = " & CDB.To日付型(d発送日)
                End If
            End If

            ' 国籍区分 is part of the key, so a household's rows for different nationality categories
            ' are updated separately.
            mSql &= " WHERE"
            mSql &= " 世帯コード = " & dPrintData(i).世帯コード
            mSql &= " AND 種別コード = " & gSystemMode
            mSql &= " AND 国籍区分 = " & dPrintData(i).国籍区分
            tRet = gobjDB.DbExecute(mSql, 60)
            If Not tRet Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Error)
                Exit For
            End If

            If tRet Then

                '給付データの履歴登録
                mSql = "世帯コード = " & dPrintData(i).世帯コード
                mSql &= " AND 種別コード = " & gSystemMode
                mSql &= " AND 国籍区分 = " & dPrintData(i).国籍区分
                tRet = gobjHistory.BatchTargetSaveProvision(mSql, HistoryAction.UPDATE)
                If Not tRet Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "再発送日登録", MessageBoxIcon.Error)
                    Exit For
                End If
            End If
        Next

        If tRet Then
            tRet = gobjHistory.BatchInsertHistory()
            If Not tRet Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "再発送日登録", MessageBoxIcon.Error)
            End If
        End If

        If tRet Then
            tRet = gobjDB.DbCommitTrans()
            If Not tRet Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "再発送日登録", MessageBoxIcon.Error)
            End If
        End If

        ' Any failure in the updates, history or commit ends here with a rollback, and mIsUpdated
        ' keeps its previous value.
        If Not tRet Then
            tRet = gobjDB.DbRollbackTrans()
            Exit Sub
        End If

        mIsUpdated = True
    End Sub

    ''' <summary>
    ''' CSV output unchecks and disables the notice, application and PDF options, disables preview
    ''' and relabels the print button. Turning CSV off re-enables these controls but leaves the
    ''' boxes unchecked.
    ''' </summary>
    Private Sub chkCSV_CheckedChanged(sender As Object, e As EventArgs) Handles chkCSV.CheckedChanged
        If chkCSV.Checked Then
            chkFubi.Enabled = False
            chkFubi.Checked = False

            chkKumi.Enabled = False
            chkKumi.Checked = False

            chkSin.Enabled = False
            chkSin.Checked = False

            chkPDF.Enabled = False
            chkPDF.Checked = False
            cmdPreview.Enabled = False
            cmdPrint.Text = "出力"
        Else
            chkFubi.Enabled = True
            chkKumi.Enabled = True
            chkSin.Enabled = True
            chkPDF.Enabled = True
            cmdPreview.Enabled = True
            cmdPrint.Text = "印刷"
        End If
    End Sub

End Class
