''' <summary>
''' Shows, for one household, how a chosen kind of date changed across its history records. The
''' constructor stores the codes. Load fills the date-kind combo, empties the grid and disables the
''' form under a wait cursor. Shown reads the history recordset into a list of Hashtables, one per
''' record, each keyed by the combo items' Codes; it then re-enables the form and preselects a date
''' kind that depends on the owning form. Choosing a date kind redraws a single-column grid from
''' that list, one row per change in value. The list is shared by all handlers and is released on
''' failure, on reload and on close.
''' </summary>
Public Class frm日付履歴表示
    Inherits frm受付系画面ベース

#Region "宣言"
    'NULL日付表示テキスト
    Private Const NULL_DATE_TEXT As String = "(設定なし)"

    '渡されたコードを格納する変数
    Private m種別コードI As Integer
    Private m国籍区分I As Integer
    Private m世帯コードL As Long

    '履歴用データテーブル
    Private mHistoryData As ArrayList          '履歴データ

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <param name="int種別コード"></param>
    ''' <param name="int国籍区分"></param>
    ''' <param name="lng世帯コード"></param>
    ''' <remarks></remarks>
    Public Sub New(ByRef int種別コード As Integer, ByRef int国籍区分 As Integer, ByRef lng世帯コード As Long)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m種別コードI = int種別コード
        m国籍区分I = int国籍区分
        m世帯コードL = lng世帯コード
    End Sub

#End Region

#Region "ボタンクリックイベント(btnClose_Click)"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

#End Region

#Region "日付種別選択が変更されたら、値を変更(cmbDateSelect_SelectedValueChanged)"

    ''' <summary>
    ''' 日付種別選択が変更されたら、値を変更
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbDateSelect_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDateSelect.SelectedValueChanged
        ' Setting the combo's DataSource during Load raises this event before any data exists, so
        ' the Nothing check makes those early changes do nothing.
        If mHistoryData Is Nothing = False Then
            ' Stays Nothing when no item is selected, and showHistoryList then only empties the
            ' grid.
            Dim objdataKind As ComboItemString = Nothing
            If Me.cmbDateSelect.SelectedItem Is Nothing = False Then

                objdataKind = CType(Me.cmbDateSelect.SelectedItem, ComboItemString)

            End If
            showHistoryList(objdataKind)
        End If
    End Sub

#End Region

#Region "フォームクローズ処理(Form_FormClosed)"

    ''' <summary>
    ''' フォームクローズ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'データおよびオブジェクトを解放
        clearHistoryData()

    End Sub

#End Region

#Region "フォームロード時の処理(Form_Load)"

    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'cmbに表示する項目を設定
        setDateSelect()

        'フォームの設定
        dgvHistory.Columns.Clear()                                          '列削除
        dgvHistory.Rows.Clear()                                             '行削除
        mHistoryData = Nothing                                               'データ解放

        ' The form stays disabled with the wait cursor until Form_Shown has finished the query,
        ' whatever its outcome.
        Me.Enabled = False                                                  'フォームを無効化
        Me.UseWaitCursor = True                                             '時間のかかる処理を開始
        Me.Cursor = Cursors.WaitCursor                                      'カーソルを砂時計に変更

    End Sub

#End Region

