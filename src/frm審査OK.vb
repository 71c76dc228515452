''' <summary>
''' Records a passed inspection on the shared receipt form. InitializeControls sets the caption, the
''' accept button and the bank panel, and reads one settings row into mSupplyWayNecessary.
''' DoSearch_SetControl enables the accept button and function keys 6 and 7 from the current
''' record's progress, inspection, transfer and supply-way values. ActionAccept builds an
''' UpdateAcceptData, asks for confirmation, then calls UpdateDB.
''' </summary>
Public Class frm審査OK
    Inherits frm個別受付

    Protected Overrides Sub InitializeControls()
        Text &= "　審査ＯＫ"

        btnAccept.Text = "審査" & vbLf & "ＯＫ"
        If IsBankInfoLimitedVisible Then
            pnlBankInfo.Visible = False
        End If

        ' The flag starts False, so a hidden bank panel, a failed query or an empty result all
        ' leave the supply way optional. Only 属性１ = '1' in the row for key '101' makes it True.
        mSupplyWayNecessary = False
        If Not IsBankInfoLimitedVisible Then
            Dim cSQL As String = "SELECT (CASE [属性１] WHEN '1' THEN 1 ELSE 0 END)AS[区分指定必須V] " & _
                            "FROM " & TableAccept("v項目名_詳細設定") & " WHERE [キー１]='101';"
            Dim cRS As ADODB.Recordset = Nothing
            If gobjDB.RsSelect(cSQL, cRS, 60) Then
                Try
                    If Not cRS.EOF Then mSupplyWayNecessary = (GetDBInteger(cRS.Fields("区分指定必須V").Value) = 1)
                Catch ex As Exception
                    ShowErrorMessageDB("自治体情報の確認中にエラーが発生しました。", ex.Message)
                Finally
                    cRS.Close()
                End Try
            Else
                ShowErrorMessageDB("自治体情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
            End If
            cRS = Nothing
        End If
        mSupplyWaySaved = mSupplyWayNecessary
        ' When a supply way is required, function key 6 is relabelled and disabled until
        ' DoSearch_SetControl decides whether to enable it.
        If mSupplyWayNecessary Then
            objFunction(6).Text = "交付" & vbLf & "通知書"
            objFunction(6).EnabledNormal = False
        End If

    End Sub

    Protected Overrides Sub DoSearch_SetControl()
        Select Case m進捗状況I
            Case ProgressCode.発送P, ProgressCode.再発送P
                txtAcceptDate.Visible = True
                lblAcceptDate.Visible = False
                ' The server date is prefilled only when the record has no stored acceptance date.
                If m受付日D = DateTime.MinValue Then txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")
                btnAcceptDate.Enabled = True
                txtAcceptDate.Enabled = True
            Case Else
                lblAcceptDate.Text = txtAcceptDate.Text
                lblAcceptDate.Visible = True
                txtAcceptDate.Visible = False
        End Select
        ' Accept is allowed for progress 1 to 6, for 辞退P, or for 振込P with a 振込NG result. It is
        ' never allowed in search-only mode.
        Dim ok As Boolean = (m進捗状況I >= 1 And m進捗状況I <= 6)
        If Not ok Then
            ok = m進捗状況I = ProgressCode.辞退P
            If Not ok Then ok = (m進捗状況I = ProgressCode.振込P And m振込み結果I = TransferResultCode.振込NG)
        End If
        btnAccept.Enabled = ok And Not IsSearchOnly
        If ok Then
            ' Key 7 also needs progress below 4, or 審査P with a 審査NG result. For example, progress
            ' 2 passes, while progress 5 passes only if it is 審査P and the result is 審査NG.
            ok = m進捗状況I < 4
            If Not ok Then ok = (m進捗状況I = ProgressCode.審査P And m審査結果I = InspectResultCode.審査NG)
        End If
        objFunction(7).EnabledNormal = ok And Not IsSearchOnly
        If objFunction(6).UsableNormal Then
            ok = False
            ' Key 6 needs progress 5 to 7, an 審査OK result and supply way '1', '2' or '3'.
            If m進捗状況I >= 5 And m進捗状況I <= 7 Then
                If m審査結果I = InspectResultCode.審査OK Then
                    Select Case m支給方法区分C
                        Case "1"c, "2"c, "3"c
                            ok = True
                    End Select
                End If
            End If
            objFunction(6).EnabledNormal = ok And Not IsSearchOnly
        End If
    End Sub

    Protected Overrides Sub ActionAccept(sender As Object, e As EventArgs)
        Dim 受付日D As DateTime = GetValueAcceptDate()
        ' When the date box is hidden, the stored date must exist. When it is shown, a MinValue
        ' result from GetValueAcceptDate ends the action without a message here.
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
            口座情報 = GetValueBankInfo(mSupplyWayNecessary, False)
            If 口座情報 Is Nothing Then Exit Sub
        End If
        Dim 審査結果I As InspectResultCode = InspectResultCode.None
        ' The result is 審査OK only when 審査P is the chosen progress; any other progress sends None.
        If 進捗状況I = ProgressCode.審査P Then 審査結果I = InspectResultCode.審査OK
        Dim cValue As New UpdateAcceptData
        cValue.受付日D = 受付日D
        cValue.審査結果I = 審査結果I
        cValue.口座情報S = 口座情報
        If Not AskSetProgress(進捗状況I, cValue) Then Exit Sub
        UpdateDB(進捗状況I, cValue)
    End Sub
End Class
