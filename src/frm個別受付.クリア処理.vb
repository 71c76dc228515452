' Resets the individual reception form between records, asks the user to confirm progress changes,
' keeps a short history of searched barcodes, and exports the displayed record to an Excel copy.
' clearControl sets the form back to SearchWait and blanks panels, grids, progress tabs and
' function keys, while clearData resets the in-memory application fields to "no value" markers.
' addSearchHistory records a barcode only once the form has a loaded record, which clearControl
' undoes by resetting the state. AskSetProgress compares the requested progress with m進捗状況I and
' shows a Yes/No dialog only when the change steps back, completes payment or overwrites a date.
' createExcelFormCopy picks a template sheet from the sections that are visible, fills it from the
' form's controls and copies the temporary book into an output folder.
Partial Public Class frm個別受付
    Inherits frm受付系画面ベース


    ''' <summary>
    ''' 検索履歴に追加
    ''' </summary>
    Private Sub addSearchHistory()

        ' This relies on the FormState ordering, so any state below DetailPreviewMode is ignored,
        ' including the SearchWait state that clearControl sets.
        If mFormState < FormState.DetailPreviewMode Then
            Return
        End If
        ' The empty barcode that clearData leaves behind is never recorded.
        If String.IsNullOrEmpty(mバーコードS) Then
            Return
        End If

        Dim addFlag As Boolean = True
        If mSearchHistory Is Nothing Then
            mSearchHistory = New ArrayList
        Else
            ' Only the last entry is compared, so only consecutive repeats are suppressed. For
            ' example, searching A, B, then A again stores A twice.
            If mSearchHistory.Count > 0 AndAlso DirectCast(mSearchHistory(mSearchHistory.Count - 1), String).Equals(mバーコードS) Then
                addFlag = False
            End If
        End If

        ' mSearchHistory はバーコード番号の ArrayList
        If addFlag Then
            ' Entries are dropped from the front, oldest first, until there is room for one more.
            ' With a maximum of 5 and 5 stored, one entry is removed and the count stays at 5.
            While mSearchHistory.Count >= cSearchHistoryMax
                mSearchHistory.RemoveAt(0)
            End While
            mSearchHistory.Add(CStr(mバーコードS.Clone))
        End If

        ' The secret mode of function key 1 is enabled only when there is an earlier barcode to go
        ' back to, meaning more than one entry. clearControl leaves key 1 alone, so this setting
        ' survives a clear.
        objFunction(1).EnabledSecret = mSearchHistory.Count > 1


    End Sub


    ''' <summary>
    ''' 確認問い合わせ
    ''' </summary>
    ''' <param name="intProgress">以降先の進捗状況</param>
    ''' <param name="datData">以降先の進捗状況に関連する日付を含む、フォーム上の情報</param>
    Protected Function AskSetProgress(ByRef intProgress As ProgressCode, ByRef datData As UpdateAcceptData) As Boolean
        ' The button caption may contain line feeds for wrapping. They are removed so the caption
        ' reads inline inside the message.
        Dim buttonA As String = btnAccept.Text.Replace(ControlChars.Lf, String.Empty)
        Dim strMessage As String = Nothing
        ' Question is the default icon. Only the two payment-completion cases below switch it to
        ' Warning.
        Dim icnMessage As MessageBoxIcon = MessageBoxIcon.Question

        If intProgress = ProgressCode.振込P Then
            ' The new transfer result is OK, which completes payment. The message says that later
            ' changes are blocked.
            If datData.振込結果I = TransferResultCode.振込OK Then
                icnMessage = MessageBoxIcon.Warning
                strMessage = "支給完了を登録します。"
                strMessage += ControlChars.CrLf & "完了を登録すると、状態の変更や修正を行うことはできません。"
            ElseIf m進捗状況I = ProgressCode.振込P And m振込み結果I = TransferResultCode.振込OK Then
                icnMessage = MessageBoxIcon.Warning
                strMessage = "この申請は既に支給完了となっています。"
                strMessage += ControlChars.CrLf & buttonA & "の登録を行うと、再度「口座情報入力」画面での登録からやり直す必要があります。"
            ElseIf m進捗状況I <> ProgressCode.振込P Then
                strMessage = buttonA & "の登録を行うと、再度「口座情報入力」画面での登録からやり直す必要があります。"
            End If

        ElseIf m進捗状況I >= ProgressCode.口座登録P And m進捗状況I < ProgressCode.振込P Then
            ' 口座登録から改めて登録する場合、、、
            If intProgress < ProgressCode.口座登録P Then
                ' Between account registration and transfer, any target below 口座登録P means the
                ' account entry must be redone. This relies on the numeric order of ProgressCode.
                strMessage = "この申請は既に口座情報入力済みとなっています。"
                strMessage += ControlChars.CrLf & buttonA & "の登録を行うと、再度「口座情報入力」画面で登録を行う必要があります。"
            End If

        ElseIf m進捗状況I = ProgressCode.審査P Then
            ' 審査から改めて登録する場合、、、
            If intProgress < ProgressCode.審査P Then
                ' The same step-back rule applies at the review stage. Any target below 審査P warns
                ' that the record returns to unreviewed.
                strMessage = "この申請は既に審査済みとなっています。"
                strMessage += ControlChars.CrLf & buttonA & "の登録を行うと、未審査の状態に戻ります。"
            End If

        ElseIf m進捗状況I = ProgressCode.受付P Then
            ' 受付から改めて登録する場合、、、
            If intProgress < ProgressCode.受付P Then
                ' The same step-back rule applies at reception.
                strMessage = "この申請は既に受付済みとなっています。"
                strMessage += ControlChars.CrLf & buttonA & "の登録を行うと、受付前の状態に戻ります。"
            End If
        End If

        ' The overwrite check runs only when no warning has been set yet and the target equals the
        ' current stage. For example, current 受付P and target 受付P give no message above, because
        ' the target is not lower, so the 受付日 header is used here.
        If strMessage Is Nothing AndAlso m進捗状況I = intProgress Then
            ' 上書きの場合
            Select Case m進捗状況I
                Case ProgressCode.返戻P
                    ' Rows are indexed by ProgressDateRow, the order InitializeProgressDateGrid
                    ' gives them. clearProgressDate blanks only the values and keeps these header
                    ' texts.
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.返戻日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.受付P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.受付日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.審査P
                    ' For review, an overwrite is reported only when the result code is unchanged.
                    ' Changing 審査OK to 審査NG at the same stage sets no message, so the method
                    ' returns True without asking.
                    If m審査結果I = datData.審査結果I Then
                        Select Case datData.審査結果I
                            ' Result codes not listed here, such as None, leave no message.
                            Case InspectResultCode.審査OK, InspectResultCode.審査NG, InspectResultCode.保留, InspectResultCode.不支給
                                strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.審査日).HeaderCell.Value, "の上書きが行われます。")
                            Case InspectResultCode.審査中
                                ' An in-progress result names the 審査中設定日 row, not the 審査日 row.
                                strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.審査中設定日).HeaderCell.Value, "の上書きが行われます。")
                        End Select
                    End If
                Case ProgressCode.口座登録P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.口座情報登録日).HeaderCell.Value, "の上書きが行われます。")
                ' This case is reached only when neither the new nor the stored transfer result is
                ' 振込OK. Every other transfer combination is handled by the first branch.
                Case ProgressCode.振込P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.振込み日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.辞退P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.辞退日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.返金対象P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.返金対象登録日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.返金口座登録P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.返金口座登録日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.返金データ作成P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.返金データ作成日).HeaderCell.Value, "の上書きが行われます。")
                Case ProgressCode.返金済P
                    strMessage = String.Concat(dgvProgressDate.Rows(ProgressDateRow.返金日).HeaderCell.Value, "の上書きが行われます。")
            End Select
            ' The lead sentence names the button. Progress codes missing from the Select, such as
            ' None, leave no message and skip the dialog.
            If Not strMessage Is Nothing Then
                strMessage = "この申請は既に" & buttonA & "を設定済みとなっています。" & ControlChars.CrLf & strMessage
            End If
        End If

        ' Nothing needs confirming, so the caller may proceed without a dialog.
        If strMessage Is Nothing Then
            Return True
        End If
        strMessage += ControlChars.CrLf & ControlChars.CrLf & "処理を実行しますか？"
        ' Button2 (No) is the default, so pressing Enter cancels. The method returns True only
        ' when the user clicks Yes.
        Dim ret As Boolean = (MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.YesNo, icnMessage, MessageBoxDefaultButton.Button2) = DialogResult.Yes)
        Return ret

    End Function


    ''' <summary>
    ''' データベース上の「振込情報」テーブル名／「返金口座情報」テーブル名
    ''' </summary>
    Private ReadOnly Property bankInfoTableName() As String
        Get
            ' Only the IsFormRepayment flag decides which bank table name is returned.
            If IsFormRepayment Then
                Return "返金口座情報"
            Else
                Return "振込情報"
            End If
        End Get
    End Property


    ''' <summary>
    ''' 画面上の入力データを削除する
    ''' </summary>
    Private Sub clearControl()
        ' Setting SearchWait first makes addSearchHistory ignore calls until a record raises the
        ' state again.
        mFormState = FormState.SearchWait

        ' Active is turned off before Dispose so the tip stops showing. The field is then set to
        ' Nothing so a fresh tooltip can be built for the next person.
        If mPersonToolTip IsNot Nothing Then
            mPersonToolTip.Active = False
            mPersonToolTip.Dispose()
            mPersonToolTip = Nothing
        End If


        ClearControlOnContainer(pnlHeader)
        txtAcceptDate.Enabled = False
        btnAcceptDate.Enabled = False

        ' The place and terminal labels are refilled after pnlHeader was cleared. If the ini
        ' settings are not loaded, they stay blank.
        If gobjIni情報 IsNot Nothing Then
            lblAcceptPlace.Text = g受付場所名
            lblAcceptTerminal.Text = gobjIni情報.端末名称
        End If

        lblDeputy.Visible = False

        ' 個人情報内容クリア(永続)
        ClearControlOnContainer(pnlPersonInfo)

        showDeclineControl()

        chkRepayment.Enabled = False

        chkDeputyApply.Visible = False
        cmbAddItem.Visible = False
        ' Index 0 of the classification colour and font arrays is applied as the default styling.
        lblClassification.ForeColor = COLOR_CLASSIFICATION(0)
        lblClassification.Font = FONT_CLASSIFICATION(0)

        ClearControlOnContainer(pnlRegistrantInfo)

        ClearControlOnContainer(pnlApplicationInfo)
        Call ClearListTable(dgvFamilyInfo, 6)
        For intIdx As Integer = 0 To dgvFamilyInfo.RowCount - 1
            ' A Tag of False on every remaining row marks no row as the target household member.
            dgvFamilyInfo.Rows(intIdx).Tag = False    ' 対象世帯員行であるかのフラグ
        Next
        setFamilyInfoWide(False)

        ClearControlOnContainer(pnlBankInfo)
        ClearControlOnContainer(pnlBank)
        ClearControlOnContainer(pnlPostOffice)
        ' With no record loaded, there is no bank information to delete.
        btnDeleteBankInfo.Enabled = False

        ' Both progress tabs are reset, because either one may be the tab currently attached to
        ' the form.
        Call clearProgressShow(tbpProgressShow)
        Call clearProgressShow(tbpProgressShowRepayment)
        ' 進捗状況更新日時
        clearProgressDate()

        ' 選否理由
        cmbReason.SelectedIndex = -1
        ' The reason combo box is deselected first, then disabled until a record enables it again.
        cmbReason.Enabled = False

        ' 再送付
        cmbAgain.SelectedIndex = -1
        cmbAgain.Enabled = False

        '世帯員状況
        ClearControlOnContainer(pnlFamilyStateInfo)
        chkNotReach.Enabled = False

        ClearControlOnContainer(pnlProgressInfo)
        ' ファンクション設定
        objFunction(0).EnabledNormal = False
        ' Function keys 0 and 4 to 10 lose normal mode, and keys 5 to 10 lose secret mode. Keys 1
        ' to 3 are not touched here.
        objFunction(4).EnabledNormal = False
        objFunction(5).EnabledNormal = False
        objFunction(6).EnabledNormal = False
        objFunction(7).EnabledNormal = False
        objFunction(8).EnabledNormal = False
        objFunction(9).EnabledNormal = False
        objFunction(10).EnabledNormal = False

        objFunction(5).EnabledSecret = False
        objFunction(6).EnabledSecret = False
        objFunction(7).EnabledSecret = False
        objFunction(8).EnabledSecret = False
        objFunction(9).EnabledSecret = False
        objFunction(10).EnabledSecret = False

        resetFunctionSelectView()

        btnAccept.Enabled = False

    End Sub


    ''' <summary>
    '''  メモリー上の申請情報を初期化
    ''' </summary>
    Private Sub clearData()
        ' MinValue values act as "not loaded" markers for numbers and dates. Strings become Empty
        ' and code fields become None.
        mIndexActivePerson = Integer.MinValue
        mHasBankInfoData = False
        mServerNow = Date.MinValue

        ' An empty barcode makes addSearchHistory skip recording.
        mバーコードS = String.Empty
        m国籍区分I = Integer.MinValue
        m世帯コードL = Long.MinValue
        m支給番号L = Long.MinValue
        m代表者個人番号L = Long.MinValue
        m世帯人数I = 0
        m受付場所S = String.Empty
        m受付端末S = String.Empty
        m進捗状況I = ProgressCode.None
        m発送日D = Date.MinValue
        m返戻日D = Date.MinValue
        m返戻理由S = String.Empty
        m再発送日D = Date.MinValue
        m受付日D = Date.MinValue
        m口座情報登録日D = Date.MinValue
        m審査日D = Date.MinValue
        m審査結果I = InspectResultCode.None
        m不備理由S = String.Empty
        m不備理由表記S = String.Empty
        m審査中設定日D = Date.MinValue
        m支給通知書発送日D = Date.MinValue
        m振込み予定日D = Date.MinValue
        m振込み日D = Date.MinValue
        m振込み結果I = TransferResultCode.None
        m振込み障害理由S = String.Empty
        m辞退日D = Date.MinValue
        m返金日D = Date.MinValue
        m返金理由S = String.Empty
        m給付方法C = Nothing
        m申請勧奨不達B = False
        m審査日時D = Date.MinValue
        m勧奨通知送付日D = Date.MinValue
        m不備通知送付日D = Date.MinValue
        m申請書転送日D = Date.MinValue
        m勧奨通知転送日D = Date.MinValue
        m返金依頼書発送日D = Date.MinValue
        m返金受領書発送日D = Date.MinValue
        m組戻し通知発送日D = Date.MinValue
        m再送付番号I = Integer.MinValue
        m返金対象登録日D = Date.MinValue
        m返金口座登録日D = Date.MinValue
        m返金データ作成日D = Date.MinValue
        m応援券発送日D = Date.MinValue
        m組戻し理由S = String.Empty
        m前年度バーコードS = String.Empty
        m給付額計I = Integer.MinValue
        m送付番号L = String.Empty

        m支給方法区分C = Nothing
        m金融機関区分C = Nothing
        m金融機関コードI = Integer.MinValue
        m金融機関名S = String.Empty
        m支店コードI = Integer.MinValue
        m支店名S = String.Empty
        m口座種別C = Nothing
        m口座番号I = Integer.MinValue
        m口座名義人カナS = String.Empty

        mメモS = String.Empty


        ' From here, fields are set to Nothing. For any that are value types, this gives the
        ' type's default (0, False or Date.MinValue) rather than the MinValue markers used above.
        m個人番号L = Nothing
        m個人国籍区分I = Nothing
        m漢字氏名S = Nothing
        mカナ氏名S = Nothing
        m性別S = Nothing
        m生年月日D = Nothing
        m年齢I = Nothing
        m続柄コードS = Nothing
        m続柄名S = Nothing
        m現住所住所コードS = Nothing
        m現住所郵便番号S = Nothing
        m現住所0S = Nothing
        m現住所1S = Nothing
        m電話番号S = Nothing
        m住民日S = Nothing
        m住民区分S = Nothing
        m消除日S = Nothing
        m消除事由コードS = Nothing
        m消除事由S = Nothing
        m異動先住所0S = Nothing
        m異動先住所1S = Nothing
        m送付先宛名S = Nothing
        m送付先カナS = Nothing

        m給付額I = Nothing
        m申請方法I = Nothing
        m給付辞退B = Nothing
        m子育て給付金フラグI = Nothing

        m個人不支給B = Nothing
        m公務員B = Nothing

        m代理人申請臨給B = Nothing
        m代理人申請子育B = Nothing

        mDV = Nothing
        m申請書ファイル名S = Nothing
        m申請書画像パスS = Nothing
        m返金対象B = Nothing
        m課税状況I = Nothing
        mその他申請I = Nothing
        m代理人氏名S = Nothing

        ' Each add-on item collection is cleared before its slot is released, then the whole array
        ' is dropped. Empty slots are skipped.
        If m加算対象項目 IsNot Nothing Then
            For intI As Integer = 0 To m加算対象項目.Length - 1
                If Not m加算対象項目(intI) Is Nothing Then
                    m加算対象項目(intI).Clear()
                    m加算対象項目(intI) = Nothing
                End If
            Next
            m加算対象項目 = Nothing
        End If

        mS前年支払一覧B = Nothing
        mE給付辞退B = Nothing
        mE個人不支給B = Nothing
        mE代理人申請臨給B = Nothing
        mE代理人申請子育B = Nothing
        mE返金対象B = Nothing
    End Sub


    ''' <summary>
    ''' Removes the highlighting from labels on a progress tab. Controls whose name contains "lblA_"
    ''' are left as they are.
    ''' </summary>
    Private Sub clearProgressShow(ByRef objTabPage As System.Windows.Forms.TabPage)
        ' 処理経過設定内の操作
        For Each objCtrl As System.Windows.Forms.Control In objTabPage.Controls
            ' The type is matched exactly, so classes derived from Label are not changed.
            If objCtrl.GetType Is GetType(System.Windows.Forms.Label) Then
                If objCtrl.Name.IndexOf("lblA_") < 0 Then
                    objCtrl.BackColor = Color.Transparent

                    If objCtrl.Font.Bold Then
                        ' Assigning Nothing to a control's Font makes it inherit its parent's font
                        ' again, which removes the bold highlight.
                        objCtrl.Font = Nothing
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' 進捗内容表示エリア内容クリア
    ''' </summary>
    Private Sub clearProgressDate()
        ' Only the first cell's value is blanked. The row header texts stay, and AskSetProgress
        ' reads them to build its messages.
        For Each row As DataGridViewRow In dgvProgressDate.Rows
            row.Cells(0).Value = ""
        Next
    End Sub


    ''' <summary>
    ''' EXCELフォーム等のコピーを作成
    ''' </summary>
    Private Function createExcelFormCopy(ByRef lngFamilyCode As Long) As String
        ' テンプレートの格納場所
        Dim strSourceFilePath As String = GetExcelSourceFilePath(cExcelFormCopy_SourceFileName)

        ' 作成処理の進行状態
        Dim boolState As Boolean = True

        ' The function returns the saved file's path, or Nothing on any failure. Errors are shown
        ' as message boxes and are not thrown to the caller.
        Dim strTempTargetFilePath As String = Nothing
        ' The creator is disposed in Finally whether the export succeeds or fails.
        Dim cExcel As ExcelCreator.XlsCreator = New ExcelCreator.XlsCreator
        Dim strTargetFilePath As String
        Try
            ' Problems found inside the Try are kept here and thrown only after CloseBook, so the
            ' book is closed first.
            Dim objException As ApplicationException = Nothing

            ' テンプレートを読み込み操作用として作成
            strTempTargetFilePath = GetExcelTempFilePath(strSourceFilePath)
            ' An empty temporary path skips all workbook handling while boolState stays True.
            If Not String.IsNullOrEmpty(strTempTargetFilePath) Then
                ' 読み込み
                cExcel.OpenBook(strTempTargetFilePath, "")

                ' 世帯情報反映対象を探す
                Dim strSheet As String = String.Empty
                ' The information sheet is looked up by name. A negative result means the sheet is
                ' missing.
                Dim sheetNo As Integer = cExcel.SheetNo2(cExcelFormCopy_InformationSheet)
                If sheetNo >= 0 Then

                    cExcel.SheetNo = sheetNo
                    ' The target sheet's name is built by concatenating, for each visible section,
                    ' the cell just to the right of that section's "**" marker. GetVarNamePos
                    ' gives the column in Width and the row in Height. If only the accept date and
                    ' the bank option are visible, the key is those two cell texts joined.
                    If lblH_AcceptDate.Visible Then
                        Dim varPos As Size = cExcel.GetVarNamePos("**lblH_AcceptDate")
                        strSheet = cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                    End If
                    If pnlFamilyStateInfo.Visible Then
                        Dim varPos As Size = cExcel.GetVarNamePos("**pnlFamilyStateInfo")
                        strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                    End If
                    If pnlAgain.Visible Then
                        Dim varPos As Size = cExcel.GetVarNamePos("**pnlAgain")
                        strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                    End If
                    If pnlReason.Visible Then
                        Dim varPos As Size = cExcel.GetVarNamePos("**pnlReason")
                        strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                    End If
                    If pnlBankInfo.Visible Then
                        ' A checked radio button takes priority. If none is checked, the visible
                        ' sub-panel decides, and each sub-panel maps to the matching radio
                        ' button's marker.
                        If rdoSupplyWayBank.Checked Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayBank")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        ElseIf rdoSupplyWayPostOffice.Checked Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayPostOffice")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        ElseIf rdoSupplyWayCash.Checked Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayCash")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        ElseIf pnlBank.Visible Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayBank")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        ElseIf pnlPostOffice.Visible Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayPostOffice")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        ElseIf pnlCash.Visible Then
                            Dim varPos As Size = cExcel.GetVarNamePos("**rdoSupplyWayCash")
                            strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                        End If
                    End If
                    If lblH_AddItem.Visible Then
                        Dim varPos As Size = cExcel.GetVarNamePos("**lblH_AddItem")
                        strSheet &= cExcel.Pos(varPos.Width + 1, varPos.Height).Str
                    End If
                Else
                    objException = New ApplicationException(String.Concat("必要なシートが見つかりません。(", cExcelFormCopy_InformationSheet, ")"))
                    boolState = False
                End If

                ' This stays MinValue unless a sheet is found. It is used later only when
                ' boolState is still True.
                Dim intSheet As Integer = Integer.MinValue
                If boolState Then
                    ' The concatenated key must be the name of a sheet in the template. If it is
                    ' not found, the export fails.
                    intSheet = cExcel.SheetNo2(strSheet)
                    If intSheet >= 0 Then
                        ' The found sheet becomes both the active sheet and the sheet that later
                        ' writes go to.
                        cExcel.ActiveSheet = intSheet
                        cExcel.SheetNo = intSheet

                        ' 表示項目対象に入っていなくとも、必要なものも表示  lblH_
                        createExcelFormCopyWriteText(cExcel, pnlHeader, True)

                        createExcelFormCopyWriteText(cExcel, pnlPersonInfo, True)

                        createExcelFormCopyWriteText(cExcel, pnlFamilyInfo, True)
                        createExcelFormCopyWriteText(cExcel, pnlPersonInfo, True)
                        createExcelFormCopyWriteText(cExcel, pnlApplicationInfo, True)
                        createExcelFormCopyWriteText(cExcel, pnlProgressInfo, True)

                        createExcelFormCopyWriteText(cExcel, pnlFamilyStateInfo, True)
                        createExcelFormCopyWriteText(cExcel, pnlAgain, True)
                        createExcelFormCopyWriteText(cExcel, pnlReason, True)
                        createExcelFormCopyWriteText(cExcel, pnlBankInfo, True)

                        createExcelFormCopyWriteText(cExcel, tbpProgressDate, False)

                        Dim tbp As TabPage = Nothing
                        ' Whichever progress tab is attached to a parent is exported, with the
                        ' standard tab checked first.
                        If tbpProgressShow.Parent IsNot Nothing Then
                            tbp = tbpProgressShow
                        ElseIf tbpProgressShowRepayment.Parent IsNot Nothing Then
                            tbp = tbpProgressShowRepayment
                        End If
                        If tbp IsNot Nothing Then
                            cExcel.Cell("**tbpProgressShow").Str = tbp.Text

                            For Each objCtrl As Control In tbp.Controls
                                If TypeOf objCtrl Is Label Then
                                    ' The first label whose background equals COLOR_PROGRESS(0) is
                                    ' taken as the current progress. Its text, without line
                                    ' breaks, goes into the "**進捗状況" cell.
                                    If objCtrl.BackColor.Equals(COLOR_PROGRESS(0)) Then
                                        cExcel.Cell("**進捗状況").Str = objCtrl.Text.Replace(ControlChars.Cr, String.Empty).Replace(ControlChars.Lf, String.Empty)
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        tbp = Nothing

                        ' Excel sheet names must be non-empty and at most 31 characters. A
                        ' 40-character title keeps its first 31 characters, and an empty title
                        ' becomes a single space.
                        Dim strSheetName As String = Text.Trim
                        If String.IsNullOrEmpty(strSheetName) Then
                            strSheetName = " "
                        ElseIf strSheetName.Length > 31 Then
                            strSheetName = strSheetName.Substring(0, 31)
                        End If
                        cExcel.SheetName = strSheetName

                    Else
                        objException = New ApplicationException("必要なシートが見つかりません。(" & strSheet & ")")
                        boolState = False
                    End If
                End If

                If boolState Then
                    ' 複数シートが存在し、上記で見つかったシートだけを残したい場合は実行
                    If intSheet < cExcel.SheetCount - 1 Then
                        cExcel.DelSheet(intSheet + 1, cExcel.SheetCount - (intSheet + 1))
                    End If
                    If intSheet > 0 Then
                        cExcel.DelSheet(0, intSheet)
                    End If
                End If

                ' ブックを終了
                cExcel.CloseBook(boolState)
                ' CloseBook receives boolState. Any stored error is then thrown into the Catch
                ' below.
                If Not boolState AndAlso objException IsNot Nothing Then
                    Throw objException
                End If
            End If
        Catch ex As Exception
            ' Every failure, including the stored ones, ends here as a message and a False state.
            ' Nothing is rethrown.
            ShowErrorMessageCommon(String.Concat("ファイルの出力に失敗しました。", ControlChars.CrLf, ex.Message), Text, MessageBoxIcon.Exclamation)
            boolState = False
        Finally
            If cExcel IsNot Nothing Then
                cExcel.Dispose()
                cExcel = Nothing
            End If

        End Try

        ' 保存場所を指定。
        strTargetFilePath = Nothing
        If boolState Then
            ' The file name comes from a template. [現在時刻] is replaced with the formatted current
            ' time and [世帯コード] with the family code zero-padded to cExcelNameFamilyCodeLength, so
            ' 123 with a length of 8 becomes 00000123.
            Dim strTempFileName As String = C日付.西暦変換(Date.Now, cExcelNameNowDateFormat)
            strTempFileName = cExcelFormCopy_CreateFileName.Replace("[現在時刻]", strTempFileName)
            strTempFileName = strTempFileName.Replace("[世帯コード]", lngFamilyCode.ToString.PadLeft(cExcelNameFamilyCodeLength, "0"c))
            ' The output folder sits under the application directory. A failure to create it is
            ' ignored here and shows up when the copy below fails.
            strTargetFilePath = IO.Path.Combine(My.Application.Info.DirectoryPath, cExcelFormCopy_CreateFolder)
            If Not IO.Directory.Exists(strTargetFilePath) Then
                Try
                    IO.Directory.CreateDirectory(strTargetFilePath)
                Catch ex As Exception

                End Try
            End If
            strTargetFilePath = IO.Path.Combine(strTargetFilePath, strTempFileName)
        End If

        ' 作成処理が正常終了した場合にファイルを保存。
        If boolState Then
            ' 作成終了した一時ファイルを保存。
            Try
                ' Any existing target file is overwritten. A failure to delete the temporary file
                ' is ignored and leaves that file in place.
                IO.File.Copy(strTempTargetFilePath, strTargetFilePath, True)
                Try
                    IO.File.Delete(strTempTargetFilePath)
                Catch ex As Exception

                End Try
            Catch ex As Exception
                ShowErrorMessageCommon(String.Concat("ファイルの保存に失敗しました。", ControlChars.CrLf, ex.Message), Text, MessageBoxIcon.Exclamation)
                boolState = False
            End Try
        End If

        ' 処理実行結果に従って処理を実行
        If boolState Then
            ' The full path is returned only when every step has succeeded.
            Return strTargetFilePath
        Else
            Return Nothing
        End If
    End Function

End Class
