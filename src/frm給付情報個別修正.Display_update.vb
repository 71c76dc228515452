' Shows one household member's details on the form from parallel per-member arrays, and writes the
' household's benefit changes back to the database in one transaction. showPersonData clears the
' person controls, fills them from the arrays at the given index, and records that index as the
' active person. For a member with a DV flag it hides name, birth date, address and phone unless
' IsShowPersonDataDV allows them. updateData begins a transaction, updates the household's 定額給付情報
' row and logs history, copies the nationality class to three related tables, and marks the
' representative's 個人情報 row. Any failed step shows a message and rolls the transaction back.
Partial Public Class frm給付情報個別修正
    Inherits frm受付系画面ベース

    '氏名

    Private m国籍区分I As Integer
    Private m世帯コードL As Long
    Private m進捗状況I As ProgressCode
    '人数
    Private m世帯人数I As Integer
    '世帯員データ(またはフォーム上のコントロール)と添字番号が連動している
    Private m個人番号L() As Long
    Private m漢字氏名S() As String
    Private mカナ氏名S() As String
    Private m性別S() As String
    Private m生年月日D() As Date
    Private m年齢I() As Integer
    Private m続柄コードS() As String
    Private m続柄名S() As String
    Private m現住所住所コードS() As String
    Private m現住所郵便番号S() As String
    Private m現住所0S() As String
    Private m現住所1S() As String
    Private m電話番号S() As String
    Private m住民日S() As String
    Private m住民区分S() As String
    Private m消除日S() As String
    Private m消除事由コードS() As String
    Private m消除事由S() As String
    Private m異動先住所0S() As String
    Private m異動先住所1S() As String
    Private m給付額I() As Integer
    Private m給付辞退B() As Boolean
    Private m個人不支給B() As Boolean
    ''' <summary>
    ''' Any value other than DVFlag.None causes the masked fields in showPersonData to be left blank
    ''' unless IsShowPersonDataDV is set.
    ''' </summary>
    Private mDV() As DVFlag
    Private m返金対象B() As Boolean
    ''' <summary>
    ''' Each entry is a list of ComboItemAttribute items: one item is shown in a label, and two or
    ''' more fill the combo box.
    ''' </summary>
    Private m加算対象項目() As ArrayList

    ''' <summary>
    ''' Compared with each member's number to tick the householder box; Long.MinValue skips the 個人情報
    ''' update in updateData.
    ''' </summary>
    Private mE代表者個人番号L As Long
    Private mE代表者国籍区分I As Integer
    '住民区分の表示色と太字
    Private COLOR_CLASSIFICATION() As Color
    Private FONT_CLASSIFICATION() As Font

    Private Enum FamilyCol
        状況C
        漢字氏名C
        続柄C
        性別C
        年齢C
        生年月日C
        給付額C
        個人番号C
        消除事由C
        カナ氏名C
        住民区分C
        加算対象C
    End Enum

    Private Enum FormState
        UnInitialized
        SearchWait
        Setting
        Shown
        Edited
    End Enum
