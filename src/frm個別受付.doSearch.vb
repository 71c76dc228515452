' Exports on-screen values into an Excel template, marks a household's bank account data as
' deleted, and runs the household search for this reception form. createExcelFormCopyWriteText
' walks a control tree recursively and writes each control's text into the template cell named
' "**" plus that control's name; grid columns are expanded downward row by row. deleteBankInfoData
' chains a flag update and a history insert inside one transaction, and it clears the cached
' account fields only when the commit succeeds. doSearch first validates input according to the
' search kind and resolves a key. It then clears the screen, reloads household and person data,
' and enables function keys, with each step gated on the previous one.
Option Strict On
Option Explicit On

Imports ADODB

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース
#Region "変数定義"

#End Region

#Region "すべての帳票で使用している内容"
    ''' <summary>
    ''' Matches each control to a template variable through VarCheck before writing to it. When
    ''' isOnlyParentVisibled is True, hidden controls are skipped. When it is False, every control
    ''' is exported whether visible or not.
    ''' </summary>
    Private Sub createExcelFormCopyWriteText(ByRef objXls As ExcelCreator.XlsCreator, _
                                             ByVal cntParent As Control, _
                                             ByRef isOnlyParentVisibled As Boolean)
        ' A hidden container is skipped together with all of its children, because child controls
        ' are reached only through this recursion.
        If cntParent.Visible = False AndAlso isOnlyParentVisibled = True Then Return
        If TypeOf cntParent Is GroupBox OrElse TypeOf cntParent Is TabPage Then
            Dim varCheck As String = "**" & cntParent.Name
            objXls.Cell(varCheck).Str = cntParent.Text
        End If
        For Each c As Control In cntParent.Controls
            If TypeOf c Is Label OrElse TypeOf c Is ReadonlyText Then
                If c.Visible = True OrElse isOnlyParentVisibled = False Then
                    Dim varCheck As String = "**" & c.Name
                    If objXls.VarCheck(varCheck) Then
                        objXls.Cell(varCheck).Str = c.Text
                    End If
                End If
            ElseIf TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then
                ' An input control counts as shown if it is visible, or if visibility is being
                ' ignored.
                Dim blnHasView As Boolean = (c.Visible OrElse isOnlyParentVisibled = False)
                Dim objBindingLabel As Control = Nothing
                If blnHasView = False Then
                    ' A hidden input can still be exported through a sibling label named "lbl"
                    ' plus its name after the first three characters, so txtAddress maps to
                    ' lblAddress. Control names are therefore expected to have a three-character
                    ' prefix. If the label exists, its visibility decides, and its text is written
                    ' instead of the input's text.
                    objBindingLabel = cntParent.Controls.Item("lbl" & c.Name.Substring(3))
                    If Not objBindingLabel Is Nothing Then
                        blnHasView = objBindingLabel.Visible
                    End If
                End If
                If blnHasView = True Then
                    ' Check boxes and radio buttons are written only when checked, so an unchecked
                    ' one leaves its template variable as it was.
                    If TypeOf c Is CheckBox Then
                        blnHasView = DirectCast(c, CheckBox).Checked
                    ElseIf TypeOf c Is RadioButton Then
                        blnHasView = DirectCast(c, RadioButton).Checked
                    End If
                End If

                If blnHasView = True Then
                    Dim varCheck As String
                    ' All radio buttons in one container share the container's variable, so the
                    ' checked button's text becomes the container's value.
                    If TypeOf c Is RadioButton Then
                        varCheck = "**" & cntParent.Name
                    Else
                        varCheck = "**" & c.Name
                    End If
                    If objXls.VarCheck(varCheck) Then
                        ' objBindingLabel is set only when the input was hidden and a matching
                        ' label was found.
                        If Not objBindingLabel Is Nothing Then
                            objXls.Cell(varCheck).Str = objBindingLabel.Text
                        Else
                            objXls.Cell(varCheck).Str = c.Text
                        End If
                    End If
                End If
            ElseIf TypeOf c Is DataGridView Then
                Dim dgvControl As DataGridView = DirectCast(c, DataGridView)
                ' The placeholder new row is excluded, so row indexes below refer only to data
                ' rows.
                Dim ienumVisibleDataGridViewRow As IEnumerable(Of DataGridViewRow) = _
                    dgvControl.Rows.OfType(Of DataGridViewRow).Where(Function(ByVal dgvr As DataGridViewRow) Not dgvr.IsNewRow)
                For intColumnCount As Integer = 0 To dgvControl.ColumnCount - 1
                    If dgvControl.Columns(intColumnCount).Visible = True Then
                        Dim varCheck As String = "**" & dgvControl.Columns(intColumnCount).Name
                        If objXls.VarCheck(varCheck) Then
                            ' Width is used as the column and Height as the row of the variable
                            ' cell in the Pos calls below.
                            Dim sizeVariable As Size = objXls.GetVarNamePos(varCheck, 0)
                            ' Last row index to fill, capped so output does not run past
                            ' EXCEL_MAX_ROW. With 5 data rows and a template row far from the
                            ' limit, the value is Min(4, ...) = 4. With no rows it is -1, so both
                            ' loops are skipped and only the header is written.
                            Dim intCopyRowCount As Integer = _
                                Math.Min(ienumVisibleDataGridViewRow.Count - 1, _
                                         EXCEL_MAX_ROW - sizeVariable.Height - 1)
                            For intRows As Integer = 1 To intCopyRowCount
                                Dim intWidth As Integer = sizeVariable.Width
                                ' For the first column with row headers that hold any value, the
                                ' copy range starts one column to the left, so the header column's
                                ' formatting is copied as well.
                                If intColumnCount = 0 And dgvControl.RowHeadersVisible = True AndAlso _
                                   ienumVisibleDataGridViewRow.Any(Function(ByVal dgvr As DataGridViewRow) Not dgvr.HeaderCell.Value Is Nothing) Then
                                    intWidth -= 1
                                End If
                                ' The cell just below the variable is the format template. It is
                                ' pasted into rows +1 through +count, so data rows 0 through count
                                ' land at Height+1 through Height+1+count.
                                objXls.Pos(intWidth, sizeVariable.Height + 1, sizeVariable.Width, sizeVariable.Height + 1).Copy() '変数のあるセルをコピーする
                                objXls.Pos(intWidth, sizeVariable.Height + 1 + intRows, sizeVariable.Width, sizeVariable.Height + 1 + intRows).Paste() '変数のあるセルの下を選択して貼り付ける
                            Next
                            For intRows As Integer = 0 To intCopyRowCount
                                Dim objValueRowHeader As Object = ienumVisibleDataGridViewRow(intRows).HeaderCell.Value
                                If intColumnCount = 0 And dgvControl.RowHeadersVisible = True And _
                                   Not objValueRowHeader Is Nothing AndAlso _
                                   objValueRowHeader.ToString <> "" Then
                                    ' Row header text goes into the column immediately left of the
                                    ' variable column.
                                    objXls.Pos(sizeVariable.Width - 1, sizeVariable.Height + 1 + intRows).Str = objValueRowHeader.ToString
                                End If
                                objXls.Pos(sizeVariable.Width, sizeVariable.Height + 1 + intRows).Str = ienumVisibleDataGridViewRow(intRows).Cells(intColumnCount).FormattedValue.ToString
                            Next
                            ' Written last, so the column header text overwrites the variable
                            ' placeholder cell itself.
                            objXls.Pos(sizeVariable.Width, sizeVariable.Height).Str = dgvControl.Columns(intColumnCount).HeaderText
                        End If
                    End If
                Next
            ElseIf TypeOf c Is Panel OrElse TypeOf c Is GroupBox Then
                ' Panels and nested group boxes recurse with the same visibility rule; a group
                ' box's caption is written on entry.
                createExcelFormCopyWriteText(objXls, c, isOnlyParentVisibled)
            End If
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Sets the delete flag on all account rows for the current type code and household, and
    ''' records a history entry, in one transaction. Each step runs only if the previous one
    ''' succeeded. The form stays disabled with a wait cursor until the end.
    ''' </summary>
    Private Sub deleteBankInfoData()
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' If the transaction cannot begin, blnResult stays False, so every later step is skipped
        ' except the rollback.
        Dim blnResult As Boolean = gobjDB.DbBeginTrans
        If blnResult = False Then
            Me.ShowErrorMessageDB("口座情報削除準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If blnResult Then
            Dim strSQL As String = "UPDATE "
            strSQL &= Me.TableAccept(Me.bankInfoTableName)
            strSQL &= " SET [削除フラグ]='1'"
            strSQL &= " WHERE [種別コード]=" & gSystemMode.ToString()
            strSQL &= " AND [世帯コード]=" & m世帯コードL.ToString()
            strSQL &= ";"
            blnResult = gobjDB.DbExecute(strSQL, 60)
            If blnResult = False Then
                Me.ShowErrorMessageDB("口座情報削除中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If blnResult Then
            ' A failed history insert shows no message here, but it still causes the rollback
            ' below.
            blnResult = gobjHistory.InsertHistoryPayInfo(Not Me.IsFormRepayment, _
                                                         gSystemMode, _
                                                         m世帯コードL, _
                                                         HistoryAction.UPDATE)
        End If

        If blnResult Then
            blnResult = gobjDB.DbCommitTrans
            If blnResult = False Then
                Me.ShowErrorMessageDB("口座情報削除中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        ' Rolls back after any failure, including a failed begin.
        If blnResult = False Then
            gobjDB.DbRollbackTrans()
        End If

        ' Resets the cached account fields to their empty markers (MinValue, empty string,
        ' Nothing) so that showBackInfoData redraws the account area as having no data.
        If blnResult = True Then
            mHasBankInfoData = False
            m支給方法区分C = Nothing
            m金融機関区分C = Nothing
            m金融機関コードI = Integer.MinValue
            m支店コードI = Integer.MinValue
            m金融機関名S = String.Empty
            m支店名S = String.Empty
            m口座種別C = Nothing
            m口座番号I = Integer.MinValue
            m口座名義人カナS = String.Empty
            Me.showBackInfoData()
        End If
        ' Processes pending messages so the display updates before the form is re-enabled.
        Application.DoEvents()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        If blnResult = True Then
            Me.ShowInformationMessage("口座情報を削除しました。", Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Non-user searches pass False, so the memo dialog is never opened automatically.
    ''' </summary>
    Private Function doSearch(ByRef intKind As SearchKind) As Boolean
        Return Me.doSearch(intKind, False)
    End Function

    ''' <summary>
    ''' Returns True only when a key was resolved and both household and person data loaded. On
    ''' failure, any partially loaded data is cleared.
    ''' </summary>
    Private Function doSearch(ByRef intKind As SearchKind, ByRef bolUserSearch As Boolean) As Boolean
        ' Only barcode searches keep the previously remembered supply-way radio button; every
        ' other kind forgets it.
        If intKind <> SearchKind.KeyBarCode Then
            mLastSupplyWay = Nothing
        End If
        Dim strKey As String = Nothing
        Dim strBirthDay As String = Nothing
        Dim strNameKana As String = Nothing
        Dim strName As String = Nothing
        Dim lngPersonNo As Long = Long.MinValue
        Dim blnResult As Boolean
        Dim strPersonNo As String
        Dim objDialog As MessageDialog

        Select Case intKind
            Case SearchKind.KeyPersonName
                If txtBarcode.Text.Trim().Length > 0 Then
                    Me.ShowErrorMessageInput("バーコードを入力した状態での検索は実行できません。")
                    txtBarcode.Select()
                    Return False
                End If
                strBirthDay = txtPersonBD.Text.Trim()
                strNameKana = txtPersonNameKana.Text.Replace(vbTab, String.Empty).Trim()
                strName = txtPersonName.Text.Replace(vbTab, String.Empty).Trim()
                ' At least one of kana, name, or birthday is required.
                If String.IsNullOrEmpty(strNameKana) AndAlso String.IsNullOrEmpty(strName) AndAlso String.IsNullOrEmpty(strBirthDay) Then
                    Me.ShowErrorMessageInput("氏名または生年月日を入力してください。")
                    txtPersonNameKana.Select()
                    Return False
                End If
                If Not String.IsNullOrEmpty(strBirthDay) Then
                    ' An empty result from the date conversion is treated as an invalid date.
                    strBirthDay = GetSqlDateTextValue(strBirthDay)
                    If String.IsNullOrEmpty(strBirthDay) Then
                        Me.ShowErrorMessageInput("生年月日に日付として使用できない値が入力されています。")
                        txtPersonBD.Select()
                        Return False
                    End If
                End If
                If Not String.IsNullOrEmpty(strNameKana) Then
                    ' Kana input is converted to half-width katakana before the lookup.
                    strNameKana = StrConv(strNameKana, VbStrConv.Narrow Or VbStrConv.Katakana)
                End If
            Case SearchKind.KeyPersonNo
                strPersonNo = txtPersonNo.Text.Trim()
                If String.IsNullOrEmpty(strPersonNo) Then
                    Me.ShowErrorMessageInput(lblH_PersonNo.Text.Trim() & "を入力してください。")
                    txtPersonNo.Select()
                    Return False
                End If
                If Not Long.TryParse(strPersonNo, lngPersonNo) Then
                    Me.ShowErrorMessageInput(lblH_PersonNo.Text.Trim() & "に数値として使用できない値が入力されています。")
                    txtPersonNo.Select()
                    Return False
                End If
            Case SearchKind.KeyParameter
                ' mPersonNumber is set outside this method; Long.MinValue means no value was
                ' passed in.
                If mPersonNumber = Long.MinValue Then
                    Me.ShowErrorMessageInput(lblH_PersonNo.Text.Trim() & "が指定されていません。")
                    Return False
                End If
            ' Every other kind, including KeyBarCode, uses the trimmed barcode text directly as
            ' the key.
            Case Else
                strKey = txtBarcode.Text.Trim()
                If strKey.Length < 1 Then
                    Me.ShowErrorMessageInput("バーコードを入力してください。")
                    txtBarcode.Select()
                    Return False
                End If
        End Select

        Me.setWait(True)

        ' For a barcode search no lookup runs, and strKey keeps the barcode text.
        Select Case intKind
            Case SearchKind.KeyPersonName
                strKey = doSearch_SearchPersonName(strNameKana, strName, strBirthDay)
            Case SearchKind.KeyPersonNo
                strKey = doSearch_SearchParameter(lngPersonNo)
            Case SearchKind.KeyParameter
                strKey = doSearch_SearchParameter(mPersonNumber)
        End Select

        ' A Nothing key stops the chain before anything is cleared, so a lookup that returns
        ' nothing leaves the current screen intact.
        blnResult = Not strKey Is Nothing
        If blnResult Then
            clearData()
        End If
        If blnResult Then
            clearControl()
            Me.Refresh()
        End If
        ' The add-item master is loaded once and cached in mMasterAddItem for later searches.
        If blnResult AndAlso mMasterAddItem Is Nothing Then
            mMasterAddItem = GetAddItemCodeMaster()
            blnResult = Not mMasterAddItem Is Nothing
        End If
        If blnResult Then
            blnResult = doSearch_GetDataFamily(strKey)
        End If
        If blnResult Then
            ' Uses the household code and representative number filled in by
            ' doSearch_GetDataFamily.
            blnResult = doSearch_GetDataPersons(m世帯コードL, m代表者個人番号L)
        End If
        If Not blnResult Then
            clearData()
        End If
        If blnResult Then
            doSearch_ShowData()
            insertDBSearchLog()
        End If
        If blnResult Then
            ' Remembers the checked supply-way button. If none is checked, the button remembered
            ' from an earlier barcode search is checked again.
            If mSupplyWaySaved Then
                If rdoSupplyWayBank.Checked Then
                    mLastSupplyWay = rdoSupplyWayBank
                ElseIf rdoSupplyWayPostOffice.Checked Then
                    mLastSupplyWay = rdoSupplyWayPostOffice
                ElseIf rdoSupplyWayCash.Checked Then
                    mLastSupplyWay = rdoSupplyWayCash
                ElseIf mLastSupplyWay IsNot Nothing Then
                    mLastSupplyWay.Checked = True
                End If
            Else
                mLastSupplyWay = Nothing
            End If
        End If
        If blnResult And mUseableMemo Then
            objFunction(0).EnabledNormal = True
        End If
        If blnResult Then
            ' Function key 8 is enabled if the first application image path is set, or if an image
            ' save directory is configured.
            If m申請書画像パスS(0) IsNot Nothing AndAlso Not String.IsNullOrEmpty(m申請書画像パスS(0).Trim()) Then
                objFunction(8).EnabledNormal = True
            End If
            If Not objFunction(8).EnabledNormal AndAlso SAVE_IMAGE_DIRECTRY_PATH IsNot Nothing AndAlso SAVE_IMAGE_DIRECTRY_PATH.Trim() <> String.Empty Then
                objFunction(8).EnabledNormal = True
            End If
        End If
        If blnResult Then
            ' Key 5 ends up disabled in normal view; keys 5, 9 and 10 are enabled in secret view
            ' only where that view exists.
            objFunction(4).EnabledNormal = True
            objFunction(5).EnabledNormal = True
            objFunction(5).EnabledNormal = False
            objFunction(6).EnabledNormal = True
            objFunction(7).EnabledNormal = True
            objFunction(9).EnabledNormal = True
            objFunction(10).EnabledNormal = True
            If objFunction(5).HasSecretView Then
                objFunction(5).EnabledSecret = True
            End If
            If objFunction(9).HasSecretView Then
                objFunction(9).EnabledSecret = True
            End If
            If objFunction(10).HasSecretView Then
                objFunction(10).EnabledSecret = True
            End If
        End If
        If blnResult Then
            DoSearch_SetControl()
        End If

        ' The wait state ends before any dialog appears, so the dialog is not shown under the wait
        ' cursor.
        Me.setWait(False)

        ' For every GOVERNMENT_NAME except the one listed, a colored notice appears when any
        ' element of mその他申請I equals 1. This check runs whatever the search result was.
        Select Case GOVERNMENT_NAME
            Case "ixbetra"
            Case Else
                If mその他申請I IsNot Nothing Then
                    If Not Array.IndexOf(mその他申請I, 1).Equals(-1) Then
                        objDialog = New MessageDialog()
                        objDialog.SetFormColor(Me)
                        objDialog.ForeColor = Color.White
                        objDialog.BackColor = Color.FromArgb(255, 128, 255)
                        objDialog.ShowInformation(Me, "　　　家計急変世帯の登録世帯です。", "非課税世帯給付金", SystemIcons.Asterisk)
                    End If
                End If
        End Select

        ' The memo screen opens through F01 only for user searches whose loaded memo is non-empty.
        If blnResult And mUseableMemo And bolUserSearch AndAlso mメモS.Length > 0 Then
            btnF01.PerformClick()
        End If
        ' Focus goes to the kana field after a failed non-barcode search, and to the barcode box
        ' otherwise.
        If Not blnResult And Not (intKind = SearchKind.KeyBarCode) Then
            txtPersonNameKana.Select()
        Else
            txtBarcode.Select()
        End If
        ' The form state becomes Shown on every return path that reaches this point.
        mFormState = FormState.Shown
        Return blnResult
    End Function
End Class
