' Runs the person search for the individual acceptance form and then shows the loaded record in
' the form's controls. The keyword search builds one shared FROM/WHERE clause. It first counts the
' matches and stops on zero or on more than 100 hits, then reads the rows into SearchListData
' entries and returns whatever SearchDataExtract makes of them. The two wrappers fix either the
' person-number filter or the name and birth-date filters. The display routines do no querying:
' they copy m-prefixed member values and parallel per-member arrays into text boxes, labels, the
' family grid and the progress-date grid, with mFormState set to Setting before the controls are
' changed. DoSearch_SetControl derives the accept button and function key 7 state from the
' progress code.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

#Region "定数"
#End Region

#Region "コントロール"
#End Region

#Region "メンバー変数"

    '個人給付情報/口座情報(受付フォーム関連のメンバー)

    '(進捗状況チェックのための参照用メンバー)

    '状態

    '続柄右クリックメニュー

#End Region

#Region "検索処理共通実行"
    ''' <summary>
    ''' Returns Nothing on a query failure, on an exception, or when the hit count is zero or above
    ''' 100; otherwise it returns the SearchDataExtract result. Long.MinValue in lngPersonNumber and
    ''' an empty or Nothing string in the other arguments mean "no filter". The ByRef arguments are
    ''' only read here.
    ''' </summary>
    Private Function doSearch_ActionKeywordSearch(ByRef strPersonKana As String, ByRef strPersonName As String, ByRef strPersonBD As String, ByRef lngPersonNumber As Long) As String

        Dim cmdSQLS As String = Nothing

        '--------------------------------------------------------------------------
        '  レコードセット取得
        '--------------------------------------------------------------------------

        Dim strWhere As String

        ' Pairs each 定額給付情報 row with every person sharing its 世帯コード. The gender lookup is a LEFT
        ' JOIN, so people without a matching translation still appear, with a null 性別S.
        strWhere = " FROM (" & TableAccept("定額給付情報") & " d" & _
                     " INNER JOIN " & TableRecipient("個人情報") & " p ON d.[世帯コード]=p.[世帯コード])" & _
                     " LEFT JOIN " & TableAccept("v項目名_性別") & " v1" & _
                     " ON p.[性別]=v1.[キー１]"
        ' Restricts rows to the current gSystemMode's 種別コード and to 状態フラグ values below 90.
        strWhere &= " WHERE d.[種別コード]=" & gSystemMode.ToString() & _
                    " AND d.[状態フラグ]<" & 90.ToString()

        ' Adds the family-person condition from GetSqlWhereFamilyPerson, qualified with the p.
        ' alias so it applies to the joined person table.
        strWhere &= " AND " & GetSqlWhereFamilyPerson(Long.MinValue, "p.")

        '完全一致検索 (個人番号)
        If lngPersonNumber <> Long.MinValue Then
            ' The number is appended as a bare numeric literal; being a Long, it needs no quoting.
            strWhere &= " AND p.[個人番号]=" & lngPersonNumber.ToString()
        End If

        '前方一致検索
        If Not String.IsNullOrEmpty(strPersonKana) Then
            ' The GetSQLOutWild result is appended without surrounding quotes, so it serves as the
            ' complete LIKE operand.
            Dim sKana As String = GetSQLOutWild(strPersonKana, 0)
            ' With IsUseSearchTrivialName set, either the registered kana name or the alias kana
            ' may match; the parentheses keep the OR from escaping the AND chain.
            If Me.IsUseSearchTrivialName Then
                strWhere &= " AND(p.[カナ氏名] LIKE " & sKana & _
                                    " OR p.[通称名カナ] LIKE " & sKana & ")"
            Else
                strWhere &= " AND p.[カナ氏名] LIKE " & sKana
            End If
        End If
        ' Same rule as the kana filter, applied to the kanji name and its alias column.
        If Not String.IsNullOrEmpty(strPersonName) Then
            Dim sKanji As String = GetSQLOutWild(strPersonName, 0)
            If Me.IsUseSearchTrivialName Then
                strWhere &= " AND(p.[漢字氏名] LIKE " & sKanji & _
                                    " OR p.[通称名漢字] LIKE " & sKanji & ")"
            Else
                strWhere &= " AND p.[漢字氏名] LIKE " & sKanji
            End If
        End If
        '生年月日
        If Not String.IsNullOrEmpty(strPersonBD) Then
            ' Single quotes are doubled because the value goes inside a quoted SQL literal.
            Dim sBD As String = strPersonBD.Replace("'", "''")
            ' The input length chooses the precision, and each underscore matches one character.
            ' For example, "198504" becomes LIKE '198504__', which matches every day of that
            ' month. Lengths other than 8, 6 or 4 add no birth-date condition.
            Select Case strPersonBD.Length
                Case 8  ' ＹＹＹＹＭＭＤＤ形式
                    strWhere &= " AND p.[生年月日]='" & sBD & "'"
                Case 6  ' ＹＹＹＹＭＭ形式
                    strWhere &= " AND p.[生年月日] LIKE '" & sBD & "__'"
                Case 4  ' ＹＹＹＹ形式
                    strWhere &= " AND p.[生年月日] LIKE '" & sBD & "____'"
            End Select
        End If

        '--------------------------------------------------------------------------
        ' 件数の取得
        '--------------------------------------------------------------------------

        Dim cmdCount As String = "SELECT Count(*)AS[件数]" & strWhere & ";"
        ' The count query shares strWhere with the data query, so both are filtered the same way.
        Dim rsCount As ADODB.Recordset = Nothing
        ' On failure, the database error text is shown and the search ends with Nothing.
        If gobjDB.RsSelect(cmdCount, rsCount, 60) = False Then
            ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
            rsCount = Nothing
            Return Nothing
        End If

        Dim doSearchB As Boolean = True

        '--------------------------------------------------------------------------
        ' 件数による対応
        '--------------------------------------------------------------------------

        Dim intCount As Integer = 0

        Try

            If rsCount.EOF = False Then
                intCount = GetDBInteger(rsCount.Fields("件数").Value)
            End If

            ' Only counts from 1 to 100 inclusive continue; 101 is the first count rejected.
            If intCount < 1 Then
                ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                doSearchB = False
            ElseIf 100 < intCount Then
                ShowErrorMessageCommon("該当する情報が " & 100.ToString() & "件以上存在します。" & vbCrLf & _
                                        "検索条件を確認してください。", Me.Text)
                doSearchB = False
            End If

        Catch ex As Exception

            ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
            doSearchB = False

        Finally
            ' The Finally block closes the count recordset even when reading the field throws.
            rsCount.Close()
            rsCount = Nothing

        End Try

        If doSearchB = False Then
            Return Nothing
        End If

        '--------------------------------------------------------------------------
        ' レコードセットオブジェクトの取得
        '--------------------------------------------------------------------------

        Dim cmdSQL As String = "SELECT d.[バーコード]AS[給付情報バーコード],p.*,v1.[翻訳１]AS[性別S]," _
                           & GetSqlFieldCharToDate("p.[生年月日]") & "AS[生年月日D],d.[支給番号]"
        ' Reuses the same FROM/WHERE as the count.
        cmdSQL &= strWhere
        ' The sort key follows the first filter entered: kana first, then kanji name, otherwise
        ' birth date.
        If Not String.IsNullOrEmpty(strPersonKana) Then
            cmdSQL &= " ORDER BY p.[カナ氏名]ASC,p.[漢字氏名]ASC,p.[生年月日]ASC"
        ElseIf Not String.IsNullOrEmpty(strPersonName) Then
            cmdSQL &= " ORDER BY p.[漢字氏名]ASC,p.[カナ氏名]ASC,p.[生年月日]ASC"
        Else
            cmdSQL &= " ORDER BY p.[生年月日]ASC,p.[カナ氏名]ASC,p.[漢字氏名]ASC"
        End If
        cmdSQL &= ";"
        Dim rsOpen As ADODB.Recordset = Nothing
        If gobjDB.RsSelect(cmdSQL, rsOpen, 60) = False Then
            ShowErrorMessageDB("検索中にエラーが発生しました。", gobjDB.エラー内容)
            rsOpen = Nothing
            Return Nothing
        End If

        Dim rsData() As SearchListData = Nothing

        '--------------------------------------------------------------------------
        ' レコード件数分のデータを作成
        '--------------------------------------------------------------------------

        Try
            If rsOpen.EOF Then
                ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                doSearchB = False
            Else
                ' The array is sized from the earlier count, and the loop reads exactly that many
                ' rows, advancing with MoveNext.
                ReDim rsData(intCount - 1)
                For i As Integer = 0 To intCount - 1

                    rsData(i) = New SearchListData

                    ' A non-empty ＤＶフラグ that parses to a nonzero DVFlag hides the names and birth
                    ' date, unless IsShowPersonDataDV is set. Those fields then keep their
                    ' defaults, while the barcode, gender and payment number are still filled.
                    Dim bKeepDV As Boolean = True
                    If GetDBString(rsOpen.Fields("ＤＶフラグ").Value) <> "" AndAlso _
                          CInt([Enum].Parse(GetType(DVFlag), GetDBString(rsOpen.Fields("ＤＶフラグ").Value))) <> 0 AndAlso _
                          Me.IsShowPersonDataDV = False Then
                        bKeepDV = False
                    End If

                    ' バーコード
                    rsData(i).バーコードS = GetDBString(rsOpen.Fields("給付情報バーコード").Value)

                    If bKeepDV = True Then
                        ' 氏名(漢字)
                        rsData(i).漢字氏名S = GetDBString(rsOpen.Fields("漢字氏名").Value)
                        ' 氏名(カタカナ)
                        rsData(i).カナ氏名S = GetDBString(rsOpen.Fields("カナ氏名").Value)
                        ' 生年月日
                        rsData(i).生年月日D = GetDBDate(rsOpen.Fields("生年月日D").Value)

                        '生年月日表記
                        rsData(i).生年月日表記S = GetSearchFormatBD(rsData(i).生年月日D)
                    End If

                    '性別
                    rsData(i).性別S = GetDBString(rsOpen.Fields("性別").Value)
                    ' 性別 holds the raw code and 性別S the translation from the joined v1 view.
                    rsData(i).性別表記S = GetDBString(rsOpen.Fields("性別S").Value)
                    '支給番号
                    rsData(i).支給番号S = GetDBLong(rsOpen.Fields("支給番号").Value).ToString().PadLeft(rsData(i).バーコードS.Length, "0"c)
                    ' The payment number just above is left-padded with zeros to the barcode's
                    ' length; for example, 42 with a 10-character barcode becomes 0000000042.
                    rsOpen.MoveNext()
                Next
            End If

        Catch ex As Exception

            ShowErrorMessageDB("検索中にエラーが発生しました。", ex.Message)
            doSearchB = False

        Finally
            rsOpen.Close()
            rsOpen = Nothing

        End Try

        ' SearchDataExtract runs only when every step succeeded; otherwise cmdSQLS is still
        ' Nothing.
        If doSearchB = True Then
            cmdSQLS = SearchDataExtract(rsData)
        End If

        Return cmdSQLS

    End Function

    ''' <summary>
    ''' Searches by person number only; the Nothing strings disable the name and birth-date filters.
    ''' </summary>
    Private Function doSearch_SearchParameter(ByRef lngPersonNumber As Long) As String
        Return doSearch_ActionKeywordSearch(Nothing, Nothing, Nothing, lngPersonNumber)
    End Function

    ''' <summary>
    ''' Searches by name and birth date; Long.MinValue disables the person-number filter.
    ''' </summary>
    Private Function doSearch_SearchPersonName(ByRef strPersonKana As String, ByRef strPersonName As String, ByRef strPersonBD As String) As String
        Return doSearch_ActionKeywordSearch(strPersonKana, strPersonName, strPersonBD, Long.MinValue)
    End Function

    ''' <summary>
    ''' Overridable so that derived forms can change the enablement rules.
    ''' </summary>
    Protected Overridable Sub DoSearch_SetControl()

        ' 受付日
        If m受付日D = Nothing Then
            ' With no recorded accept date, the server's current date is shown in Japanese-era
            ' form.
            txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")
        End If

        btnAcceptDate.Enabled = True
        txtAcceptDate.Enabled = True

        ' 受付ボタンControl
        Dim bNav As Boolean = False
        ' The range case depends on the numeric order of ProgressCode, from 審査001 through 振込001.
        ' 振込P enables accept only when the transfer result is 振込NG.
        Select Case m進捗状況I
            Case ProgressCode.審査001 To ProgressCode.振込001
                ' 初回受付～次回以降再振込
                bNav = True
            Case ProgressCode.辞退P
                ' 辞退
                bNav = True
            Case ProgressCode.振込P
                ' 仮振込
                bNav = m振込み結果I = TransferResultCode.振込NG
            Case Else
                bNav = False
        End Select
        ' Search-only mode always disables the accept button.
        btnAccept.Enabled = bNav And Not IsSearchOnly

        ' 受付を戻すボタンControl
        Dim bEnabled As Boolean = bNav And m進捗状況I < ProgressCode.発送001 And Not IsSearchOnly
        ' The undo button normally also needs progress below 発送001. For the "calsalin"
        ' GOVERNMENT_NAME, only the search-only flag matters.
        Select Case GOVERNMENT_NAME
            Case "calsalin"
                bEnabled = Not IsSearchOnly
        End Select
        ' Function key 7 carries the undo-accept action.
        objFunction(7).EnabledNormal = bEnabled

    End Sub

    '検索処理内部専用サブルーチン
    Private Sub doSearch_ShowData()
        '____________________________________________________________イベントＯＦＦ

        mFormState = FormState.Setting

        '____________________________________________________________画面クリア

        txtBarcode.Text = mバーコードS

        ' The accept date box is left unchanged when no accept date is recorded.
        If m受付日D <> Nothing Then
            txtAcceptDate.Text = C日付.和暦変換(m受付日D, "gy年M月d日")
        End If

        If Not String.IsNullOrEmpty(m受付場所S) Then
            lblAcceptPlace.Text = m受付場所S
        End If
        If Not String.IsNullOrEmpty(m受付端末S) Then
            lblAcceptTerminal.Text = m受付端末S
        End If

        '隠し用ラベルに受付処理等で変更される可能性のある値を格納
        '(値の変化を検出する為)
        lblAcceptDate.Text = txtAcceptDate.Text

        '____________________________________________________________代理人の表示制御

        Dim HIDE代理人B As Boolean = False
        ' The deputy label is made visible as soon as any deputy name is non-empty; a True flag
        ' means shown.
        For i As Integer = 0 To m代理人氏名S.Length - 1
            If Not String.IsNullOrEmpty(m代理人氏名S(i)) Then
                HIDE代理人B = True
                Exit For
            End If
        Next
        lblDeputy.Visible = HIDE代理人B

        ' The back-info and payment-sum displays are refreshed from the same member state.
        showBackInfoData()

        '-----------------------------------------------------------
        ' 処理理由(動的制御)
        '-----------------------------------------------------------

        If cmbReason.Items.Count > 0 Then

            ' Item 0 is the fallback, and the matching below starts at index 1. If no stored
            ' reason code matches, item 0 stays selected.
            cmbReason.SelectedIndex = 0

            '----------------------------------------
            ' 理由が設定されている
            '----------------------------------------

            Dim strReasonSearch As String = Nothing

            ' The numeric Tag picks which stored reason code is looked for. Any Tag other than 2,
            ' 5, 8 or 10 leaves no code to match.
            If cmbReason.Tag IsNot Nothing Then
                Select Case CInt(cmbReason.Tag)
                    Case 2
                        strReasonSearch = m返戻理由S
                    Case 5
                        strReasonSearch = m不備理由S
                    Case 8
                        strReasonSearch = m振込み障害理由S
                    Case 10
                        strReasonSearch = m返金理由S
                End Select
            End If

            If Not String.IsNullOrEmpty(strReasonSearch) Then
                For i As Integer = 1 To cmbReason.Items.Count - 1
                    If CType(cmbReason.Items(i), ComboItemString).Code.Equals(strReasonSearch) Then
                        cmbReason.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

        End If

        cmbReason.Enabled = True

        '-----------------------------------------------------------
        ' 再々受付理由
        '-----------------------------------------------------------
        If cmbAgain.Items.Count > 0 Then
            ' Unlike cmbReason, a missing match here leaves no item selected, and the search
            ' covers index 0 as well.
            cmbAgain.SelectedIndex = -1

            For i As Integer = 0 To cmbAgain.Items.Count - 1
                If CType(cmbAgain.Items(i), ComboItemString).Code.Equals(m組戻し理由S) Then
                    cmbAgain.SelectedIndex = i
                    Exit For
                End If
            Next

        End If

        cmbAgain.Enabled = True

        ' For example, 2 shows "2回"; zero or a negative value blanks the label.
        If m再送付番号I > 0 Then
            lblReprintCount.Text = m再送付番号I.ToString() & "回"
        Else
            lblReprintCount.Text = String.Empty
        End If

        ' The deficiency text is written only for a 審査NG result; otherwise the label is left as it
        ' was.
        If m審査結果I = InspectResultCode.審査NG Then
            lblProgressInfo.Text = m不備理由表記S
        End If

        showPaySum()

        lblLastBarcord.Text = m前年度バーコードS

        '送付番号を表示する項目が存在する場合
        If m送付番号L <> String.Empty Then
            ' A present send number is drawn in lblLastBarcord's color; an absent one shows the
            ' placeholder text in lblHasLastPayment's color.
            lblSendNo.ForeColor = lblLastBarcord.ForeColor
            lblSendNo.Text = m送付番号L.ToString()
        Else
            lblSendNo.ForeColor = lblHasLastPayment.ForeColor
            lblSendNo.Text = TEXT_APPLY_ATTRIBUTE_SEND_NO_NONE
        End If

        '-----------------------------------------------------------
        ' 世帯情報一覧
        '-----------------------------------------------------------
        doSearch_ShowDataListFamilyInfo()

        '-----------------------------------------------------------
        ' 進捗情報一覧
        '-----------------------------------------------------------

        doSearch_ShowDataProgressView()

        ' 進捗日付一覧
        doSearch_ShowDataProgressDateView()

        ' 常に１行目を表示
        Call showPersonData(0)

    End Sub

    ''' <summary>
    ''' Rebuilds the family grid with one row per household member, indexed by i into the parallel
    ''' member arrays. The person number is zero-padded to 10 digits, for example 123 becomes
    ''' 0000000123.
    ''' </summary>
    Private Sub doSearch_ShowDataListFamilyInfo()
        '世帯員一覧

        dgvFamilyInfo.Rows.Clear()

        '行数確保
        dgvFamilyInfo.RowCount = m世帯人数I

        For i As Integer = 0 To m世帯人数I - 1
            '----------------------------------------
            ' 2007.04.13 ＤＶならば、対象外。
            '            null値ではなく、Const定数値になっていた。
            '----------------------------------------
            Dim bKeepDV As Boolean = True
            ' The same DV rule as the search applies: any flag other than None hides the name and
            ' birth-date cells unless IsShowPersonDataDV is set.
            If mDV(i) <> DVFlag.None AndAlso _
                 Me.IsShowPersonDataDV = False Then
                bKeepDV = False
            End If

            Dim row As Integer = i
            dgvFamilyInfo.Rows(row).Tag = True
            ' The handler is attached before any Item assignment, so each cell replacement in this
            ' row is corrected as it happens.
            AddHandler dgvFamilyInfo.Rows(row).Cells.CollectionChanged, AddressOf familyInfoCells_CollectionChanged

            '★印
            Dim label As String = String.Empty
            ' The marker column combines ★ for a prior-year payment with the DVFlag member name
            ' when one is set.
            If mS前年支払一覧B(i) = True Then
                label = "★"
            End If
            If mDV(i) <> DVFlag.None Then
                label &= [Enum].GetName(GetType(DVFlag), mDV(i))
            End If
            dgvFamilyInfo.Item(0, row) = CreateCellTextBox(label)

            If bKeepDV = True Then
                dgvFamilyInfo.Item(1, row) = CreateCellTextBox(m漢字氏名S(i))
                dgvFamilyInfo.Item(9, row) = CreateCellTextBox(mカナ氏名S(i))
                dgvFamilyInfo.Item(5, row) = CreateCellTextBox(GetSearchFormatBD(m生年月日D(i)))
            End If

            '行年齢
            If m年齢I(i) >= 0 Then
                dgvFamilyInfo.Item(4, row) = CreateCellTextBox(m年齢I(i).ToString())
            End If

            '行続柄名
            dgvFamilyInfo.Item(2, row) = CreateCellTextBox(m続柄名S(i))
            '行性別
            dgvFamilyInfo.Item(3, row) = CreateCellTextBox(m性別S(i))

            '行消除事由
            dgvFamilyInfo.Item(8, row) = CreateCellTextBox(m消除事由S(i))

            '行住民区分
            Dim classificationKind As Integer = 0
            ' An empty value maps to kind 0. Non-numeric text, or a number with no
            ' PersonClassificationKind name (for example "7" when no member has value 7), maps to
            ' kind 1. Kind 0 takes color 0 and every other kind takes color 1.
            If String.IsNullOrEmpty(m住民区分S(i)) Then
                classificationKind = 0
            ElseIf Integer.TryParse(m住民区分S(i), classificationKind) = False Then
                classificationKind = 1
            ElseIf String.IsNullOrEmpty([Enum].GetName(GetType(PersonClassificationKind), classificationKind)) = True Then
                classificationKind = 1
            End If
            Select Case classificationKind
                Case 0
                    dgvFamilyInfo.Item(10, row) = CreateCellTextBox([Enum].GetName(GetType(PersonClassificationKind), classificationKind), COLOR_CLASSIFICATION(0))
                Case Else
                    dgvFamilyInfo.Item(10, row) = CreateCellTextBox([Enum].GetName(GetType(PersonClassificationKind), classificationKind), COLOR_CLASSIFICATION(1))
            End Select

            '行給付額
            dgvFamilyInfo.Item(6, row) = CreateCellTextBox(GetAmountMoneyText(m給付額I(i), mE給付辞退B(i), mE個人不支給B(i)))

            '行個人番号
            dgvFamilyInfo.Item(7, row) = CreateCellTextBox(m個人番号L(i).ToString().PadLeft(10, "0"c))

            '行加算対象項目
            Dim liste(m加算対象項目(i).Count - 1) As ComboItemString
            ' Copies each additional-attribute item into a ComboItemString for the combo cell;
            ' with no items, the list is empty.
            Dim attributeItem As ComboItemAttribute = Nothing
            For j As Integer = 0 To m加算対象項目(i).Count - 1
                attributeItem = CType(m加算対象項目(i).Item(j), ComboItemAttribute)
                liste(j) = New ComboItemString(attributeItem.Display, attributeItem.Code)
            Next
            dgvFamilyInfo.Item(col加算対象.Index, row) = CreateCellComboBox(liste, lblDV.ForeColor)

            '選択不可
            For j As Integer = 0 To dgvFamilyInfo.ColumnCount - 1
                ' Only combo-box cells stay editable; every other cell becomes read-only.
                dgvFamilyInfo.Item(j, row).ReadOnly = Not TypeOf dgvFamilyInfo.Item(j, row) Is System.Windows.Forms.DataGridViewComboBoxCell
            Next

            '----------------------------------------
            ' 却下
            '----------------------------------------
            If m給付額I(i) <= 0 OrElse mE給付辞退B(i) = True OrElse mE個人不支給B(i) = True Then
                ' The row turns red when the amount is zero or less, or when the member declined
                ' or is individually not paid; otherwise it is black. The selection color matches,
                ' so the red stays visible on the selected row.
                dgvFamilyInfo.Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.Red
                dgvFamilyInfo.Rows(i).DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Red
            Else
                dgvFamilyInfo.Rows(i).DefaultCellStyle.ForeColor = System.Drawing.Color.Black
                dgvFamilyInfo.Rows(i).DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
            End If

            ' Every row shares the one relationship context menu.
            dgvFamilyInfo.Rows(i).ContextMenuStrip = mContextMenu

        Next

        ' The first row is selected and scrolled into view only when the household has members.
        If m世帯人数I > 0 Then
            dgvFamilyInfo.Rows(0).Selected = True
            dgvFamilyInfo.FirstDisplayedScrollingRowIndex = 0
            dgvFamilyInfo.FirstDisplayedScrollingColumnIndex = 0
        End If

        dgvFamilyInfo.Refresh()

    End Sub

    ''' <summary>
    ''' Mono's grid inserts a cell set by grid.Item(column, row) before the one it replaces, so the
    ''' replaced cell that now follows it is dropped: each value stays in its column. Also serves
    ''' frm給付情報個別修正's family grid.
    ''' </summary>
    Friend Shared Sub familyInfoCells_CollectionChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Acts only on Add events that leave more cells than columns, and removes the cell just
        ' after the added one. For example, with 11 columns, an add at index 5 leaves 12 cells, so
        ' index 6 is removed.
        Dim cells As DataGridViewCellCollection = DirectCast(sender, DataGridViewCellCollection)
        If e.Action = System.ComponentModel.CollectionChangeAction.Add AndAlso cells.Count > DirectCast(e.Element, DataGridViewCell).DataGridView.ColumnCount Then
            cells.RemoveAt(cells.IndexOf(DirectCast(e.Element, DataGridViewCell)) + 1)
        End If
    End Sub

    ''' <summary>
    ''' Each date member has a fixed row, from 0 to 17, in column 0, so the grid needs at least 18
    ''' rows. Dates equal to Nothing are not written.
    ''' </summary>
    Private Sub doSearch_ShowDataProgressDateView()

        ' Scrolls back to the first cell before filling the grid.
        dgvProgressDate.FirstDisplayedCell = dgvProgressDate.Rows(0).Cells(0)

        If m発送日D <> Nothing Then
            dgvProgressDate.Rows(0).Cells(0).Value = m発送日D
        End If
        If m返戻日D <> Nothing Then
            dgvProgressDate.Rows(1).Cells(0).Value = m返戻日D
        End If
        If m再発送日D <> Nothing Then
            dgvProgressDate.Rows(2).Cells(0).Value = m再発送日D
        End If
        If m受付日D <> Nothing Then
            dgvProgressDate.Rows(3).Cells(0).Value = m受付日D
        End If
        If m審査日D <> Nothing Then
            dgvProgressDate.Rows(4).Cells(0).Value = m審査日D
        End If
        If m審査中設定日D <> Nothing Then
            dgvProgressDate.Rows(5).Cells(0).Value = m審査中設定日D
        End If
        If m口座情報登録日D <> Nothing Then
            dgvProgressDate.Rows(6).Cells(0).Value = m口座情報登録日D
        End If
        If m支給通知書発送日D <> Nothing Then
            dgvProgressDate.Rows(7).Cells(0).Value = m支給通知書発送日D
        End If
        If m振込み予定日D <> Nothing Then
            dgvProgressDate.Rows(8).Cells(0).Value = m振込み予定日D
        End If
        If m振込み日D <> Nothing Then
            dgvProgressDate.Rows(9).Cells(0).Value = m振込み日D
        End If
        If m辞退日D <> Nothing Then
            dgvProgressDate.Rows(10).Cells(0).Value = m辞退日D
        End If
        If m返金対象登録日D <> Nothing Then
            dgvProgressDate.Rows(11).Cells(0).Value = m返金対象登録日D
        End If
        If m返金依頼書発送日D <> Nothing Then
            dgvProgressDate.Rows(12).Cells(0).Value = m返金依頼書発送日D
        End If
        If m返金口座登録日D <> Nothing Then
            dgvProgressDate.Rows(13).Cells(0).Value = m返金口座登録日D
        End If
        If m返金データ作成日D <> Nothing Then
            dgvProgressDate.Rows(14).Cells(0).Value = m返金データ作成日D
        End If
        If m返金日D <> Nothing Then
            dgvProgressDate.Rows(15).Cells(0).Value = m返金日D
        End If
        If m返金受領書発送日D <> Nothing Then
            dgvProgressDate.Rows(16).Cells(0).Value = m返金受領書発送日D
        End If
        If m応援券発送日D <> Nothing Then
            dgvProgressDate.Rows(17).Cells(0).Value = m応援券発送日D
        End If

        ' Clears the current cell, so no date appears selected.
        dgvProgressDate.CurrentCell = Nothing

    End Sub

#End Region

End Class
