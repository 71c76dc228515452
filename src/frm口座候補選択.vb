' Shows bank and postal account candidates in two grids and lets the user pick one row to hand
' back to the caller. Each radio button's Tag holds its grid, so checking a radio shows that grid
' and enables 「選択」. On selection the current row is packed into a string array whose element 0
' gives the kind. The array is stored in Me.Tag and the form closes. Cancelling closes with Me.Tag
' left as Nothing.
Option Strict On

''' <summary>
''' 口座候補選択画面
''' </summary>
Public Class frm口座候補選択
    ''' <summary>選択する口座情報族の列挙</summary>
    Public Enum BankInfoKind As Integer
        銀行口座I = 0
        ''' <summary>郵便口座情報の指定</summary>
        郵便口座I = 1
    End Enum

    ''' <summary>銀行口座情報の列挙</summary>
    Private Enum SearchColBank As Integer
        ''' <summary>「科目コード」列</summary>
        科目コードC = 0
        ''' <summary>「科目」列</summary>
        科目C = 0
        ''' <summary>「銀行コード」列</summary>
        銀行コードC
        ''' <summary>「銀行名」列</summary>
        銀行名C
        ''' <summary>「支店コード」列</summary>
        支店コードC
        ''' <summary>「支店名」列</summary>
        支店名C
        ''' <summary>「口座番号」列</summary>
        口座番号C
        ''' <summary>「名義人」列</summary>
        名義人C
    End Enum
    ''' <summary>郵便口座情報の列挙</summary>
    Private Enum SearchColPostOffice As Integer
        ''' <summary>「記号」列</summary>
        記号C = 0
        ''' <summary>「番号」列</summary>
        番号C
        ''' <summary>「名義人」列</summary>
        名義人C
    End Enum

    ''' <summary>
    '''  コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        clearControl()
    End Sub
    ''' <summary>
    ''' 口座候補を検索してくるコンストラクタ
    ''' </summary>
    ''' <param name="datList">検索結果</param>
    Public Sub New(ByRef datList As ADODB.Recordset)
        ' Me.New() runs InitializeComponent and clearControl first, so the grids are emptied, the
        ' radio Tags are bound and Me.Tag is reset before setList runs. Calling setList earlier
        ' would have its state wiped by clearControl.
        Me.New()
        setList(datList)
    End Sub
#Region "共通"
    ''' <summary>
    ''' 現在のモードに応じたイメージに変更します。
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        ' The current ColorMode indexes the shared image tables. Both radios get the same normal
        ' and checked backgrounds, and both operation buttons get the same back image.
        Dim modeIndex As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        Me.rdoBank.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.rdoBank.CheckedBackgroundImage = IMAGE_COMMON_SELECTED_BACK(modeIndex)

        Me.rdoPostOffice.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.rdoPostOffice.CheckedBackgroundImage = IMAGE_COMMON_SELECTED_BACK(modeIndex)

        Me.btnSelect.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)

        Me.btnCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
    End Sub

    ''' <summary>
    ''' 「戻る」ボタンを押下。本画面を閉じます。
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Me.Tag is left as clearControl set it (Nothing), which lets the caller tell a cancel
        ' from a selection.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 「選択」ボタンを押下。選択された行の情報を、呼び出し元に渡します。
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' The visible grid decides the result layout. The bank grid is tested first.
        Dim datGrid As DataGridView = Nothing
        If Me.dgvSearchBank.Visible Then
            datGrid = Me.dgvSearchBank
        ElseIf Me.dgvSearchPostOffice.Visible Then
            datGrid = Me.dgvSearchPostOffice

        End If
        ' No grid is visible when neither radio has been checked. The message is built from the
        ' two radio captions.
        If datGrid Is Nothing Then
            ShowErrorMessageCommon(String.Concat(Me.rdoBank.Text, "か", Me.rdoPostOffice.Text, "を選択してください。"), Me.Text)
            Return
        End If

        Dim datRow As DataGridViewRow = datGrid.CurrentRow

        ' CurrentRow is Nothing when the grid has no rows or no current cell. Focus returns to the
        ' grid so the user can pick a row.
        If datRow Is Nothing Then
            ShowErrorMessageCommon("指定する支店を選択してください。", Me.Text)
            datGrid.Focus()
            datGrid = Nothing
            Return
        End If

        Dim returnValue() As String = Nothing
        If datGrid Is Me.dgvSearchBank Then
            ' The bank result has 8 elements: index 0 holds the kind "0", and grid column n goes
            ' to index n+1. 科目コードC and 科目C both equal 0, so 銀行コードC is 1 and 名義人C is 6. For
            ' example, column 3 (支店コードC) lands at index 4 and 名義人 at index 7.
            ReDim returnValue(7)
            returnValue(BankInfoKind.銀行口座I) = CInt(BankInfoKind.銀行口座I).ToString
            returnValue(SearchColBank.科目コードC + 1) = CStr(datRow.Cells(SearchColBank.科目コードC).Value)
            returnValue(SearchColBank.銀行コードC + 1) = CStr(datRow.Cells(SearchColBank.銀行コードC).Value)
            returnValue(SearchColBank.銀行名C + 1) = CStr(datRow.Cells(SearchColBank.銀行名C).Value)
            returnValue(SearchColBank.支店コードC + 1) = CStr(datRow.Cells(SearchColBank.支店コードC).Value)
            returnValue(SearchColBank.支店名C + 1) = CStr(datRow.Cells(SearchColBank.支店名C).Value)
            returnValue(SearchColBank.口座番号C + 1) = CStr(datRow.Cells(SearchColBank.口座番号C).Value)
            returnValue(SearchColBank.名義人C + 1) = CStr(datRow.Cells(SearchColBank.名義人C).Value)


        ElseIf datGrid Is Me.dgvSearchPostOffice Then
            ' The postal result has 4 elements: index 0 holds "1", then 記号 at 1, 番号 at 2 and 名義人
            ' at 3, again column index plus one. Element 0 tells the caller which layout it
            ' received.
            ReDim returnValue(3)
            returnValue(0) = CInt(BankInfoKind.郵便口座I).ToString
            returnValue(SearchColPostOffice.記号C + 1) = CStr(datRow.Cells(SearchColPostOffice.記号C).Value)
            returnValue(SearchColPostOffice.番号C + 1) = CStr(datRow.Cells(SearchColPostOffice.番号C).Value)
            returnValue(SearchColPostOffice.名義人C + 1) = CStr(datRow.Cells(SearchColPostOffice.名義人C).Value)

        End If
        ' The array travels back through Me.Tag, which the caller reads from the form instance
        ' after Close.
        Me.Tag = CObj(returnValue)
        datGrid = Nothing

        ' 本フォームを閉じます。
        Me.Close()
    End Sub
    ''' <summary>
    ''' セルがダブルクリックされたら、「選択」ボタンをクリックする動きと同じ動作をします。
    ''' </summary>
    Private Sub dgvSearchInfo_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchPostOffice.CellDoubleClick, dgvSearchBank.CellDoubleClick
        ' RowIndex is -1 for the column header, so double-clicking a header does not trigger a
        ' selection.
        If e.RowIndex < 0 Then Return

        Me.btnSelect.PerformClick()
    End Sub
    ''' <summary>
    ''' キーが押された時。
    ''' EnterKEyのみ、「選択」ボタンをクリックする動きと同じ動作をします。
    ''' </summary>
    Private Sub dgvSearchInfo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvSearchPostOffice.KeyDown, dgvSearchBank.KeyDown

        ' KeyData includes modifier keys, so only a bare Enter runs the selection; Shift+Enter or
        ' Ctrl+Enter does not.
        Select Case e.KeyData
            Case Keys.Enter
                Me.btnSelect.PerformClick()
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' One handler serves both radios. The sender's Tag is its grid, so the grid's visibility
    ''' follows the radio's Checked state. 「選択」 is enabled once either grid is visible and is not
    ''' disabled again here.
    ''' </summary>
    Private Sub rdoSelect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoPostOffice.CheckedChanged, rdoBank.CheckedChanged
        Dim selRadio As RadioButton = CType(sender, RadioButton)
        If selRadio.Tag IsNot Nothing AndAlso TypeOf selRadio.Tag Is DataGridView Then
            CType(selRadio.Tag, DataGridView).Visible = selRadio.Checked
        End If
        If Not btnSelect.Enabled AndAlso (Me.dgvSearchBank.Visible Or Me.dgvSearchPostOffice.Visible) Then
            btnSelect.Enabled = True
        End If

    End Sub

