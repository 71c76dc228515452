''' <summary>
''' Runs the general account-entry screen on top of frm個別受付. After a search, DoSearch_SetControl
''' switches the accept date between an editable box and a read-only label, then decides whether the
''' accept button and entries 7 and 6 of objFunction are enabled. It uses the overridable
''' DoSearch_SetControlBankInfo as a first gate on 支給方法区分C. ActionAccept reads the date, the new
''' progress and the bank data, builds an UpdateAcceptData, and writes it only after AskSetProgress
''' agrees. InitializeControls tags the payment radios and hands title and radio states to
''' InitializeControlsBankInfo, which derived forms override.
''' </summary>
Public Class frm口座情報入力
    Inherits frm個別受付

    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The date is read before the visibility check because the same value goes into 受付日D even
        ' when the box is hidden; every early Exit Sub below leaves the database untouched.
        Dim _AcceptDate As Date = GetValueAcceptDate()              '受付日付の取得と確認

        ' A hidden box means DoSearch_SetControl saw a progress other than 発送P or 再発送P, so a
        ' stored m受付日D must exist; a visible box instead needs a valid entered date, and a Nothing
        ' date aborts silently.
        If txtAcceptDate.Visible = False Then                       '履歴の処理済みデータは未処理に変えての再処理OKとする
            If m受付日D = Nothing Then
                ShowErrorMessageCommon(lblH_AcceptDate.Text & "が登録されていません。データを確認してください。" & vbCrLf & _
                                       "問題がない場合は受付画面で登録をやりなおしてください。", _
                                       btnAccept.Text.Replace(vbLf, String.Empty), _
                                       MessageBoxIcon.Exclamation)
                Exit Sub                                                '受付済データではここに来ない⇒起動時変数初期化忘れエラー
            End If
        ElseIf _AcceptDate = Nothing Then
            Exit Sub
        End If

        ' 口座登録P is only proposed; None aborts, and any other returned code is still written, but
        ' without an inspection result.
        Dim _Progress As ProgressCode = GetValueProgress(ProgressCode.口座登録P)        '新進捗状況コードの取得と確認
        If _Progress = ProgressCode.None Then
            Exit Sub
        End If

        ' Nothing ends the handler, so no update is attempted with incomplete bank details.
        Dim _BankInfo() As String = GetValueBankInfo(True, True)                        '入力中の給付方法及び口座情報の取得と確認
        If _BankInfo Is Nothing Then                                                    '入力中のデータでの検索の再試行は行わない
            Exit Sub
        End If

        Dim _InspectResult As InspectResultCode = InspectResultCode.None                '審査結果コードの設定

        ' Only a move to 口座登録P records 審査OK; for any other chosen progress 審査結果I stays None in the
        ' update.
        If _Progress = ProgressCode.口座登録P Then
            _InspectResult = InspectResultCode.審査OK
        End If

        Dim _UpdateData As New UpdateAcceptData                                         '各パラメータのセット
        _UpdateData.受付日D = _AcceptDate
        _UpdateData.審査結果I = _InspectResult
        _UpdateData.口座情報S = _BankInfo
        _UpdateData.組戻理由S = GetValueCombobox(cmbAgain)


        ' AskSetProgress receives the complete update data; a False answer returns before
        ' UpdateDB, so nothing is written.
        If AskSetProgress(_Progress, _UpdateData) = False Then Exit Sub                '進捗状況を変更してよいか確認

        UpdateDB(_Progress, _UpdateData)                                                'データベースの更新

    End Sub

    ''' <summary>
    '''  検索実行後の当クラス処理 ( フォームでの処理 )
    ''' </summary>
