''' <summary>
''' Dialog that searches the bank master by branch-name kana, optionally limited to one bank code
''' given to the constructor, and hands the chosen branch back through Tag. The constructor stores
''' the code and calls ClearControl, which shows the bank name and empties the code if it does not
''' parse as an integer or matches no row. The search filters by bank only when that code survives.
''' Searching runs a COUNT query first and fills the grid only for 1 to 100 matches, reusing the
''' same FROM/WHERE text. Selecting by button, double-click or Enter copies the current row into Tag
''' and closes; Cancel closes with Tag still Nothing from ClearControl.
''' </summary>
Public Class frm銀行支店検索
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Grid column positions used both when filling rows and when reading the selected row, so they
    ''' must match the grid's column order.
    ''' </summary>
    Private Enum SearchCol As Integer
        銀行コードC = 0
        支店コードC = 1
        銀行名C = 2
        支店名C = 3
        支店名カナC = 4
    End Enum

    ''' <summary>
    ''' After ClearControl this is either empty or a code that parsed as an Integer and matched a
    ''' bank row, which is why the search can append it to the SQL as a number.
    ''' </summary>
    Private mBankCode As String

    ''' <summary>
    ''' The argument is only read; Nothing is treated like an empty code, meaning no bank filter.
    ''' </summary>
    Public Sub New(ByRef strBankCode As String)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If strBankCode IsNot Nothing Then
            mBankCode = strBankCode
        Else
            mBankCode = String.Empty
        End If

        ClearControl()

    End Sub

    Protected Overrides Sub SetModeImage()

        Dim mode As ColorModeIndex = ColorMode
        btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(mode)
        btnSelect.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        '入力チェック
        Dim strNameKana As String = txtNameKana.Text.Trim

        ' Input is trimmed first, so a value of only spaces is rejected here.
        If strNameKana.Length < 1 Then
            Me.ShowErrorMessageInput("支店名を入力してください。")
            Me.txtNameKana.Select()

            Exit Sub
        End If

        strNameKana = GetBankText(strNameKana, 0)

        '検索情報の設定
        Me.Cursor = Cursors.WaitCursor
        ' The whole form is disabled while querying so no second search or selection can start; it
        ' is re-enabled near the end whatever the outcome.
        Me.Enabled = False
        Me.dgvSearchInfo.Rows.Clear()

        Dim blnFind As Boolean
        Dim strSQL As String

        ' Holds only the FROM/WHERE part so the count query and the row query below share exactly
        ' the same condition.
        strSQL = " FROM " & Me.TableAccept("銀行マスタ") _
               & " WHERE [支店名カナ] LIKE " & GetSQLOutWild(strNameKana, 0)

        If mBankCode.Length > 0 Then
            strSQL &= " AND CAST([銀行コード] AS int)=" & mBankCode
        End If

        Dim rs As ADODB.Recordset

        rs = Nothing
        blnFind = gobjDB.RsSelect("SELECT COUNT(*)AS[件数]" & strSQL & ";", rs, 60)

        If blnFind = False Then
            Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If blnFind = True Then '検索処理
            Dim lngCount As Long

            lngCount = 0

            Try
                '該当データ件数取得
                If rs.EOF = False Then
                    lngCount = GetDBLong(rs.Fields("件数").Value)
                End If

                If lngCount < 1 Then '該当データなし
                    Me.ShowErrorMessageCommon("該当する情報がありません。", Me.Text)
                    blnFind = False

                    ' Jumping out of the Try still runs Finally, so the count recordset is closed
                    ' before the row query reuses rs.
                    GoTo FindNextStep1
                End If

                ' Counts from 1 to 100 go on to the row query; for example 101 matches stops here
                ' and shows the message instead of loading rows.
                If lngCount > 100 Then '該当データ件数オーバー
                    Me.ShowErrorMessageCommon("該当する情報が " & (100).ToString & "件以上存在します。" _
                                            & vbCrLf & "検索条件を確認してください。", Me.Text)
                    blnFind = False
                End If

            Catch Except As Exception

                Me.ShowErrorMessageDB("検索準備中にエラーが発生しました。", Except.Message)
                blnFind = False
            Finally

                rs.Close()
                rs = Nothing

            End Try
        End If

