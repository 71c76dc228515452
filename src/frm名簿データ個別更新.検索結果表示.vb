' Loads one household's benefit data into mInfo and fills the edit form's controls from mData.
' doSearch_SetProvisionInfo works in three passes over mInfo, where each row is a 種別コード. The first
' pass reads the benefit records and fills defaults for missing rows. The second pass loads each
' household member's amount and flags into parallel arrays. The third pass derives columns 1 and 2
' from the progress code. doSearch_Show copies fixed mData slots into controls and leaves a field
' blank when it holds a MinValue marker. It uses doSearch_ShowSelectComboBox to pick combo items
' by code.
Imports System.Linq

Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース

#Region " メンバー変数 "

#End Region

#Region " コントロール "

#End Region

#Region " 定数定義 "

#End Region

#Region " データベース 検索関連 - 給付情報 "

    ''' <summary>
    ''' 世帯レコードに該当する給付情報レコードを検索する。戻り値は検索成否。
    ''' </summary>
    ''' <param name="intFamilyCode">世帯コード</param>
    ''' <returns>検索の成否</returns>
    Private Function doSearch_SetProvisionInfo(ByRef intFamilyCode As Long) As Boolean

        ' One loop index is reused by all three passes over mInfo.
        Dim i As Integer

        Dim strSQL As String

        ' 固定給付、子育て給付のレコードを検索する
        strSQL = "SELECT d.*,p.[国籍区分]AS[代表国籍区分] FROM "
        ' The LEFT JOIN brings in the representative's own 国籍区分 under the alias 代表国籍区分. A benefit
        ' record with no matching person still comes back, with that column NULL.
        strSQL &= Me.TableAccept("定額給付情報") & " d"
        strSQL &= " LEFT OUTER JOIN "
        strSQL &= Me.TableRecipient("個人情報") & " p ON d.[世帯コード]=p.[世帯コード] AND d.[代表者番号]=p.[個人番号]"
        strSQL &= " WHERE d.[種別コード]>-1"
        ' The code range comes from mInfo's row count, so every returned 種別コード is a valid row
        ' index. For example, with 2 rows only codes 0 and 1 pass.
        strSQL &= " AND d.[種別コード]<" & mInfo.GetLength(0).ToString
        strSQL &= " AND d.[世帯コード]=" & intFamilyCode.ToString
        ' When one 種別コード has several records, each later record overwrites the earlier one in
        ' mInfo. With 国籍区分 DESC, records 1 then 0 leave mInfo(code, 9) = 0.
        strSQL &= " ORDER BY d.[種別コード]ASC,d.[国籍区分]DESC;"

        ' 新しいレコードセットを作成する
        Dim rs As ADODB.Recordset = Nothing

        ' レコードを抽出する
        doSearch_SetProvisionInfo = gobjDB.RsSelect(strSQL, rs, 60)
        ' A failed select returns before rs is touched, so mInfo is left unchanged.
        If Not doSearch_SetProvisionInfo Then
            ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
            Return False
        End If

        ' Each record fills columns 0 and 3–10 of its row. Afterwards, any row whose column 0 is
        ' still Nothing or False is reset: False, MinValue numbers, an empty barcode,
        ' ProgressCode.None, and the searched family code in column 10. After that reset, later
        ' passes can DirectCast column 0 to Boolean and column 8 to ProgressCode.
        Try

            Dim intCode As Integer

            ' 全てのレコードを処理する
            Do While Not rs.EOF

                ' 種別コードを取得する
                intCode = GetDBInteger(rs.Fields("種別コード").Value)

                ' 受給権あり
                mInfo(intCode, 0) = True

                ' 代表者番号
                mInfo(intCode, 3) = GetDBLong(rs.Fields("代表者番号").Value)

                ' 代表国籍区分
                mInfo(intCode, 4) = GetDBInteger(rs.Fields("代表国籍区分").Value)

                ' バーコード番号
                mInfo(intCode, 5) = GetDBString(rs.Fields("バーコード").Value)

                ' 世帯人数
                mInfo(intCode, 6) = GetDBInteger(rs.Fields("世帯人数").Value)

                ' 給付額計
                mInfo(intCode, 7) = GetDBInteger(rs.Fields("給付額計").Value)

                ' 状態
                mInfo(intCode, 8) = GetDBProgressCode(rs.Fields("状態フラグ").Value)

                ' 国籍区分
                mInfo(intCode, 9) = GetDBInteger(rs.Fields("国籍区分").Value)

                ' 世帯コード
                mInfo(intCode, 10) = GetDBLong(rs.Fields("世帯コード").Value)

                ' 次のレコードを処理する
                rs.MoveNext()

            Loop

            ' 全ての種別を処理する
            For i = 0 To mInfo.GetLength(0) - 1

                ' レコードがない場合

                If mInfo(i, 0) Is Nothing OrElse Not DirectCast(mInfo(i, 0), Boolean) Then

                    ' 受給権なし
                    mInfo(i, 0) = False

                    ' 代表者番号
                    mInfo(i, 3) = Long.MinValue

                    ' 代表国籍区分
                    mInfo(i, 4) = Integer.MinValue

                    ' バーコード番号
                    mInfo(i, 5) = String.Empty

                    ' 世帯人数
                    mInfo(i, 6) = Integer.MinValue

                    ' 給付額計
                    mInfo(i, 7) = Integer.MinValue

                    ' 状態
                    mInfo(i, 8) = ProgressCode.None

                    ' 国籍区分
                    mInfo(i, 9) = Integer.MinValue

                    ' 世帯コード
                    mInfo(i, 10) = intFamilyCode

                End If

            Next

        Catch e As Exception

            ShowErrorMessageDB("給付情報の検索中にエラーが発生しました。", e.Message)

            ' The result is set to False instead of returning, so Finally still closes the
            ' recordset and the check below exits.
            doSearch_SetProvisionInfo = False

        Finally

            ' Runs whether the read loop finished or threw.
            rs.Close()

        End Try

        rs = Nothing

        ' The per-person pass needs every row's column 0 to hold a Boolean, which is only certain
        ' when the first pass completed.
        If doSearch_SetProvisionInfo = False Then
            Exit Function
        End If

        ' 全ての種別を処理する
        For i = 0 To mInfo.GetLength(0) - 1

            ' 個人情報を検索する数 = 0
            mInfo(i, 11) = 0

            ' レコードがある場合
            If DirectCast(mInfo(i, 0), Boolean) Then

                ' 定額給付情報の場合

                Dim strWhere As String() = {"SELECT p.[個人番号],"}

                ' Row 0 reads the fixed-benefit decline column and SQL_PAY_FIXED, and row 1 reads
                ' the child-benefit ones. Both are aliased to 辞退フラグ and 給付額, so the read loop
                ' below uses the same field names.
                Select Case i

                    Case 0      '定額給付

                        strWhere(0) &= "p.[定額給付辞退フラグ]AS[辞退フラグ]," & SQL_PAY_FIXED & "AS[給付額]"

                    Case 1      '子育て給付

                        strWhere(0) &= "p.[子育て給付辞退フラグ]AS[辞退フラグ]," & SQL_PAY_CHILD & "AS[給付額]"

                End Select

                ' The array is rebuilt into the query's parts: the select list, the person table
                ' for benefit type i, and the household condition built with the "p." prefix.
                ' String.Concat then joins them.
                strWhere = {strWhere(0), " FROM ", gobjDBRelate.TableRecipient("個人情報", i), " p WHERE ", _
                            gobjDBRelate.GetSqlWhereFamilyPerson(GOVERNMENT_NAME, i, intFamilyCode, "p."), ";"}

                ' 該当する世帯に属する全ての個人を取得するSQL文を作成する
                strSQL = String.Concat(strWhere)

                ' 新しいレコードセットを作成する
                Dim rsRelate As ADODB.Recordset = Nothing

                ' レコードを抽出する
                If Not gobjDB.RsSelect(strSQL, rsRelate, 60) Then
                    ShowErrorMessageDB("世帯に属する個人情報の検索中にエラーが発生しました。", gobjDB.エラー内容)
                    doSearch_SetProvisionInfo = False
                    ' Leaving the loop skips later rows, so their column 11 is not reset to 0. The
                    ' check after the loop then returns False.
                    Exit For
                End If

                ' Rows are buffered first because the recordset count is not used. The typed
                ' arrays are sized from this list afterwards.
                Dim aryRelate As ArrayList = New ArrayList

                Try

                    ' 全てのレコードを処理する
                    Do While Not rsRelate.EOF
                        ' One Hashtable per person. A 辞退フラグ value of 1 marks declined, and 9 marks
                        ' not paid, both read from the same column. Any other value, NULL
                        ' included, leaves both flags False.
                        Dim aryInfoData As New Hashtable

                        ' 個人番号を取得する
                        aryInfoData("個人番号") = GetDBLong(rsRelate.Fields("個人番号").Value)

                        ' 給付額を取得する
                        aryInfoData("給付額") = GetDBInteger(rsRelate.Fields("給付額").Value)

                        ' 辞退者フラグを取得する
                        aryInfoData("辞退フラグ") = (GetDBInteger(rsRelate.Fields("辞退フラグ").Value) = 1)

                        ' 不支給者フラグを取得する
                        aryInfoData("不支給フラグ") = (GetDBInteger(rsRelate.Fields("辞退フラグ").Value) = 9)
                        aryRelate.Add(aryInfoData)
                        ' 次のレコードを処理する
                        rsRelate.MoveNext()

                    Loop

                Catch ex As Exception

                    ShowErrorMessageDB("世帯に属する個人情報の検索中にエラーが発生しました。", ex.Message)

                    ' Set to False instead of returning, so Finally closes rsRelate before the
                    ' exit check.
                    doSearch_SetProvisionInfo = False

                Finally

                    rsRelate.Close()

                End Try

                rsRelate = Nothing

                If doSearch_SetProvisionInfo = False Then
                    Exit For
                End If

                ' The upper bound is Count - 1, so a household with no matching persons gets four
                ' empty arrays (bound -1) rather than an error.
                Dim aryPersonNumber((aryRelate.Count - 1)) As Long
                Dim aryAmountPaid((aryRelate.Count - 1)) As Integer
                Dim aryDeclineFlag((aryRelate.Count - 1)) As Boolean
                Dim aryUnPaidFlag((aryRelate.Count - 1)) As Boolean
                Dim aryInfoData2 As Hashtable
                ' Copies each buffered Hashtable into the same index of the four arrays. Person,
                ' amount and both flags therefore line up by position, and each Hashtable is
                ' cleared once copied.
                For i2 As Integer = 0 To aryRelate.Count - 1
                    aryInfoData2 = CType(aryRelate(i2), Hashtable)
                    aryPersonNumber(i2) = DirectCast(aryInfoData2("個人番号"), Long)
                    aryAmountPaid(i2) = DirectCast(aryInfoData2("給付額"), Integer)
                    aryDeclineFlag(i2) = DirectCast(aryInfoData2("辞退フラグ"), Boolean)
                    aryUnPaidFlag(i2) = DirectCast(aryInfoData2("不支給フラグ"), Boolean)
                    aryInfoData2.Clear()
                Next

                ' 検索された個人の数
                mInfo(i, 11) = aryRelate.Count
                ' Columns 11–15 of the row hold the person count and the four parallel arrays.
                ' They are filled only for rows with an entitlement; other rows keep column 11 at
                ' 0.
                mInfo(i, 12) = aryPersonNumber
                mInfo(i, 13) = aryAmountPaid
                mInfo(i, 14) = aryDeclineFlag
                mInfo(i, 15) = aryUnPaidFlag

                If aryRelate IsNot Nothing Then aryRelate.Clear() : aryRelate = Nothing

            End If

        Next

        ' Reached with False when any row's person query failed, so the progress-code pass is
        ' skipped.
        If doSearch_SetProvisionInfo = False Then
            Exit Function
        End If

        Dim ePrgCode As ProgressCode

        ' 全ての種別を処理する
        For i = 0 To mInfo.GetLength(0) - 1

            ' 状態フラグ
            ePrgCode = DirectCast(mInfo(i, 8), ProgressCode)

            ' Column 1 is whatever IsUnlockPaySum returns for the row's progress code. Rows
            ' without a record carry ProgressCode.None.
            mInfo(i, 1) = gobjDBRelate.IsUnlockPaySum(ePrgCode)

            ' 状態フラグ
            Select Case ePrgCode

                ' Select Case takes the first matching branch. A code in these lists or in the
                ' 拡張–住行確P range gets True even if it is also greater than 不支給.
                Case ProgressCode.受付P, ProgressCode.審査P, ProgressCode.口座登録P, ProgressCode.データ作成P, ProgressCode.振込P
                    mInfo(i, 2) = True

                Case ProgressCode.拡張 To ProgressCode.住行確P
                    mInfo(i, 2) = True

                ' This branch and Case Else both give False, so column 2 is True only for the
                ' codes listed above.
                Case Is > ProgressCode.不支給
                    mInfo(i, 2) = False

                Case Else
                    mInfo(i, 2) = False

            End Select

        Next

        ' Reached only when all three passes completed without an error.
        Return True

    End Function

#End Region

#Region " 画面設定 "

    Private Sub doSearch_Show()

        ' The form state is set to Setting before any control is written, and this method does not
        ' set it back.
        mFormState = FormState.Setting

        Dim intValue As Integer
        Dim lngValue As Long
        Dim dteValue As Date

        '国籍区分
        intValue = DirectCast(mData(1), Integer)
        ' Only 0 and 1 check a button; any other value leaves both radio buttons unchecked.
        Me.rdoNationality0.Checked = (intValue = 0)
        Me.rdoNationality1.Checked = (intValue = 1)

        '個人番号
        lngValue = DirectCast(mData(0), Long)
        If lngValue <> Long.MinValue Then
            ' Zero-padded to the box's MaxLength. For example, 123 in an 8-character box shows as
            ' 00000123. Long.MinValue marks no number and clears the box.
            Me.txtPersonNo.Text = lngValue.ToString.PadLeft(Me.txtPersonNo.MaxLength, "0"c)
        Else
            Me.txtPersonNo.Text = String.Empty
        End If

        'バーコード
        Select Case gSystemMode
            ' The barcode comes from slot 46 in fixed mode and slot 51 in child mode; other modes
            ' show nothing.
            Case SYSTEM_MODE.FIXED
                Me.txtBarcode.Text = DirectCast(mData(46), String)
            Case SYSTEM_MODE.CHILD
                Me.txtBarcode.Text = DirectCast(mData(51), String)
            Case Else
                Me.txtBarcode.Text = String.Empty
        End Select

        '氏名カナ
        Me.txtPersonNameKana.Text = DirectCast(mData(4), String)

        '氏名
        Me.txtPersonName.Text = DirectCast(mData(3), String)

        '世帯コード
        lngValue = DirectCast(mData(2), Long)
        If lngValue <> Long.MinValue Then
            Me.txtFamilyCode.Text = lngValue.ToString.PadLeft(Me.txtFamilyCode.MaxLength, "0"c)
        Else
            Me.txtFamilyCode.Text = String.Empty
        End If

        '生年月日
        dteValue = DirectCast(mData(6), Date)
        ' Date.MinValue marks a missing date and shows an empty box.
        If dteValue <> Date.MinValue Then
            Me.txtPersonBD.Text = C日付.和暦変換(dteValue, "gy年M月d日")
        Else
            Me.txtPersonBD.Text = String.Empty
        End If

        '年齢
        intValue = DirectCast(mData(7), Integer)
        ' A negative age counts as unknown and clears the label.
        If intValue >= 0 Then
            lblPersonAge.Text = intValue.ToString & "歳"
        Else
            lblPersonAge.Text = String.Empty
        End If

        '性別
        doSearch_ShowSelectComboBox(Me.cmbPersonSex, DirectCast(mData(5), String))

        '続柄名称
        txtRelation.Text = DirectCast(mData(8), String)
        ' The label is looked up from the relation code text just written.
        lblRelationName.Text = getRelationName(txtRelation.Text)

        ' The data source is bound before selecting, so the items exist when the helper searches
        ' them. The helper casts each item to ComboItemAttribute, so the bound items must be of
        ' that type.
        If gSystemMode = SYSTEM_MODE.FIXED Then

            '給付種類
            cmbFixedKind.DataSource = mFixdKindDataSource
            cmbFixedKind.DisplayMember = "Display"
            cmbFixedKind.ValueMember = "Code"
            doSearch_ShowSelectComboBox(Me.cmbFixedKind, DirectCast(mData(41), String))

            '給付リスト区分
            doSearch_ShowSelectComboBox(Me.cmbFixedListKind, DirectCast(mData(43), String))

            '辞退フラグ
            Select Case DirectCast(mData(44), String)
                ' 1.ToString compares with the text "1". The decline date is written only when it
                ' is not Date.MinValue. For values other than 1 and 9, neither label is changed,
                ' so earlier text stays.
                Case 1.ToString
                    lblFixedDecline.Text = "辞退"
                    '辞退日時
                    dteValue = DirectCast(mData(45), Date)
                    If dteValue <> Date.MinValue Then lblFixedDeclineDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")
                Case 9.ToString
                    lblFixedDecline.Text = "不支給"
                Case Else
            End Select

        End If

        If gSystemMode = SYSTEM_MODE.CHILD Then

            '種類
            doSearch_ShowSelectComboBox(Me.cmbChildKind, DirectCast(mData(47), String))

            '辞退フラグ
            Select Case DirectCast(mData(49), String)

                ' Same handling as fixed mode, using the child-benefit slots 49 and 50.
                Case 1.ToString
                    lblChildDecline.Text = "辞退"
                    '辞退日時
                    dteValue = DirectCast(mData(50), Date)
                    If dteValue <> Date.MinValue Then lblChildDeclineDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

                Case 9.ToString
                    lblChildDecline.Text = "不支給"

                Case Else

            End Select

        End If

        '既設情報
        cmbDV.SelectedIndex = If(String.IsNullOrEmpty(mData(53).ToString), 0, CInt(mData(53)))
        ' Empty slot text selects index 0; otherwise the stored number is used directly as the
        ' index.
        cmbHome.SelectedIndex = If(String.IsNullOrEmpty(mData(52).ToString), 0, CInt(mData(52)))

        '現住所郵便番号
        intValue = DirectCast(mData(12), Integer)
        If intValue <> Integer.MinValue Then
            ' The 7-digit number is split by integer division and Mod 10000, then each part is
            ' padded to its box's MaxLength. With lengths 3 and 4, the value 601234 shows as 060
            ' and 1234.
            Me.txtNowZip0.Text = CInt(intValue \ 10000).ToString.PadLeft(txtNowZip0.MaxLength, "0"c)
            Me.txtNowZip1.Text = CInt(intValue Mod 10000).ToString.PadLeft(txtNowZip1.MaxLength, "0"c)
        End If

        '現住所町字コード
        intValue = DirectCast(mData(10), Integer)
        If intValue <> Integer.MinValue Then
            Me.txtNowTownCode.Text = intValue.ToString.PadLeft(Me.txtNowTownCode.MaxLength, "0"c)
        End If

        '現住所方書コード
        doSearch_ShowSelectComboBox(Me.cmbNowAddressCode, DirectCast(mData(11), String))

        '現住所方書
        Me.txtNowAddress0.Text = DirectCast(mData(13), String)
        Me.txtNowAddress1.Text = DirectCast(mData(14), String)

        '電話番号
        Me.txtNowTelNumber.Text = DirectCast(mData(15), String)

        '住民票掲載名
        Me.txtPopularName.Text = DirectCast(mData(37), String)

        '在留資格名
        doSearch_ShowSelectComboBox(Me.cmbResideLicense, DirectCast(mData(38), String))

        '在留資格期間_開始
        dteValue = DirectCast(mData(39), Date)
        ' Unlike the birth date, these date boxes are only written when a date exists, so a
        ' MinValue date leaves any previous text in place.
        If dteValue <> Date.MinValue Then Me.txtResideStartDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '在留資格期間_終了
        dteValue = DirectCast(mData(40), Date)
        If dteValue <> Date.MinValue Then Me.txtResideEndDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '登録年月日
        dteValue = DirectCast(mData(16), Date)
        If dteValue <> Date.MinValue Then Me.txtRegistrantDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '届出年月日
        dteValue = DirectCast(mData(17), Date)
        If dteValue <> Date.MinValue Then Me.txtRegistrantInformDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '住所移転年月日
        dteValue = DirectCast(mData(18), Date)
        If dteValue <> Date.MinValue Then Me.txtStayStartDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '住所変更届
        dteValue = DirectCast(mData(19), Date)
        If dteValue <> Date.MinValue Then Me.txtStayStartInformDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        doSearch_ShowSelectComboBox(Me.cmbStayStart, DirectCast(mData(20), String))

        '削除年月日
        dteValue = DirectCast(mData(22), Date)
        If dteValue <> Date.MinValue Then Me.txtDeleteDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        '削除届
        dteValue = DirectCast(mData(23), Date)
        If dteValue <> Date.MinValue Then Me.txtDeleteInformDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

        doSearch_ShowSelectComboBox(Me.cmbDelete, DirectCast(mData(24), String))

        '転出先郵便番号
        intValue = DirectCast(mData(28), Integer)
        If intValue <> Integer.MinValue Then
            Me.txtMoveZip0.Text = CInt(intValue \ 10000).ToString.PadLeft(txtMoveZip0.MaxLength, "0"c)
            Me.txtMoveZip1.Text = CInt(intValue Mod 10000).ToString.PadLeft(txtMoveZip1.MaxLength, "0"c)
        End If

        '転出先町字コード
        intValue = DirectCast(mData(26), Integer)
        If intValue <> Integer.MinValue Then
            Me.txtMoveTownCode.Text = intValue.ToString.PadLeft(Me.txtMoveTownCode.MaxLength, "0"c)
        End If

        '転出先方書コード
        doSearch_ShowSelectComboBox(Me.cmbMoveAddressCode, DirectCast(mData(27), String))

        '転出先方書
        Me.txtMoveAddress0.Text = DirectCast(mData(29), String)
        Me.txtMoveAddress1.Text = DirectCast(mData(30), String)

        '送付先郵便番号
        intValue = DirectCast(mData(33), Integer)
        If intValue <> Integer.MinValue Then
            Me.txtSendZip0.Text = CInt(intValue \ 10000).ToString.PadLeft(txtSendZip0.MaxLength, "0"c)
            Me.txtSendZip1.Text = CInt(intValue Mod 10000).ToString.PadLeft(txtSendZip1.MaxLength, "0"c)
        End If

        '送付先町字コード
        intValue = DirectCast(mData(31), Integer)
        If intValue <> Integer.MinValue Then
            Me.txtSendTownCode.Text = intValue.ToString.PadLeft(Me.txtSendTownCode.MaxLength, "0"c)
        End If

        '送付先方書コード
        doSearch_ShowSelectComboBox(Me.cmbSendAddressCode, DirectCast(mData(32), String))

        '送付先方書
        Me.txtSendAddress0.Text = DirectCast(mData(34), String)
        Me.txtSendAddress1.Text = DirectCast(mData(35), String)

        ''送付先宛名
        Me.txtSendAddressName.Text = DirectCast(mData(36), String)

        '追加項目
        Dim i As Integer
        Dim intIndex As Integer
        ' Each item's code maps to slot 57 + code − 1. For example, code 1 maps to mData(57) and
        ' code 19 to mData(75). Codes giving index 76 or more are skipped, and an item is checked
        ' when its slot holds "1".
        For i = 0 To Me.cltAddItem.Items.Count - 1

            ' 新しい項目番号
            intValue = CInt(DirectCast(Me.cltAddItem.Items(i), ComboItemAttribute).Code)
            intIndex = 57 + intValue - 1

            ' 最大の項目数を超えていない場合
            Select Case intIndex
                ' The check is only as wide as the Case; indexes below 57 from codes of 0 or less
                ' are not excluded.
                Case Is < 76
                    ' 新しい項目
                    Me.cltAddItem.SetItemChecked(i, (DirectCast(mData(intIndex), String) = "1"))
            End Select
        Next

        ''クレジットオンライン
        Me.cmbOnline.SelectedIndex = If(String.IsNullOrEmpty(mData(71).ToString), 0, CInt(mData(71)))

        '処理区分
        doSearch_ShowSelectComboBox(Me.cmbModifyReason, DirectCast(mData(55), String))

        '処理年月日
        dteValue = DirectCast(mData(54), Date)
        ' Processing date, shown in the same Japanese-era format as the other dates.
        If dteValue <> Date.MinValue Then Me.txtModifyDate.Text = C日付.和暦変換(dteValue, "gy年M月d日")

    End Sub

    ''' <summary>
    ''' Index 0 is selected first as the default, and the search starts at index 1. Item 0 is
    ''' therefore kept when no later Code matches strCode, and an empty combo is left untouched.
    ''' </summary>
    Private Sub doSearch_ShowSelectComboBox(ByRef pComboBox As ComboBox, ByVal strCode As String)

        Dim i As Integer

        If pComboBox.Items.Count > 0 Then

            pComboBox.SelectedIndex = 0

            For i = 1 To pComboBox.Items.Count - 1
                If DirectCast(pComboBox.Items(i), ComboItemAttribute).Code.Equals(strCode) Then
                    pComboBox.SelectedIndex = i
                    Exit For
                End If
            Next

        End If

    End Sub

    Private Function getFieldValuesPerson(ByRef objSetData() As Object, ByRef isInsert As Boolean) As Hashtable
        ' Overload that calls the three-argument version with False as its last argument.
        Return getFieldValuesPerson(objSetData, isInsert, False)
    End Function

#End Region

End Class
