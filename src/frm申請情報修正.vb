' Lets an operator correct the recorded dates and the resend number of one application record. The
' record is identified by three public key fields that the caller fills in after construction and
' before showing the form. Form_Load creates a hidden read-only label for every date box and
' number box, then builds one EditDataInfo entry per DataIndex slot. Form_Shown pushes the
' caller's values into those entries, and each entry then decides whether its field is editable or
' shown only as a label. The first change after Shown enables the update button; btnUpdate_Click
' validates, asks before clearing values, and calls updateDB, which writes all editable fields in
' one UPDATE inside a transaction and adds a history record. Throughout, DateTime.MinValue and
' Integer.MinValue mark an absent value and are written as SQL NULL.
Option Explicit On


Public Class frm申請情報修正
    Inherits frm受付系画面ベース

#Region "定数定義"
    ''' <summary>
    ''' Lifecycle of the form: INITIALISE until Form_Shown has loaded the values, SHOWN while
    ''' nothing has changed, EDITED after the first user change. EditControl_Changed ignores events
    ''' while the numeric value is below 1, so INITIALISE must stay 0.
    ''' </summary>
    Private Enum EditFormState As Integer
        INITIALISE = 0
        SHOWN = 1
        EDITED = 2
        UPDATED = 3
    End Enum
    ''' <summary>
    ''' Per-field permission: UPDATE only changes a value that is already stored. UPDATE_DELETE can
    ''' also clear it. ALL can also enter a value where none is stored. IsCanAddNew and IsCanDelete
    ''' read this.
    ''' </summary>
    Private Enum EditState As Integer
        UPDATE = 0
        UPDATE_DELETE = 1
        ALL = 2
    End Enum
    ''' <summary>
    ''' 編集データの格納座標を定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum DataIndex As Integer
        発送日 = 0
        返戻日
        再発送日
        再送付番号
        勧奨通知送付日
        不備通知送付日
        申請書転送日
        勧奨通知転送日
        受付日
        審査日
        審査中設定日
        口座情報入力日
        支給通知書類発送日
        振込予定日
        振込日
        組戻し通知発送日
        辞退日
        返金日
        返金依頼書発送日
        返金受領書発送日
        返金対象登録日
        返金口座登録日
        返金データ作成日
        応援券発送日
    End Enum
