' Helper members of the roster-record edit form: they fill the lookup lists, wire change handlers,
' switch the view between its states, read and check inputs, turn values into SQL literal text,
' and save an edited person inside one transaction. initializeSelectItems fills the combo boxes
' and keeps the relation and fixed-pay-kind lists, which getRelationName and
' setFixedKindItemSelect read later. setStateView stores mFormState first, and isViewReadOnly and
' isUsableActionDelete then read it to set read-only panels and buttons. updateDB is the save
' path: read input, check pay-kind changes, begin the transaction, build the new target info,
' update the person, write the provision and history, then commit or roll back. Integer.MinValue
' and Long.MinValue mean "no value" throughout, and getSqlValue writes them as NULL.
Option Strict Off
Option Explicit On

Partial Public Class frm名簿データ個別更新
	Inherits frm名簿データ個別更新ベース

    '郵便番号
    Private Function getInputData_Zip(ByRef txtInputZip0 As TextBoxNumber, ByRef txtInputZip1 As TextBoxNumber) As Object

        ' Integer.MinValue is the "no zip entered" result; when both boxes are empty it is
        ' returned unchanged and later becomes NULL in getSqlValue.
        Dim intValue As Integer = Integer.MinValue
        Dim strZip0 As String = txtInputZip0.Text.Trim
        Dim strZip1 As String = txtInputZip1.Text.Trim

        ' The boxes count only when complete, with exactly 3 and 4 characters; for example "123"
        ' and "4567" join to "1234567" and parse to 1234567. A leading zero does not survive the
        ' parse, so "012"+"3456" gives 123456.
        If strZip0.Length = 3 And strZip1.Length = 4 Then

            Dim strZip As String = strZip0.PadLeft(3, "0"c) & strZip1.PadLeft(4, "0"c)
            ' TryParse leaves intValue at 0 when it fails, but the method returns Nothing in that
            ' case, so the 0 is never used.
            If Integer.TryParse(strZip, intValue) = False Then
                ShowErrorMessageInput("郵便番号に数値として使用できない値が設定されています。")
                If txtInputZip0.CanFocus Then
                    txtInputZip0.Focus()
                End If
                ' Nothing, not a number, tells the caller the input was rejected and a message has
                ' already been shown.
                Return Nothing
            End If
        ElseIf strZip0.Length > 0 Or strZip1.Length > 0 Then
            ShowErrorMessageInput("郵便番号を入力してください。")
            ' Focus goes to the first box if it holds text, otherwise to the second, which is then
            ' the box holding the partial entry.
            If strZip0.Length > 0 Then
                If txtInputZip0.CanFocus Then
                    txtInputZip0.Focus()
                End If
            Else
                If txtInputZip1.CanFocus Then
                    txtInputZip1.Focus()
                End If
            End If
            Return Nothing
        End If

        Return intValue
    End Function

    '続柄名称取得
    Private Function getRelationName(ByRef strCode As String) As String

        ' An empty code, or a relation list that initializeSelectItems has not yet filled, gives
        ' an empty name rather than an error.
        If String.IsNullOrEmpty(strCode) = True Then Return String.Empty
        If mRelationDataSource Is Nothing Then Return String.Empty
        If mRelationDataSource.Count < 1 Then Return String.Empty

        Dim strName As String = String.Empty
        Dim intPos As Integer = 0
        Dim strArr As ComboItemAttribute
        Dim intLen As Integer
        Dim bolFind As Boolean = True

        ' The code is read as a chain of list codes from left to right. At each position the first
        ' list entry whose code matches there is taken, and the names are joined with "の". For
        ' example, with entries "1"→"A" and "2"→"B", the code "12" gives "AのB". The scan stops at
        ' the first position where no entry matches, and any remaining characters are dropped.
        Do While intPos < strCode.Length And bolFind
            bolFind = False
            For intCnt As Integer = 0 To mRelationDataSource.Count - 1
                strArr = DirectCast(mRelationDataSource(intCnt), ComboItemAttribute)
                intLen = strArr.Code.Length
                ' The intLen > 0 test skips blank codes, which would match anywhere without moving
                ' intPos and never end the loop. The bounds test keeps Substring inside the
                ' string.
                If intLen > 0 AndAlso intPos + intLen <= strCode.Length AndAlso strCode.Substring(intPos, intLen).Equals(strArr.Code) Then
                    ' The separator goes only between names, so a single match gives the plain
                    ' name.
                    If String.IsNullOrEmpty(strName) = False Then strName &= "の"
                    strName &= strArr.Text
                    intPos += intLen
                    bolFind = True
                    Exit For
                End If
            Next
        Loop

        Return strName
    End Function

    ''' <summary>
    ''' Same as the two-argument form with bolToString False, so numbers stay unquoted and dates use
    ''' the slash format.
    ''' </summary>
    Private Function getSqlValue(ByVal pValue As Object) As String
        Return getSqlValue(pValue, False)
    End Function

    ''' <summary>
    ''' Turns a value into SQL literal text. Each type's sentinel (NullChar, MinValue, the default
    ''' Date, an empty string) gives NULL. So do Nothing and any type not listed, because no TypeOf
    ''' test matches them.
    ''' </summary>
    Private Function getSqlValue(ByVal pValue As Object, ByRef bolToString As Boolean) As String

        Dim mSql As String = "NULL"

        If TypeOf pValue Is Char Then
            Dim objData As Char = DirectCast(pValue, Char)
            If objData <> ControlChars.NullChar Then
                mSql = "'" & objData & "'"
            End If
        ElseIf TypeOf pValue Is Integer Then
            Dim objData As Integer = DirectCast(pValue, Integer)
            If objData <> Integer.MinValue Then
                mSql = objData.ToString
                ' With bolToString set, numbers are written as quoted strings, e.g. 42 becomes
                ' '42', for comparison against text columns.
                If bolToString Then mSql = "'" & mSql & "'"
            End If
        ElseIf TypeOf pValue Is Long Then
            Dim objData As Long = DirectCast(pValue, Long)
            If objData <> Long.MinValue Then
                mSql = objData.ToString
                If bolToString Then mSql = "'" & mSql & "'"
            End If
        ElseIf TypeOf pValue Is Date Then
            Dim objData As Date = DirectCast(pValue, Date)
            If objData <> Nothing Then
                ' bolToString selects the date layout passed to C日付.西暦変換: "yyyy/MM/dd" by default,
                ' "yyyyMMdd" when set, quoted in both cases.
                If bolToString = False Then
                    mSql = "'" & C日付.西暦変換(objData, "yyyy/MM/dd") & "'"
                Else
                    mSql = "'" & C日付.西暦変換(objData, "yyyyMMdd") & "'"
                End If
            End If
        ElseIf TypeOf pValue Is String Then
            Dim objData As String = DirectCast(pValue, String)
            If objData.Length > 0 Then
                ' Each single quote is doubled so the text stays inside one quoted literal, e.g.
                ' O'Neil becomes 'O''Neil'.
                mSql = "'" & objData.Replace("'", "''") & "'"
            End If
        End If

        Return mSql
    End Function

    ''' <summary>
    ''' Only the direct children of pContainer are visited, not controls nested deeper. Each control
    ''' gets the handler of the first type in this ElseIf chain that it matches, so it gets at most
    ''' one change handler from this pass.
    ''' </summary>
    Private Sub initializeEventHandleOnContainer(ByRef pContainer As Control)

        For Each objControl As Control In pContainer.Controls
            If TypeOf objControl Is ButtonCalendar Then
                ' A calendar button is linked to the TextBoxDate whose name has the button's name,
                ' minus its first five characters, starting at index 3. For example, a button
                ' named "btnClBirth" gives "Birth" and links to "txtBirth". Only the first
                ' matching text box is linked.
                Dim strDateName As String = objControl.Name.Substring(5)
                For intCnt As Integer = 0 To pContainer.Controls.Count - 1
                    If pContainer.Controls(intCnt).GetType() Is GetType(TextBoxDate) AndAlso pContainer.Controls(intCnt).Name.LastIndexOf(strDateName) = 3 Then
                        DirectCast(objControl, ButtonCalendar).SetLink(DirectCast(pContainer.Controls(intCnt), TextBoxDate))
                        Exit For
                    End If
                Next intCnt
            ElseIf TypeOf objControl Is TextBox Then
                AddHandler DirectCast(objControl, TextBox).TextChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is TextBoxNumber Then
                AddHandler DirectCast(objControl, TextBoxNumber).TextChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is TextBoxKana Then
                AddHandler DirectCast(objControl, TextBoxKana).TextChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is TextBoxDate Then
                AddHandler DirectCast(objControl, TextBoxDate).TextChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is ComboBox Then
                AddHandler DirectCast(objControl, ComboBox).SelectedIndexChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is CheckBox Then
                AddHandler DirectCast(objControl, CheckBox).CheckedChanged, AddressOf EditControl_Changed
            ElseIf TypeOf objControl Is CheckedListBox Then
                ' CheckedListBox reports changes through ItemCheck, which has a different
                ' signature, so it uses its own handler.
                AddHandler DirectCast(objControl, CheckedListBox).ItemCheck, AddressOf EditControl_ChangedCheckItem
            ElseIf TypeOf objControl Is RadioButton Then
                AddHandler DirectCast(objControl, RadioButton).CheckedChanged, AddressOf EditControl_Changed
            End If
        Next
    End Sub

    '選択対象項目の初期化
    Private Function initializeSelectItems() As Boolean

        ' Stays True until the first failure. After that, later lists are still queried but are
        ' neither bound nor cached, and no further message is shown.
        Dim bolReturn As Boolean = True

        ' Each of the 13 passes loads one lookup list from the view named "v項目名_" plus strTitle.
        ' Most passes target a combo box. Pass 1 (relation) targets no control and only fills
        ' mRelationDataSource. Pass 12 targets the checked list box.
        For intType As Integer = 0 To 12

            Dim cmbControl As ComboBox = Nothing
            Dim cltControl As CheckedListBox = Nothing
            Dim arrComboAttribute As ArrayList
            Dim mRs As ADODB.Recordset
            Dim mSQL As String
            Dim strTitle As String = Nothing
            Dim bolBlank As Boolean = True
            ' The Value column is the constant 0 unless a pass replaces it with an expression, as
            ' the two pay-kind lists do.
            Dim strSelect As String = "(0)"
            Dim strOrder As String = "[キー１]"

            Select Case intType
                Case 0
                    strTitle = "性別"
                    cmbControl = cmbPersonSex
                Case 1
                    strTitle = "続柄"
                    ' No blank first entry for relations, so getRelationName never sees an empty
                    ' code from this list.
                    bolBlank = False
                Case 2
                    strTitle = "町丁目"
                    cmbControl = cmbNowAddressCode
                Case 3
                    ' The three address combos read the same view, but each pass builds its own
                    ' ArrayList, so each box gets a separate list.
                    strTitle = "町丁目"
                    cmbControl = cmbMoveAddressCode
                Case 4
                    strTitle = "町丁目"
                    cmbControl = cmbSendAddressCode
                Case 5
                    strTitle = "定額給付額区分"
                    cmbControl = cmbFixedKind
                    strSelect = SQL_PAY_FIXED.Replace(SQL_PAY_FIXED_FIELD, "[キー１]")
                Case 6
                    strTitle = "定額給付リスト区分"
                    cmbControl = cmbFixedListKind
                Case 7
                    strTitle = "子育て給付金区分"
                    cmbControl = cmbChildKind
                    strSelect = SQL_PAY_CHILD.Replace(SQL_PAY_CHILD_FIELD, "[キー１]")
                Case 8
                    strTitle = "在留資格"
                    cmbControl = cmbResideLicense
                Case 9
                    strTitle = "住定事由"
                    cmbControl = cmbStayStart
                Case 10
                    strTitle = "消除事由"
                    cmbControl = cmbDelete
                Case 11
                    strTitle = "異動事由"
                    cmbControl = cmbModifyReason
                Case 12
                    strTitle = "加算対象項目"
                    cltControl = cltAddItem
                    bolBlank = False
                    ' The key is left-padded to 10 characters so numeric text sorts by value: "9"
                    ' becomes "0000000009" and sorts before "0000000010".
                    strOrder = "RIGHT('0000000000'+[キー１], 10)"
            End Select

            If cmbControl IsNot Nothing Then
                cmbControl.Items.Clear()
            ElseIf cltControl IsNot Nothing Then
                cltControl.Items.Clear()
            End If

            arrComboAttribute = New ArrayList

            If bolBlank Then
                ' The blank entry comes first, with value 0, so index 0 means "not chosen".
                arrComboAttribute.Add(New ComboItemAttribute(String.Empty, String.Empty, String.Empty, 0))
            End If

            mSQL = "SELECT [キー１]AS[Code],[翻訳１]AS[Display],[属性２]AS[Attribute]," & strSelect & "AS[Value]"
            mSQL &= " FROM " & TableAccept("v項目名_" & strTitle) & " ORDER BY " & strOrder & " ASC;"
            mRs = Nothing

            ' 60 is passed to RsSelect with the SQL. A failed select shows the provider's error
            ' text once, the same as a read exception below.
            If gobjDB.RsSelect(mSQL, mRs, 60) Then

                Try
                    Do Until mRs.EOF

                        Dim strCode As String = GetDBString((mRs.Fields("Code").Value))
                        Dim strDisplay As String = GetDBString((mRs.Fields("Display").Value))
                        Dim strAttribute As String = GetDBString((mRs.Fields("Attribute").Value))
                        Dim intValue As Integer = GetDBInteger((mRs.Fields("Value").Value))

                        arrComboAttribute.Add(New ComboItemAttribute(strDisplay, strCode, strAttribute, intValue))

                        mRs.MoveNext()
                    Loop

                Catch ex As Exception
                    If bolReturn Then
                        ShowErrorMessageDB(strTitle & "の候補取得中にエラーが発生しました。", ex.Message)
                        bolReturn = False
                    End If
                Finally
                    ' The Finally block closes the recordset after both a full read and an
                    ' exception part way through it.
                    mRs.Close()
                End Try
            Else
                If bolReturn Then
                    ShowErrorMessageDB(strTitle & "の候補取得中にエラーが発生しました。", gobjDB.エラー内容)
                    bolReturn = False
                End If
            End If

            mRs = Nothing

            If bolReturn Then
                If cmbControl IsNot Nothing Then
                    ' DataSource is set before DisplayMember and ValueMember. The items are
                    ' ComboItemAttribute objects, shown by Display and keyed by Code.
                    cmbControl.DataSource = arrComboAttribute
                    cmbControl.DisplayMember = "Display"
                    cmbControl.ValueMember = "Code"
                ElseIf cltControl IsNot Nothing Then
                    cltControl.DataSource = arrComboAttribute
                    cltControl.DisplayMember = "Display"
                    cltControl.ValueMember = "Code"
                End If
            End If

            If bolReturn Then
                Select Case strTitle
                    Case "定額給付額区分"
                        ' The full fixed-pay-kind list is kept because setFixedKindItemSelect
                        ' rebinds cmbFixedKind to this same list object, and its early exit
                        ' compares the list by reference.
                        mFixdKindDataSource = arrComboAttribute
                    Case "続柄"
                        mRelationDataSource = arrComboAttribute
                End Select
            End If

            If cmbControl IsNot Nothing Then
                If cmbControl.Items.Count > 0 Then
                    ' Index 0 selects the blank entry where one was added, so each combo starts as
                    ' "not chosen".
                    cmbControl.SelectedIndex = 0
                End If
            End If
        Next intType


        ' False means at least one list failed to load and was left unbound.
        Return bolReturn
    End Function

    '更新削除可能
    Private ReadOnly Property isUsableActionDelete As Boolean
        Get

            ' Delete is offered only in Shown_Modify. In that state it is refused if any active
            ' target row blocks it; otherwise it is allowed.
            If mFormState = FormState.Shown_Modify Then

                ' The person number from the record as loaded, not as edited, is compared with
                ' each row's target person.
                Dim lngPersonNo As Long = DirectCast(mData(FC_個人番号), Long)

                For intCnt As Integer = 0 To mInfo.GetLength(0) - 1

                    If DirectCast(mInfo(intCnt, FI_対象), Boolean) Then

                        If DirectCast(mInfo(intCnt, FI_対象者), Long) = lngPersonNo Then
                            '処理中の個人をフラグを設定していればＮＧ
                            Return False
                        ElseIf DirectCast(mInfo(intCnt, FI_対象者選択可能), Boolean) = False Then
                            '名寄せ元の場合もＮＧ
                            Return False
                        End If

                        Dim intPayFKindCode As Integer = 0
                        ' Only the fixed and child rows have a pay-kind code; other rows keep 0
                        ' and pass this check.
                        Select Case intCnt
                            Case gintFixed
                                intPayFKindCode = DirectCast(mData(FC_定額給付額区分コード), Integer)
                            Case gintChild
                                intPayFKindCode = DirectCast(mData(FC_子育て給付金区分コード), Integer)
                        End Select

                        If intPayFKindCode > 0 Then
                            '給付額が設定されている場合もＮＧ
                            Return False
                        End If
                    End If
                Next

                Return True

            Else
                Return False
            End If
        End Get
    End Property

    '参照のみ動作？
    Private ReadOnly Property isViewReadOnly As Boolean
        Get
            ' Read-only covers the show-only state and every state whose value is not above
            ' Shown_Reset, which depends on the enum's numeric order.
            If mFormState = FormState.Shown_ShowOnly Then
                Return True
            ElseIf mFormState <= FormState.Shown_Reset Then
                Return True
            End If
            Return False
        End Get
    End Property

    '対象者のピックアップ画面起動
    Private Function pickOutPerson(ByRef strSqlCondition As String, ByRef strSqlOrder As String, ByRef strMessage As String, ByRef pNationality As Integer, ByRef pPersonNo As Long) As Boolean

        ' The dialog returns its choice through Tag: Nothing when nothing was picked, otherwise an
        ' Object array holding the person number at 0 and the nationality at 1.
        Dim frmData As New frm名簿データ参照(strSqlCondition, strSqlOrder, strMessage)
        frmData.ShowDialog(Me)

        Dim bolSelect As Boolean = (frmData.Tag IsNot Nothing)

        If bolSelect Then
            Try
                ' A Tag of another shape makes the cast throw, and the Catch turns that into "not
                ' selected".
                Dim vntValues() As Object = CType(frmData.Tag, Object())
                pNationality = DirectCast(vntValues(1), Integer)
                pPersonNo = DirectCast(vntValues(0), Long)

                ' MinValue in either slot means the dialog returned no real person. The ByRef
                ' outputs may already be overwritten even when this yields False.
                bolSelect = (pPersonNo <> Long.MinValue) And (pNationality <> Integer.MinValue)
            Catch ex As Exception
                bolSelect = False
            End Try

        End If

        ' The dialog is disposed here because its Tag has been read. ShowDialog does not dispose
        ' it on close.
        frmData.Dispose()
        frmData = Nothing

        Return bolSelect
    End Function

    '定額給付額区分の絞込
    Private Sub setFixedKindItemSelect(ByVal bolReadOnly As Boolean)
        ' MinValue stands for "count the checked add-items from cltAddItem" in the two-argument
        ' form.
        setFixedKindItemSelect(bolReadOnly, Integer.MinValue)
    End Sub

    '定額給付額区分の絞込（加算項目選択中ＮＧ）
    Private Sub setFixedKindItemSelect(ByVal bolReadOnly As Boolean, ByVal intCheckdCount As Integer)

        Dim bolReturn As Boolean = True

        If bolReturn Then
            ' If the combo is already bound to the full cached list, no rebind is needed, and the
            ' current selection stays as it is.
            If cmbFixedKind.DataSource Is mFixdKindDataSource Then
                Exit Sub
            End If
        End If

        '選択済の項目を保持
        Dim objAttribute As ComboItemAttribute = Nothing

        ' The selected item is saved before the combo is unbound.
        If cmbFixedKind.SelectedItem IsNot Nothing Then
            objAttribute = CType(cmbFixedKind.SelectedItem, ComboItemAttribute)
        End If

        ' Clearing the selection before removing DataSource keeps the old item from being carried
        ' into the new binding.
        cmbFixedKind.SelectedIndex = -1
        cmbFixedKind.DataSource = Nothing

        If bolReturn Then
            cmbFixedKind.DataSource = mFixdKindDataSource
        Else
            If intCheckdCount < 0 Then
                intCheckdCount = cltAddItem.CheckedItems.Count
            End If

            Dim intCode As Integer
            '最低点
            Dim intMinP As Integer = Integer.MaxValue
            Dim intMaxP As Integer = Integer.MinValue
            For intCnt As Integer = 0 To mFixdKindDataSource.Count - 1
                intCode = DirectCast(mFixdKindDataSource(intCnt), ComboItemAttribute).Value
                If intCode > 0 Then
                    intMinP = Math.Min(intMinP, intCode)
                    intMaxP = Math.Max(intMaxP, intCode)
                End If
            Next

            Dim bolAdd As Boolean = (intCheckdCount > 0)
            Dim bolIsPlus As Boolean = False

            If objAttribute IsNot Nothing AndAlso objAttribute.Value > 0 Then
                bolIsPlus = (objAttribute.Value > intMinP)
            End If

            Dim arrItems As New ArrayList
            Dim encountItem As ComboItemAttribute
            Dim bolPlus As Boolean

            For intCnt As Integer = 0 To mFixdKindDataSource.Count - 1
                encountItem = DirectCast(mFixdKindDataSource(intCnt), ComboItemAttribute)
                If intMinP = intMaxP Then
                    arrItems.Add(encountItem)
                ElseIf encountItem.Value <= 0 Then
                    arrItems.Add(encountItem)
                Else
                    bolPlus = (encountItem.Value > intMinP)
                    If bolAdd = bolPlus Then
                        arrItems.Add(encountItem)

                        If objAttribute IsNot Nothing AndAlso objAttribute.Value > 0 AndAlso bolIsPlus <> bolPlus Then
                            objAttribute = encountItem
                            bolIsPlus = bolPlus
                        End If
                    End If
                End If
            Next intCnt

            cmbFixedKind.DataSource = arrItems

        End If

        cmbFixedKind.DisplayMember = "Display"
        cmbFixedKind.ValueMember = "Code"

        If objAttribute IsNot Nothing Then
            ' The saved item is the same object held in mFixdKindDataSource, so assigning it finds
            ' that item again in the rebound list.
            cmbFixedKind.SelectedItem = objAttribute
        End If

    End Sub

    'ビュー制御
    Private Sub setStateView(ByRef intFormState As FormState)

        ' mFormState must be set first, because isViewReadOnly and isUsableActionDelete read it
        ' later in this method.
        mFormState = intFormState

        ' Every state other than modify and show-only uses COLOR_NORMAL and hides the mode label.
        Dim cmhBackColor As Color = Color.Transparent
        Dim strTitle As String = FORM_TITLE_BASE

        Select Case mFormState
            Case FormState.Shown_Modify
                strTitle &= "(更新)"
                cmhBackColor = COLOR_MODIFY
                lblActionMode.Text = "更 新"
                lblActionMode.BackColor = cmhBackColor
                lblActionMode.Visible = True

            Case FormState.Shown_ShowOnly
                strTitle &= "(参照)"
                cmhBackColor = COLOR_SHOWONLY
                lblActionMode.Text = "参 照"
                lblActionMode.BackColor = cmhBackColor
                lblActionMode.Visible = True

            Case Else
                cmhBackColor = COLOR_NORMAL
                lblActionMode.Visible = False
        End Select

        Text = strTitle

        pnlPersonKey.BackColor = cmhBackColor
        pnlProvisionFixed.BackColor = cmhBackColor
        pnlProvisionChild.BackColor = cmhBackColor

        pnlCondition.BackColor = cmhBackColor
        pnlNowAddress.BackColor = cmhBackColor
        pnlForeigner.BackColor = cmhBackColor

        pnlRegistrant.BackColor = cmhBackColor
        pnlMoveAddress.BackColor = cmhBackColor
        pnlSendAddress.BackColor = cmhBackColor

        pnlAddItem.BackColor = cmhBackColor

        pnlModify.BackColor = cmhBackColor

        pnlOnLine.BackColor = cmhBackColor

        ' The key panel follows isViewReadOnly. The detail panels follow a separate rule below.
        Dim bolReadOnly As Boolean = isViewReadOnly

        SetReadOnlyOnContainer(pnlPersonKey, bolReadOnly)

        '更新時は識別キーをＲ/Ｏ
        If bolReadOnly = False Then
            ' In modify mode the key panel stays editable, but the keys that identify the person
            ' are locked so the record being updated cannot change.
            Select Case mFormState
                Case FormState.Shown_Modify
                    SetReadOnlyForRadioButton(rdoNationality0, True)
                    SetReadOnlyForRadioButton(rdoNationality1, True)
                    SetReadOnlyForTextBox(txtPersonNo, True)
                    SetReadOnlyForTextBox(txtBarcode, True)
                    SetReadOnlyForTextBox(txtFamilyCode, True)
            End Select
        End If

        ' The detail panels can be edited only in states above SearchWait_Modify, that is, once a
        ' record is shown.
        bolReadOnly = CType((mFormState <= FormState.SearchWait_Modify), Boolean)

        SetReadOnlyOnContainer(pnlProvisionFixed, bolReadOnly)
        SetReadOnlyOnContainer(pnlProvisionChild, bolReadOnly)

        SetReadOnlyOnContainer(pnlCondition, bolReadOnly)
        SetReadOnlyOnContainer(pnlNowAddress, bolReadOnly)
        SetReadOnlyOnContainer(pnlForeigner, bolReadOnly)

        SetReadOnlyOnContainer(pnlRegistrant, bolReadOnly)
        SetReadOnlyOnContainer(pnlMoveAddress, bolReadOnly)
        SetReadOnlyOnContainer(pnlSendAddress, bolReadOnly)

        SetReadOnlyOnContainer(pnlOnLine, bolReadOnly)
        SetReadOnlyOnContainer(pnlModify, bolReadOnly)

        If bolReadOnly = False Then
            '名寄せ方式により、一部ＲｏＯ 給付額区分は対象者選択可能な場合のみ、在住事由等は名寄せ方式
            If DirectCast(mInfo(gintFixed, FI_対象者選択可能), Boolean) = False Then
                SetReadOnlyForComboBox(cmbFixedKind, True)
            End If
            If DirectCast(mInfo(gintChild, FI_対象者選択可能), Boolean) = False Then
                SetReadOnlyForComboBox(cmbChildKind, True)
            End If

            If IsMoveCodeLock Then
                ' The three-argument form passes the stored reason code along with the lock.
                SetReadOnlyForComboBox(cmbStayStart, True, DirectCast(mData(FC_住定事由コード), String))

                SetReadOnlyForComboBox(cmbDelete, True, DirectCast(mData(FC_消除事由コード), String))
            End If
        End If

        Select Case mFormState
            ' Cases are tested from the top: a shown record (above SearchWait_Modify) allows only
            ' a new search from scratch, the waiting states (from SearchWait_Reset) allow a search.
            Case Is > FormState.SearchWait_Modify

                btnSearch.Enabled = False
                btnSearchAgain.Enabled = True

                btnClear.Enabled = True

            Case Is >= FormState.SearchWait_Reset

                btnSearch.Enabled = True
                btnSearchAgain.Enabled = False

                btnClear.Enabled = True

            Case Else
                btnSearch.Enabled = False
                btnSearchAgain.Enabled = False

                btnClear.Enabled = False

        End Select

        ' The fixed-kind list is rebound after each state change, so the combo shows the full
        ' cached list again.
        setFixedKindItemSelect(bolReadOnly)

        Dim bolUsable As Boolean

        Select Case mFormState
            Case FormState.Shown_Modify
                btnActionUpdate.Text = "更新"
                btnActionUpdate.Visible = True
                btnActionUpdate.Enabled = True

                ' Delete is both shown and enabled only when isUsableActionDelete allows it.
                ' Otherwise the button is hidden.
                bolUsable = isUsableActionDelete
                btnActionDelete.Visible = bolUsable
                btnActionDelete.Enabled = bolUsable

            ' While waiting for a search in modify mode, Update is shown disabled so the mode is
            ' visible before a record is loaded.
            Case FormState.SearchWait_Modify
                btnActionUpdate.Text = "更新"
                btnActionUpdate.Visible = True
                btnActionUpdate.Enabled = False

                btnActionDelete.Visible = False
                btnActionDelete.Enabled = False
            Case Else
                btnActionUpdate.Visible = False
                btnActionUpdate.Enabled = False

                btnActionDelete.Visible = False
                btnActionDelete.Enabled = False

        End Select

    End Sub

    'ユーザーに確認
    Private Function showAskMessage(ByRef strMessage As String, ByRef strActionName As String) As Boolean
        ' The second button, No, is the default, so pressing Enter cancels. Only an explicit Yes
        ' returns True.
        Return (MessageBox.Show(strMessage & ControlChars.CrLf & ControlChars.CrLf & "処理を実行しますか？", "実行確認(" & strActionName & ")", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes)
    End Function

    'DB更新処理
    Private Function updateDB() As Boolean

        ' Saving works only on a record shown in modify mode.
        If mFormState <> FormState.Shown_Modify Then Return False

        ' getInputData returns Nothing after it has rejected the input and told the user, so
        ' nothing more is shown here.
        Dim objSetData() As Object = getInputData()
        If objSetData Is Nothing Then Return False

        '対象情報の給付額に変更があるか？
        Dim bolPayIsChanged As Boolean = False

        ' The pay-change check runs only when the current system mode's row is active. An active
        ' row in any mode other than fixed or child refuses the save.
        If DirectCast(mInfo(gSystemMode, FI_対象), Boolean) Then

            Select Case gSystemMode
                Case gintFixed
                    If DirectCast(mData(FC_定額給付額区分コード), Integer) <> DirectCast(objSetData(FC_定額給付額区分コード), Integer) Then
                        bolPayIsChanged = True
                    End If
                Case gintChild
                    If DirectCast(mData(FC_子育て給付金区分コード), Integer) <> DirectCast(objSetData(FC_子育て給付金区分コード), Integer) Then
                        bolPayIsChanged = True
                    End If

                Case Else
                    Return False                    '給付関連以外は非対応。

            End Select

            If bolPayIsChanged Then
                ' A changed pay kind is refused when the target person cannot be chosen. When the
                ' row is a work target, the user is asked to confirm instead.
                If DirectCast(mInfo(gSystemMode, FI_対象者選択可能), Boolean) = False Then
                    '対象者選択ＯＦＦの場合、給付額変更不可能
                    ShowErrorMessageInput("給付額を変更することはできません。")
                    Return False
                ElseIf DirectCast(mInfo(gSystemMode, FI_作業対象者), Boolean) Then
                    '処理中の場合
                    If showAskMessage("受付済みの申請の給付額が変更されます。", btnActionUpdate.Text) = False Then
                        'ユーザーが中止を選択
                        Return False
                    End If
                End If
            End If
        End If


        'DB更新
        Me.Enabled = False
        ' The form is disabled and shows a wait cursor for the whole transaction, then both are
        ' restored below on success and on failure.
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        ' Pending history targets are cleared so this save records only what it adds itself.
        gobjHistory.BatchTargetClear()

        'トランザクション開始
        Dim bolReturn As Boolean = gobjDB.DbBeginTrans()

        If bolReturn = False Then
            ShowErrorMessageDB(btnActionUpdate.Text & "準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        ' The steps are chained through bolReturn, so the first failure skips the rest, each
        ' failing step shows its own message, and the rollback below runs.
        Dim objInfo(,) As Object = Nothing

        If bolReturn Then
            ' The new target info is built from the in-memory mData and mInfo and the edited
            ' values before the person row is written.
            objInfo = updateDB_GetInputInfo(objSetData)
            bolReturn = (objInfo Is Nothing) = False
        End If

        If bolReturn Then
            bolReturn = updateDB_ActionPerson(objSetData)
        End If

        If bolReturn Then
            bolReturn = updateProvisionDB(objInfo)
        End If

        If bolReturn Then
            ' History is written before the commit, so a failure here still leads to the rollback
            ' below.
            bolReturn = gobjHistory.BatchInsertHistory()
            If bolReturn = False Then
                ShowErrorMessageDB("処理履歴の登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If

        If bolReturn Then
            bolReturn = gobjDB.DbCommitTrans()
            If bolReturn = False Then
                ShowErrorMessageDB(btnActionUpdate.Text & "設定中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If bolReturn = False Then
            ' Rollback runs for any failure, including a failed begin.
            gobjDB.DbRollbackTrans()
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.ResumeLayout()

        ' The success message comes after the form is enabled again, and its wording uses the
        ' Update button's caption.
        If bolReturn Then
            ShowInformationMessage("個人データを" & btnActionUpdate.Text & "しました。", Text)
        End If

        Return bolReturn
    End Function

    'DB更新処理(個人単位)
    Private Function updateDB_ActionPerson(ByRef objSetData() As Object) As Boolean

        ' getFieldValuesPerson gives field names mapped to SQL literal text, and each pair becomes
        ' "[field]=value" in the SET list. Hashtable order is not fixed, but the order of SET
        ' items does not matter.
        Dim hstFieldValue As Hashtable = getFieldValuesPerson(objSetData, False, False)
        Dim strSQL As String, strSetVales As String = Nothing
        Dim bolReturn As Boolean
        Dim strFieldName As String
        Dim strField As String, strNewValue As String
        For Each strFieldName In hstFieldValue.Keys
            strField = "[" & strFieldName & "]"
            strNewValue = DirectCast(hstFieldValue(strFieldName), String)

            If String.IsNullOrEmpty(strSetVales) Then
                strSetVales = strField & "=" & strNewValue
            Else
                strSetVales &= "," & strField & "=" & strNewValue
            End If
        Next

        strSQL = "UPDATE " & TableRecipient("個人情報") & " SET " & strSetVales
        ' The WHERE clause uses the person number as loaded, so the original row is updated even
        ' if the edit changes the number.
        strSQL &= " WHERE [個人番号]=" & getSqlValue(mData(FC_個人番号)) & ";"

        bolReturn = gobjDB.DbExecute(strSQL, 60)

        If bolReturn = False Then
            ShowErrorMessageDB("個人情報の更新中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If bolReturn Then
            ' The person is queued in the history batch as an UPDATE; the batch is written later
            ' by BatchInsertHistory in updateDB.
            bolReturn = gobjHistory.BatchTargetSavePerson(CLng(mData(FC_個人番号)), HistoryAction.UPDATE)
            If bolReturn = False Then
                ShowErrorMessageDB("個人情報の更新中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If


        Return bolReturn
    End Function

    '対象情報の定額給付額を更新した場合の情報取得
    Private Function updateDB_GetInputInfo(ByRef objSetData() As Object) As Object(,)

        ' The result has the same row count as mInfo and is first filled with copies of its
        ' elements. The per-person arrays inside are the same array objects, so the changes made
        ' below also show through mInfo.
        Dim objInfo(mInfo.GetLength(0) - 1, FI_項目数 - 1) As Object

        For intInfoCnt As Integer = 0 To mInfo.GetLength(0) - 1

            For intTypeCnt As Integer = 0 To mInfo.GetLength(1) - 1
                objInfo(intInfoCnt, intTypeCnt) = mInfo(intInfoCnt, intTypeCnt)
            Next

            If DirectCast(mInfo(intInfoCnt, FI_対象), Boolean) Then
                Dim lngPersonNo As Long = DirectCast(mData(FC_個人番号), Long)

                ' When the edited person is a row's target, the target number is replaced by the
                ' edited person number.
                If DirectCast(mInfo(intInfoCnt, FI_対象者), Long) = lngPersonNo Then
                    objInfo(intInfoCnt, FI_対象者) = DirectCast(objSetData(FC_個人番号), Long)
                    objInfo(intInfoCnt, 4) = DirectCast(objSetData(1), Integer)
                End If

                ' Only the row for the current system mode gets new split values and totals.
                If intInfoCnt = gSystemMode Then
                    Dim lngPersonNos() As Long = CType(mInfo(intInfoCnt, FI_分割_対象者No), Long())
                    Dim intFixdKinds() As Integer = CType(mInfo(intInfoCnt, FI_分割_定額給付額区分コード), Integer())
                    Dim bolIsSeparates() As Boolean = CType(mInfo(intInfoCnt, FI_分割_分割対象), Boolean())
                    Dim bolIsActives() As Boolean = CType(mInfo(intInfoCnt, FI_分割_有効), Boolean())
                    For intInfoPCnt As Integer = 0 To lngPersonNos.Length - 1
                        ' The edited person's entry takes the new kind code, and its split flag is
                        ' true only when the flag text equals "1".
                        If lngPersonNos(intInfoPCnt) = lngPersonNo Then
                            Select Case gSystemMode
                                Case gintFixed
                                    intFixdKinds(intInfoPCnt) = DirectCast(objSetData(FC_定額給付額区分コード), Integer)
                                    bolIsSeparates(intInfoPCnt) = (DirectCast(objSetData(FC_定額給付額分割対象), String) = (1).ToString())
                                Case gintChild
                                    intFixdKinds(intInfoPCnt) = DirectCast(objSetData(FC_子育て給付金区分コード), Integer)
                                    bolIsSeparates(intInfoPCnt) = (DirectCast(objSetData(FC_子育て給付金分割対象), String) = (1).ToString())
                            End Select
                            Exit For
                        End If
                    Next
                    ' The household pay total and target count are recalculated from the updated
                    ' per-person arrays and the row's maximum split count.
                    objInfo(intInfoCnt, FI_世帯_給付額) = GetValuePaySum(DirectCast(mInfo(gSystemMode, FI_分割_最大分割数), Integer), intFixdKinds, bolIsSeparates, bolIsActives)
                    objInfo(intInfoCnt, FI_世帯_対象者数) = GetValueTargetCount(DirectCast(mInfo(gSystemMode, FI_分割_最大分割数), Integer), intFixdKinds, bolIsActives)
                End If
            End If
        Next
        Return objInfo
    End Function


End Class