#Region "フォームを表示した際のイベント処理(Form_Shown)"

    ''' <summary>
    ''' フォームを表示した際のイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim blnExec As Boolean                                                      '実行有無

        ' A code equal to the MinValue of its type skips the query entirely, and the form is then
        ' re-enabled with an empty grid. Only the kind and household codes are passed to the
        ' query; the nationality code takes part only in this check.
        If m種別コードI = Integer.MinValue Or _
            m国籍区分I = Integer.MinValue Or _
            m世帯コードL = Long.MinValue Then
            blnExec = False

        Else
            blnExec = True
        End If

        ' Drops any earlier list, so a skipped or failed load leaves mHistoryData as Nothing and
        ' combo changes then show nothing.
        clearHistoryData()

        If blnExec = True Then
            ' A Nothing result is treated as a failed query and reported together with the error
            ' text held by gobjHistory.
            Dim rsData As ADODB.Recordset = gobjHistory.SelectHistoryProvision(m種別コードI, m世帯コードL)
            If rsData Is Nothing = True Then
                Me.ShowErrorMessageDB("履歴情報の取得に失敗しました。", gobjHistory.ErrorMessage)

                blnExec = False
            End If
            If blnExec = True Then
                ' One Hashtable is added per record in recordset order, and showHistoryList walks
                ' them in that same order.
                mHistoryData = New ArrayList

                Try
                    While rsData.EOF = False

                        Dim dataRow As Hashtable = New Hashtable
                        ' Each combo item with a non-empty Code names a recordset field. The blank
                        ' first item and the "-----" separators have empty Codes and are skipped.
                        ' A Code that is not a field of the recordset throws and is handled by the
                        ' Catch.
                        For Each cmbItem As ComboItemString In Me.cmbDateSelect.Items
                            Dim strKey As String = cmbItem.Code
                            If String.IsNullOrEmpty(strKey) = False Then
                                ' Values are stored as GetDBDate returns them, and showHistoryList
                                ' later casts them to Date.
                                dataRow(strKey) = GetDBDate(rsData.Fields(strKey).Value)
                            End If
                        Next

                        mHistoryData.Add(dataRow)

                        rsData.MoveNext()
                    End While
                Catch ex As Exception
                    ' A failure partway through discards the records already read, so the view
                    ' shows nothing rather than partial history.
                    Me.ShowErrorMessageDB("履歴情報の取得中にエラーが発生しました。", ex.Message)

                    clearHistoryData()
                    blnExec = False
                End Try

                ' Reached both after success and after a caught error, so the recordset is closed
                ' either way.
                rsData.Close()
                rsData = Nothing

            End If
        End If


        'フォームを有効化 操作可能にする
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False

        Me.Enabled = True

        ' A default kind is chosen only after a successful load. Selecting it raises
        ' SelectedValueChanged, which draws the grid.
        If blnExec = True Then
            '呼び出し元に応じて初期表示内容を変更

            setDefaultSelect()
        End If

    End Sub

#End Region

#Region "データおよびオブジェクトを解放(clearHistoryData)"

    ''' <summary>
    ''' データおよびオブジェクトを解放
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearHistoryData()
        If mHistoryData Is Nothing = False Then
            Dim intLoop As Integer

            ' Each row Hashtable is emptied and its slot cleared before the list itself is
            ' dropped. Calling this when the list is already Nothing does nothing.
            For intLoop = 0 To mHistoryData.Count - 1
                Dim hst As Hashtable = CType(mHistoryData(intLoop), Hashtable)

                hst.Clear()

                mHistoryData(intLoop) = Nothing
            Next

            mHistoryData.Clear()
            mHistoryData = Nothing
        End If
    End Sub

#End Region

