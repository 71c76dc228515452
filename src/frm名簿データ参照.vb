Imports ADODB
Imports GrapeCity.Win.ElTabelle

Public Class frm名簿データ参照

    ''' <summary>
    ''' WHERE clause text given by the caller and inserted verbatim into the query built in
    ''' DoSearch; when it is Nothing, DoSearch returns False without querying and the list stays
    ''' empty.
    ''' </summary>
    Private mSqlCondition As String = Nothing    'SQL検索条件
    ''' <summary>
    ''' ORDER BY text inserted verbatim after the WHERE clause in DoSearch.
    ''' </summary>
    Private mSqlOrder As String = Nothing       'SQL並び順

    ''' <summary>
    ''' The ByRef arguments are only read, never assigned, so the caller's variables are not
    ''' changed; a Nothing message leaves the label text as set by the designer.
    ''' </summary>
    Public Sub New(ByRef strSqlCondition As String, ByRef strSqlOrder As String, ByRef strMessage As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mSqlCondition = strSqlCondition
        mSqlOrder = strSqlOrder
        If Not strMessage Is Nothing Then
            lblMessage.Text = strMessage
        End If

    End Sub

    ''' <summary>
    ''' Both buttons get the same background image, chosen by the global system mode: one image for
    ''' Rinzi and another for every other mode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        If gSystemMode = EnumSystemMode.Rinzi Then
            btnSelect.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
            btnCancel.BackgroundImage = My.Resources.Resources.臨時画面戻るボタン背景
        Else
            btnSelect.BackgroundImage = My.Resources.Resources.子育て画面戻るボタン背景
            btnCancel.BackgroundImage = My.Resources.Resources.子育て画面戻るボタン背景
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' Each record uses two sheet rows, and its Tag is stored only on the upper, even-numbered
        ' row; integer division then doubling maps either row to that upper row, e.g. active row 5
        ' gives (5 \ 2) * 2 = 4.
        Dim intRow As Integer = (eltList.ActivePosition.Row \ 2) * 2
        If Not eltList.Rows(intRow).Tag Is Nothing Then
            ' The caller reads Me.Tag after the form closes: an Object array of {person number as
            ' Long, nationality code as Integer}, or Nothing if no row was picked.
            Me.Tag = CType(eltList.Rows(intRow).Tag, Object())
        End If

        Me.Close()

    End Sub

    Private Sub eltList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eltList.DoubleClick

        ' Double-click and Enter both go through PerformClick, which raises Click only when the
        ' button can be selected, so while Select is disabled these paths do nothing.
        btnSelect.PerformClick()

    End Sub

    Private Sub eltList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles eltList.KeyDown

        ' KeyData includes modifier keys, so only a plain Enter matches; Shift+Enter and similar
        ' keys are ignored.
        Select Case e.KeyData
            Case Keys.Enter
                btnSelect.PerformClick()
        End Select

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '表示内容をクリア
        ClearListElTabelle(eltList, eltList.MaxRows)

        ' Select stays disabled until DoSearch finds at least one record, and Tag is reset so that
        ' Cancel leaves the form's result as Nothing.
        btnSelect.Enabled = False
        Tag = Nothing

        '個人名のフォントファミリーの設定
        SetFontFamilyForPersonName()

        With eltList
            ' These are ListCol values (PersonName, NowAddress0, MoveAddress0); halving them gives
            ' the sheet columns 1, 5 and 8, because each sheet column holds two list fields, one
            ' per row.
            Dim intTargetPositinos() As Integer = New Integer() {3, 10, 16}
            For intCounter As Integer = 0 To intTargetPositinos.Length - 1
                '名前・カナ列のフォントを取得
                Dim intColumnIndex As Integer = intTargetPositinos(intCounter) \ 2
                Dim origFontName As Font = .Columns(intColumnIndex).Font
                If Not origFontName Is Nothing Then
                    ' The column font is replaced only when the person-name font differs from the
                    ' current one.
                    Dim oldFontName As Font = GetFontForPersonName(.Columns(intColumnIndex).Font)
                    If Not oldFontName.Equals(origFontName) Then
                        .Columns(intColumnIndex).Font = oldFontName
                    End If
                End If
            Next
        End With

        ' The form is locked with a wait cursor here, while the search itself runs in Shown, so
        ' the window is painted before the query blocks; Form_Shown undoes both.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        Dim blnReturnValue As Boolean = DoSearch()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' DoSearch returns True even when no record matched, so the list can get focus while
        ' Select stays disabled.
        If blnReturnValue Then
            eltList.Focus()
        Else
            btnCancel.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Each value divided by 2 gives the sheet column. Even values are written to a record's upper
    ''' row and odd values to its lower row, e.g. PersonNameKana 2 is column 1 upper and PersonName
    ''' 3 is column 1 lower.
    ''' </summary>
    Private Enum ListCol As Integer
        Nationality = 0     '・国籍
        PersonNameKana = 2  '・カナ
        PersonName = 3      '・氏名
        PersonSex = 4       '・性別
        PersonAge = 5       '・年齢
        PersonBD = 6        '・生年月日
        PersonNo = 7        '・個人番号
        FamilyCode = 8      '・世帯コード
        RelationName = 9    '・続柄
        NowAddress0 = 10    '・現住所番地
        NowAddress1 = 11    '・現住所方書
        RegistrantDate = 12 '・住民日
        NowTelNumber = 13   '・電話
        DeleteDate = 14     '・消除日
        DeleteReason = 15   '・消除理由
        MoveAddress0 = 16   '・異動先住番
        MoveAddress1 = 17   '・異動方書
    End Enum

    Private Sub ClearListElTabelle(ByRef pControl As Sheet, ByRef intRowCount As Integer)
        'pControl = エルタベレコントロール

        With pControl
            If .MaxRows > 0 Then
                ' Clears only cell values over the whole sheet, then resizes the sheet to
                ' intRowCount rows and sets every remaining row Tag to Nothing, so stale
                ' selections cannot be returned.
                Dim NewRange As GrapeCity.Win.ElTabelle.Range = New GrapeCity.Win.ElTabelle.Range(0, 0, .MaxColumns - 1, .MaxRows - 1)
                .Clear(NewRange, GrapeCity.Win.ElTabelle.DataTransferMode.Value)
            End If

            .MaxRows = intRowCount
            For intRow As Integer = 0 To intRowCount - 1
                .Rows(intRow).Tag = Nothing
            Next

        End With

    End Sub

    ''' <summary>
    ''' Builds the person query and runs it with a 60-second timeout. It fills two sheet rows per
    ''' record and returns False when there is no condition, the query fails or filling throws; on
    ''' failure the list is emptied.
    ''' </summary>
    Private Function DoSearch() As Boolean

        If mSqlCondition Is Nothing Then
            Return False
        End If

        eltList.Redraw = False

        Dim blnOk As Boolean

        '個人データの取得 --------------------------------------------------
        Dim strSql As String = "SELECT p.*,v1.[翻訳１]AS[性別S],v2.[翻訳１]AS[消除事由S]"
        ' Nationality code 0 shows as 日本 and 1 as 外国; any other value shows as an empty string.
        strSql &= ",(CASE p.[国籍区分] WHEN 0 THEN '日本' WHEN 1 THEN '外国' ELSE '' END)AS[国籍区分S]"
        strSql &= "," & GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D]"
        strSql &= "," & GetSqlFieldCalcAge("p.[生年月日]") & "AS[年齢I]"
        strSql &= " FROM (" & TableRecipient("個人情報")
        ' LEFT JOINs keep persons whose sex or removal-reason code has no lookup entry; their
        ' display columns come back null.
        strSql &= " p LEFT JOIN " & TableAccept("v項目名_性別")
        strSql &= " v1 ON p.[性別]=v1.[キー１])"
        strSql &= " LEFT JOIN " & TableAccept("v項目名_消除事由")
        strSql &= " v2 ON p.[消除事由コード]=v2.[キー１]"
        ' The condition and order come from the caller unchanged, so they must be valid SQL
        ' fragments against the alias p.
        strSql &= " WHERE " & mSqlCondition
        strSql &= " ORDER BY " & mSqlOrder & ";"
        Dim rs As ADODB.Recordset = Nothing
        blnOk = gobjDB.RsSelect(strSql, rs, 60)  'オンラインのタイムアウト時間を 60秒に指定
        If blnOk = False Then
            ShowErrorMessageDB("個人情報の取得中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        Dim intDataRow As Integer
        If blnOk = True Then

            intDataRow = 0
            Try
                Do Until rs.EOF

                    ' The sheet grows by two rows per record: for the third record intDataRow is
                    ' 4, so MaxRows becomes 6.
                    eltList.MaxRows = intDataRow + 2
                    eltList.Rows(intDataRow).Height = 16
                    eltList.Rows(intDataRow + 1).Height = eltList.Rows(intDataRow).Height

                    '行罫線を表示
                    For intCol As Integer = 0 To eltList.MaxColumns - 1
                        ' An outline around each column's two cells makes the pair of rows read as
                        ' a single record.
                        eltList.SetBorder(New GrapeCity.Win.ElTabelle.Range(intCol, intDataRow, intCol, intDataRow + 1, GrapeCity.Win.ElTabelle.RangeStyle.Cell), New GrapeCity.Win.ElTabelle.BorderLine(Color.Black, GrapeCity.Win.ElTabelle.BorderLineStyle.Thin), GrapeCity.Win.ElTabelle.Borders.Outline)
                    Next

                    ' The Tag is stored on the upper row only; btnSelect_Click maps any active row
                    ' back to this one.
                    eltList.Rows(intDataRow).Tag = New Object() {GetDBLong(rs.Fields("個人番号").Value), GetDBInteger(rs.Fields("国籍区分").Value)}

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonNo \ 2, intDataRow + 1)
                    ' Numbers are zero-padded to 10 digits, e.g. 123 becomes 0000000123.
                    eltList.CellText = GetDBLong(rs.Fields("個人番号").Value).ToString.PadLeft(10, "0"c)

                    '国籍
                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.Nationality \ 2, intDataRow + 0)
                    eltList.CellText = GetDBString(rs.Fields("国籍区分S").Value)

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.FamilyCode \ 2, intDataRow + 0)
                    eltList.CellText = GetDBLong(rs.Fields("世帯コード").Value).ToString.PadLeft(10, "0"c)

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonName \ 2, intDataRow + 1)
                    eltList.CellText = GetDBString(rs.Fields("漢字氏名").Value)        '氏名
                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonNameKana \ 2, intDataRow + 0)
                    eltList.CellText = GetDBString(rs.Fields("カナ氏名").Value)        'カナ氏名

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonSex \ 2, intDataRow + 0)
                    eltList.CellText = GetDBString(rs.Fields("性別S").Value)        '性別

                    '生年月日
                    Dim dtBDate As Date = GetDBDate(rs.Fields("生年月日D").Value)
                    ' A date equal to the default Date value counts as absent, and the cell is
                    ' left blank.
                    If dtBDate <> Nothing Then
                        eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonBD \ 2, intDataRow + 0)
                        eltList.CellText = C日付.和暦変換(dtBDate, "gy.M.d", 1)
                    End If

                    Dim intAge As Integer = GetDBInteger(rs.Fields("年齢I").Value)
                    ' A negative age is treated as unknown and not shown.
                    If intAge >= 0 Then
                        eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.PersonAge \ 2, intDataRow + 1)
                        eltList.CellText = intAge.ToString
                    End If

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.RelationName \ 2, intDataRow + 1)
                    eltList.CellText = GetDBString(rs.Fields("続柄名").Value)

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.NowAddress0 \ 2, intDataRow + 0)
                    eltList.CellText = GetDBString(rs.Fields("現住所１").Value)
                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.NowAddress1 \ 2, intDataRow + 1)
                    eltList.CellText = GetDBString(rs.Fields("現住所２").Value)

                    '住民日
                    Dim dtRegDate As Date = GetDBDate(rs.Fields("住民日").Value)
                    If dtRegDate <> Nothing Then
                        eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.RegistrantDate \ 2, intDataRow + 0)
                        eltList.CellText = C日付.和暦変換(dtRegDate, "gy.M.d", 1)
                    End If

                    '消除日
                    Dim dtDelDate As Date = GetDBDate(rs.Fields("消除日").Value)
                    If dtDelDate <> Nothing Then
                        eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.DeleteDate \ 2, intDataRow + 0)
                        eltList.CellText = C日付.和暦変換(dtDelDate, "gy.M.d", 1)
                    End If
                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.DeleteReason \ 2, intDataRow + 1)
                    eltList.CellText = GetDBString(rs.Fields("消除事由S").Value)

                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.MoveAddress0 \ 2, intDataRow + 0)
                    eltList.CellText = GetDBString(rs.Fields("異動先住所１").Value)
                    eltList.CellPosition = New GrapeCity.Win.ElTabelle.Position(ListCol.MoveAddress1 \ 2, intDataRow + 1)
                    eltList.CellText = GetDBString(rs.Fields("異動先住所２").Value)

                    ' Advances past both rows of the current record before moving to the next
                    ' database row.
                    intDataRow = intDataRow + 2
                    rs.MoveNext()

                Loop
            Catch exDB As System.Exception
                ' Any exception while filling marks the search as failed, so the partly filled
                ' sheet is cleared below.
                ShowErrorMessageDB("個人情報の取得中にエラーが発生しました。", exDB.Message)
                blnOk = False
            Finally
                ' Closes the recordset whether filling finished or threw.
                rs.Close()
            End Try
            rs = Nothing
        End If

        If blnOk = False Then
            ClearListElTabelle(eltList, 0)
        End If

        ' MaxRows of at least 2 means one record was loaded; only then does the cursor go to the
        ' first cell and Select become usable.
        If blnOk = True AndAlso eltList.MaxRows >= 2 Then
            eltList.ActivePosition = New GrapeCity.Win.ElTabelle.Position(0, 0)
            btnSelect.Enabled = True
        End If

        ' Redraw is turned back on for every path that turned it off; the early Nothing return
        ' exits before Redraw is disabled.
        eltList.Redraw = True

        Return blnOk

    End Function

End Class
