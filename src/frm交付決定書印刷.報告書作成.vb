' Builds the print database for the grant decision notices and writes the follow-up results back
' to the reception database, all from the arrays held by this form. GetPrintMDB copies the
' template file to a fresh .mdb and returns its base path. SetPrintData then fills that file with
' one settings row and one notice row for each entry of dPrintData, numbering rows in separate
' ranges for in-city and out-of-city records. Update追跡番号, SetDate and SetDate_不交付 update 定額給付情報
' for each household and nationality inside a gobjDB transaction. The last two also register
' history targets with gobjHistory and set mIsUpdated only after their final commit.
Option Strict Off

Imports EturanKanri.mdlACPrin
Imports System.Text
Imports System.Data.SqlDbType
Imports System.Data.OleDb

Partial Public Class frm交付決定書印刷
    Inherits EturanKanri.frm受付系画面ベース


    ''' <summary>
    ''' Becomes True only at the end of a fully committed SetDate or SetDate_不交付. Nothing in this
    ''' file reads it or resets it.
    ''' </summary>
    Dim mIsUpdated As Boolean

#Region " 報告書作成 （印刷データ処理） "

    ''' <summary>
    '''     顧客情報印刷ＭＤＢのデータを設定する
    ''' </summary>
    ''' <param name="pFlg">対象者特定フラグ(1:１人目 2:すべての支給対象者)</param>
    ''' <param name="pPrint">印刷種別(H16:H16のみ H16&H15:H16&H15)</param>
    ''' <returns>True:実行成功   False:実行失敗</returns>
    ''' <remarks></remarks>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean

        ' 印刷先MDBパス
        wMDB = GetPrintMDB()

        'MDBオープン
        If Not mdlACPrin.OpenDataBase() Then
            ' The template has already been copied to the .mdb by GetPrintMDB at this point, so a
            ' failed open leaves an empty print file behind.
            Return False
        End If

        Dim i As Long         'リピート用
        Dim r As Long         'レコードカウント

        Dim objSQL As String  'SQL文格納

        '設定
        objSQL = ""
        ' Set1 receives pFlg, Set2 receives pPrint and Set3 receives mFontName. Single quotes are
        ' doubled so that each value stays inside its Access string literal.
        objSQL += "INSERT INTO 設定 (Set1,Set2,Set3)"
        objSQL += " VALUES ( '" & Replace(pFlg, "'", "''") & "','" & Replace(pPrint, "'", "''") & "','" & Replace(mFontName, "'", "''") & "')"

        ' The settings row is committed in its own transaction before the notice rows start. A
        ' later failure therefore rolls back only the notice rows, and the settings row stays in
        ' the file.
        gConElect.BeginTrans()

        On Error GoTo conErr
        gConElect.Execute(objSQL & ";")
        gConElect.CommitTrans()
        On Error GoTo 0

        'データ設定
        gConElect.BeginTrans()

        '管理番号初期設定
        Dim cNums(5) As Integer
        ' Sets the starting numbers for the two counters. Only indexes 0 (in-city) and 3
        ' (out-of-city) of cNums are used. For 上尾市, mode 0 gives 300000/400000 and mode 1 gives
        ' 100000/200000, while any other mode leaves both at zero. Elsewhere the bases are
        ' mode×100000 and one 100000 higher, so mode 3 gives 300000 and 400000.
        If dJititaiData.市区町村名 = "上尾市" Then
            If gSystemMode = 0 Then
                cNums(0) = 300000
                cNums(3) = 400000
            ElseIf gSystemMode = 1 Then
                cNums(0) = 100000
                cNums(3) = 200000
            End If
        Else
            '本システムモード:1/中国:3/千葉:4/上尾は2
            '市内分 001～
            cNums(0) = gSystemMode * 100000
            '市外分 100～
            cNums(3) = gSystemMode * 100000 + 100000
        End If

        ' Holds the number given to the current row. It is inserted as text into the first column.
        Dim cnt As Integer    '獲得した管理番号

        'ごとにループ
        job_bar.Value = 0
        job_msg.Text = "出力データ作成中..."
        System.Windows.Forms.Application.DoEvents()
        ' Maximum is the last index, not the count. The guard before the increment keeps Value
        ' from passing it.
        job_bar.Maximum = UBound(dPrintData)
        For r = 0 To UBound(dPrintData)

            ' A 市内外 of 0 selects the in-city counter; any other value selects the out-of-city
            ' counter. Each counter is incremented before use, so with mode 3 the first in-city
            ' row gets 300001 and the first out-of-city row gets 400001.
            If dPrintData(r).市内外 = 0 Then
                cNums(0) = cNums(0) + 1
                cnt = cNums(0)
            Else
                cNums(3) = cNums(3) + 1
                cnt = cNums(3)
            End If

            objSQL = ""
            objSQL += "INSERT INTO 交付通知書 (バーコード,照会番号,市区町村名,市区町村長名,"
            objSQL += "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,発送日,審査日,"
            objSQL += "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,"
            objSQL += "振込予定日,振込み日,金融機関名,口座種目,口座番号,口座名義人,記号番号,給付金タイトル)"

            ' Values map to the column list by position only. The generated number goes to バーコード,
            ' the record's own バーコード goes to 照会番号, 支店名 goes to 記号番号 and docText goes to 給付金タイトル.
            objSQL += " VALUES ( '" & cnt

            objSQL += "','" & Replace(dPrintData(r).バーコード, "'", "''")

            objSQL += "','" & Replace(dJititaiData.市区町村名, "'", "''")
            objSQL += "','" & Replace(dJititaiData.市区町村長氏名, "'", "''")

            '結果通知書用（存在せず）
            objSQL += "','" & Replace(dPrintData(r).カスタマーバーコード, "'", "''")

            objSQL += "','" & Replace(dPrintData(r).郵便番号, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).住所1, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).住所2, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).住所3, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).住所4, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).給付額計, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).発送日, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).審査日, "'", "''")
            objSQL += "','" & Replace(dJititaiData.問合せ先, "'", "''")
            objSQL += "','" & Replace(dJititaiData.問合せ先電話, "'", "''")

            '送付先
            objSQL += "','" & Replace(dPrintData(r).送付氏名1, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).送付氏名2, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).送付氏名3, "'", "''")

            '口座
            objSQL += "','" & Replace(dPrintData(r).振込予定日, "'", "''")
            objSQL += "','" & Replace(dPrintData(r).振込み日, "'", "''")

            '印刷方法によって項目を分ける
            '（20080929)上尾だけ項目の分け方が同じ）
            Select Case dJititaiData.市区町村名
                ' Chooses what goes into the 金融機関名 column. 上尾市 always gets 銀行名. 佐倉市 gets 銀行名 only
                ' when gSystemMode is 1 and chkCSV is unchecked. Every other case, and 佐倉市
                ' otherwise, gets 金融機関名.
                Case "上尾市"
                    '上尾は常にフル情報
                    objSQL += "','" & Replace(dPrintData(r).銀行名, "'", "''")
                Case "佐倉市"
                    '佐倉では標準ではなくてCSVを選択した時のみフル情報
                    If gSystemMode = 1 And Not chkCSV.Checked Then
                        objSQL += "','" & Replace(dPrintData(r).銀行名, "'", "''")
                    Else
                        objSQL += "','" & Replace(dPrintData(r).金融機関名, "'", "''")
                    End If
                Case Else
                    'それ以外は常に標準は除く
                    objSQL += "','" & Replace(dPrintData(r).金融機関名, "'", "''")
            End Select
            ' Fills the last account columns in order: 口座種目, 口座番号, 口座名義人, and then 支店名 into the
            ' 記号番号 position.
            objSQL += "','" & Replace(dPrintData(r).口座種目, "'", "''") & "','" & Replace(dPrintData(r).口座番号, "'", "''") & "','" & Replace(dPrintData(r).口座名義人, "'", "''") & "','" & Replace(dPrintData(r).支店名, "'", "''")

            Dim docText As String = String.Empty
            ' The value of ModeDocumentText becomes the 給付金タイトル of every row in this run.
            docText = ModeDocumentText

            objSQL += "','" & Replace(docText, "'", "''")

            objSQL += "' )"

            ' A failure on any notice insert jumps to conErr. That rolls back every notice row of
            ' this run, closes the file and returns False.
            On Error GoTo conErr
            gConElect.Execute(objSQL & ";")
            On Error GoTo 0

            '状況表示
            If job_bar.Value < job_bar.Maximum Then
                ' Advances the progress bar by one row, stopping at Maximum.
                job_bar.Value = job_bar.Value + 1
            End If
        Next

        ' All notice rows are committed together, and the file is closed before returning True.
        gConElect.CommitTrans()
        CloseDataBase()

        On Error GoTo 0
        Return True

conErr:
        ' Shared by the settings insert and the notice inserts. The rollback undoes whichever
        ' transaction is open at the time of the error.
        Me.ShowErrorMessageException("印刷情報設定時(MDB)にエラーが発生しました", Err.Number, cTitle, MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        Return False


    End Function

    ''' <summary>
    ''' 支給・不支給通知書に印刷された追跡番号を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Update追跡番号()

        ' Serves both as the transaction-open flag and as the result of each step. The Finally
        ' block rolls back whenever it is False on exit.
        Dim mTrancStart As Boolean = False
        Try
            '履歴管理：一括処理開始
            gobjHistory.BatchTargetClear()

            'トランザクションの開始
            mTrancStart = gobjDB.DbBeginTrans
            If mTrancStart = False Then
                Me.ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "書留番号登録", MessageBoxIcon.Error)
                Exit Sub
            End If

            '状態フラグを設定
            Dim strSQL As Object
            Dim mSQL_Template As Object            'SQL文格納
            Dim i As Integer

            mSQL_Template = ""
            ' {0} receives 簡易書留引受番号 with quotes doubled and is stored in 前年度バーコード. {1} and {2} are
            ' inserted without quotes, so 世帯コード and 国籍区分 must be numeric. 種別コード is compared as
            ' quoted text.
            mSQL_Template += "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            mSQL_Template += " SET "
            mSQL_Template += " 前年度バーコード = '{0}'"
            mSQL_Template += " WHERE"
            mSQL_Template += " 世帯コード = {1}"                                  '世帯コード
            mSQL_Template += " AND 国籍区分 = {2}"                          '国籍区分
            mSQL_Template += " AND 種別コード = '" & gSystemMode & "'"                          '種別コード

            For i = 0 To UBound(dPrintData)

                strSQL = String.Format(mSQL_Template _
                                      , Replace(dPrintData(i).簡易書留引受番号, "'", "''") _
                                      , dPrintData(i).世帯コード _
                                      , dPrintData(i).国籍区分 _
                                      )

                ' Runs one UPDATE per record. On a failure it exits with the flag False, so
                ' Finally rolls back every update made so far in this loop.
                mTrancStart = gobjDB.DbExecute(CType(strSQL, String), 60)
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "書留番号登録", MessageBoxIcon.Error)
                    Exit Sub
                End If

                If (i + 1) = 0 Then System.Windows.Forms.Application.DoEvents()
            Next i

            System.Windows.Forms.Application.DoEvents()

            ' With an empty dPrintData, UBound is -1 and the loop never runs. The flag is still
            ' True from DbBeginTrans, so an empty transaction is committed.
            If mTrancStart Then
                mTrancStart = gobjDB.DbCommitTrans()
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "書留番号登録", MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

        Finally
            ' Only a False flag triggers the rollback. A True flag here means the commit has
            ' already succeeded.
            If mTrancStart = False Then
                mTrancStart = gobjDB.DbRollbackTrans()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 処理日付(給付金管理台帳)を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDate(Optional pMeisai As Boolean = False)

        Dim mTrancStart As Boolean = False
        Dim i As Integer
        Dim strSQL As String = ""
        Try
            '履歴管理：一括処理開始
            gobjHistory.BatchTargetClear()

            'トランザクションの開始
            mTrancStart = gobjDB.DbBeginTrans
            If mTrancStart = False Then
                Me.ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                Exit Sub
            End If

            '状態フラグを設定
            Dim mSQL As New StringBuilder()            'SQL文格納

            strSQL = ""
            strSQL = strSQL & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            strSQL = strSQL & " SET "
            ' 振込み予定日 is set only when dレイアウト is 0 and the transfer-date frame is visible. The
            ' trailing comma keeps the SET list valid when both columns are written.
            If dレイアウト = 0 AndAlso fram振込予定日.Visible Then
                strSQL = strSQL & " 振込み予定日 = " & CDB.To日付型(Furikomibi) & ","
            End If
            strSQL = strSQL & " 支給通知書発送日 = " & CDB.To日付型(d発送日)
            strSQL = strSQL & " WHERE"
            strSQL = strSQL & " 世帯コード = {0}"                                  '世帯コード
            strSQL = strSQL & " AND 国籍区分 = {1}"                          '国籍区分
            ' Each statement ends with a semicolon so that several formatted copies can be
            ' appended into mSQL and sent as one batch. Unlike Update追跡番号, 種別コード is compared
            ' without quotes here.
            strSQL = strSQL & " AND 種別コード = " & gSystemMode & ";"                          '種別コード

            ' When pMeisai is False, the source is dKyuufuData from index 0 through pRecordCount
            ' inclusive. When it is True, the source is every entry of dPrintData.
            If pMeisai = False Then

                For i = 0 To pRecordCount

                    ' AppendFormat fills {0} and {1} for this household and adds the statement to
                    ' the pending batch without running it yet.
                    mSQL.AppendFormat(strSQL _
                                      , dKyuufuData(i).世帯コード _
                                      , dKyuufuData(i).国籍区分 _
                                      )

                    If mTrancStart Then
                        ' Registers this household as an UPDATE history target. A failure exits
                        ' with the flag False, and Finally rolls back the open transaction.
                        mTrancStart = gobjHistory.BatchTargetSaveProvision(gSystemMode, dKyuufuData(i).国籍区分, dKyuufuData(i).世帯コード, HistoryAction.UPDATE)
                        If mTrancStart = False Then
                            Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "支給通知書発送日登録", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If

                    If (i + 1) = 0 Then
                        ''SQLを実行
                        mTrancStart = gobjDB.DbExecute(CType(mSQL.ToString, String), 60)
                        mSQL.Length = 0
                        If mTrancStart = False Then
                            Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    End If
                Next i

            Else

                For i = 0 To UBound(dPrintData)

                    mSQL.AppendFormat(strSQL _
                                      , dPrintData(i).世帯コード _
                                      , dPrintData(i).国籍区分 _
                                      )

                    If mTrancStart Then
                        mTrancStart = gobjHistory.BatchTargetSaveProvision(gSystemMode, dPrintData(i).国籍区分, dPrintData(i).世帯コード, HistoryAction.UPDATE)
                        If mTrancStart = False Then
                            Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "支給通知書発送日登録", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If

                    If (i + 1) = 0 Then
                        ''SQLを実行
                        mTrancStart = gobjDB.DbExecute(CType(mSQL.ToString, String), 60)
                        mSQL.Length = 0
                        If mTrancStart = False Then
                            Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        System.Windows.Forms.Application.DoEvents()
                    End If
                Next
            End If

            ' The statements accumulated in the loop are executed here in a single DbExecute call,
            ' then the buffer is cleared.
            If mSQL.Length > 0 Then
                ''SQLを実行
                mTrancStart = gobjDB.DbExecute(CType(mSQL.ToString, String), 60)
                mSQL.Length = 0
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                    Exit Sub
                End If
                System.Windows.Forms.Application.DoEvents()
            End If

            '履歴管理登録
            mTrancStart = gobjDB.DbCommitTrans()
            If mTrancStart = True Then

                'トランザクションの開始
                gobjDB.DbBeginTrans()

                mTrancStart = gobjHistory.BatchInsertHistory()
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "支給通知書発送日登録", MessageBoxIcon.Error)
                    Exit Sub
                End If

            Else
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                Exit Sub
            End If

            If mTrancStart Then
                mTrancStart = gobjDB.DbCommitTrans()
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "支給通知書発送日登録", MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            ' Reached only when both the data commit and the history commit succeed.
            mIsUpdated = True

        Finally
            If mTrancStart = False Then
                mTrancStart = gobjDB.DbRollbackTrans()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' ○処理対象全員の処理日付(発送日)を設定する(不交付用)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDate_不交付()

        Dim mTrancStart As Boolean = False
        Dim ProcessName As String = "発送日登録"
        Dim mustChangeTargets As IEnumerable(Of PRINT_DATA)
        Try
            '履歴管理：一括処理開始
            gobjHistory.BatchTargetClear()

            'トランザクションの開始
            mTrancStart = gobjDB.DbBeginTrans
            If mTrancStart = False Then
                Me.ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, ProcessName, MessageBoxIcon.Error)
                Exit Sub
            End If

            '状態フラグを設定
            Dim strSQL As String
            Dim mSQL_Template As String            'SQL文格納

            mSQL_Template = ""
            mSQL_Template += "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            mSQL_Template += " SET "
            ' Sets three things for each targeted household: the send date from d発送日, 状態フラグ to
            ' ProgressCode.審査P, and 審査結果 to InspectResultCode.不支給 as quoted text.
            mSQL_Template += " 支給通知書発送日 = " & CDB.To日付型(d発送日)
            mSQL_Template += ", [状態フラグ] = " & ProgressCode.審査P & " "
            mSQL_Template += ", [審査結果] = '" & InspectResultCode.不支給 & "' "
            mSQL_Template += " WHERE"
            ' One statement covers many households through an IN list. This is why the records are
            ' grouped by 国籍区分: a single statement can hold only one nationality value.
            mSQL_Template += " 世帯コード IN ({0})"
            mSQL_Template += " AND 国籍区分 = {1}"
            mSQL_Template += " AND 種別コード = " & gSystemMode & ""


            ' Splits each nationality group into chunks of at most 1000 households. For example,
            ' 2500 records of one 国籍区分 give three statements of 1000, 1000 and 500, with idx going
            ' 0→1000→2000→2500.
            For Each cGrpKokuseki In dPrintData.GroupBy(Function(x) x.国籍区分)
                Dim idx As Integer = 0
                While idx < cGrpKokuseki.Count

                    mustChangeTargets = cGrpKokuseki.Skip(idx).Take(1000)
                    ' idx advances by the actual chunk size, so the shorter last chunk ends the
                    ' loop exactly.
                    idx += mustChangeTargets.Count

                    strSQL = String.Format(mSQL_Template _
                                                  , String.Join(",", (From y In mustChangeTargets Select CStr(y.世帯コード)).ToArray) _
                                                  , cGrpKokuseki.Key _
                                                  )

                    mTrancStart = gobjDB.DbExecute(strSQL, 60)
                    If mTrancStart = False Then
                        Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, ProcessName, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    ' History targets are registered only after the chunk's UPDATE succeeds, one
                    ' target per household in that chunk.
                    If (mTrancStart) Then
                        '履歴管理
                        For Each ctgt In mustChangeTargets
                            mTrancStart = gobjHistory.BatchTargetSaveProvision(gSystemMode, ctgt.国籍区分, ctgt.世帯コード, HistoryAction.UPDATE)
                            If mTrancStart = False Then
                                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, ProcessName, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        Next
                    End If
                End While
            Next

            ' Unlike SetDate, the history rows are inserted and committed in the same transaction
            ' as the data updates, so a history failure also rolls back the updates.
            If (mTrancStart) Then
                '履歴管理登録
                mTrancStart = gobjHistory.BatchInsertHistory()
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, ProcessName, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            If mTrancStart Then
                mTrancStart = gobjDB.DbCommitTrans()
                If mTrancStart = False Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, ProcessName, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
            mIsUpdated = True

        Finally
            If mTrancStart = False Then
                mTrancStart = gobjDB.DbRollbackTrans()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Picks the template folder, replaces any existing print .mdb with a fresh copy of the .org
    ''' template, and returns the base path without an extension. The same path is also stored in
    ''' wMDB.
    ''' </summary>
    Public Function GetPrintMDB() As String

        Dim objFso As Object

        '「custom」フォルダ内に「給付金印刷.org」が存在すればカスタマイズされているとする
        objFso = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If objFso <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        ' Deleting and then recopying means every run starts from the template, and any earlier
        ' print data is lost. If the chosen .org file is absent, FileCopy raises an error.
        If Dir(wMDB & ".mdb") <> "" Then
            Kill(wMDB & ".mdb")
        End If

        FileCopy(wMDB & ".org", wMDB & ".mdb")

        Return wMDB

    End Function


#End Region

End Class
