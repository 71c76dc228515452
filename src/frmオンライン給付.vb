' Sets up the online-application form: its caption and button layout at start-up, which controls
' are enabled after each search, and recording an online application as a completed transfer on
' accept.
Option Strict On
Option Explicit On

Public Class frmオンライン給付

    Protected Overrides Sub InitializeControls()
        FormNameText = Me.Text
        Me.Text = ModeTitleText & "　" & Me.Text
        btnAccept.Text = "オンライン" & vbCrLf & "申請"
        btnAccept.Font = New Font(btnAccept.Font.FontFamily, 12, btnAccept.Font.Style)

        If IsBankInfoLimitedVisible Then
            pnlBankInfo.Visible = False
        End If

    End Sub

    Protected Overrides Sub DoSearch_SetControl()

        ' The accept date defaults to the server's current time in Japanese-era format only when
        ' no transfer date is held.
        If m振込み日D = Nothing Then
            Me.txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")
        End If
        btnAcceptDate.Enabled = True
        txtAcceptDate.Enabled = True


        ' Accept is allowed only while the progress code is 1 or lower.
        Dim bAcceptRegist = CType(m進捗状況I, Integer) <= 1

        btnAccept.Enabled = bAcceptRegist And Not IsSearchOnly
        objFunction(7).EnabledNormal = bAcceptRegist And CType(m進捗状況I, Integer) < 4 And Not IsSearchOnly

    End Sub

    Protected Overrides Sub ActionAccept(ByVal sender As Object, ByVal e As System.EventArgs)
        'オンライン申請（支給済）
        Dim eProgress As ProgressCode = GetValueProgress(ProgressCode.振込P)
        Dim udItem As New UpdateAcceptData
        udItem.口座情報S = {"3", "4", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}
        udItem.振込結果I = TransferResultCode.振込OK
        ' Nothing is written unless the user confirms.
        If AskSetProgress(eProgress, udItem) = False Then Exit Sub
        UpdateDB(eProgress, udItem)
    End Sub

End Class
