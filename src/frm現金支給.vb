' Records a cash payout by specializing the base account-entry form: setup locks the supply method
' to cash, relabels the accept button and reads a setting that says whether the supply method must
' be specified. On accept, it collects the acceptance date, progress and bank info through
' base-class getters and stops at the first missing value. It then asks for confirmation before
' writing to the database. The search-time check rejects records whose supply-method code is 1 or
' 2.
Imports System.Windows.Forms
Imports System.Drawing
Imports ADODB

Public Class frm現金支給
    Inherits frm口座情報入力

    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim typeReceipt As System.DateTime = GetValueAcceptDate()
        ' A hidden date box means the stored acceptance date is used and must already exist; with
        ' a visible box, an empty value from the getter just ends the action.
        If txtAcceptDate.Visible = False Then
            If m受付日D = Nothing Then
                ShowErrorMessageCommon(
                    lblH_AcceptDate.Text & "が登録されていません。データを確認してください。" & vbCrLf _
                    & "問題がない場合は受付画面で登録をやりなおしてください。",
                    btnAccept.Text.Replace(vbLf, String.Empty),
                    MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        ElseIf typeReceipt = Nothing Then
            Exit Sub
        End If

        Dim typeProgress As ProgressCode = GetValueProgress(ProgressCode.振込P)
        If typeProgress = ProgressCode.None Then Exit Sub

        Dim stringBank As String() = GetValueBankInfo(True, True)
        If stringBank Is Nothing Then Exit Sub

        Dim typeIR As InspectResultCode = InspectResultCode.None
        Dim typeTR As TransferResultCode = TransferResultCode.None
        ' Only the 振込P progress marks inspection and transfer as OK; any other progress leaves
        ' both results as None.
        If typeProgress = ProgressCode.振込P Then
            typeIR = InspectResultCode.審査OK
            typeTR = TransferResultCode.振込OK
        End If

        Dim udAD As New frm個別受付.UpdateAcceptData
        With udAD
            .受付日D = typeReceipt
            .審査結果I = typeIR
            .口座情報S = stringBank
            .振込結果I = typeTR
            .組戻理由S = GetValueCombobox(cmbAgain)
        End With
        ' The database is updated only after AskSetProgress returns True.
        If AskSetProgress(typeProgress, udAD) = False Then
            Exit Sub
        End If
        UpdateDB(typeProgress, udAD)
    End Sub

    Protected Overrides Function DoSearch_SetControlBankInfo() As Boolean
        Dim result As Boolean = True
        ' Code '3' enables cash and '1' or '2' returns False. Any other code, including an unset
        ' one, checks cash and enables it.
        Select Case m支給方法区分C
            Case "3"c
                rdoSupplyWayCash.Enabled = True

            Case "1"c, "2"c
                rdoSupplyWayCash.Enabled = False
                result = False
                ' The message is skipped for declined records or records without an acceptance
                ' date.
                If (m進捗状況I <> ProgressCode.辞退P) And (m受付日D <> Nothing) Then
                    ShowErrorMessageCommon(
                    "給付方法が" & rdoSupplyWayCash.Text & "ではありません。",
                    Text)
                End If

            Case Else
                rdoSupplyWayCash.Checked = True
                rdoSupplyWayCash.Enabled = True

        End Select
        Return result
    End Function

    Protected Overrides Sub InitializeControlsBankInfo()
        Me.Text += "　現金支給"

        Me.btnAccept.ForeColor = Color.Red
        Me.btnAccept.Text = "支給" & vbLf & "完了"
        Me.rdoSupplyWayCash.Checked = True
        Me.rdoSupplyWayBank.Enabled = False
        Me.rdoSupplyWayPostOffice.Enabled = False
        mSupplyWayNecessary = False
        ' The query yields 1 only when attribute 1 of key '101' is '1', so the flag stays False
        ' when there is no row or an error occurs.
        Dim stringSQL As String = "SELECT (CASE [属性１] WHEN '1' THEN 1 ELSE 0 END)AS[区分指定必須V] FROM " & TableAccept("v項目名_詳細設定") & " WHERE [キー１]='101';"
        Dim rsTmp As Recordset = Nothing
        If gobjDB.RsSelect(stringSQL, rsTmp, 60) = True Then
            Try
                With rsTmp
                    If .EOF = False Then
                        mSupplyWayNecessary = GetDBInteger(.Fields("区分指定必須V").Value) = 1
                    End If
                End With
            Catch exDB As Exception
                ShowErrorMessageDB("自治体情報の確認中にエラーが発生しました。", exDB.Message)
            Finally
                rsTmp.Close()
            End Try
        Else
            ShowErrorMessageDB("自治体情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        rsTmp = Nothing
        ' When the flag is True, function key 6 is relabeled and disabled.
        mSupplyWaySaved = mSupplyWayNecessary
        If mSupplyWayNecessary Then
            objFunction(6).TextNormal = "交付" & vbLf & "通知書"
            objFunction(6).EnabledNormal = False
        End If

    End Sub

End Class