#End Region

    ''' <summary>
    ''' コントロールをクリアします
    ''' </summary>
    Private Sub clearControl()

        ' Returns the form to a state where nothing can be chosen: grids empty and hidden, radios
        ' disabled and unchecked, and 「選択」 disabled.
        Me.dgvSearchBank.Rows.Clear()
        Me.dgvSearchPostOffice.Rows.Clear()

        Me.dgvSearchBank.Visible = False
        Me.dgvSearchPostOffice.Visible = False
        Me.rdoBank.Enabled = False
        Me.rdoPostOffice.Enabled = False
        Me.rdoBank.Checked = False
        Me.rdoPostOffice.Checked = False

        ' These Tags link each radio to its grid for rdoSelect_CheckedChanged. The TypeOf check
        ' there ignores any other Tag value.
        Me.rdoBank.Tag = CObj(dgvSearchBank)
        Me.rdoPostOffice.Tag = CObj(dgvSearchPostOffice)

        Me.btnSelect.Enabled = False
        Me.Tag = Nothing

    End Sub
    ''' <summary>
    ''' 口座候補を表示します
    ''' </summary>
    Private Sub setList(ByRef datList As ADODB.Recordset)
        ' The two lists come back indexed by BankInfoKind (0 bank, 1 postal). Each list is passed
        ' to setListControl together with its radio.
        Dim listData() As ArrayList = setListGetData(datList)
        setListControl(listData(CInt(BankInfoKind.銀行口座I)), Me.rdoBank)
        setListControl(listData(CInt(BankInfoKind.郵便口座I)), Me.rdoPostOffice)
    End Sub
    ''' <summary>
    ''' 検索結果からSQLデータをセットアップします
    ''' </summary>
    Private Function setListGetData(ByRef datList As ADODB.Recordset) As ArrayList()

        ' Two elements, one per BankInfoKind, both created empty so setList can index them even
        ' when datList is Nothing or reading fails.
        Dim tmpList(1) As ArrayList
        Dim i As Integer
        For i = 0 To tmpList.Length - 1
            tmpList(i) = New ArrayList
        Next
        If datList Is Nothing Then Return tmpList
        Try
            While Not datList.EOF

                datList.MoveNext()
            End While
        Catch ex As Exception
            ' After a read error the message is shown and both lists are emptied, so no partly
            ' collected data is returned.
            ShowErrorMessageDB("口座候補情報の確認中にエラーが発生しました。", ex.Message)
            For i = 0 To tmpList.Length - 1
                tmpList(i).Clear()

            Next
        End Try
        Return tmpList

    End Function
    ''' <summary>
    ''' SQLデータから口座候補のコントロールに設定します
    ''' </summary>
    Private Sub setListControl(ByRef strData As ArrayList, ByVal rdoSelect As RadioButton)

    End Sub


End Class
