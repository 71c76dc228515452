' Shows today's search display history in a pageable grid from which the operator picks a
' household, returning its 世帯コード in Tag with DialogResult OK. The constructor builds an empty
' DataTable and binds its default view through sourcePage. Load fills that table once from the
' database with LoadData, then builds the hour, user and screen combos from the same rows. Any
' combo change rebuilds the whole sourcePage filter in setFilter. The paging buttons and the
' scroll and position handlers share perPage, allPage and currentPage to keep the page box and
' button states in step with the grid.
Imports ADODB

Partial Public Class frm検索履歴表示
    Inherits frm受付系画面ベース
    Friend Sub New()
        Me.New(Nothing)
    End Sub

    Friend Sub New(ByVal userName As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' btnSelect_Click sets the result itself once it has read the chosen row.
        btnSelect.DialogResult = Windows.Forms.DialogResult.None

        If Me.DesignMode Then
            Exit Sub
        End If

        ' With no name given, the logged-in user's ID is kept, and Load later uses it as the
        ' initial user combo selection.
        If userName Is Nothing Then
            Me.userName = gobjユーザー.ユーザーID
        Else
            Me.userName = userName
        End If

        'ゴシック指定セットあれば上書き
        SetFontFamilyForPersonName()

        '名称表現に関するシステム設定取得処理
        SetFontForPersonNameList(col代表者氏名)

        logTable = BuildLogCacheSchema()
        Dim defaultView As DataView = logTable.DefaultView
        sourcePage.DataSource = defaultView
        ' The designer's sort ("[処理日時] DESC"), set once the view is there: Mono's BindingSource refuses a
        ' sort while its list can't sort, and takes a property name without brackets.
        sourcePage.Sort = "処理日時 DESC"
        ' This starting filter uses the passed name; setFilter later replaces the whole filter
        ' with one built from the three combos.
        sourcePage.Filter = "[ユーザーID] = '" & userName & "'"
    End Sub

#Region "項目"
    Private Enum SearchListCol
        処理日時C = 0
        ユーザーC = 1
        画面名C = 2
        バーコードC = 3
        代表者番号C = 4
    End Enum

    ''' <summary>ログ格納用のテーブル</summary>
    Private logTable As DataTable = Nothing

    ''' <summary>ログ取得用のリーダー</summary>
    Private Shared reader As ADODB.Recordset = Nothing

    ''' <summary>1ページ当たりの行数</summary>
    Private perPage As Integer = 20

    ''' <summary>ログインユーザー</summary>
    Private userName As String

    ''' <summary>総ページ</summary>
    Private allPage As Integer = 0

    ''' <summary>現在のページ</summary>
    Private currentPage As Integer = 0

#End Region

#Region "フォーム制御"

    Private Sub frm検索履歴表示_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me.DesignMode Then Exit Sub

        ' The order matters: the combos are built from the rows LoadData has just added. Setting
        ' cmbUser afterwards can raise SelectedIndexChanged, which refilters the grid.
        LoadData(logTable)
        SetCmbDateTime(logTable)
        SetCmbUser(logTable)
        cmbUser.SelectedValue = userName
        SetCmbDisplay(logTable)

        ' Newest entries come first and the top row is preselected, so Enter or the select button
        ' works at once.
        dgvSearchInfo.Sort(col処理日時, System.ComponentModel.ListSortDirection.Descending)
        If (dgvSearchInfo.RowCount > 0) Then dgvSearchInfo.Rows(0).Selected = True
        ' Clearing Tag means a caller that reads it after Cancel finds no code from an earlier
        ' pick.
        Me.Tag = Nothing    '検索結果格納領域をクリア
    End Sub

    Private Sub frm検索履歴表示_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Only the cached rows are dropped; the schema and the binding stay.
        logTable.Clear()

    End Sub

#End Region

#Region "データ取得"

    ''' <summary>
    ''' The columns match the SELECT in LoadData. 世帯コード and 代表者番号 are Long because LoadData converts
    ''' them with CLng.
    ''' </summary>
    Private Function BuildLogCacheSchema() As DataTable
        Dim ret As New DataTable
        ret.Columns.Add("処理日時", GetType(DateTime))
        ret.Columns.Add("ユーザーID", GetType(String))
        ret.Columns.Add("画面名", GetType(String))
        ret.Columns.Add("世帯コード", GetType(Long))
        ret.Columns.Add("代表者番号", GetType(Long))
        ret.Columns.Add("代表者氏名", GetType(String))

        Return ret
    End Function

    Private Sub LoadData(ByVal table As DataTable)
        Dim sql As String
        Dim row As DataRow

        ''SQLの作成
        If reader Is Nothing Then
            ' Only today's rows are read, from midnight today up to but not including midnight
            ' tomorrow, newest first. SetCmbDateTime depends on this descending order.
            sql = "SELECT [処理日時], [ユーザーID], [画面名], [世帯コード], [代表者番号], [代表者氏名]" & _
                    " FROM " & TableAccept("検索表示履歴_個別受付") & _
                    " WHERE [処理日時] >= " & gobjDBRelate.GetSqlDateValue(Today) & _
                    " AND [処理日時] < " & gobjDBRelate.GetSqlDateValue(Today.AddDays(1)) & _
                    " ORDER BY [処理日時] DESC" & ";"

            ' On failure the error is shown and the table stays empty, so the grid opens with no
            ' rows.
            If Not gobjDB.RsSelect(sql, reader, 60) Then
                ShowErrorMessageDB("検索履歴の取得中にエラーが発生しました。", gobjDB.エラー内容)
                reader = Nothing
                Exit Sub
            End If
        Else
            Try
                ' This path reopens a recordset that is still held. Because the Finally below
                ' always clears reader, a normal load takes the query path instead.
                reader.Open()
            Catch ex As Exception
                ShowErrorMessageCommon("検索履歴の取得中にエラーが発生しました。" & ex.Message, Me.Text)
                reader = Nothing
                Exit Sub
            End Try
        End If

        Try
            ' BOF and EOF both true means the result has no rows. The Finally still closes the
            ' recordset.
            If reader.BOF And reader.EOF Then Exit Sub

            reader.MoveFirst()

            Do Until reader.EOF
                row = table.NewRow
                ' A DBNull in any field makes the conversion throw. The Finally still closes and
                ' clears the reader, but the exception leaves this method.
                row.Item("処理日時") = CDate(reader.Fields("処理日時").Value)
                row.Item("ユーザーID") = CStr(reader.Fields("ユーザーID").Value)
                row.Item("画面名") = CStr(reader.Fields("画面名").Value)
                row.Item("世帯コード") = CLng(reader.Fields("世帯コード").Value)
                row.Item("代表者番号") = CLng(reader.Fields("代表者番号").Value)
                row.Item("代表者氏名") = CStr(reader.Fields("代表者氏名").Value)

                table.Rows.Add(row)

                reader.MoveNext()
            Loop
        Finally
            reader.Close()
            ' The next load builds the query again with that day's date.
            reader = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds one combo entry per hour that appears in the loaded rows, plus a leading ALL entry.
    ''' </summary>
    Private Sub SetCmbDateTime(ByVal base As DataTable)
        Dim keyValList As New List(Of KeyValuePair(Of DateTime, String))
        Dim prevDate As DateTime = Nothing

        ' タイトル行の追加
        keyValList.Add(New KeyValuePair(Of DateTime, String)(Nothing, "ALL"))
        ' The ALL entry's key is Nothing, which is DateTime.MinValue; setFilter treats that key as
        ' no time filter.
        Dim data As DateTime
        For Each row As DataRow In base.Rows
            data = CType(row.Item("処理日時"), DateTime)
            ' Only adjacent rows are compared, so this relies on the rows being in time order. For
            ' example, rows at 10:45, 10:05 and 09:30 give the entries 10:00 and 09:00. prevDate
            ' starts at MinValue, so the first row always adds an entry.
            If prevDate = Nothing Or data.Hour <> prevDate.Hour Then
                Dim truncDate As New DateTime(data.Year, data.Month, data.Day, data.Hour, 0, 0)
                keyValList.Add(New KeyValuePair(Of DateTime, String)(truncDate, truncDate.ToString("yyyy-MM-dd HH:mm")))
                prevDate = data
            End If
        Next

        cmbDateTime.ValueMember = "Key"
        cmbDateTime.DisplayMember = "Value"
        cmbDateTime.DataSource = keyValList
    End Sub

    Private Sub SetCmbUser(ByVal base As DataTable)
		' ToTable(True, ...) gives distinct user IDs in ascending order. The "" key of ALL is
		' skipped by setFilter, so ALL means no user filter.
		Dim filtered As New DataView(base, vbNullString, "[ユーザーID] ASC", DataViewRowState.CurrentRows)
		Dim userOnly As DataTable = filtered.ToTable(True, "ユーザーID")
		Dim keyValList As New List(Of KeyValuePair(Of String, String))

		' タイトル行の追加
		keyValList.Add(New KeyValuePair(Of String, String)("", "ALL"))
		Dim user As String
		For Each row As DataRow In userOnly.Rows
			user = row.Item("ユーザーID").ToString
			keyValList.Add(New KeyValuePair(Of String, String)(user, user))
		Next

		cmbUser.ValueMember = "Key"
		cmbUser.DisplayMember = "Value"
		cmbUser.DataSource = keyValList
	End Sub

    Private Sub SetCmbDisplay(ByVal base As DataTable)
		' This follows the same scheme as the user combo, with distinct screen names sorted
		' ascending under an ALL entry.
		Dim filtered As New DataView(base, vbNullString, "[画面名] ASC", DataViewRowState.CurrentRows)
		Dim userOnly As DataTable = filtered.ToTable(True, "画面名")
		Dim keyValList As New List(Of KeyValuePair(Of String, String))

		' タイトル行の追加
		keyValList.Add(New KeyValuePair(Of String, String)("", "ALL"))
		Dim user As String
		For Each row As DataRow In userOnly.Rows
			user = row.Item("画面名").ToString
			keyValList.Add(New KeyValuePair(Of String, String)(user, user))
		Next

		cmbDisplay.ValueMember = "Key"
		cmbDisplay.DisplayMember = "Value"
		cmbDisplay.DataSource = keyValList
	End Sub

#End Region

#Region "モード変更対応"

    ''' <summary>
    ''' Applies the operate-button background for the current color mode to each button and to the
    ''' page navigator.
    ''' </summary>
    Protected Overrides Sub SetModeImage()

        Dim cmi As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        btnSelect.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        btnCancel.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        navPage.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        btnFirstPage.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        btnPrevPage.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        btnNextPage.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)
        btnLastPage.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(cmi)

    End Sub

#End Region

#Region "ボタン制御"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form is hidden rather than closed, and the caller reads DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim code As Long = 0

        ' With no current row, code stays 0 and is rejected below.
        Dim row As DataGridViewRow = dgvSearchInfo.CurrentRow
        If row IsNot Nothing Then
            code = CType(CType(row.DataBoundItem, DataRowView).Item("世帯コード"), Long)
        End If

        ' A code of 0 or less counts as no selection; the dialog stays open and focus returns to
        ' the list.
        If code <= 0 Then
            ShowErrorMessageCommon("表示する人物を選択してください。", Me.Text)
            dgvSearchInfo.Focus()
        Else
            '検索結果を戻り値領域に格納
            Me.Tag = code
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub

#End Region

#Region "検索履歴一覧"

    ''' <summary>一覧行ダブルクリック処理</summary>
    Private Sub dgvSearchInfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchInfo.CellDoubleClick
        ' A RowIndex of -1 is the column header, so double-clicking a header does not select.
        If e.RowIndex >= 0 Then
            btnSelect.PerformClick()
        End If
    End Sub

    ''' <summary>一覧Enter押下処理</summary>
    Private Sub dgvSearchInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchInfo.KeyDown
        ' KeyData includes modifiers, so only a bare Enter selects; Shift+Enter and similar keys
        ' do not.
        Select Case e.KeyData
            Case Keys.Enter
                btnSelect.PerformClick()
        End Select
    End Sub

    Private Sub dgvSearchInfo_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvSearchInfo.SortCompare

        ' A null cell sorts after any value, whatever its column type.
        e.Handled = True ' 独自ソートは必ず実行

        If e.CellValue1 Is Nothing AndAlso e.CellValue2 Is Nothing Then
            e.SortResult = 0
            Exit Sub
        End If

        If e.CellValue1 Is Nothing Then
            e.SortResult = 1
            Exit Sub
        End If

        If e.CellValue2 Is Nothing Then
            e.SortResult = -1
            Exit Sub
        End If

    End Sub

    ''' <summary>日付列のソート</summary>
    ''' <param name="datValue1">ソート値1</param>
    ''' <param name="datValue2">ソート値2</param>
    ''' <returns>値の比較結果</returns>
    Private Function sortCompareDate(ByRef datValue1 As Date, ByRef datValue2 As Date) As Integer

        ' Nothing here means MinValue, and such dates sort after real dates.
        If datValue1 = Nothing AndAlso datValue2 = Nothing Then Return 0

        If datValue1 = Nothing Then
            Return 1
        ElseIf datValue2 = Nothing Then
            Return -1
        End If

        Return Date.Compare(datValue1, datValue2)

    End Function

    ''' <summary>文字列のソート</summary>
    ''' <param name="strValue1">ソート値1</param>
    ''' <param name="strValue2">ソート値2</param>
    ''' <returns>値の比較結果</returns>
    Private Function sortCompareString(ByRef strValue1 As String, ByRef strValue2 As String) As Integer

        ' Null and empty strings are treated alike and sort after non-empty strings.
        If String.IsNullOrEmpty(strValue1) AndAlso String.IsNullOrEmpty(strValue2) Then Return 0

        If String.IsNullOrEmpty(strValue1) Then
            Return 1
        ElseIf String.IsNullOrEmpty(strValue2) Then
            Return -1
        End If

        Return String.Compare(strValue1, strValue2)
    End Function

    ''' <summary>
    ''' One handler serves all three combos, because the filter is always rebuilt from all of them.
    ''' </summary>
    Private Sub cmbDateTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDateTime.SelectedIndexChanged, cmbUser.SelectedIndexChanged, cmbDisplay.SelectedIndexChanged
        setFilter()
    End Sub

    Private Sub setFilter()
        ' Combos can fire before the binding is set up, so a missing DataSource ends this early.
        If sourcePage.DataSource Is Nothing Then Exit Sub

        Dim filterList As New List(Of String)

        Dim selectedDate As Date = CType(cmbDateTime.SelectedValue, Date)
        ' Only a real hour key passes this check. Choosing 10:00 keeps rows from 10:00 up to but
        ' not including 11:00.
        If (selectedDate > Nothing) Then
            Dim fromDate As Date = selectedDate
            filterList.Add("[処理日時] >= " & gobjDBRelate.GetSqlDateTimeValue(fromDate))
            filterList.Add("[処理日時] < " & gobjDBRelate.GetSqlDateTimeValue(fromDate.AddHours(1)))
        End If

        If cmbUser.SelectedValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmbUser.SelectedValue.ToString) Then
            filterList.Add("[ユーザーID] = '" & cmbUser.SelectedValue.ToString & "'")
        End If

        If cmbDisplay.SelectedValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmbDisplay.SelectedValue.ToString) Then
            filterList.Add("[画面名] = '" & cmbDisplay.SelectedValue.ToString & "'")
        End If

        dgvSearchInfo.SuspendLayout()
        ' An empty list joins to an empty filter, which shows all rows. The position goes back to
        ' the first row each time.
        sourcePage.Filter = String.Join(" AND ", filterList.ToArray)
        sourcePage.Position = 0
        dgvSearchInfo.ResumeLayout()
    End Sub

    Private Sub btnPrevPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevPage.Click
        ' Near the end, the grid cannot scroll a full page to the top, so its top row may lie
        ' before the last page. The selected position is used as the base instead.
        Dim topRow As Integer = dgvSearchInfo.FirstDisplayedScrollingRowIndex
        If onLastPage(topRow, sourcePage.Position) Then topRow = sourcePage.Position
        sourcePage.Position = movePage(topRow, -1)
    End Sub

    Private Sub btnNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextPage.Click
        Dim topRow As Integer = dgvSearchInfo.FirstDisplayedScrollingRowIndex
        ' After moving the selection, the grid is scrolled so that this row becomes the top row of
        ' the new page.
        sourcePage.Position = movePage(topRow, +1)
        dgvSearchInfo.FirstDisplayedScrollingRowIndex = sourcePage.Position
    End Sub

    ''' <summary>
    ''' Returns the first row of the target page. With perPage 20, a base row of 45 is on page 2, so
    ''' +1 gives row 60 and -1 gives row 20.
    ''' </summary>
    Private Function movePage(ByVal currentPos As Integer, ByVal pageCount As Integer) As Integer
        Return (calcPage(currentPos) + pageCount) * perPage
    End Function

    ''' <summary>
    ''' The page number is zero-based. Rows 0 to 19 are page 0, and row 20 starts page 1.
    ''' </summary>
    Private Function calcPage(ByVal currentRow As Integer) As Integer
        Return currentRow \ perPage
    End Function

    Private Sub dgvSearchInfo_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvSearchInfo.DataBindingComplete
        dgvSearchInfo.SuspendLayout()
        For i As Integer = 0 To dgvSearchInfo.Rows.Count - 1
            ' Each bound row gets its one-based number in the row header, renumbered after every
            ' rebinding or filter change.
            dgvSearchInfo.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
        dgvSearchInfo.ResumeLayout()
        ' 41 rows give calcPage(40) + 1 = 3 pages. With 0 rows, -1 \ 20 is 0, so allPage is 1.
        allPage = calcPage(sourcePage.Count - 1) + 1
        lblAllPage.Text = allPage.ToString("/ 0")
        setCurrentPage(1)
    End Sub

    Private Sub setCurrentPage(ByVal page As Integer)
        currentPage = page
        txtCurrntPage.Text = currentPage.ToString
        ' On the first page Prev is disabled, and on the last page Next is disabled; with a single
        ' page both are.
        btnPrevPage.Enabled = (currentPage <> 1)
        btnNextPage.Enabled = (currentPage <> allPage)
    End Sub

    Private Sub dgvSearchInfo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvSearchInfo.Scroll
        Dim topRow As Integer = dgvSearchInfo.FirstDisplayedScrollingRowIndex
        Dim sel As Integer = sourcePage.Position
        ' The page shown is taken from the top visible row unless the selection sits on the last
        ' page, as tested below.
        currentPage = calcPage(topRow) + 1
        Dim selPage As Integer = calcPage(sel) + 1
        If onLastPage(topRow, sel) Then currentPage = selPage
        setCurrentPage(currentPage)
    End Sub

    ''' <summary>
    ''' This is true when the selected row is on the last page, the current page is the last or the
    ''' one before it, and that row is within perPage rows of the top row. This holds when the grid
    ''' has stopped scrolling at its end.
    ''' </summary>
    Private Function onLastPage(ByVal topRow As Integer, ByVal selectedRow As Integer) As Boolean
        Dim selPage As Integer = calcPage(selectedRow) + 1
        If selPage = allPage And currentPage >= (allPage - 1) And selectedRow < (topRow + perPage) Then
            Return True
        End If
        Return False
    End Function

    Private Sub sourcePage_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sourcePage.PositionChanged
        ' The page box jumps to the last page only when the selection reaches it; other position
        ' changes leave it to the scroll and button handlers.
        Dim selPage As Integer = calcPage(sourcePage.Position) + 1
        If selPage = allPage Then
            setCurrentPage(allPage)
        End If
    End Sub

#End Region


End Class