#End Region

    ''' <summary>編集データ情報を定義するクラス</summary>
    ''' <remarks></remarks>
    Private Class EditDataInfo

        'プロパティ
        Protected mObjMainControl As Control

        'メンバ変数
        Private mFieldName As String        '編集するフィールド名称
        Private mItemName As String         '編集する情報の項目名称
        ''' <summary>
        ''' Fixed at construction; drives IsCanAddNew and IsCanDelete.
        ''' </summary>
        Private mEditState As EditState     '編集する条件
        ''' <summary>
        ''' Recomputed by every subclass setValueControl call; read-only entries are skipped by
        ''' validation and left out of the UPDATE statement.
        ''' </summary>
        Private mIsReadOnly As Boolean      '更新対象外かどうか

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="intEditState">編集する条件</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, ByVal intEditState As EditState)
            'メンバ変数初期化
            mFieldName = strFieldName
            mItemName = strItemName
            mEditState = intEditState
        End Sub

        ''' <summary>編集するフィールド名称（編集対象のフィールド名称）</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property FieldName() As String
            Get
                Return mFieldName
            End Get
        End Property

        ''' <summary>編集する情報の項目名称</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property ItemName() As String
            Get
                Return mItemName
            End Get
        End Property

        ''' <summary>
        ''' Moves focus to the entry's input after a validation error. It does nothing for read-only
        ''' entries, whose input control is hidden, or when no main control was assigned.
        ''' </summary>
        Public Sub InputControlSelect()
            If Not Me.mIsReadOnly Then
                If Me.mObjMainControl Is Nothing Then Exit Sub
                Me.mObjMainControl.Select()
            End If
        End Sub

        ''' <summary>編集するフィールド（編集対象のフィールド）に対する入力値を取得</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable ReadOnly Property InputValue() As Object
            Get
                ' The base values (Nothing, False, empty string, 0) are only defaults; both
                ' subclasses override every Overridable member of this class.
                Return Nothing
            End Get
        End Property

        ''' <summary>動作モード</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property IsCanAddNew() As Boolean
            Get
                ' Only ALL lets an empty field become editable; the subclasses' setValueControl
                ' uses this to decide the read-only state.
                Return (mEditState = EditState.ALL)
            End Get
        End Property

        ''' <summary>動作モード</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property IsCanDelete() As Boolean
            Get
                ' True for UPDATE_DELETE and ALL. Under plain UPDATE a shown value must stay
                ' filled in, and btnUpdate_Click enforces that.
                If mEditState <> EditState.ALL And mEditState <> EditState.UPDATE_DELETE Then Return False
                Return True
            End Get
        End Property

        ''' <summary>読み込み専用かどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property IsReadOnly() As Boolean
            Get
                Return mIsReadOnly
            End Get
            Set(ByVal Value As Boolean)
                mIsReadOnly = Value
            End Set
        End Property

        ''' <summary>値を削除するかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable ReadOnly Property IsToDelete() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>入力された値があるかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable ReadOnly Property IsValueInput() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>編集するフィールド名称（編集対象のフィールド名称）</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property SqlFieldName() As String
            Get
                ' Maps the logical field name to its SQL column text through gobjDBRelate;
                ' updateDB puts it on the left side of each SET assignment.
                Return gobjDBRelate.GetSqlFieldName(Me.mFieldName)
            End Get
        End Property

        ''' <summary>編集対象のフィールドに対する入力値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable ReadOnly Property SqlInputValue() As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable ReadOnly Property SqlValue() As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Property Value() As Object
            Get
                Return Nothing
            End Get
            Set(ByVal Value As Object)
            End Set
        End Property

        ''' <summary>対応するコントロールのタブインデックスの設定</summary>
        ''' <param name="intTabIndex">割り当てる次のタブインデックス値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Function SetTabIndex(ByVal intTabIndex As Integer) As Integer
            ' Subclasses return the next free tab index so that Form_Load can chain entries one
            ' after another.
            Return 0
        End Function

    End Class

    ''' <summary>日付の一覧を編集するデータをまとめたクラス</summary>
    ''' <remarks></remarks>
    Private Class EditDataInfoDate
        Inherits EditDataInfo

        'メンバ変数
        Private mValue As DateTime                      '編集対象の値
        ''' <summary>
        ''' Date text box. Its Tag holds the read-only Label created in Form_Load, and its Name is
        ''' used to find the calendar button.
        ''' </summary>
        Private mObjInputDay As TextBoxDate             '日数値入力コントロール
        ''' <summary>
        ''' The three time spinners are optional; time handling switches on only when all three are
        ''' supplied.
        ''' </summary>
        Private mObjInputHour As NumericUpDown          '時間（時刻）入力コントロール
        Private mObjInputMinute As NumericUpDown        '時間（分）入力コントロール
        Private mObjInputSecond As NumericUpDown        '時間（秒）入力コントロール

        ''' <summary>
        ''' Labels shown instead of the inputs while the entry is read-only. Each stays Nothing
        ''' unless the matching control's Tag is a Label.
        ''' </summary>
        Private mObjReadOnlyDay As Label                '日数値読込みコントロール
        Private mObjReadOnlyHour As Label               '時間（時刻）読込みコントロール
        Private mObjReadOnlyMinute As Label             '時間（分）読込みコントロール
        Private mObjReadOnlySecond As Label             '時間（秒）読込みコントロール

        ''' <summary>
        ''' Found by name in setCalendarButton; Nothing when no matching sibling button exists.
        ''' </summary>
        Private mObjInputDayButton As ButtonCalendar    'カレンダー操作ボタン

        ''' <summary>
        ''' True only when the hour, minute and second controls were all given. It decides whether
        ''' values keep their time part and which SQL date formatter is used.
        ''' </summary>
        Private mHasTime As Boolean                     '時間を含むか

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputDay">日数値入力コントロール</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputDay As TextBoxDate)
            ' Day-only entry with EditState.UPDATE; all three spinners are passed as Nothing.
            Me.New(strFieldName, strItemName, objInputDay, Nothing, Nothing, Nothing)
        End Sub

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputDay">日数値入力コントロール</param>
        ''' <param name="intEditState">編集する条件</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputDay As TextBoxDate, ByVal intEditState As EditState)
            ' Day-only entry with an explicit edit state.
            Me.New(strFieldName, strItemName, objInputDay, Nothing, Nothing, Nothing, intEditState)
        End Sub

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputDay">日数値入力コントロール</param>
        ''' <param name="objInputHour">時間（時刻）入力コントロール</param>
        ''' <param name="objInputMinute">時間（分）入力コントロール</param>
        ''' <param name="objInputSecond">時間（秒）入力コントロール</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputDay As TextBoxDate, _
                       ByVal objInputHour As NumericUpDown, _
                       ByVal objInputMinute As NumericUpDown, _
                       ByVal objInputSecond As NumericUpDown)
            ' Defaults the edit state to UPDATE.
            Me.New(strFieldName, strItemName, objInputDay, objInputHour, objInputMinute, objInputSecond, EditState.UPDATE)
        End Sub

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputDay">日数値入力コントロール</param>
        ''' <param name="objInputHour">時間（時刻）入力コントロール</param>
        ''' <param name="objInputMinute">時間（分）入力コントロール</param>
        ''' <param name="objInputSecond">時間（秒）入力コントロール</param>
        ''' <param name="intEditState">編集する条件</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputDay As TextBoxDate, _
                       ByVal objInputHour As NumericUpDown, _
                       ByVal objInputMinute As NumericUpDown, _
                       ByVal objInputSecond As NumericUpDown, _
                       ByVal intEditState As EditState)
            'メンバ変数初期化
            MyBase.New(strFieldName, strItemName, intEditState)

            ' The day box also becomes the main control that receives focus on validation errors.
            Me.mObjInputDay = objInputDay
            Me.mObjInputHour = objInputHour
            Me.mObjInputMinute = objInputMinute
            Me.mObjInputSecond = objInputSecond

            Me.mObjMainControl = objInputDay

            ' All three spinners are required. For example, passing only hour and minute leaves
            ' mHasTime False, so both spinners are ignored for values, though SetTabIndex still
            ' orders them.
            Me.mHasTime = ((Not (objInputHour Is Nothing)) And (Not (objInputMinute Is Nothing)) _
                                And (Not (objInputSecond Is Nothing)))

            Me.mObjReadOnlyDay = Nothing
            Me.mObjReadOnlyHour = Nothing
            Me.mObjReadOnlyMinute = Nothing
            Me.mObjReadOnlySecond = Nothing

            ' Picks up the read-only label that Form_Load stored in Tag; any other Tag content is
            ' ignored.
            If Not (Me.mObjInputDay.Tag Is Nothing) Then
                If TypeOf (Me.mObjInputDay.Tag) Is Label Then Me.mObjReadOnlyDay = DirectCast(Me.mObjInputDay.Tag, Label)
            End If
            If Me.mHasTime Then
                If Not (Me.mObjInputHour.Tag Is Nothing) Then
                    If TypeOf (Me.mObjInputHour.Tag) Is Label Then Me.mObjReadOnlyHour = DirectCast(Me.mObjInputHour.Tag, Label)
                End If
                If Not (Me.mObjInputMinute.Tag Is Nothing) Then
                    If TypeOf (Me.mObjInputMinute.Tag) Is Label Then Me.mObjReadOnlyMinute = DirectCast(Me.mObjInputMinute.Tag, Label)
                End If
                If Not (Me.mObjInputSecond.Tag Is Nothing) Then
                    If TypeOf (Me.mObjInputSecond.Tag) Is Label Then Me.mObjReadOnlySecond = DirectCast(Me.mObjInputSecond.Tag, Label)
                End If
            End If

            ' Runs after the day box is stored, because the lookup uses its Name and Parent.
            Me.setCalendarButton(Me.mObjInputDay)

            ' Starts empty. setValueControl then hides the inputs of entries that cannot add a new
            ' value, until Form_Shown assigns the real value.
            Me.Value = DateTime.MinValue
        End Sub

        ''' <summary>カレンダー操作ボタン</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property InputDayButton() As ButtonCalendar
            Get
                Return mObjInputDayButton
            End Get
        End Property

        ''' <summary>編集するフィールド（編集対象のフィールド）に対する入力値を取得</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property InputValue() As Object
            Get
                ' Returns MinValue for a read-only entry, empty text or text that C日付.TryParse
                ' rejects. btnUpdate_Click relies on this MinValue to detect a bad format, and
                ' SqlInputValue turns it into NULL.
                If MyBase.IsReadOnly Then Return DateTime.MinValue
                If Not IsValueInput Then Return DateTime.MinValue

                Dim strText As String = mObjInputDay.Text.Trim
                Dim datValue As DateTime = DateTime.MinValue
                If Not C日付.TryParse(strText, datValue) Then Return DateTime.MinValue

                ' Drops any time that the parsed text may carry, so that only the spinner values
                ' add time.
                datValue = datValue.Date

                If Me.mHasTime Then
                    datValue = datValue.AddHours(Convert.ToDouble(Me.mObjInputHour.Value))
                    datValue = datValue.AddMinutes(Convert.ToDouble(Me.mObjInputMinute.Value))
                    datValue = datValue.AddSeconds(Convert.ToDouble(Me.mObjInputSecond.Value))
                    ' The spinners have no milliseconds, so the stored value's milliseconds are
                    ' carried over and an untouched time stays equal to the stored one. Example:
                    ' stored 10:15:30.250 with spinners at 10, 15 and 30 gives back 10:15:30.250.
                    datValue = datValue.AddMilliseconds(Me.mValue.Millisecond)
                End If

                Return datValue
            End Get
        End Property

        ''' <summary>値を削除するかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property IsToDelete() As Boolean
            Get
                ' A deletion means a value was stored and IsValueInput is now False, that is, the
                ' text box has been emptied. Callers skip read-only entries before asking.
                If mValue = DateTime.MinValue Then Return False
                If IsValueInput Then Return False
                Return True
            End Get
        End Property

        ''' <summary>入力された値があるかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property IsValueInput() As Boolean
            Get
                ' Only checks whether the trimmed text is empty; format errors are caught later
                ' through InputValue.
                If IsReadOnly Then Return False
                Return ((Not String.IsNullOrEmpty(mObjInputDay.Text.Trim)))
            End Get
        End Property

        ''' <summary>編集対象のフィールドに対する入力値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SqlInputValue() As String
            Get
                ' The DirectCast holds because InputValue in this class returns a DateTime on
                ' every path.
                Return getSqlDateValue(DirectCast(Me.InputValue, DateTime))
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SqlValue() As String
            Get
                Return getSqlDateValue(Me.mValue)
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Property Value() As Object
            Get
                Return Me.mValue
            End Get
            Set(ByVal Value As Object)
                Dim datValue As DateTime = DirectCast(Value, DateTime)

                ' Without time controls the time part is dropped, so 14:05 on some day is stored
                ' as midnight of that day, and comparisons and SQL use the date only. The MinValue
                ' empty marker is kept exactly.
                If (datValue <> DateTime.MinValue) And (Not Me.mHasTime) Then
                    Me.mValue = datValue.Date
                Else
                    Me.mValue = datValue
                End If

                ' Refreshing the controls also recomputes IsReadOnly and visibility, so any value
                ' assignment can switch the entry between editable and label-only.
                setValueControl(Me.mValue)
            End Set
        End Property

        ''' <summary>対応するコントロールのタブインデックスの設定</summary>
        ''' <param name="intTabIndex">割り当てる次のタブインデックス値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function SetTabIndex(ByVal intTabIndex As Integer) As Integer
            ' Assigns consecutive indexes to the day box, the calendar button, then each spinner
            ' that is present, and returns the next free index. Example: a day-only entry with a
            ' button, starting at 4, sets 4 and 5 and returns 6.
            Dim intTab As Integer = intTabIndex

            Me.mObjInputDay.TabIndex = intTab
            intTab += 1
            If Not (Me.mObjInputDayButton Is Nothing) Then
                Me.mObjInputDayButton.TabIndex = intTab
                intTab += 1
            End If
            If Not (Me.mObjInputHour Is Nothing) Then
                Me.mObjInputHour.TabIndex = intTab
                intTab += 1
            End If
            If Not (Me.mObjInputMinute Is Nothing) Then
                Me.mObjInputMinute.TabIndex = intTab
                intTab += 1
            End If
            If Not (Me.mObjInputSecond Is Nothing) Then
                Me.mObjInputSecond.TabIndex = intTab
                intTab += 1
            End If

            Return intTab
        End Function

        'プライベートメソッド

        ''' <summary>登録されているSQL用の［日付時刻］値に変換</summary>
        ''' <param name="datValue">変換する値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getSqlDateValue(ByRef datValue As DateTime) As String
            ' MinValue becomes the literal NULL, so clearing a field empties the column. Other
            ' values are formatted by gobjDBRelate, with the time included only when mHasTime is
            ' True.
            If datValue = DateTime.MinValue Then Return "NULL"
            If Me.mHasTime Then
                Return gobjDBRelate.GetSqlDateTimeValue(datValue)
            Else
                Return gobjDBRelate.GetSqlDateValue(datValue)
            End If
        End Function

        ''' <summary>カレンダー操作ボタンの設定</summary>
        ''' <param name="objInput">設定する入力コントロール</param>
        ''' <remarks></remarks>
        Private Sub setCalendarButton(ByRef objInput As TextBoxDate)
            ' Cleared first so that any failed lookup below leaves Nothing.
            Me.mObjInputDayButton = Nothing

            Dim objParrent As Control = objInput.Parent
            If (objParrent Is Nothing) Then Exit Sub

            ' The button name replaces the first three characters of the box name with btn, so
            ' txtDatePost looks for btnDatePost. The search covers direct siblings only
            ' (searchAllChildren False), and the box name needs at least three characters for
            ' Substring.
            Dim objButtons() As Control = objParrent.Controls.Find("btn" + objInput.Name.Substring(3), False)
            If Not (objButtons.Length > 0) Then Exit Sub
            ' Only the first match is used, and it must be a ButtonCalendar.
            If Not (TypeOf (objButtons(0)) Is ButtonCalendar) Then Exit Sub

            Me.mObjInputDayButton = DirectCast(objButtons(0), ButtonCalendar)

            Me.mObjInputDayButton.SetLink(objInput)
        End Sub

        ''' <summary>コントロールへの値の設定</summary>
        ''' <param name="datValue">設定する値</param>
        ''' <remarks></remarks>
        Private Sub setValueControl(ByRef datValue As DateTime)
            ' Resets every input and label first, so an empty value leaves nothing behind from a
            ' previous one.
            Me.mObjInputDay.Text = String.Empty
            If Me.mHasTime Then
                Me.mObjInputHour.Value = Me.mObjInputHour.Minimum
                Me.mObjInputMinute.Value = Me.mObjInputMinute.Minimum
                Me.mObjInputSecond.Value = Me.mObjInputSecond.Minimum
            End If

            If Not (Me.mObjReadOnlyDay Is Nothing) Then Me.mObjReadOnlyDay.Text = String.Empty
            If Not (Me.mObjReadOnlyHour Is Nothing) Then Me.mObjReadOnlyHour.Text = String.Empty
            If Not (Me.mObjReadOnlyMinute Is Nothing) Then Me.mObjReadOnlyMinute.Text = String.Empty
            If Not (Me.mObjReadOnlySecond Is Nothing) Then Me.mObjReadOnlySecond.Text = String.Empty

            If datValue <> DateTime.MinValue Then
                ' Displays the value in Japanese era form through C日付.和暦変換 with the pattern
                ' gy年M月d日 (era, year, month, day).
                Me.mObjInputDay.Text = C日付.和暦変換(datValue, "gy年M月d日")
                If Me.mHasTime Then
                    Me.mObjInputHour.Value = datValue.Hour
                    Me.mObjInputMinute.Value = datValue.Minute
                    Me.mObjInputSecond.Value = datValue.Second
                End If
            End If

            ' Read-only exactly when no value is stored and the state is not ALL. Example: UPDATE
            ' with MinValue is read-only, UPDATE with a date is editable, and ALL is always
            ' editable. Labels are only ever cleared here, which matches the read-only case being
            ' the empty one.
            MyBase.IsReadOnly = ((datValue = DateTime.MinValue) AndAlso (Not MyBase.IsCanAddNew))

            ' The inputs and the calendar button are visible exactly when the read-only labels are
            ' hidden.
            Dim enabled As Boolean = (Not MyBase.IsReadOnly)
            Me.mObjInputDay.Visible = enabled
            Me.mObjInputDayButton.Visible = enabled
            If Me.mHasTime Then
                Me.mObjInputHour.Visible = enabled
                Me.mObjInputMinute.Visible = enabled
                Me.mObjInputSecond.Visible = enabled
            End If

            enabled = MyBase.IsReadOnly
            If Not (Me.mObjReadOnlyDay Is Nothing) Then Me.mObjReadOnlyDay.Visible = enabled
            If Me.mHasTime Then
                If Not (Me.mObjReadOnlyHour Is Nothing) Then Me.mObjReadOnlyHour.Visible = enabled
                If Not (Me.mObjReadOnlyMinute Is Nothing) Then Me.mObjReadOnlyMinute.Visible = enabled
                If Not (Me.mObjReadOnlySecond Is Nothing) Then Me.mObjReadOnlySecond.Visible = enabled
            End If
        End Sub
    End Class

    ''' <summary>数値の編集データをまとめたクラス</summary>
    ''' <remarks></remarks>
    Private Class EditDataInfoInteger
        Inherits EditDataInfo

        'メンバ変数
        Private mValue As Integer                       '編集対象の値
        Private mObjInputNumber As NumericUpDown        '数値入力コントロール
        ''' <summary>
        ''' Read-only label taken from the spinner's Tag.
        ''' </summary>
        Private mObjReadOnlyNumber As Label             '数値読込みコントロール
        ''' <summary>
        ''' When True, SQL values are quoted as text, so 3 is written as '3'.
        ''' </summary>
        Private mIsDbDataChar As Boolean                'DB情報が数値を文字として表現なのか

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputNumber">数値入力コントロール</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputNumber As NumericUpDown)
            ' Defaults to unquoted SQL values.
            Me.New(strFieldName, strItemName, objInputNumber, False)
        End Sub

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputNumber">数値入力コントロール</param>
        ''' <param name="bolIsDbDataChar">DB情報が数値を文字として表現なのか</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputNumber As NumericUpDown, _
                       ByVal bolIsDbDataChar As Boolean)
            ' Defaults the edit state to UPDATE.
            Me.New(strFieldName, strItemName, objInputNumber, bolIsDbDataChar, EditState.UPDATE)
        End Sub

        ''' <summary>初期化コンストラクタ</summary>
        ''' <param name="strFieldName">編集するフィールド名称</param>
        ''' <param name="strItemName">編集する情報の項目名称</param>
        ''' <param name="objInputNumber">数値入力コントロール</param>
        ''' <param name="bolIsDbDataChar">DB情報が数値を文字として表現なのか</param>
        ''' <param name="intEditState">編集する条件</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strFieldName As String, ByVal strItemName As String, _
                       ByVal objInputNumber As NumericUpDown, _
                       ByVal bolIsDbDataChar As Boolean, _
                       ByVal intEditState As EditState)
            'メンバ変数初期化
            MyBase.New(strFieldName, strItemName, intEditState)

            Me.mIsDbDataChar = bolIsDbDataChar
            Me.mObjInputNumber = objInputNumber

            ' The spinner receives focus on validation errors.
            Me.mObjMainControl = objInputNumber

            Me.mObjReadOnlyNumber = Nothing

            If Not (Me.mObjInputNumber.Tag Is Nothing) Then
                If TypeOf (Me.mObjInputNumber.Tag) Is Label Then Me.mObjReadOnlyNumber = DirectCast(Me.mObjInputNumber.Tag, Label)
            End If

            ' Minimum is a Decimal, which CInt in the Value setter converts. Starting at Minimum
            ' instead of Integer.MinValue leaves the entry editable until Form_Shown assigns the
            ' caller's value.
            Me.Value = Me.mObjInputNumber.Minimum
        End Sub

        ''' <summary>編集するフィールド（編集対象のフィールド）に対する入力値を取得</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property InputValue() As Object
            Get
                ' A read-only entry reports Integer.MinValue; an editable one always yields the
                ' spinner's current number.
                If MyBase.IsReadOnly Then Return Integer.MinValue
                If IsValueInput Then Return Convert.ToInt32(Me.mObjInputNumber.Value)
                Return Integer.MinValue
            End Get
        End Property

        ''' <summary>値を削除するかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property IsToDelete() As Boolean
            Get
                ' In the shown flow an entry is read-only only while its value is
                ' Integer.MinValue, and an editable entry always counts as input. So this
                ' evaluates to False here, and the number is not offered for deletion.
                If Me.mValue = Integer.MinValue Then Return False
                If IsValueInput Then Return False
                Return True
            End Get
        End Property

        ''' <summary>入力された値があるかどうか</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property IsValueInput() As Boolean
            Get
                ' A spinner always holds some number, so an editable numeric entry always counts
                ' as input.
                If MyBase.IsReadOnly Then Return False
                Return True
            End Get
        End Property

        ''' <summary>編集対象のフィールドに対する入力値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SqlInputValue() As String
            Get
                ' Reads the spinner directly without a read-only check; updateDB asks for it only
                ' on editable entries.
                Return getSqlValue(Convert.ToInt32(Me.mObjInputNumber.Value))
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値から作成したSQL依存の値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SqlValue() As String
            Get
                Return getSqlValue(Me.mValue)
            End Get
        End Property

        ''' <summary>編集対象のフィールドに登録されている値</summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Property Value() As Object
            Get
                Return Me.mValue
            End Get
            Set(ByVal Value As Object)
                ' CInt accepts both the boxed Integer from Form_Shown and the Decimal minimum from
                ' the constructor.
                Me.mValue = CInt(Value)

                setValueControl(Me.mValue)
            End Set
        End Property

        ''' <summary>対応するコントロールのタブインデックスの設定</summary>
        ''' <param name="intTabIndex">割り当てる次のタブインデックス値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function SetTabIndex(ByVal intTabIndex As Integer) As Integer
            ' Takes one tab slot and returns the next.
            mObjInputNumber.TabIndex = intTabIndex
            Return intTabIndex + 1
        End Function

        'プライベートメソッド

        ''' <summary>登録されているSQL用の数値に変換</summary>
        ''' <param name="intValue">変換する値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getSqlValue(ByRef intValue As Integer) As String
            ' Integer.MinValue is the empty marker and is written as NULL.
            If intValue = Integer.MinValue Then Return "NULL"

            If Me.mIsDbDataChar Then
                Return "'" + intValue.ToString + "'"
            Else
                Return intValue.ToString
            End If
        End Function

        ''' <summary>コントロールへの値の設定</summary>
        ''' <param name="intValue">設定する値</param>
        ''' <remarks></remarks>
        Private Sub setValueControl(ByRef intValue As Integer)
            ' Resets the spinner before assigning. NumericUpDown rejects values outside Minimum
            ' and Maximum, and Form_Load raises nupReprintCount.Maximum beforehand so that large
            ' stored counts fit.
            mObjInputNumber.Value = mObjInputNumber.Minimum
            If Not (Me.mObjReadOnlyNumber Is Nothing) Then Me.mObjReadOnlyNumber.Text = String.Empty
            If intValue <> Integer.MinValue Then mObjInputNumber.Value = intValue

            ' Same rule as for dates: read-only only when empty and the state is not ALL.
            MyBase.IsReadOnly = ((intValue = Integer.MinValue) And (Not MyBase.IsCanAddNew))

            ' The spinner and its label are never visible together.
            Me.mObjInputNumber.Visible = (Not MyBase.IsReadOnly)
            If Not (Me.mObjReadOnlyNumber Is Nothing) Then Me.mObjReadOnlyNumber.Visible = MyBase.IsReadOnly
        End Sub
    End Class