#Region "検索実行後の当クラス処理(DoSearch_SetControl時に呼ばれる)"
    ''' -------------------------------------------------------------------------------
    Protected Overrides Sub DoSearch_SetControl()
#Region "受付日コントロールの表示切替"

        ' Only 発送P or 再発送P records get an editable date; every other progress shows the stored
        ' date read-only, which makes ActionAccept require m受付日D.
        Select Case m進捗状況I
            Case ProgressCode.発送P, ProgressCode.再発送P
                txtAcceptDate.Visible = True                                                '受付日は発送進捗にある場合変更可能とする
                lblAcceptDate.Visible = False                                               '受付日はラベルを消すと位置がずれるためコントロール交換
                ' An empty stored date is prefilled with the server's current time in Japanese era
                ' format.
                If m受付日D = Nothing Then txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")       'サーバの現在時刻を表示
                btnAcceptDate.Enabled = True
                txtAcceptDate.Enabled = True
            Case Else
                lblAcceptDate.Text = txtAcceptDate.Text                                     'それ以外の進捗状況では読み込まず参照(変更不可)とする
                lblAcceptDate.Visible = True
                txtAcceptDate.Visible = False
        End Select

#End Region
#Region "現進捗状況により条件設定"

        ' The payment-method gate runs first; when it returns False the progress checks are
        ' skipped and the accept button stays disabled.
        Dim _StartFlg As Boolean = DoSearch_SetControlBankInfo()
        If _StartFlg Then
            ' Passes for progress codes numbered 1 through 6, for 辞退P, or for 振込P whose transfer
            ' result is 振込NG; a 振込P record with any other transfer result stays locked.
            _StartFlg = (1 <= m進捗状況I And m進捗状況I <= 6)
            If _StartFlg = False Then _StartFlg = (m進捗状況I = ProgressCode.辞退P)
            If _StartFlg = False Then _StartFlg = (m進捗状況I = ProgressCode.振込P And m振込み結果I = TransferResultCode.振込NG)
        End If
        btnAccept.Enabled = _StartFlg And Me.IsSearchOnly = False

        ' Entry 7 of objFunction follows exactly the accept button's state.
        objFunction(7).EnabledNormal = _StartFlg And Me.IsSearchOnly = False
        ' Entry 6 is touched only when usable and ignores the earlier result: it is enabled only
        ' for 振込P with 審査OK and 支給方法区分C '3'. For example, such a record has the accept button
        ' disabled by the gate, yet entry 6 enabled.
        If objFunction(6).UsableNormal Then
            _StartFlg = False
            If m進捗状況I = ProgressCode.振込P AndAlso
                m審査結果I = InspectResultCode.審査OK Then
                Select Case m支給方法区分C
                    Case "3"c
                        _StartFlg = True
                End Select
            End If
            objFunction(6).EnabledNormal = _StartFlg And Me.IsSearchOnly = False
        End If

#End Region
    End Sub
    ''' -------------------------------------------------------------------------------
    Protected Overridable Function DoSearch_SetControlBankInfo() As Boolean

        DoSearch_SetControlBankInfo = True

        ' '1', '2' and any unlisted value enable both bank and post-office radios and let
        ' acceptance proceed; '3' disables them and returns False.
        Select Case m支給方法区分C
            Case "1"c, "2"c
                rdoSupplyWayBank.Enabled = True
                rdoSupplyWayPostOffice.Enabled = True

            Case "3"c
                rdoSupplyWayBank.Enabled = False
                rdoSupplyWayPostOffice.Enabled = False
                DoSearch_SetControlBankInfo = False
                ' The message is suppressed for 辞退P records and for records with no accept date,
                ' so browsing such records does not raise it.
                If m進捗状況I <> ProgressCode.辞退P And
                    m受付日D <> Nothing Then
                    ShowErrorMessageCommon("給付方法が振込ではありません。", Me.Text)
                End If
            Case Else
                rdoSupplyWayBank.Enabled = True
                rdoSupplyWayPostOffice.Enabled = True
        End Select

    End Function
#End Region
    ''' <summary>
    ''' The three payment radios get the same 'SelectFix' tag before the overridable
    ''' InitializeControlsBankInfo sets the title and which radios are enabled.
    ''' </summary>
    Protected Overrides Sub InitializeControls()

        Me.SetAgainControl(False)
        rdoSupplyWayBank.Tag = "SelectFix"
        rdoSupplyWayPostOffice.Tag = rdoSupplyWayBank.Tag
        rdoSupplyWayCash.Tag = rdoSupplyWayBank.Tag

        InitializeControlsBankInfo()

    End Sub

    ''' <summary>
    ''' General variant: appends its title, allows bank and post office, and leaves cash disabled.
    ''' </summary>
    Protected Overridable Sub InitializeControlsBankInfo()
        Me.Text &= "　口座情報入力(一般)"
        btnAccept.Text = "口座" & vbLf & "入力"
        rdoSupplyWayBank.Enabled = True
        rdoSupplyWayPostOffice.Enabled = True
        rdoSupplyWayCash.Enabled = False
    End Sub

End Class
