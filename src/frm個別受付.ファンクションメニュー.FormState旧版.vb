' Drives the individual acceptance form's function-key bar and its two action buttons. The
' constructor ties twelve label/button pairs into objFunction by index, and sets up the
' progress-date grid, which shows dates in Japanese era format. Each F-key handler checks whether
' objFunction is in its IsSecretView mode and looks at mFormState. When the state is Edited it
' asks before discarding changes, then opens a modal dialog seeded from the loaded record's
' fields. When a dialog reports IsUpdated, the handler writes mバーコードS back into txtBarcode and
' calls doSearch to reload. F02 also walks mSearchHistory as a stack, and F09 looks for the
' application image on a network share, searching folders recursively.
Imports System.IO
Imports GrapeCity.Win.WorkBook
Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

#Region "列挙型"
#If False Then
    ' This FormState repeats the one in frm個別受付.型定義.vb, which is the copy built; its members
    ' [Readonly] and Editing are joined there.
    ''' <summary>
    ''' The declaration order matters because the code compares states with &gt;= and &lt;. Editing,
    ''' Edited and Setting all count as having a record loaded, so a new member must go in the right
    ''' place or those checks change meaning.
    ''' </summary>
    Private Enum FormState
        UnInitialized
        Shown
        ''' <summary>
        ''' Brackets are needed because ReadOnly is a Visual Basic keyword; the member's name is
        ''' Readonly.
        ''' </summary>
        [Readonly]
        Editing
        Edited
        Setting
    End Enum
#End If
#End Region

#Region "定数宣言"
    Private COLOR_PROGRESS() As Color = Nothing
    Private FONT_PROGRESS() As Font = Nothing
    Private COLOR_CLASSIFICATION() As Color = Nothing
    Private FONT_CLASSIFICATION() As Font = Nothing

#End Region

#Region "メンバー変数"
    ''' <summary>
    ''' Handlers here compare this ordinal. F02's history skip and the bank-info delete need Editing
    ''' or later, while F05–F08 prompt only when it is exactly Edited.
    ''' </summary>
    Private mFormState As FormState = FormState.UnInitialized
    Private mIndexActivePerson As Integer = Integer.MinValue
    Private mPersonNumber As Long

    ''' <summary>
    ''' Used as a stack of barcode strings: F02's alternate mode takes and removes the last entry
    ''' first, and F03/F04 enable that mode only while Count is above zero.
    ''' </summary>
    Private mSearchHistory As ArrayList = Nothing
    Private m詳細設定 As New C詳細設定管理
    ''' <summary>
    ''' Created on the first alternate-mode F01 press and kept afterwards, so later presses reuse
    ''' the same dialog instance.
    ''' </summary>
    Private dialogSearchLog As frm検索履歴表示 = Nothing
    ''' <summary>
    ''' Also picks F07's path: True goes to grant-decision printing, and False prints a mailing
    ''' label instead.
    ''' </summary>
    Protected mSupplyWayNecessary As Boolean = False      '申請書印刷可能判定用
    Protected mSupplyWaySaved As Boolean = False          '交付決定書印刷可能判定用
    ''' <summary>
    ''' Reset to Nothing by both clear keys, F03 and F04, before the controls are cleared.
    ''' </summary>
    Private mLastSupplyWay As RadioButton = Nothing
    ''' <summary>
    ''' Gates the F01 memo dialog and is passed to the detailed-search dialog opened by F02.
    ''' </summary>
    Private mUseableMemo As Boolean = False
    Private mIsBankInfoControlReadOnly As Boolean = False

    '進捗状況上段項目（日付）
    Protected lblAcceptDate As New ReadonlyText
    '進捗状況下段項目（日付）
    Protected lblDecline As New LabelNoClear
    Protected lblRescission As New LabelNoClear
    Protected lblRepayment As New LabelNoClear
    Protected lblNotReach As New LabelNoClear
    Protected lblBankItem0 As New LabelNoClear
    Protected lblBankItem1 As New LabelNoClear
    Protected lblBankItem4 As New LabelNoClear
    '進捗状況下段項目文字列展開時幅保存用ラベル
    Protected lblBankNameNo As New ReadonlyText
    Protected lblBranchNameNo As New ReadonlyText
    Protected lblAccountNo As New ReadonlyText
    Protected lblAccountName As New ReadonlyText
    Protected lblBookNo0 As New ReadonlyText
    Protected lblBookNo1 As New ReadonlyText
    Protected lblBookAccountName As New ReadonlyText
    ''' <summary>
    ''' The delete-bank-info button does nothing unless this is True.
    ''' </summary>
    Private mHasBankInfoData As Boolean = False
    Private mMasterAddItem As ArrayList = Nothing

    Private mUseSearchLog As Boolean = False
    Private mContextMenu As ContextMenuStrip = Nothing
    Private mStripItemCopy As ToolStripMenuItem = Nothing

    REM 個人データ用吹き出し
    Private mPersonToolTip As ToolTip = Nothing

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' InitializeComponent must run first, because the objFunction array below refers to labels and
    ''' buttons that it creates.
    ''' </summary>
    Public Sub New(ByVal lngPersonNumber As Long)

        InitializeComponent()
        mPersonNumber = lngPersonNumber

        ' Array index i holds function key i+1. The handlers rely on this: F01 reads
        ' objFunction(0), F02 reads (1), F06 reads (5), F07 reads (6) and F08 reads (7).
        objFunction = New FunctionObject() _
                            {New FunctionObject(lblH_Function1, btnF01) _
                            , New FunctionObject(lblH_Function2, btnF02) _
                            , New FunctionObject(lblH_Function3, btnF03) _
                            , New FunctionObject(lblH_Function4, btnF04) _
                            , New FunctionObject(lblH_Function5, btnF05) _
                            , New FunctionObject(lblH_Function6, btnF06) _
                            , New FunctionObject(lblH_Function7, btnF07) _
                            , New FunctionObject(lblH_Function8, btnF08) _
                            , New FunctionObject(lblH_Function9, btnF09) _
                            , New FunctionObject(lblH_Function10, btnF10) _
                            , New FunctionObject(lblH_Function11, btnF11) _
                            , New FunctionObject(lblH_Function12, btnF12) _
                            }

        '進捗状況説明設定
        Me.InitializeProgressDateGrid()

    End Sub