#Region "変数"
    ''' <summary>
    ''' Record key written into the WHERE clause. updateDB refuses to run while any key still holds
    ''' its MinValue marker from clearValues.
    ''' </summary>
    Public 種別コードI As Integer
    Public 国籍区分I As Integer
    Public 世帯コードL As Long
    ''' <summary>
    ''' Read in Form_Load to decide whether the notice-sending date may be cleared.
    ''' </summary>
    Public 進捗状況I As ProgressCode
    ''' <summary>
    ''' Stored values supplied by the caller and loaded into the entries in Form_Shown; MinValue
    ''' means no value.
    ''' </summary>
    Public 発送日D As DateTime
    Public 返戻日D As DateTime
    Public 再発送日D As DateTime
    Public 受付日D As DateTime
    Public 審査日D As DateTime
    ''' <summary>
    ''' Not edited on screen. updateDB reattaches its time of day to the edited 審査日 when it writes
    ''' 審査日時.
    ''' </summary>
    Public 審査日時D As DateTime
    Public 審査中設定日D As DateTime
    Public 口座情報入力日D As DateTime
    Public 支給通知書類発送日D As DateTime
    Public 振込予定日D As DateTime
    Public 振込日D As DateTime
    Public 返金日D As DateTime
    Public 辞退日D As DateTime
    Public 勧奨通知送付日D As DateTime
    Public 不備通知送付日D As DateTime
    Public 申請書転送日D As DateTime
    Public 勧奨通知転送日D As DateTime
    Public 組戻し通知発送日D As DateTime
    Public 返金依頼書発送日D As DateTime
    Public 返金受領書発送日D As DateTime
    Public 返金対象登録日D As DateTime
    Public 返金口座登録日D As DateTime
    Public 返金データ作成日D As DateTime
    Public 応援券発送日D As DateTime

    ''' <summary>
    ''' Resend number for the numeric entry; Integer.MinValue means none.
    ''' </summary>
    Public 再送付番号I As Integer

    Private mFormState As EditFormState
    ''' <summary>
    ''' True when at least one entry was editable after Form_Shown. Without it the update button
    ''' stays disabled and updateDB refuses to run.
    ''' </summary>
    Private mHasEditTarget As Boolean
    ''' <summary>
    ''' Set only after a successful update.
    ''' </summary>
    Private mIsUpdated As Boolean
#End Region '変数

#Region "プロパティ"
    ''' <summary>情報が更新されているかどうか</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsUpdated() As Boolean
        Get
            ' Lets the caller learn, after the form closes, whether a save succeeded. It stays
            ' True even if later edits were left unsaved.
            Return mIsUpdated
        End Get
    End Property
