' Defines screens built on the individual-acceptance form that move a record into a return or
' refund progress state. Each screen's InitializeControls hides unused inputs and relabels the
' window and accept button. The refund screens also set ACCEPT_SET_PROGRESS and
' ACCEPT_NEED_BANK_INFO, which the shared base's ActionAccept reads later. DoSearch_SetControl
' enables the accept button from the current progress and transfer result, and always disables it
' when IsSearchOnly is set. On accept, the chosen reason (plus bank info for refunds) goes into
' UpdateAcceptData and is passed to UpdateDB.
Imports GrapeCity.Win.BaseGrid

Public Class frm返戻
    Inherits frm個別受付

    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim reasonValue As String = Me.GetValueCombobox(Me.cmbReason, Me.lblH_Reason)
        ' A null or empty reason ends the action before any data is built or saved.
        If String.IsNullOrEmpty(reasonValue) Then Return

        Dim data As New UpdateAcceptData()
        data.返戻理由S = reasonValue

        'ActionAccept　返戻
        If Not AskSetProgress(ProgressCode.返戻P, data) Then Return
        ' Reached only when AskSetProgress returns True, so a declined confirmation writes
        ' nothing.
        Me.UpdateDB(ProgressCode.返戻P, data)
    End Sub

    Protected Overrides Sub DoSearch_SetControl()
        ' Enabled for progress 1 through 6 inclusive, for the decline state, or for a transfer
        ' whose result is NG. For example, progress 5 passes the first check.
        Dim flg As Boolean = (1 <= m進捗状況I And m進捗状況I <= 6)
        If Not flg Then flg = (m進捗状況I = ProgressCode.辞退P)
        If Not flg Then flg = (m進捗状況I = ProgressCode.振込P _
            And Me.m振込み結果I = TransferResultCode.振込NG)

        Me.btnAccept.Enabled = flg And Me.IsSearchOnly = False
        ' Function key 7 also needs progress below 4, so progress 5 enables the accept button but
        ' leaves key 7 disabled.
        Me.objFunction(7).EnabledNormal = (flg And m進捗状況I < 4 And Me.IsSearchOnly = False)
        Return
    End Sub

    Protected Overrides Sub InitializeControls()
        '不要ラベルを非表示に
        Me.lblH_AcceptDate.Visible = False

        '不要入力項目を非表示に
        Me.txtAcceptDate.Visible = False
        Me.btnAcceptDate.Visible = False
        Me.pnlBankInfo.Visible = False

        '操作ボタン生成
        Me.Text &= "　" & "返戻"
        Me.btnAccept.Text = "返戻"
        ' Fills the reason combo box with return reasons; ActionAccept later reads its value.
        Me.SetReasonControl(ReasonItemKind.返戻理由I)

    End Sub

    '辞退情報を除外する
    Protected Overrides ReadOnly Property IsDeclineEdit() As Boolean
        Get
            Return False
        End Get
    End Property

End Class

Public Class frm返金対象登録
    Inherits frm返金系画面ベース

    Protected Overrides Sub DoSearch_SetControl()
        Dim flg As Boolean = (m進捗状況I = ProgressCode.振込P _
            And Me.m振込み結果I = TransferResultCode.振込OK)
        ' Progress 10 through 18 inclusive also qualifies. For example, 12 enables the button even
        ' without a transfer OK result.
        If Not flg Then flg = (10 <= Me.m進捗状況I And m進捗状況I <= 18)
        Me.btnAccept.Enabled = flg And Me.IsSearchOnly = False
    End Sub

    Protected Overrides Sub InitializeControls()

        ' Set before the shared initialisation; the base ActionAccept saves with this progress
        ' value.
        ACCEPT_SET_PROGRESS = ProgressCode.返金対象P

        '基本週以降の返金対応画面初期処理
        Me.InitializeControlsRepayment()

        '操作ボタン生成
        Me.Text &= "　" & "返金対象設定"
        Me.btnAccept.Text = "返金" & vbLf & "設定"

    End Sub

    '受給者証の編集を許す
    Protected Overrides ReadOnly Property IsRepaymentEdit() As Boolean
        Get
            Return True
        End Get
    End Property
End Class

Public Class frm返金口座登録
    Inherits frm返金系画面ベース

    Protected Overrides Sub DoSearch_SetControl()
        Dim flg As Boolean = (10 <= m進捗状況I And m進捗状況I <= 18)
        Me.btnAccept.Enabled = flg And IsSearchOnly = False

    End Sub

    Protected Overrides Sub InitializeControls()

        ACCEPT_SET_PROGRESS = ProgressCode.返金口座登録P
        ' Passed as both arguments of GetValueBankInfo, so bank details are demanded on accept.
        ACCEPT_NEED_BANK_INFO = True

        '基本週以降の返金対応画面初期処理
        Me.InitializeControlsRepayment()

        Me.Text &= "　" & "返金口座入力"
        Me.btnAccept.Text = "口座" & vbLf & "入力"
    End Sub