#Region "日付種別コンボボックスセット(setDateSelect)"

    ''' <summary>
    ''' 日付種別コンボボックスセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDateSelect()
        Me.cmbDateSelect.Items.Clear()

        Dim cmbList As New ArrayList

        ' The blank first item is the initial selection and shows an empty grid.
        cmbList.Add(New ComboItemString(String.Empty, String.Empty))

        ' The second argument, the Code, is both the recordset field name and the Hashtable key,
        ' and setDefaultSelect also matches on it. The first is the text shown in the combo and in
        ' the grid's column header.
        cmbList.Add(New ComboItemString("発送年月日", "発送日"))
        cmbList.Add(New ComboItemString("返戻年月日", "返戻日"))
        cmbList.Add(New ComboItemString("再発送年月日", "再発送日"))
        cmbList.Add(New ComboItemString("勧奨通知送付年月日", "勧奨通知送付日"))
        cmbList.Add(New ComboItemString("不備通知送付年月日", "不備通知送付日"))
        cmbList.Add(New ComboItemString("申請書転送年月日", "申請書転送日"))
        cmbList.Add(New ComboItemString("勧奨通知転送年月日", "勧奨通知転送日"))
        cmbList.Add(New ComboItemString("受付済み年月日", "受付日"))
        cmbList.Add(New ComboItemString("審査済み年月日", "審査日"))
        cmbList.Add(New ComboItemString("審査中設定年月日", "審査中設定日"))
        cmbList.Add(New ComboItemString("口座情報入力年月日", "口座情報登録日"))
        cmbList.Add(New ComboItemString("支給通知書類発送年月日", "支給通知書発送日"))

        cmbList.Add(New ComboItemString("振込予定年月日", "振込み予定日"))
        cmbList.Add(New ComboItemString("振込年月日", "振込み日"))
        ' Separator items have an empty Code, so selecting one leaves the grid cleared.
        cmbList.Add(New ComboItemString("-----", String.Empty))
        cmbList.Add(New ComboItemString("組み戻し通知発送日", "組戻し通知発送日"))
        cmbList.Add(New ComboItemString("辞退年月日", "辞退日"))

        cmbList.Add(New ComboItemString("-----", String.Empty))
        cmbList.Add(New ComboItemString("返金対象登録日", "返金対象登録日"))
        cmbList.Add(New ComboItemString("返金依頼書発送日", "返金依頼書発送日"))
        cmbList.Add(New ComboItemString("返金口座入力日", "返金口座登録日"))
        cmbList.Add(New ComboItemString("返金データ作成日", "返金データ作成日"))
        cmbList.Add(New ComboItemString("返金日", "返金日"))
        cmbList.Add(New ComboItemString("返金受領書発送日", "返金受領書発送日"))

        cmbList.Add(New ComboItemString("-----", String.Empty))
        cmbList.Add(New ComboItemString("応援券発送年月日", "応援券発送日"))


        '表示区分コンボボックス設定
        Me.cmbDateSelect.DataSource = cmbList
        Me.cmbDateSelect.DisplayMember = "Display"
        Me.cmbDateSelect.ValueMember = "Code"
        ' Raises SelectedValueChanged, which is ignored at this point because no data is loaded
        ' yet.
        Me.cmbDateSelect.SelectedIndex = 0

    End Sub

#End Region

#Region "デフォルト選択(setDefaultSelect)"

    ''' <summary>
    ''' デフォルト選択
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDefaultSelect()
        ' With no owner the blank item stays selected and the grid stays empty.
        If Me.Owner Is Nothing = True Then
            Return
        End If

        '呼び出し元画面にあわせて初期表示を変える
        Dim strTypeName As String = Nothing

        ' The owner's form type decides which Code is preselected. An owner that matches none of
        ' these branches leaves the selection unchanged.
        If TypeOf Me.Owner Is frm返戻 Then
            strTypeName = "返戻日"

        ElseIf TypeOf Me.Owner Is frm審査OK Or _
           TypeOf Me.Owner Is frm審査NG Or _
           TypeOf Me.Owner Is frm審査保留 Then
            strTypeName = "審査日"

        ElseIf TypeOf Me.Owner Is frm審査中 Then
            strTypeName = "審査中設定日"

        ElseIf TypeOf Me.Owner Is frm現金支給 Or _
        TypeOf Me.Owner Is frm振込NG Or _
        TypeOf Me.Owner Is frm振込OK Then
            strTypeName = "振込み日"

        ElseIf TypeOf Me.Owner Is frm口座情報入力 Then
            strTypeName = "口座情報登録日"
        ElseIf TypeOf Me.Owner Is frm返金対象登録 Then
            strTypeName = "返金対象登録日"
        ElseIf TypeOf Me.Owner Is frm返金対象登録 Then
            strTypeName = "返金対象登録日"
        ElseIf TypeOf Me.Owner Is frm返金口座登録 Then
            strTypeName = "返金口座登録日"
        ElseIf TypeOf Me.Owner Is frm返金完了 Then
            strTypeName = "返金日"
        ElseIf TypeOf Me.Owner Is frm個別受付 Then
            strTypeName = "受付日"
        End If

        If String.IsNullOrEmpty(strTypeName) = False Then
            ' The first item whose Code equals the name is selected, and that selection redraws
            ' the grid through SelectedValueChanged.
            For Each cmbItem As ComboItemString In Me.cmbDateSelect.Items
                If cmbItem.Code.Equals(strTypeName) = True Then
                    Me.cmbDateSelect.SelectedItem = cmbItem
                    Exit For
                End If
            Next
        End If

    End Sub

