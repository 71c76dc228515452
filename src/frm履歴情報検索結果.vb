' Shows search results in a grid as a modal picker and hands back the cell values of the chosen
' row. The constructor fills the grid from an ArrayList of string arrays and may unhide one
' column. Load then resets the result to Cancel with no data. The button, a double-click or Enter
' all copy the current row into the array behind SelectedData and set OK, while Cancel clears it.
' FormClosing copies the stored result into DialogResult, so any other way of closing reports
' Cancel.
Option Explicit On
Option Strict Off

Public Class frm履歴情報検索結果
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Result the form reports when it closes; FormClosing copies it into DialogResult.
    ''' </summary>
    Private mDialogResult As DialogResult
    ''' <summary>
    ''' Values of the chosen row, one per grid column, hidden columns included; Nothing unless a
    ''' selection completed.
    ''' </summary>
    Private mSelectedData() As String

    '**************************************************************************************
    '処 理 名：コンストラクタ
    '関 数 名：frm履歴情報検索結果
    '引    数：ARG1      - I   - Integer     - 表示する項目のインデックス番号
    '　　　　　ARG2      - I   - ArrayList   - 検索結果一覧のデータ
    '戻 り 値：なし
    '処理説明：検索結果で表示する項目を設定し、検索結果を表示する
    '**************************************************************************************
    Public Sub New(ByVal intShowColIndex As Integer, ByRef strDataList As ArrayList)
        ' InitializeComponent() 呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' 選択項目があれば表示
        If intShowColIndex >= 0 And intShowColIndex < dgvSearchInfo.ColumnCount Then
            ' An out-of-range index, such as -1, leaves every column as the designer set it.
            dgvSearchInfo.Columns(intShowColIndex).Visible = True
        End If

        '検索結果を表示
        dgvSearchInfo.Rows.Clear()
        If Not strDataList Is Nothing Then
            For i As Integer = 0 To strDataList.Count - 1
                ' Each item must be a String array whose elements fill the cells left to right; an
                ' item of another type makes the cast throw.
                dgvSearchInfo.Rows.Add(CType(strDataList(i), String()))
            Next
        End If
        dgvSearchInfo.PerformLayout()
    End Sub

    ''' <summary>
    ''' 選択したデータを取得します。
    ''' </summary>
    ''' <remarks>
    ''' このプロパティは選択処理が正常終了した場合に行データを返します。(選択ボタン/ダブルクリック)
    ''' キャンセルされた場合、値は設定されません。
    ''' </remarks>
    Public ReadOnly Property SelectedData As String()
        Get
            Return mSelectedData
        End Get
    End Property

#Region "オーバーライド処理"
    '**************************************************************************************
    '処 理 名：モード色を反映する処理
    '関 数 名：SetModeImage
    '戻 り 値：なし
    '処理説明：モードに合わせた色を反映する
    '**************************************************************************************
    Protected Overrides Sub SetModeImage()
        ' The current colour mode picks the background image, and both buttons get the same one.
        Dim intCM As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        btnSelect.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(intCM)
        btnCancel.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(intCM)
    End Sub
#End Region


#Region "イベントハンドラ"
    '***********************************************************
    '処 理 名：戻る
    '機能説明：キャンセル
    '補足説明：
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mSelectedData = Nothing
        mDialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '***********************************************************
    '処 理 名：選択ボタン押下後処理
    '機能説明：選択ボタン押下後処理を行う
    '補足説明：
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        '選択行の有無チェック
        Dim selectRow As DataGridViewRow = dgvSearchInfo.CurrentRow
        If selectRow Is Nothing Then
            ShowErrorMessageCommon("表示する人物を選択してください。", Me.Text)
            dgvSearchInfo.Focus()
            Exit Sub
        End If

        ' The array is sized to the row's cell count, so 5 cells give indexes 0 to 4.
        ReDim mSelectedData(selectRow.Cells.Count - 1)
        For i As Integer = 0 To mSelectedData.Length - 1
            ' A cell holding Nothing gives Nothing in the array.
            mSelectedData(i) = CType(selectRow.Cells(i).Value, String)
        Next

        mDialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '***********************************************************
    '処 理 名：
    '機能説明：FormClosingのEvent
    '補足説明：
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the title bar, which then reports the Cancel set in Load.
        Me.DialogResult = mDialogResult
    End Sub
    '***********************************************************
    '処 理 名：
    '機能説明：LoadのEvent
    '補足説明：
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These defaults make a close without either button return Cancel and no data.
        mDialogResult = Windows.Forms.DialogResult.Cancel
        mSelectedData = Nothing

        'フォントを設定
        SetFontFamilyForPersonName()
        SetFontForPersonNameList(col漢字氏名)
    End Sub
    '***********************************************************
    '処 理 名：表示後処理
    '機能説明：最初のデータを選択状態にする
    '補足説明：
    Private Sub Form_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        '一覧の先頭を選択
        If dgvSearchInfo.RowCount > 0 Then
            dgvSearchInfo.ClearSelection()
            ' This only highlights the first row; btnSelect reads CurrentRow, not the selection.
            dgvSearchInfo.Rows(0).Selected = True
        End If
    End Sub
    '***********************************************************
    '処 理 名：ダブルクリック時イベントハンドラ
    '機能説明：選択行の詳細画面へ遷移する
    '補足説明：
    Private Sub dgvSearchInfo_CellDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchInfo.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        btnSelect.PerformClick()
    End Sub
    '***********************************************************
    '処 理 名：KeyDown時のイベントハンドラ
    '機能説明：Enterキー押下時は詳細画面へ遷移する
    '補足説明：
    Private Sub dgvSearchInfo_KeyDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchInfo.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' KeyData includes modifiers, so Shift+Enter or Ctrl+Enter does not match here.
                btnSelect.PerformClick()
        End Select
    End Sub
#End Region

End Class