#End Region 'プロパティ

#Region "フィールド"
    ''' <summary>
    ''' One entry per DataIndex member, at that member's value. Form_Shown and updateDB address
    ''' entries through DataIndex, so Form_Load must place each entry at the matching index.
    ''' </summary>
    Private mEditData() As EditDataInfo

#End Region 'フィールド

#Region "Overridesメソッド"

    ''' <summary>初期化通知処理</summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        clearValues()
    End Sub

    ''' <summary>
    ''' Applies the current colour mode's backgrounds to the calendar button of each date entry and
    ''' to the two operation buttons.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim enmColorMode As ColorModeIndex = Me.ColorMode
        Dim editDateInfoDate As EditDataInfoDate

        ' Iterates mEditData, which only exists once Form_Load has built it.
        For i As Integer = 0 To mEditData.Length - 1
            If Not TypeOf (mEditData(i)) Is EditDataInfoDate Then Continue For

            editDateInfoDate = DirectCast(mEditData(i), EditDataInfoDate)
            If editDateInfoDate.InputDayButton Is Nothing Then Continue For

            editDateInfoDate.InputDayButton.BackgroundImage = Me.IMAGE_COMMON_BUTTON_BACK(CType(enmColorMode, Integer))
        Next

        Me.btnUpdate.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(CType(enmColorMode, Integer))
        Me.btnClose.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(CType(enmColorMode, Integer))

    End Sub

