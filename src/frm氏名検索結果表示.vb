' Shows person search results in a grid, lets the user pick one person, and can export the list to
' an Excel workbook built from a template. The constructor adds one grid row per SearchListData
' and stores each record in that row's Tag. Selecting by button, double-click or Enter copies the
' current row's record into the form's Tag and hides the form, so the caller reads Me.Tag
' afterwards, where Nothing means no choice. SortCompare orders blanks last and sorts the name,
' birth date and sex columns on record fields rather than on the shown text. Export fills a work
' file obtained from the template path, copies it to the chosen file, then deletes the work file.
Imports ExcelCreator

Public Class frm氏名検索結果表示

#Region "定数宣言"

    'エクセル
    Private Const cExcelSourceFileName As String = "検索結果.xls"
    ''' <summary>
    ''' Default name proposed in the save dialog; the template name above goes to
    ''' GetExcelSourceFilePath instead.
    ''' </summary>
    Private Const cExcelCreateFileName As String = "検索結果.xls"
    Private Const cDialogFilter As String = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"

#End Region

    Friend Sub New()
        ' Passing Nothing builds only the designer layout, with no fonts set and no rows.
        Me.New(Nothing)
    End Sub

    Friend Sub New(ByVal objData() As SearchListData)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If (objData Is Nothing) Then
            ' Without data, the person-name fonts are not applied and the grid is left as
            ' designed.
            Return
        End If

        'フォント設定
        SetFontFamilyForPersonName()
        SetFontForPersonNameList(Me.col漢字氏名)

        Dim i As Integer

        'データグリッドビューの初期化
        dgvSearchInfo.Rows.Clear()

        'データグリッドを作成して、行を逐次作成して読み込む
        For i = 0 To objData.Length - 1
            ' Only the first five cells are filled; their order must match the SearchListCol
            ' values, since SortCompare and createExcel index grid columns by those values.
            Dim row(dgvSearchInfo.ColumnCount - 1) As String
            'テキスト設定
            row(0) = objData(i).バーコードS
            row(1) = objData(i).漢字氏名S
            row(2) = objData(i).生年月日表記S
            row(3) = objData(i).性別表記S
            row(4) = objData(i).支給番号S

            dgvSearchInfo.Rows.Add(row)

            'データのタグに検索結果データを設定
            dgvSearchInfo.Rows(i).Tag = objData(i)
        Next

        If (dgvSearchInfo.RowCount > 0) Then
            ' The first result starts selected, so Enter or Select works without a click.
            dgvSearchInfo.Rows(0).Selected = True
        End If

        dgvSearchInfo.PerformLayout()

        'キャンセル時用にデフォルトを空白にする
        Me.Tag = Nothing

    End Sub

    ''' <summary>
    ''' カラーモードに応じた表示
    ''' </summary>
    Protected Overrides Sub SetModeImage()

        ' Both operation buttons take their background from IMAGE_OPERATE_BUTTON_BACK, indexed by
        ' the current color mode.
        Dim mode As ColorModeIndex = Me.ColorMode

        Me.btnSelect.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)

    End Sub

#Region "ボタン関連"

    ''' <summary>
    ''' キャンセルボタンが押下されたとき
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel only hides and leaves Me.Tag unchanged, so right after construction the caller
        ' sees Nothing.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' EXCEL出力ボタンが押下されたとき
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        Dim strWkName As String

        ' The dialog only picks a target path; the workbook is built separately by createExcel.
        Dim objExcelDialog As New SaveFileDialog()

        objExcelDialog.FileName = cExcelCreateFileName
        objExcelDialog.Title = Me.Text
        objExcelDialog.Filter = cDialogFilter
        objExcelDialog.InitialDirectory = gobjIni情報.ExcelFolder
        objExcelDialog.RestoreDirectory = True
        ' Overwrite is confirmed here, which is why File.Copy below is allowed to overwrite.
        objExcelDialog.OverwritePrompt = True

        'ダイアログ表示
        Dim strFileName As String = Nothing
        If (objExcelDialog.ShowDialog(Me) = DialogResult.OK) Then
            strFileName = objExcelDialog.FileName
        End If

        'オブジェクトを解放
        objExcelDialog.Dispose()
        objExcelDialog = Nothing

        ' A cancelled dialog returns before the form is disabled, so nothing needs restoring.
        If (String.IsNullOrEmpty(strFileName)) Then
            Return
        End If

        ' The form is locked with a wait cursor while the workbook is built and copied, and
        ' unlocked at the end.
        Me.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor

        ' createExcel shows its own error on failure and then returns Nothing, which skips the
        ' copy.
        strWkName = createExcel()

        If (String.IsNullOrEmpty(strWkName) = False) Then
            Try
                ' If the copy fails, the error is reported and the work file is left in place; a
                ' failed delete after a good copy is ignored.
                System.IO.File.Copy(strWkName, strFileName, True)
                Me.ShowInformationMessage("ファイルを保存しました。", Me.Text)
                Try
                    System.IO.File.Delete(strWkName)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                Me.ShowErrorMessageCommon("ファイルの保存に失敗しました。" & vbCr & vbLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
            End Try
        End If

        ' Pending window messages are processed before the form is re-enabled.
        System.Windows.Forms.Application.DoEvents()

        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' 選択ボタンが押下されたとき
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        Dim selectObj As SearchListData = Nothing

        '選択行の検索結果データを取得
        Dim row As DataGridViewRow = Me.dgvSearchInfo.CurrentRow

        ' selectObj stays Nothing unless a current row exists and its Tag holds a SearchListData.
        If (row IsNot Nothing) Then
            If (row.Tag IsNot Nothing) Then
                If (TypeOf (row.Tag) Is SearchListData) Then
                    selectObj = CType(row.Tag, SearchListData)
                End If
            End If
        End If

        If (selectObj Is Nothing) Then
            ' Without a valid record the form stays open and focus returns to the grid.
            Me.ShowErrorMessageCommon("表示する人物を選択してください。", Me.Text)
            Me.dgvSearchInfo.Focus()
            Return
        End If

        ' The chosen record is handed to the caller through Me.Tag before hiding.
        Me.Tag = selectObj
        Me.Hide()

    End Sub

#End Region

#Region "コントロール"

    ''' <summary>
    ''' DataGridにてセルがダブルクリックされた時
    ''' </summary>
    Private Sub dgvSearchInfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchInfo.CellDoubleClick

        ' RowIndex is -1 for the column header, so double-clicking a header does not select
        ' anyone.
        If (e.RowIndex < 0) Then
            Return
        End If

        '選択ボタンを押下する
        Me.btnSelect.PerformClick()

    End Sub

    ''' <summary>
    ''' 検索結果リストにてキーダウン時
    ''' </summary>
    Private Sub dgvSearchInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchInfo.KeyDown

        ' KeyData includes modifiers, so only a bare Enter matches below, not Shift+Enter or
        ' Ctrl+Enter.
        Dim keyData As Keys = e.KeyData

        Select Case keyData
            Case Keys.Enter
                '選択ボタンを押下する
                btnSelect.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' DataGridにてソート指示された時
    ''' </summary>
    Private Sub dgvSearchInfo_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvSearchInfo.SortCompare

        'ソート完全制御
        e.Handled = True

        '両方空
        If (e.CellValue1 Is Nothing AndAlso e.CellValue2 Is Nothing) Then
            ' With e.Handled set, every branch must set SortResult itself; a null cell sorts after
            ' any value in ascending order.
            e.SortResult = 0
            Return
        End If

        '項目1が空
        If (e.CellValue1 Is Nothing) Then
            e.SortResult = 1
            Return
        End If

        '項目2が空
        If (e.CellValue2 Is Nothing) Then
            e.SortResult = -1
            Return
        End If

        Select Case e.Column.Index
            ' Barcode and payment number are compared as their cell text.
            Case CInt(SearchListCol.バーコードC), CInt(SearchListCol.支給番号C)
                e.SortResult = Me.sortCompareString(CType(e.CellValue1, String), CType(e.CellValue2, String))

            ' These columns compare the records in the two rows' Tags; if either Tag lacks a
            ' record, SortResult keeps its default and the rows count as equal.
            Case CInt(SearchListCol.漢字氏名C), CInt(SearchListCol.生年月日C), CInt(SearchListCol.性別C)
                Dim objData01 As SearchListData = Nothing
                If (Me.dgvSearchInfo.Rows(e.RowIndex1).Tag IsNot Nothing) AndAlso _
                    (TypeOf (Me.dgvSearchInfo.Rows(e.RowIndex1).Tag) Is SearchListData) Then
                    objData01 = CType(Me.dgvSearchInfo.Rows(e.RowIndex1).Tag, SearchListData)
                End If
                Dim objData02 As SearchListData = Nothing
                If (Me.dgvSearchInfo.Rows(e.RowIndex2).Tag IsNot Nothing) AndAlso _
                    (TypeOf (Me.dgvSearchInfo.Rows(e.RowIndex2).Tag) Is SearchListData) Then
                    objData02 = CType(Me.dgvSearchInfo.Rows(e.RowIndex2).Tag, SearchListData)
                End If
                If (objData01 IsNot Nothing AndAlso objData02 IsNot Nothing) Then
                    Select Case e.Column.Index
                        Case CInt(SearchListCol.漢字氏名C)
                            'カナ氏名
                            e.SortResult = Me.sortCompareString(objData01.カナ氏名S, objData02.カナ氏名S)
                            If (e.SortResult = 0) Then
                                '漢字氏名（一応）
                                e.SortResult = Me.sortCompareString(objData01.漢字氏名S, objData02.漢字氏名S)
                            End If
                        Case CInt(SearchListCol.生年月日C)
                            '生年月日
                            e.SortResult = Me.sortCompareDate(objData01.生年月日D, objData02.生年月日D)
                        Case CInt(SearchListCol.性別C)
                            '性別
                            e.SortResult = Me.sortCompareString(objData01.性別S, objData02.性別S)
                    End Select
                End If

            Case Else
                ' Any other column returns with Handled set and no result assigned.
                Return

        End Select

    End Sub

    ''' <summary>
    ''' 日付の比較(ソート用）
    ''' </summary>
    Private Function sortCompareDate(ByRef datValue1 As DateTime, ByRef datValue2 As DateTime) As Integer

        '比較結果保持
        Dim intCmpRet As Integer

        '両方未入力
        If (datValue1 = DateTime.MinValue AndAlso datValue2 = DateTime.MinValue) Then
            ' DateTime.MinValue counts as missing; SearchListData sets 生年月日D to Nothing, which is
            ' MinValue for Date. For example, a real date against MinValue gives -1, so missing
            ' dates sort last.
            intCmpRet = 0
            '1が未入力
        ElseIf (datValue1 = DateTime.MinValue) Then
            intCmpRet = 1
            '2が未入力
        ElseIf (datValue2 = DateTime.MinValue) Then
            intCmpRet = -1
            '未入力がなければ比較する
        Else
            intCmpRet = DateTime.Compare(datValue1, datValue2)
        End If

        Return intCmpRet

    End Function

    ''' <summary>
    ''' 文字列の比較(ソート用）
    ''' </summary>
    Private Function sortCompareString(ByRef strValue1 As String, ByRef strValue2 As String) As Integer

        '比較結果保持
        Dim intCmpRet As Integer

        '両方未入力
        If (String.IsNullOrEmpty(strValue1) = True AndAlso _
            String.IsNullOrEmpty(strValue2) = True) Then

            ' Null and empty count as the same missing value and sort after any text; for example
            ' "" against "A" gives 1.
            intCmpRet = 0

            '1が未入力
        ElseIf (String.IsNullOrEmpty(strValue1) = True) Then

            intCmpRet = 1

            '2が未入力
        ElseIf (String.IsNullOrEmpty(strValue2) = True) Then

            intCmpRet = -1

            '未入力がなければ比較する
        Else

            ' String.Compare here uses culture-sensitive comparison under the current culture.
            intCmpRet = String.Compare(strValue1, strValue2)

        End If

        Return intCmpRet

    End Function

#End Region

#Region "エクセル"

    ''' <summary>
    ''' エクセル作成処理
    ''' </summary>
    ''' <returns>一時作成ファイルパス</returns>
    Private Function createExcel() As String

        'テンプレートのパスを取得
        Dim strSrcPath As String = Me.GetExcelSourceFilePath(cExcelSourceFileName)
        ' Only an exception clears blnSuccess; if no work path is obtained, that empty path is
        ' returned, and the caller treats it as failure.
        Dim blnSuccess As Boolean = True
        Dim strDestPath As String = Nothing

        'Excel操作オブジェクト生成
        Dim listColNames As String() = [Enum].GetNames(GetType(SearchListCol))
        Dim listColIndexes As Integer() = CType([Enum].GetValues(GetType(SearchListCol)), Integer())
        Using objXlsCreator As New XlsCreator()

            Try

                'エクセルファイルの作成
                strDestPath = GetExcelTempFilePath(strSrcPath)
                If (String.IsNullOrEmpty(strDestPath) = False) Then

                    'ブックを開く
                    objXlsCreator.OpenBook(strDestPath, "")

                    'リストの項目-行出力先マップを作成する
                    Dim colPosMap(listColNames.Length - 1) As Integer
                    For i As Integer = 0 To listColNames.Length - 1
                        ' Width of the marker position is used as the column; a negative value
                        ' means the template has no place for that item, and that item is skipped
                        ' below.
                        colPosMap(i) = objXlsCreator.GetVarNamePos("**" & listColNames(i), 0).Width
                    Next

                    '見出し行の行位置を設定
                    Dim posHeader As Size = objXlsCreator.GetVarNamePos("**番号", 0)
                    Dim rowHeader As Integer = posHeader.Height - 1

                    '出力先が存在する列について見出し行を設定する
                    For i As Integer = 0 To listColNames.Length - 1
                        If (colPosMap(i) >= 0) Then
                            objXlsCreator.Pos(colPosMap(i), rowHeader).Str = dgvSearchInfo.Columns(listColIndexes(i)).HeaderText
                            If (listColIndexes(i) = CInt(frm氏名検索結果表示.SearchListCol.漢字氏名C)) Then
                                '漢字氏名にフォント指定を行う
                                objXlsCreator.Pos(colPosMap(i), posHeader.Height).Attr.FontName = FONT_FAMILY_PERSON_NAME
                            End If
                        End If
                    Next

                    '出力件数分のデータ行を複製する
                    Dim rowCount As Integer = Math.Min(dgvSearchInfo.RowCount, EXCEL_MAX_ROW - posHeader.Height)
                    ' The marker row itself is data row 0, so copies start at offset 1; with no
                    ' results nothing is copied or written.
                    For i As Integer = 1 To rowCount - 1
                        objXlsCreator.RowCopy(posHeader.Height, posHeader.Height + i)
                    Next

                    'データ行にデータを書き込む
                    For i As Integer = 0 To rowCount - 1
                        Dim rowIndex As Integer = posHeader.Height + i
                        ' The number column gets a 1-based sequence number.
                        objXlsCreator.Pos(posHeader.Width, rowIndex).Str = (i + 1).ToString()
                        For j As Integer = 0 To listColNames.Length - 1
                            If (colPosMap(j) >= 0) Then
                                ' Rows are read in the grid's current order, so the export follows
                                ' any sort the user applied.
                                objXlsCreator.Pos(colPosMap(j), rowIndex).Str = dgvSearchInfo.Item(listColIndexes(j), i).Value.ToString()
                            End If
                        Next
                    Next

                    'ブックを閉じる
                    objXlsCreator.CloseBook(blnSuccess)

                End If

            Catch ex As Exception
                ' The error is shown here, so the caller only needs to check for Nothing.
                Me.ShowErrorMessageCommon("ファイルの出力に失敗しました。" & vbCr & vbLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
                blnSuccess = False
            End Try

        End Using

        '正しく作成出来ていれば一時作成ファイルパスを返す
        If (blnSuccess) Then
            ' This path points to the work file, which the caller copies and then deletes.
            Return strDestPath
        End If

        '作成出来ていなければnullを返す
        Return Nothing

    End Function


#End Region

    ''' <summary>
    ''' 検索結果の項目
    ''' </summary>
    Private Enum SearchListCol As Integer
        バーコードC
        漢字氏名C
        生年月日C
        性別C
        支給番号C
    End Enum

End Class

''' <summary>
''' 検索結果データ
''' </summary>
Public Class SearchListData

    Public バーコードS As String
    Public 漢字氏名S As String
    Public カナ氏名S As String
    Public 性別S As String
    Public 性別表記S As String
    ''' <summary>
    ''' Date defaults to DateTime.MinValue, which sortCompareDate treats as missing.
    ''' </summary>
    Public 生年月日D As Date
    Public 生年月日表記S As String
    Public 支給番号S As String

    ''' <summary>
    ''' Strings start empty, so unset fields count as missing in sortCompareString.
    ''' </summary>
    Public Sub New()
        バーコードS = String.Empty
        漢字氏名S = String.Empty
        カナ氏名S = String.Empty
        性別S = String.Empty
        性別表記S = String.Empty
        生年月日D = Nothing
        生年月日表記S = String.Empty
        支給番号S = String.Empty
    End Sub

End Class

''' <summary>
''' 処理履歴検索結果データ
''' </summary>
Public Class SearchDataList

    Public 処理日時S As String
    Public ユーザーS As String
    Public 画面名S As String
    Public バーコードS As String
    Public 代表者番号S As String
    Public 処理IDS As String

    ''' <summary>
    ''' Every field starts as an empty string.
    ''' </summary>
    Public Sub New()
        処理日時S = String.Empty
        ユーザーS = String.Empty
        画面名S = String.Empty
        バーコードS = String.Empty
        代表者番号S = String.Empty
        処理IDS = String.Empty
    End Sub

End Class
