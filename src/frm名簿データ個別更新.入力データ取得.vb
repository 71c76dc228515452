' Reads the record-update form's controls into a 76-slot object array, then turns an array with
' that layout into a hashtable that maps column names to SQL value text. getInputData starts from
' a copy of mData and overwrites slots from the controls in a fixed order. At the first invalid
' field it shows an error, focuses that control and returns Nothing, so nothing after that field
' is checked. getFieldValuesPerson reads fixed indices of such an array and passes each value
' through getSqlValue. Which columns it adds depends on isInsert, isFormatDecline, IsMoveCodeLock
' and gSystemMode. The date and integer helpers return Nothing only for unparseable text, while
' blank text gives a MinValue result.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.BaseGrid.Design
Imports GrapeCity.Win.Editors
Imports EturanKanri.mdlUtil
Imports EturanKanri.PubConst
Imports EturanKanri.AppConst
Imports EturanKanri.AppSetting

Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース

#Region "指定条件による名簿データ取得処理"

    ''' <summary>
    ''' [名簿データ]の【個人】欄を取得します。
    ''' </summary>
    ''' <param name="objSetData">[名簿データ]の値</param>
    ''' <param name="isInsert">新規登録時は、True(省略可)</param>
    ''' <param name="isFormatDecline">住基データ（清音）辞退情報登録時、True(省略可)</param>
    ''' <returns>処理結果を返します。</returns>
    ''' <remarks>引数が不正の場合、Exceptionがスローされます。</remarks>
    Private Function getFieldValuesPerson( _
                    ByRef objSetData() As Object, _
                    Optional ByRef isInsert As Boolean = False, _
                    Optional ByRef isFormatDecline As Boolean = False) As Hashtable

        ' Holds the kana name while it is reduced to the form stored in 清音カナ氏名.
        Dim strKana As String

        ' Keys are column names. Values are whatever getSqlValue returns, or literal SQL text such
        ' as "NULL" and "'1'" set further down, so every value is treated as SQL text rather than
        ' a raw typed value.
        Dim hs As New Hashtable

        '新規登録時の処理
        If isInsert Then

            ' Person number and nationality are added only on insert, so an update built from this
            ' hashtable never changes those two columns.
            hs("個人番号") = getSqlValue(objSetData(0))
            hs("国籍区分") = getSqlValue(objSetData(1))

        End If

        '外国人登録フラグはデータを変更しないため対象外とする

        hs("世帯コード") = getSqlValue(objSetData(2))
        ' Index 7 of the array is never read by this method; the birth date at 6 is followed
        ' directly by the relation code at 8.
        hs("漢字氏名") = getSqlValue(objSetData(3))
        hs("カナ氏名") = getSqlValue(objSetData(4))
        hs("性別") = getSqlValue(objSetData(5))

        ' The extra True argument is passed for every date column in this method (birth, register,
        ' move-in, removal and modification dates) and for no other column.
        hs("生年月日") = getSqlValue(objSetData(6), True)

        hs("続柄コード") = getSqlValue(objSetData(8))
        hs("続柄名") = getSqlValue(objSetData(9))

        '現住所情報欄

        hs("現住所自治体コード") = getSqlValue(objSetData(10))
        hs("現住所住所コード") = getSqlValue(objSetData(11))
        hs("現住所郵便番号") = getSqlValue(objSetData(12))
        hs("現住所１") = getSqlValue(objSetData(13))
        hs("現住所２") = getSqlValue(objSetData(14))
        hs("電話番号") = getSqlValue(objSetData(15))

        '■●▲ V6.0.2 ADD START ▲●■
        '成りすまし対策中の場合、住定コード・消除事由コードは更新対象外とする
        If Not IsMoveCodeLock Then
            ' When IsMoveCodeLock is true these two keys are never added, so the two columns are
            ' left out of the update entirely; indices 20 and 24 are read only here.
            hs("住定事由コード") = getSqlValue(objSetData(20))
            hs("消除事由コード") = getSqlValue(objSetData(24))
        End If
        '■●▲ V6.0.2 ADD END ▲●■

        hs("住民日") = getSqlValue(objSetData(16), True)
        hs("住民届出日") = getSqlValue(objSetData(17), True)

        hs("住定日") = getSqlValue(objSetData(18), True)
        hs("住定届出日") = getSqlValue(objSetData(19), True)

        hs("消除日") = getSqlValue(objSetData(22), True)
        hs("消除届出日") = getSqlValue(objSetData(23), True)

        '異動先情報欄

        hs("異動先自治体コード") = getSqlValue(objSetData(26))
        hs("異動先住所コード") = getSqlValue(objSetData(27))
        hs("異動先郵便番号") = getSqlValue(objSetData(28))
        hs("異動先住所１") = getSqlValue(objSetData(29))
        hs("異動先住所２") = getSqlValue(objSetData(30))

        '送付先情報欄

        hs("送付先自治体コード") = getSqlValue(objSetData(31))
        hs("送付先住所コード") = getSqlValue(objSetData(32))
        hs("送付先郵便番号") = getSqlValue(objSetData(33))
        hs("送付先住所１") = getSqlValue(objSetData(34))
        hs("送付先住所２") = getSqlValue(objSetData(35))
        hs("送付先宛名") = getSqlValue(objSetData(36))

        hs("通称名漢字") = getSqlValue(objSetData(37))
        hs("在留資格") = getSqlValue(objSetData(38))

        hs("在留始期") = getSqlValue(objSetData(39))
        hs("在留終期") = getSqlValue(objSetData(40))

        'システムモードによって更新項目が異なる

        Select Case gSystemMode

            Case SystemMode.定額給付金モード

                ' Only the active mode's columns are added. In any other mode, slots 41, 43, 46,
                ' 47 and 51 are not read at all.
                hs("定額給付額区分") = getSqlValue(objSetData(41))
                hs("定額給付リスト区分") = getSqlValue(objSetData(43))
                hs("バーコード") = getSqlValue(objSetData(46))

            Case SystemMode.子育て給付金モード

                hs("子育て給付金フラグ") = getSqlValue(objSetData(47))
                hs("子育てバーコード") = getSqlValue(objSetData(51))

        End Select

        ' Slots 52, 53 and 71 hold SelectedIndex strings from getInputData, for example "0" or
        ' "1", and are passed on unchanged.
        hs("施設入所フラグ") = getSqlValue(objSetData(52))
        hs("ＤＶフラグ") = getSqlValue(objSetData(53))

        ' Addition items 01 to 14 map in order to indices 57 to 70, the same offset getInputData
        ' uses when it writes them.
        hs("加算項目０１") = getSqlValue(objSetData(57))
        hs("加算項目０２") = getSqlValue(objSetData(58))
        hs("加算項目０３") = getSqlValue(objSetData(59))
        hs("加算項目０４") = getSqlValue(objSetData(60))
        hs("加算項目０５") = getSqlValue(objSetData(61))
        hs("加算項目０６") = getSqlValue(objSetData(62))
        hs("加算項目０７") = getSqlValue(objSetData(63))
        hs("加算項目０８") = getSqlValue(objSetData(64))
        hs("加算項目０９") = getSqlValue(objSetData(65))
        hs("加算項目１０") = getSqlValue(objSetData(66))
        hs("加算項目１１") = getSqlValue(objSetData(67))
        hs("加算項目１２") = getSqlValue(objSetData(68))
        hs("加算項目１３") = getSqlValue(objSetData(69))
        hs("加算項目１４") = getSqlValue(objSetData(70))

        hs("その他申請") = getSqlValue(objSetData(71))

        ' Index 56 is skipped between the modification reason at 55 and the first addition item at
        ' 57.
        hs("修正日") = getSqlValue(objSetData(54), True)
        hs("修正理由") = getSqlValue(objSetData(55))


        'システムモードが定額、子育ての何れか、かつ、新規または辞退書発行時、下記項目の辞退/返金データを削除します
        If (isInsert Or isFormatDecline) Then

            'システムモードによって更新項目が異なる
            Select Case gSystemMode

                Case SystemMode.定額給付金モード

                    '定額給付辞退フラグ           :NULL
                    hs("定額給付辞退フラグ") = "NULL"
                    '定額給付辞退日               :NULL
                    hs("定額給付辞退日") = "NULL"
                    '臨時給付返金フラグ           :NULL
                    hs("臨時給付返金フラグ") = "NULL"
                    '臨時給付返金日               :NULL
                    hs("臨時給付返金日") = "NULL"

                Case SystemMode.子育て給付金モード

                    '子育て給付辞退フラグ              :NULL
                    hs("子育て給付辞退フラグ") = "NULL"
                    '子育て給付辞退日                  :NULL
                    hs("子育て給付辞退日") = "NULL"
                    '子育て給付返金フラグ              :NULL
                    hs("子育て給付返金フラグ") = "NULL"
                    '子育て給付返金日                  :NULL
                    hs("子育て給付返金日") = "NULL"

            End Select

        End If

        '新規登録時は補正登録に追加します

        If (isInsert) Then

            '補正登録フラグ   :ON
            hs("補正登録フラグ") = "'1'"

        End If

        '20100415 清音処理の変更（全て半角とする）
        strKana = DirectCast(objSetData(4), String)
        ' Example trace: ｶﾞｯｺｳ loses ﾞ to give ｶｯｺｳ, then ｯ becomes ﾂ to give ｶﾂｺｳ. Index 4 must
        ' hold a String; if it is Nothing, the first Replace call throws.
        strKana = strKana.Replace("ﾞ", String.Empty)
        strKana = strKana.Replace("ﾟ", String.Empty)
        ' Each small half-width kana is replaced by its full-size form, so ｷｬ becomes ｷﾔ.
        ' Full-width or hiragana text is left untouched by these replacements.
        strKana = strKana.Replace("ｧ"c, "ｱ"c)
        strKana = strKana.Replace("ｨ"c, "ｲ"c)
        strKana = strKana.Replace("ｩ"c, "ｳ"c)
        strKana = strKana.Replace("ｪ"c, "ｴ"c)
        strKana = strKana.Replace("ｫ"c, "ｵ"c)
        strKana = strKana.Replace("ｬ"c, "ﾔ"c)
        strKana = strKana.Replace("ｭ"c, "ﾕ"c)
        strKana = strKana.Replace("ｮ"c, "ﾖ"c)
        strKana = strKana.Replace("ｯ"c, "ﾂ"c)

        ' The reduced name is built from the raw slot 4, not from the hashtable value set above,
        ' and is wrapped by getSqlValue separately.
        hs("清音カナ氏名") = getSqlValue(strKana)
        '外国人情報は更新項目の対象外


        getFieldValuesPerson = hs


    End Function

    ''' <summary>
    ''' [名簿データ]を更新するために必要な値を、入力された値に編集します。
    ''' </summary>
    ''' <returns>処理結果を返します。</returns>
    Private Function getInputData() As Object()

        'getInput系
        Dim objThisData() As Object

        ' LEN_DATA is the upper bound, not the count, so the array has 76 slots (0 to 75). mData
        ' must have at least 76 elements or the copy loop throws.
        Const LEN_DATA As Integer = 75
        '[mData]の初期化
        ReDim objThisData(LEN_DATA)

        Dim idx As Integer
        Dim intIndex As Integer

        For idx = 0 To LEN_DATA
            ' Copying first lets the slots this method never writes, such as 7, 21, 25, 44, 45,
            ' 49, 50, 56 and 72 to 75, keep the values already in mData.
            objThisData(idx) = Me.mData(idx)
        Next

        'objThisData(住基データ)全てに入力された値を代入します。
        '個人番号	個人番号	int
        '外国人登録フラグ	国籍区分	tinyint


        If rdoNationality0.Checked Then
            '日本人
            objThisData(1) = 0
        ElseIf rdoNationality1.Checked Then
            '外国人
            objThisData(1) = 1
        Else
            ' Every check in this method follows this pattern: show a message, focus the control
            ' if it can take focus, and return Nothing. Callers must treat Nothing as "abort";
            ' only the first failing field is reported.
            ShowErrorMessageInput(lblH_Nationality.Text & "を指定してください。")
            If rdoNationality0.CanFocus Then rdoNationality0.Focus()
            Return Nothing
        End If

        Dim strValue As String

        ' Long.MinValue serves as the failure marker for both the empty case and the parse-failure
        ' case, so one check below handles both.
        Dim lngPersonNo As Long = Long.MinValue

        strValue = txtPersonNo.Text.Trim
        If String.IsNullOrEmpty(strValue) Then
            ShowErrorMessageInput(lblH_PersonNo.Text & "を入力してください。")
        ElseIf Not Long.TryParse(strValue, lngPersonNo) Then
            ShowErrorMessageInput(lblH_PersonNo.Text & "に数値として使用できない値が入力されています。")
            ' TryParse leaves 0 in the variable when it fails, so the marker is set again for the
            ' check below to catch.
            lngPersonNo = Long.MinValue
        Else
            objThisData(0) = lngPersonNo
        End If
        If lngPersonNo = Long.MinValue Then
            If txtPersonNo.CanFocus Then txtPersonNo.Focus()
            Return Nothing
        End If

        '定額給付金モード、子育て給付金モードで使い分け
        strValue = txtBarcode.Text.Trim
        ' The barcode goes to slot 46 or 51 depending on the mode. In any other mode a non-blank
        ' barcode is accepted but not stored.
        If Not String.IsNullOrEmpty(strValue) Then
            Select Case gSystemMode
                '定額の場合
                Case SystemMode.定額給付金モード
                    'バーコード	バーコードNo	varchar
                    objThisData(46) = strValue
                Case SystemMode.子育て給付金モード
                    'バーコード	バーコードNo	varchar
                    objThisData(51) = strValue
            End Select
        Else
            ' A blank barcode is allowed only when the box is read-only; the slot then keeps its
            ' value from mData.
            If Not txtBarcode.ReadOnly Then
                ShowErrorMessageInput(lblH_Barcode.Text & "に値が設定されていません。")
                If txtBarcode.CanFocus Then txtBarcode.Focus()
                Return Nothing
            End If
        End If

        'カナ氏名	カナ氏名	varchar
        strValue = StrConv(txtPersonNameKana.Text, VbStrConv.Narrow Or VbStrConv.Katakana, 0).Trim

        ' StrConv has already narrowed and katakana-converted the text before trimming, so
        ' hiragana やまだ is stored as ﾔﾏﾀﾞ. getFieldValuesPerson then strips the voicing marks from
        ' this form.
        If Not String.IsNullOrEmpty(strValue) Then
            objThisData(4) = strValue
        Else
            ShowErrorMessageInput(lblH_PersonNameKana.Text & "を入力してください。")
            If txtPersonNameKana.CanFocus Then txtPersonNameKana.Focus()
            Return Nothing
        End If


        '氏名	漢字氏名	varchar
        strValue = txtPersonName.Text.Trim
        If Not String.IsNullOrEmpty(strValue) Then
            objThisData(3) = strValue
        Else
            ShowErrorMessageInput(lblH_PersonName.Text & "を入力してください。")
            If txtPersonName.CanFocus Then txtPersonName.Focus()
            Return Nothing
        End If
        '世帯コード	世帯コード	int
        Dim lngFamilyCode As Long = Long.MinValue
        ' Same pattern as the person number. The family code is parsed as Long here, and an empty
        ' box and bad text share the MinValue marker.
        strValue = txtFamilyCode.Text.Trim
        If String.IsNullOrEmpty(strValue) Then
            ShowErrorMessageInput(lblH_FamilyCode.Text & "に値が設定されていません。")
        ElseIf Not Long.TryParse(strValue, lngFamilyCode) Then
            ShowErrorMessageInput(lblH_FamilyCode.Text & "に数値として使用できない値が設定されています。")
            lngFamilyCode = Long.MinValue
        Else
            objThisData(2) = lngFamilyCode
        End If
        If lngFamilyCode = Long.MinValue Then
            If txtFamilyCode.CanFocus Then txtFamilyCode.Focus()
            Return Nothing
        End If

        strValue = txtPersonBD.Text.Trim
        ' Failure is detected by datPersonBD still equalling Date.MinValue after the branches, so
        ' both message branches fall through to the focus-and-abort step below.
        Dim datPersonBD As Date = Date.MinValue

        If String.IsNullOrEmpty(strValue) Then
            ShowErrorMessageInput(btnC_PersonBD.Text.Trim & "に値が設定されていません。")
        ElseIf Not C日付.TryParse(strValue, datPersonBD) Then
            ShowErrorMessageInput(btnC_PersonBD.Text.Trim & "に日付として使用できない値が設定されています。")
        Else
            objThisData(6) = datPersonBD
        End If
        If datPersonBD = Date.MinValue Then
            If txtPersonBD.CanFocus Then txtPersonBD.Focus()
            Return Nothing
        End If

        ' A ComboItemAttribute must be selected. With no selection, the cast yields Nothing and
        ' reading Code throws instead of showing the message.
        strValue = CType(cmbPersonSex.SelectedItem, ComboItemAttribute).Code
        If Not String.IsNullOrEmpty(strValue) Then
            objThisData(5) = strValue
        Else
            ShowErrorMessageInput(lblH_PersonSex.Text & "を選択してください。")
            If cmbPersonSex.CanFocus Then cmbPersonSex.Focus()
            Return Nothing
        End If
        strValue = txtRelation.Text.Trim

        If Not String.IsNullOrEmpty(strValue) Then
            If String.IsNullOrEmpty(lblRelationName.Text) Then
                ' A code with no matching relation name can still be saved if the user confirms.
                ' Slot 9 then receives the empty label text.
                If Not showAskMessage("入力されたコードに一致する続柄が登録されていません。", btnActionUpdate.Text) Then
                    If txtRelation.CanFocus Then txtRelation.Focus()
                    Return Nothing
                End If
            End If
            objThisData(8) = strValue
            objThisData(9) = lblRelationName.Text
        Else
            ShowErrorMessageInput(lblH_Relation.Text & "を入力してください。")
            If txtRelation.CanFocus Then txtRelation.Focus()
            Return Nothing
        End If

        '■●▲ V6.0.2 MOVE START ▲●■
        '住定事由をここから2項目下へ移動する
        If gSystemMode = SystemMode.定額給付金モード Then
            ' In this mode slot 41 takes the code and slot 42 the display value of the kind. Slot
            ' 43 takes the list-kind code without any emptiness check.
            strValue = CType(cmbFixedKind.SelectedItem, ComboItemAttribute).Code.Trim
            If Not String.IsNullOrEmpty(strValue) Then
                objThisData(41) = strValue
                objThisData(42) = CType(cmbFixedKind.SelectedItem, ComboItemAttribute).Value
                objThisData(43) = CType(cmbFixedListKind.SelectedItem, ComboItemAttribute).Code
            Else
                ShowErrorMessageInput(lblH_FixedKind.Text & "を選択してください。")
                If cmbFixedKind.CanFocus Then cmbFixedKind.Focus()
                Return Nothing
            End If
        End If

        If gSystemMode = SystemMode.子育て給付金モード Then

            strValue = CType(cmbChildKind.SelectedItem, ComboItemAttribute).Code
            If Not String.IsNullOrEmpty(strValue) Then
                objThisData(47) = strValue
                ' Slot 48 receives the item's Value, and getFieldValuesPerson does not read it.
                objThisData(48) = CType(cmbChildKind.SelectedItem, ComboItemAttribute).Value
            Else
                ShowErrorMessageInput(lblH_ChildKind.Text & "を選択してください。")
                If cmbChildKind.CanFocus Then cmbChildKind.Focus()
                Return Nothing
            End If

        End If
        '■●▲ V6.0.2 MOVE END ▲●■

        ''せっそつ者	設卒者区分	tinyint
        ''     0:表記なし
        ''     1:せっそつ者
        ''     2:設宅者
        ''DV区分(0:対象外 1:対象)
        objThisData(53) = cmbDV.SelectedIndex.ToString
        ' Storing SelectedIndex as a string makes the first entry "0". If nothing is selected, the
        ' stored value is "-1".
        objThisData(52) = cmbHome.SelectedIndex.ToString

        '現住所郵便番号	現住所郵便番号	varchar
        objThisData(12) = getInputData_Zip(txtNowZip0, txtNowZip1)
        ' The zip helper signals failure by returning Nothing. Each helper call is followed by
        ' this check, so the first bad address field aborts the whole read.
        If objThisData(12) Is Nothing Then Return Nothing

        '現住所町域コード	現住所町域コード	int
        objThisData(10) = getInputData_Integer(txtNowTownCode, lblH_NowTownCode.Text)
        ' A blank town code comes back as Integer.MinValue rather than Nothing, so it passes this
        ' check and is stored as that value.
        If objThisData(10) Is Nothing Then Return Nothing

        '現住所住所コード	現住所住所コード	tinyint
        objThisData(11) = CType(cmbNowAddressCode.SelectedItem, ComboItemAttribute).Code

        '現住所1	現住所１	varchar
        objThisData(13) = txtNowAddress0.Text.Trim

        '現住所２	現住所２	varchar
        objThisData(14) = txtNowAddress1.Text.Trim

        '電話番号	電話番号	varchar
        objThisData(15) = txtNowTelNumber.Text.Trim

        '通称	通称名漢字	varchar

        objThisData(37) = txtPopularName.Text.Trim

        '在留資格	在留資格	varchar


        objThisData(38) = CType(cmbResideLicense.SelectedItem, ComboItemAttribute).Code

        '在留始期	在留始期	date
        objThisData(39) = getInputData_Date(txtResideStartDate, btnC_ResideStartDate.Text)
        ' Dates are checked in this order (residence period, register, move-in, removal), which
        ' decides which bad date is reported first.
        If objThisData(39) Is Nothing Then Return Nothing

        '在留終期	在留終期	date
        objThisData(40) = getInputData_Date(txtResideEndDate, btnC_ResideEndDate.Text)
        If objThisData(40) Is Nothing Then Return Nothing

        '住民日	住民日	date
        objThisData(16) = getInputData_Date(txtRegistrantDate, btnC_RegistrantDate.Text)
        If objThisData(16) Is Nothing Then Return Nothing

        '住民届出日	住民届出日	date
        objThisData(17) = getInputData_Date(txtRegistrantInformDate, btnC_RegistrantInformDate.Text)
        If objThisData(17) Is Nothing Then Return Nothing

        '住定日	住定日	date
        objThisData(18) = getInputData_Date(txtStayStartDate, btnC_StayStartDate.Text)
        If objThisData(18) Is Nothing Then Return Nothing

        '住定届出日	住定届出日	date
        objThisData(19) = getInputData_Date(txtStayStartInformDate, btnC_StayStartInformDate.Text)
        If objThisData(19) Is Nothing Then Return Nothing

        '住定事由	住定事由	varchar
        objThisData(20) = CType(cmbStayStart.SelectedItem, ComboItemAttribute).Code

        '消除日	消除日	date
        objThisData(22) = getInputData_Date(txtDeleteDate, btnC_DeleteDate.Text)
        ' Removal dates are checked only after the move-in reason combo has been read. A combo
        ' with no selection would throw before this point.
        If objThisData(22) Is Nothing Then Return Nothing

        '消除届出日	消除届出日	date
        objThisData(23) = getInputData_Date(txtDeleteInformDate, btnC_DeleteInformDate.Text)
        If objThisData(23) Is Nothing Then Return Nothing

        '消除理由	消除理由	varchar
        objThisData(24) = CType(cmbDelete.SelectedItem, ComboItemAttribute).Code

        '異動先郵便番号	異動先郵便番号	varchar
        objThisData(28) = getInputData_Zip(txtMoveZip0, txtMoveZip1)
        If objThisData(28) Is Nothing Then Return Nothing

        '異動先町域コード	異動先町域コード	int
        objThisData(26) = getInputData_Integer(txtMoveTownCode, lblH_MoveTownCode.Text)
        If objThisData(26) Is Nothing Then Return Nothing

        '異動先住所コード	異動先住所コード	tinyint
        objThisData(27) = CType(cmbMoveAddressCode.SelectedItem, ComboItemAttribute).Code

        '異動先住所1	異動先住所１	varchar
        objThisData(29) = txtMoveAddress0.Text.Trim

        '異動先住所２	異動先住所２	varchar
        objThisData(30) = txtMoveAddress1.Text.Trim

        '送付先郵便番号	送付先郵便番号	varchar
        objThisData(33) = getInputData_Zip(txtSendZip0, txtSendZip1)
        If objThisData(33) Is Nothing Then Return Nothing

        '送付先町域コード	送付先町域コード	int
        objThisData(31) = getInputData_Integer(txtSendTownCode, lblH_SendTownCode.Text)
        If objThisData(31) Is Nothing Then Return Nothing

        '送付先住所コード	送付先住所コード	tinyint
        objThisData(32) = CType(cmbSendAddressCode.SelectedItem, ComboItemAttribute).Code

        '送付先住所1	送付先住所１	varchar
        objThisData(34) = txtSendAddress0.Text.Trim

        '送付先住所２	送付先住所２	varchar
        objThisData(35) = txtSendAddress1.Text.Trim


        '送付先宛名	送付先宛名	varchar
        objThisData(36) = txtSendAddressName.Text.Trim


        '分類ID	加算項目01-14	tinyint
        '先頭項目(列)を分類番号1とする場合、加算項目01の位置は57であるから、オフセット値を設定
        Const COL_ADDITEM_OFFSET As Integer = 56

        ' Example: if the checked items include one whose Code is "3", slot 59 (56+3) becomes "1",
        ' and unchecked numbers stay "0". Codes outside 1 to 14 set nothing, and a non-numeric
        ' Code makes CInt throw.
        For intNum As Integer = 1 To 14
            intIndex = COL_ADDITEM_OFFSET + intNum

            objThisData(intIndex) = "0"

            For intCount As Integer = 0 To cltAddItem.CheckedItems.Count - 1
                If CInt(CType(cltAddItem.CheckedItems(intCount), ComboItemAttribute).Code) = intNum Then
                    objThisData(intIndex) = "1"
                    Exit For
                End If
            Next intCount
        Next

        'その他申請
        'OnLine申請
        objThisData(71) = cmbOnline.SelectedIndex.ToString

        ' The reason is read before the modification date is validated, so a bad date still aborts
        ' the whole read.
        objThisData(55) = CType(cmbModifyReason.SelectedItem, ComboItemAttribute).Code

        '修正日	修正日	date
        objThisData(54) = getInputData_Date(txtModifyDate, btnC_ModifyDate.Text)
        ' The modification date is the last check; reaching the return means every field above
        ' passed.
        If objThisData(54) Is Nothing Then Return Nothing

        Return objThisData

    End Function

    ''' <summary>
    ''' 入力された値を基に日付として妥当な[DateTime]の値を返します。
    ''' </summary>
    ''' <param name="txtInputDate">対象となる[TextBoxDate]</param>
    ''' <param name="strName">日付の名称</param>
    ''' <returns>処理結果を返します。</returns>
    ''' <remarks>引数が不正の場合、Exceptionがスローされます。</remarks>
    Private Function getInputData_Date(ByRef txtInputDate As TextBoxDate, ByRef strName As String) As Object

        ' Blank text skips parsing and returns Date.MinValue boxed as Object, not Nothing. As a
        ' result, callers accept an empty date and store MinValue in the slot.
        Dim datThis As Date = Date.MinValue

        Dim strValue As String = txtInputDate.Text.Trim

        ' AndAlso keeps TryParse from running on empty text, so only non-blank text that fails to
        ' parse produces an error.
        If strValue.Length > 0 AndAlso Not C日付.TryParse(strValue, datThis) Then

            ShowErrorMessageInput(strName & "に日付として使用できない値が設定されています。")
            If txtInputDate.CanFocus Then txtInputDate.Focus()
            Return Nothing

        End If

        Return datThis

    End Function

    ''' <summary>
    ''' 入力された値を基に整数として妥当な[Integer]の値を返します。
    ''' </summary>
    ''' <param name="txtInputNumber">対象となる[TextBoxNumber]</param>
    ''' <param name="strName">ラベル名称</param>
    ''' <returns>処理結果を返します。</returns>
    ''' <remarks>引数が不正の場合、Exceptionがスローされます。</remarks>
    Private Function getInputData_Integer(ByRef txtInputNumber As TextBoxNumber, ByRef strName As String) As Object

        ' Blank input returns Integer.MinValue. Text such as "12a", or a number beyond the Integer
        ' range, fails TryParse and returns Nothing after the message and focus.
        Dim intInputNumber As Integer = Integer.MinValue

        Dim strValue As String = txtInputNumber.Text.Trim

        If strValue.Length > 0 AndAlso Not Integer.TryParse(strValue, intInputNumber) Then

            ShowErrorMessageInput(strName & "に数値として使用できない値が設定されています。")
            If txtInputNumber.CanFocus Then txtInputNumber.Focus()
            Return Nothing

        End If

        ' The Integer is boxed as Object so that Nothing can still mean failure, which
        ' getInputData checks after each call.
        Return intInputNumber

    End Function


#End Region

End Class