End Class
Public Class frm返金完了
    Inherits frm返金系画面ベース

    Protected Overrides Sub DoSearch_SetControl()
        Dim flg As Boolean = (10 <= m進捗状況I And m進捗状況I <= 18)
        btnAccept.Enabled = flg And IsSearchOnly = False
    End Sub

    Protected Overrides Sub InitializeControls()
        ACCEPT_SET_PROGRESS = ProgressCode.返金済P
        ACCEPT_NEED_BANK_INFO = True

        '基本週以降の返金対応画面初期処理
        InitializeControlsRepayment()

        ' Runs after the shared initialisation so that the bank fields it set up become read-only.
        InitializeControlsBankInfoReadOnly()
        Text &= "　返金完了"
        btnAccept.Text = "返金" & vbLf & "完了"
    End Sub


End Class

Public Class frm返金系画面ベース
    Inherits frm個別受付

    ''' <summary>
    ''' ActionAccept does nothing unless this lies between 10 and 18, so each subclass must assign
    ''' it in InitializeControls.
    ''' </summary>
    Protected ACCEPT_SET_PROGRESS As ProgressCode = ProgressCode.None
    Protected ACCEPT_NEED_BANK_INFO As Boolean = False

    '基本周以降の返金対応画面共通
    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ACCEPT_SET_PROGRESS < 10 _
            Or 18 < ACCEPT_SET_PROGRESS Then Return

        ' Person checks come before reading the reason, so an invalid selection shows its error
        ' first.
        If checkRepaymentStatePerson() = False Then Return

        Dim vReason As String = Me.GetValueCombobox(Me.cmbReason, Me.lblH_Reason)
        If String.IsNullOrEmpty(vReason) Then Return

        Dim vBankInfo As String() = Me.GetValueBankInfo(ACCEPT_NEED_BANK_INFO, ACCEPT_NEED_BANK_INFO)
        ' Nothing returned means the bank input was rejected, and the save is skipped.
        If vBankInfo Is Nothing Then Return

        Dim data As New UpdateAcceptData()
        data.返金理由S = vReason
        data.口座情報S = vBankInfo

        '進捗状況によって作り分ける
        Me.UpdateDB(ACCEPT_SET_PROGRESS, data)

    End Sub

    Protected Sub InitializeControlsRepayment()

        Me.lblH_AcceptDate.Visible = False

        '不要入力項目を非表示に
        Me.txtAcceptDate.Visible = False
        Me.btnAcceptDate.Visible = False
        Me.pnlFamilyStateInfo.Visible = False

        ' Each Replace changes only text that contains the word, so captions without it stay as
        ' they are.
        Me.rdoSupplyWayBank.Text = Me.rdoSupplyWayBank.Text.Replace("振込", "引落")
        Me.rdoSupplyWayPostOffice.Text = Me.rdoSupplyWayPostOffice.Text.Replace("振込", "引落")
        Me.rdoSupplyWayCash.Text = Me.rdoSupplyWayCash.Text.Replace("支給", String.Empty)
        Me.lblH_Cash.Text = Me.lblH_Cash.Text.Replace("支給", "返金")

        ' Runs after 支給 has been removed, so the cash caption ends up showing 現金/振込.
        Me.rdoSupplyWayCash.Text = Me.rdoSupplyWayCash.Text.Replace("現金", "現金/振込")
        Me.lblH_Cash.Text = Me.lblH_Cash.Text.Replace("現金", "現金/振込")
        Me.SetReasonControl(ReasonItemKind.返金理由I)
        Me.objFunction(7).TextNormal = String.Empty
    End Sub

    '辞退情報を除外する
    Protected Overrides ReadOnly Property IsDeclineEdit() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Succeeds only if at least one entry in mE返金対象B is True and none of those entries is declined
    ''' without already being a refund target. For example, flags (False, True) with m返金対象B(1)=False
    ''' and mE給付辞退B(1)=True show the decline error and return False. The other two arrays are
    ''' indexed by the same i, so they must be at least as long.
    ''' </summary>
    Private Function checkRepaymentStatePerson() As Boolean
        Dim eHited As Boolean = False
        If (Me.mE返金対象B IsNot Nothing) Then
            For i As Integer = 0 To Me.mE返金対象B.Length - 1 Step 1
                If (Me.mE返金対象B(i)) Then
                    eHited = True
                    If (Not Me.m返金対象B(i)) And (Me.mE給付辞退B(i)) Then
                        Me.ShowErrorMessageInput("辞退済みの人物に返金対象を設定することはできません。")
                        Return False
                    End If
                End If
            Next
        End If
        ' A null array or one with no True entry reaches this line and returns False.
        If (Not eHited) Then Me.ShowErrorMessageInput("返金対象となる人物が含まれていません。")
        Return eHited
    End Function

End Class