FindNextStep1:

        If blnFind = True Then
            '検索実行
            strSQL = "SELECT *" & strSQL

            strSQL &= " ORDER BY [支店名カナ] ASC,[支店コード] ASC,[銀行名カナ] ASC,[銀行コード] ASC"

            strSQL &= ";"
            '検索実行
            blnFind = gobjDB.RsSelect(strSQL, rs, 60)

            If blnFind = False Then
                Me.ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If blnFind = True Then '検索確定
            Dim mas As String()

            Try
                Do Until rs.EOF
                    ' A new array is sized to the grid's column count for each row; any columns
                    ' beyond the five filled here stay Nothing.
                    ReDim mas(Me.dgvSearchInfo.ColumnCount - 1)
                    'Select句の格納位置のデータを抽出
                    mas(SearchCol.銀行コードC) = GetDBString(rs.Fields("銀行コード").Value)
                    mas(SearchCol.支店コードC) = GetDBString(rs.Fields("支店コード").Value)
                    mas(SearchCol.銀行名C) = GetDBString(rs.Fields("銀行名").Value)
                    mas(SearchCol.支店名C) = GetDBString(rs.Fields("支店名").Value)
                    mas(SearchCol.支店名カナC) = GetDBString(rs.Fields("支店名カナ").Value)
                    'データグリッドに設定
                    Me.dgvSearchInfo.Rows.Add(mas)
                    rs.MoveNext()
                Loop

            Catch Except As Exception

                Me.ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", Except.Message)
                blnFind = False
            Finally
                rs.Close()
                rs = Nothing
            End Try

            ' On a read failure partway through, rows already added are removed so a partial list
            ' is never left selectable.
            If blnFind = False Then
                Me.dgvSearchInfo.Rows.Clear()
            End If

        End If

        '検索終了
        Me.dgvSearchInfo.PerformLayout()
        Me.dgvSearchInfo.Refresh()
        ' Lets the grid repaint before the form is re-enabled.
        Application.DoEvents()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' Select is usable only when rows were loaded; every failure or rejected count leaves it
        ' disabled.
        Me.btnSelect.Enabled = blnFind
        If blnFind = True Then
            Me.dgvSearchInfo.Focus()
        Else
            Me.txtNameKana.Select()
        End If

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        Dim dgv As DataGridViewRow

        dgv = Me.dgvSearchInfo.CurrentRow
        If dgv Is Nothing Then
            Me.ShowErrorMessageCommon("指定する支店を選択してください。", Me.Text)
            dgvSearchInfo.Focus()
            Exit Sub
        End If

        ' Tag order is bank code, bank name, branch code, branch name, which differs from the grid
        ' column order.
        Dim ary(3) As String
        ary(0) = CStr(dgv.Cells(SearchCol.銀行コードC).Value)
        ary(1) = CStr(dgv.Cells(SearchCol.銀行名C).Value)
        ary(2) = CStr(dgv.Cells(SearchCol.支店コードC).Value)
        ary(3) = CStr(dgv.Cells(SearchCol.支店名C).Value)

        ' The caller reads the result from Tag after the dialog closes.
        Me.Tag = ary

        Me.Close()

    End Sub

    Private Sub dgvSearchInfo_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchInfo.CellDoubleClick
        '項目クリック時

        If e.RowIndex >= 0 Then
            Me.btnSelect.PerformClick()
        End If

    End Sub

    Private Sub dgvSearchInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchInfo.KeyDown
        'キーダウン時

        Select Case e.KeyData
            Case Keys.Enter
                Me.btnSelect.PerformClick()
        End Select

    End Sub

    Private Sub txtNameKana_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNameKana.KeyDown
        'キーダウン時

        Select Case e.KeyData
            Case Keys.Enter
                Me.btnSearch.PerformClick()
        End Select

    End Sub

    Private Sub ClearControl()

        If mBankCode.Length > 0 Then

            Dim strSQL As String

            Dim rs As ADODB.Recordset
            Dim blnFind As Boolean
            Dim intBankCode As Integer

            rs = Nothing
            ' A code that does not parse skips the lookup and is cleared below, which turns the
            ' bank filter off.
            blnFind = Integer.TryParse(mBankCode, intBankCode)

            If blnFind = True Then
                strSQL = "SELECT TOP 1 [銀行名] FROM " & Me.TableAccept("銀行マスタ") _
                       & " WHERE CAST([銀行コード] AS int)=" & intBankCode.ToString & ";"

                blnFind = gobjDB.RsSelect(strSQL, rs, 60)
            End If

            If blnFind = True Then
                Try
                    ' No matching row counts as a failure, so an unknown bank code is cleared as
                    ' well.
                    blnFind = rs.EOF = False
                    If blnFind = True Then '銀行名取得
                        Me.lblNameBank.Text = GetDBString(rs.Fields("銀行名").Value)
                    End If

                Catch ex As Exception

                    blnFind = False
                Finally

                    rs.Close()
                    rs = Nothing

                End Try
            End If

            If blnFind = False Then
                mBankCode = String.Empty
            End If
        End If


        ' With no bank, the bank name label is hidden and the kana input moves up to the search
        ' button's row.
        If mBankCode.Length < 1 Then '銀行コード未指定時
            Me.lblH_NameBank.Visible = False
            Me.lblNameBank.Visible = False
            Me.lblH_NameKana.Top = Me.btnSearch.Top
            Me.txtNameKana.Top = Me.btnSearch.Top
        End If

        Me.txtNameKana.Text = String.Empty

        Me.dgvSearchInfo.Rows.Clear()
        Me.dgvSearchInfo.Refresh()

        Me.btnSelect.Enabled = False

        ' Tag is reset so closing without a selection returns Nothing to the caller.
        Me.Tag = Nothing

    End Sub

End Class
