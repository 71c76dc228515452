''' <summary>
''' Imports a bank master text file into a grid and then saves it to the database, with the loading
''' and saving done by a C銀行マスタ取込 object held in mOperate. Form_Load creates that object for the
''' target table. The read and update buttons disable the screen, then call ReadTextData or
''' SaveDatabase. The object's Start, Progress, Complete and Error events then drive the progress
''' panels, fill the grid and turn the controls back on. While work is running, the wait cursor is
''' the shared busy flag: isFormWait reads it, Form_FormClosing refuses to close, and only
''' setFormControlEnabled sets or clears it.
''' </summary>
Public Class frm銀行マスタ
    Inherits frm受付系画面ベース

    '*****************************************************************************
    '
    '              銀行マスタ管理
    '
    '*****************************************************************************

    Private Const TARGET_TABLE_NAME As String = "銀行マスタ"

    ''' <summary>
    ''' Only the base and designer set-up run here; mOperate is not created until Form_Load, so no
    ''' handler that uses it can run before the form has loaded.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '*****************************************************************************
    '　コントロールの色・画像を設定
    '　　共通色（ボタンなど）は親フォーム側で設定してあるので
    '　　この位置での設定は不要です。
    '*****************************************************************************
    Protected Overrides Sub SetModeImage()
        ' The colour mode is read once and used to pick every button image. The reference button
        ' takes the common button image and the other three take the operation button image.
        Dim enmColorMode As ColorModeIndex
        enmColorMode = Me.ColorMode

        '戻るボタン
        btnReferFilePath.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(enmColorMode)
        btnReadFile.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        btnUpdateDB.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        btnClose.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)

    End Sub

    '*****************************************************************************
    '   処理モード
    '*****************************************************************************
    Private WithEvents mOperate As C銀行マスタ取込 = Nothing

    '*****************************************************************************
    '*****************************************************************************
    '   画面制御系
    '*****************************************************************************
    '*****************************************************************************

    '*****************************************************************************
    '   処理中かを取得
    '*****************************************************************************
    Private ReadOnly Property isFormWait As Boolean
        Get
            ' The busy state is not a separate flag but a reference comparison of the current
            ' cursor with the shared wait cursor. Any code that sets Me.Cursor changes whether the
            ' form counts as busy and whether it can be closed.
            Return (Me.Cursor Is Cursors.WaitCursor)
        End Get

    End Property

    '*****************************************************************************
    '   初期表示状態にする
    '*****************************************************************************
    Private Sub clearShowData()

        'データグリッドに表示した、ファイル内容を取り消す
        dgvShowData.Rows.Clear()
        'データカウント表示を消す
        lblReadedDataCount.Text = String.Empty

    End Sub

    '*****************************************************************************
    '   操作可否を変更
    '*****************************************************************************
    Private Sub setFormControlEnabled(ByRef isEnabledReadFile As Boolean, ByRef isEnabledShowData As Boolean)

        '中止ボタンの活性状態を決定
        '　いずれかの処理ができる時中止ボタンは使えない
        Dim isEnabledClose As Boolean = Not (isEnabledReadFile Or isEnabledShowData)

        '　項目別コントロール
        setOperateControlEnabled(pnlReadFilePath, isEnabledReadFile)
        ' Only direct non-panel children of each panel are switched, so controls nested inside an
        ' inner panel keep their state.
        setOperateControlEnabled(pnlShowData, isEnabledShowData)

        '　個別コントロール
        btnUpdateDB.Enabled = isEnabledShowData
        ' isEnabledClose is True only when both arguments are False. Calling with (False, False)
        ' disables the close button and turns the wait cursor on. Calling with (True, False) or
        ' (True, True) enables close and restores the default cursor.
        btnClose.Enabled = Not isEnabledClose


        '処理中と終了可能時のカーソル表示を変える
        If Not (isFormWait = isEnabledClose) Then

            ' The cursor is changed only when the busy state differs from the current one, and
            ' UseWaitCursor is set alongside it. After this method, isFormWait is True exactly
            ' when both arguments were False.
            Me.UseWaitCursor = isEnabledClose
            If isEnabledClose Then
                Me.Cursor = Cursors.WaitCursor
            Else
                Me.Cursor = Cursors.Default
            End If

        End If

    End Sub

    '*****************************************************************************
    '   操作可否を変更
    '*****************************************************************************
    Private Sub setOperateControlEnabled(ByRef pnlTarget As Panel, ByRef bolEnabled As Boolean)

        'pnlTarget内部のコントロールを取得し
        For Each ctlEnmu As Control In pnlTarget.Controls
            'パネル以外で
            If Not TypeOf ctlEnmu Is Panel Then
                '操作可否を設定
                ctlEnmu.Enabled = bolEnabled
            End If
        Next

    End Sub

    '*****************************************************************************
    '   進捗表示を消す
    '*****************************************************************************
    Private Sub clearState(ByRef pnlTarget As Panel)

        ' Resets the progress display for a panel: every direct Label is emptied and every direct
        ' ProgressBar is set back to its Minimum. The panel is then hidden until the next setState
        ' call shows it again.
        Dim lblState As Label
        Dim barState As ProgressBar

        'pnlTarget内部のコントロールを取得し
        For Each ctlEnmu As Control In pnlTarget.Controls
            '種類別
            If TypeOf ctlEnmu Is Label Then
                '状態文字
                lblState = DirectCast(ctlEnmu, Label)
                lblState.Text = String.Empty

            ElseIf TypeOf ctlEnmu Is ProgressBar Then
                '進捗バー
                barState = DirectCast(ctlEnmu, ProgressBar)
                barState.Value = barState.Minimum

            End If
        Next

        ' Hiding the panel lets setState detect, by its Visible flag, that the panel must be shown
        ' again on the next progress update.
        pnlTarget.Visible = False

    End Sub

    '*****************************************************************************
    '   進捗表示を切り替える
    '*****************************************************************************
    Private Sub setState(ByRef pnlTarget As Panel, ByVal intCurrent As Integer, ByVal intMax As Integer)

        ' Passing Nothing as the message leaves the label text as it is and updates only the bar.
        setState(pnlTarget, intCurrent, intMax, Nothing)

    End Sub

    ''' <summary>
    ''' Turns a count into a fraction for the fraction overload. When the current or maximum value
    ''' is zero the bar goes to its minimum, so a zero maximum is never divided by. For example, 3
    ''' of 12 gives 0.25.
    ''' </summary>
    Private Sub setState(ByRef pnlTarget As Panel, ByVal intCurrent As Integer, ByVal intMax As Integer, ByRef strState As String)

        '現在値・最大値が有効ならば
        If (intCurrent = 0) Or (intMax = 0) Then
            '0で初期化。最大値のデータがないため
            setState(pnlTarget, 0, strState)
        Else
            '進捗表示を決定
            setState(pnlTarget, CSng(intCurrent / intMax), strState)
        End If

    End Sub

    '*****************************************************************************
    '   進捗表示を切り替える
    '*****************************************************************************
    Private Sub setState(ByRef pnlTarget As Panel, ByVal numPer As Single)

        ' Same as the overload above: a missing message keeps whatever text the label already
        ' shows.
        setState(pnlTarget, numPer, Nothing)

    End Sub

    ''' <summary>
    ''' Sets every direct ProgressBar in the panel from a fraction of its range, updates every
    ''' direct Label when a message is given, and makes the panel visible.
    ''' </summary>
    Private Sub setState(ByRef pnlTarget As Panel, ByVal numPer As Single, ByRef strState As String)

        Dim lblState As Label
        Dim barState As ProgressBar
        Dim pro As Integer

        'pnlTarget内部のコントロールを取得し
        For Each ctlEnmu As Control In pnlTarget.Controls
            '種類別
            If TypeOf ctlEnmu Is Label Then
                '状態文字
                If strState IsNot Nothing Then
                    ' The label is only written when a message is supplied, so progress-only calls
                    ' keep the last message on screen.
                    lblState = DirectCast(ctlEnmu, Label)
                    lblState.Text = strState
                End If
            ElseIf TypeOf ctlEnmu Is ProgressBar Then
                '進捗バー
                barState = DirectCast(ctlEnmu, ProgressBar)
                '進捗を計算後、最小・最大を超えないよう補正し値を設定
                pro = Math.Round((barState.Maximum - barState.Minimum) * numPer)
                ' The value is clamped so fractions outside 0 to 1 cannot raise an out-of-range
                ' error. With Minimum 0 and Maximum 100, 0.256 rounds to 26, and 1.2 gives 120,
                ' which is clamped to 100.
                barState.Value = Math.Max(Math.Min(pro, barState.Maximum), barState.Minimum)
            End If
        Next

        '表示されていないなら
        If Not pnlTarget.Visible Then
            '表示
            pnlTarget.Visible = True
        End If

    End Sub

    '*****************************************************************************
    '   テキストデータを表示する
    '*****************************************************************************
    Private Sub showReadedTextData(ByRef strReaded As ArrayList, ByRef strFildNames As String())

        ' Copies the read rows into the grid by matching each field name to a grid column header.
        ' Per-row progress is shown on the read panel and the row count is written at the end.
        Dim dataCount As Integer
        Dim intFildNums() As Integer
        Dim fildCount As Integer
        Dim intDatas As Integer
        Dim intFilds As Integer
        Dim datas As String()
        Dim fildIndex As Integer

        '処理に時間がかかるので一旦、状態を表示
        setState(pnlStateReadFile, 0, "読み込んだデータの表示中です")
        'チラつきを抑えるため消す前に再描画
        Application.DoEvents()

        'データ件数の取得
        dataCount = strReaded.Count

        '表示をクリア
        clearShowData()

        ' When there are no rows, the mapping and filling are skipped. The grid stays cleared and
        ' the count label shows 0.
        If (dataCount > 0) Then

            'データが存在するならキャプションの数を取得
            fildCount = strFildNames.Length
            ' One slot per field name holds that field's grid column index. Integer.MinValue marks
            ' a name with no matching column.
            ReDim intFildNums(fildCount - 1)

            For intFilds = 0 To fildCount - 1
                '各キャプションを表示する位置を初期化
                intFildNums(intFilds) = Integer.MinValue
                For intDatas = 0 To dgvShowData.ColumnCount - 1
                    ' The comparison is an exact, case-sensitive String.Equals against the header
                    ' text. If two columns share a header, only the first one found receives the
                    ' data.
                    If strFildNames(intFilds).Equals(dgvShowData.Columns(intDatas).HeaderText) Then
                        '同一名称で初めてみつかった項目名に
                        '項目位置を設定
                        intFildNums(intFilds) = intDatas

                        '見つけた項目でループを抜ける
                        Exit For
                    End If
                Next
            Next

            '表示する行数分
            dgvShowData.RowCount = dataCount

            ' Setting RowCount first creates all rows so that each cell can be addressed by index.
            ' DoEvents on each row keeps the progress bar painting while the grid fills.
            For intDatas = 0 To dataCount - 1

                '1行ごと
                setState(pnlStateReadFile, intDatas, dataCount)
                'チラつきを抑えるため消す前に再描画
                Application.DoEvents()

                '行データを取得
                datas = DirectCast(strReaded.Item(intDatas), String())
                For intFilds = 0 To fildCount - 1

                    '各項目を見合った位置に設定
                    If intFildNums(intFilds) >= 0 Then
                        ' Each row array is read by field position, so it must hold at least as
                        ' many items as there are field names, in the same order. For example,
                        ' names {"A","B"} with header B at column 0 and A at column 3 give
                        ' positions {3,0}, so row {"x","y"} puts x in column 3 and y in column 0.
                        dgvShowData.Rows(intDatas).Cells(intFildNums(intFilds)).Value = datas(intFilds)
                    End If

                Next

            Next

            '新しく作った、項目位置配列を破棄
            intFildNums = Nothing

        End If

        ' The bar is set to full once filling ends, including when there were no rows.
        setState(pnlStateReadFile, 1)

        '表示数を反映
        lblReadedDataCount.Text = dataCount.ToString

        'チラつきを抑えるため消す前に再描画
        dgvShowData.Refresh()
        ' A final DoEvents lets the refreshed grid and count paint before the completion message
        ' box appears.
        Application.DoEvents()

    End Sub

    '*****************************************************************************
    '*****************************************************************************
    '   画面処理系
    '*****************************************************************************
    '*****************************************************************************

    '*****************************************************************************
    '   閉じるボタンクリック時
    '*****************************************************************************
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click

        '画面を閉じる
        Me.Close()

    End Sub

    '*****************************************************************************
    '   取込ボタンクリック時
    '*****************************************************************************
    Private Sub btnReadFile_Click(sender As System.Object, e As System.EventArgs) Handles btnReadFile.Click

        Dim strFilePath As String
        Dim strMessage As String

        ' The path is trimmed, so a box holding only spaces counts as empty. In that case an input
        ' error is shown and focus returns to the box.
        strFilePath = txtReadFilePath.Text.Trim
        If String.IsNullOrEmpty(strFilePath) Then
            ShowErrorMessageInput(lblHReadFilePath.Text & "を指定してください。")
            txtReadFilePath.Select()
            Exit Sub
        End If

        ' If rows from an earlier read still exist, the user must confirm discarding them. The
        ' dialog defaults to No, so pressing Enter keeps the old data.
        If Not (mOperate.ReadedData Is Nothing) AndAlso (mOperate.ReadedData.Count > 0) Then
            strMessage = btnReadFile.Text.Trim & "済みのデータが存在します。" & vbLf & vbLf & _
                         """" & mOperate.LastReadFilePath & """" & vbLf & vbLf & _
                         "このデータを破棄して" & btnReadFile.Text.Trim & "を行いますか？"
            If MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        '画面操作不可にする
        setFormControlEnabled(False, False)
        'グリッドに表示済みのデータを消す
        clearShowData()

        ' The controls were disabled just before this call, so the form is busy. Only the Complete
        ' or Error event handlers turn the controls back on.
        mOperate.ReadTextData(strFilePath)

    End Sub

    '*****************************************************************************
    '   参照ボタンクリック時
    '*****************************************************************************
    Private Sub btnReferFilePath_Click(sender As System.Object, e As System.EventArgs) Handles btnReferFilePath.Click

        Dim strFilePath As String

        strFilePath = txtReadFilePath.Text.Trim
        ' The current text is passed as the starting point for the dialog. An empty result leaves
        ' the text box unchanged.
        strFilePath = mOperate.ShowSelectTextDataDialog(strFilePath)

        If Not (String.IsNullOrEmpty(strFilePath)) Then
            txtReadFilePath.Text = strFilePath
        End If

    End Sub

    '*****************************************************************************
    '   更新ボタンクリック時
    '*****************************************************************************
    Private Sub btnUpdateDB_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateDB.Click

        Dim strMessage As String
        Dim strState As String
        Dim strMainTitle As String

        ' Saving needs at least one read row; when there is none, an error is shown and nothing is
        ' started.
        If (mOperate.ReadedData Is Nothing) OrElse (mOperate.ReadedData.Count < 1) Then
            ShowErrorMessageCommon(btnReadFile.Text.Trim & "済みのデータがありません。", Me.Text)
            Exit Sub
        End If

        ' The confirmation warns that the update cannot be undone. The Yes/No dialog defaults to
        ' No.
        strMessage = "表示中の内容で " & TARGET_TABLE_NAME & " の" & btnUpdateDB.Text.Trim & "を行います。" & vbLf & _
                     btnUpdateDB.Text.Trim & "を行ったデータを元に戻すことはできません。" & vbLf & _
                     "処理を実行しますか？"
        If MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        '画面を操作不可にする
        setFormControlEnabled(False, False)

        ' The save uses the shared gobjDB connection object. The result comes back through the
        ' SaveDatabase events, which re-enable the form.
        mOperate.SaveDatabase(gobjDB)

    End Sub

    '*****************************************************************************
    '   フォームが閉じた時
    '*****************************************************************************
    Private Sub Form_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Setting a WithEvents field to Nothing also detaches all of its event handlers from this
        ' form.
        mOperate = Nothing

    End Sub

    '*****************************************************************************
    '   フォームが閉まるとき
    '*****************************************************************************
    Private Sub Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '処理中
        If isFormWait Then
            ' While the wait cursor is showing, closing is cancelled. This blocks the window from
            ' the moment a read or update starts until its Complete or Error handler re-enables
            ' the form.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    '*****************************************************************************
    '   フォームロード
    '*****************************************************************************
    Private Sub Form_Load(sender As Object, _
                          e As System.EventArgs) Handles Me.Load

        '処理モード
        mOperate = New C銀行マスタ取込(TableAccept(TARGET_TABLE_NAME))

        ' Initial state: empty path, empty grid, only the file panel usable, and both progress
        ' panels hidden.
        txtReadFilePath.Text = String.Empty
        '表示データをクリア
        clearShowData()

        '操作可能に切り替え
        setFormControlEnabled(True, False)

        '進捗表示をクリア
        clearState(pnlStateReadFile)
        ' Both progress panels start hidden; setState shows each one when its work begins.
        clearState(pnlStateUpdateDB)

    End Sub

    '*****************************************************************************
    '*****************************************************************************
    '   処理系イベント
    '*****************************************************************************
    '*****************************************************************************

    '*****************************************************************************
    '   データを読み込む処理　完了
    '*****************************************************************************
    Private Sub Operate_ReadTextDataComplate(sender As Object, e As EventArgs) Handles mOperate.ReadTextDataComplate

        'csvをテーブルへ表示する
        showReadedTextData(mOperate.ReadedData, mOperate.ReadedDataFildsName)

        '読み込みに成功したか？
        If (mOperate.ReadedData.Count > 0) Then

            ' The grid is filled before any message box appears. The row count alone decides
            ' between the success message and the "no usable data" error.
            ShowInformationMessage("ファイルを" & btnReadFile.Text.Trim & "ました。", Me.Text)

        Else

            ShowErrorMessageCommon("ファイルを" & btnReadFile.Text.Trim & _
                                   "ましたが、使用できるデータが含まれませんでした。" & vbCrLf & _
                                   "ファイルを確認してください。", Me.Text)

        End If

        '進捗表示を消す
        clearState(pnlStateReadFile)
        ' After a read, the display panel and update button are enabled only when at least one row
        ' was loaded.
        clearState(pnlStateUpdateDB)

        '画面操作をできるようにする
        setFormControlEnabled(True, mOperate.ReadedData.Count > 0)

    End Sub

    '*****************************************************************************
    '   データを読み込む処理　中断
    '*****************************************************************************
    Private Sub Operate_ReadTextDataError(sender As Object, e As C銀行マスタ取込.OperateErrorEvent) _
        Handles mOperate.ReadTextDataError

        ' An error without an exception is treated as an input problem. When an exception is
        ' present, the database error message is used and the exception text is added.
        If e.errorException Is Nothing Then
            ShowErrorMessageInput(e.errorMessage)
        Else
            ShowErrorMessageDB(e.errorMessage, e.errorException.Message)
        End If

        '進捗表示を消す
        clearState(pnlStateReadFile)
        ' The grid was cleared before the read began, so the display panel stays disabled after a
        ' failed read.
        clearState(pnlStateUpdateDB)

        '画面操作をできるようにする
        setFormControlEnabled(True, False)

    End Sub

    '*****************************************************************************
    '   データを読み込む処理　進捗
    '*****************************************************************************
    Private Sub Operate_ReadTextDataProgress(sender As Object, e As C銀行マスタ取込.OperateProgressEvent) _
        Handles mOperate.ReadTextDataProgress
        '読み込み進捗を設定
        setState(pnlStateReadFile, e.stateCurrent, e.stateMax, e.stateMessage)
    End Sub

    '*****************************************************************************
    '   データを読み込む処理　開始
    '*****************************************************************************
    Private Sub Operate_ReadTextDataStart(sender As Object, e As EventArgs) _
        Handles mOperate.ReadTextDataStart

        '進捗表示
        setState(pnlStateReadFile, 0, 0, "ファイルの読み込みを開始します")

    End Sub

    '*****************************************************************************
    '   ＤＢへ保存する処理　完了
    '*****************************************************************************
    Private Sub Operate_SaveDatabaseComplate(sender As Object, e As EventArgs) Handles mOperate.SaveDatabaseComplate

        '更新メッセージ表示
        ShowInformationMessage(TARGET_TABLE_NAME & "を更新しました。", Me.Text)

        '進捗表示を消す
        clearState(pnlStateReadFile)
        ' After a successful save, only the file panel is re-enabled, so the update button stays
        ' off until another file is read.
        clearState(pnlStateUpdateDB)

        '画面操作をできるようにする
        setFormControlEnabled(True, False)

    End Sub

    '*****************************************************************************
    '   ＤＢへ保存する処理　中断
    '*****************************************************************************
    Private Sub Operate_SaveDatabaseError(sender As Object, e As C銀行マスタ取込.OperateErrorEvent) _
        Handles mOperate.SaveDatabaseError

        ' The same split as for read errors: an input message when there is no exception, and a
        ' database message with the exception text when there is one.
        If e.errorException Is Nothing Then
            ShowErrorMessageInput(e.errorMessage)
        Else
            ShowErrorMessageDB(e.errorMessage, e.errorException.Message)
        End If

        '進捗表示を消す
        clearState(pnlStateReadFile)
        ' After a failed save, both panels are re-enabled so the update can be retried with the
        ' rows still shown in the grid.
        clearState(pnlStateUpdateDB)

        '画面操作をできるようにする
        setFormControlEnabled(True, True)

    End Sub

    '*****************************************************************************
    '   ＤＢへ保存する処理　進捗
    '*****************************************************************************
    Private Sub Operate_SaveDatabaseProgress(sender As Object, e As C銀行マスタ取込.OperateProgressEvent) _
        Handles mOperate.SaveDatabaseProgress

        ' Save progress goes to the update panel, using the same count-to-fraction conversion as
        ' read progress.
        setState(pnlStateUpdateDB, e.stateCurrent, e.stateMax, e.stateMessage)

    End Sub

    '*****************************************************************************
    '   ＤＢへ保存する処理　開始
    '*****************************************************************************
    Private Sub Operate_SaveDatabaseStart(sender As Object, e As EventArgs) _
        Handles mOperate.SaveDatabaseStart

        ' Passing 0 of 0 takes the zero branch, which puts the bar at its minimum, shows the
        ' preparation message and makes the update panel visible.
        setState(pnlStateUpdateDB, 0, 0, "更新準備中です")

    End Sub

End Class
