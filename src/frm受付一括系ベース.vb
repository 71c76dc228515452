' Provides the shared machinery for batch-update screens built on frm受付系画面ベース. Records reach a
' DataGridView from a typed barcode or 宛名番号, from a barcode file read in batches, or from an
' automatic query. UpdateAction then writes them back by calling the overridable UpdateData for
' every data row inside one database transaction. Each loading path folds consecutive recordset
' rows sharing a 世帯コード into one DataSearchTemp, validates it through the overridable
' ValidateLoadState_* hooks, and appends it with searchDataShow at row mDataCount, tagging the row
' with a DataInfo copy. InitializeControl must run first, because the grid and buttons it stores
' are later dereferenced without null checks. SetWait locks the form around each long run,
' ClearLogInfo starts a fresh log per run, and mHasLog decides whether the user is pointed to the
' log afterwards.
Option Explicit On
Option Strict On

Imports System.Text
Imports ADODB

''' <summary>
''' 受付系の一括操作をする場合の元となる処理をもつフォームベースです。
''' </summary>
''' <remarks></remarks>
Partial Public Class frm受付一括系ベース
    Inherits frm受付系画面ベース

    ''' <summary>バックアップ側固定 バーコード読込時のデフォルトディレクトリ</summary>
    Private Shared DefaultBarcodeFileDirectory As String = Nothing

#Region " ログ関連定数 "

    ''' <summary>バックアップ側固定 ログファイルの保存先ディレクトリ</summary>
    Protected Const LOG_FILE_DIRECTRY As String = "Log"
    ''' <summary>バックアップ側固定 ログファイル名 給付情報更新</summary>
    Protected Const LOG_FILE_NAME_PROVISION As String = "給付情報更新"
    ''' <summary>バックアップ側固定 ログファイル名 一括更新</summary>
    Protected Const LOG_FILE_NAME_COMMON As String = "一括更新"
    ''' <summary>バックアップ側固定 ログファイル名に使用する時刻の形式</summary>
    Protected Const LOG_FILE_NAME_TIME_FORMAT As String = "yyyyMMdd_HHmmss"
    ''' <summary>バックアップ側固定 ログファイルの拡張子</summary>
    Protected Const LOG_FILE_EXTENSION As String = ".log"
    ''' <summary>バックアップ側固定 ログに使用する時刻の形式</summary>
    Protected Const LOG_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"

#End Region

#Region " フォームグローバル変数 "

    ''' <summary>
    ''' 操作系：現在のサーバー日時
    ''' </summary>
    ''' <remarks></remarks>
    Protected mServerNow As DateTime

#End Region

#Region " フォーム定数 "

    ''' <summary>入力画面：一覧(DGV)の最小行数</summary>
    Private Const LIST_MIN_ROWCOUNT As Integer = 100

    ''' <summary>＜Enum:bylistCol＞検索系：一覧：行:メモ有:文字色</summary>
    Private LIST_ROW_MEMO_FORECOLOR As Color = Color.Red
    ''' <summary>＜Enum:bylistCol＞検索系：一覧：行:オンライン申請済:文字色</summary>
    Protected LIST_ROW_ONLINE_FORECOLOR As Color = Color.Blue
    ''' <summary>＜Enum:bylistCol＞検索系：一覧：セル:検索対象外:背景色</summary>
    Private LIST_CELL_NOTARGET_BACKCOLOR As Color = Color.Yellow

#End Region

#Region " フォームローカル変数 "

    ''' <summary>検索系：一覧上のデータ数</summary>
    Private mDataCount As Integer = 0
    ''' <summary>検索系：一覧(DGV)</summary>
    Private mObjDataList As DataGridView = Nothing
    ''' <summary>確定ボタン</summary>
    Private mObjButtonUpdate As Button = Nothing
    ''' <summary>一覧から削除ボタン</summary>
    Private mObjButtonDelete As Button = Nothing
    ''' <summary>検索キーラベル</summary>
    Private mObjInputKeyHeader As Label = Nothing
    ''' <summary>検索方法選択初期化チェック</summary>
    Private mObjSearchWay As RadioButton() = Nothing
    ''' <summary>
    ''' 待機時に表示する文字について Components:et1str
    ''' </summary>
    ''' <remarks></remarks>
    Private Const WAIT_TEXT_COUNT As String = "*"
    ''' <summary>
    ''' 対象データ検索処理中：待機時の文言
    ''' </summary>
    ''' <remarks></remarks>
    Private Const WAIT_TEXT_SEARCH As String = "データ検索中 … *件完了"
    ''' <summary>
    ''' 確定処理中：待機中の文言
    ''' </summary>
    ''' <remarks></remarks>
    Private Const WAIT_TEXT_UPDATE As String = "データ更新中 … *件完了"
    ''' <summary>
    ''' 待機中に DoEvents(イベント実行) を行う間隔
    ''' </summary>
    ''' <remarks></remarks>
    Private Const WAIT_DOEVENT_COUNT As Integer = 25

    ''' <summary>
    ''' 検索：処理を分割する単位の数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const SEARCH_ACTION_STEP As Integer = 200
    ''' <summary>
    ''' 検索：検索条件を１つ１つ列挙する数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const SEARCH_ENUMERATE_MAX As Integer = 50

    ''' <summary>
    ''' フォームの処理中に待機した際の操作:コントロールの状態 Components@cs
    ''' </summary>
    ''' <remarks></remarks>
    Private mControlEnableds As Hashtable
    ''' <summary>
    ''' フォームの処理中に待機した際の操作:待機中かどうか
    ''' </summary>
    ''' <remarks></remarks>
    Private mIsControlWait As Boolean
    ''' <summary>
    ''' フォームの処理中に待機した際の操作:文字列表示
    ''' </summary>
    ''' <remarks></remarks>
    Private mLblWait As Label
    ''' <summary>ログファイルの保存先ディレクトリのパス Components@log</summary>
    Private mLogDirectry As String
    ''' <summary>ログファイルの保存先ディレクトリのパス Components@log</summary>
    Private mLogFilePath As String
    ''' <summary>処理中にログに情報を追加したかどうか Components@log</summary>
    Private mHasLog As Boolean
    ''' <summary>
    ''' メインへのメッセージダイアログ
    ''' </summary>
    ''' <remarks></remarks>
    Private mMessageDialog As MessageDialog = Nothing

#End Region

