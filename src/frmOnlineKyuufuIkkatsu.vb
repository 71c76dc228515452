''' <summary>
''' オンライン申請（支給済み）の一括更新。frmオンライン給付と同じ設定（振込済み・給付方法3・支給方法区分4）を
''' 一覧に読み込んだ世帯にまとめて行います。オンライン申請のない世帯は読み込みません。
''' </summary>
Public Class frmオンライン給付一括
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' 更新OKのステータスか？
    ''' </summary>
    ''' <param name="intProgress">対象のステータス</param>
    ''' <returns>True:更新可　False:更新不可</returns>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        ' As on the single screen, only 未発送 and 発送済み can be set.
        Return CInt(intProgress) >= CInt(ProgressCode.未発送P) AndAlso CInt(intProgress) <= CInt(ProgressCode.発送P)
    End Function

    ''' <summary>
    ''' モードに応じた画像を対象コントロールへ設定する
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        ' ColorMode picks the image for the current mode, and all five operate buttons on this
        ' form get that same background image.
        Dim idx As Integer = Me.ColorMode
        Me.btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' GetUpdateCount fills both counters from the grid. With no target rows the click does
    ''' nothing. One error row blocks the whole registration, so no row is written unless every
    ''' listed row can take the setting.
    ''' </summary>
    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click

        Dim intTargetRow As Integer = 0
        Dim intErrorRow As Integer = 0
        Me.GetUpdateCount(Me.dgv一覧, intTargetRow, intErrorRow)
        If intTargetRow <= 0 Then
            Return
        End If

        If intErrorRow > 0 Then
            Me.MessageExclamation("オンライン申請（支給済み）を設定できないものが含まれています。")
            Return
        End If

        ' The count is shown in full-width digits, for example 12 becomes "１２件".
        Dim msg As String = "オンライン申請（支給済み）一括登録を行います。" & vbCrLf & _
                                      vbCrLf & _
                                      "     登録件数： " & StrConv(intTargetRow.ToString, VbStrConv.Wide) & "件"

        If Me.MessageQuestion(msg, False) Then
            ' UpdateAction gets a fresh DataUpdateSetTemp, which is the type that UpdateData below
            ' receives as infInput. The success message appears only when UpdateAction returns
            ' True.
            If Me.UpdateAction(New DataUpdateSetTemp) Then
                Me.MessageInformation("オンライン申請（支給済み）を一括更新しました。")
            End If
        End If

    End Sub

    Private Sub btn全件クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click
        ' Declining the prompt leaves the list untouched.
        If Not Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Return
        End If
        ' The list is reset first so that ShowCount shows zero. The barcode box is then emptied
        ' and focused, so the next scan starts a new list.
        Me.InitializeListData()
        Me.ShowCount(lblCount)
        txtBarcode.Text = String.Empty
        txtBarcode.Focus()
    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        ' The count label is refreshed after each removal so it matches the rows that remain.
        Me.DeleteSelectRow(Me.dgv一覧)
        Me.ShowCount(lblCount)
    End Sub

    Private Sub btnバーコードファイル読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        ' The CSV is read as Shift_JIS, and the empty path and 0 are passed as they stand. The
        ' count is refreshed afterwards.
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        Me.ShowCount(lblCount)
    End Sub

