''' <summary>
''' Records an on-hold inspection on the shared receipt form. No settings query is made, so no
''' supply way is ever required. DoSearch_SetControl enables the accept button and function key 7
''' from the current record. ActionAccept builds an UpdateAcceptData, asks for confirmation and
''' calls UpdateDB.
''' </summary>
Public Class frm審査保留
    Inherits frm個別受付

    Protected Overrides Sub InitializeControls()
        Text &= "　審査保留"

        btnAccept.Text = "審査" & vbLf & "保留"
        If IsBankInfoLimitedVisible Then
            pnlBankInfo.Visible = False
        End If
    End Sub

    Protected Overrides Sub DoSearch_SetControl()
        Select Case m進捗状況I
            ' The date is editable only at 発送P or 再発送P; any other progress shows it read-only in
            ' the label.
            Case ProgressCode.発送P, ProgressCode.再発送P
                txtAcceptDate.Visible = True
                lblAcceptDate.Visible = False
                If m受付日D = DateTime.MinValue Then txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")
                btnAcceptDate.Enabled = True
                txtAcceptDate.Enabled = True
            Case Else
                lblAcceptDate.Text = txtAcceptDate.Text
                lblAcceptDate.Visible = True
                txtAcceptDate.Visible = False
        End Select
        ' Accept needs progress 1 to 6, 辞退P, or 振込P with a 振込NG result.
        Dim ok As Boolean = (m進捗状況I >= 1 And m進捗状況I <= 6)
        If Not ok Then
            ok = m進捗状況I = ProgressCode.辞退P
            If Not ok Then ok = (m進捗状況I = ProgressCode.振込P And m振込み結果I = TransferResultCode.振込NG)
        End If
        btnAccept.Enabled = ok And Not IsSearchOnly
        If ok Then
            ' Key 7 further needs progress below 4, or 審査P with a 審査NG result. For example,
            ' progress 3 enables it.
            ok = m進捗状況I < 4
            If Not ok Then ok = (m進捗状況I = ProgressCode.審査P And m審査結果I = InspectResultCode.審査NG)
        End If
        objFunction(7).EnabledNormal = ok And Not IsSearchOnly
    End Sub

    Protected Overrides Sub ActionAccept(sender As Object, e As EventArgs)
        Dim 受付日D As DateTime = GetValueAcceptDate()
        ' A hidden date box needs a stored date, while a visible one needs a value other than
        ' MinValue.
        If Not txtAcceptDate.Visible Then
            If m受付日D = DateTime.MinValue Then
                ShowErrorMessageCommon(lblH_AcceptDate.Text & "が登録されていません。データを確認してください。" & vbCrLf _
                                       & "問題がない場合は受付画面で登録をやりなおしてください。", btnAccept.Text.Replace(vbLf, String.Empty), MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If 受付日D = DateTime.MinValue Then Exit Sub
        End If
        Dim 進捗状況I As ProgressCode = GetValueProgress(ProgressCode.審査P)
        If 進捗状況I = ProgressCode.None Then Exit Sub
        Dim 口座情報() As String = Nothing
        If pnlBankInfo.Visible Then
            口座情報 = GetValueBankInfo(False, False)
            If 口座情報 Is Nothing Then Exit Sub
        End If
        Dim 審査結果I As InspectResultCode = InspectResultCode.None
        ' 保留 is recorded only when 審査P is the chosen progress.
        If 進捗状況I = ProgressCode.審査P Then 審査結果I = InspectResultCode.保留
        Dim cValue As New UpdateAcceptData
        cValue.受付日D = 受付日D
        cValue.審査結果I = 審査結果I
        cValue.口座情報S = 口座情報
        If Not AskSetProgress(進捗状況I, cValue) Then Exit Sub
        UpdateDB(進捗状況I, cValue)
    End Sub

End Class