#Region " プロパティ "

    ''' <summary>
    ''' 画面のモード欄の表示を変更します。
    ''' </summary>
    ''' <remarks>画面のモードを表す文字列を設定してください。現在は「▲▲▲一括▲▲▲」のような形式です。</remarks>
    Public WriteOnly Property FormNameText() As String
        Set(ByVal value As String)
            ' The label is looked up by the key "lblFormName" in the form's own Controls
            ' collection, so only a direct child of the form is found; if it is missing or is not
            ' a Label, the setter does nothing at all.
            Dim lbl As Control = Nothing
            Dim label As Label = Nothing

            lbl = Me.Controls("lblFormName")
            If lbl IsNot Nothing AndAlso TypeOf lbl Is Label Then
                label = DirectCast(lbl, Label)
            End If
            If label IsNot Nothing Then

                If Not String.IsNullOrEmpty(value) Then
                    ' Half-width spaces, full-width spaces, CR and LF are all removed so the mode
                    ' name shows as one unbroken token; for example "受付 一括" with a trailing line
                    ' break becomes "受付一括" and is shown as "[受付一括]".
                    value = value.Replace(" ", String.Empty).Replace("　", String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
                End If

                ' A value that is empty, or becomes empty after stripping, clears the label
                ' instead of showing the bare brackets "[]".
                If String.IsNullOrEmpty(value) Then
                    label.Text = String.Empty
                Else
                    label.Text = "[" & value & "]"
                End If
            End If
        End Set
    End Property

#End Region

#Region " フォーム初期化処理 "

    ''' <summary>
    ''' 新規インスタンス生成時に実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' The single MessageDialog created here is shared by every Message* helper and is disposed
        ' in OnFormClosed, so those helpers can be used only between construction and form close.
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        'InitializeComponent() 呼び出しの後で初期化を追加します。
        mControlEnableds = Nothing
        mIsControlWait = False
        mLblWait = Nothing
        mMessageDialog = New MessageDialog
    End Sub

    ''' <summary>
    ''' Undoes what InitializeControl and SetWait attached: it detaches the grid and radio-button
    ''' handlers, pulls the wait label out of its parent, drops the stored control references and
    ''' disposes the shared dialog. The base handler is called last, so base close logic runs after
    ''' this cleanup.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)

        If mObjDataList IsNot Nothing Then
            RemoveHandler mObjDataList.CellPainting, AddressOf dgvList_CellPainting
            RemoveHandler mObjDataList.RowEnter, AddressOf dgvList_RowEnter
            RemoveHandler mObjDataList.SortCompare, AddressOf dgvList_SortCompare
            RemoveHandler mObjDataList.CellDoubleClick, AddressOf dgvList_CellDoubleClick
        End If
        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing Then
                    RemoveHandler mObjSearchWay(iIdx).CheckedChanged, AddressOf rdoSearchWay_CheckedChanged
                End If
            Next
        End If
        If mLblWait IsNot Nothing Then
            If mLblWait.Parent IsNot Nothing Then
                mLblWait.Parent.Controls.Remove(mLblWait)
            End If
            mLblWait = Nothing
        End If

        mObjDataList = Nothing
        mObjButtonUpdate = Nothing
        mObjButtonDelete = Nothing
        mObjInputKeyHeader = Nothing
        mObjSearchWay = Nothing

        mMessageDialog.Dispose()
        mMessageDialog = Nothing

        MyBase.OnFormClosed(e)
    End Sub

    ''' <summary>
    ''' フォームが閉じられる直前に実行
    ''' </summary>
    ''' <param name="e">閉じた際のイベント</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' While SetWait has the form locked, closing is cancelled. A search or the update
        ' transaction pumps messages through DoEvents, so without this the form could be closed in
        ' the middle of the work.
        If mIsControlWait Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
    End Sub

#End Region

#Region " フォームイベント処理 "

    ''' <summary>
    ''' 検索一覧(DGV)がダブルクリックされた場合に実行。
    ''' </summary>
    ''' <param name="sender">一覧(DGV) DataGridView</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgvList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Only rows whose Tag is a DataInfo react. IsMemoEditable is set in searchDataShow to
        ' whether the record already had memo text, so rows without a memo only beep.
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim info As DataInfo = Nothing

        If Me.HasRowData(dgv, e.RowIndex) Then
            info = DirectCast(dgv.Rows(e.RowIndex).Tag, DataInfo)
            If info.IsMemoEditable Then
                Dim objMemo As New frmメモ機能(info.国籍区分I, info.世帯コードL, info.メモS)
                objMemo.ShowDialog(Me)
                ' The memo form hands back its edited text through its Tag; Nothing leaves the
                ' memo untouched. The new text updates only the in-memory DataInfo, and the row's
                ' red memo colouring is not recomputed here.
                If objMemo.Tag IsNot Nothing Then
                    info.メモS = CStr(objMemo.Tag)
                End If
                objMemo.Dispose()
                objMemo = Nothing
            Else
                System.Media.SystemSounds.Asterisk.Play()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 検索一覧が描画された場合に実行
    ''' </summary>
    ''' <param name="sender">一覧(DGV) DataGridView</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgvList_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        ' Paints row numbers into the row-header column (ColumnIndex -1): the top-left corner gets
        ' "No." and each row header gets its 1-based index, so RowIndex 0 shows "1". Numbers come
        ' from the current index, so they stay contiguous after sorting or deleting rows.
        Dim strNo As String = Nothing

        If e.ColumnIndex < 0 AndAlso e.RowIndex < 0 Then

            strNo = "No."

        ElseIf e.ColumnIndex < 0 AndAlso e.RowIndex >= 0 Then

            strNo = (e.RowIndex + 1).ToString()

        End If

        If Not String.IsNullOrEmpty(strNo) Then
            ' The default parts are painted first, then the text is drawn on top, and Handled =
            ' True stops the grid from painting over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim rect As Rectangle = e.CellBounds
            ' Shrinking the rectangle by one pixel on each side keeps the centred text inside the
            ' cell border.
            rect.Inflate(-1, -1)

            TextRenderer.DrawText(e.Graphics, strNo, e.CellStyle.Font, rect, e.CellStyle.ForeColor, _
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' 検索一覧で行が選択された場合に実行
    ''' </summary>
    ''' <param name="sender">一覧(DGV) DataGridView</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgvList_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Padding rows carry no DataInfo Tag, so entering one disables the delete button, and
        ' entering a data row enables it.
        If mObjButtonDelete IsNot Nothing Then
            mObjButtonDelete.Enabled = Me.HasRowData(DirectCast(sender, DataGridView), e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' 検索一覧がソートされる場合に実行。
    ''' </summary>
    ''' <param name="sender">一覧(DGV) DataGridView</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgvList_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs)
        ' Both cell values are first turned into strings, only to decide whether each side is
        ' empty; the real comparison below still uses the original typed values.
        Dim obj1 As String = Nothing
        Dim obj2 As String = Nothing

        If e.CellValue1 IsNot Nothing Then
            If TypeOf e.CellValue1 Is String Then
                obj1 = CStr(e.CellValue1)
            Else
                obj1 = e.CellValue1.ToString()
            End If
        End If
        If e.CellValue2 IsNot Nothing Then
            If TypeOf e.CellValue2 Is String Then
                obj2 = CStr(e.CellValue2)
            Else
                obj2 = e.CellValue2.ToString()
            End If
        End If

        ' When both sides have values, Integer pairs compare numerically by subtraction and Long
        ' pairs by explicit comparison. Other types fall back to a DateTime kept in the cell Tag,
        ' then to String.Compare on the text.
        If Not String.IsNullOrEmpty(obj1) AndAlso Not String.IsNullOrEmpty(obj2) Then

            If TypeOf e.CellValue1 Is Integer AndAlso TypeOf e.CellValue2 Is Integer Then
                e.SortResult = CInt(e.CellValue1) - CInt(e.CellValue2)
            ElseIf TypeOf e.CellValue1 Is Long AndAlso TypeOf e.CellValue2 Is Long Then
                If CLng(e.CellValue1) = CLng(e.CellValue2) Then
                    e.SortResult = 0
                ElseIf CLng(e.CellValue1) > CLng(e.CellValue2) Then
                    e.SortResult = 1
                Else
                    e.SortResult = -1
                End If
            Else

                Dim dgv As DataGridView = DirectCast(sender, DataGridView)
                ' The birthday column shows era-style text, which would not sort chronologically
                ' as a string, so searchDataShow stores the raw DateTime in the cell Tag and that
                ' value is compared here instead.
                Dim dat1 As Object = dgv.Rows(e.RowIndex1).Cells(e.Column.Index).Tag
                Dim dat2 As Object = dgv.Rows(e.RowIndex2).Cells(e.Column.Index).Tag

                If dat1 IsNot Nothing AndAlso TypeOf dat1 Is DateTime AndAlso _
                   dat2 IsNot Nothing AndAlso TypeOf dat2 Is DateTime Then

                    If DateTime.Compare(CDate(dat1), CDate(dat2)) = 0 Then
                        e.SortResult = 0
                    ElseIf DateTime.Compare(CDate(dat1), CDate(dat2)) > 0 Then
                        e.SortResult = 1
                    Else
                        e.SortResult = -1
                    End If
                Else

                    e.SortResult = String.Compare(obj1, obj2)

                End If
            End If

        ElseIf String.IsNullOrEmpty(obj1) AndAlso String.IsNullOrEmpty(obj2) Then

            ' Two empty cells compare as equal.
            e.SortResult = 0

        Else

            ' Exactly one side is empty. The result is multiplied by the current sort direction,
            ' so in an ascending sort an empty obj1 gives 1 and sorts after the non-empty obj2,
            ' while in a descending sort the same case gives -1.
            Dim iSort As Integer = 0

            Select Case DirectCast(sender, DataGridView).SortOrder
                Case SortOrder.Ascending
                    iSort = 1
                Case SortOrder.Descending
                    iSort = -1
            End Select

            If String.IsNullOrEmpty(obj1) Then
                e.SortResult = 1 * iSort
            Else
                e.SortResult = -1 * iSort
            End If

        End If

        ' Handled is set on every path, so the grid always uses SortResult instead of its own
        ' default comparison.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' 検索方法のラジオボタンが変更された場合に実行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub rdoSearchWay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The key label takes the SearchWay name whose numeric value equals the index of the
        ' checked button. This relies on InitializeControl storing the barcode button at index 0
        ' and the 宛名番号 button at index 1. The loop reads the final checked state, so firing for
        ' the unchecked and the checked button gives the same text.
        If mObjInputKeyHeader IsNot Nothing AndAlso mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx).Checked Then
                    mObjInputKeyHeader.Text = System.Enum.GetName(GetType(SearchWay), iIdx)
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' 対象になる情報を自動で検索して入力画面一覧に追加します。
    ''' </summary>
    ''' <returns>falseの場合、検索に失敗しています。一覧内のチェックを確認してください。</returns>
    ''' <remarks></remarks>
    Protected Function AutoReadBankInfoData() As Boolean
        ' The transfer-info join is INNER here (getSqlJoinTable(True, …)), so only households with
        ' a 振込情報 row whose 削除フラグ is '0' or NULL are returned. When IsUseAutoSearchSkipData is
        ' true, no person, memo or sex columns are selected or joined.
        Dim strSQL As String = getSqlFields(IsUseAutoSearchSkipData)
        strSQL += " FROM " & TableAccept("定額給付情報") & " d" & getSqlJoinTable(True, IsUseAutoSearchSkipData)
        strSQL += " WHERE d.[種別コード]=" & gSystemMode.ToString()
        ' frm口座情報一括 takes records whose 状態フラグ lies in a numeric range, or equals one further value
        ' together with 審査結果 '0'. Every other form instead requires d.[世帯コード] IS NULL.
        If TypeOf Me Is frm口座情報一括 Then
            strSQL += " AND ((d.[状態フラグ] BETWEEN " & 0.ToString() & " AND " & 4.ToString() & ")"
            strSQL += "OR(d.[状態フラグ]=" & 5.ToString() & " AND d.[審査結果]='" & 0.ToString() & "'))"
        Else
            strSQL += " AND d.[世帯コード] IS NULL"
        End If
        ' GetSqlWhereFamilyPerson filters on the "p." alias, which exists only when the person
        ' join was added, so it is appended under the same condition.
        If Not IsUseAutoSearchSkipData Then
            strSQL += " AND " & GetSqlWhereFamilyPerson(Long.MinValue, "p.")
        End If
        ' autoReadFromDataBase groups consecutive rows by 世帯コード, so the result must be ordered;
        ' sorting by barcode keeps the person rows of one 給付情報 row together.
        strSQL += " ORDER BY d.[バーコード] ASC;"

        Return autoReadFromDataBase(strSQL)
    End Function

    ''' <summary>
    ''' 対象になる情報を自動で検索して入力画面一覧に追加します。
    ''' </summary>
    ''' <returns>falseの場合、検索に失敗しています。一覧内のチェックを確認してください。</returns>
    ''' <remarks></remarks>
    Protected Function AutoReadPublicServant() As Boolean
        ' A household qualifies through a DISTINCT list of 世帯コード taken from 個人情報 and filtered by
        ' GetSqlWhereFamilyPerson. In gSystemMode 1 a person must have 子育公務員 'P' or 'p'; in any
        ' other mode a person must have a NULL 個人番号.
        Dim strSQL As String = getSqlFields(IsUseAutoSearchSkipData)
        strSQL += " FROM " & TableAccept("定額給付情報") & " d" _
               & " INNER JOIN (SELECT DISTINCT [世帯コード] FROM " & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        If gSystemMode = 1 Then
            strSQL += " AND [子育公務員]IN('P','p')"
        Else
            strSQL += " AND [個人番号] IS NULL"
        End If
        ' This closes the derived table opened in the FROM clause above; the subquery's WHERE text
        ' and this parenthesis must stay balanced.
        strSQL += ") pTemp" & " ON d.[世帯コード]=pTemp.[世帯コード]"
        ' Unlike AutoReadBankInfoData, the transfer info is LEFT OUTER joined here, so households
        ' without bank data are still returned.
        strSQL += getSqlJoinTable(False, IsUseAutoSearchSkipData)
        strSQL += " WHERE d.[種別コード]=" & gSystemMode.ToString()

        ' The status filter depends on the concrete form type: frm受付一括更新 and frm審査OK一括更新 each
        ' accept their own set of 状態フラグ values, and any other form requires d.[世帯コード] IS NULL.
        If TypeOf Me Is frm受付一括更新 Then

            strSQL += " AND d.[状態フラグ]IN(" & 1.ToString() & "," & 3.ToString() & ")"

        ElseIf TypeOf Me Is frm審査OK一括更新 Then

            strSQL += " AND d.[状態フラグ]IN(" & 1.ToString() & "," & 3.ToString() & "," & 4.ToString() & ")"

        Else
            strSQL += " AND d.[世帯コード] IS NULL"
        End If
        If Not IsUseAutoSearchSkipData Then
            strSQL += " AND " & GetSqlWhereFamilyPerson(Long.MinValue, "p.")
        End If
        strSQL += " ORDER BY d.[バーコード] ASC;"

        Return autoReadFromDataBase(strSQL)
    End Function

    ''' <summary>
    ''' ログ情報となるファイルに関する情報をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub ClearLogInfo()
        ' Resetting all three fields makes the next WriteLog build a new timestamped file, and
        ' lets mHasLog report only problems from the run about to start. Both auto-read and
        ' barcode-file reading call this right after locking the form.
        mLogDirectry = Nothing
        mLogFilePath = Nothing
        mHasLog = False
    End Sub

    ''' <summary>
    ''' 検索一覧(DGV)で選択している行を削除します。
    ''' </summary>
    ''' <param name="dgvList">対象の一覧(DGV) DataGridView</param>
    ''' <remarks></remarks>
    Protected Sub DeleteSelectRow(ByRef dgvList As DataGridView)
        ' getSelectRowIndex returns -1 for padding rows, so only a real data row can be removed.
        Dim iSelectIndex As Integer = Me.getSelectRowIndex(dgvList)

        If iSelectIndex >= 0 Then

            dgvList.Rows(iSelectIndex).Tag = Nothing
            dgvList.Rows.RemoveAt(iSelectIndex)

            ' The data count is recounted from the row Tags rather than decremented, then the grid
            ' is padded back to LIST_MIN_ROWCOUNT. For example, with exactly 100 rows, removing
            ' one leaves 99 and RowCount is reset to 100.
            mDataCount = 0
            For iIdx As Integer = 0 To dgvList.RowCount - 1
                If HasRowData(dgvList, iIdx) Then
                    mDataCount += 1
                End If
            Next

            If dgvList.RowCount < LIST_MIN_ROWCOUNT Then
                dgvList.RowCount = LIST_MIN_ROWCOUNT
            End If

        End If

        ' The search-method radios are enabled only while the list is empty, so the method cannot
        ' change once rows are loaded. Update needs at least one row, and delete follows the
        ' current selection.
        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing Then
                    mObjSearchWay(iIdx).Enabled = (mDataCount <= 0)
                End If
            Next
        End If
        If mObjButtonUpdate IsNot Nothing Then
            mObjButtonUpdate.Enabled = (mDataCount > 0)
        End If
        If mObjButtonDelete IsNot Nothing Then
            mObjButtonDelete.Enabled = (Me.getSelectRowIndex(dgvList) >= 0)
        End If
    End Sub

    ''' <summary>
    ''' 検索の種類に応じてデータを検索します。
    ''' </summary>
    ''' <param name="txtInputKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function DoSearch(ByRef txtInputKey As TextBoxNumber) As Boolean
        ' Integer.MinValue marks "no method chosen". The loop keeps the last checked radio whose
        ' index is a valid SearchWay value, and a form without radios always searches by barcode.
        Dim bolSuccess As Boolean = False
        Dim iSearchWay As Integer = Integer.MinValue

        If mObjSearchWay IsNot Nothing Then
            For Each iIdx As Integer In [Enum].GetValues(GetType(SearchWay))
                If iIdx >= 0 AndAlso iIdx < mObjSearchWay.Length AndAlso mObjSearchWay(iIdx) IsNot Nothing AndAlso mObjSearchWay(iIdx).Checked Then
                    iSearchWay = iIdx
                End If
            Next
        Else
            iSearchWay = SearchWay.バーコード
        End If

        If iSearchWay = Integer.MinValue Then
            Me.MessageExclamation("検索方法を選択してください。")
            Return bolSuccess
        End If

        ' searchData returns the number of rows added, 0 when the single key is rejected, or
        ' Integer.MinValue on a lookup failure; only a positive count counts as success.
        bolSuccess = (Me.searchData(CType(iSearchWay, SearchWay), Nothing, Integer.MinValue, txtInputKey.Text.Trim(), False, False) > 0)

        ' Once data exists, the radios are disabled and the update button is enabled. The delete
        ' button is re-evaluated only after a successful search.
        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing AndAlso _
                   mObjSearchWay(iIdx).Enabled AndAlso _
                   mDataCount > 0 Then

                    mObjSearchWay(iIdx).Enabled = False

                End If
            Next
        End If
        If mObjButtonUpdate IsNot Nothing AndAlso _
           Not mObjButtonUpdate.Enabled AndAlso _
           mDataCount > 0 Then

            mObjButtonUpdate.Enabled = True

        End If
        If mObjButtonDelete IsNot Nothing Then
            If bolSuccess Then
                mObjButtonDelete.Enabled = (Me.getSelectRowIndex(mObjDataList) >= 0)
            End If
        End If

        ' On success the key text is fully selected so the next scan or typed key replaces it; on
        ' failure the box only gets focus so the user can correct the entry.
        If bolSuccess Then
            txtInputKey.SelectAll()
        Else
            txtInputKey.Select()
        End If

        Return bolSuccess
    End Function

    ''' <summary>
    ''' 確定ボタン押下時の処理。操作：一覧上の全更新デーブル数を取得
    ''' </summary>
    ''' <param name="dgvList"></param>
    ''' <param name="intTargetCount"></param>
    ''' <param name="intForcedUpdateCount"></param>
    ''' <remarks></remarks>
    Protected Sub GetUpdateCount(ByRef dgvList As DataGridView, ByRef intTargetCount As Integer, ByRef intForcedUpdateCount As Integer)

        ' Counts every row holding a DataInfo as a target, and those whose 進捗状況I fails
        ' IsTargetProgress as forced updates. For example, 10 data rows with 2 outside the target
        ' progress give 10 and 2. With the base IsTargetProgress, the forced count is always 0.
        intTargetCount = 0
        intForcedUpdateCount = 0

        For iIdx As Integer = 0 To dgvList.RowCount - 1
            If Me.HasRowData(dgvList, iIdx) Then
                intTargetCount += 1
                If Not Me.IsTargetProgress(DirectCast(dgvList.Rows(iIdx).Tag, DataInfo).進捗状況I) Then
                    intForcedUpdateCount += 1
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' When the record carries per-person benefit amounts, the resulting progress comes from
    ''' GetValueSetProgress, fed with the record's current progress, member count, amounts, decline
    ''' flags and non-payment flags. Otherwise the requested progress is returned unchanged.
    ''' </summary>
    Protected Function GetValueProgress(ByRef intSetProgress As ProgressCode, ByRef objInfo As DataInfo) As ProgressCode

        If objInfo IsNot Nothing AndAlso objInfo.給付額I IsNot Nothing Then
            Return Me.GetValueSetProgress(objInfo.進捗状況I, intSetProgress, objInfo.世帯人数I, _
                                          objInfo.給付額I, objInfo.給付辞退B, objInfo.個人不支給B, False)
        End If

        Return intSetProgress

    End Function

    ''' <summary>
    ''' 検索一覧(DGV)の行にデータがあるかどうか調べます。
    ''' </summary>
    ''' <param name="dgvList">対象の一覧(DGV) DataGridView</param>
    ''' <param name="intRow">対象の行インデックス Int32</param>
    ''' <returns>True=データが格納されている</returns>
    ''' <remarks></remarks>
    Protected Function HasRowData(ByRef dgvList As DataGridView, ByRef intRow As Integer) As Boolean
        ' A row counts as data only if its index is inside the grid and its Tag is a DataInfo.
        ' This is the single test used throughout the form to tell loaded records from blank
        ' padding rows.
        If intRow >= 0 AndAlso intRow < dgvList.RowCount Then
            If dgvList.Rows(intRow).Tag Is Nothing OrElse Not TypeOf dgvList.Rows(intRow).Tag Is DataInfo Then
                Return False
            Else
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 操作：一覧やその他の初期化を行います。
    ''' </summary>
    ''' <param name="dgvList">対象の一覧(DGV) DataGridView</param>
    ''' <param name="btnUpdate">対象の確定ボタン Button</param>
    ''' <param name="btnDelete">対象の一覧から削除ボタン Button</param>
    ''' <param name="lblInputKeyHeader">対象の検索キーラベル</param>
    ''' <param name="rdoSeachWayBarcode">対象の検索方法選択ラジオボタン RadioButton</param>
    ''' <param name="rdoSeachWayPersonNumber">対象の検索方法選択ラジオボタン RadioButton</param>
    ''' <remarks></remarks>
    Protected Sub InitializeControl(ByRef dgvList As DataGridView, ByRef btnUpdate As Button, ByRef btnDelete As Button, ByRef lblInputKeyHeader As Label _
                                   , ByRef rdoSeachWayBarcode As RadioButton, ByRef rdoSeachWayPersonNumber As RadioButton)

        ' The buttons and key label are replaced on every call, while the radios and the grid are
        ' wired only the first time, so a later call only rebinds the buttons and clears the list.
        mObjButtonUpdate = btnUpdate
        mObjButtonDelete = btnDelete

        mObjInputKeyHeader = lblInputKeyHeader

        ' The radios are set up only if both are supplied; their position in mObjSearchWay defines
        ' the SearchWay mapping used by DoSearch and rdoSearchWay_CheckedChanged.
        If rdoSeachWayBarcode IsNot Nothing AndAlso rdoSeachWayPersonNumber IsNot Nothing AndAlso _
           mObjSearchWay Is Nothing Then

            ReDim mObjSearchWay(1)
            mObjSearchWay(0) = rdoSeachWayBarcode
            mObjSearchWay(1) = rdoSeachWayPersonNumber

            ' Both radios are unchecked before the handler is attached, and index 0 is then
            ' checked. That raises CheckedChanged once and sets the key label to the barcode
            ' method's name.
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                mObjSearchWay(iIdx).Checked = False
                AddHandler mObjSearchWay(iIdx).CheckedChanged, AddressOf rdoSearchWay_CheckedChanged
            Next
            mObjSearchWay(0).Checked = True

        End If

        If mObjDataList Is Nothing Then

            mObjDataList = dgvList

            AddHandler mObjDataList.CellPainting, AddressOf dgvList_CellPainting
            AddHandler mObjDataList.RowEnter, AddressOf dgvList_RowEnter
            AddHandler mObjDataList.SortCompare, AddressOf dgvList_SortCompare
            AddHandler mObjDataList.CellDoubleClick, AddressOf dgvList_CellDoubleClick

            ' Clearing the row template's font makes rows fall back to the grid's own font.
            If mObjDataList.RowTemplate.HasDefaultCellStyle Then
                ' AllowUserToAddRows が false の場合、全てのセルのスタイルの指定を行わないと一覧の表示が大きく乱れます。
                ' ※ 白紙になる、列がサイズ自動調整されるなどの状態が入力後に確定された場合少しづつ修復される。
                mObjDataList.RowTemplate.DefaultCellStyle.Font = Nothing
            End If

        End If

        ' InitializeListData uses the grid and both buttons without null checks, so the grid and
        ' the button arguments must not be Nothing.
        Me.InitializeListData()

    End Sub

    ''' <summary>
    ''' 検索一覧や入力キーなどの初期化を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InitializeListData()

        ' Rows are cleared and refilled with LIST_MIN_ROWCOUNT blank rows. mDataCount is reset
        ' because searchDataShow uses it as the index of the next row to fill.
        mObjDataList.Rows.Clear()
        mObjDataList.RowCount = LIST_MIN_ROWCOUNT
        mDataCount = 0

        mObjButtonUpdate.Enabled = False
        mObjButtonDelete.Enabled = False

        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing Then
                    mObjSearchWay(iIdx).Enabled = True
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' 操作：件数表示ラベルを更新します。
    ''' </summary>
    ''' <param name="lblCount">対象の件数ラベル Label</param>
    ''' <remarks></remarks>
    Protected Sub ShowCount(ByVal lblCount As Label)
        ' For example, 12 loaded records are shown as "12件".
        lblCount.Text = String.Format("{0}件", mDataCount)
    End Sub

    ''' <summary>
    ''' 個人データが必要な一括更新かどうかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsNeedPersonData() As Boolean
        Get
            ' TypeOf also matches subclasses, so every form derived from frm給付情報更新ベース returns
            ' False. storePersonDataInVariable uses this to decide whether a household with no
            ' person rows is an error.
            If TypeOf Me Is frm給付情報更新ベース = True Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 指定された進捗状況が一括更新時の対象となるかどうかを取得します。
    ''' </summary>
    ''' <param name="intProgress">対象となるProgressCode</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        ' The base accepts every progress value. Subclasses override this to narrow it, and the
        ' result drives GetUpdateCount, the yellow cell in searchDataShow and several
        ' ValidateLoadState_* rules.
        Return True
    End Function

    ''' <summary>
    ''' 支給事由が変更できる進捗状況かどうかを取得します。
    ''' </summary>
    ''' <param name="intProgress">対象となるProgressCode</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function IsUpdateAccept(ByRef intProgress As ProgressCode) As Boolean
        ' Only the four listed ProgressCode values return True; every other value returns False.
        Select Case intProgress
            Case ProgressCode.未発送P, ProgressCode.発送P, ProgressCode.返戻P, ProgressCode.再発送P
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' 検索時、対象になる未更新データの自動取得およびチェックの省略が可能かどうかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsUseAutoSearchSkipData() As Boolean
        Get
            ' True only for the single GOVERNMENT_NAME value listed. When True, the SQL omits the
            ' person, memo and sex joins and columns, and grouping skips per-person arrays, so
            ' DataSearchTemp has no person data.
            Select Case GOVERNMENT_NAME
                Case "船橋市"
                    Return True
            End Select
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 審査日を入力できるかどうかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsUseInputExamineDate() As Boolean
        Get
            ' True only for the single GOVERNMENT_NAME value listed.
            Select Case GOVERNMENT_NAME
                Case "市川市"
                    Return True
            End Select
            Return False
        End Get
    End Property

    ''' <summary>
    ''' バーコードファイルの読み込みが可能かどうかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsUseReadBarcodeFile() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 子育公務員とその配偶者のデータの自動取得が可能かどうかを取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsUseReadPublicServant() As Boolean
        Get
            ' Requires gSystemMode 1, and the mode title must contain "子育".
            If gSystemMode <> 1 Then Return False

            If (Me.ModeTitleText.IndexOf("子育") >= 0) Then Return True

            Return False
        End Get
    End Property

    ''' <summary>
    ''' 検索できる情報の進捗状況を制限します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsUseSerchLimit() As Boolean
        Get
            ' False for the transfer OK/NG forms, frm給付情報更新ベース forms and frm受付日等一括修正. When True,
            ' searchdata_GetDataSql_ChooseState adds the restricted status set to every key
            ' search.
            If TypeOf Me Is frm振込OK一括 OrElse TypeOf Me Is frm振込NG一括 Then Return False
            If TypeOf Me Is frm給付情報更新ベース Then Return False
            If TypeOf Me Is frm受付日等一括修正 Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 検索・一覧上にメッセージによるエラーを表示します。
    ''' </summary>
    ''' <param name="strMessage">表示するメッセージ文字列 String</param>
    ''' <remarks></remarks>
    Protected Sub MessageError(ByRef strMessage As String)

        ' Error messages are also written to the error log under the dialog title before being
        ' shown.
        Dim strTitle As String

        strTitle = MessageDialog.GetTiteText(Me)

        gobjErrorLog.WriteErrorMessage(strMessage, strTitle)

        ' All helpers share one dialog instance, and MessageQuestion changes EnterClick, so each
        ' helper resets EnterClick and the OK key settings before showing.
        mMessageDialog.EnterClick = False
        mMessageDialog.KeyTextButtonOK = Keys.Escape
        mMessageDialog.KeyTextButtonNeedControl = False

        mMessageDialog.ShowInformation(Me, strMessage, strTitle, System.Drawing.SystemIcons.Error)
        mMessageDialog.SetButtonDefault()
    End Sub

    ''' <summary>
    ''' 検索・一覧上にメッセージによる警告を表示します。
    ''' </summary>
    ''' <param name="strMessage">表示するメッセージ文字列 String</param>
    ''' <remarks></remarks>
    Protected Sub MessageExclamation(ByRef strMessage As String)
        ' Nothing is passed as the title, and the two-argument overload forwards it unchanged to
        ' ShowInformation.
        Me.MessageExclamation(strMessage, Nothing)
    End Sub

    ''' <summary>
    ''' Unlike MessageError, this only shows the warning and writes nothing to the error log.
    ''' </summary>
    Protected Sub MessageExclamation(ByRef strMessage As String, ByRef strTitle As String)

        mMessageDialog.EnterClick = False
        mMessageDialog.KeyTextButtonOK = Keys.Escape
        mMessageDialog.KeyTextButtonNeedControl = False

        mMessageDialog.ShowInformation(Me, strMessage, strTitle, System.Drawing.SystemIcons.Exclamation)
        mMessageDialog.SetButtonDefault()

    End Sub

    ''' <summary>
    ''' 検索・一覧上にメッセージによる情報を表示します。
    ''' </summary>
    ''' <param name="strMessage">表示するメッセージ文字列 String</param>
    ''' <remarks></remarks>
    Protected Sub MessageInformation(ByRef strMessage As String)
        Me.MessageInformation(strMessage, Nothing)
    End Sub

    ''' <summary>
    ''' Same dialog setup as the warning overload, with the information icon.
    ''' </summary>
    Protected Sub MessageInformation(ByRef strMessage As String, ByRef strTitle As String)

        mMessageDialog.EnterClick = False
        mMessageDialog.KeyTextButtonOK = Keys.Escape
        mMessageDialog.KeyTextButtonNeedControl = False

        mMessageDialog.ShowInformation(Me, strMessage, strTitle, System.Drawing.SystemIcons.Information)
        mMessageDialog.SetButtonDefault()
    End Sub

    ''' <summary>
    ''' 検索・一覧上にメッセージによる情報を表示し選択を求めます。
    ''' </summary>
    ''' <param name="strMessage">表示するメッセージ文字列 String</param>
    ''' <returns>True=「はい」が選択 False=「いいえ」が選択</returns>
    ''' <remarks></remarks>
    Protected Function MessageQuestion(ByRef strMessage As String) As Boolean

        ' Questions default to EnterClick True, while every other helper sets it to False.
        Return Me.MessageQuestion(strMessage, True)

    End Function

    ''' <summary>
    ''' Only EnterClick is set here; the OK-key settings keep whatever the previous helper
    ''' configured.
    ''' </summary>
    Protected Function MessageQuestion(ByRef strMessage As String, ByRef bolEnterClick As Boolean) As Boolean

        mMessageDialog.EnterClick = bolEnterClick

        Return mMessageDialog.ShowQuestion(Me, strMessage)
    End Function

    ''' <summary>
    ''' バーコードファイルxlsCSVから情報を検索し検索一覧に追加します。
    ''' </summary>
    ''' <param name="strDefaultFilePath">対象のファイルパス(デフォルト) String</param>
    ''' <param name="objEncodeing">ファイルのエンコーディング Encoding</param>
    ''' <param name="intItemIndex">バーコードの値が格納されている配列番号 Integer</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function ReadBarcodeFileCsv(ByRef strDefaultFilePath As String, ByRef objEncodeing As Encoding, ByRef intItemIndex As Integer) As Boolean

        Dim bolSuccess As Boolean

        ' Integer.MinValue is passed as the length below, which makes readBarcodeFile take its CSV
        ' branch. For example, index 2 on the line "a,b,X123" yields "X123".
        If intItemIndex < 0 Then
            Me.MessageExclamation("配列番号は0以上の値を指定してください。")
            Return False
        End If

        bolSuccess = Me.readBarcodeFile(strDefaultFilePath, objEncodeing, intItemIndex, Integer.MinValue)

        ' readBarcodeFile already updates the update and delete buttons; this also disables the
        ' radios once rows exist, and refreshes the delete button even after a failed read.
        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing AndAlso _
                   mObjSearchWay(iIdx).Enabled AndAlso _
                   mDataCount > 0 Then

                    mObjSearchWay(iIdx).Enabled = False

                End If
            Next
        End If
        If mObjButtonUpdate IsNot Nothing AndAlso _
           Not mObjButtonUpdate.Enabled AndAlso _
           mDataCount > 0 Then

            mObjButtonUpdate.Enabled = True

        End If
        If mObjButtonDelete IsNot Nothing Then
            mObjButtonDelete.Enabled = (Me.getSelectRowIndex(mObjDataList) >= 0)
        End If

        Return bolSuccess
    End Function

    ''' <summary>
    ''' バーコードファイルxlsFIXから情報を検索し検索一覧に追加します。
    ''' </summary>
    ''' <param name="strDefaultFilePath">対象のファイルパス(デフォルト) String</param>
    ''' <param name="objEncodeing">ファイルのエンコーディング Encoding</param>
    ''' <param name="intItemStart">バーコードの値が始まる文字位置 Integer</param>
    ''' <param name="intItemLength">バーコードの値が格納されている文字数 Integer</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function ReadBarcodeFileFix(ByRef strDefaultFilePath As String, ByRef objEncodeing As Encoding _
                                        , ByRef intItemStart As Integer, ByRef intItemLength As Integer) As Boolean

        Dim bolSuccess As Boolean

        ' A start of 0 or more and a length of at least 1 select readBarcodeFile's fixed-width
        ' branch. For example, start 3 and length 5 on "ABCDEFGHIJ" yield "DEFGH".
        If intItemStart < 0 Then
            Me.MessageExclamation("開始位置は0以上の値を指定してください。")
            Return False
        End If
        If intItemLength < 1 Then
            Me.MessageExclamation("文字長は1以上の値を指定してください。")
            Return False
        End If

        bolSuccess = Me.readBarcodeFile(strDefaultFilePath, objEncodeing, intItemStart, intItemLength)

        ' Same control-state update as after a CSV read.
        If mObjSearchWay IsNot Nothing Then
            For iIdx As Integer = 0 To mObjSearchWay.Length - 1
                If mObjSearchWay(iIdx) IsNot Nothing AndAlso _
                   mObjSearchWay(iIdx).Enabled AndAlso _
                   mDataCount > 0 Then

                    mObjSearchWay(iIdx).Enabled = False

                End If
            Next
        End If
        If mObjButtonUpdate IsNot Nothing AndAlso _
           Not mObjButtonUpdate.Enabled AndAlso _
           mDataCount > 0 Then

            mObjButtonUpdate.Enabled = True

        End If
        If mObjButtonDelete IsNot Nothing Then
            mObjButtonDelete.Enabled = (Me.getSelectRowIndex(mObjDataList) >= 0)
        End If

        Return bolSuccess

    End Function

    ''' <summary>
    ''' 待機文字の表示を更新します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub RefreshWaitText(ByRef isSearch As Boolean, ByRef isCount As Integer, ByRef isAlwaysShow As Boolean)

        ' The label is refreshed only on multiples of WAIT_DOEVENT_COUNT (25), or when forced.
        ' Counts 0, 25, 50… update it, and "*" in the template is replaced, giving "データ検索中 …
        ' 50件完了". DoEvents lets the label repaint; re-entry during that pump is blocked only by
        ' the controls SetWait disabled and by the close check in OnFormClosing.
        If isAlwaysShow OrElse isCount Mod WAIT_DOEVENT_COUNT = 0 Then
            If mLblWait IsNot Nothing OrElse mLblWait.Visible Then
                If isSearch Then
                    mLblWait.Text = WAIT_TEXT_SEARCH.Replace(WAIT_TEXT_COUNT, isCount.ToString())
                Else
                    mLblWait.Text = WAIT_TEXT_UPDATE.Replace(WAIT_TEXT_COUNT, isCount.ToString())
                End If
            End If
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' フォームの操作をロックします。
    ''' </summary>
    ''' <param name="isSearch">True=入力前のデータの読み込み中の場合</param>
    ''' <param name="isWait">True=待機する</param>
    ''' <remarks>
    ''' Components@cs
    ''' </remarks>
    Protected Sub SetWait(ByRef isSearch As Boolean, ByRef isWait As Boolean)

        ' The overlay is used for every search, but for an update only when the grid has more than
        ' 25 rows. Because InitializeListData and DeleteSelectRow keep at least 100 rows, an
        ' update normally shows it too. Callers must pass the same isSearch to the locking and
        ' unlocking calls so the overlay added is also removed.
        mIsControlWait = isWait
        Dim isDspWait As Boolean = Not (Not isSearch AndAlso (mObjDataList Is Nothing OrElse mObjDataList.RowCount <= WAIT_DOEVENT_COUNT))

        If isWait Then
            Dim ctl As Control = Nothing
            Dim clsType As Type = Nothing
            Dim piInfo As System.Reflection.PropertyInfo = Nothing

            ' Pending window messages are processed before the cursors change and the controls are
            ' disabled.
            Application.DoEvents()

            Application.UseWaitCursor = True
            Me.UseWaitCursor = True
            mObjDataList.UseWaitCursor = True
            mObjDataList.Cursor = Cursors.WaitCursor

            ' Each direct child of the form has its Enabled value saved under its Name and is then
            ' disabled; nested controls follow their disabled container. Controls sharing a name
            ' share one saved entry.
            mControlEnableds = New Hashtable()

            For Each ctl In Me.Controls
                mControlEnableds(ctl.Name) = ctl.Enabled
                ctl.Enabled = False
            Next

            If isDspWait Then
                clsType = GetType(DataGridView)
                ' DoubleBuffered is not public on DataGridView, so it is switched on through
                ' reflection while the overlay is shown and switched off again when the wait ends.
                piInfo = clsType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                piInfo.SetValue(mObjDataList, True, Nothing)

                ' The overlay label is created once and reused. Each time it is resized to cover
                ' the grid exactly, added to the grid's parent and shown while the grid is hidden.
                If mLblWait Is Nothing Then
                    mLblWait = New Label()
                    mLblWait.Name = "lblWait"
                    mLblWait.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular)
                    mLblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    mLblWait.BorderStyle = BorderStyle.FixedSingle
                    mLblWait.AutoSize = False
                End If
                mLblWait.Left = mObjDataList.Left
                mLblWait.Top = mObjDataList.Top
                mLblWait.Width = mObjDataList.Width
                mLblWait.Height = mObjDataList.Height
                mObjDataList.Parent.Controls.Add(mLblWait)
                mLblWait.PerformLayout()
                mLblWait.Text = String.Empty

                mLblWait.Visible = True
                mObjDataList.Visible = False
            End If

        End If

        If Not isWait Then

            ' Reverses the overlay: the label is hidden and detached, double buffering is turned
            ' off, and the grid is shown and refreshed so the rows added while it was hidden are
            ' painted.
            If isDspWait Then
                If mLblWait IsNot Nothing Then
                    mLblWait.Visible = False
                    If mLblWait.Parent IsNot Nothing Then
                        mLblWait.Parent.Controls.Remove(mLblWait)
                    End If
                End If

                Dim clsType As Type = GetType(DataGridView)
                Dim piInfo As System.Reflection.PropertyInfo = clsType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                piInfo.SetValue(mObjDataList, False, Nothing)

                mObjDataList.Visible = True
                mObjDataList.Refresh()
            End If

            ' Saved states are restored by name; any control without a saved Boolean, such as one
            ' added while waiting, is simply enabled.
            For Each ctl As Control In Me.Controls
                If mControlEnableds IsNot Nothing AndAlso TypeOf mControlEnableds(ctl.Name) Is Boolean Then
                    ctl.Enabled = CBool(mControlEnableds(ctl.Name))
                Else
                    ctl.Enabled = True
                End If
            Next
            If mControlEnableds IsNot Nothing Then
                mControlEnableds.Clear()
                mControlEnableds = Nothing
            End If

            ' The application-wide wait cursor is cleared as well, since it was set for the whole
            ' application, not only this form.
            Application.UseWaitCursor = False
            Me.UseWaitCursor = False
            mObjDataList.UseWaitCursor = False
            mObjDataList.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' 入力された内容を更新します。
    ''' </summary>
    ''' <param name="infInput">入力された値 DataUpdateSetTemp</param>
    ''' <returns>False=エラーあり</returns>
    ''' <remarks></remarks>
    Protected Function UpdateAction(ByRef infInput As DataUpdateSetTemp) As Boolean
        ' Runs the update as one transaction: begin, call UpdateData for each data row in grid
        ' order, stop at the first False, commit only if every row succeeded, and roll back
        ' otherwise. The form is unlocked on every return path.
        Dim bolSuccess As Boolean
        Dim iLineIdx As Integer

        SetWait(False, True)
        RefreshWaitText(False, 0, True)

        bolSuccess = gobjDB.DbBeginTrans()
        If Not bolSuccess Then
            Me.MessageError("登録準備中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        If bolSuccess Then

            For iLineIdx = 0 To mObjDataList.RowCount - 1

                If Me.HasRowData(mObjDataList, iLineIdx) Then

                    ' The progress counter is the 1-based grid row index, so padding rows skipped
                    ' in the loop still advance it.
                    bolSuccess = Me.UpdateData(infInput, CType(mObjDataList.Rows(iLineIdx).Tag, DataInfo))
                    RefreshWaitText(False, iLineIdx + 1, False)
                    If Not bolSuccess Then
                        Exit For
                    End If

                End If

            Next

        End If

        If bolSuccess Then

            With mObjDataList
                ' The final forced refresh shows RowCount, which includes blank padding rows, not
                ' just the number of updated records.
                RefreshWaitText(False, .RowCount, True)

                bolSuccess = gobjDB.DbCommitTrans()
                If Not bolSuccess Then
                    Me.MessageError("登録処理中にエラーが発生しました。" & gobjDB.エラー内容)
                End If
            End With

        End If

        ' Rollback runs after any failure, including when the transaction could not be begun or
        ' the commit itself failed.
        If Not bolSuccess Then
            gobjDB.DbRollbackTrans()
        End If

        SetWait(False, False)

        Return bolSuccess

    End Function

    ''' <summary>
    ''' データベース内を更新します。
    ''' </summary>
    ''' <param name="infInput">入力された値 DataUpdateSetTemp</param>
    ''' <param name="infTarget">対象の値 DataInfo</param>
    ''' <returns>False=エラーあり</returns>
    ''' <remarks></remarks>
    Protected Overridable Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean

        ' The base implementation reports failure, so UpdateAction stops at the first data row and
        ' rolls back unless a subclass overrides this.
        Return False

    End Function

    ''' <summary>
    ''' ログファイルに情報を追記します。
    ''' </summary>
    ''' <param name="strOutput">追加する文字列 String</param>
    ''' <returns>False=書き込みができない状態</returns>
    ''' <remarks></remarks>
    Protected Function WriteLog(ByRef strOutput As String) As Boolean

        ' Appends one line to the current run's log file, creating the "Log" folder and the file
        ' on first use. Any exception is swallowed and turned into a False return. Only a
        ' successful write sets mHasLog, which the reading paths use to tell the user to check the
        ' log.
        Dim fgIsSuccess As Boolean
        Dim fgAppendTitle As Boolean
        Dim dirObj As System.IO.DirectoryInfo
        Dim fileObj As System.IO.FileInfo
        Dim fieStream As System.IO.FileStream
        Dim strWriter As System.IO.StreamWriter

        fgIsSuccess = True

        '' 存在しない場合新たに追加

        If String.IsNullOrEmpty(mLogDirectry) Then
            ' The folder is resolved once per run, under the application's own directory.
            mLogDirectry = System.IO.Path.Combine(My.Application.Info.DirectoryPath, LOG_FILE_DIRECTRY)
        End If
        dirObj = New System.IO.DirectoryInfo(mLogDirectry)

        Try

            If Not dirObj.Exists Then
                dirObj.Create()
            End If

        Catch ex As Exception
            ' Ignore
            fgIsSuccess = False
        Finally
            dirObj = Nothing
        End Try

        '' 存在しない場合新たに追加


        fgAppendTitle = False
        ' The file name is fixed on the first write after ClearLogInfo, so all messages of one run
        ' share a file. It is the form-type prefix, the current time in LOG_FILE_NAME_TIME_FORMAT
        ' and ".log", for example 一括更新 followed by a yyyyMMdd_HHmmss stamp.
        If fgIsSuccess Then
            If String.IsNullOrEmpty(mLogFilePath) Then
                Dim strLogFileName As String

                If TypeOf Me Is frm給付情報更新ベース Then
                    strLogFileName = LOG_FILE_NAME_PROVISION
                Else
                    strLogFileName = LOG_FILE_NAME_COMMON
                End If
                mLogFilePath = System.IO.Path.Combine(mLogDirectry, strLogFileName & C日付.西暦変換(DateTime.Now, LOG_FILE_NAME_TIME_FORMAT) & LOG_FILE_EXTENSION)
            End If
            fileObj = New System.IO.FileInfo(mLogFilePath)

            fieStream = Nothing
            Try

                ' ファイルが存在しない場合、追記後にタイトルを追加する
                ' フォルダ作成に成功した場合のみ処理が行われる
                If Not fileObj.Exists Then
                    ' FileInfo.Create returns an open stream, which is disposed in Finally before
                    ' the StreamWriter below opens the same path. Creating the file here marks it
                    ' as new, so the title header is written once.
                    fieStream = fileObj.Create()
                    fgAppendTitle = True
                End If

            Catch ex As Exception
                ' Ignore
                fgIsSuccess = False
            Finally
                If fieStream IsNot Nothing Then
                    fieStream.Dispose()
                End If
                fieStream = Nothing
                fileObj = Nothing
            End Try
        End If

        If fgIsSuccess Then
            strWriter = Nothing
            Try
                ' The writer opens in append mode with UTF-8. A new file first gets the form's
                ' caption in brackets and a blank line.
                strWriter = New System.IO.StreamWriter(mLogFilePath, True, Encoding.UTF8)
                If fgAppendTitle Then
                    strWriter.WriteLine("[" & Me.Text & "]")
                    strWriter.WriteLine(String.Empty)
                End If
                strWriter.WriteLine(strOutput)
            Catch ex As Exception
                ' Ignore
                fgIsSuccess = False
            Finally
                If strWriter IsNot Nothing Then
                    strWriter.Close()
                    strWriter = Nothing
                End If
            End Try
        End If

        If fgIsSuccess Then
            mHasLog = True
        End If

        Return fgIsSuccess

    End Function

    ''' <summary>
    ''' 検索関連操作
    ''' </summary>
    ''' <param name="strSql"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function autoReadFromDataBase(ByRef strSql As String) As Boolean

        ' Runs the given query and turns its rows into list entries. Consecutive rows with the
        ' same 世帯コード form one household. A household is flushed when the code changes and once
        ' more after the loop. For example, codes 10, 10, 20 flush household 10 on the first row
        ' of 20, and household 20 after the loop.
        Dim bolSuccess As Boolean
        Dim bolExists As Boolean
        Dim objRecordset As Recordset

        Dim iLineIdx As Integer
        Dim intTargetParentFamilyCode As Long
        Dim bolIsEnable As Boolean
        Dim infValue As DataSearchTemp
        Dim arrTempPerson As ArrayList

        Dim lngCheckFamilyCode As Long

        ' The form is locked and the log reset before querying, so every problem found during this
        ' run goes to a fresh log file.
        SetWait(True, True)
        ClearLogInfo()

        RefreshWaitText(True, 0, True)

        objRecordset = Nothing
        bolSuccess = gobjDB.RsSelect(strSql, objRecordset, 3600)
        If Not bolSuccess Then
            Me.ShowErrorMessageDB("対象データ取得中にエラーが発生しました。", gobjDB.エラー内容)
            objRecordset = Nothing
        End If

        bolExists = False
        iLineIdx = 0
        ' Layout is suspended while rows are added and resumed in Finally, even if reading throws.
        mObjDataList.SuspendLayout()

        If bolSuccess Then
            Try

                bolExists = (objRecordset.EOF = False)

                ' Long.MinValue means no household is open yet, so the first row does not trigger
                ' a flush.
                intTargetParentFamilyCode = Long.MinValue
                infValue = Nothing
                arrTempPerson = Nothing
                bolIsEnable = True

                If bolExists Then

                    Do Until objRecordset.EOF

                        lngCheckFamilyCode = GetDBLong(objRecordset.Fields("世帯コード").Value)
                        If lngCheckFamilyCode <> intTargetParentFamilyCode Then

                            ' 新規世帯の場合、「世帯コード」を取得して以降のフィールドを取得

                            If intTargetParentFamilyCode <> Long.MinValue Then

                                ' すでに1件確定している場合、追加前チェックとデータの整理を行う
                                bolIsEnable = Me.searchDataUsableFamily(infValue, SearchWay.バーコード, True)

                                ' Auto mode passes isAutoSearch True, so rejections are logged
                                ' instead of shown. Person arrays are built only when person
                                ' columns were selected. Unlike searchData_GetData, this path does
                                ' not call SearchDataUserblePerson.
                                If bolIsEnable AndAlso Not IsUseAutoSearchSkipData Then

                                    bolIsEnable = Me.storePersonDataInVariable(arrTempPerson, True, infValue)
                                    arrTempPerson.Clear()
                                    arrTempPerson = Nothing

                                End If

                                If bolIsEnable Then

                                    ' searchDataShow writes at row mDataCount and the count then
                                    ' grows, so records are appended below any rows already in the
                                    ' list.
                                    Me.searchDataShow(mDataCount, infValue)
                                    mDataCount += 1

                                    iLineIdx += 1
                                    RefreshWaitText(True, iLineIdx, False)

                                End If

                            End If

                            intTargetParentFamilyCode = lngCheckFamilyCode

                            infValue = New DataSearchTemp()

                            Me.setDataToValue_Family(objRecordset, infValue)
                            ' Memo and person collection start only when the query included those
                            ' columns, matching getSqlFields.
                            If Not IsUseAutoSearchSkipData Then
                                Me.setDataToValue_Memo(objRecordset, infValue)
                                arrTempPerson = New ArrayList()
                            End If

                        End If

                        If Not IsUseAutoSearchSkipData Then
                            Me.storePersonDataInHashTable(objRecordset, arrTempPerson)
                        End If

                        objRecordset.MoveNext()
                    Loop


                    ' 最後にデータがある場合、追加前チェックとデータの整理を行う
                    bolIsEnable = Me.searchDataUsableFamily(infValue, SearchWay.バーコード, True)

                    ' The final household is flushed the same way; bolExists guarantees at least
                    ' one row was read, so infValue is set here.
                    If bolIsEnable AndAlso Not IsUseAutoSearchSkipData Then

                        bolIsEnable = Me.storePersonDataInVariable(arrTempPerson, True, infValue)
                        arrTempPerson.Clear()
                        arrTempPerson = Nothing

                    End If

                    If bolIsEnable Then

                        Me.searchDataShow(mDataCount, infValue)
                        mDataCount += 1

                        iLineIdx += 1
                        RefreshWaitText(True, iLineIdx, True)

                    End If
                End If

            Catch ex As System.Exception

                ' The exception text is shown, and any households already added stay in the list.
                Me.MessageError("対象データ取得中にエラーが発生しました" & vbCrLf & "(" & ex.Message & ")")

                bolSuccess = False
            Finally
                If objRecordset IsNot Nothing Then
                    objRecordset.Close()
                    objRecordset = Nothing
                End If
                mObjDataList.ResumeLayout()
            End Try
        End If


        ' Results are reported only after unlocking. A written log gives a warning, an empty
        ' result gives an information message, and rows without any log entry give a success
        ' message.
        SetWait(True, False)

        If bolSuccess AndAlso mHasLog Then
            Me.MessageExclamation("対象データ取得・検索中に、一部にエラーが発生しています。" & vbCrLf & _
                                  "ログファイルを確認してください。" _
                                 , "データ自動取得")
        End If

        If bolSuccess AndAlso Not bolExists Then
            Me.MessageInformation("対象になる情報がありません。", "データ自動取得")
        End If

        If bolSuccess AndAlso bolExists AndAlso Not mHasLog Then
            Me.MessageInformation("対象の情報を取得しました。", "データ自動取得")
        End If
        If mObjButtonUpdate IsNot Nothing AndAlso _
           Not mObjButtonUpdate.Enabled AndAlso _
           mDataCount > 0 Then

            mObjButtonUpdate.Enabled = True

        End If
        If mObjButtonDelete IsNot Nothing Then
            If bolSuccess Then
                mObjButtonDelete.Enabled = (Me.getSelectRowIndex(mObjDataList) >= 0)
            End If
        End If

        Return bolSuccess

    End Function
    ''' <summary>
    ''' Scans every data row for an exact barcode match; searchData_CheckInputKey uses it to reject
    ''' keys already in the list.
    ''' </summary>
    Private Function checkBarcode(ByRef dgvList As DataGridView, ByVal strBarcode As String) As Boolean

        For iIdx As Integer = 0 To dgvList.RowCount - 1
            If Not Me.HasRowData(dgvList, iIdx) Then Continue For

            If DirectCast(dgvList.Rows(iIdx).Tag, DataInfo).バーコードS.Equals(strBarcode) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Same scan, matching against each row's representative 代表者個人番号L.
    ''' </summary>
    Private Function checkPersonNumber(ByRef dgvList As DataGridView, ByVal lngPersonNumber As Long) As Boolean

        For iIdx As Integer = 0 To dgvList.RowCount - 1
            If Not Me.HasRowData(dgvList, iIdx) Then Continue For

            If DirectCast(dgvList.Rows(iIdx).Tag, DataInfo).代表者個人番号L = lngPersonNumber Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 検索一覧(DGV)での選択行インデックスを取得します。
    ''' </summary>
    ''' <param name="dgvList">対象の一覧(DGV) DataGridView</param>
    ''' <returns>-1=選択なし</returns>
    ''' <remarks></remarks>
    Private Function getSelectRowIndex(ByRef dgvList As DataGridView) As Integer
        ' Only the first selected row is considered, and a selected padding row is reported as no
        ' selection (-1).
        If dgvList.SelectedRows.Count > 0 Then
            Dim intIndex As Integer

            intIndex = dgvList.SelectedRows(0).Index
            If Me.HasRowData(dgvList, intIndex) Then
                Return intIndex
            End If
        End If
        Return -1
    End Function

    ''' <summary>
    ''' 検索操作：フィールド指定SQL
    ''' </summary>
    ''' <param name="isSkipData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSqlFields(ByRef isSkipData As Boolean) As String
        Dim strSQL As String

        ' The aliases chosen here are the names that setDataToValue_Family and
        ' storePersonDataInHashTable read back; for example d.[バーコード] is read as 給付情報バーコード. The
        ' server time column lets mServerNow follow the database clock rather than the client's.
        strSQL = "SELECT d.[バーコード]AS[給付情報バーコード],d.[国籍区分],d.[状態フラグ],d.[世帯コード],d.[支給番号],d.[代表者番号]"
        strSQL += ",d.[受付日],d.[審査日],d.[口座情報登録日],d.[給付方法],d.[振込み日],d.[振込み結果],d.[審査結果]"
        strSQL += ",b.[支給方法区分],b.[金融機関区分],b.[口座番号],b.[口座名義人カナ]"
        strSQL += "," & SQL_SERVER_DATE & "AS[サーバー日時]"
        ' Person and memo columns use the p, m and v1 aliases, so they must be included exactly
        ' when getSqlJoinTable adds those joins, under the same isSkipData flag.
        If Not isSkipData Then
            strSQL += "," & getSqlPersonFields()
            strSQL += ",m.[メモ]"
        End If

        Return strSQL
    End Function

    ''' <summary>
    ''' 検索操作：結合条件指示SQL
    ''' </summary>
    ''' <param name="isNeedBankInfo"></param>
    ''' <param name="isSkipData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSqlJoinTable(ByRef isNeedBankInfo As Boolean, ByRef isSkipData As Boolean) As String
        Dim strSQL As String
        Dim strCommand As String

        strCommand = Nothing
        ' INNER JOIN keeps only households with transfer info, while LEFT OUTER JOIN keeps every
        ' household and leaves the b columns NULL.
        If isNeedBankInfo Then
            strCommand = " INNER JOIN "
        Else
            strCommand = " LEFT OUTER JOIN "
        End If
        strSQL = strCommand & "(SELECT * FROM " & TableAccept("振込情報") & " WHERE [削除フラグ]='0' OR [削除フラグ]IS NULL) b" _
               & " ON d.[世帯コード]=b.[世帯コード] AND d.[種別コード]=b.[種別コード]"
        If Not isSkipData Then
            ' v1 turns the person's 性別 code into its 翻訳１ text, which getSqlPersonFields selects as
            ' 性別S.
            strSQL += " LEFT OUTER JOIN " & TableRecipient("個人情報") & " p ON p.[世帯コード]=d.[世帯コード]" _
                   & " LEFT OUTER JOIN " & TableMemo("メモ情報") & " m ON d.[世帯コード]=m.[世帯コード] AND d.[種別コード]=m.[種別コード]" _
                   & " LEFT OUTER JOIN " & TableAccept("v項目名_性別") & " v1 ON p.[性別]=v1.[キー１]"
        End If

        Return strSQL
    End Function

    ''' <summary>
    ''' 検索操作：個人情報セレクトSQL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSqlPersonFields() As String
        Dim strSQL As String

        strSQL = Nothing
        ' Mode 1 selects the child-care amount and decline flag, and every other mode selects the
        ' fixed-amount ones. The aliases match the keys storePersonDataInHashTable copies for
        ' gSystemMode 0 and 1.
        Select Case gSystemMode
            Case 1
                strSQL = SQL_PAY_CHILD & "AS[子育て給付額V],p.[子育て給付辞退フラグ]"
            Case Else
                strSQL = SQL_PAY_FIXED & "AS[定額給付額V],p.[定額給付辞退フラグ]"
        End Select

        ' The birth date is converted to a date on the SQL side and exposed as 生年月日D.
        strSQL += "," & gobjDBRelate.GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]"
        strSQL += ",p.[個人番号],p.[漢字氏名],p.[カナ氏名],p.[現住所１],p.[現住所２],p.[ＤＶフラグ],v1.[翻訳１]AS[性別S]"
        strSQL += ",p.[通称名漢字],p.[通称名カナ],p.[英字氏名],p.[氏名利用区分],p.[住民区分]"
        strSQL += ",p.[その他申請]"

        Return strSQL
    End Function

    ''' <summary>
    ''' 検索操作：バーコードファイルの読み込み・パスの検索
    ''' </summary>
    ''' <param name="strDefaultFilePath">対象のファイルパス(デフォルト) String</param>
    ''' <param name="objEncodeing">ファイルのエンコーディング Encoding</param>
    ''' <param name="intItemIndex">バーコードの値が格納されている配列番号 Integer</param>
    ''' <param name="intItemLength"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function readBarcodeFile(ByRef strDefaultFilePath As String, ByRef objEncodeing As Encoding, ByRef intItemIndex As Integer, ByRef intItemLength As Integer) As Boolean
        Dim strDefaultFolder As String
        Dim ofd As Cファイルダイアログ
        Dim strSelectFilePath As String
        Dim strValues() As String

        Dim bolSuccess As Boolean
        Dim strCount As Integer
        Dim strSearchValues() As String
        Dim strSearchValueCount As Integer
        Dim iSearchCount As Integer

        Dim strExc As String

        ' Reads barcodes from a user-chosen text file and searches them in batches of
        ' SEARCH_ACTION_STEP. Lines are cut either by fixed width (intItemLength > 0) or by comma
        ' index. All lookups run in auto mode, so problems go to the log instead of dialogs.
        If objEncodeing Is Nothing Then
            Me.MessageExclamation("エンコーディングが指定されていません。")
            Return False
        End If

        strDefaultFolder = String.Empty
        ' The dialog starts in the folder of the given default path, otherwise in the last folder
        ' chosen. That folder is a Shared field, so it is shared by every form instance in the
        ' process.
        If Not String.IsNullOrEmpty(strDefaultFilePath) Then
            strDefaultFolder = System.IO.Path.GetDirectoryName(strDefaultFilePath)
        ElseIf Not String.IsNullOrEmpty(DefaultBarcodeFileDirectory) Then
            strDefaultFolder = DefaultBarcodeFileDirectory
        End If

        strSelectFilePath = String.Empty
        ofd = New Cファイルダイアログ
        ' An error is shown only when the dialog reports error text; a plain cancel returns below
        ' without a message.
        If Not ofd.ファイル選択(strDefaultFolder, strSelectFilePath) AndAlso Not String.IsNullOrEmpty(ofd.strエラー情報) Then
            Me.MessageError("ファイル選択時にエラーが発生しました" & vbCrLf & "(" & ofd.strエラー情報 & ")")
        End If
        ofd = Nothing

        ' Without an existing file, nothing is locked or searched and the method returns False.
        If String.IsNullOrEmpty(strSelectFilePath) OrElse Not System.IO.File.Exists(strSelectFilePath) Then
            Return False
        End If

        If mObjSearchWay IsNot Nothing Then
            ' File contents are always searched as barcodes, so the barcode radio is selected to
            ' keep the key label consistent.
            mObjSearchWay(0).Checked = True
        End If

        DefaultBarcodeFileDirectory = System.IO.Path.GetDirectoryName(strSelectFilePath)

        SetWait(True, True)
        ClearLogInfo()

        bolSuccess = True
        strCount = 0

        ' Values are buffered up to 200 and each full buffer is searched in one call; the
        ' remainder is searched after the loop. For example, 450 values are searched as 200, 200
        ' and 50.
        ReDim strSearchValues(SEARCH_ACTION_STEP - 1)
        strSearchValueCount = 0

        RefreshWaitText(True, strCount, True)

        Dim objStream As System.IO.StreamReader = Nothing
        Try

            objStream = New System.IO.StreamReader(strSelectFilePath, objEncodeing)
            Dim isLine As String = objStream.ReadLine()
            Do Until (isLine Is Nothing)

                Dim strValue As String = Nothing

                If Not String.IsNullOrEmpty(isLine) Then

                    ' Fixed-width mode clips at the end of the line. With start 3 and length 5,
                    ' the line "ABCDEF" gives Substring(3) = "DEF", and a line of 3 characters or
                    ' fewer yields nothing.
                    If intItemLength > 0 Then

                        If intItemIndex + intItemLength <= isLine.Length Then
                            strValue = isLine.Substring(intItemIndex, intItemLength).Trim()
                        ElseIf intItemIndex < isLine.Length Then
                            strValue = isLine.Substring(intItemIndex).Trim()
                        End If

                    Else

                        ' CSV mode is a plain comma split with no quote handling, and a line with
                        ' too few fields yields nothing.
                        strValues = isLine.Split(CChar(","))
                        If intItemIndex < strValues.Length Then
                            strValue = strValues(intItemIndex).Trim()
                        End If

                    End If

                    ' Only lines that contain visible text but produced no value are logged; empty
                    ' or whitespace-only lines are skipped silently.
                    If String.IsNullOrEmpty(strValue) AndAlso Not String.IsNullOrEmpty(isLine.Trim()) Then
                        ' Log:バーコードの値を取得できていません
                        strExc = "バーコードの値を取得できていません。"
                        Me.WriteLog(strExc)
                    End If

                End If

                If Not String.IsNullOrEmpty(strValue) Then
                    strSearchValues(strSearchValueCount) = strValue
                    strSearchValueCount += 1
                End If

                ' A full buffer is searched at once. strValue is reset and passed only because the
                ' single-key argument is required; searchData ignores it when an array is given.
                If strSearchValueCount >= strSearchValues.Length Then

                    strValue = Nothing
                    iSearchCount = Me.searchData(SearchWay.バーコード, strSearchValues, strSearchValueCount, strValue, True, IsUseAutoSearchSkipData)
                    If iSearchCount > 0 Then
                        strCount += iSearchCount
                    End If
                    strSearchValueCount = 0
                    RefreshWaitText(True, strCount, True)

                End If

                isLine = objStream.ReadLine()
            Loop

            If strSearchValueCount > 0 Then
                ' The buffer is trimmed to the remaining count so the final batch carries no stale
                ' values from an earlier batch.
                ReDim Preserve strSearchValues(strSearchValueCount - 1)

                Dim strValue As String = Nothing
                iSearchCount = Me.searchData(SearchWay.バーコード, strSearchValues, strSearchValueCount, strValue, True, IsUseAutoSearchSkipData)
                If iSearchCount > 0 Then
                    strCount += iSearchCount
                End If
                RefreshWaitText(True, strCount, True)
            End If

        Catch ex As Exception
            ' A read error stops the loop, but rows already added from earlier batches stay in the
            ' list.
            Me.MessageError("ファイル読み込み中にエラーが発生しました" & vbCrLf & "(" & ex.Message & ")")
            bolSuccess = False
        Finally
            If objStream IsNot Nothing Then
                objStream.Close()
                objStream = Nothing
            End If
        End Try

        SetWait(True, False)

        If bolSuccess AndAlso mHasLog Then
            Me.MessageExclamation("バーコード情報取得・検索中に、一部にエラーが発生しています。" & vbCrLf & _
                                  "ログファイルを確認してください。" _
                                 , "バーコード情報取得")
        End If

        If mObjButtonUpdate IsNot Nothing AndAlso _
           Not mObjButtonUpdate.Enabled AndAlso _
           mDataCount > 0 Then

            mObjButtonUpdate.Enabled = True

        End If
        If mObjButtonDelete IsNot Nothing Then
            If bolSuccess Then
                mObjButtonDelete.Enabled = (Me.getSelectRowIndex(mObjDataList) >= 0)
            End If
        End If

        Return bolSuccess
    End Function

    ''' <summary>
    ''' 検索操作：任意の条件でデータベース検索
    ''' </summary>
    ''' <param name="intSearchWay">検索方法</param>
    ''' <param name="strInputKeys">探す対象の配列</param>
    ''' <param name="intInputKeysCount"></param>
    ''' <param name="strInputKey"></param>
    ''' <param name="isAutoSearch"></param>
    ''' <param name="isSkipData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData(ByRef intSearchWay As SearchWay, ByRef strInputKeys As String(), ByVal intInputKeysCount As Integer, ByRef strInputKey As String, ByRef isAutoSearch As Boolean, ByRef isSkipData As Boolean) As Integer
        ' Validates the keys, removes duplicates within the batch, fetches all matches with one
        ' query and appends them to the grid. It returns the number of rows added, 0 when no key
        ' survives validation, or Integer.MinValue when the key array is empty or the fetch fails.
        Dim objSearchKeys As ArrayList
        Dim iInputKeysIdx As Integer
        Dim objKeyValue As Object
        Dim bolExists As Boolean
        Dim iIdx As Integer
        Dim strMessage As String
        Dim objInfoTemp As ArrayList
        Dim iCount As Integer
        Dim iInfoIdx As Integer

        If strInputKeys IsNot Nothing Then
            ' The count is clamped to the array length; for example a count of 200 with a
            ' 50-element array uses 50.
            If strInputKeys.Length < intInputKeysCount Then
                intInputKeysCount = strInputKeys.Length
            End If
            If intInputKeysCount < 1 Then
                strMessage = System.Enum.GetName(GetType(SearchWay), intSearchWay) & "を指定してください。"
                If isAutoSearch Then
                    WriteLog(strMessage)
                Else
                    MessageExclamation(strMessage)
                End If
                Return Integer.MinValue
            End If
        End If

        objSearchKeys = New ArrayList()

        If strInputKeys IsNot Nothing Then
            '複数入力の対応時

            For iInputKeysIdx = 0 To intInputKeysCount - 1
                objKeyValue = searchData_CheckInputKey(intSearchWay, strInputKeys(iInputKeysIdx), isAutoSearch)

                If objKeyValue IsNot Nothing Then

                    ' Duplicate check against keys already accepted in this batch: numbers are
                    ' compared as Long, barcodes as exact strings. A repeated key is reported once
                    ' per repeat and skipped.
                    bolExists = False
                    For iIdx = 0 To objSearchKeys.Count - 1
                        Select Case intSearchWay
                            Case SearchWay.宛名番号
                                bolExists = (DirectCast(objSearchKeys(iIdx), Long) = CLng(objKeyValue))
                            Case Else
                                bolExists = (DirectCast(objSearchKeys(iIdx), String) = DirectCast(objKeyValue, String))
                        End Select
                        If bolExists Then Exit For
                    Next

                    If bolExists Then
                        ' Log:すでにある情報
                        strMessage = "重複する" & System.Enum.GetName(GetType(SearchWay), intSearchWay) & "が指定されています。"
                        If isAutoSearch Then
                            WriteLog(strMessage & "(" & strInputKeys(iInputKeysIdx) & ")")
                        Else
                            MessageExclamation(strMessage)
                        End If
                    End If
                    If Not bolExists Then
                        objSearchKeys.Add(objKeyValue)
                    End If
                End If

            Next
        Else
            '1つ検索の場合対応

            objKeyValue = searchData_CheckInputKey(intSearchWay, strInputKey, isAutoSearch)

            ' In single-key mode a rejected key returns 0, not Integer.MinValue, so DoSearch
            ' treats it as "nothing added" after the reason was already shown.
            If objKeyValue Is Nothing Then
                Return 0
            End If

            objSearchKeys.Add(objKeyValue)

        End If

        ' With keys present the result starts at Integer.MinValue, so a Nothing result from
        ' searchData_GetData is reported as a failure; an empty result list yields 0.
        iCount = 0
        If objSearchKeys.Count > 0 Then
            iCount = Integer.MinValue

            objInfoTemp = searchData_GetData(intSearchWay, objSearchKeys, isAutoSearch, isSkipData)
            If objInfoTemp IsNot Nothing Then

                iCount = objInfoTemp.Count
                For iInfoIdx = 0 To iCount - 1
                    ' Each household is appended at row mDataCount, which then grows by one.
                    searchDataShow(mDataCount, CType(objInfoTemp(iInfoIdx), DataSearchTemp))
                    mDataCount += 1
                Next
                objInfoTemp.Clear()
                objInfoTemp = Nothing
            End If
        End If
        objSearchKeys.Clear()
        objSearchKeys = Nothing

        Return iCount

    End Function

    ''' <summary>
    ''' 検索操作：検索キー値 確認
    ''' </summary>
    ''' <param name="intSearchWay">検索方法</param>
    ''' <param name="strInputKey"></param>
    ''' <param name="isAutoSearch"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData_CheckInputKey(ByRef intSearchWay As SearchWay, ByRef strInputKey As String, ByRef isAutoSearch As Boolean) As Object
        ' Returns the key boxed as Long for 宛名番号 or String otherwise, or Nothing when it is empty,
        ' not numeric, or already in the list. In auto mode the reason goes to the log with the
        ' raw key; otherwise it is shown in a dialog.
        Dim strHeader As String
        Dim strKey As String
        Dim lngKeyNumber As Long
        Dim bolSuceess As Boolean
        Dim strMessage As String

        strHeader = System.Enum.GetName(GetType(SearchWay), intSearchWay)
        If String.IsNullOrEmpty(strInputKey) Then
            ' Log:入力KeyがNull
            If isAutoSearch Then
                WriteLog(strHeader & "が指定されていません。")
            Else
                MessageExclamation(strHeader & "を入力してください。")
            End If
            Return Nothing
        End If

        strKey = Nothing
        lngKeyNumber = Long.MinValue

        Select Case intSearchWay

            Case SearchWay.宛名番号

                ' Long.MinValue is the parse-failure marker, so a key that parses to exactly
                ' Long.MinValue is rejected as non-numeric too.
                If Not Long.TryParse(strInputKey, lngKeyNumber) Then
                    lngKeyNumber = Long.MinValue
                End If
                If lngKeyNumber = Long.MinValue Then
                    ' Log:数値ではない
                    If isAutoSearch Then
                        WriteLog(strHeader & "には数値を指定してください。(" & strInputKey & ")")
                    Else
                        MessageExclamation(strHeader & "には数値を入力してください。")
                    End If
                    Return Nothing
                End If

            Case Else

                strKey = strInputKey

        End Select

        ' Keys already loaded are rejected: 宛名番号 against each row's representative number,
        ' barcodes by exact match.
        bolSuceess = False
        Select Case intSearchWay
            Case SearchWay.宛名番号
                bolSuceess = checkPersonNumber(mObjDataList, lngKeyNumber)
            Case Else
                bolSuceess = checkBarcode(mObjDataList, strKey)
        End Select
        If bolSuceess Then
            ' Log:登録済みのバーコードである
            strMessage = "読込済みの" & strHeader & "です。"
            If isAutoSearch Then
                WriteLog(strMessage & "(" & strInputKey & ")")
            Else
                MessageExclamation(strMessage)
            End If
            Return Nothing
        End If


        Select Case intSearchWay
            Case SearchWay.宛名番号
                Return lngKeyNumber
            Case Else
                Return strKey
        End Select

    End Function

    ''' <summary>
    ''' 検索操作：データ取得
    ''' </summary>
    ''' <param name="intSearchWay">検索方法</param>
    ''' <param name="objSearchKeys"></param>
    ''' <param name="isAutoSearch"></param>
    ''' <param name="isSkipData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData_GetData(ByRef intSearchWay As SearchWay, ByRef objSearchKeys As ArrayList, ByRef isAutoSearch As Boolean, ByRef isSkipData As Boolean) As ArrayList
        ' Keys are copied into a typed array for the chosen method; the other array stays Nothing,
        ' so searchData_GetDataSql adds only one key condition.
        Dim strBarcodes As String() = Nothing
        Dim lngPersonNumbers As Long() = Nothing
        Dim iIdx As Integer
        Dim strSQL As String
        Dim objRecordset As Recordset
        Dim bolSuccess As Boolean
        Dim objResults As ArrayList
        Dim strExc As String

        Dim intTargetParentFamilyCode As Long
        Dim bolIsEnable As Boolean
        Dim infValue As DataSearchTemp
        Dim arrTempPerson As ArrayList
        Dim lngCheckFamilyCode As Long

        Select Case intSearchWay

            Case SearchWay.宛名番号
                ReDim lngPersonNumbers(objSearchKeys.Count - 1)
                For iIdx = 0 To lngPersonNumbers.Length - 1
                    lngPersonNumbers(iIdx) = CLng(objSearchKeys(iIdx))
                Next
            Case Else

                ReDim strBarcodes(objSearchKeys.Count - 1)
                For iIdx = 0 To strBarcodes.Length - 1
                    strBarcodes(iIdx) = CStr(objSearchKeys(iIdx))
                Next

        End Select

        ' For more than SEARCH_ENUMERATE_MAX keys the SQL uses a BETWEEN range and can return
        ' records that were not asked for. The loop below drops those by checking each row against
        ' the key array.
        strSQL = searchData_GetDataSql(strBarcodes, lngPersonNumbers, isSkipData)

        objRecordset = Nothing
        bolSuccess = gobjDB.RsSelect(strSQL, objRecordset)
        If Not bolSuccess Then

            ' Log:データベース内検索失敗
            strExc = "対象データ検索中にエラーが発生しました。" & gobjDB.エラー内容
            If isAutoSearch Then
                WriteLog(strExc & "(" & searchData_KeyArrayJoin(intSearchWay, objSearchKeys) & ")")
            Else
                MessageError(strExc)
            End If

            objRecordset = Nothing
            Return Nothing
        End If

        objResults = New ArrayList()

        Try

            '入力キー自体を元にテーブル検索した結果なので、必ずデータが存在するはず。

            bolSuccess = (objRecordset.EOF = False)
            ' An empty result is reported (logged in auto mode, otherwise shown) and leaves an
            ' empty list, so the caller counts 0 added rather than a failure.
            If Not bolSuccess Then
                ' Log:対象データがありません。
                strExc = "該当する給付情報がありません。"
                If isAutoSearch Then
                    WriteLog(strExc & "(" & searchData_KeyArrayJoin(intSearchWay, objSearchKeys) & ")")
                Else
                    MessageError(strExc)
                End If
            End If

            intTargetParentFamilyCode = Long.MinValue
            infValue = Nothing
            arrTempPerson = Nothing
            bolIsEnable = True

            If bolSuccess Then
                Do Until objRecordset.EOF

                    'バーコードまたは個人番号の入力数が指定数を超えており「IN()」による検索ができない場合にキーの検証を行う

                    bolIsEnable = False
                    ' With 50 or fewer keys the exact =/IN condition already limits the rows, so
                    ' every row is accepted. Above 50, a row is kept only if its 代表者番号 or barcode
                    ' is among the keys. For example, keys A1 and A5 can pull in A3 through
                    ' BETWEEN, and A3 is dropped here.
                    Select Case intSearchWay
                        Case SearchWay.宛名番号
                            If lngPersonNumbers.Length > SEARCH_ENUMERATE_MAX Then

                                bolIsEnable = (Array.IndexOf(lngPersonNumbers, Me.GetDBLong(objRecordset.Fields("代表者番号").Value)) >= 0)

                            Else
                                ' 検索するキーが上限に達していない場合、キーの検証を行わない
                                bolIsEnable = True
                            End If

                        Case Else

                            If strBarcodes.Length > SEARCH_ENUMERATE_MAX Then

                                bolIsEnable = (Array.IndexOf(strBarcodes, Me.GetDBString(objRecordset.Fields("給付情報バーコード").Value)) >= 0)

                            Else
                                ' 検索するキーが上限に達していない場合、キーの検証を行わない
                                bolIsEnable = True
                            End If

                    End Select

                    If bolIsEnable Then

                        lngCheckFamilyCode = GetDBLong(objRecordset.Fields("世帯コード").Value)
                        ' Consecutive rows with the same 世帯コード form one household. Rows dropped by
                        ' the key check never open or extend a household.
                        If lngCheckFamilyCode <> intTargetParentFamilyCode Then

                            ' 新規世帯の場合、「世帯コード」を取得して以降のフィールドを取得

                            If intTargetParentFamilyCode <> Long.MinValue Then

                                ' すでに1件確定している場合、追加前チェックとデータの整理を行う
                                bolIsEnable = Me.searchDataUsableFamily(infValue, intSearchWay, isAutoSearch)

                                ' Households pass three checks in order: the family-level
                                ' ValidateLoadState rules, building the person arrays, and the
                                ' per-person online check; any failure drops the household.
                                If bolIsEnable AndAlso Not isSkipData Then

                                    bolIsEnable = Me.storePersonDataInVariable(arrTempPerson, isAutoSearch, infValue)

                                    If bolIsEnable Then
                                        bolIsEnable = SearchDataUserblePerson(intSearchWay, isAutoSearch, infValue)
                                    End If

                                    arrTempPerson.Clear()
                                    arrTempPerson = Nothing

                                End If

                                If bolIsEnable Then
                                    objResults.Add(infValue)
                                End If

                            End If

                            ' A new household starts from this row's family fields; person rows
                            ' are then gathered into arrPersonTemp until the code changes.
                            intTargetParentFamilyCode = lngCheckFamilyCode

                            infValue = New DataSearchTemp()

                            Me.setDataToValue_Family(objRecordset, infValue)
                            If Not isSkipData Then
                                Me.setDataToValue_Memo(objRecordset, infValue)
                                arrTempPerson = New ArrayList()
                            End If

                        End If

                        If Not isSkipData Then
                            Me.storePersonDataInHashTable(objRecordset, arrTempPerson)
                        End If

                    End If

                    objRecordset.MoveNext()

                Loop

                ' 最後にデータがある場合、追加前チェックとデータの整理を行う
                bolIsEnable = infValue IsNot Nothing AndAlso Me.searchDataUsableFamily(infValue, intSearchWay, isAutoSearch)

                ' The final flush is guarded by infValue IsNot Nothing, because when every row was
                ' filtered out no household was ever opened.
                If bolIsEnable AndAlso Not isSkipData Then

                    bolIsEnable = Me.storePersonDataInVariable(arrTempPerson, isAutoSearch, infValue)

                    If bolIsEnable Then
                        bolIsEnable = SearchDataUserblePerson(intSearchWay, isAutoSearch, infValue)
                    End If

                    arrTempPerson.Clear()
                    arrTempPerson = Nothing

                End If

                If bolIsEnable Then
                    objResults.Add(infValue)
                End If

            End If

        Catch ex As System.Exception

            ' On an exception, partial results are discarded and Nothing is returned, which
            ' searchData reports as Integer.MinValue.
            strExc = "対象データ取得中にエラーが発生しました。" & ex.Message
            If isAutoSearch Then
                WriteLog(strExc & "(" & searchData_KeyArrayJoin(intSearchWay, objSearchKeys) & ")")
            Else
                MessageError(strExc)
            End If
            objResults.Clear()
            objResults = Nothing

        Finally
            If objRecordset IsNot Nothing Then
                objRecordset.Close()
                objRecordset = Nothing
            End If
        End Try

        Return objResults

    End Function

    ''' <summary>
    ''' 検索操作：「IN」による検索SQL分
    ''' </summary>
    ''' <param name="strBarcodes">対象のバーコード文字列一覧 String()</param>
    ''' <param name="lngPersonNumbers">対象の宛名番号一覧 Long()</param>
    ''' <param name="isSkipData">自動取得の有無 Boolean</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData_GetDataSql(ByRef strBarcodes As String(), ByRef lngPersonNumbers As Long(), ByRef isSkipData As Boolean) As String
        ' Builds the key search: the common columns and joins, the form's status condition, the
        ' person filter, then the key condition. One key uses =, 2 to 50 keys use IN(...), and
        ' more keys use BETWEEN the smallest and largest value.
        Dim strQuestion As String
        Dim strSQL As String
        Dim iIdx As Integer

        strSQL = getSqlFields(isSkipData)
        strSQL += " FROM " & TableAccept("定額給付情報") & " d" & getSqlJoinTable(False, isSkipData)
        strSQL += " WHERE d.[種別コード]=" & gSystemMode.ToString()
        ' An empty string from the overridable state hook adds no status condition at all.
        strQuestion = searchdata_GetDataSql_ChooseState()
        If Not String.IsNullOrEmpty(strQuestion) Then
            strSQL += " AND (" & strQuestion & ")"
        End If
        If Not isSkipData Then
            strSQL += " AND " & GetSqlWhereFamilyPerson(Long.MinValue, "p.")
        End If

        If strBarcodes IsNot Nothing Then

            Dim iBarcodeCount As Integer = strBarcodes.Length

            If iBarcodeCount > 0 Then

                If iBarcodeCount = 1 Then

                    ' Single quotes are doubled so a barcode containing ' stays inside the SQL
                    ' string literal.
                    strSQL += " AND d.[バーコード]='" & strBarcodes(0).Replace("'", "''") & "'"

                ElseIf iBarcodeCount <= SEARCH_ENUMERATE_MAX Then

                    ' Quotes are doubled in place for the IN list and then undoubled, so the array
                    ' again holds the raw barcodes afterwards.
                    For iIdx = 0 To strBarcodes.Length - 1
                        strBarcodes(iIdx) = strBarcodes(iIdx).Replace("'", "''")
                    Next
                    strSQL += " AND d.[バーコード]IN('" & String.Join("','", strBarcodes) & "')"
                    For iIdx = 0 To strBarcodes.Length - 1
                        strBarcodes(iIdx) = strBarcodes(iIdx).Replace("''", "'")
                    Next

                Else

                    ' Sorting is in place on the array the caller passed; only its first and last
                    ' elements bound the range, and searchData_GetData then filters the extra rows
                    ' with Array.IndexOf.
                    Array.Sort(strBarcodes)
                    strSQL += " AND(d.[バーコード] BETWEEN '" & strBarcodes(0).Replace("'", "''") & "' AND '" & strBarcodes(strBarcodes.Length - 1).Replace("'", "''") & "')"

                End If

            End If

        End If

        If lngPersonNumbers IsNot Nothing Then

            Dim iPersonCount As Integer = lngPersonNumbers.Length

            If iPersonCount > 0 Then

                If iPersonCount = 1 Then

                    ' Numbers are written without quotes, following the same =, IN and BETWEEN
                    ' thresholds as barcodes.
                    strSQL += " AND d.[代表者番号]=" & lngPersonNumbers(0).ToString()

                ElseIf iPersonCount <= SEARCH_ENUMERATE_MAX Then

                    Dim arrStrs(lngPersonNumbers.Length - 1) As String
                    For iIdx = 0 To lngPersonNumbers.Length - 1
                        arrStrs(iIdx) = lngPersonNumbers(iIdx).ToString()
                    Next
                    strSQL += " AND d.[代表者番号]IN(" & String.Join(",", arrStrs) & ")"
                    arrStrs = Nothing

                Else

                    Array.Sort(lngPersonNumbers)
                    strSQL += " AND(d.[代表者番号] BETWEEN " & lngPersonNumbers(0).ToString() & " AND " & lngPersonNumbers(lngPersonNumbers.Length - 1).ToString() & ")"

                End If

            End If

        End If

        ' Ordering by barcode and then by GetSqlOrderFamilyPerson keeps each household's rows
        ' adjacent for the grouping loop.
        strSQL += " ORDER BY d.[バーコード]ASC"

        If Not isSkipData Then
            strSQL += "," & GetSqlOrderFamilyPerson("p.")
        End If

        Return strSQL & ";"

    End Function

    ''' <summary>
    ''' 検索操作：検索語RequestめのSQLの一部を作成 ・フォームで指定された場所で変更するとき
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function searchdata_GetDataSql_ChooseState() As String
        ' Returns the status condition for key searches. frm未発送一括更新 and frm不支給一括更新 get fixed
        ' ranges, and the latter also requires 給付額計 = 0 and 世帯人数 = 0. Every other form gets "状態フラグ
        ' < 90", preceded by the restricted set when IsUseSerchLimit is True; for example, with
        ' the limit off the result is just "d.[状態フラグ]<90".
        Dim strSQL As String

        If TypeOf Me Is frm未発送一括更新 Then

            Return "(d.[状態フラグ]>" & (-1).ToString() & " AND d.[状態フラグ]<" & 2.ToString() & ")"

        ElseIf TypeOf Me Is frm不支給一括更新 Then

            strSQL = "(d.[状態フラグ]>" & 3.ToString() & " AND d.[状態フラグ]<" & 7.ToString() & ")"
            Return strSQL & " AND (d.[給付額計]=0 AND d.[世帯人数]=0)"

        End If


        ' When IsUseSerchLimit is False, the prefix stays empty and only the upper bound remains.
        Dim strStateLeftString As String = ""

        If IsUseSerchLimit Then
            strStateLeftString = "("

            strStateLeftString += "(d.[状態フラグ]>" & 0.ToString() & " AND d.[状態フラグ]<" & 7.ToString() & ")"

            strStateLeftString += " OR (d.[状態フラグ]=" & 8.ToString() & " AND d.[振込み結果]='" & 1.ToString() & "')"

            strStateLeftString += " OR (d.[状態フラグ]=" & 9.ToString() & ")"

            strStateLeftString += ") AND "
        End If

        Return strStateLeftString & "d.[状態フラグ]<" & 90.ToString()
    End Function

    ''' <summary>
    ''' 検索操作：キー配列結合文字列化
    ''' </summary>
    ''' <param name="intSearchWay">検索の種類</param>
    ''' <param name="objSearchKeys">キー配列 ArrayList</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData_KeyArrayJoin(ByRef intSearchWay As SearchWay, ByRef objSearchKeys As ArrayList) As String
        ' Joins the keys for log lines; for example barcodes "A", "B", "C" become "A,B,C", and
        ' numbers are printed in decimal.
        Dim strResults As String
        Dim iIdx As Integer

        strResults = String.Empty
        For iIdx = 0 To objSearchKeys.Count - 1
            If Not String.IsNullOrEmpty(strResults) Then
                strResults += ","
            End If
            Select Case intSearchWay
                Case SearchWay.宛名番号
                    strResults += CLng(objSearchKeys(iIdx)).ToString()
                Case Else
                    strResults += CStr(objSearchKeys(iIdx))
            End Select
        Next

        Return strResults

    End Function

    ''' <summary>
    ''' 検索操作：検索一覧に表示
    ''' </summary>
    ''' <param name="intRow">対象の行インデックス Integer</param>
    ''' <param name="infData">表示するデータ DataSearchTemp</param>
    ''' <remarks></remarks>
    Private Sub searchDataShow(ByRef intRow As Integer, ByRef infData As DataSearchTemp)
        ' Writes one household into row intRow, first growing the grid when the row lies past the
        ' padding, so RowCount can exceed LIST_MIN_ROWCOUNT. The row is made read-only and its
        ' per-cell styles are cleared, so colours left by earlier data do not carry over.
        Dim dgvr As DataGridViewRow = Nothing
        Dim bolMemo As Boolean
        Dim bolOnline As Boolean
        Dim iColIdx As Integer
        Dim inf As DataInfo
        Dim iCellColIdx As Integer
        Dim iRowColIdx As Integer

        If intRow >= mObjDataList.RowCount Then
            mObjDataList.RowCount = intRow + 1
        End If
        dgvr = mObjDataList.Rows(intRow)
        dgvr.ReadOnly = True
        dgvr.DefaultCellStyle = mObjDataList.RowTemplate.DefaultCellStyle

        For iColIdx = 0 To mObjDataList.ColumnCount - 1
            If dgvr.Cells(iColIdx).HasStyle Then
                dgvr.Cells(iColIdx).Style = Nothing
            End If
        Next
        ' Column 5 turns yellow when the record's progress is outside IsTargetProgress.
        If Not IsTargetProgress(infData.進捗状況I) Then
            dgvr.Cells(5).Style.BackColor = LIST_CELL_NOTARGET_BACKCOLOR
        End If

        ' Memo rows are coloured red first, and online-application rows blue afterwards, so a row
        ' with both ends up blue.
        bolMemo = Not String.IsNullOrEmpty(infData.メモS)
        If bolMemo Then
            For iCellColIdx = 0 To mObjDataList.ColumnCount - 1
                dgvr.Cells(iCellColIdx).Style.ForeColor = LIST_ROW_MEMO_FORECOLOR
                dgvr.Cells(iCellColIdx).Style.SelectionForeColor = LIST_ROW_MEMO_FORECOLOR
            Next
        End If

        bolOnline = Me.IsOnline(infData)
        If bolOnline Then
            For iRowColIdx = 0 To mObjDataList.ColumnCount - 1
                dgvr.Cells(iRowColIdx).Style.ForeColor = LIST_ROW_ONLINE_FORECOLOR
                dgvr.Cells(iRowColIdx).Style.SelectionForeColor = LIST_ROW_ONLINE_FORECOLOR
            Next
        End If


        ' Column 5 receives 世帯コードL, and column 0 the representative number used by
        ' checkPersonNumber.
        dgvr.Cells(5).Value = infData.世帯コードL

        dgvr.Cells(0).Value = infData.代表者個人番号L
        ' Person columns are filled only when the first person is the representative, which
        ' storePersonDataInVariable_DataSort arranges. For a DV-flagged representative, name,
        ' kana, birthday and address are shown only when IsShowPersonDataDV allows it. Sex is
        ' shown either way.
        If infData.個人番号L IsNot Nothing AndAlso _
           infData.個人番号L.Length > 0 AndAlso _
           infData.代表者個人番号L = infData.個人番号L(0) Then

            Dim isShow As Boolean = True
            If infData.DV(0) <> DVFlag.None Then
                isShow = IsShowPersonDataDV
            End If

            If isShow Then
                dgvr.Cells(1).Value = infData.漢字氏名S(0)
                dgvr.Cells(2).Value = infData.カナ氏名S(0)
            End If

            dgvr.Cells(3).Value = infData.性別S(0)

            If isShow Then
                ' The birthday is displayed as era text with the "gy年M月d日" pattern, and the raw
                ' DateTime goes into the cell Tag for dgvList_SortCompare.
                dgvr.Cells(4).Value = C日付.和暦変換(infData.生年月日D(0), "gy年M月d日")
                dgvr.Cells(4).Tag = infData.生年月日D(0)
                ' The two address parts are joined with a full-width space.
                dgvr.Cells(6).Value = infData.現住所0S(0) & "　" & infData.現住所1S(0)
            End If
        End If

        ' The row's Tag gets its own DataInfo, holding only what the update step and the memo
        ' dialog need.
        inf = New DataInfo()
        inf.バーコードS = infData.バーコードS
        inf.世帯コードL = infData.世帯コードL
        inf.国籍区分I = infData.国籍区分I
        inf.代表者個人番号L = infData.代表者個人番号L
        inf.進捗状況I = infData.進捗状況I
        inf.世帯人数I = infData.世帯人数I
        inf.受付日D = infData.受付日D
        inf.審査日D = infData.審査日D
        inf.口座情報登録日D = infData.口座情報登録日D
        inf.メモS = infData.メモS
        ' The person arrays are cloned so the row does not share arrays with the temporary
        ' DataSearchTemp. They are copied only when person data exists and 世帯人数I is positive;
        ' otherwise they stay Nothing, and GetValueProgress then returns the requested progress
        ' unchanged.
        If infData.個人番号L IsNot Nothing AndAlso infData.世帯人数I > 0 Then
            inf.個人番号L = CType(infData.個人番号L.Clone(), Long())
            inf.給付額I = CType(infData.給付額I.Clone(), Integer())
            inf.給付辞退B = CType(infData.給付辞退B.Clone(), Boolean())
            inf.個人不支給B = CType(infData.個人不支給B.Clone(), Boolean())
        Else
            inf.個人番号L = Nothing
            inf.給付額I = Nothing
            inf.給付辞退B = Nothing
            inf.個人不支給B = Nothing
        End If
        ' Only records that already had memo text can be edited by double-click.
        inf.IsMemoEditable = bolMemo
        dgvr.Tag = inf

        dgvr = Nothing
    End Sub

    ''' <summary>
    ''' 検索操作：データ追加前チェック
    ''' </summary>
    ''' <param name="infData">確認するデータ DataSearchTemp</param>
    ''' <param name="intSearchWay">検索方法</param>
    ''' <param name="isAutoSearch">自動取得かどうか</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchDataUsableFamily(ByRef infData As DataSearchTemp, ByRef intSearchWay As SearchWay, ByRef isAutoSearch As Boolean) As Boolean

        ' Both hooks are evaluated. A non-empty error message always rejects the household, while
        ' a non-empty ask message is only logged in auto mode (the household is kept) and becomes
        ' a yes/no question in manual mode.
        Dim bolSuccess As Boolean = True
        Dim strErrorMessage As String = Nothing
        Dim strAskMessage As String = Nothing

        strAskMessage = ValidateLoadState_Ask(infData)
        strErrorMessage = ValidateLoadState_Error(infData)

        ' In auto mode the log line names the key in use: the representative number for 宛名番号
        ' searches, the barcode otherwise.
        If Not String.IsNullOrEmpty(strErrorMessage) Then
            If isAutoSearch Then
                Dim errMsg As String = Nothing

                Select Case intSearchWay
                    Case SearchWay.宛名番号
                        errMsg = strErrorMessage & "(" & infData.代表者個人番号L.ToString() & ")"
                    Case Else
                        errMsg = strErrorMessage & "(" & infData.バーコードS & ")"
                End Select

                WriteLog(errMsg)
            Else
                MessageExclamation(strErrorMessage)
            End If

            Return False
        End If

        ' The auto-mode log line carries 支給番号L, so the user can find the record in the list
        ' afterwards.
        If Not String.IsNullOrEmpty(strAskMessage) Then
            If isAutoSearch Then
                WriteLog(strAskMessage & "一覧に表示された内容を確認してください。(支給番号：" & infData.支給番号L.ToString() & ")")
            Else
                bolSuccess = MessageQuestion(strAskMessage & vbCrLf & "一覧に表示しますか？")
            End If
        End If

        Return bolSuccess
    End Function

#End Region

#Region " オンラインフラグ関連 "

    ''' <summary>
    ''' オンラインフラグを追い出しても良いか　自治体ファクター用
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property ExturnOnline() As Boolean
        Get
            ' False only for the single GOVERNMENT_NAME value listed, which turns off the
            ' online-application rejection.
            Select Case GOVERNMENT_NAME
                Case "市川市"
                    Return False
            End Select
            Return True
        End Get
    End Property


    ''' <summary>
    ''' 変更しようとしている情報にオンラインフラグが立っていないか　個人・世帯
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <summary>
    ''' 世帯の中にオンライン申請済み（その他申請が 1 以上）の人がいるか
    ''' </summary>
    ''' <param name="infData">確認するデータ DataSearchTemp</param>
    ''' <returns>True=オンライン申請済みの人がいる</returns>
    ''' <remarks></remarks>
    Protected Function IsOnline(ByVal infData As DataSearchTemp) As Boolean
        ' True when any person's その他申請 is greater than 0; for example {0, 0, 2} gives True. The
        ' array is Nothing when person data was skipped, which gives False.
        If infData.その他申請I Is Nothing Then Return False
        Return infData.その他申請I.Any(Function(intその他申請) intその他申請 > 0)
    End Function

    ''' <summary>
    ''' The base rejects a household containing an online-applied person whenever ExturnOnline
    ''' allows it. An empty string means accept, and subclasses may override the rule.
    ''' </summary>
    Protected Overridable Function ValidateLoadState_Error_Person_Fammily(ByVal infData As frm受付一括系ベース.DataSearchTemp) As String
        If ExturnOnline AndAlso IsOnline(infData) Then
            Return "オンライン申請済みの対象者が含まれています。"
        End If
        Return ""
    End Function

#End Region

#Region " 自由記載 "

    ''' <summary>
    ''' データ確定時の条件等確認
    ''' </summary>
    ''' <param name="infData">確認するデータ DataSearchTemp</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function ValidateLoadState_Error(ByRef infData As DataSearchTemp) As String
        ' Each form type has its own rules, and the first failed rule's message is returned;
        ' String.Empty means the household may be loaded.
        Dim bolEnable As Boolean

        If TypeOf Me Is frm不支給一括更新 Then

            bolEnable = Me.IsTargetProgress(infData.進捗状況I)
            If Not bolEnable Then
                Return "不支給を設定できない進捗状況になっています。"
            End If

        End If

        If TypeOf Me Is frm口座情報一括 Then

            bolEnable = Me.IsTargetProgress(infData.進捗状況I)
            If Not bolEnable Then
                ' frm口座情報一括 also accepts a record at 振込P whose 振込み結果 is 1, even when
                ' IsTargetProgress rejects it.
                bolEnable = (infData.進捗状況I = ProgressCode.振込P And infData.振込み結果I = 1)
                If Not bolEnable Then
                    Return "口座入力を設定できない進捗状況になっています。"
                End If
            End If

            If bolEnable Then

                ' Bank info counts as registered only when 支給方法区分C, 口座番号I and 口座名義人カナS all differ
                ' from their DataSearchTemp defaults.
                bolEnable = (Not (infData.支給方法区分C = ControlChars.NullChar OrElse infData.口座番号I = Integer.MinValue OrElse String.IsNullOrEmpty(infData.口座名義人カナS)))
                If Not bolEnable Then
                    Return "口座情報が登録されていません。"
                End If

            End If

        End If

        If TypeOf Me Is frm振込OK一括 Then

            bolEnable = Me.IsTargetProgress(infData.進捗状況I)
            If Not bolEnable Then
                Return "進捗状況が振込データ作成ではありません。"
            End If

            If bolEnable Then
                ' A 給付方法 of '1' or the unset null char is accepted as a transfer.
                bolEnable = (infData.給付方法C = "1"c OrElse infData.給付方法C = ControlChars.NullChar)
                If Not bolEnable Then
                    Return "給付方法が振込ではありません。"
                End If
            End If

            If bolEnable Then
                ' The transfer date must differ from DateTime.MinValue, the DataSearchTemp
                ' default.
                bolEnable = (DateTime.Compare(infData.振込み日D, DateTime.MinValue) <> 0)
                If Not bolEnable Then
                    Return "振込み日が設定されていません。"
                End If
            End If

        End If

        ' The transfer-NG form checks progress and 給付方法, but not the transfer date.
        If TypeOf Me Is frm振込NG一括 Then

            bolEnable = Me.IsTargetProgress(infData.進捗状況I)
            If Not bolEnable Then
                Return "進捗状況が振込ではありません。"
            End If

            If bolEnable Then
                bolEnable = (infData.給付方法C = "1"c OrElse infData.給付方法C = ControlChars.NullChar)
                If Not bolEnable Then
                    Return "給付方法が振込ではありません。"
                End If
            End If

        End If

        Return String.Empty
    End Function


    ''' <summary>
    ''' データ確定時の条件等確認
    ''' </summary>
    ''' <param name="infData">確認するデータ DataSearchTemp</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function ValidateLoadState_Ask(ByRef infData As DataSearchTemp) As String

        ' Ask messages do not reject outright: searchDataUsableFamily logs them in auto mode or
        ' asks the user in manual mode.
        If TypeOf Me Is frm受付一括更新 Then

            If Not Me.IsTargetProgress(infData.進捗状況I) Then
                Return "進捗状況が「受付」よりも進んでいます。"
            End If

            If infData.進捗状況I = ProgressCode.受付P Then
                Return "進捗状況が既に「受付」になっています。"
            End If

        End If

        If TypeOf Me Is frm審査OK一括更新 Then

            If Not Me.IsTargetProgress(infData.進捗状況I) Then
                Return "進捗状況が「審査OK」よりも進んでいます。"
            End If

            ' A record counts as already reviewed OK when it is at 審査P with 審査結果 0.
            If infData.進捗状況I = ProgressCode.審査P And infData.審査結果I = 0 Then
                Return "進捗状況が既に「審査OK」になっています。"
            End If

        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' 検索操作：世帯取得データ
    ''' </summary>
    ''' <param name="recFamily">検索結果 Recordset</param>
    ''' <param name="infData">代入先データ DataSearchTemp</param>
    ''' <remarks></remarks>
    Private Sub setDataToValue_Family(ByRef recFamily As Recordset, ByRef infData As DataSearchTemp)
        ' Copies the family-level columns of the household's first row, using the aliases from
        ' getSqlFields.
        infData.バーコードS = Me.GetDBString(recFamily.Fields("給付情報バーコード").Value)
        infData.国籍区分I = Me.GetDBInteger(recFamily.Fields("国籍区分").Value)
        infData.進捗状況I = Me.GetDBProgressCode(recFamily.Fields("状態フラグ").Value)
        infData.世帯コードL = Me.GetDBLong(recFamily.Fields("世帯コード").Value)
        infData.支給番号L = Me.GetDBLong(recFamily.Fields("支給番号").Value)
        infData.代表者個人番号L = Me.GetDBLong(recFamily.Fields("代表者番号").Value)
        infData.受付日D = Me.GetDBDate(recFamily.Fields("受付日").Value)
        infData.審査日D = Me.GetDBDate(recFamily.Fields("審査日").Value)
        infData.口座情報登録日D = Me.GetDBDate(recFamily.Fields("口座情報登録日").Value)
        infData.振込み日D = Me.GetDBDate(recFamily.Fields("振込み日").Value)
        ' 振込み結果 and 審査結果 both go through GetDBTransferResultCode before the conversion to Integer.
        infData.振込み結果I = CInt(gobjDBRelate.GetDBTransferResultCode(recFamily.Fields("振込み結果").Value))
        infData.審査結果I = CInt(gobjDBRelate.GetDBTransferResultCode(recFamily.Fields("審査結果").Value))
        infData.給付方法C = Me.GetDBChar(recFamily.Fields("給付方法").Value)
        infData.支給方法区分C = Me.GetDBChar(recFamily.Fields("支給方法区分").Value)
        infData.金融機関区分C = Me.GetDBChar(recFamily.Fields("金融機関区分").Value)
        infData.口座番号I = Me.GetDBInteger(recFamily.Fields("口座番号").Value)
        infData.口座名義人カナS = Me.GetDBString(recFamily.Fields("口座名義人カナ").Value)
        ' mServerNow is overwritten for each household, so it ends up holding the value from the
        ' last household read.
        Me.mServerNow = Me.GetDBDate(recFamily.Fields("サーバー日時").Value)
    End Sub

    ''' <summary>
    ''' 検索操作：メモデータ取得
    ''' </summary>
    ''' <param name="recMemo">検索結果 Recordset</param>
    ''' <param name="infData">代入先データ DataSearchTemp</param>
    ''' <remarks></remarks>
    Private Sub setDataToValue_Memo(ByRef recMemo As Recordset, ByRef infData As DataSearchTemp)
        ' The memo column exists only when person and memo joins were requested; callers invoke
        ' this under the same condition.
        infData.メモS = Me.GetDBString(recMemo.Fields("メモ").Value)
    End Sub

    ''' <summary>
    ''' 検索操作：個人別情報からデータを抽出
    ''' </summary>
    ''' <param name="objPerson">検索結果 Recordset or Hashtable</param>
    ''' <param name="infData">代入先データ DataSearchTemp</param>
    ''' <param name="idxTarget">人数カウント用インデックス Integer</param>
    ''' <remarks></remarks>
    Private Sub setDataToValue_Person(ByVal objPerson As Object, ByRef infData As DataSearchTemp, ByRef idxTarget As Integer)
        ' Fills slot idxTarget of each per-person array, reading from a Hashtable built by
        ' storePersonDataInHashTable or directly from a Recordset.
        infData.個人番号L(idxTarget) = Me.GetDBLong(Me.setDataToValue_Person_GetValueObject(objPerson, "個人番号"))
        infData.個人国籍区分I(idxTarget) = Me.GetDBInteger(Me.setDataToValue_Person_GetValueObject(objPerson, "国籍区分"))
        infData.漢字氏名S(idxTarget) = Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "漢字氏名"))
        infData.カナ氏名S(idxTarget) = Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "カナ氏名"))
        infData.性別S(idxTarget) = Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "性別S"))
        infData.生年月日D(idxTarget) = Me.GetDBDate(Me.setDataToValue_Person_GetValueObject(objPerson, "生年月日D"))
        infData.現住所0S(idxTarget) = Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "現住所１"))
        infData.現住所1S(idxTarget) = Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "現住所２"))
        ' Each mode reads its own amount and flag. A flag of "1" sets 給付辞退B and "9" sets 個人不支給B;
        ' any other value leaves both False.
        Select Case gSystemMode
            Case 0 '定額

                infData.給付額I(idxTarget) = Me.GetDBInteger(Me.setDataToValue_Person_GetValueObject(objPerson, "定額給付額V"))
                infData.給付辞退B(idxTarget) = (Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "定額給付辞退フラグ")) = 1.ToString())
                infData.個人不支給B(idxTarget) = (Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "定額給付辞退フラグ")) = 9.ToString())

            Case 1 '子育て

                infData.給付額I(idxTarget) = Me.GetDBInteger(Me.setDataToValue_Person_GetValueObject(objPerson, "子育て給付額V"))
                infData.給付辞退B(idxTarget) = (Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "子育て給付辞退フラグ")) = 1.ToString())
                infData.個人不支給B(idxTarget) = (Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "子育て給付辞退フラグ")) = 9.ToString())

        End Select

        'DV関係
        If Not IsDBNull(Me.setDataToValue_Person_GetValueObject(objPerson, "ＤＶフラグ")) AndAlso Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "ＤＶフラグ")) <> "" Then
            ' A non-empty DV value is parsed by Enum.Parse into DVFlag, and a DBNull or empty
            ' value gives DVFlag.None.
            infData.DV(idxTarget) = CType(System.Enum.Parse(GetType(DVFlag), Me.GetDBString(Me.setDataToValue_Person_GetValueObject(objPerson, "ＤＶフラグ"))), DVFlag)
        Else
            infData.DV(idxTarget) = DVFlag.None
        End If

        'その他申請
        infData.その他申請I(idxTarget) = Me.GetDBInteger(Me.setDataToValue_Person_GetValueObject(objPerson, "その他申請"))

    End Sub

    ''' <summary>
    ''' 検索操作：オブジェクトを値として返す
    ''' </summary>
    ''' <param name="objPerson"></param>
    ''' <param name="strField"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function setDataToValue_Person_GetValueObject(ByRef objPerson As Object, ByRef strField As String) As Object
        ' Lets setDataToValue_Person read from either source; any other object is returned as the
        ' value itself.
        If TypeOf objPerson Is Recordset Then

            Return DirectCast(objPerson, Recordset).Fields(strField).Value

        ElseIf TypeOf objPerson Is Hashtable Then

            Return DirectCast(objPerson, Hashtable)(strField)

        Else

            Return objPerson

        End If
    End Function

    ''' <summary>
    ''' 対象の情報を検索可能かどうかを検証します。
    ''' </summary>
    ''' <param name="intSearchway">検索する対象の種類 Integer(Harf)</param>
    ''' <param name="isAutoSearch">自動取得を行うかどうか Boolean</param>
    ''' <param name="infData">確認するデータ DataSearchTemp</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function SearchDataUserblePerson(ByVal intSearchway As Integer, ByVal isAutoSearch As Boolean, ByVal infData As DataSearchTemp) As Boolean

        Dim strExc As String
        Dim strMessage As String

        ' 事前実装：選択世帯 該当検索者の情報がオンライン済みの場合、更新対象から外す

        strMessage = ValidateLoadState_Error_Person_Fammily(infData)

        ' A non-empty message from the overridable person-level hook drops the household; in auto
        ' mode the log line carries the representative number or the barcode, depending on the
        ' search method.
        If Not String.IsNullOrEmpty(strMessage) Then

            If isAutoSearch Then

                Select Case intSearchway

                    Case SearchWay.宛名番号
                        strExc = strMessage & "(" & infData.代表者個人番号L.ToString() & ")"
                        WriteLog(strExc)
                    Case Else
                        strExc = strMessage & "(" & infData.バーコードS & ")"
                        WriteLog(strExc)

                End Select

            Else
                Me.MessageExclamation(strMessage)
            End If

            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 秘定用連想配列にデータを追加
    ''' </summary>
    ''' <param name="objRecordset">対象の情報を格納したデータ DataRow</param>
    ''' <param name="hshTempTable">格納先 Hashtable</param>
    ''' <remarks></remarks>
    Private Sub storePersonDataInHashTable(ByRef objRecordset As Recordset, ByRef hshTempTable As ArrayList)

        ' Each recordset row is copied into a Hashtable, so the data survives after the recordset
        ' moves on. Rows whose 個人番号 comes back as Long.MinValue, such as a household the LEFT JOIN
        ' matched to no person, are skipped, so such households end with an empty list.
        Dim lngTempCheckPerson_Number As Long = GetDBLong(objRecordset.Fields("個人番号").Value, Long.MinValue)
        Dim hshTempPerson As Hashtable
        Dim strTempReceptState As String

        If lngTempCheckPerson_Number <> Long.MinValue Then

            hshTempPerson = New Hashtable()

            hshTempPerson.Add("個人番号", objRecordset.Fields("個人番号").Value)
            hshTempPerson.Add("国籍区分", objRecordset.Fields("国籍区分").Value)
            hshTempPerson.Add("漢字氏名", objRecordset.Fields("漢字氏名").Value)
            hshTempPerson.Add("カナ氏名", objRecordset.Fields("カナ氏名").Value)

            ' Only the single GOVERNMENT_NAME values listed change which name is displayed; the
            ' original name fields have already been added, so these Item assignments overwrite
            ' them.
            Select Case GOVERNMENT_NAME
                Case "佐倉市"
                    strTempReceptState = GetDBString(objRecordset.Fields("通称名漢字").Value)
                    If Not String.IsNullOrEmpty(strTempReceptState.Trim()) Then
                        hshTempPerson.Item("漢字氏名") = strTempReceptState
                        hshTempPerson.Item("カナ氏名") = String.Empty
                    End If
                Case "船橋市"
                    strTempReceptState = Me.GetDBString(objRecordset.Fields("氏名利用区分").Value)
                    ' 氏名利用区分 "2" replaces the kanji name with 英字氏名, and "3" replaces both names
                    ' with the 通称名 pair; any other value keeps the registered names.
                    If strTempReceptState = "2" Then
                        hshTempPerson.Item("漢字氏名") = Me.GetDBString(objRecordset.Fields("英字氏名").Value)
                    ElseIf strTempReceptState = "3" Then
                        hshTempPerson.Item("漢字氏名") = Me.GetDBString(objRecordset.Fields("通称名漢字").Value)
                        hshTempPerson.Item("カナ氏名") = Me.GetDBString(objRecordset.Fields("通称名カナ").Value)
                    End If

                Case "富士宮市"
                    strTempReceptState = Me.GetDBString(objRecordset.Fields("住民区分").Value)
                    ' For a 住民区分 other than "0", a non-blank 通称名漢字 wins, with its kana; otherwise
                    ' 英字氏名 is used and the kana is cleared.
                    If strTempReceptState <> "0" Then


                        Dim tusyou As String = Me.GetDBString(objRecordset.Fields("通称名漢字").Value)

                        If Not String.IsNullOrEmpty(tusyou.Trim) Then
                            hshTempPerson.Item("漢字氏名") = tusyou
                            hshTempPerson.Item("カナ氏名") = Me.GetDBString(objRecordset.Fields("通称名カナ").Value)
                        Else
                            hshTempPerson.Item("漢字氏名") = Me.GetDBString(objRecordset.Fields("英字氏名").Value)
                            hshTempPerson.Item("カナ氏名") = String.Empty
                        End If
                    End If

            End Select

            ' These keys must match the names setDataToValue_Person asks for. Hashtable.Add throws
            ' on a duplicate key, so each name is added only once per person.
            hshTempPerson.Add("性別S", objRecordset.Fields("性別S").Value)
            hshTempPerson.Add("生年月日D", objRecordset.Fields("生年月日D").Value)
            hshTempPerson.Add("現住所１", objRecordset.Fields("現住所１").Value)
            hshTempPerson.Add("現住所２", objRecordset.Fields("現住所２").Value)


            hshTempPerson.Add("通称名漢字", objRecordset.Fields("通称名漢字").Value)
            hshTempPerson.Add("通称名カナ", objRecordset.Fields("通称名カナ").Value)
            hshTempPerson.Add("英字氏名", objRecordset.Fields("英字氏名").Value)
            hshTempPerson.Add("氏名利用区分", objRecordset.Fields("氏名利用区分").Value)


            ' Only gSystemMode 0 and 1 add an amount and flag; setDataToValue_Person reads them
            ' under the same two cases.
            Select Case gSystemMode
                Case 0 '定額
                    hshTempPerson.Add("定額給付額V", objRecordset.Fields("定額給付額V").Value)
                    hshTempPerson.Add("定額給付辞退フラグ", objRecordset.Fields("定額給付辞退フラグ").Value)
                Case 1 '子育て
                    hshTempPerson.Add("子育て給付額V", objRecordset.Fields("子育て給付額V").Value)
                    hshTempPerson.Add("子育て給付辞退フラグ", objRecordset.Fields("子育て給付辞退フラグ").Value)
            End Select

            'DV関係
            hshTempPerson.Add("ＤＶフラグ", objRecordset.Fields("ＤＶフラグ").Value)

            'その他申請
            hshTempPerson.Add("その他申請", objRecordset.Fields("その他申請").Value)

            hshTempTable.Add(hshTempPerson)

        End If


    End Sub

    ''' <summary>
    ''' 個人計算
    ''' </summary>
    ''' <param name="hshTempTable">元データ Hashtable()</param>
    ''' <param name="isAutoSearch">自動判定かどうか</param>
    ''' <param name="infSaveData">代入先データ DataSearchTemp</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function storePersonDataInVariable(ByRef hshTempTable As ArrayList, ByRef isAutoSearch As Boolean, ByRef infSaveData As DataSearchTemp) As Boolean

        ' Turns the gathered person Hashtables into the household's parallel arrays. It returns
        ' True unless the household has no person rows and IsNeedPersonData requires them.
        Dim iIdx, iPersonCount As Integer
        Dim objPerson As Hashtable
        Dim strExc As String
        Dim bolError As Boolean

        bolError = True

        ' 世帯人数I becomes the person count, 0 for a household without persons. InitializeArray takes
        ' the upper bound, so 3 persons give InitializeArray(2).
        infSaveData.世帯人数I = hshTempTable.Count

        If hshTempTable.Count > 0 Then
            iPersonCount = infSaveData.世帯人数I - 1
            infSaveData.InitializeArray(iPersonCount)

            For iIdx = 0 To iPersonCount
                objPerson = DirectCast(hshTempTable(iIdx), Hashtable)

                Me.setDataToValue_Person(objPerson, infSaveData, iIdx)

                ' Each Hashtable is cleared once copied; the caller then clears and drops the list
                ' itself.
                objPerson.Clear()
                objPerson = Nothing
            Next

            '一応個人番号がソートされている可能性を考慮し
            Me.storePersonDataInVariable_DataSort(infSaveData)

        Else
            ' A household without persons is accepted silently when IsNeedPersonData is False, and
            ' is an error otherwise.
            If IsNeedPersonData Then
                ' 世帯情報が取得できたが、個人情報が存在しない場合は異常

                strExc = "給付情報に該当する個人情報がありません。"
                If isAutoSearch Then
                    WriteLog(strExc & "(" & infSaveData.バーコードS & ")")
                Else
                    MessageError(strExc)
                End If
                bolError = False
            End If

        End If

        Return bolError

    End Function

    ''' <summary>
    ''' Moves the representative's entries to index 0 in every parallel array, keeping the others in
    ''' order. For example [B, C, R, D] with R as representative becomes [R, B, C, D]. Nothing
    ''' changes if index 0 already holds the representative, or if the representative is not found.
    ''' </summary>
    Private Sub storePersonDataInVariable_DataSort(ByRef infTargetData As DataSearchTemp)


        If infTargetData.世帯人数I > 0 AndAlso _
           infTargetData.個人番号L(0) <> infTargetData.代表者個人番号L Then

            '念のため「代表者が配列の先頭じゃない場合」

            Dim iIdx As Integer
            Dim lngIdxTarget As Long
            Dim iIdxTargetNum As Integer
            Dim strIdxTarget1 As String
            Dim strIdxTarget2 As String
            Dim strIdxTarget3 As String
            Dim dtIdxTarget As DateTime
            Dim strIdxTarget0S As String
            Dim strIdxTarget1S As String
            Dim iIdxTarget4 As Integer
            Dim bolIdxTarget5 As Boolean
            Dim bolIdxTarget6 As Boolean
            Dim dvtag As DVFlag
            Dim okitag As Integer


            Dim iDataSort As Integer
            Dim iPersId As Integer
            Dim iPersIdNext As Integer

            For iIdx = 1 To infTargetData.世帯人数I - 1 '先頭(代表者)以外のIndexのみ対象

                If infTargetData.個人番号L(iIdx) = infTargetData.代表者個人番号L Then

                    ' The representative's entries are saved before the shift overwrites slot
                    ' iIdx.
                    lngIdxTarget = infTargetData.個人番号L(iIdx)
                    iIdxTargetNum = infTargetData.個人国籍区分I(iIdx)
                    strIdxTarget1 = infTargetData.漢字氏名S(iIdx)
                    strIdxTarget2 = infTargetData.カナ氏名S(iIdx)
                    strIdxTarget3 = infTargetData.性別S(iIdx)
                    dtIdxTarget = infTargetData.生年月日D(iIdx)
                    strIdxTarget0S = infTargetData.現住所0S(iIdx)
                    strIdxTarget1S = infTargetData.現住所1S(iIdx)
                    iIdxTarget4 = infTargetData.給付額I(iIdx)
                    bolIdxTarget5 = infTargetData.給付辞退B(iIdx)
                    bolIdxTarget6 = infTargetData.個人不支給B(iIdx)
                    dvtag = infTargetData.DV(iIdx)
                    okitag = infTargetData.その他申請I(iIdx)

                    ' Entries 0 to iIdx-1 move up one slot, working downward so no value is
                    ' overwritten before it has been copied.
                    For iDataSort = iIdx - 1 To 0 Step -1

                        iPersId = iDataSort
                        iPersIdNext = iDataSort + 1

                        infTargetData.個人番号L(iPersIdNext) = infTargetData.個人番号L(iPersId)
                        infTargetData.個人国籍区分I(iPersIdNext) = infTargetData.個人国籍区分I(iPersId)
                        infTargetData.漢字氏名S(iPersIdNext) = infTargetData.漢字氏名S(iPersId)
                        infTargetData.カナ氏名S(iPersIdNext) = infTargetData.カナ氏名S(iPersId)
                        infTargetData.性別S(iPersIdNext) = infTargetData.性別S(iPersId)
                        infTargetData.生年月日D(iPersIdNext) = infTargetData.生年月日D(iPersId)
                        infTargetData.現住所0S(iPersIdNext) = infTargetData.現住所0S(iPersId)
                        infTargetData.現住所1S(iPersIdNext) = infTargetData.現住所1S(iPersId)
                        infTargetData.給付額I(iPersIdNext) = infTargetData.給付額I(iPersId)
                        infTargetData.給付辞退B(iPersIdNext) = infTargetData.給付辞退B(iPersId)
                        infTargetData.個人不支給B(iPersIdNext) = infTargetData.個人不支給B(iPersId)
                        infTargetData.DV(iPersIdNext) = infTargetData.DV(iPersId)
                        infTargetData.その他申請I(iPersIdNext) = infTargetData.その他申請I(iPersId)
                    Next


                    ' The saved entries go into slot 0, and the loop stops, since only one
                    ' representative is expected.
                    infTargetData.個人番号L(0) = lngIdxTarget
                    infTargetData.個人国籍区分I(0) = iIdxTargetNum
                    infTargetData.漢字氏名S(0) = strIdxTarget1
                    infTargetData.カナ氏名S(0) = strIdxTarget2
                    infTargetData.性別S(0) = strIdxTarget3
                    infTargetData.生年月日D(0) = dtIdxTarget
                    infTargetData.現住所0S(0) = strIdxTarget0S
                    infTargetData.現住所1S(0) = strIdxTarget1S
                    infTargetData.給付額I(0) = iIdxTarget4
                    infTargetData.給付辞退B(0) = bolIdxTarget5
                    infTargetData.個人不支給B(0) = bolIdxTarget6
                    infTargetData.DV(0) = dvtag
                    infTargetData.その他申請I(0) = okitag

                    Exit Sub
                End If
            Next

        End If

    End Sub

#End Region

#Region " 保持データ用クラス・列挙体 "

    ''' <summary>検索一覧の列</summary>
    Private Enum ColIdx As Integer

        個人番号 = 0
        氏名 = 1
        カナ氏名 = 2
        性別 = 3
        生年月日 = 4
        支給番号 = 5
        現住所 = 6

    End Enum

    ''' <summary>検索操作における検索の種類</summary>
    Protected Enum SearchWay As Integer

        ''' <summary>バーコード列</summary>
        バーコード = 0
        ''' <summary>宛名番号列</summary>
        宛名番号 = 1

    End Enum

    ''' <summary>フォーム上の画面に表示したデータ：操作用クラス</summary>
    Protected Class DataInfo

        ''' <summary>
        ''' Default values such as Long.MinValue, Integer.MinValue and DateTime.MinValue mark fields
        ''' that were never set; IsEmpty checks two of them.
        ''' </summary>
        Public バーコードS As String = String.Empty
        Public 世帯コードL As Long = Long.MinValue
        Public 国籍区分I As Integer = Integer.MinValue
        Public 代表者個人番号L As Long = Long.MinValue
        Public 進捗状況I As ProgressCode = ProgressCode.None
        Public 世帯人数I As Integer = Integer.MinValue
        Public 受付日D As DateTime = DateTime.MinValue
        Public 審査日D As DateTime = DateTime.MinValue
        Public 口座情報登録日D As DateTime = DateTime.MinValue
        Public メモS As String = Nothing

        ''' <summary>
        ''' The arrays hold one entry per household member, and searchDataShow leaves them Nothing
        ''' when no person data was loaded.
        ''' </summary>
        Public 個人番号L() As Long = Nothing
        Public 給付額I() As Integer = Nothing
        Public 給付辞退B() As Boolean = Nothing
        Public 個人不支給B() As Boolean = Nothing
        '「すでになにか設定されている」＝「表示されている」 クリックしてメモが書ける場合はtrue
        Public IsMemoEditable As Boolean = True

        ''' <summary>
        ''' フォーム上の画面に表示したデータの「世帯コード」「国籍区分」に対する情報を保持している場合に True を返します。
        ''' </summary>
        ''' <param name="lng世帯コード">対象の PARENT_FAMILY_CODE を表す Int64</param>
        ''' <param name="int国籍区分">対象の CITIZEN_DIVISION を表す Int32</param>
        ''' <returns>True=対象と等しい DataInfo の値を保持している</returns>
        ''' <remarks></remarks>
        Public Function EqualsData(ByVal lng世帯コード As Long, ByVal int国籍区分 As Integer) As Boolean
            ' Two records match when both 世帯コードL and 国籍区分I are equal.
            If 世帯コードL <> lng世帯コード OrElse 国籍区分I <> int国籍区分 Then Return False

            Return True
        End Function

        Public Function IsEmpty() As Boolean
            ' True when either key is still at its unset default.
            Return (世帯コードL = Long.MinValue Or 国籍区分I = Integer.MinValue)
        End Function

    End Class

    ''' <summary>データベースから一度に取得したデータ </summary>
    Protected Class DataSearchTemp

        ''' <summary>
        ''' All fields start at unset defaults, and setDataToValue_Family replaces the family-level
        ''' ones from the recordset.
        ''' </summary>
        Public バーコードS As String = String.Empty
        Public 国籍区分I As Integer = Integer.MinValue
        Public 進捗状況I As ProgressCode = ProgressCode.None
        Public 世帯コードL As Long = Long.MinValue
        Public 支給番号L As Long = Long.MinValue
        Public 代表者個人番号L As Long = Long.MinValue
        Public 世帯人数I As Integer = Integer.MinValue
        Public メモS As String = String.Empty
        Public 受付日D As DateTime = DateTime.MinValue
        Public 審査日D As DateTime = DateTime.MinValue
        Public 口座情報登録日D As DateTime = DateTime.MinValue
        Public 振込み日D As DateTime = DateTime.MinValue
        Public 振込み結果I As Integer = Integer.MinValue
        Public 審査結果I As Integer = Integer.MinValue

        Public 給付方法C As Char = ControlChars.NullChar
        Public 支給方法区分C As Char = ControlChars.NullChar
        Public 金融機関区分C As Char = ControlChars.NullChar
        Public 口座番号I As Integer = Integer.MinValue
        Public 口座名義人カナS As String = String.Empty

        ''' <summary>
        ''' The person arrays are parallel: index i in every array describes the same person. They
        ''' stay Nothing until InitializeArray sizes them.
        ''' </summary>
        Public 個人番号L() As Long = Nothing
        Public 個人国籍区分I() As Integer = Nothing
        Public 漢字氏名S() As String = Nothing
        Public カナ氏名S() As String = Nothing
        Public 性別S() As String = Nothing
        Public 生年月日D() As DateTime = Nothing
        Public 現住所0S() As String = Nothing
        Public 現住所1S() As String = Nothing
        Public 給付額I() As Integer = Nothing
        Public 給付辞退B() As Boolean = Nothing
        Public 個人不支給B() As Boolean = Nothing

        'DV関係
        Public DV() As DVFlag = Nothing

        'その他申請
        Public その他申請I() As Integer

        ''' <summary>
        ''' 配列の長さを設定します。
        ''' </summary>
        ''' <param name="intUBound">取得できる最も大きい配列番号 Integer</param>
        ''' <remarks></remarks>
        Public Sub InitializeArray(ByRef intUBound As Integer)
            ' ReDim takes the upper bound, so intUBound 2 gives three slots per array. Every slot
            ' is then reset to its unset value, with DV set to None and その他申請I to 0.
            Dim iIdx As Integer

            ReDim 個人番号L(intUBound)
            ReDim 個人国籍区分I(intUBound)
            ReDim 漢字氏名S(intUBound)
            ReDim カナ氏名S(intUBound)
            ReDim 性別S(intUBound)
            ReDim 生年月日D(intUBound)
            ReDim 現住所0S(intUBound)
            ReDim 現住所1S(intUBound)

            ReDim 給付額I(intUBound)
            ReDim 給付辞退B(intUBound)
            ReDim 個人不支給B(intUBound)

            ReDim DV(intUBound)

            'その他
            ReDim その他申請I(intUBound)

            For iIdx = 0 To intUBound
                個人番号L(iIdx) = Long.MinValue
                個人国籍区分I(iIdx) = Integer.MinValue
                漢字氏名S(iIdx) = String.Empty
                カナ氏名S(iIdx) = String.Empty
                性別S(iIdx) = String.Empty
                生年月日D(iIdx) = DateTime.MinValue
                現住所0S(iIdx) = String.Empty
                現住所1S(iIdx) = String.Empty

                給付額I(iIdx) = Integer.MinValue
                給付辞退B(iIdx) = False
                個人不支給B(iIdx) = False

                DV(iIdx) = DVFlag.None

                その他申請I(iIdx) = 0
            Next

        End Sub

    End Class

    ''' <summary>個人に渡すデータ </summary>
    Protected Class DataUpdateSetTemp

        ''' <summary>
        ''' Holds the values entered on the form, passed unchanged to UpdateData for every row;
        ''' MinValue dates and an empty 事由コードS mean the value was not entered.
        ''' </summary>
        Public 受付日D As DateTime = DateTime.MinValue
        Public 審査日D As DateTime = DateTime.MinValue
        Public 口座情報登録日D As DateTime = DateTime.MinValue
        Public 事由コードS As String = String.Empty

    End Class

#End Region

End Class