#Region "フォームロード"
    ''' <summary>
    ''' Fonts for the name and address columns are set before InitializeControl wires up the grid
    ''' and buttons.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 人名部分のフォントを決定
        Me.SetFontFamilyForPersonName()

        ' 人名表示の個所は表示変更（必要によって）
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        ' The menu passes no caption, so the form's own name is shown, as frmオンライン給付 does.
        Me.FormNameText = Me.Text
        ' FormNameText keeps the plain caption before the mode title is put in front, so "X"
        ' becomes ModeTitleText & " X".
        Me.Text = Me.ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        Me.txtBarcode.Text = String.Empty

        ' The file-read button appears only when IsUseReadBarcodeFile is set.
        Me.btnバーコードファイル読込.Visible = Me.IsUseReadBarcodeFile

    End Sub
#End Region

#Region "読込処理"
    ''' <summary>
    ''' Only Enter is handled: it runs the search on the scanned text and refreshes the count. Any
    ''' other key passes through unchanged.
    ''' </summary>
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress

        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' エンターキー押下
                Me.DoSearch(Me.txtBarcode)
                Me.ShowCount(lblCount)
        End Select

    End Sub

    ''' <summary>
    ''' 振込OK一括と同じく進捗状況で絞らずに読みます（未発送・発送済み 以外は下の確認で断ります）。
    ''' </summary>
    Protected Overrides Function searchdata_GetDataSql_ChooseState() As String
        ' Rows are narrowed only by 状態フラグ here. Progress is checked row by row in
        ' ValidateLoadState_Error, so a household in any other progress is refused with a message
        ' rather than silently left out.
        Return "d.[状態フラグ]<" & 90.ToString()
    End Function

    ''' <summary>
    ''' 進捗状況が 未発送・発送済み でない世帯は読み込みません。
    ''' </summary>
    Protected Overrides Function ValidateLoadState_Error(ByRef infData As DataSearchTemp) As String
        ' The progress check runs first. A household that passes still goes through the base class
        ' validation.
        If Not Me.IsTargetProgress(infData.進捗状況I) Then
            Return "オンライン申請（支給済み）を設定できない進捗状況になっています。"
        End If
        Return MyBase.ValidateLoadState_Error(infData)
    End Function

    ''' <summary>
    ''' 他の一括画面とは逆に、オンライン申請のある世帯だけを読み込みます。
    ''' </summary>
    Protected Overrides Function ValidateLoadState_Error_Person_Fammily(ByVal infData As frm受付一括系ベース.DataSearchTemp) As String
        ' MyBase is not called, so this single check replaces the base rule. An empty string means
        ' the household is accepted.
        If Not Me.IsOnline(infData) Then
            Return "オンライン申請の対象者ではありません。"
        End If
        Return String.Empty
    End Function
#End Region