#End Region 'Overridesメソッド

#Region "イベント"

    ''' <summary>閉じるボタンクリック処理</summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing passes through Form_FormClosing, which can cancel it when edits are unsaved.
        Me.Close()
    End Sub

    ''' <summary>更新処理通知処理</summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim i As Integer
        Dim strMessage As String
        Dim dtm As DateTime

        ' Required check: an editable field without input is an error unless its state allows
        ' clearing. Numeric entries always count as input, so in practice this catches date
        ' fields.
        For i = 0 To mEditData.Length - 1
            If mEditData(i).IsReadOnly Then Continue For
            If mEditData(i).IsValueInput Then Continue For
            If mEditData(i).IsCanDelete Then Continue For

            Me.ShowErrorMessageInput(mEditData(i).ItemName + "を入力してください。")

            mEditData(i).InputControlSelect()

            Exit Sub
        Next

        ' Format check: a non-empty date text that InputValue cannot parse comes back as MinValue
        ' and stops the update.
        For i = 0 To mEditData.Length - 1
            If mEditData(i).IsReadOnly Then Continue For
            If mEditData(i).IsValueInput Then
                If TypeOf (mEditData(i)) Is EditDataInfoDate Then
                    dtm = DirectCast(mEditData(i).InputValue, DateTime)
                    If dtm = DateTime.MinValue Then
                        Me.ShowErrorMessageInput("日付として使用できない形式の" + mEditData(i).ItemName + "が入力されています。")
                        mEditData(i).InputControlSelect()
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' Deletion check: one confirmation covers every field being cleared, and Exit For after
        ' Yes avoids asking again. No, which is the default button, aborts and focuses the first
        ' such field.
        For i = 0 To mEditData.Length - 1
            If mEditData(i).IsReadOnly Then Continue For
            If Not (mEditData(i).IsCanDelete) Then Continue For
            If mEditData(i).IsToDelete Then
                strMessage = "設定されていた値が削除される項目があります。" + vbNewLine _
                            + "更新を行いますか？"
                If (MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes) Then
                    mEditData(i).InputControlSelect()
                    Exit Sub
                End If
                Exit For
            End If
        Next

        ' The entries keep the user's input if the write fails, so the user can try again.
        If Not (updateDB()) Then Exit Sub

        ' Write-back: each edited input becomes the stored value, which re-runs setValueControl. A
        ' field just cleared whose state is not ALL turns read-only. Change events raised here
        ' arrive while the state is EDITED and are ignored.
        For i = 0 To mEditData.Length - 1
            If mEditData(i).IsReadOnly Then Continue For

            mEditData(i).Value = mEditData(i).InputValue
        Next

        ' Back to SHOWN, so closing no longer warns and the next change re-enables the update
        ' button.
        mFormState = EditFormState.SHOWN
        mIsUpdated = True

        btnUpdate.Enabled = False

    End Sub

    ''' <summary>
    ''' Hooked in Form_Load to every date box and spinner on the panel. Events during INITIALISE,
    ''' including those from loading values, are ignored, and only the first change after SHOWN
    ''' acts. The update button is enabled only when some field is editable.
    ''' </summary>
    Private Sub EditControl_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(mFormState, Integer) < 1 Then Exit Sub

        If mFormState = EditFormState.SHOWN Then
            If Me.mHasEditTarget Then
                btnUpdate.Enabled = True
            End If
            mFormState = EditFormState.EDITED
        End If
    End Sub

    ''' <summary>フォームクロージング通知処理</summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the EDITED state prompts. Answering No, the default, cancels the close.
        If (mFormState = EditFormState.EDITED) Then
            If (MessageBox.Show("編集後、保存されていない情報があります。" + vbNewLine _
                                + "変更を破棄しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes) Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>フォームロード通知処理</summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks>データバインディングの設定を行う</remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim enmEditState As EditState
        Dim i As Integer
        Dim objControl As Control
        Dim objLabel As Label
        Dim intTabIndex As Integer

        ' Resets the lifecycle flags; change events raised by the set-up below are ignored while
        ' the state is INITIALISE.
        mFormState = EditFormState.INITIALISE
        mHasEditTarget = False
        mIsUpdated = False

        '編集用コントロールに値を設定
        ClearControlOnContainer(pnlEditDate)

        ' The loop bound is fixed when the loop starts, so labels added inside it are not visited.
        ' Each date box or spinner gets a hidden twin Label named lbl plus its name after the
        ' first three characters (txtDatePost gives lblDatePost), stored in Tag for the entry
        ' classes.
        For i = 0 To Me.pnlEditDate.Controls.Count - 1
            objControl = Me.pnlEditDate.Controls(i)
            If (TypeOf (objControl) Is TextBoxDate) Or (TypeOf (objControl) Is NumericUpDown) Then
                objLabel = New Label
                objLabel.Name = "lbl" + objControl.Name.Substring(3)
                CopyControlProperty(objControl, objLabel)

                Me.pnlEditDate.Controls.Add(objLabel)
                objLabel.Visible = False

                objControl.Tag = objLabel

                ' A date box is hooked through TextBox.TextChanged only if TextBoxDate derives
                ' from TextBox; spinners are hooked through ValueChanged.
                If TypeOf (objControl) Is TextBox Then
                    AddHandler DirectCast(objControl, TextBox).TextChanged, AddressOf EditControl_Changed
                ElseIf TypeOf (objControl) Is NumericUpDown Then
                    AddHandler DirectCast(objControl, NumericUpDown).ValueChanged, AddressOf EditControl_Changed
                End If
            End If
        Next

        ' Raised before the numeric entry is created, so a stored resend count up to this bound
        ' can be assigned to the spinner.
        nupReprintCount.Maximum = New Decimal(2147483646L)

        ' Sized from the number of DataIndex names: 24 slots, indices 0 to 23.
        ReDim mEditData(System.Enum.GetNames(GetType(DataIndex)).Length - 1)

        enmEditState = EditState.UPDATE

        '進捗状況が７未満（同意済以降）
        If (CInt(進捗状況I) < 7) Then
            ' Only the notice-sending date at index 12 uses this state. While progress is below 7
            ' that date may also be cleared; otherwise it is UPDATE.
            enmEditState = EditState.UPDATE_DELETE
        End If

        'メンバ変数の初期化
        mEditData(0) = New EditDataInfoDate("発送日", lblH_DatePost.Text, txtDatePost)
        ' Indices are literal numbers, not DataIndex members, and each must equal the DataIndex
        ' value of the same field. Assignment order does not matter, and all 24 slots are filled.
        mEditData(1) = New EditDataInfoDate("返戻日", lblH_DateReturn.Text, txtDateReturn)
        mEditData(2) = New EditDataInfoDate("再発送日", lblH_DatePostAgain.Text, txtDatePostAgain)
        mEditData(8) = New EditDataInfoDate("受付日", lblH_DateAccept.Text, txtDateAccept)
        mEditData(9) = New EditDataInfoDate("審査日", lblH_DateExamine.Text, txtDateExamine)
        mEditData(10) = New EditDataInfoDate("審査中設定日", lblH_DateOngoing.Text, txtDateOngoing)
        mEditData(11) = New EditDataInfoDate("口座情報登録日", lblH_DateRegBankInfo.Text, txtDateRegBankInfo)
        mEditData(12) = New EditDataInfoDate("支給通知書発送日", lblH_DatePostNotice.Text, txtDatePostNotice, enmEditState)
        mEditData(13) = New EditDataInfoDate("振込み予定日", lblH_DatePaySchedule.Text, txtDatePaySchedule)
        mEditData(14) = New EditDataInfoDate("振込み日", lblH_DatePay.Text, txtDatePay)
        mEditData(17) = New EditDataInfoDate("返金日", lblH_DateRepayment.Text, txtDateRepayment)
        mEditData(16) = New EditDataInfoDate("辞退日", lblH_DateDecline.Text, txtDateDecline)
        '10月24追加
        mEditData(4) = New EditDataInfoDate("勧奨通知送付日", lblH_DateUrgePost.Text, txtDateUrgePost, EditState.ALL)
        mEditData(5) = New EditDataInfoDate("不備通知送付日", lblH_DateImperfectionPost.Text, txtDateImperfectionPost)
        mEditData(6) = New EditDataInfoDate("申請書転送日", lblH_DateApplicationSendOn.Text, txtDateApplicationSendOn, EditState.ALL)
        mEditData(7) = New EditDataInfoDate("勧奨通知転送日", lblH_DateUrgeSendOn.Text, txtDateUrgeSendOn, EditState.ALL)
        mEditData(15) = New EditDataInfoDate("組戻し通知発送日", lblH_DateAgainPost.Text, txtDateAgainPost)
        mEditData(18) = New EditDataInfoDate("返金依頼書発送日", lblH_DateRequestRepaymentPost.Text, txtDateRequestRepaymentPost)
        mEditData(19) = New EditDataInfoDate("返金受領書発送日", lblH_DateReceiveRepaymentPost.Text, txtDateReceiveRepaymentPost)
        ' The True flag makes the resend number's SQL value quoted; its state is UPDATE.
        mEditData(3) = New EditDataInfoInteger("再送付番号", lblH_ReprintCount.Text, nupReprintCount, True)
        mEditData(20) = New EditDataInfoDate("返金対象登録日", lblH_DateRepaymentTarget.Text, txtDateRepaymentTarget)
        mEditData(21) = New EditDataInfoDate("返金口座登録日", lblH_DateRegRepaymentBankInfo.Text, txtDateRegRepaymentBankInfo)
        mEditData(22) = New EditDataInfoDate("返金データ作成日", lblH_DateCreateRepaymentData.Text, txtDateCreateRepaymentData)
        mEditData(23) = New EditDataInfoDate("応援券発送日", lblH_DatePostSupportTicket.Text, txtDatePostSupportTicket, EditState.ALL)

        ' Chains tab indexes in DataIndex order, not in creation order; a date entry with a
        ' calendar button takes two slots.
        intTabIndex = 0
        For i = 0 To mEditData.Length - 1
            intTabIndex = mEditData(i).SetTabIndex(intTabIndex)
        Next

        ' Stays disabled until the first change after Form_Shown.
        btnUpdate.Enabled = False

    End Sub

    ''' <summary>
    ''' Loads the caller's values after the form is visible, while the state is still INITIALISE so
    ''' the resulting change events are ignored. Each assignment also fixes that entry's read-only
    ''' state.
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim i As Integer

        mEditData(DataIndex.発送日).Value = 発送日D
        mEditData(DataIndex.返戻日).Value = 返戻日D
        mEditData(DataIndex.再発送日).Value = 再発送日D
        mEditData(DataIndex.受付日).Value = 受付日D
        mEditData(DataIndex.審査日).Value = 審査日D
        mEditData(DataIndex.審査中設定日).Value = 審査中設定日D
        mEditData(DataIndex.口座情報入力日).Value = 口座情報入力日D
        mEditData(DataIndex.支給通知書類発送日).Value = 支給通知書類発送日D
        mEditData(DataIndex.振込予定日).Value = 振込予定日D
        mEditData(DataIndex.振込日).Value = 振込日D
        mEditData(DataIndex.返金日).Value = 返金日D
        mEditData(DataIndex.辞退日).Value = 辞退日D
        mEditData(DataIndex.勧奨通知送付日).Value = 勧奨通知送付日D
        mEditData(DataIndex.不備通知送付日).Value = 不備通知送付日D
        mEditData(DataIndex.申請書転送日).Value = 申請書転送日D
        mEditData(DataIndex.勧奨通知転送日).Value = 勧奨通知転送日D
        mEditData(DataIndex.組戻し通知発送日).Value = 組戻し通知発送日D
        mEditData(DataIndex.返金依頼書発送日).Value = 返金依頼書発送日D
        mEditData(DataIndex.返金受領書発送日).Value = 返金受領書発送日D
        ' Integer.MinValue here makes the numeric entry read-only, since its state is UPDATE.
        mEditData(DataIndex.再送付番号).Value = 再送付番号I
        mEditData(DataIndex.返金対象登録日).Value = 返金対象登録日D
        mEditData(DataIndex.返金口座登録日).Value = 返金口座登録日D
        mEditData(DataIndex.返金データ作成日).Value = 返金データ作成日D
        mEditData(DataIndex.応援券発送日).Value = 応援券発送日D

        ' Any editable entry makes the form updatable; otherwise the update button is not enabled.
        mHasEditTarget = False
        For i = 0 To mEditData.Length - 1
            If Not (mEditData(i).IsReadOnly) Then
                Me.mHasEditTarget = True
                Exit For
            End If
        Next

        ' From here on, user changes are tracked.
        mFormState = EditFormState.SHOWN
    End Sub

    ''' <summary>
    ''' Sets every caller-supplied field to its MinValue empty marker; 審査日時D and 進捗状況I are not reset
    ''' here.
    ''' </summary>
    Private Sub clearValues()
        種別コードI = Integer.MinValue
        国籍区分I = Integer.MinValue
        世帯コードL = Long.MinValue
        発送日D = Date.MinValue
        返戻日D = Date.MinValue
        再発送日D = Date.MinValue
        受付日D = Date.MinValue
        審査日D = Date.MinValue
        審査中設定日D = Date.MinValue
        口座情報入力日D = Date.MinValue
        支給通知書類発送日D = Date.MinValue
        振込予定日D = Date.MinValue
        振込日D = Date.MinValue
        返金日D = Date.MinValue
        辞退日D = Date.MinValue
        勧奨通知送付日D = Date.MinValue
        不備通知送付日D = Date.MinValue
        申請書転送日D = Date.MinValue
        勧奨通知転送日D = Date.MinValue
        組戻し通知発送日D = Date.MinValue
        返金依頼書発送日D = Date.MinValue
        返金受領書発送日D = Date.MinValue
        再送付番号I = Integer.MinValue
        返金対象登録日D = Date.MinValue
        返金口座登録日D = Date.MinValue
        返金データ作成日D = Date.MinValue
        応援券発送日D = Date.MinValue

    End Sub
#End Region 'イベント

#Region "プライベートメソッド"
    ''' <summary>
    ''' Writes every editable entry in one UPDATE inside a transaction and adds a history record.
    ''' Returns True only when begin, execute, history and commit all succeed; any failure leads to
    ''' rollback. Messages are shown here, so callers only test the result.
    ''' </summary>
    Private Function updateDB() As Boolean
        Dim sbSql As String
        Dim i As Integer

        If Not (Me.mHasEditTarget) Then
            Me.ShowErrorMessageInput("更新対象の情報がありません。")
            Return False
        End If

        ' A key still at MinValue means the caller never set it, so no row could be addressed.
        If (種別コードI = Integer.MinValue) Or (国籍区分I = Integer.MinValue) Or (世帯コードL = Long.MinValue) Then
            Me.ShowErrorMessageInput("更新用のキー情報が指定されていません。")
            Return False
        End If

        ' Disables the form with a wait cursor; every path after this point re-enables it at the
        ' end.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim bolIsSuccess As Boolean
        Dim datWk As DateTime

        ' bolIsSuccess carries the outcome through each stage. A failed stage skips the later ones
        ' and falls through to rollback.
        bolIsSuccess = gobjDB.DbBeginTrans()

        If Not (bolIsSuccess) Then
            Me.ShowErrorMessageDB("更新準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If bolIsSuccess Then
            sbSql = String.Empty

            ' Builds a comma-separated SET list from editable entries only. For example, two
            ' editable dates, one of them cleared, give column=value,column=NULL; read-only
            ' entries keep their database values.
            For i = 0 To mEditData.Length - 1
                If Not (mEditData(i).IsReadOnly) Then
                    If (Not String.IsNullOrEmpty(sbSql)) Then
                        sbSql += ","
                    End If
                    sbSql += (mEditData(i).SqlFieldName + "=" + mEditData(i).SqlInputValue)
                End If
            Next

            ' When 審査日 is editable and a 審査日時 was supplied, 審査日時 is rewritten as the new 審査日 input
            ' plus the time of day of the original 審査日時D, milliseconds included. An original time
            ' of 09:30:15.500 therefore lands on the new date at 09:30:15.500.
            If (Not (mEditData(DataIndex.審査日).IsReadOnly)) And (Not (審査日時D = Date.MinValue)) Then
                datWk = DirectCast(mEditData(DataIndex.審査日).InputValue, DateTime)
                datWk = datWk.AddHours(審査日時D.Hour)
                datWk = datWk.AddMinutes(審査日時D.Minute)
                datWk = datWk.AddSeconds(審査日時D.Second)
                datWk = datWk.AddMilliseconds(審査日時D.Millisecond)
                If (Not String.IsNullOrEmpty(sbSql)) Then
                    sbSql += ","
                End If
                sbSql += (gobjDBRelate.GetSqlFieldName("審査日時") + "=" + gobjDBRelate.GetSqlDateTimeValue(datWk))
            End If

            ' TableAccept supplies the table name. The three numeric keys are appended with
            ' ToString to select the row.
            sbSql = "UPDATE " + Me.TableAccept("定額給付情報") + " SET " + sbSql

            sbSql = sbSql + " WHERE [種別コード]=" + 種別コードI.ToString
            sbSql = sbSql + " AND [国籍区分]=" + 国籍区分I.ToString
            sbSql = sbSql + " AND [世帯コード]=" + 世帯コードL.ToString

            sbSql = sbSql + ";"

            bolIsSuccess = gobjDB.DbExecute(sbSql, 60)

            If Not (bolIsSuccess) Then
                Me.ShowErrorMessageDB("更新中にエラーが発生しました。", gobjDB.エラー内容)
            End If

            If bolIsSuccess Then
                ' A failed history insert also leads to rollback of the UPDATE.
                bolIsSuccess = gobjHistory.InsertHistoryProvision(種別コードI, 世帯コードL, HistoryAction.UPDATE)
                If Not (bolIsSuccess) Then
                    Me.ShowErrorMessageDB("更新中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
        End If

        If bolIsSuccess Then
            ' Commit is attempted only when every earlier stage succeeded.
            bolIsSuccess = gobjDB.DbCommitTrans
            If Not (bolIsSuccess) Then
                Me.ShowErrorMessageDB("更新処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If Not (bolIsSuccess) Then
            ' Reached after any failed stage, including a failed begin or commit.
            gobjDB.DbRollbackTrans()
        End If

        ' Lets queued messages be handled while the form is still disabled, so clicks made during
        ' the update do not reach the re-enabled controls.
        Application.DoEvents()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        ' The success message appears only after the form is re-enabled and the cursor restored.
        If bolIsSuccess Then
            Me.ShowInformationMessage("申請情報を修正しました。", Me.Text)
        End If

        Return bolIsSuccess
    End Function

#End Region 'プライベートメソッド
End Class
