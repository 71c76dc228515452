''' <summary>
''' Lets the user view and edit item-name master rows for one category at a time in the elt項目名 grid.
''' On Shown the manager object is created, the categories are loaded into cbo種別 and the first one
''' is selected, which fills the grid through the combo's SelectedIndexChanged handler. Each fill
''' re-queries the manager, relabels the attribute headers from the cached category record, and
''' opens the grid for editing only when the user may update the database. Register validates the
''' grid, collects the rows that have a code into an array, hands it to the manager, then refills
''' the grid.
''' </summary>
Public Class frm項目名登録

    ''' <summary>
    ''' Grid column indexes 0 to 9; the two aliases bound the column range that the input checks
    ''' reset and scan.
    ''' </summary>
    Private Enum col
        項目CD
        項目名
        属性１
        属性２
        属性３
        属性４
        属性５
        属性６
        属性７
        属性８

        入力開始列 = 項目CD
        入力終了列 = 属性８
    End Enum

    Private mobj項目名管理 As C項目名管理
    ''' <summary>
    ''' Category records copied in the same loop that fills the combo, so index i here matches combo
    ''' index i and is looked up by SelectedIndex.
    ''' </summary>
    Private mobj項目種別 As C項目名管理.st項目名()

    Private Sub cmd戻る_Click(sender As System.Object, e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub frm項目名登録_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        一覧１行高さ = elt項目名.Rows(0).Height


        Me.Cursor = Cursors.WaitCursor

        Call 一覧クリア(elt項目名)

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub frm項目名設定_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        Dim ret As Boolean
        Dim msg As String = ""

        ' Every later method uses this manager, so it must exist before the combo is first filled
        ' or selected.
        mobj項目名管理 = New C項目名管理

        ret = 項目種別表示(msg)

        If ret = True Then
            ' Disabling the combo makes the change handler skip the reset to -1; re-enabling and
            ' then selecting 0 fires one reload for the first category, even if index 0 was
            ' already selected.
            With cbo種別
                .Enabled = False
                .SelectedIndex = -1
                .Enabled = True
                .SelectedIndex = 0
            End With
            Me.ActiveControl = cbo種別
        Else
            Call メッセージ表示_エラー(msg)
        End If

    End Sub

    ''' <summary>
    ''' The function value is set only at the end, so both a failed search and an empty category
    ''' list return False with strメッセージ set, and Shown shows it as an error.
    ''' </summary>
    Private Function 項目種別表示(ByRef strメッセージ As String) As Boolean

        Dim ret As Boolean = False
        Dim Msg As String
        Dim objコンボアイテム As Cコンボアイテム
        Dim i As Integer

        With mobj項目名管理
            If .項目種別名検索() = False Then

                strメッセージ = "項目種別名情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)

                Exit Function
            End If

            ret = True

            '検索データがない時は警告メッセージを表示して終了
            If .項目名件数 = 0 Then
                strメッセージ = "項目種別名のマスタデータが登録されていません。"
                Exit Function
            End If

            ReDim mobj項目種別(.項目名件数 - 1)
            objコンボアイテム = New Cコンボアイテム

            '項目種別名一覧情報の取得
            For i = 0 To .項目名件数 - 1
                ' The combo shows 翻訳１ and stores キー１ as its value; SelectedValue is later passed
                ' as the category key for searching and registering.
                objコンボアイテム.アイテム追加(.項目名(i).翻訳１, .項目名(i).キー１)
                mobj項目種別(i) = .項目名(i)
            Next

            objコンボアイテム.コンボ設定(cbo種別)
            objコンボアイテム = Nothing
        End With

        項目種別表示 = ret
    End Function

    ''' <summary>
    ''' intIndex defaults to -1 when called after a registration, which leaves the current header
    ''' captions unchanged.
    ''' </summary>
    Private Sub 項目名設定表示(ByVal str項目種別 As String, Optional ByVal intIndex As Integer = -1)

        Dim ret As Boolean = False
        Dim i As Integer
        Dim Msg As String

        elt項目名.EditType = GrapeCity.Win.ElTabelle.EditType.ReadOnly
        cmd登録.Enabled = False

        Call 一覧クリア(elt項目名)

        With mobj項目名管理

            If intIndex >= 0 Then
                With elt項目名
                    ' Headers are shifted by one field against the record: column 2 (属性１) shows
                    ' 翻訳２, column 3 shows 属性１, and so on up to column 9 showing 属性７.
                    .ColumnHeaders(2).Caption = mobj項目種別(intIndex).翻訳２
                    .ColumnHeaders(3).Caption = mobj項目種別(intIndex).属性１
                    .ColumnHeaders(4).Caption = mobj項目種別(intIndex).属性２
                    .ColumnHeaders(5).Caption = mobj項目種別(intIndex).属性３
                    .ColumnHeaders(6).Caption = mobj項目種別(intIndex).属性４
                    .ColumnHeaders(7).Caption = mobj項目種別(intIndex).属性５
                    .ColumnHeaders(8).Caption = mobj項目種別(intIndex).属性６
                    .ColumnHeaders(9).Caption = mobj項目種別(intIndex).属性７
                End With
            End If

            '項目名データ検索
            If .項目名検索(str項目種別) = False Then
                Msg = "項目名情報の取得でエラーが発生しました。"
                Msg = メッセージ編集(Msg, .エラー内容)
                Call メッセージ表示_エラー(Msg)
                Exit Sub
            End If

            ret = True

            ' Painting is suspended while every cell is written and resumed at the end; the early
            ' exit on search failure leaves Redraw unchanged.
            elt項目名.Redraw = False

            elt項目名.MaxRows = .項目名件数

            For i = 0 To .項目名件数 - 1
                With .項目名(i)
                    ' Rows are filled with the same one-field shift as the headers, and 項目名登録
                    ' reverses it when saving.
                    elt項目名.Item(col.項目CD, i).Value = .キー１

                    elt項目名.Item(col.項目名, i).Value = .翻訳１
                    elt項目名.Item(col.属性１, i).Value = .翻訳２
                    elt項目名.Item(col.属性２, i).Value = .属性１
                    elt項目名.Item(col.属性３, i).Value = .属性２
                    elt項目名.Item(col.属性４, i).Value = .属性３
                    elt項目名.Item(col.属性５, i).Value = .属性４
                    elt項目名.Item(col.属性６, i).Value = .属性５
                    elt項目名.Item(col.属性７, i).Value = .属性６
                    elt項目名.Item(col.属性８, i).Value = .属性７

                End With
            Next

            ' Only users with update rights get an editable grid, one extra blank row for new
            ' input and an enabled register button; everyone else gets a read-only list.
            If gobjユーザー.IsＤＢ更新可 = True Then
                elt項目名.EditType = GrapeCity.Win.ElTabelle.EditType.Normal
                elt項目名.MaxRows += 1

                cmd登録.Enabled = True
            End If

            elt項目名.Redraw = True

        End With
    End Sub

    Private Sub cmd登録_Click(sender As System.Object, e As System.EventArgs) Handles cmd登録.Click

        Dim ret As Boolean
        Dim Msg As String = ""

        ' 入力チェック shows its own warning on failure; the missing-code check only highlights rows, so
        ' its result is turned into a confirmation instead.
        ret = 入力チェック()

        If ret = True Then
            ret = 項目コード未入力チェック()

            If ret = False Then
                Msg = "項目コードが未入力の行のデータは登録されません。" & vbCrLf
                Msg = Msg & "項目コードが入力されている行のデータのみ登録します。よろしいですか？"
                ret = メッセージ表示_確認(Msg)
            End If

            If ret = True Then
                Me.Cursor = Cursors.WaitCursor
                ret = 項目名登録(Msg)
                Me.Cursor = Cursors.Default

                If ret = False Then
                    Call メッセージ表示_エラー(Msg)
                Else
                    Call メッセージ表示_情報(Msg)

                    'データ再表示
                    Call 項目名設定表示(cbo種別.SelectedValue.ToString)
                End If
            End If

        End If

    End Sub

    Private Function 入力チェック() As Boolean

        Dim msg As String = ""
        Dim ret As Boolean = False

        With elt項目名
            .Redraw = False

            ' Resets columns 0 to 9 of every row to the normal color so highlights from an earlier
            ' attempt are cleared before the checks paint new ones.
            .CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, elt項目名.MaxRows - 1)
            .CellBackColor = 正常背景色

            If 未入力チェック() = False Then
                msg = "未入力の欄があるため登録できません。"
                GoTo EndRoutine
            End If

            If 重複入力チェック() = False Then
                msg = "同一の項目コードが複数設定されているため登録できません。"
                GoTo EndRoutine
            End If

            ret = True
EndRoutine:
            .Redraw = True
        End With

        If ret = False Then
            Call メッセージ表示_警告(msg)
        End If

        入力チェック = ret

    End Function

    Private Function 未入力チェック() As Boolean

        Dim row As Integer

        未入力チェック = True

        ' Rows without a code are ignored; a row with a code but a blank name has its name cell
        ' marked and makes the result False.
        For row = 0 To elt項目名.MaxRows - 1

            If elt項目名.Item(col.項目CD, row).Text.Trim.Length <> 0 Then

                With elt項目名.Item(col.項目名, row)
                    If .Text.Trim.Length = 0 Then
                        .BackColor = エラー背景色
                        未入力チェック = False
                    End If
                End With

            End If

        Next

    End Function

    Private Function 重複入力チェック() As Boolean

        Dim row As Integer
        Dim rowサブ As Integer

        重複入力チェック = True

        ' Compares every pair of rows, skipping pairs whose first row has an empty code. TrimEnd
        ' keeps leading spaces, so "A01" and "A01 " match but " A01" and "A01" do not; both cells
        ' of each match are marked.
        For row = 0 To elt項目名.MaxRows - 2

            For rowサブ = row + 1 To elt項目名.MaxRows - 1

                If elt項目名.Item(col.項目CD, row).Text.Trim.Length <> 0 Then
                    If elt項目名.Item(col.項目CD, row).Text.TrimEnd = elt項目名.Item(col.項目CD, rowサブ).Text.TrimEnd Then
                        重複入力チェック = False
                        elt項目名.Item(col.項目CD, row).BackColor = エラー背景色
                        elt項目名.Item(col.項目CD, rowサブ).BackColor = エラー背景色
                    End If
                End If

            Next

        Next

    End Function

    ''' <summary>
    ''' Returns False when a row has no code but text in any of columns 0 to 9; that whole row,
    ''' across all grid columns, is painted in the warning color. Exit For leaves only the column
    ''' loop, so later rows are still checked.
    ''' </summary>
    Private Function 項目コード未入力チェック() As Boolean

        Dim row As Integer
        Dim intCol As Integer

        項目コード未入力チェック = True

        For row = 0 To elt項目名.MaxRows - 1
            If elt項目名.Item(col.項目CD, row).Text.Trim.Length = 0 Then

                For intCol = 0 To col.入力終了列
                    With elt項目名.Item(intCol, row)
                        If .Text.Trim.Length <> 0 Then
                            With elt項目名
                                .CellRange = New GrapeCity.Win.ElTabelle.Range(0, row, .MaxColumns - 1, row)
                                .CellBackColor = 警告背景色
                            End With
                            項目コード未入力チェック = False
                            Exit For
                        End If
                    End With
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Only rows with a code are collected, so rows without one are silently dropped. The function
    ''' value stays False unless the manager call succeeds.
    ''' </summary>
    Private Function 項目名登録(ByRef strメッセージ As String) As Boolean

        Dim row As Integer
        Dim n As Integer
        Dim Item() As C項目名管理.st項目名 = {}

        For row = 0 To elt項目名.MaxRows - 1

            If elt項目名.Item(col.項目CD, row).Text.Trim.Length <> 0 Then
                ' The array starts empty with an upper bound of -1, so the first ReDim gives one
                ' element and n always points at the newly added element.
                ReDim Preserve Item(Item.GetUpperBound(0) + 1)

                n = Item.GetUpperBound(0)

                Item(n).項目種別 = cbo種別.SelectedValue.ToString
                Item(n).キー１ = elt項目名.Item(col.項目CD, row).Text.TrimEnd
                ' The second key is always stored as "0" for rows saved from this screen.
                Item(n).キー２ = "0"

                Item(n).翻訳１ = elt項目名.Item(col.項目名, row).Text.TrimEnd

                Item(n).翻訳２ = elt項目名.Item(col.属性１, row).Text.TrimEnd
                Item(n).属性１ = elt項目名.Item(col.属性２, row).Text.TrimEnd
                Item(n).属性２ = elt項目名.Item(col.属性３, row).Text.TrimEnd
                Item(n).属性３ = elt項目名.Item(col.属性４, row).Text.TrimEnd
                Item(n).属性４ = elt項目名.Item(col.属性５, row).Text.TrimEnd
                Item(n).属性５ = elt項目名.Item(col.属性６, row).Text.TrimEnd
                Item(n).属性６ = elt項目名.Item(col.属性７, row).Text.TrimEnd
                Item(n).属性７ = elt項目名.Item(col.属性８, row).Text.TrimEnd

            End If

        Next

        With mobj項目名管理
            If .項目名登録(Item) = False Then
                strメッセージ = "項目名データの登録でエラーが発生しました。"
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            Else
                項目名登録 = True
                strメッセージ = "項目名データを登録しました。"
            End If
        End With

    End Function

    Private Sub cbo種別_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo種別.SelectedIndexChanged

        Dim Msg As String = ""

        With cbo種別
            ' The Enabled check lets the Shown handler change the selection without triggering a
            ' reload.
            If .Enabled = True Then
                項目名設定表示(.SelectedValue.ToString, .SelectedIndex)
            End If
        End With

    End Sub

    Private Sub elt項目名_ValueChanged(sender As Object, e As GrapeCity.Win.ElTabelle.ValueChangedEventArgs) Handles elt項目名.ValueChanged

        With elt項目名

            If .EditType <> GrapeCity.Win.ElTabelle.EditType.ReadOnly Then
                ' Typing into the last row of an editable grid adds another row, so a blank row is
                ' always available for new input.
                If .ActivePosition.Row = .MaxRows - 1 Then
                    .MaxRows += 1
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both buttons take the background image that matches the form's current color mode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim mode As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        cmd登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
    End Sub

End Class