#Region "更新処理"

    ''' <summary>
    ''' frmオンライン給付の登録と同じく、給付情報を振込済み（給付方法 3・振込み結果 OK）にし、
    ''' 振込情報を支給方法区分 4（口座なし）で登録して、それぞれの履歴を残します。
    ''' </summary>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean

        ' One parameterised UPDATE is built for each household. GetValueProgress with 振込P picks
        ' the 状態フラグ branch: None keeps the current progress; ResultRescission writes the fixed
        ' values 5 and 4 to 状態フラグ and 審査結果; any other result writes that progress, plus today's
        ' server date as 振込み日 only for 振込P. Values are added in the same order as the ?
        ' placeholders, so reordering either one misbinds them.
        Dim isSuccess As Boolean
        Dim strSql As String
        Dim values As New List(Of Object)
        strSql = "UPDATE " & TableAccept("定額給付情報")
        Dim ProgressStatus As ProgressCode = Me.GetValueProgress(ProgressCode.振込P, infTarget)
        If ProgressStatus = ProgressCode.None Then
            strSql = strSql & " SET [状態フラグ]=?"
            values.Add(CInt(infTarget.進捗状況I))
        ElseIf ProgressStatus = ProgressCode.ResultRescission Then
            strSql = strSql & " SET [状態フラグ]=?,[審査結果]=?"
            values.AddRange({5, 4})
        Else
            strSql = strSql & " SET [状態フラグ]=?"
            values.Add(CInt(ProgressStatus))
            If ProgressStatus = ProgressCode.振込P Then
                strSql = strSql & ",[振込み日]=?"
                values.Add(mServerNow.Date)
            End If
        End If
        ' Every branch ends here, so 給付方法 '3' and 振込み結果 OK are always written.
        strSql = strSql & ",[給付方法]='3',[振込み結果]=?"
        values.Add(CInt(TransferResultCode.振込OK))
        ' When 給付額I is Nothing, 給付額計 and 世帯人数 keep their stored values.
        If infTarget.給付額I IsNot Nothing Then
            strSql = strSql & ",[給付額計]=?,[世帯人数]=?"
            values.Add(GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B))
            values.Add(GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B))
        End If
        strSql = strSql & " WHERE [種別コード]=? AND [国籍区分]=? AND [世帯コード]=?;"
        ' These three values bind, in order, to the three WHERE placeholders.
        values.AddRange({gSystemMode, infTarget.国籍区分I, infTarget.世帯コードL})

        isSuccess = gobjDB.DbExecute(strSql, 60, values.ToArray())
        If Not isSuccess Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        ' Each step runs only if the one before it succeeded: the benefit update, then its
        ' history, then the transfer record. The first failure shows a message and returns False.
        If isSuccess Then
            isSuccess = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If Not isSuccess Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        If isSuccess Then
            isSuccess = Me.updateBankInfo(infTarget)
        End If

        Return isSuccess

    End Function

    ''' <summary>
    ''' 振込情報を支給方法区分 4、口座項目なしで登録（なければ追加）し、履歴を残します。
    ''' </summary>
    Private Function updateBankInfo(ByRef infTarget As DataInfo) As Boolean
        ' Only two values bind to this WHERE, mode and household, so the existing-row count does
        ' not depend on 国籍区分.
        Dim strWhere As String = " WHERE [種別コード]=? AND [世帯コード]=?"
        Dim rs As ADODB.Recordset = Nothing
        Dim intCount As Integer = -1

        If gobjDB.RsSelect("SELECT COUNT(*)AS[件数] FROM " & TableAccept("振込情報") & strWhere & ";", rs, 60, gSystemMode, infTarget.世帯コードL) Then
            intCount = GetDBInteger(rs.Fields("件数").Value)
            rs.Close()
        Else
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
            Return False
        End If
        ' More than one transfer row for the household is reported as a data problem and nothing
        ' is written. Zero rows leads to an insert, and exactly one leads to an update.
        If intCount > 1 Then
            Me.MessageError("振込情報のデータに問題があります。(世帯コード：" & infTarget.世帯コードL.ToString & ")")
            Return False
        End If

        Dim intAction As HistoryAction
        Dim strSql As String
        ' Two values match strWhere for the UPDATE. The INSERT has three placeholders, so the
        ' array is replaced in that branch.
        Dim values() As Object = {gSystemMode, infTarget.世帯コードL}
        If intCount = 1 Then
            intAction = HistoryAction.UPDATE
            ' The update clears every account column and resets 削除フラグ to '0', so a logically
            ' deleted row becomes live again.
            strSql = "UPDATE " & TableAccept("振込情報") & " SET [支給方法区分]='4',[金融機関区分]=NULL,[金融機関コード]=NULL" & _
                     ",[支店コード]=NULL,[口座種類コード]=NULL,[口座番号]=NULL,[口座名義人カナ]=NULL,[削除フラグ]='0'" & strWhere & ";"
        Else
            intAction = HistoryAction.INSERT
            strSql = "INSERT INTO " & TableAccept("振込情報") & "([種別コード],[国籍区分],[世帯コード],[支給方法区分],[削除フラグ])VALUES(?,?,?,'4','0');"
            values = {gSystemMode, infTarget.国籍区分I, infTarget.世帯コードL}
        End If
        If Not gobjDB.DbExecute(strSql, 60, values) Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
            Return False
        End If
        ' The history action matches the statement that ran, UPDATE or INSERT.
        If Not gobjHistory.InsertHistoryPayInfo(True, gSystemMode, infTarget.世帯コードL, intAction) Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            Return False
        End If
        Return True
    End Function

#End Region

End Class
