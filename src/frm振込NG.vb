''' <summary>
''' Records a failed transfer. InitializeControls shows the acceptance date and bank data read-only
''' and prepares the reason lists. DoSearch_SetControl enables the accept button and function key 7
''' only for supply way '1' or '2'. ActionAccept saves progress 振込P with a 振込NG result and the
''' chosen reasons after confirmation.
''' </summary>
Public Class frm振込NG
    Inherits frm個別受付

    Protected Overrides Sub InitializeControls()
        SetAgainControl(True)
        txtAcceptDate.Visible = False
        btnAcceptDate.Visible = False
        lblAcceptDate.Visible = True
        InitializeControlsBankInfoReadOnly()
        Text &= "　振込ＮＧ"

        btnAccept.Text = "振込" & vbLf & "ＮＧ"

        SetReasonControl(ReasonItemKind.障害理由I)
    End Sub

    Protected Overrides Sub DoSearch_SetControl()
        Dim ok As Boolean = False
        ' '3' shows an error and any other value leaves both controls disabled.
        Select Case m支給方法区分C
            Case "1"c, "2"c
                ok = (m進捗状況I = ProgressCode.データ作成P Or m進捗状況I = ProgressCode.振込P)
            Case "3"c
                ShowErrorMessageCommon("給付方法が振込ではありません。", Text)
        End Select
        btnAccept.Enabled = ok And Not IsSearchOnly
        If ok Then
            ' Key 7 needs progress below 4, or 振込P whose transfer result is already 振込NG.
            ok = m進捗状況I < 4
            If Not ok Then
                Select Case m進捗状況I
                    Case ProgressCode.審査P
                        ok = (m審査結果I = InspectResultCode.審査NG)
                    Case ProgressCode.振込P
                        ok = (m振込み結果I = TransferResultCode.振込NG)
                End Select
            End If
        End If
        objFunction(7).EnabledNormal = ok And Not IsSearchOnly
    End Sub

    Protected Overrides Sub ActionAccept(sender As Object, e As EventArgs)
        Dim 理由 As String = GetValueCombobox(cmbReason, lblH_Reason)
        ' Only the 理由 list must have a value; cmbAgain is saved unchecked.
        If String.IsNullOrEmpty(理由) Then Exit Sub
        Dim cValue As New UpdateAcceptData
        cValue.振込結果I = TransferResultCode.振込NG
        cValue.障害理由S = 理由
        cValue.組戻理由S = GetValueCombobox(cmbAgain)
        If Not AskSetProgress(ProgressCode.振込P, cValue) Then Exit Sub
        UpdateDB(ProgressCode.振込P, cValue)
    End Sub

    Protected Overrides ReadOnly Property IsDeclineEdit As Boolean
        Get
            ' This form always returns False.
            Return False
        End Get
    End Property

End Class