''' <summary>
''' RowCount is set to 18 before the headers are written, so rows 0 through 17 exist; a higher index
''' would throw.
''' </summary>
Private Sub InitializeProgressDateGrid()
    '進捗状況説明設定
    Me.dgvProgressDate.RowCount = 18
    ' Row headers are assigned by index, so each row's position fixes which progress date it
    ' stands for.
    With Me.dgvProgressDate.Rows
        .Item(0).HeaderCell.Value = "発送年月日"
        .Item(1).HeaderCell.Value = "返戻年月日"
        .Item(2).HeaderCell.Value = "再発送年月日"
        .Item(3).HeaderCell.Value = "受付済み年月日"
        .Item(4).HeaderCell.Value = "審査済み年月日"
        .Item(5).HeaderCell.Value = "審査中設定年月日"
        .Item(6).HeaderCell.Value = "口座情報入力年月日"
        .Item(7).HeaderCell.Value = "支給通知書類発送年月日"
        .Item(8).HeaderCell.Value = "振込予定年月日"
        .Item(9).HeaderCell.Value = "振込年月日"
        .Item(10).HeaderCell.Value = "辞退年月日"
        .Item(11).HeaderCell.Value = "返金対象登録日"
        .Item(12).HeaderCell.Value = "返金依頼書発送日"
        .Item(13).HeaderCell.Value = "返金口座入力日"
        .Item(14).HeaderCell.Value = "返金データ作成日"
        .Item(15).HeaderCell.Value = "返金日"
        .Item(16).HeaderCell.Value = "返金受領書発送日"
        .Item(17).HeaderCell.Value = "応援券発送年月日"
    End With
    '現在のセル設定を解除
    Me.dgvProgressDate.CurrentCell = Nothing
