' Builds a list of reviewed benefit cases as an Excel workbook, then prints it, previews it or
' saves a copy of it. On load, the form fills the reception-place combo with its parallel code and
' name arrays and loads the three reason lookup tables. The print, preview and save buttons set
' dPMode and call Print. Print validates the inputs and then runs GetPrintData (benefit rows into
' dPrintData, then person rows into dKojinData), SetPrintData (per-person arrays for each
' household) and MakePrintData (fills a copy of the template at dTempName), in that order.
' PrintData then opens dTempName in Excel, while the save path copies that same file from the
' dialog's FileOk handler.
Imports EturanKanri.mdlメイン
Imports ExcelCreator
Imports Microsoft.Office.Interop

Public Class frm審査済一覧印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Used as the template file name, the temporary file name and the default save name, so all
    ''' three share one base name.
    ''' </summary>
    Const cExcelName As String = "審査済一覧"
    Const cTitle As String = cExcelName + "印刷"
    ''' <summary>
    ''' dPMode is 0 for print, 1 for preview and 2 for save, as set by the three buttons. dDMode 0
    ''' gives one row per household keyed on 代表者番号; any other value gives one row per member keyed
    ''' on 世帯コード. Print always sets dDMode to 0.
    ''' </summary>
    Dim dPMode, dDMode As Integer
    ''' <summary>
    ''' Holds the selected place code; "00" is the synthetic all-places entry and turns off the
    ''' place condition in GetPrintData.
    ''' </summary>
    Dim dPlace As String
    ''' <summary>
    ''' Path of the filled workbook. MakePrintData writes it, and both PrintData and SaveDlg_FileOk
    ''' read it, so they only work after a successful MakePrintData.
    ''' </summary>
    Dim dTempName As String
    Dim dSikyuu As Integer
    ''' <summary>
    ''' Counts the output rows found by GetPrintData. It sets how many template rows MakePrintData
    ''' copies and is checked against the 30000-row limit.
    ''' </summary>
    Dim dKensuu As Long

    ''' <summary>
    ''' Parallel arrays whose index matches the combo item index. Index 0 is always the "全庁分" entry
    ''' with code "00".
    ''' </summary>
    Dim d受付場所名() As String
    Dim d受付場所コード() As String
    ''' <summary>
    ''' ErrorMSG is the message shown to the user. When mstrエラー内容 is non-empty, Print shows it as
    ''' exception detail through the other message routine.
    ''' </summary>
    Dim ErrorMSG As String
    Dim mstrエラー内容 As String
    '印刷データセット用構造体
    Dim dPrintData() As stPRINT_DATA
    ''' <summary>
    ''' One element per benefit record. SetPrintData sizes the five per-person arrays, and index 0
    ''' is kept for the representative person.
    ''' </summary>
    Private Structure stPRINT_DATA
        Dim 支給番号 As Long
        Dim 世帯コード As Long
        Dim 受付場所コード As String
        Dim 審査結果 As Integer
        Dim 世帯人数 As Integer
        Dim 返戻理由 As String
        Dim 不備理由 As String
        Dim 障害理由 As String
        Dim 代表者番号 As Long
        Dim 氏名() As String
        Dim 生年月日() As Date
        Dim 定額給付額区分() As Integer
        Dim 進捗状態() As String
        Dim 個人番号() As Long
    End Structure
    '個人情報データセット用構造体
    Dim dKojinData() As KOJIN_DATA
    ''' <summary>
    ''' One person row from 個人情報. It is joined to stPRINT_DATA only by 世帯コード.
    ''' </summary>
    Private Structure KOJIN_DATA
        '個人情報
        Dim 個人番号 As Long
        Dim 世帯コード As Long
        Dim 氏名 As String
        Dim 生年月日 As Date
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 定額給付額区分 As Integer
        Dim 定額給付辞退フラグ As Integer
        Dim 定額給付辞退日 As Date
        Dim 子育て給付辞退フラグ As Integer
        Dim 子育て給付辞退日 As Date
    End Structure
    '返戻理由項目名の配列
    Dim d返戻理由(1, 0) As String
    Dim d不備理由(1, 0) As String
    Dim d障害理由(1, 0) As String
    Dim d開始日, d終了日 As Date

    ''' <summary>
    ''' 受給者DBの物理名
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            ' Returns a "<database>.dbo." prefix so a table name can be appended to reach the
            ' other database, as the person query does.
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' 受付DBの物理名
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' カレンダーボタンのクリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        ' The calendar form is disposed after the dialog closes, whether or not OK was chosen.
        Dim frmCAL As New frmカレンダー
        Dim txt対象 As TextBox = Nothing
        Dim d初期値日付 As Date = Date.MinValue

        ' Both calendar buttons share this handler, and the sender's name picks which date text
        ' box is read and written.
        If CType(sender, Button).Name = Me.cmdカレンダー開始.Name Then
            txt対象 = Me.txt日付開始
        Else
            txt対象 = Me.txt日付終了
        End If

        ' 現在設定されている日付を取得
        If C日付.TryParse(txt対象.Text, d初期値日付) Then
            frmCAL.選択日付 = d初期値日付
        End If

        ' カレンダーの表示
        If frmCAL.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' 設定されたら、日付テキストを設定
            txt対象.Text = C日付.和暦変換(frmCAL.選択日付, "gy年M月d日")
        End If
        ' 破棄
        frmCAL.Dispose()

    End Sub

    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub frm受付状況印刷_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strMode As String = String.Empty
        strMode = ModeDocumentText

        Me.chk2_1.Text = strMode & "（世帯）"
        Me.chk2_2.Text = strMode & "（外国人登録者）"

        '画面に使用するデータを取得する
        If 受付場所情報取得() Then
            Me.cmb受付場所.SelectedIndex = 0
        End If

        ' Fills the three reason tables; its result is not checked here.
        GetFubiriyuu()
        '受付日時（日付）を初期状態で現在日付を表示
        Me.txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        Me.txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")

    End Sub

    ''' <summary>
    ''' For each benefit row, sizes the per-person arrays to 世帯人数 (or to one slot when dDMode is 0
    ''' or the count is 0). It then scans every person row with the same 世帯コード, putting the
    ''' representative at index 0 and the others at 1, 2 and so on through k. For example, with 世帯人数
    ''' 3, representative 101 and members 102 and 103 read in that order: 101 goes to 0, 102 to 1
    ''' and 103 to 2.
    ''' </summary>
    Private Sub SetPrintData()
        Dim i As Long
        Dim j As Long
        Dim k As Integer
        Dim idx As Integer
        Dim cnt As Integer

        For i = 0 To UBound(dPrintData)
            ' k restarts at 1 for each household, so slot 0 stays free for the representative
            ' whatever order the person rows come in.
            k = 1
            If dDMode = 0 Then
                cnt = 0
            ElseIf dPrintData(i).世帯人数 = 0 Then
                cnt = 0
            Else
                cnt = dPrintData(i).世帯人数 - 1
            End If

            ReDim Preserve dPrintData(i).氏名(cnt)
            ReDim Preserve dPrintData(i).生年月日(cnt)
            ReDim Preserve dPrintData(i).定額給付額区分(cnt)
            ReDim Preserve dPrintData(i).進捗状態(cnt)
            ReDim Preserve dPrintData(i).個人番号(cnt)

            For j = 0 To UBound(dKojinData)
                If dPrintData(i).世帯コード = dKojinData(j).世帯コード Then
                    ' A household whose 世帯人数 is 0 gets a single placeholder row; MinValue marks
                    ' the birth date as blank for MakePrintData.
                    If dPrintData(i).世帯人数 = 0 Then
                        dPrintData(i).氏名(0) = "対象者なし(全不支給)"
                        dPrintData(i).生年月日(0) = Date.MinValue
                        dPrintData(i).定額給付額区分(0) = 0
                        dPrintData(i).進捗状態(idx) = ""
                    Else
                        If dKojinData(j).個人番号 = dPrintData(i).代表者番号 Then
                            idx = 0
                        Else
                            idx = k
                        End If
                        dPrintData(i).氏名(idx) = dKojinData(j).氏名
                        dPrintData(i).生年月日(idx) = dKojinData(j).生年月日
                        dPrintData(i).定額給付額区分(idx) = dKojinData(j).定額給付額区分
                        ' A value of 1 in either withdrawal flag marks the person as "辞退";
                        ' otherwise the status text comes from 審査結果 through SetJoutai.
                        If dKojinData(j).定額給付辞退フラグ = 1 Or dKojinData(j).子育て給付辞退フラグ = 1 Then
                            dPrintData(i).進捗状態(idx) = "辞退"
                        Else
                            dPrintData(i).進捗状態(idx) = SetJoutai(dPrintData(i).審査結果)
                        End If
                        dPrintData(i).個人番号(idx) = dKojinData(j).個人番号
                        ' k only advances for non-representatives, so the representative never
                        ' uses up a numbered slot.
                        If dPrintData(i).代表者番号 <> dKojinData(j).個人番号 Then
                            k += 1
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 印刷データ（審査済一覧表）を作成する
    ''' </summary>
    ''' <returns>取得成功時、True</returns>
    ''' <remarks>リスト枚数にかかわらず1枚の帳票とする対応</remarks>
    Private Function MakePrintData() As Boolean
        ' Copies the template to dTempName, fills the header cells, copies the data row until
        ' there are dKensuu rows, then writes one row per person slot of each household and saves
        ' the book. It returns False with ErrorMSG set if the template is missing or the book
        ' fails to open or fill.
        Dim i, j As Integer
        Dim rno As Long

        Dim xls As New XlsCreator

        MakePrintData = False
        mstrエラー内容 = String.Empty

        ' テストデータファイルの定義
        dTempName = My.Application.Info.DirectoryPath & "\PRTTEMP\" & cExcelName & ".xls"

        ' テンプレートファイルを読み込み
        Dim pos As Size
        Dim results As String = ""
        Dim targetPath As String
        Dim settingDirName As String = My.Application.Info.DirectoryPath & "\Xls\"
        ' A template in the custom folder is preferred. Dir returns an empty string when no file
        ' matches, which triggers the fallback to the default folder.
        targetPath = settingDirName & "custom\" & cExcelName & ".xls"
        results = Dir(targetPath, vbNormal)

        If results = "" Then
            targetPath = settingDirName & cExcelName & ".xls"
            results = ""
            results = Dir(targetPath, vbNormal)
        End If
        ' mstrエラー内容 stays empty here, so Print shows only the plain message.
        If results = "" Then
            ErrorMSG = "印刷ﾃﾞｰﾀ用ファイルを取得できません。"
            Exit Function
        End If
        ' Working on a copy leaves the template unchanged for the next run.
        FileCopy(targetPath, dTempName)
        ' Open failures use their own label because no book is open yet to close. From the next
        ' step on, failures close the book without saving.
        On Error GoTo EXP_PRINTDATAOPEN

        xls.OpenBook(dTempName, "")

        On Error GoTo EXP_MAKEPRINTDATA
        ' pos.Height is used as the sheet row of the first data line, and the row copies below
        ' start from it.
        pos = xls.GetVarNamePos("**世帯番号", 0)

        '**タイトル
        If gSystemMode = 0 Then
            xls.Cell("**タイトル").Str = "臨時福祉給付金"
        Else
            xls.Cell("**タイトル").Str = "子育て世帯臨時特例給付金"
        End If
        xls.Cell("**期間").Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")
        xls.Cell("**コード別").Str = IIf(dDMode = 0, "世帯主コード", "個人コード")
        xls.Cell("**受付場所").Str = d受付場所名(cmb受付場所.SelectedIndex)
        xls.Cell("**支給対象").Str = IIf(chk2_1.Checked, "世帯　", "") & IIf(chk2_2.Checked, "外国人登録者", "")

        ' rno is the zero-based row offset from the template row. It advances once between person
        ' rows of a household and once more after each household.
        rno = 0

        ' Copies each row to the next one, dKensuu - 1 times, so the row formatting reaches every
        ' data row. With dKensuu 3, row h goes to h+1 and then h+1 to h+2.
        For i = 0 To dKensuu - 1
            If i < dKensuu - 1 Then
                xls.RowCopy(pos.Height + i, pos.Height + i + 1)
            End If

        Next
        '審査データセット
        For i = 0 To UBound(dPrintData)
            '世帯番号
            xls.Cell("**世帯番号", 0, CInt(rno)).Str = CStr(dPrintData(i).世帯コード)

            '受付場所
            xls.Cell("**受付場所2", 0, CInt(rno)).Str = SetUketuke(dPrintData(i).受付場所コード)

            '不備理由
            If dPrintData(i).審査結果 = 1 Then
                ' Reasons are written only when 審査結果 is 1. The stored code is matched in column 0
                ' and the column 1 text is written; with no match, the cell is left untouched.
                For j = 0 To UBound(d不備理由, 2)
                    If dPrintData(i).不備理由 = d不備理由(0, j) Then
                        '不備理由
                        xls.Cell("**不備理由", 0, CInt(rno)).Str = d不備理由(1, j)
                    End If
                Next
            End If

            ' One sheet row per person slot. Whenever slot 0 is Nothing (no representative
            ' matched), every slot of that household prints "代表者対象外".
            For j = 0 To UBound(dPrintData(i).氏名)
                If Not dPrintData(i).氏名(0) Is Nothing Then

                    xls.Cell("**氏名", 0, CInt(rno)).Str = dPrintData(i).氏名(j)
                    ' MinValue marks a placeholder slot, so its birth-date cell is written blank
                    ' instead of formatted.
                    If dPrintData(i).生年月日(j) = Date.MinValue Then
                        xls.Cell("**生年月日", 0, CInt(rno)).Str = ""
                    Else
                        xls.Cell("**生年月日", 0, CInt(rno)).Str = C日付.和暦変換(dPrintData(i).生年月日(j), "gy/M/d", 1)
                    End If
                    ' Value 1 or 2 puts a mark in one of two columns; any other value leaves both
                    ' blank.
                    If dPrintData(i).定額給付額区分(j) = 1 Then
                        xls.Cell("**定額1", 0, CInt(rno)).Str = "○"
                    ElseIf dPrintData(i).定額給付額区分(j) = 2 Then
                        xls.Cell("**定額2", 0, CInt(rno)).Str = "○"
                    End If
                    xls.Cell("**進捗状態", 0, CInt(rno)).Str = dPrintData(i).進捗状態(j)

                    ' Templates without the "**個人番号" variable skip this column, and a person
                    ' number of 0 prints blank.
                    If xls.VarCheck("**個人番号") Then
                        xls.Cell("**個人番号", 0, CInt(rno)).Str = CStr(IIf(dPrintData(i).個人番号(j) > 0, dPrintData(i).個人番号(j), ""))
                    End If
                Else
                    xls.Cell("**氏名", 0, CInt(rno)).Str = "代表者対象外"
                End If

                ' A top border on the first row of each household visually separates the
                ' households.
                If j = 0 Then
                    xls.Cell("**世帯番号", 0, CInt(rno)).Attr.LineTop = xlLineStyle.lsNormal
                End If

                ' No advance after the last slot, because the outer loop advances rno once after
                ' the whole household.
                If j < UBound(dPrintData(i).氏名) Then
                    rno += 1
                End If
            Next j
            ' Only the last row of the last household gets a bottom border.
            If i = UBound(dPrintData) Then
                xls.Cell("**世帯番号", 0, CInt(rno)).Attr.LineBottom = xlLineStyle.lsNormal
            End If
            rno += 1
        Next i

        ' True saves the filled book to dTempName for printing or copying.
        xls.CloseBook(True)

        xls.Dispose()

        MakePrintData = True
        Exit Function

EXP_PRINTDATAOPEN:
        ErrorMSG = "印刷ﾃﾞｰﾀ用ファイルオープン時にエラーが発生しました。"
        mstrエラー内容 = ErrorToString(Err.Number)
        Exit Function

EXP_MAKEPRINTDATA:
        ErrorMSG = "印刷ﾃﾞｰﾀ作成時にエラーが発生しました。"
        mstrエラー内容 = ErrorToString(Err.Number)
        ' The book is closed without saving, so dTempName keeps whatever was last saved or copied.
        xls.CloseBook(False)
        xls.Dispose()
        Exit Function
    End Function
    ''' <summary>
    ''' 現画面を閉じ、呼び出し元画面を表示する（戻るボタンクリック時の処理）
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' 印刷ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Mode 0 sends the sheet straight to the printer.
        dPMode = 0
        Print()
    End Sub
    ''' <summary>
    ''' プレビューボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        ' Mode 1 shows the sheet in Excel's print preview.
        dPMode = 1
        Print()
    End Sub
    ''' <summary>
    ''' EXCEL出力ボタンをクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Mode 2 skips Excel and offers a save dialog for the filled workbook.
        dPMode = 2
        Print()
    End Sub

    ''' <summary>
    ''' 出力作成/実行処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Print()

        ' 入力チェック ===============
        If Me.txt日付開始.Text.Trim = "" Then
            ' 日付開始が入力されない場合
            ShowErrorMessageCommon("期間の開始日が入力されていません", "振込データ出力", MessageBoxIcon.Error)
            ' The first failing check shows its message and stops, so later checks assume both
            ' dates parsed and at least one box in each group is checked.
            Exit Sub
        ElseIf Me.txt日付終了.Text.Trim = "" Then
            ' 日付終了が入力されない場合
            ShowErrorMessageCommon("期間の終了日が入力されていません", "振込データ出力", MessageBoxIcon.Error)
            Exit Sub

        ElseIf C日付.TryParse(Me.txt日付開始.Text, d開始日) = False Then
            ' 日付開始から日付に変換出来ない場合
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        ElseIf C日付.TryParse(Me.txt日付終了.Text, d終了日) = False Then
            ' 日付終了が日付に変換出来ない場合
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        ElseIf d開始日 > d終了日 Then
            ' 日付開始が日付終了より後ろに設定されてる場合
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Me.chk2_1.Checked = False And Me.chk2_2.Checked = False Then
            'チェックボックスの設定のチェック
            ShowErrorMessageCommon("支給対象を選択してください", cTitle, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Me.chk1_4.Checked = False And Me.chk1_5.Checked = False Then
            'チェックボックスの設定のチェック
            ShowErrorMessageCommon("受付状況を選択してください", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The place code is read by combo index, which relies on the code array being parallel to
        ' the combo items.
        dDMode = 0
        dPlace = d受付場所コード(Me.cmb受付場所.SelectedIndex)

        '印刷出力データの作成 ================================
        Me.Cursor = Cursors.WaitCursor
        ' The label is placed and shown, then Refresh repaints it before the long queries block
        ' the UI thread.
        Me.lblMSG.Top = 70
        Me.lblMSG.Left = 55
        Me.lblMSG.Text = "審査済一覧" & vbCrLf & "印刷用データを取得しています"
        Me.lblMSG.Visible = True
        '描画を更新する
        Me.Refresh()

        ' 印刷に必要なデータを取得
        If Not GetPrintData() Then
            'エラー終了
            If String.IsNullOrEmpty(mstrエラー内容) Then
                ' Failures with no exception detail show the plain message; others include
                ' mstrエラー内容.
                ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            Else
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            End If
            Me.lblMSG.Visible = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        'ワーク配列にデータセット
        SetPrintData()

        Me.lblMSG.Text = "審査済一覧" & vbCrLf & "印刷用ファイルを作成しています"
        Me.Refresh()

        ' MakePrintData reads the per-person arrays that SetPrintData has just built.
        If Not MakePrintData() Then
            'エラー終了
            If String.IsNullOrEmpty(mstrエラー内容) Then
                ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            Else
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            End If
            Me.lblMSG.Visible = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.lblMSG.Visible = False
        Me.Cursor = Cursors.Default

        ' 作成したExcelを表示・印刷・保存する
        If dPMode < 2 Then
            '印刷処理
            PrintData(dPMode, False)
        Else
            ' Excel保存
            SaveData()
        End If
    End Sub

    ''' <summary>
    ''' 印刷に必要なデータを全て取得する
    ''' </summary>
    ''' <returns>True=成功</returns>
    ''' <remarks></remarks>
    Private Function GetPrintData() As Boolean
        ' Runs two queries. The first fills dPrintData from 定額給付情報 (状態フラグ 5, 審査日 in range, plus
        ' the result, nationality, 種別コード and place conditions). The second fills dKojinData from
        ' 個人情報 using an OR list of representative numbers (dDMode 0) or household codes. It
        ' returns False with ErrorMSG set on a query error, on no rows or on more than 30000 rows.
        Dim rs As ADODB.Recordset = Nothing
        Dim strSQL As String, i As Integer
        Dim j As Long
        Dim filter As String
        Dim ukesyuIn2 As String
        ukesyuIn2 = ""
        mstrエラー内容 = String.Empty
        filter = ""

        '受付種別のフィルタ
        filter &= " AND ("
        If chk2_1.Checked = True Then
            ukesyuIn2 = "([国籍区分] = 0)"
            filter &= ukesyuIn2
        End If
        If chk2_2.Checked = True Then
            ' OR is added only when the first term was added.
            If ukesyuIn2.Trim <> "" Then
                filter &= " OR "
            End If
            filter &= "([国籍区分] = 1)"
        End If
        filter &= ") "

        ' 種別のフィルタ
        filter &= " AND [種別コード] = " & gSystemMode

        ' ---------- 以下 給付情報データ取得用SQL ----------

        ' SELECT文
        strSQL = ""
        strSQL &= " SELECT [審査結果], [支給番号],[世帯コード],[返戻理由],[不備理由],[振込み障害理由],[世帯人数],[代表者番号],[受付場所コード]"
        strSQL &= " FROM 定額給付情報"
        ' WHERE文
        strSQL &= " WHERE [状態フラグ] = 5 AND ([審査日] >= " & CDB.To日付型(d開始日) & " AND [審査日] <= " & CDB.To日付型(d終了日) & ")"

        ' With both result boxes checked, no result condition is added and both results are
        ' listed.
        If Me.chk1_4.Checked = True And Me.chk1_5.Checked = False Then
            strSQL += " AND [審査結果] = 0"
        ElseIf Me.chk1_4.Checked = False And Me.chk1_5.Checked = True Then
            strSQL += " AND [審査結果] = 1"
        End If

        strSQL += filter

        ' "00" means all places; any other code goes into the SQL as the number Val gives.
        If dPlace <> "00" Then
            strSQL += " AND [受付場所コード] = " & Val(dPlace)
        End If
        ' ORDER BY句
        strSQL &= " ORDER BY [審査日時] "

        ' SQLの実行
        i = -1

        ' An array with upper bound -1 is empty, so UBound + 1 gives index 0 for the first row.
        ReDim dPrintData(i)
        dKensuu = 0

        GetPrintData = gobjDB.RsSelect(strSQL, rs, 1800)

        If GetPrintData = True Then

            Do Until rs.EOF
                i = UBound(dPrintData) + 1
                '処理件数が上限を超えた場合
                If i > 29999 Then
                    ErrorMSG = "一度に出力する対象が多すぎます、期間または条件を絞って再度出力してください。"
                    GetPrintData = False
                    rs.Close()
                    rs = Nothing
                    Exit Function
                End If
                ReDim Preserve dPrintData(i)

                dPrintData(i).審査結果 = CInt(IIf(IsDBNull(rs.Fields("審査結果").Value), 0, rs.Fields("審査結果").Value))
                dPrintData(i).受付場所コード = CDB.NullToSpace(rs.Fields("受付場所コード").Value).ToString
                dPrintData(i).世帯コード = CLng(IIf(IsDBNull(rs.Fields("世帯コード").Value), 0, rs.Fields("世帯コード").Value))
                dPrintData(i).返戻理由 = CDB.NullToSpace(rs.Fields("返戻理由").Value).ToString
                dPrintData(i).不備理由 = CDB.NullToSpace(rs.Fields("不備理由").Value).ToString
                dPrintData(i).障害理由 = CDB.NullToSpace(rs.Fields("振込み障害理由").Value).ToString
                dPrintData(i).世帯人数 = CInt(IIf(IsDBNull(rs.Fields("世帯人数").Value), 0, rs.Fields("世帯人数").Value))
                dPrintData(i).代表者番号 = CLng(IIf(IsDBNull(rs.Fields("代表者番号").Value), 0, rs.Fields("代表者番号").Value))

                ' Counts households in mode 0 and household members otherwise; this count sizes
                ' the sheet in MakePrintData.
                If dDMode = 0 Then
                    dKensuu += 1
                Else
                    dKensuu += dPrintData(i).世帯人数
                End If

                rs.MoveNext()
            Loop
        Else

            ErrorMSG = "給付情報取得時にエラーが発生しました。"
            mstrエラー内容 = gobjDB.エラー内容

            rs = Nothing

            Exit Function

        End If

        '該当する給付情報がなかった場合
        If i = -1 Then

            ' i still being -1 means the loop read no rows.
            ErrorMSG = "該当する給付情報がありませんでした。"

            GetPrintData = False

        End If

        ' The limit on output rows applies only when gSystemMode is 0.
        If gSystemMode = 0 AndAlso dKensuu > 30000 Then
            ErrorMSG = "一度に出力する対象が多すぎます、期間または条件を絞って再度出力してください。"
            GetPrintData = False
        End If

        ' Every failure path above reaches here, so an open recordset is closed before returning.
        If GetPrintData = False Then
            If rs Is Nothing = False Then
                rs.Close()
                rs = Nothing
            End If
            Exit Function
        End If

        ' ---------- 以下 個人情報データ取得用SQL ----------

        strSQL = ""
        strSQL += "SELECT"
        strSQL += " *"
        strSQL += " FROM"
        strSQL += " " & 受給者ＤＢ物理名 & "個人情報"
        strSQL += " WHERE"
        ' Only in gSystemMode 1 with member rows is the person query limited to 子育て給付金フラグ = 1.
        If gSystemMode = 1 Then
            If dDMode = 1 Then
                strSQL += " 子育て給付金フラグ = 1"
                strSQL += " AND "
            End If
        End If
        strSQL += " ("
        ' For two rows with 代表者番号 11 and 12, this gives "( 個人番号 = 11 OR 個人番号 = 12)".
        If dDMode = 0 Then
            For j = 0 To UBound(dPrintData)
                strSQL += " 個人番号 = " & dPrintData(j).代表者番号
                If j < UBound(dPrintData) Then
                    strSQL += " OR"
                End If
            Next
        Else
            For j = 0 To UBound(dPrintData)
                strSQL += " 世帯コード = " & dPrintData(j).世帯コード
                If j < UBound(dPrintData) Then
                    strSQL += " OR"
                End If
            Next
        End If
        strSQL += ")"

        ' SQLの実行
        i = -1

        ReDim dKojinData(i)

        ' The benefit recordset is closed before the variable is reused for the person query.
        rs.Close()
        rs = Nothing
        GetPrintData = gobjDB.RsSelect(strSQL, rs, 1800)

        If GetPrintData = True Then

            Do Until rs.EOF
                i = UBound(dKojinData) + 1

                ReDim Preserve dKojinData(i)

                dKojinData(i).個人番号 = CLng(IIf(IsDBNull(rs.Fields("個人番号").Value), 0, rs.Fields("個人番号").Value))
                dKojinData(i).世帯コード = CLng(IIf(IsDBNull(rs.Fields("世帯コード").Value), 0, rs.Fields("世帯コード").Value))
                dKojinData(i).氏名 = CStr(CDB.NullToSpace(rs.Fields("漢字氏名").Value))
                dKojinData(i).生年月日 = gobjDBRelate.GetDBDate(rs.Fields("生年月日").Value)
                dKojinData(i).続柄コード = CStr(CDB.NullToSpace(rs.Fields("続柄コード").Value))
                dKojinData(i).定額給付額区分 = CInt(IIf(IsDBNull(rs.Fields("定額給付額区分").Value), 0, rs.Fields("定額給付額区分").Value))
                dKojinData(i).定額給付辞退フラグ = gobjDBRelate.GetDBInteger(rs.Fields("定額給付辞退フラグ").Value)
                dKojinData(i).定額給付辞退日 = gobjDBRelate.GetDBDate(rs.Fields("定額給付辞退日").Value)
                dKojinData(i).子育て給付辞退フラグ = gobjDBRelate.GetDBInteger(rs.Fields("子育て給付辞退フラグ").Value)
                dKojinData(i).子育て給付辞退日 = gobjDBRelate.GetDBDate(rs.Fields("子育て給付辞退日").Value)

                rs.MoveNext()
            Loop
        Else

            ErrorMSG = "個人情報取得時にエラーが発生しました。"
            mstrエラー内容 = gobjDB.エラー内容

        End If

        '該当する個人情報がなかった場合
        If GetPrintData = True And i = -1 Then

            ' Reached only when the query succeeded but returned no person rows.
            ErrorMSG = "該当する個人情報がありませんでした"

            GetPrintData = False

        End If

        ' Closes the recordset on both the success and the empty-result paths.
        If rs Is Nothing = False Then
            rs.Close()
            rs = Nothing
        End If
    End Function
    ''' <summary>
    ''' 受付場所テーブルから情報を取得する
    ''' </summary>
    ''' <returns>True=成功</returns>
    ''' <remarks></remarks>
    Private Function 受付場所情報取得() As Boolean
        ' Adds the synthetic "全庁分"/"00" entry first, then one entry per view row ordered by キー１.
        ' This keeps combo index i equal to array index i.
        Dim rs As ADODB.Recordset = Nothing
        Dim strSQL As String = ""
        Dim i As Integer

        'SQL文の作成
        '全項目取得とする
        strSQL += "SELECT"
        strSQL += " キー１"
        strSQL += ",翻訳１"
        strSQL += " FROM"
        strSQL += " v項目名_受付場所"
        strSQL += " ORDER BY キー１"

        'DBレコードセットを取得する
        受付場所情報取得 = gobjDB.RsSelect(strSQL, rs, 60)

        '取得成功時
        If 受付場所情報取得 = True Then
            ReDim d受付場所名(0)
            ReDim d受付場所コード(0)

            Me.cmb受付場所.Items.Add("全庁分")

            d受付場所コード(0) = "00"
            d受付場所名(0) = "全庁分"

            Do Until rs.EOF
                i = UBound(d受付場所名) + 1
                ReDim Preserve d受付場所名(i)
                ReDim Preserve d受付場所コード(i)

                Me.cmb受付場所.Items.Add(CDB.NullToSpace(rs.Fields("翻訳１").Value).ToString)
                d受付場所コード(i) = CDB.NullToSpace(rs.Fields("キー１").Value).ToString
                d受付場所名(i) = CDB.NullToSpace(rs.Fields("翻訳１").Value).ToString

                rs.MoveNext()
            Loop

        Else
            ' The error is shown here rather than by the caller, and the function returns False.
            ShowErrorMessageDB("受付場所情報取得時にエラーが発生しました。", gobjDB.エラー内容, "受付場所情報取得", MessageBoxIcon.Error)
            rs = Nothing
        End If

        If Not rs Is Nothing Then
            rs.Close()
            rs = Nothing
        End If

    End Function
    ''' <summary>
    ''' データの保存処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveData()
        ' Only opens the dialog. The copy happens in SaveDlg_FileOk, which the dialog raises only
        ' when the user confirms a file; any error just leaves the routine.
        On Error GoTo EXP_ORGIN_ERR

        SaveDlg.FileName = cExcelName & ".xls"
        SaveDlg.RestoreDirectory = True
        SaveDlg.Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        SaveDlg.InitialDirectory = gobjIni情報.ExcelFolder
        SaveDlg.ShowDialog()
        Exit Sub

EXP_ORGIN_ERR:
        Exit Sub
    End Sub
    ''' <summary>
    ''' データを保存ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub SaveDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk
        '保存処理を実行する

        FileCopy(dTempName, SaveDlg.FileName)
        ' The file copied is the workbook MakePrintData saved, so the saved file matches what
        ' print or preview would show.
        ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")
    End Sub
    ''' <summary>
    ''' 印刷でエクセルを起動し、表示・印刷処理を行う
    ''' </summary>
    ''' <param name="pView">1=表示,0=印刷</param>
    ''' <remarks></remarks>
    Private Sub PrintData(ByVal pView As Integer, Optional ByVal pBook As Boolean = False)
        ' pView 1 previews and any other value prints; pBook selects the whole book instead of the
        ' first sheet, and Print always passes False. An error while creating the Excel
        ' application jumps straight to the message, since nothing needs releasing yet.
        On Error GoTo XLS_PRINTEXP

        'エクセルアプリケーション起動
        Dim xlsApp As New Excel.Application
        On Error GoTo exit_sub
        Dim objBooks As Excel.Workbooks = xlsApp.Workbooks
        'ブックオープン
        Dim xlsBook As Excel.Workbook = objBooks.Open(dTempName)
        'シートをアクティブに
        Dim objSheets As Excel.Sheets = xlsBook.Worksheets
        ' Excel collections are 1-based, so this is the first worksheet.
        Dim xlsSheet As Excel.Worksheet = objSheets(1)

        ' Once Excel has started, an error quits Excel first and then falls through to the same
        ' message as an error while opening.
        On Error GoTo exit_sub

        If pView = 1 Then
            If System.Environment.OSVersion.Version.Major = 6 Then
                xlsApp.WindowState = Excel.XlWindowState.xlMinimized
                xlsApp.WindowState = Excel.XlWindowState.xlMaximized
            End If
            xlsApp.Visible = True
            If pBook Then
                ' Prints one collated copy of the whole book through Excel's preview.
                xlsBook.PrintOut(, , 1, True, , , True)
            Else
                xlsSheet.PrintPreview() '    Windows 7 では問題が有る
            End If
        Else
            If pBook Then
                xlsBook.PrintOut() '            シート数分印刷してしまう問題
            Else
                xlsSheet.PrintOut()
            End If
        End If
        'ブックを閉じる
        xlsBook.Close(True)

        objBooks.Close()
        ' References are released from the innermost object outward, and the application is
        ' released only after Quit, so no wrapper keeps the Excel process alive.
        MRComObject(xlsSheet)
        MRComObject(objSheets)
        MRComObject(xlsBook)
        MRComObject(objBooks)
        xlsApp.Quit()
        MRComObject(xlsApp)
        Exit Sub

exit_sub:
        MRComObject(xlsSheet)
        MRComObject(objSheets)
        MRComObject(xlsBook)
        MRComObject(objBooks)
        xlsApp.Quit()
        MRComObject(xlsApp)

XLS_PRINTEXP:
        If pView = 1 Then
            ShowErrorMessageException("プレビュー時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        Else
            ShowErrorMessageException("印刷時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        End If
        Exit Sub
    End Sub
    ''' <summary>
    '''  EXCEL COM オブジェクトを破棄する
    ''' </summary>
    ''' <param name="objCom">解放したい COM オブジェクト</param>
    ''' <remarks>解放時に例外が発生した場合、何もしない。</remarks>
    Private Sub MRComObject(ByVal objCom As Object)
        ' Calls ReleaseComObject until the reference count reaches 0, so every reference held by
        ' the wrapper is dropped. Non-COM or Nothing arguments are ignored, and any exception is
        ' swallowed.
        Try
            Dim lngRes As Integer

            ' 破棄実行
            If Not objCom Is Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                Do
                    lngRes = Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                Loop While lngRes > 0
            End If
        Catch ex As Exception
        Finally
            objCom = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' 審査結果から進捗状態の文字列を取得する
    ''' </summary>
    ''' <param name="pStatus">審査結果</param>
    ''' <returns>見出し文字列</returns>
    ''' <remarks></remarks>
    Private Function SetJoutai(ByVal pStatus As Integer) As String
        ' Values other than 0 and 1 return an empty string.
        SetJoutai = ""

        Select Case pStatus
            Case 0
                SetJoutai = "審査済み"
            Case 1
                SetJoutai = "審査不備"
        End Select

    End Function
    ''' <summary>
    ''' 受付場所コードを受付場所名に変換する
    ''' </summary>
    ''' <param name="pStatus">受付場所コード</param>
    ''' <returns>受付場所名（文字列）</returns>
    ''' <remarks></remarks>
    Private Function SetUketuke(ByVal pStatus As String) As String
        ' Linear scan that does not stop at the first match, so with duplicate codes the last name
        ' wins; with no match, it returns an empty string.
        Dim i As Integer
        SetUketuke = ""
        For i = 0 To UBound(d受付場所コード)
            If d受付場所コード(i) = pStatus Then
                SetUketuke = d受付場所名(i)
            End If
        Next
    End Function
    ''' <summary>
    ''' 返戻理由・不備理由・振込み障害理由のコードを取得する
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function GetFubiriyuu() As Boolean
        ' Loads the return, defect and transfer-failure reason tables one after another, resetting
        ' each to empty before filling it. A failure on the first or second query sets ErrorMSG
        ' and returns False without loading the later tables.
        Dim rs As ADODB.Recordset = Nothing
        Dim strSQL As String
        Dim i As Integer
        'SQL文の作成

        strSQL = ""
        strSQL &= "SELECT キー１,"
        strSQL &= "翻訳１"
        strSQL &= " FROM v項目名_返戻理由"
        i = -1

        ' Upper bound -1 on the second dimension gives an empty two-column table that the loop
        ' grows one row at a time.
        ReDim d返戻理由(1, i)

        GetFubiriyuu = gobjDB.RsSelect(strSQL, rs, 60)

        If GetFubiriyuu = True Then
            Do Until rs.EOF

                i = UBound(d返戻理由, 2) + 1

                ReDim Preserve d返戻理由(1, i)

                d返戻理由(0, i) = CStr(rs.Fields("キー１").Value)
                d返戻理由(1, i) = CStr(rs.Fields("翻訳１").Value)

                rs.MoveNext()
            Loop
        Else
            ErrorMSG = "返戻理由情報を取得できませんでした"
            rs = Nothing
            Exit Function
        End If
        strSQL = ""
        strSQL &= "SELECT キー１,"
        strSQL &= "翻訳１"
        strSQL &= " FROM v項目名_不備理由"
        i = -1

        ReDim d不備理由(1, i)

        ' The previous recordset is closed before the variable is reused for the next query.
        rs.Close()
        rs = Nothing

        GetFubiriyuu = gobjDB.RsSelect(strSQL, rs, 60)

        If GetFubiriyuu = True Then
            Do Until rs.EOF

                i = UBound(d不備理由, 2) + 1

                ReDim Preserve d不備理由(1, i)

                d不備理由(0, i) = CStr(rs.Fields("キー１").Value)
                d不備理由(1, i) = CStr(rs.Fields("翻訳１").Value)

                rs.MoveNext()
            Loop
        Else
            ErrorMSG = "審査不備理由情報を取得できませんでした"
            rs = Nothing
            Exit Function

        End If
        strSQL = ""
        strSQL &= "SELECT キー１,"
        strSQL &= "翻訳１"
        strSQL &= " FROM v項目名_振込み障害理由"
        i = -1

        ReDim d障害理由(1, i)

        rs.Close()
        rs = Nothing

        GetFubiriyuu = gobjDB.RsSelect(strSQL, rs, 60)

        If GetFubiriyuu = True Then
            Do Until rs.EOF

                i = UBound(d障害理由, 2) + 1

                ReDim Preserve d障害理由(1, i)

                d障害理由(0, i) = CStr(rs.Fields("キー１").Value)
                d障害理由(1, i) = CStr(rs.Fields("翻訳１").Value)


                rs.MoveNext()
            Loop
        Else
            ErrorMSG = "振込障害理由情報を取得できませんでした"
            rs = Nothing

        End If

        If Not rs Is Nothing Then
            rs.Close()
            rs = Nothing
        End If
    End Function

    ''' <summary>
    ''' 画面のモードに応じて画像を差し替え
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()

        ' Picks each button's background image by the base form's ColorMode index.
        Dim imgIdx As ColorModeIndex = ColorMode

        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(imgIdx)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(imgIdx)

        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(imgIdx)
        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(imgIdx)
        Me.cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(imgIdx)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(imgIdx)

    End Sub

End Class
