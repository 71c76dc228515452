''' <summary>
''' Online variant of account entry. It reuses the base acceptance flow, but overwrites the first
''' element of the bank data with '3', and after a search it enables acceptance by progress and
''' online status instead of the numeric range used by frm口座情報入力. IsOnline classifies an その他申請
''' value. PersonUpdating uses it to include non-online persons with a positive benefit among those
''' updated. UpdateDB_Person_OptionalSetting supplies the その他申請 assignment for the person update,
''' and its content depends on GOVERNMENT_NAME.
''' </summary>
Public Class frm口座情報入力オンライン
    Inherits frm口座情報入力

    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim _AcceptDate As Date = GetValueAcceptDate()              '受付日付の取得と確認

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

        Dim _Progress As ProgressCode = GetValueProgress(ProgressCode.口座登録P)        '新進捗状況コードの取得と確認
        If _Progress = ProgressCode.None Then
            Exit Sub
        End If

        Dim _BankInfo() As String = GetValueBankInfo(True, True)                        '入力中の給付方法及び口座情報の取得と確認
        If _BankInfo Is Nothing Then                                                    '入力中のデータでの検索の再試行は行わない
            Exit Sub
        End If
        ' The first element returned by GetValueBankInfo is replaced with '3' whatever was
        ' entered; the remaining fields pass through unchanged.
        _BankInfo(0) = "3"

        Dim _InspectResult As InspectResultCode = InspectResultCode.None                '審査結果コードの設定

        If _Progress = ProgressCode.口座登録P Then
            _InspectResult = InspectResultCode.審査OK
        End If

        Dim _UpdateData As New UpdateAcceptData                                         '各パラメータのセット
        _UpdateData.受付日D = _AcceptDate
        _UpdateData.審査結果I = _InspectResult
        _UpdateData.口座情報S = _BankInfo
        _UpdateData.組戻理由S = GetValueCombobox(cmbAgain)


        If AskSetProgress(_Progress, _UpdateData) = False Then Exit Sub                '進捗状況を変更してよいか確認

        UpdateDB(_Progress, _UpdateData)                                                'データベースの更新

    End Sub

    Protected Overrides Sub DoSearch_SetControl()
#Region "受付日コントロールの表示切替"

        Select Case m進捗状況I
            Case ProgressCode.発送P, ProgressCode.再発送P
                txtAcceptDate.Visible = True                                                    '受付日は発送進捗にある場合変更可能とする
                lblAcceptDate.Visible = False                                                   '受付日はラベルを消すと位置がずれるためコントロール交換
                If m受付日D = Nothing Then txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")           'サーバの現在時刻を表示
                btnAcceptDate.Enabled = True
                txtAcceptDate.Enabled = True
            Case Else
                lblAcceptDate.Text = txtAcceptDate.Text                                        'それ以外の進捗状況では読み込まず参照(変更不可)とする
                lblAcceptDate.Visible = True
                txtAcceptDate.Visible = False
        End Select

#End Region
        ' Same payment-method gate as the base; if it passes, progress decides, and 発送P always
        ' allows acceptance.
        Dim _StartFlg As Boolean = DoSearch_SetControlBankInfo()
        If _StartFlg Then

            Select Case m進捗状況I
                Case ProgressCode.発送P
                    _StartFlg = True
                ' 口座登録P and データ作成P allow a repeat only when m給付方法C is '3'; for example, a 口座登録P
                ' record with m給付方法C '1' stays locked.
                Case ProgressCode.口座登録P, ProgressCode.データ作成P
                    _StartFlg = (m給付方法C = "3"c)                                     'オンライン確定済
                Case ProgressCode.振込P
                    ' 振込P needs both 振込NG and at least one その他申請 entry that IsOnline accepts; Any
                    ' stops at the first match and gives False for an empty array.
                    _StartFlg = (m振込み結果I = TransferResultCode.振込NG And
                                            mその他申請I.Any(AddressOf IsOnline))  'オンライン確定済
                ' Every other progress, including 再発送P and 辞退P, disables acceptance, unlike the
                ' range check in frm口座情報入力.
                Case Else
                    _StartFlg = False
            End Select
        End If
        btnAccept.Enabled = _StartFlg And Me.IsSearchOnly = False


        objFunction(7).EnabledNormal = _StartFlg And Me.IsSearchOnly = False
        ' Entry 6 keeps the base rule and does not depend on the online checks.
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
    End Sub

    Protected Overrides Sub InitializeControlsBankInfo()

        ' The title is assigned from ModeTitleText instead of appended, so initializing again does
        ' not stack suffixes as the other variants would.
        Me.Text = Me.ModeTitleText & "　口座情報入力(オンライン)"
        Me.FormNameText = "口座情報入力（オンライン）"
        lblFormName.ForeColor = Color.Orange

        btnAccept.Text = "口座" & vbLf & "入力"
        rdoSupplyWayBank.Enabled = True
        rdoSupplyWayPostOffice.Enabled = True
        rdoSupplyWayCash.Enabled = False

    End Sub

    Protected Function IsOnline(ByVal その他申請 As Integer) As Boolean
        ' Any positive value counts as online under either branch; for example 0 is not online and
        ' 2 is.
        Select Case GOVERNMENT_NAME
            Case "ixbetra"
                Return その他申請 >= 1
            Case Else
                Return (その他申請 > 0)
        End Select
    End Function

#Region "データ更新対象かの判断"
    Default Protected Overrides ReadOnly Property PersonUpdating(ByVal ix As Integer) As Boolean
        Get
            ' A person who is not online and has a positive 給付額 is always included. For example,
            ' その他申請 0 with 給付額 10000 returns True without asking the base; all other persons fall
            ' back to MyBase.PersonUpdating.
            If IsOnline(mその他申請I(ix)) = False And m給付額I(ix) > 0 Then        '給付額ありオンライン以外 ⇒ 更新対象
                Return True
            End If

            Return MyBase.PersonUpdating(ix)
        End Get
    End Property
#End Region

#Region "データ更新対象者の更新項目を設定 - 個人共通項目の追加 - その他申請"
    ''' <summary>
    ''' With "ixbetra" the filter keeps values above 1 across every entry of mその他申請I, not only ix.
    ''' For {0, 2, 3} the distinct count is 2 and the result is "[その他申請] = '2'"; with no value above
    ''' 1 the result is an empty string.
    ''' </summary>
    Protected Overrides Function UpdateDB_Person_OptionalSetting(ByVal ix As Integer) As String
        ''例 : UpdateDB_Person_OptionalSetting = "[設定項目] = 設定値"

        Dim _その他申請Ａ = From その他申請 In mその他申請I Where その他申請 > 1
        Dim _その他申請Ｎ As Integer
        Select Case GOVERNMENT_NAME
            Case "ixbetra"
                ' The LINQ query is deferred, so Distinct.Count here and FirstOrDefault below each
                ' enumerate mその他申請I again when they run.
                _その他申請Ｎ = _その他申請Ａ.Distinct.Count
                If _その他申請Ｎ >= 1 Then
                    ' FirstOrDefault takes the first qualifying value in array order, not the
                    ' smallest: {0, 3, 2} yields '3'.
                    Return "[その他申請] = '" & _その他申請Ａ.FirstOrDefault & "'"      'オンライン以外減額
                Else
                    Return ""
                End If
            Case Else
                ' Other government names do not look at the array values and always set その他申請 to
                ' '1'.
                Return "[その他申請] = '1'"                                             'オンライン以外発送済+口座登録
        End Select

    End Function
#End Region

End Class
