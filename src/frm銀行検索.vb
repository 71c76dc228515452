' Bank lookup dialog: the user types a kana bank name and the form loads matching rows from the
' bank master table into a grid. The selected row's code and name go back to the caller through
' Tag. The search runs two queries in order. A count query first rejects an empty result or one
' over 100 distinct bank codes, and only then does a listing query fill the grid. Tag stays
' Nothing unless a row is selected, so a caller can read Nothing after the form closes as no
' selection.
Option Explicit On

Public Class frm銀行検索
    Inherits frm受付系画面ベース

#Region "コンストラクタ"
    ''' <summary>
    ''' Clearing after designer setup starts the dialog with an empty grid, the select button
    ''' disabled and Tag set to Nothing.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ClearControl()

    End Sub
#End Region

#Region "定数定義"
    '********************************************************************************
    '列名称定数
    '********************************************************************************
    Private Enum SearchCol
        銀行コードC
        銀行名C
        銀行名カナC
    End Enum
#End Region

#Region "オーバーライド関数"
    ''' <summary>
    ''' The search button takes its background from a different image set than the select and cancel
    ''' buttons, both chosen by ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        With Me
            .btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(ColorMode)
            .btnSelect.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ColorMode)
            .btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ColorMode)
        End With
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' キャンセルボタン押下時の処理
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here leaves Tag as ClearControl set it, so the caller sees no selection.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 検索ボタン押下時の処理
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The trimmed kana text is the search key, whatever the variable is called; empty input
        ' stops with focus back in the text box.
        Dim YearMonth As String = Me.txtNameKana.Text.Trim
        If YearMonth.Length < 1 Then
            ShowErrorMessageInput("支店名を入力してください。")
            Call txtNameKana.Select()
            Exit Sub
        End If

        ' The converted key feeds both the count query and the listing query, so both filter on
        ' the same text.
        YearMonth = GetBankText(YearMonth, 0)
        Dim bRet As Boolean = False

        ' The form stays disabled under a wait cursor until the grid is refreshed further down,
        ' whichever way the search ends.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        With Me.dgvSearchInfo
            Call .Rows.Clear()
            '*******************************************************
            '件数の取得 2007/06/13
            '*******************************************************
            Dim sSQL As String = "SELECT COUNT(DISTINCT [銀行コード])AS[件数] FROM " & TableAccept("銀行マスタ")
            ' The count uses GetSQLOutWild for its LIKE pattern, while the listing query builds
            ' its own prefix pattern.
            sSQL &= " WHERE [銀行名カナ] LIKE " & GetSQLOutWild(YearMonth, 0)
            sSQL &= ";"
            Dim dtRs As ADODB.Recordset = Nothing
            bRet = gobjDB.RsSelect(sSQL, dtRs, 60)
            If bRet = False Then ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)

            ' RecordCount stays 0 when the recordset is at EOF, so that case is reported as no
            ' match. For example, 0 is refused, 100 proceeds and 101 is refused as too many.
            Dim RecordCount As Long = 0
            If bRet Then
                Try
                    If dtRs.EOF = False Then
                        RecordCount = GetDBLong(dtRs.Fields("件数").Value)
                    End If
                    If (RecordCount < 1) Then
                        ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                        bRet = False
                    Else
                        If RecordCount > 100 Then
                            ShowErrorMessageCommon("該当する情報が " & CStr(100) & "件以上存在します。" & vbCrLf & "検索条件を確認してください。", Me.Text)
                            bRet = False
                        End If
                    End If
                Catch ex As Exception
                    ShowErrorMessageDB("検索準備中にエラーが発生しました。", ex.Message)
                    bRet = False
                Finally
                    ' This Finally is reached only after RsSelect succeeded, and it closes the
                    ' recordset whether or not reading the count failed.
                    dtRs.Close()
                    dtRs = Nothing
                End Try
            End If
            '*******************************************************

            If bRet Then
                sSQL = "SELECT DISTINCT [銀行コード],[銀行名],[銀行名カナ] FROM " & TableAccept("銀行マスタ")
                ' Doubled single quotes keep the input inside the SQL literal, and the trailing %
                ' makes this a prefix match, e.g. ミツ becomes LIKE 'ミツ%'.
                sSQL &= " WHERE [銀行名カナ] LIKE '" & YearMonth.Replace("'", "''") & "%'"
                sSQL &= " ORDER BY [銀行名カナ]ASC,[銀行コード]ASC"
                sSQL &= ";"
                bRet = gobjDB.RsSelect(sSQL, dtRs, 60)
                If bRet = False Then ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", gobjDB.エラー内容)
            End If

            If bRet Then
                Try
                    Do While dtRs.EOF = False
                        ' The array is sized to the grid's column count and filled by SearchCol
                        ' positions, so the grid's first three columns must be code, name and kana
                        ' in that order.
                        Dim iParam(.ColumnCount - 1) As String
                        iParam(SearchCol.銀行コードC) = GetDBString(dtRs.Fields("銀行コード").Value)
                        iParam(SearchCol.銀行名C) = GetDBString(dtRs.Fields("銀行名").Value)
                        iParam(SearchCol.銀行名カナC) = GetDBString(dtRs.Fields("銀行名カナ").Value)
                        .Rows.Add(iParam)
                        dtRs.MoveNext()
                    Loop
                Catch ex As Exception
                    ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", ex.Message)
                    bRet = False
                Finally
                    dtRs.Close()
                    dtRs = Nothing
                End Try
                ' If reading fails partway through the loop, rows already added are removed so no
                ' partial list is left showing.
                If bRet = False Then Call .Rows.Clear()
            End If

            Call .PerformLayout()
            Call Me.dgvSearchInfo.Refresh()
            ' DoEvents lets the grid repaint before the form is enabled again.
            Call Application.DoEvents()
            Me.Enabled = True
            Me.Cursor = Cursors.Default

            ' Selection is possible only after a list loads successfully; otherwise focus goes
            ' back to the input box for another try.
            Me.btnSelect.Enabled = bRet

            If bRet Then
                Call Me.dgvSearchInfo.Focus()
            Else
                Call Me.txtNameKana.Select()
            End If
        End With

    End Sub

    ''' <summary>
    ''' 選択ボタン押下時の処理
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' CurrentRow is Nothing when the grid has no rows, for example before any successful
        ' search.
        Dim r As DataGridViewRow = Me.dgvSearchInfo.CurrentRow
        If r Is Nothing Then
            ShowErrorMessageCommon("指定する支店を選択してください。", Me.Text)
            Call Me.dgvSearchInfo.Focus()
            Exit Sub
        End If

        ' Cell 0 holds the bank code and cell 1 the bank name, following SearchCol order. The
        ' caller reads this two-element array from Tag after Close.
        Dim Ret(1) As String
        Ret(0) = CStr(r.Cells(0).Value)
        Ret(1) = CStr(r.Cells(1).Value)

        Me.Tag = Ret
        Me.Close()
    End Sub

    ''' <summary>
    ''' 一覧のダブルクリック時イベント
    ''' </summary>
    Private Sub dgvSearchInfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchInfo.CellDoubleClick
        ' A RowIndex of -1 means the header row, so double-clicking a header does not select
        ' anything.
        If e.RowIndex >= 0 Then btnSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' 一覧のEnterキー押下イベント
    ''' </summary>
    Private Sub dgvSearchInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchInfo.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' PerformClick does nothing while the select button is disabled, so Enter has no
                ' effect until a search has succeeded.
                btnSelect.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' 銀行名(カナ)欄のKeyDown時イベント
    ''' </summary>
    Private Sub txtNameKana_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNameKana.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                btnSearch.PerformClick()
        End Select
    End Sub

#End Region

#Region "その他サブルーチン"
    ''' <summary>
    ''' コントロールクリア
    ''' </summary>
    Private Sub ClearControl()
        ' The input, grid, select button and Tag are all reset together, so no earlier result or
        ' selection survives.
        Me.txtNameKana.Text = String.Empty
        Me.dgvSearchInfo.Rows.Clear()
        Me.dgvSearchInfo.Refresh()
        Me.btnSelect.Enabled = False
        Me.Tag = Nothing
    End Sub

#End Region

End Class