#End Region

#Region "対象日付リスト表示(showHistoryList)"

    ''' <summary>
    ''' 対象日付リスト表示
    ''' </summary>
    ''' <param name="objDataKind"></param>
    ''' <remarks></remarks>
    Private Sub showHistoryList(ByRef objDataKind As ComboItemString)
        ' Without loaded data the grid is left untouched.
        If mHistoryData Is Nothing = True Then
            Return
        End If

        ' The grid is cleared before the checks below, so a blank or separator selection leaves it
        ' empty.
        dgvHistory.Columns.Clear()                                          '列削除
        dgvHistory.Rows.Clear()                                             '行削除

        If objDataKind Is Nothing = True Then
            Return
        End If
        If String.IsNullOrEmpty(objDataKind.Code) = True Then
            Return
        End If

        Dim col As New DataGridViewTextBoxColumn
        With col
            .Name = "col" & objDataKind.Code
            .HeaderText = objDataKind.Display
        End With

        dgvHistory.Columns.Add(col)

        ' prevDate begins as the default Date, the same value that marks an unset date, so unset
        ' dates at the start of the list add no rows.
        Dim prevDate As Date = Nothing
        Dim intLoop As Integer


        For intLoop = 0 To mHistoryData.Count - 1

            Dim hs As Hashtable = CType(mHistoryData(intLoop), Hashtable)
            Dim objDate As Date = DirectCast(hs(objDataKind.Code), Date)


            ' A row is added only when the value differs from the last one shown, so consecutive
            ' equal dates collapse into one row. For example, the sequence A, A, unset, B yields
            ' the rows A, (設定なし), B.
            If objDate <> prevDate OrElse _
                (intLoop = 0 AndAlso objDate <> Nothing) Then

                If objDate <> Nothing Then
                    ' Set dates are shown in Japanese era form through C日付.和暦変換 with the pattern
                    ' "gy年M月d日".
                    dgvHistory.Rows.Add(New String() {C日付.和暦変換(objDate, "gy年M月d日")})
                Else
                    dgvHistory.Rows.Add(New String() {NULL_DATE_TEXT})
                End If

                '行ヘッダにString.Empty以外を指定しておかないと表示されない
                dgvHistory.Rows(dgvHistory.RowCount - 1).HeaderCell.Value = (dgvHistory.RowCount).ToString


                ' prevDate moves only when a row is added. Each added row gets a 1-based number in
                ' its header, taken from RowCount.
                prevDate = objDate

            End If

        Next

        ' A trailing unset row is dropped, so A, B, unset ends with the rows A and B only. When
        ' every record is unset, no row was ever added and nothing is removed.
        If prevDate = Nothing AndAlso dgvHistory.RowCount > 0 Then
            dgvHistory.Rows.RemoveAt(dgvHistory.RowCount - 1)

        End If

        ' Sizes the single column to the grid width minus the row header width and 2 more pixels.
        col.Width = dgvHistory.Width - dgvHistory.TopLeftHeaderCell.Size.Width - 2

        ' Selects the first row when any row exists.
        If dgvHistory.RowCount > 0 Then
            dgvHistory.Rows(0).Selected = True

        End If

        dgvHistory.PerformLayout()
    End Sub

#End Region

End Class