End Sub
''' <summary>
''' Only column 0 is reformatted. A Date equal to Date.MinValue means no date and shows blank; other
''' dates become era text through the "gy年M月d日" pattern; values that are not Dates pass through
''' unchanged.
''' </summary>
Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvProgressDate.CellFormatting
    Select Case e.ColumnIndex
        Case 0
            If (TypeOf e.Value Is Date) Then
                If (CDate(e.Value) = Date.MinValue) Then
                    e.Value = String.Empty
                Else
                    e.Value = C日付.和暦変換(e.Value, "gy年M月d日")
                End If
            End If
    End Select
End Sub
#End Region

#Region "プロパティ"

    Public WriteOnly Property FormNameText() As String
        Set(ByVal value As String)
            ' The guard keeps Replace from being called on Nothing; the second test then catches
            ' strings that were only whitespace.
            If (Not String.IsNullOrEmpty(value)) Then
                value = value.Replace(" ", String.Empty).Replace("　", String.Empty).Replace(vbCr, String.Empty).Replace(vbLf, String.Empty)
            End If
            If (String.IsNullOrEmpty(value)) Then
                Me.lblFormName.Text = String.Empty
            Else
                Me.lblFormName.Text = "[" & value & "]"
            End If
        End Set
    End Property

#End Region

#Region "ファンクションメニュー押下処理"

    ''' <summary>
    ''' ファンクションボタンF01。
    ''' </summary>
    Private Sub ActionFunction01(sender As System.Object, e As System.EventArgs) Handles btnF01.Click
        'ステータス： 個別受付　   共通部分：F01　『メモ入力』
        If (objFunction(0).IsSecretView = True) Then
            ' In the alternate mode F01 opens the search history instead of the memo, and the
            ' Return keeps the memo dialog from opening as well.
            Me.ActionCtrlFunction01()
            Return
        End If
        If (Me.mUseableMemo = False) Then
            Return
        End If

        ' The dialog gets the nationality code, household code and current memo; a non-Nothing Tag
        ' afterwards carries the new memo text.
        Dim dialog As frmメモ機能 = New frmメモ機能(m国籍区分I, m世帯コードL, mメモS)
        dialog.ShowDialog(Me)
        If (dialog.Tag IsNot Nothing) Then
            mメモS = CStr(dialog.Tag)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        dialog.Dispose()
        dialog = Nothing

    End Sub

    Private Sub ActionCtrlFunction01()
        'ステータス： 個別受付　   共通部分：F01　『メモ入力＋Ctrl』で検索履歴表示

        If (Me.dialogSearchLog Is Nothing) Then
            ' The current user's ID is passed only when the dialog is created; later presses reuse
            ' this instance.
            Me.dialogSearchLog = New frm検索履歴表示(gobjユーザー.ユーザーID)
        End If
        Dim ret As DialogResult = Me.dialogSearchLog.ShowDialog()
        If (ret = Windows.Forms.DialogResult.OK) Then
            ' On OK the dialog's Tag holds the chosen barcode, which is converted through CLng
            ' into the text box before a barcode search.
            Me.txtBarcode.Text = CLng(Me.dialogSearchLog.Tag).ToString()
            Me.doSearch(SearchKind.KeyBarCode)
        End If
        ' Runs whether or not a history entry was chosen.
        Me.resetFunctionSelectView()
    End Sub

    ''' <summary>
    ''' ファンクションボタンF02。
    ''' </summary>
    Private Sub ActionFunction02(sender As System.Object, e As System.EventArgs) Handles btnF02.Click
        '利用想定パターン          バーコード入力 → F2 で検索。
        '                          氏名・生年月日等入力 → F02で検索
        'ステータス： 個別受付　履歴（前）	 共通部分：F02　『履歴（前）』
        If (Me.objFunction(1).IsSecretView = True) Then
            If (Me.mSearchHistory IsNot Nothing) Then
                If (Me.mSearchHistory.Count > 0) Then
                    Dim barcodeInput As String = String.Empty
                    ' A record counts as loaded when the state is Editing, Edited or Setting; only
                    ' then is the current barcode skipped in the history.
                    If (mFormState >= FormState.Editing) Then
                        barcodeInput = mバーコードS
                    End If
                    Dim barcode As String = Nothing
                    ' Pops entries until one differs from the loaded barcode. For example, with
                    ' history [A,B,C] and C loaded: C is popped and dropped, then B is popped and
                    ' searched, leaving [A].
                    Do While (Me.mSearchHistory.Count > 0 AndAlso barcode Is Nothing)
                        barcode = CStr(Me.mSearchHistory(Me.mSearchHistory.Count - 1))
                        Me.mSearchHistory.RemoveAt(Me.mSearchHistory.Count - 1)
                        If (mFormState >= FormState.Editing AndAlso barcode.Equals(mバーコードS)) Then
                            barcode = Nothing
                        End If
                    Loop
                    If (Not String.IsNullOrEmpty(barcode)) Then
                        Me.txtBarcode.Text = barcode
                        ' This path does not call addSearchHistory, so a barcode reached by going
                        ' back stays off the stack.
                        Me.doSearch(SearchKind.KeyBarCode, True)
                    End If
                    Me.resetFunctionSelectView()
                    ' The alternate back function stays available only while history remains.
                    Me.objFunction(1).EnabledSecret = (mSearchHistory.Count > 0)
                End If
            End If
        Else
            ' Trim makes whitespace-only input count as empty, so the detailed search is blocked
            ' only when real barcode text is present.
            If (Me.txtBarcode.Text.Trim.Length > 0) Then
                '入力バーコードに対する検索実行の案もあるけど禁止に。
                Me.ShowErrorMessageInput("バーコードを入力した状態での検索は実行できません。")
                Me.txtBarcode.Select()
            Else
                '情報による検索
                Dim dialog As frm詳細検索 = New frm詳細検索(Me.mUseableMemo)
                '前回の検索キーを復元する
                dialog.Key漢字氏名 = Me.txtPersonName.Text.Trim
                dialog.Keyカナ氏名 = Me.txtPersonNameKana.Text.Trim
                dialog.Key生年月日 = Me.txtPersonBD.Text.Trim
                dialog.Key個人番号 = Me.txtPersonNo.Text.Trim
                Dim isDialogOk As Boolean = (dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK)
                ' ResultData is read before Dispose, because the dialog is released before the
                ' result is used.
                Dim resultData() As SearchListData = dialog.ResultData
                ' On cancel, non-empty keys typed in the dialog are copied back to the form so the
                ' next search starts from them; empty keys leave the existing text alone.
                If (Not isDialogOk) Then
                    Dim nameKanji As String = dialog.Key漢字氏名
                    Dim nameKana As String = dialog.Keyカナ氏名
                    Dim personBD As String = dialog.Key生年月日
                    Dim personNo As String = dialog.Key個人番号

                    If (Not String.IsNullOrEmpty(nameKanji)) Then
                        Me.txtPersonName.Text = nameKanji
                    End If
                    If (Not String.IsNullOrEmpty(nameKana)) Then
                        Me.txtPersonNameKana.Text = nameKana
                    End If
                    If (Not String.IsNullOrEmpty(personBD)) Then
                        Me.txtPersonBD.Text = personBD
                    End If
                    If (Not String.IsNullOrEmpty(personNo)) Then
                        Me.txtPersonNo.Text = personNo
                    End If
                End If
                dialog.Dispose()
                dialog = Nothing

                If (isDialogOk) Then
                    '検索結果が取得できることもある。

                    'ダイアログの結果判定→検索実行ならバーコード取得→検索
                    Dim barcode As String = SearchDataExtract(resultData)
                    If (Not String.IsNullOrEmpty(barcode)) Then
                        Me.txtBarcode.Text = barcode
                        ' isDialogOk is reused to hold the search result, so history grows only
                        ' when the barcode search succeeds.
                        isDialogOk = Me.doSearch(SearchKind.KeyBarCode, True)
                        If (isDialogOk = True) Then
                            '個別検索の対象があったなら検索履歴を更新する
                            Me.addSearchHistory()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' ファンクションボタンＦ03。
    ''' </summary>
    Private Sub ActionFunction03(sender As System.Object, e As System.EventArgs) Handles btnF03.Click
        'ステータス： 個別受付　   共通部分：F03　『クリア・キー入力１』
        'ステータス： 個別受付　履歴（次）　共通部分：F03　『クリア・キー入力１』
        Me.mLastSupplyWay = Nothing
        ' F03 and F04 differ only in where focus lands afterwards: F03 goes to the kana name
        ' field, F04 to the barcode field.
        Me.clearControl()
        Me.txtPersonNameKana.Focus()

        ' Recomputed after clearing so the history-back function matches the stack size.
        Me.objFunction(1).EnabledSecret = (mSearchHistory.Count > 0)
    End Sub
    ''' <summary>
    ''' ファンクションボタンF04。
    ''' </summary>
    Private Sub ActionFunction04(sender As System.Object, e As System.EventArgs) Handles btnF04.Click
        'ステータス： 個別受付　   共通部分：F04　『クリア・キー入力２』
        'ステータス： 個別受付　履歴（次）　共通部分：F04　『クリア・キー入力２』
        Me.mLastSupplyWay = Nothing
        Me.clearControl()
        Me.txtBarcode.Focus()

        Me.objFunction(1).EnabledSecret = (mSearchHistory.Count > 0)
    End Sub
    ''' <summary>
    ''' F05：再表示
    ''' </summary>
    ''' <remarks>再検索。ステータス「編集中」の場合は確認メッセージを表示する。</remarks>
    Private Sub ActionFunction05(sender As System.Object, e As System.EventArgs) Handles btnF05.Click
        'ステータス： 個別受付　   共通部分：F05　『再表示』
        If (Me.mFormState = FormState.Edited) Then
            ' The prompt appears only in the Edited state, with No as the default button; the
            ' Editing state reloads without asking.
            If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & _
                                "変更を破棄して最新の情報を表示しますか？", Me.Text, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                Return
            End If
        End If

        ' Re-searches by the loaded record's barcode rather than whatever is currently typed in
        ' txtBarcode.
        Me.txtBarcode.Text = mバーコードS
        Me.doSearch(SearchKind.KeyBarCode)
    End Sub
    ''' <summary>
    ''' ファンクションボタンF06。
    ''' 申請情報修正。
    ''' </summary>
    Private Sub ActionFunction06(sender As System.Object, e As System.EventArgs) Handles btnF06.Click
        'ステータス： 個別受付　   共通部分：F06　『申請情報修正』
        If (Me.objFunction(5).IsSecretView = False) Then
            ' Application-info correction is available only in the alternate mode; in normal mode
            ' the key does nothing.
            Return
        End If

        Dim yesOrNo As Boolean = True
        Dim isUpdateInfo As Boolean = False

        If (mFormState = FormState.Edited) Then
            If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & _
                                "変更を破棄して申請情報の修正を行いますか？", Me.Text, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                yesOrNo = False
            End If
        End If

        If (yesOrNo) Then
            ' The dialog gets the household keys and every progress date and counter, so it can
            ' show and change the whole progress history.
            Dim audit As New frm申請情報修正
            audit.種別コードI = gSystemMode
            '引継ぎデータ1
            audit.国籍区分I = m国籍区分I
            audit.世帯コードL = m世帯コードL
            '引継ぎデータ2
            audit.進捗状況I = m進捗状況I
            audit.発送日D = m発送日D
            audit.返戻日D = m返戻日D
            audit.再発送日D = m再発送日D
            audit.受付日D = m受付日D
            audit.審査日D = m審査日D
            audit.審査日時D = m審査日時D
            audit.審査中設定日D = m審査中設定日D
            audit.口座情報入力日D = m口座情報登録日D
            audit.支給通知書類発送日D = m支給通知書発送日D
            audit.振込予定日D = m振込み予定日D
            audit.振込日D = m振込み日D
            audit.返金日D = m返金日D
            audit.辞退日D = m辞退日D
            audit.勧奨通知送付日D = m勧奨通知送付日D
            audit.不備通知送付日D = m不備通知送付日D
            audit.申請書転送日D = m申請書転送日D
            audit.勧奨通知転送日D = m勧奨通知転送日D
            audit.返金依頼書発送日D = m返金依頼書発送日D
            audit.返金受領書発送日D = m返金受領書発送日D
            audit.組戻し通知発送日D = m組戻し通知発送日D
            audit.再送付番号I = m再送付番号I
            audit.返金対象登録日D = m返金対象登録日D
            audit.返金口座登録日D = m返金口座登録日D
            audit.返金データ作成日D = m返金データ作成日D
            audit.応援券発送日D = m応援券発送日D
            audit.ShowDialog(Me)
            isUpdateInfo = audit.IsUpdated
            audit.Dispose()
            audit = Nothing
        End If

        ' Resets the bar before any reload, and does so even when the user declined or the dialog
        ' changed nothing.
        Me.resetFunctionSelectView()

        ' Data is reloaded only when the dialog reports IsUpdated.
        If (isUpdateInfo) Then
            '更新された情報の再取得
            Me.txtBarcode.Text = mバーコードS
            Me.doSearch(SearchKind.KeyBarCode)
        End If
    End Sub
    ''' <summary>
    ''' ファンクションボタンF07。
    ''' 交付決定書印刷。
    ''' </summary>
    Private Sub ActionFunction07(sender As System.Object, e As System.EventArgs) Handles btnF07.Click
        'ステータス： 個別受付　   共通部分：F07　『型別書類印刷/交付決定書印刷』

        If (Me.mSupplyWayNecessary = True) Then
            '開始のみ支給方法区分が必須な状態。
            If (objFunction(6).EnabledNormal = True) Then
                ' The payment-method code must be '1', '2' or '3'; anything else shows an error
                ' and stops before any dialog opens.
                Select Case m支給方法区分C
                    Case "1"c, "2"c, "3"c
                        'OK
                    Case Else
                        Me.ShowErrorMessageCommon("支給方法が選択されていません", Me.Text, MessageBoxIcon.Hand)
                        Return
                End Select
                Dim yesOrNo As Boolean = True
                Dim isUpdateInfo As Boolean = False

                If (mFormState = FormState.Edited) Then
                    If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & _
                                        "変更を破棄して申請書の印刷を行いますか？", Me.Text, _
                                        MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                        yesOrNo = False
                    End If
                End If

                If (yesOrNo) Then

                    Dim dialog As New frm交付決定書印刷()
                    dialog.pバーコード = mバーコードS
                    ' Pads the payment number with zeros to the barcode's length. For example, 123
                    ' with a 10-character barcode gives "0000000123"; a number already that long
                    ' is unchanged.
                    dialog.p支給番号 = m支給番号L.ToString.PadLeft(mバーコードS.Length, "0"c)
                    dialog.p国籍区分 = m国籍区分I.ToString()
                    ' The code was limited to '1'–'3' above, so CInt gives 1, 2 or 3.
                    dialog.p支給区分 = CInt(m支給方法区分C.ToString())
                    dialog.ShowDialog(Me)
                    isUpdateInfo = dialog.IsUpdated
                    dialog.Dispose()
                    dialog = Nothing

                End If

                Me.resetFunctionSelectView()
                If (isUpdateInfo) Then
                    '更新された情報の再取得
                    Me.txtBarcode.Text = mバーコードS
                    Me.doSearch(SearchKind.KeyBarCode)
                End If
            End If
        Else
            'ラベル印刷
            Dim printParam(6) As String

            ' The label data is seven strings (indices 0–6), taken from element 0 of each person
            ' array. Index 3 joins the era-format birth date and the gender with a full-width
            ' space.
            printParam(0) = mバーコードS
            printParam(1) = m漢字氏名S(0)
            printParam(2) = mカナ氏名S(0)
            printParam(3) = C日付.和暦変換(m生年月日D(0), "gy年M月d日") & "　" & m性別S(0)
            printParam(4) = m現住所郵便番号S(0)
            printParam(5) = m現住所0S(0)
            printParam(6) = m現住所1S(0)

            Dim _reportCreator As Boolean
            _reportCreator = PrintSendLabel(printParam, "0", "rpt_label70")
        End If
    End Sub

    ''' <summary>
    ''' ファンクションボタンF08。
    ''' 申請書印刷。
    ''' </summary>
    Private Sub ActionFunction08(sender As System.Object, e As System.EventArgs) Handles btnF08.Click
        'ステータス： 個別受付　   F08　『型別書類申５景書類再発行/申請書印刷』

        Dim yesOrNo As Boolean = True
        Dim isUpdateInfo As Boolean = False
        '申請書印刷が可能な状況。
        If (objFunction(7).IsSecretView = False) Then
            If (mFormState = FormState.Edited) Then
                If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & _
                                    "変更を破棄して申請書の印刷を行いますか？", Me.Text, _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                    yesOrNo = False
                End If
            End If

            If (yesOrNo) Then

                Dim dialog As New frm申請書印刷()
                dialog.pバーコード = mバーコードS
                dialog.p支給番号 = m支給番号L.ToString.PadLeft(mバーコードS.Length, "0"c)
                dialog.p国籍区分 = m国籍区分I.ToString()
                dialog.ShowDialog(Me)
                isUpdateInfo = dialog.IsUpdated
                dialog.Dispose()
                dialog = Nothing

            End If
        Else
            '申請書印刷が不可の状況→交付決定書印刷に。

            If (mFormState = FormState.Edited) Then
                If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & _
                                    "変更を破棄して申請書の印刷を行いますか？", Me.Text, _
                                    MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                    yesOrNo = False
                End If
            End If

            If (yesOrNo) Then

                Dim dialog As New frm交付決定書印刷()
                dialog.pバーコード = mバーコードS
                dialog.p支給番号 = m支給番号L.ToString.PadLeft(mバーコードS.Length, "0"c)
                dialog.p国籍区分 = m国籍区分I.ToString()
                ' Unlike F07, this path converts m支給方法区分C without the '1'–'3' check made there.
                dialog.p支給区分 = CInt(m支給方法区分C.ToString())
                dialog.ShowDialog(Me)
                isUpdateInfo = dialog.IsUpdated
                dialog.Dispose()
                dialog = Nothing

            End If
        End If

        Me.resetFunctionSelectView()
        If (isUpdateInfo) Then
            '更新された情報の再取得
            Me.txtBarcode.Text = mバーコードS
            Me.doSearch(SearchKind.KeyBarCode)
        End If
    End Sub
    ''' <summary>
    ''' ファンクションボタンF09。
    ''' 申請書画像表示。
    ''' </summary>
    Private Sub ActionFunction09(sender As System.Object, e As System.EventArgs) Handles btnF09.Click
        Dim strPath As String = String.Empty
        Dim strFileName As String = String.Empty
        Dim strShest画像Path As String = String.Empty

        ' Any trailing backslash is removed only from the path given to ConnectSrv; the file
        ' lookups below still use SAVE_IMAGE_DIRECTRY_PATH as it is.
        If SAVE_IMAGE_DIRECTRY_PATH.EndsWith("\") Then
            strShest画像Path = SAVE_IMAGE_DIRECTRY_PATH.Substring(0, SAVE_IMAGE_DIRECTRY_PATH.Length - 1)
        Else
            strShest画像Path = SAVE_IMAGE_DIRECTRY_PATH
        End If

        ' A result above zero means the share connection failed, and the handler returns without a
        ' message.
        If 0 < ConnectSrv(strShest画像Path, gobjユーザー.ユーザーID, gobjユーザー.パスワード) Then
            'エラー！接続に失敗
            Return
        End If

        ' The path and file name stored on the record are tried first; the folder search below
        ' runs only when that file is missing.
        If Not My.Computer.FileSystem.FileExists(m申請書画像パスS(0) & m申請書ファイル名S(0)) Then

            strPath = String.Empty
            strFileName = String.Empty
            '階層毎にjpgファイルを検索してあった場合、自動でないので一応iこれらを表示
            If My.Computer.FileSystem.FileExists(SAVE_IMAGE_DIRECTRY_PATH & mバーコードS & ".jpg") Then
                strPath = SAVE_IMAGE_DIRECTRY_PATH
                strFileName = mバーコードS & ".jpg"
            Else
                Dim kaisou As String()
                kaisou = GetFilesMostDeep(SAVE_IMAGE_DIRECTRY_PATH, mバーコードS & ".jpg")
                Dim st1 As String = String.Empty
                ' Takes the first non-empty entry. GetFilesMostDeep returns a lone empty string on
                ' error, and that value is skipped here.
                For Each st In kaisou
                    If st1 = String.Empty Then
                        st1 = st
                    End If
                Next
                If st1 <> String.Empty Then
                    strFileName = st1
                End If
            End If
            ' The .tif lookup runs after the .jpg one, so a .tif found here replaces any .jpg
            ' already chosen.
            If My.Computer.FileSystem.FileExists(SAVE_IMAGE_DIRECTRY_PATH & mバーコードS & ".tif") Then
                strPath = SAVE_IMAGE_DIRECTRY_PATH
                strFileName = mバーコードS & ".tif"
            Else
                Dim kaisou As String()
                kaisou = GetFilesMostDeep(SAVE_IMAGE_DIRECTRY_PATH, mバーコードS & ".tif")
                Dim st1 As String = String.Empty
                For Each st In kaisou
                    If st1 = String.Empty Then
                        st1 = st
                    End If
                Next
                If st1 <> String.Empty Then
                    ' Recursive results are already full paths, so strPath is cleared to keep it
                    ' from being prefixed twice.
                    strPath = String.Empty
                    strFileName = st1
                End If
            End If
            ' The error message quotes the stored path, not the folders that were searched.
            If String.IsNullOrEmpty(strFileName) Then
                Dim st2 As String = Nothing
                st2 = "申請書の画像ファイルを開けません、ファイルが存在するか確認してください。"
                st2 = st2 & vbCr & vbLf & "指定されたパス(" & m申請書画像パスS(0) & m申請書ファイル名S(0) & ")"
                st2 = st2 & vbCr & vbLf & "ファイルがネットワーク上にある場合はアクセス可能かどうか確認してください。"
                Me.ShowErrorMessageCommon(st2, "申請書画像表示", MessageBoxIcon.Exclamation)
                Return
            End If
        Else
            strPath = m申請書画像パスS(0)
            strFileName = m申請書ファイル名S(0)
        End If

        Try
            ' Opens the file with the shell's associated application; any failure, such as a
            ' missing file, shows the generic message below.
            Process.Start(strPath.Trim & strFileName.Trim)
            Return
        Catch ex As Exception
            Dim st2 As String = Nothing
            st2 = "申請書の画像ファイルを開けません、ファイルを確認してください。"
            Me.ShowErrorMessageCommon(st2, "申請書画像表示", MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first: it lists the matching files in stRootPath, then appends the results of each
    ''' subdirectory in GetDirectories order.
    ''' </summary>
    Public Shared Function GetFilesMostDeep(ByVal stRootPath As String, ByVal stPattern As String) As String()
        Try
            '検索結果格納用のコレクションを用意
            Dim dic As System.Collections.Specialized.StringCollection =
                New System.Collections.Specialized.StringCollection()

            '対象ディレクトリ内の全ファイルおよびサブディレクトリを検索
            For Each stFile As String In System.IO.Directory.GetFiles(stRootPath, stPattern)
                dic.Add(stFile)
            Next stFile
            For Each stDir As String In System.IO.Directory.GetDirectories(stRootPath)
                ' A failing subfolder returns {""}, which is never Nothing, so its empty entry is
                ' added to the list; that is why callers skip empty strings.
                Dim aryFiles As String() = GetFilesMostDeep(stDir, stPattern)
                If aryFiles IsNot Nothing Then
                    dic.AddRange(aryFiles)
                End If
            Next stDir

            ' When nothing matched, the bounds 0 To -1 make an empty array rather than one empty
            ' entry.
            Dim aryResult(0 To dic.Count - 1) As String
            dic.CopyTo(aryResult, 0)

            Return aryResult

        Catch ex As Exception
            ' Any exception, such as a folder that cannot be accessed, gives a one-element array
            ' holding an empty string.
            Return New String(0) {String.Empty}

        End Try
    End Function
#End Region

#Region "ボタン押下処理"
    ''' <summary>
    ''' 「※決定」ボタンOnClick
    ''' </summary>
    Protected Overridable Sub ActionAccept(sender As Object, e As EventArgs) Handles btnAccept.Click
        Dim acceptDate As Date = Me.GetValueAcceptDate
        ' Date.MinValue from GetValueAcceptDate means the date was rejected, so nothing is
        ' updated.
        If (acceptDate = Date.MinValue) Then
            Return
        End If

        Dim newProgress As ProgressCode = Me.GetValueProgress(ProgressCode.受付P)
        ' ProgressCode.None means the chosen progress failed its check; the message has already
        ' been shown by that check.
        If (newProgress = ProgressCode.None) Then
            'メッセージは選択内容のチェック処理にて。
            Return
        End If

        '現在住所分のデータを取得
        Dim bankInfo() As String = Nothing
        ' Bank details are collected only when their panel is visible; otherwise Nothing is passed
        ' on as 口座情報S.
        If (Me.pnlBankInfo.Visible) Then
            bankInfo = Me.GetValueBankInfo(False, False)
            ' Nothing here means the bank input was invalid, so the update stops.
            If (bankInfo Is Nothing) Then
                Return
            End If
        End If

        Dim updateData As UpdateAcceptData = New UpdateAcceptData()
        updateData.受付日D = acceptDate
        updateData.口座情報S = bankInfo

        '更新の確認
        If (Me.AskSetProgress(newProgress, updateData) = False) Then
            Return
        End If
        '更新の実行
        Me.UpdateDB(newProgress, updateData)
    End Sub
    ''' <summary>
    ''' 口座情報削除ボタンがクリックされたときのイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ActionDeleteBankInfo(sender As System.Object, e As System.EventArgs) Handles btnDeleteBankInfo.Click
        ' Requires a loaded record: the state must be Editing, Edited or Setting.
        If (Me.mFormState < FormState.Editing) Then
            Return
        End If
        If (Me.mHasBankInfoData = False) Then
            Return
        End If
        If (MessageBox.Show("保存されている口座情報を削除します。" & vbCrLf & _
                            "削除を実施しますか？", Me.btnDeleteBankInfo.Text, _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
            Return
        End If
        ' The state is Setting while the delete runs. Afterwards it is set to Shown, which is
        ' lower than Editing, so this button and F02's history skip then treat the form as having
        ' no record loaded.
        Me.mFormState = FormState.Setting
        Me.deleteBankInfoData()
        Me.mFormState = FormState.Shown
    End Sub

#End Region

End Class
