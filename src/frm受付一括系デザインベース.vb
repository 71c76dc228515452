' Shared base form for bulk reception screens: it wires the date, clear, delete, barcode-file and
' barcode-entry controls to list helpers and recounts the list after each change. The grid rows
' carry DataInfo objects in their Tag. UpdateAll turns the rows whose progress matches into one
' set-based UPDATE. It then runs a follow-up SELECT to detect pairs that did not reach the new
' state. Derived forms extend this through Update_SetOptional and UpdateAll_AppendData.
Imports EturanKanri.ExtensionMethods
Imports EturanKanri.mdlData
Imports EturanKanri.mdlFrame


Public Class frm受付一括系デザインベース

    ''' <summary>
    ''' The acceptance-date button takes the common button image, while every operation button takes
    ''' the operate image for the same color mode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim wColorMode As ColorModeIndex = Me.ColorMode

        btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(wColorMode)
        btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        btn公務員読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
    End Sub

    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnAcceptDate.Click
        Dim wText As TextBoxDate = Nothing

        If sender.Equals(btnAcceptDate) Then
            wText = txtAcceptDate
            Dim wStr As String = wText.Text.Trim()
            Dim wDate As Date = Date.Now

            Dim wf As New frmカレンダー()
            ' If the text box does not parse, 選択日付 is left unset, so the calendar keeps its own
            ' default rather than wDate.
            If C日付.TryParse(wStr, wDate) Then
                wf.選択日付 = wDate
            End If
            ' The text box is only rewritten on OK, in wareki form such as 令和6年4月1日, which
            ' C日付.TryParse reads back on the next open.
            If wf.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                wText.Text = C日付.和暦変換(wf.選択日付, "gy年M月d日")
            End If

            wf.Dispose()
            wf = Nothing
        End If
    End Sub

    Private Sub btn戻る_Click(sender As Object, e As EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub btn全件クリア_Click(sender As Object, e As EventArgs) Handles btn全件クリア.Click

        Dim wMsg As String = "一覧に表示されている内容はクリアされます。よろしいですか？"
        ' Declining leaves both the list and the barcode box untouched.
        If Not MessageQuestion(wMsg) Then
            Return
        End If
        InitializeListData()
        ShowCount(lblCount)
        txtBarcode.Text = String.Empty
        ' Focus returns to the barcode box so scanning can resume straight away.
        txtBarcode.Focus()

    End Sub

    Private Sub btn削除_Click(sender As Object, e As EventArgs) Handles btn削除.Click
        DeleteSelectRow(dgv一覧)
        ShowCount(lblCount)
    End Sub

    Private Sub btnバーコードファイル読込_Click(sender As Object, e As EventArgs) Handles btnバーコードファイル読込.Click
        ' Barcode files are read as Shift_JIS.
        ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        ShowCount(lblCount)
    End Sub


    Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        Dim wKey As Char = e.KeyChar
        ' Enter from the scanner or keyboard triggers the lookup, so each scan is searched as soon
        ' as its terminating carriage return arrives.
        If wKey = ControlChars.Cr Then
            DoSearch(txtBarcode)
            ShowCount(lblCount)
        End If
    End Sub

    Private Sub frm受付一括系デザインベース_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SetFontFamilyForPersonName()
        Me.SetFontForPersonNameList(col氏名)
        Me.SetFontForPersonNameList(col現住所)
        ' The mode title is prefixed to the existing caption.
        Me.Text = Me.ModeTitleText & " " & Me.Text
        InitializeControl(dgv一覧, btn登録, btn削除, lblH_Barcode, rdoSearchWayBarcode, rdoSearchWayPersonNumber)
        txtBarcode.Text = String.Empty
        ' The acceptance date defaults to today, in the same wareki format the calendar writes.
        txtAcceptDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")
        btnバーコードファイル読込.Visible = IsUseReadBarcodeFile
        btn公務員読込.Visible = IsUseReadPublicServant


    End Sub

    ''' <summary>
    ''' Nothing for a Date is Date.MinValue, so a hidden field and a failed check return the same
    ''' value. The checks run in order: empty, unparseable, then before DATE_DATUM. Each failure
    ''' shows a message and selects the text box.
    ''' </summary>
    Protected Function getValueAcceptDate() As Date

        If Not txtAcceptDate.Visible Then
            Return Nothing
        End If

        Dim wStr As String = txtAcceptDate.Text.Trim()
        If wStr.Length < 1 Then
            MessageExclamation(lblH_AcceptDate.Text & "を入力してください。")
            txtAcceptDate.Select()
            Return Nothing
        End If

        Dim wAcceptDate As Date = Date.MinValue
        If Not C日付.TryParse(wStr, wAcceptDate) Then
            MessageExclamation("日付として使用できない形式の" & lblH_AcceptDate.Text & "が入力されています。")
            txtAcceptDate.Select()
            Return Nothing
        End If

        If wAcceptDate < DATE_DATUM Then
            MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & lblH_AcceptDate.Text & "は登録できません。")
            txtAcceptDate.Select()
            Return Nothing
        End If

        Return wAcceptDate
    End Function

    ''' <summary>
    ''' The parameterless overload does nothing and reports success.
    ''' </summary>
    Protected Overridable Function UpdateAll() As Boolean
        Return True
    End Function

    Protected Overridable Function UpdateAll(progress As ProgressCode, Optional force受付 As Boolean = False) As Boolean

        '対象とするデータを抽出
        Dim wTargetDatas As New List(Of DataInfo)
        For wIndex_Row As Int32 = 0 To dgv一覧.RowCount - 1
            If HasRowData(dgv一覧, wIndex_Row) Then
                Dim wData As DataInfo = dgv一覧.Rows(wIndex_Row).Tag
                ' Rows whose progress value, as computed for the target progress, differs from
                ' that progress are skipped.
                If Not GetValueProgress(progress, wData) = progress Then
                    Continue For
                End If
                wTargetDatas.Add(wData)
            End If
        Next
        ' With no matching rows, nothing is sent to the database and False is returned.
        If Not wTargetDatas.Any Then
            Return False
        End If

        ' 定額給付金情報一括更新用SQL
        Dim wSQL_UpdateAll As String = "UPDATE target"
        ' - set句
        wSQL_UpdateAll &= " SET [状態フラグ] = " & progress

        ' When forced, the date, place and terminal are overwritten. Otherwise 受付日 is untouched
        ' and place and terminal are filled only where they are still NULL. Single quotes are
        ' doubled inside the literals.
        If force受付 Then
            wSQL_UpdateAll &= ", [受付日] = " & CDB.To日付型(txtAcceptDate.Text.Trim())
            wSQL_UpdateAll &= ", [受付場所コード] = '" & CStr(g受付場所コード).Replace("'", "''") & "'"
            wSQL_UpdateAll &= ", [受付端末] = N'" & gobjIni情報.端末名称.Replace("'", "''") & "'"
        Else

            wSQL_UpdateAll &= ", [受付場所コード] = (CASE WHEN [受付場所コード] IS NULL THEN '" & CStr(g受付場所コード).Replace("'", "''") & "' ELSE [受付場所コード] END)"
            wSQL_UpdateAll &= ", [受付端末] = (CASE WHEN [受付端末] IS NULL THEN N'" & gobjIni情報.端末名称.Replace("'", "''") & "' ELSE [受付端末] END)"
        End If
        Dim wUpdate_SetOptional As String = Update_SetOptional()
        If Not String.IsNullOrEmpty(wUpdate_SetOptional) Then
            wSQL_UpdateAll &= ", " & wUpdate_SetOptional
        End If

        Dim wSQL_From As String = " FROM "
        wSQL_From &= TableAccept("定額給付情報") & " AS target"
        wSQL_From &= " INNER JOIN (VALUES "
        ' For example, rows (1, 100) and (2, 205) produce "(1,100),(2,205)", which is joined on
        ' both key columns.
        wSQL_From &= String.Join(",", wTargetDatas.Select(Function(p) "(" & p.国籍区分I & "," & p.世帯コードL & ")").ToArray)
        wSQL_From &= ") AS source(国籍区分, 世帯コード) "
        wSQL_From &= " ON target.[国籍区分] = source.[国籍区分]"
        wSQL_From &= " AND target.[世帯コード] = source.[世帯コード]"
        wSQL_UpdateAll &= wSQL_From

        ' - where句
        wSQL_UpdateAll &= " WHERE [種別コード] = " & gSystemMode.ToString

        ' - 一括更新実行
        wSQL_UpdateAll &= ";"
        ' The 60 is passed as the timeout argument. An execution failure returns False before the
        ' verification step.
        If Not gobjDB.DbExecute(wSQL_UpdateAll, 60) Then
            Return False
        End If

        ' The same FROM clause becomes a RIGHT join, and the 状態フラグ test lands in the ON clause, so
        ' any source pair whose row lacks the new state comes back with a NULL target. Any such
        ' row makes the method return False even though the UPDATE has already run.
        Dim wSQL_NotFound As String = "SELECT source.[世帯コード] " & wSQL_From.Replace("INNER", "RIGHT")
        wSQL_NotFound &= " AND target.[状態フラグ] = " & progress
        wSQL_NotFound &= "WHERE target.[世帯コード] IS NULL"
        Dim rs As New ADODB.Recordset
        Try
            If gobjDB.RsSelect(wSQL_NotFound, rs, 60) AndAlso Not rs.EOF Then
                UpdateAll = False
                Exit Function
            End If
        Finally
            ' The recordset is closed on every exit path, including the early Exit Function.
            rs.Close()
        End Try

        ' The result depends on the derived form's follow-up work.
        Return UpdateAll_AppendData(wTargetDatas)

    End Function
    ''' <summary>
    ''' Counts are shown in full-width digits, so 12 becomes １２. When any rows will be sent back,
    ''' "よろしいですか？" is replaced by a warning and a confirmation of actionStr.
    ''' </summary>
    Protected Function 更新実行確認メッセージ(stateStr As String, actionStr As String, wTargetCount As Integer, wForcedUpdateCount As Integer) As String
        Dim wMsg As String = stateStr & "一括登録を行います。"
        If wForcedUpdateCount <= 0 Then
            wMsg &= "よろしいですか？"
        End If
        wMsg &= vbCrLf _
          & vbCrLf _
          & "     登録件数： " & StrConv(wTargetCount.ToString, VbStrConv.Wide, 0) & "件"

        If wForcedUpdateCount > 0 Then
            wMsg &= vbCrLf _
              & vbCrLf _
              & "状態が「" & stateStr & "」に差し戻されるものが" & StrConv(wForcedUpdateCount.ToString, VbStrConv.Wide, 0) & "件含まれています。"
            wMsg &= vbCrLf & actionStr & "を実行しますか？"
        End If
        Return wMsg
    End Function

    ''' <summary>
    ''' A non-empty return is appended after a comma as extra SET assignments.
    ''' </summary>
    Protected Overridable Function Update_SetOptional() As String
        Return ""
    End Function

    ''' <summary>
    ''' The base version performs no follow-up and succeeds.
    ''' </summary>
    Protected Overridable Function UpdateAll_AppendData(targetList As List(Of DataInfo)) As Boolean
        Return True
    End Function

End Class