#Region "private methods"
#Region "Display_update"
    '世帯員データを表示するプロシージャ

    Private Sub showPersonData(ByRef Index As Integer)
        ' Clearing first keeps fields that are masked or empty from still showing the previously
        ' displayed member's values.
        clearPersonControl()

        ' An out-of-range index leaves the controls cleared and mIndexActivePerson unchanged.
        If Index < 0 Or Index >= m世帯人数I Then
            Return
        End If
        'DVを理由にしたマスキング
        Dim MaskedDV As Boolean = True
        If mDV(Index) <> DVFlag.None Then
            MaskedDV = IsShowPersonDataDV
        End If

        '氏名（空欄の可能性あり）
        If MaskedDV = True Then
            txtPersonNameKana.Text = mカナ氏名S(Index)
            txtPersonName.Text = m漢字氏名S(Index)
        End If
        '生年月日（空欄の可能性あり）
        If MaskedDV = True Then
            ' A birth date equal to the Date default leaves the field blank.
            If m生年月日D(Index) <> Nothing Then
                txtPersonBD.Text = C日付.和暦変換(m生年月日D(Index), "gy年M月d日")
            End If
        End If
        '性別（必ずあり）
        lblPersonalSex.Text = m性別S(Index)
        '年齢（必ずあり・-1のときはセットしない）
        If m年齢I(Index) >= 0 Then
            lblPersonAge.Text = m年齢I(Index).ToString()
        End If
        '個人番号

        txtPersonNo.Text = m個人番号L(Index).ToString().PadLeft(10, "0"c)
        lblDV.Visible = (mDV(Index) <> DVFlag.None)
        ' The label shows the DVFlag member name as text.
        lblDV.Text = System.Enum.GetName(GetType(DVFlag), mDV(Index))
        lblDecline.Visible = (m給付辞退B(Index) = True)
        lblRescission.Visible = (m個人不支給B(Index) = True)
        lblRepayment.Visible = (m返金対象B(Index) = True)
        '世帯主
        chkHouseholder.Checked = (m個人番号L(Index) = mE代表者個人番号L)
        chkHouseholder.Enabled = True
        '続柄コード
        lblRelationCode.Text = m続柄コードS(Index)
        '続柄名
        lblRelation.Text = m続柄名S(Index)
        '郵便番号
        If MaskedDV = True Then
            lblZip.Text = m現住所郵便番号S(Index)
        End If
        '住所コード
        If MaskedDV = True Then
            txtAddressCode.Text = m現住所住所コードS(Index)
        End If
        '住所（宛先0,1）
        If MaskedDV = True Then
            lblAddress0.Text = m現住所0S(Index)
            lblAddress1.Text = m現住所1S(Index)
        End If
        '電話番号
        If MaskedDV = True Then
            lblTelNo.Text = m電話番号S(Index)
        End If
        ' An empty list shows nothing. The combo box binds "Display" for text and "Code" for
        ' value, and selects the first item.
        If IsShowAddItem Then
            Dim aryAddItem As ArrayList = m加算対象項目(Index)
            Dim cnt As Integer = aryAddItem.Count
            If cnt = 1 Then
                Me.lblAddItem.Text = CType(aryAddItem(0), ComboItemAttribute).Display
                Me.lblAddItem.Refresh()
            ElseIf cnt > 1 Then
                Me.cmbAddItem.DataSource = aryAddItem
                Me.cmbAddItem.DisplayMember = "Display"
                Me.cmbAddItem.ValueMember = "Code"
                Me.cmbAddItem.SelectedIndex = 0
                Me.cmbAddItem.Visible = True
            End If
        End If
        '住民日

        If m住民日S(Index).Length > 0 Then
            lblRegistrantDate.Text = C日付.和暦変換(m住民日S(Index), "gy年M月d日")
        End If
        '住民区分コード
        Dim kind As Integer = 0
        If String.IsNullOrEmpty(m住民区分S(Index)) Then
            kind = 0
        ElseIf Integer.TryParse(m住民区分S(Index), kind) = False Then
            kind = 1
        ElseIf String.IsNullOrEmpty(System.Enum.GetName(GetType(PersonClassificationKind), kind)) Then
            kind = 1
        End If
        Select Case kind
            Case 0
                lblClassification.ForeColor = COLOR_CLASSIFICATION(0)
                lblClassification.Font = FONT_CLASSIFICATION(0)
            Case Else
                lblClassification.ForeColor = COLOR_CLASSIFICATION(1)
                lblClassification.Font = FONT_CLASSIFICATION(1)
        End Select
        ' Shows the enum name for the normalised kind, so an unparsable code is displayed as kind
        ' 1's name.
        lblClassification.Text = System.Enum.GetName(GetType(PersonClassificationKind), kind)
        '消除日
        If m消除日S(Index).Length > 0 Then
            lblDeleteDate.Text = C日付.和暦変換(m消除日S(Index), "gy年M月d日")
        End If
        '消除事由コード
        lblDeleteCode.Text = m消除事由コードS(Index)
        '消除事由
        lblDelete.Text = m消除事由S(Index)
        '異動先住所（宛先0,1）

        If MaskedDV = True Then
            lblMoveAddress0.Text = m異動先住所0S(Index)
            lblMoveAddress1.Text = m異動先住所1S(Index)
        End If

        ' Recorded only after a valid index has been displayed.
        mIndexActivePerson = Index
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only if every step and the commit succeed; each step runs only while bSuccess
    ''' is still True, so the first failure skips the rest.
    ''' </summary>
    Private Function updateData() As Boolean
        Dim bSuccess As Boolean

        bSuccess = gobjDB.DbBeginTrans()
        If bSuccess = False Then
            ShowErrorMessageDB("給付情報の更新準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        '給付情報の更新
        If bSuccess = True Then
            ' The representative is written as both 代表者番号 and 申請者番号.
            Dim strSQL As String = "UPDATE " & TableAccept("定額給付情報")
            strSQL = strSQL & " SET [代表者番号]=" & mE代表者個人番号L.ToString
            strSQL = strSQL & ",[申請者番号]=" & mE代表者個人番号L.ToString
            strSQL = strSQL & ",[国籍区分]=" & mE代表者国籍区分I.ToString
            ' Totals are recalculated only when the current progress state allows it; otherwise
            ' the stored totals are left unchanged.
            If gobjDBRelate.IsUnlockPaySum(m進捗状況I) Then
                strSQL = strSQL & ",[給付額計]=" & GetValuePaySum(m世帯人数I, m給付額I, m給付辞退B, m個人不支給B).ToString
                strSQL = strSQL & ",[世帯人数]=" & GetValueTargetCount(m世帯人数I, m給付額I, m個人不支給B).ToString
            End If
            ' The row is found by the household's original nationality class m国籍区分I, because the
            ' SET above may change 国籍区分 to the representative's.
            strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString()
            strSQL = strSQL & " AND [国籍区分]=" & m国籍区分I.ToString
            strSQL = strSQL & " AND [世帯コード]=" & m世帯コードL.ToString
            strSQL = strSQL & ";"

            bSuccess = gobjDB.DbExecute(strSQL, 60)
            If bSuccess = False Then
                ShowErrorMessageDB("給付情報の更新中にエラーが発生しました。", gobjDB.エラー内容)
            End If

            If bSuccess = True Then
                ' The history row is written inside the same transaction, so a later failure rolls
                ' it back too.
                bSuccess = gobjHistory.InsertHistoryProvision(gSystemMode, m世帯コードL, HistoryAction.UPDATE)
                If bSuccess = False Then
                    ShowErrorMessageDB("給付情報の更新中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
        End If

        If bSuccess = True Then
            Dim strSQL As String
            Dim i As Integer
            ' One SET/WHERE suffix is shared by three tables; they are matched by 種別コード and 世帯コード
            ' only, not by nationality class.
            strSQL = " SET [国籍区分]=" & mE代表者国籍区分I.ToString
            strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
            strSQL = strSQL & " AND [世帯コード]=" & m世帯コードL.ToString
            strSQL = strSQL & ";"

            ' The loop counter picks the table (0 振込情報, 1 返金口座情報, 2 メモ情報), and the loop stops at
            ' the first failed update.
            For i = 0 To 2
                Select Case i
                    Case 0
                        bSuccess = gobjDB.DbExecute("UPDATE " & TableAccept("振込情報") & strSQL, 60)
                    Case 1
                        bSuccess = gobjDB.DbExecute("UPDATE " & TableAccept("返金口座情報") & strSQL, 60)
                    Case 2
                        bSuccess = gobjDB.DbExecute("UPDATE " & TableMemo("メモ情報") & strSQL, 60)
                End Select

                If bSuccess = False Then
                    ShowErrorMessageDB("給付情報の更新中にエラーが発生しました。", gobjDB.エラー内容)
                    Exit For
                End If
            Next i
        End If

        If bSuccess = True Then
            ' Long.MinValue means no representative is set, so this update is skipped.
            If mE代表者個人番号L <> Long.MinValue Then
                Dim strSQL As String = "UPDATE " & TableRecipient("個人情報")

                ' gSystemMode chooses which display-order column is set to '01' for the
                ' representative.
                If gSystemMode = 0 Then
                    strSQL = strSQL & " SET 臨給表示順 = '01' "
                ElseIf gSystemMode = 1 Then
                    strSQL = strSQL & " SET 子育表示順 = '01' "
                End If

                Dim strWhere As String = String.Empty

                strWhere = "WHERE [個人番号]=" & mE代表者個人番号L.ToString & ";"
                strSQL = strSQL & strWhere

                bSuccess = gobjDB.DbExecute(strSQL, 60)
                If bSuccess = False Then
                    ShowErrorMessageDB("個人情報の更新中にエラーが発生しました。", gobjDB.エラー内容)
                End If
            End If
        End If

        If bSuccess = True Then
            bSuccess = gobjDB.DbCommitTrans()
            If bSuccess = False Then
                ShowErrorMessageDB("給付情報の更新処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        ' Any failure, including a failed commit, ends with a rollback.
        If bSuccess = False Then
            gobjDB.DbRollbackTrans()
        End If

        Return bSuccess
    End Function
#End Region
End Class
