' Base form that supplies two services to the roster edit screens. The first is a set of existence
' checks that query the benefit and person tables for a barcode or household code, each returning
' 0, 1 or 255. The second is a read-only display mode: each input control is paired with a
' substitute Label or ListBox that is created once, stored in the control's Tag and reused on
' later calls. SaveControlBackColor snapshots every control's background colour by name, so that
' SetReadOnlyForTextBox can restore it when editing is turned back on. SetReadOnlyOnContainer
' dispatches each child of a container to the matching handler.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frm名簿データ個別更新ベース
    Inherits frm受付系画面ベース

#Region " 定数 "

    '印刷対象者配列用 ※列=フィールド項目
    Protected Enum IdxPickOutPerson
        個人番号 = 0              '選択した個人の個人番号コード
        国籍区分 = 1           '選択した個人の国籍区分
        ''' <summary>
        ''' Length is 2 because the indexed members are 0 and 1.
        ''' </summary>
        Length = 2                  '要素数(0始まり)
    End Enum

#End Region

#Region " 変数 "
    ''' <summary>
    ''' Colours are keyed by control Name, so two controls with the same name in different
    ''' containers share one entry, and the last one saved wins.
    ''' </summary>
    Private BACK_COLOR_NORMAL As Hashtable = Nothing
#End Region
    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' The snapshot is released when the form closes, and the base class is still notified
        ' afterwards.
        If BACK_COLOR_NORMAL IsNot Nothing Then
            BACK_COLOR_NORMAL.Clear()
            BACK_COLOR_NORMAL = Nothing
        End If

        MyBase.OnFormClosed(e)

    End Sub

#Region "バーコードの存在確認"
    '---------------------------------------------------------------------------
    ' 機能      : バーコードから定額給付情報が存在しないことが確認できる
    '
    ' 返り値    : Byte - 0:存在しない/1:存在する/255:データベースエラー

    ' 引数      : ByRef strBarcode As String - [I/ ]:バーコード

    '
    ' 機能説明  : 
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Function GetBarcodeNotDuplicate(ByRef strBarcode As String) As Byte

        ' rec is filled by RsSelect, and the result starts at 0 (not found).
        Dim rec As Recordset
        GetBarcodeNotDuplicate = 0

        'バーコードは数値のみ受け付ける
        Dim lngBarcode As Long
        ' A non-numeric barcode such as "12A" or an empty string returns 255 without querying.
        ' Leading zeros are accepted: "000123" parses to 123.
        If Long.TryParse(strBarcode, lngBarcode) = False Then
            Me.ShowErrorMessageDB("給付情報のバーコードの確認中にエラーが発生しました。", "バーコードが数値ではありません。")
            Return 255
        End If

        Dim strSQL As String

        strSQL = "SELECT TOP 1 * FROM " & Me.TableAccept("定額給付情報")
        ' Only rows of the current gSystemMode are searched.
        strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
        ' Both sides are compared as numbers, so a stored "000123" matches input "123".
        strSQL = strSQL & " AND CAST([バーコード] AS bigint)=" & lngBarcode.ToString
        strSQL = strSQL & ";"

        rec = Nothing
        ' On a query failure, the result becomes 255 and the recordset is not read.
        If gobjDB.RsSelect(strSQL, rec, 60) = False Then
            Me.ShowErrorMessageDB("給付情報のバーコードの確認中にエラーが発生しました。", gobjDB.エラー内容)
            GetBarcodeNotDuplicate = 255
        End If
        If GetBarcodeNotDuplicate <> 255 Then
            Try
                ' Any row makes the result 1. EOF on the first read means no row matched.
                If rec.EOF = False Then
                    GetBarcodeNotDuplicate = 1
                End If
            Catch ex As Exception
                Me.ShowErrorMessageDB("給付情報のバーコードの確認中にエラーが発生しました。", ex.Message)
                GetBarcodeNotDuplicate = 255
            Finally
                ' The recordset is closed whether the read succeeded or threw.
                rec.Close()
            End Try
        End If
        rec = Nothing


    End Function
#End Region

#Region "世帯コードの存在確認"
    '---------------------------------------------------------------------------
    ' 機能      : 世帯コードから定額給付情報/個人情報が存在しないことが確認できる
    '
    ' 返り値    : Byte - 0:存在しない/1:存在する/255:データベースエラー

    ' 引数      : ByRef intFamilyCode As Long - [I/ ]:世帯コード
    '             ByRef intSystemMode As Integer = int.MinValue - [I/ ]:種別コード
    '
    ' 機能説明  : 
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Function GetFamilyCodeNotDuplicate(ByRef intFamilyCode As Long) As Byte

        ' Passing Integer.MinValue means no type is excluded, so rows of every type are counted.
        Return GetFamilyCodeNotDuplicate(intFamilyCode, Integer.MinValue)

    End Function
    ''' <summary>
    ''' Returns 1 when the household code is found in the benefit table (other than the excluded
    ''' type) or in the person table. Returns 255 on a DB error and 0 otherwise.
    ''' </summary>
    Protected Function GetFamilyCodeNotDuplicate(ByRef intFamilyCode As Long, ByRef intSystemMode As Integer) As Byte

        '定額給付情報の検査
        Dim rec As Recordset
        GetFamilyCodeNotDuplicate = 0

        Dim strSQL As String

        strSQL = "SELECT TOP 1 * FROM " & Me.TableAccept("定額給付情報")
        strSQL = strSQL & " WHERE [世帯コード]=" & intFamilyCode.ToString
        ' With a type given, that type's own rows are ignored. For example, household 100 existing
        ' only under type 1, checked with type 1, is not found in the benefit table.
        If intSystemMode <> Integer.MinValue Then
            strSQL = strSQL & " AND([種別コード]!=" & intSystemMode.ToString & ")"
        End If

        strSQL = strSQL & ";"

        rec = Nothing
        ' A failed SELECT gives 255 and skips the person-table check, because that check runs only
        ' while the result is still 0.
        If gobjDB.RsSelect(strSQL, rec, 60) = False Then
            Me.ShowErrorMessageDB("給付情報の世帯コードの確認中にエラーが発生しました。", gobjDB.エラー内容)
            GetFamilyCodeNotDuplicate = 255
        Else
            Try
                ' Finding any row in the benefit table gives 1, and the second query is then
                ' skipped.
                If rec.EOF = False Then
                    GetFamilyCodeNotDuplicate = 1
                End If
            Catch ex As Exception
                Me.ShowErrorMessageDB("給付情報の世帯コードの確認中にエラーが発生しました。", ex.Message)
                GetFamilyCodeNotDuplicate = 255
            Finally
                rec.Close()
            End Try
        End If
        rec = Nothing

        '個人基本情報の検査
        If GetFamilyCodeNotDuplicate = 0 Then
            strSQL = "SELECT TOP 1 * FROM " & Me.TableRecipient("個人情報")
            strSQL = strSQL & " WHERE [世帯コード]=" & intFamilyCode.ToString
            strSQL = strSQL & ";"

            ' rec is reused, having been closed and cleared after the first query.
            If gobjDB.RsSelect(strSQL, rec, 60) = False Then
                Me.ShowErrorMessageDB("個人情報の世帯コードの確認中にエラーが発生しました。", gobjDB.エラー内容)
                GetFamilyCodeNotDuplicate = 255
            Else
                Try
                    ' Any person row with this household code makes the result 1.
                    If rec.EOF = False Then
                        GetFamilyCodeNotDuplicate = 1
                    End If

                Catch ex As Exception
                    Me.ShowErrorMessageDB("個人情報の世帯コードの確認中にエラーが発生しました。", ex.Message)
                    GetFamilyCodeNotDuplicate = 255
                Finally
                    ' Closed in Finally so that an exception while reading EOF still releases the
                    ' recordset.
                    rec.Close()
                End Try
            End If
            rec = Nothing
        End If


    End Function


#End Region

#Region "オブジェクトのコントロールカラーの設定"

    ''' <summary>
    ''' Each call replaces the whole snapshot with a new Hashtable, so colours changed before a call
    ''' become the new baseline.
    ''' </summary>
    Protected Sub SaveControlBackColor()
        BACK_COLOR_NORMAL = New Hashtable
        ' Only the form's direct children are walked here; the private overload handles nested
        ' controls.
        For Each ctl As Control In Me.Controls
            Me.SaveControlBackColor(ctl)
        Next ctl
    End Sub
    ''' <summary>
    ''' Records this control's current BackColor under its Name, then recurses into its children, so
    ''' controls at any depth are captured.
    ''' </summary>
    Private Sub SaveControlBackColor(ByVal ctlTarget As Control)

        If ctlTarget IsNot Nothing Then
            'フォームに登録
            Me.BACK_COLOR_NORMAL(ctlTarget.Name) = ctlTarget.BackColor

            'このコントロールの子コントロールに再帰する
            For Each ctl As Control In ctlTarget.Controls
                ' The recursion depth follows the nesting of containers such as panels and group
                ' boxes.
                Me.SaveControlBackColor(ctl)
            Next ctl
        End If

    End Sub


    '---------------------------------------------------------------------------
    ' 機能      : カレンダーボタンをReadOnly画面用ラベルに置き換える
    '
    ' 返り値    : Void
    ' 引数      : ByVal pButton As ButtonCalendar       - [I/ ]:変換元のボタン
    '           : ByRef bolReadOnly As Boolean          - [I/ ]:ReadOnly状態
    '
    ' 機能説明  : "btnC_"を"lblH_"に変換
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForCalendarButton(ByVal pButton As ButtonCalendar, ByRef bolReadOnly As Boolean)
        '相手ラベルの用意
        Dim lbl As Label = Nothing
        ' A new label is needed when Tag is empty or holds something other than a Label.
        ' Otherwise, the label made on an earlier call is reused.
        If pButton.Tag Is Nothing Then
            lbl = New Label
        ElseIf pButton.Tag.GetType IsNot GetType(Label) Then
            lbl = New Label
        End If

        'ラベルを生成する場合
        If lbl IsNot Nothing Then
            With pButton
                ' The label built here, with the properties set below, is the one added to the
                ' form and stored in Tag.
                lbl = New Label()
                ' Drops the first five characters of the button name, so "btnC_ModifyDate" becomes
                ' "lblH_ModifyDate". The name must be at least five characters long.
                lbl.Name = "lblH" & "_"c & .Name.Substring(5)
                lbl.ForeColor = Me.ForeColor
                lbl.BackColor = Color.Transparent
                lbl.BorderStyle = BorderStyle.None
                lbl.Font = .Font
                lbl.AutoSize = False
                lbl.Text = .Text.Trim()
                ' Only the modify-date button's text is left-aligned; every other calendar label
                ' is right-aligned.
                If .Name.Equals("btnC_ModifyDate") Then
                    lbl.TextAlign = ContentAlignment.MiddleLeft
                Else
                    lbl.TextAlign = ContentAlignment.MiddleRight
                End If
                lbl.Location = .Location
                lbl.Size = .Size
                ' The label is added to the button's parent at the same location and size, so it
                ' occupies the button's place.
                pButton.Parent.Controls.Add(lbl)

                '相方への登録
                pButton.Tag = lbl
            End With
        Else
            ' Reuses the paired label, so repeated toggling never adds extra controls.
            lbl = CType(pButton.Tag, Label)
        End If

        'ReadOnly設定
        lbl.Visible = bolReadOnly
        ' Exactly one of the pair is visible: the label in read-only mode, the button otherwise.
        pButton.Visible = Not bolReadOnly

    End Sub
    '---------------------------------------------------------------------------
    ' 機能      : チェックボックスコントロールをReadOnly画面用ラベルに置き換える
    '
    ' 返り値    : Void
    ' 引数      : ByVal pCheckBox As CheckBox       - [I/ ]:変換元のチェックボックス
    '           : ByRef bolReadOnly As Boolean      - [I/ ]:ReadOnly状態
    '
    ' 機能説明  : "chk_"を"lblH_"に変換
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForCheckBox(ByVal pCheckBox As CheckBox, ByRef bolReadOnly As Boolean)
        '相手ラベルの用意
        Dim lbl As Label = Nothing
        ' A label is created when Tag is empty or not a Label; otherwise the stored one is reused.
        If pCheckBox.Tag Is Nothing Then
            lbl = New Label
        ElseIf pCheckBox.Tag.GetType IsNot GetType(Label) Then
            lbl = New Label
        End If

        'ラベルを生成する場合
        If lbl IsNot Nothing Then
            With pCheckBox
                'ラベルの生成
                lbl = New Label()
                ' The first three characters of the check box name are dropped, and the rest is
                ' prefixed with "lblH_".
                lbl.Name = "lblH" & "_"c & .Name.Substring(3)
                lbl.ForeColor = Me.ForeColor
                lbl.BorderStyle = BorderStyle.None
                lbl.Font = .Font
                lbl.TextAlign = .TextAlign
                lbl.AutoSize = False
                lbl.Location = .Location
                lbl.Size = .Size
                'チェックマーク分のオフセットを計算する
                Dim intOffset As Integer = CInt(.Font.Size * 1.25)
                ' The label is shifted or shrunk on the side where the check mark is drawn. For
                ' MiddleLeft at 9pt, it moves right by 11 and narrows by 11. Top alignments move
                ' it down, while right and bottom alignments only shrink it.
                Select Case .CheckAlign
                    Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter
                        lbl.Left += intOffset
                        lbl.Width -= intOffset
                    Case ContentAlignment.MiddleRight
                        lbl.Width -= intOffset
                    Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                        lbl.Top += intOffset
                        lbl.Height -= intOffset
                    Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                        lbl.Height -= intOffset
                End Select
                ' The label is added to the same parent as the check box, overlapping it.
                pCheckBox.Parent.Controls.Add(lbl)

                '相方への登録
                pCheckBox.Tag = lbl
            End With
        Else
            lbl = CType(pCheckBox.Tag, Label)
        End If

        'ReadOnly設定
        If bolReadOnly Then
            ' In read-only mode, the label takes the parent's background and is brought to the
            ' front, so it covers the disabled check box. The check box stays visible underneath.
            lbl.BackColor = pCheckBox.Parent.BackColor
            ' The text is copied on every call, so changes to the check box text since creation
            ' are picked up.
            lbl.Text = pCheckBox.Text
            lbl.BringToFront()
            lbl.Visible = True
            pCheckBox.Enabled = False
        Else
            ' Re-enables the check box and hides the label; the label stays in the parent for
            ' reuse.
            pCheckBox.Enabled = True
            lbl.Visible = False
        End If

    End Sub
    '---------------------------------------------------------------------------
    ' 機能      : リストボックスコントロールをReadOnly画面用ラベルに置き換える
    '
    ' 返り値    : Void
    ' 引数      : ByVal pCheckedListBox As CheckedListBox       - [I/ ]:変換元のチェックボックス
    '           : ByRef bolReadOnly As Boolean                  - [I/ ]:ReadOnly状態
    '
    ' 機能説明  : "lst_"を"lblH_"に変換
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForCheckedListBox(ByVal pCheckedListBox As CheckedListBox, ByRef bolReadOnly As Boolean)
        '相手ラベルの用意
        Dim lst As ListBox = Nothing
        If pCheckedListBox.Tag Is Nothing Then
            ' The substitute here is a ListBox, because a read-only list of the checked entries is
            ' shown.
            lst = New ListBox
        ElseIf pCheckedListBox.Tag.GetType IsNot GetType(ListBox) Then
            lst = New ListBox
        End If

        'ラベルを生成する場合
        If lst IsNot Nothing Then
            With pCheckedListBox
                ' The name is "lst" plus everything after the first three characters of the
                ' original name.
                lst.Name = "lst" & .Name.Substring(3)
                lst.ForeColor = Me.ForeColor
                lst.BackColor = pCheckedListBox.Parent.BackColor
                lst.Font = .Font
                lst.Location = .Location
                lst.Size = .Size
                ' The horizontal scrollbar lets long entries be read, because the list keeps the
                ' original control's size.
                lst.HorizontalScrollbar = True
                pCheckedListBox.Parent.Controls.Add(lst)

                '相方への登録
                pCheckedListBox.Tag = lst
            End With
        Else
            lst = CType(pCheckedListBox.Tag, ListBox)
        End If

        'ReadOnly設定
        If bolReadOnly Then
            ' The list is rebuilt on every read-only switch, so it always shows the currently
            ' checked items in check order. Each checked item must be a ComboItemAttribute, or the
            ' DirectCast throws.
            lst.Items.Clear()
            For intCnt As Integer = 0 To pCheckedListBox.CheckedItems.Count - 1
                Dim cia As ComboItemAttribute
                cia = DirectCast(pCheckedListBox.CheckedItems(intCnt), ComboItemAttribute)
                lst.Items.Add(cia.Display)
            Next
            lst.BringToFront()
            lst.Visible = True
            ' Unlike the check box, the CheckedListBox is hidden rather than disabled.
            pCheckedListBox.Visible = False
        Else
            pCheckedListBox.Visible = True
            lst.Visible = False
        End If

    End Sub
    '---------------------------------------------------------------------------
    ' 機能      : コンボボックスコントロールをReadOnly画面用ラベルに置き換える
    '
    ' 返り値    : Void
    ' 引数      : ByVal pComboBox As ComboBox       - [I/ ]:変換元のコンボ
    '           : ByRef bolReadOnly As Boolean      - [I/ ]:ReadOnly状態
    '
    ' 機能説明  : "cmb_"を"lbl_"に変換
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForComboBox(ByVal pComboBox As ComboBox, ByRef bolReadOnly As Boolean)
        ' Passing Nothing makes the label show the combo box's current Text.
        Me.SetReadOnlyForComboBox(pComboBox, bolReadOnly, Nothing)
    End Sub
    Protected Sub SetReadOnlyForComboBox(ByVal pComboBox As ComboBox, ByRef bolReadOnly As Boolean, ByRef strReadOnlyText As String)
        '相手ラベルの用意
        Dim lbl As Label = Nothing
        If pComboBox.Tag Is Nothing Then
            lbl = New Label
        ElseIf pComboBox.Tag.GetType IsNot GetType(Label) Then
            lbl = New Label
        End If

        'ラベルを生成する場合
        If lbl IsNot Nothing Then
            With pComboBox
                ' The name is "lbl" plus everything after the first three characters of the combo
                ' box name.
                lbl.Name = "lbl" & .Name.Substring(3)
                lbl.ForeColor = Me.ForeColor
                lbl.BackColor = Color.Transparent
                ' A Fixed3D border keeps the label's outline close to that of the input field it
                ' replaces.
                lbl.BorderStyle = BorderStyle.Fixed3D
                lbl.Font = .Font
                lbl.TextAlign = ContentAlignment.MiddleLeft
                lbl.AutoSize = False
                lbl.Location = .Location
                lbl.Size = .Size
                pComboBox.Parent.Controls.Add(lbl)

                '相方への登録
                pComboBox.Tag = lbl
            End With
        Else
            lbl = CType(pComboBox.Tag, Label)
        End If

        'ReadOnly設定
        If bolReadOnly Then
            ' A non-Nothing strReadOnlyText overrides the combo text. An empty string is not
            ' Nothing, so it produces a blank label.
            If strReadOnlyText Is Nothing Then
                lbl.Text = pComboBox.Text
            Else
                lbl.Text = strReadOnlyText
            End If
            lbl.Visible = True
            ' The combo box is hidden while its label is shown, and the reverse happens in edit
            ' mode.
            pComboBox.Visible = False
        Else
            pComboBox.Visible = True
            lbl.Visible = False
        End If

    End Sub


    '---------------------------------------------------------------------------
    ' 機能      : ラジオボタンコントロールをReadOnly画面用ラベルに置き換える
    '
    ' 返り値    : Void
    ' 引数      : ByVal pRadioButton As RadioButton     - [I/ ]:変換元のラジオボタン
    '           : ByRef bolReadOnly As Boolean          - [I/ ]:ReadOnly状態
    '
    ' 機能説明  : "rdo_"を"lblH_"に変換
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForRadioButton(ByVal pRadioButton As RadioButton, ByRef bolReadOnly As Boolean)
        '相手ラベルの用意
        Dim lbl As Label = Nothing
        ' Same pairing rule as the check box: a new label is made only when Tag is empty or not a
        ' Label.
        If pRadioButton.Tag Is Nothing Then
            lbl = New Label
        ElseIf pRadioButton.Tag.GetType IsNot GetType(Label) Then
            lbl = New Label
        End If

        'ラベルを生成する場合
        If lbl IsNot Nothing Then
            With pRadioButton
                'ラベルの設定
                lbl.Name = "lblH" & "_"c & .Name.Substring(3)
                lbl.ForeColor = Me.ForeColor
                lbl.BorderStyle = BorderStyle.None
                lbl.Font = .Font
                lbl.TextAlign = .TextAlign
                lbl.AutoSize = False
                lbl.Location = .Location
                lbl.Size = .Size
                'ラジオボタンマーク分のオフセットを計算する
                Dim intOffset As Integer = CInt(.Font.Size * 1.25)
                Select Case .CheckAlign
                    Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter
                        lbl.Left += intOffset
                        lbl.Width -= intOffset
                    Case ContentAlignment.MiddleRight
                        lbl.Width -= intOffset
                    Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                        lbl.Top += intOffset
                        lbl.Height -= intOffset
                    Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                        lbl.Height -= intOffset
                End Select
                pRadioButton.Parent.Controls.Add(lbl)

                '相方への登録
                pRadioButton.Tag = lbl
            End With
        Else
            lbl = CType(pRadioButton.Tag, Label)
        End If

        'ReadOnly設定
        If bolReadOnly Then
            ' The label is painted with the parent's colour and brought to the front over the
            ' disabled radio button, which keeps its group state underneath.
            lbl.BackColor = pRadioButton.Parent.BackColor
            lbl.Text = pRadioButton.Text
            lbl.BringToFront()
            lbl.Visible = True
            pRadioButton.Enabled = False
        Else
            ' Edit mode re-enables the radio button and hides the label.
            pRadioButton.Enabled = True
            lbl.Visible = False
        End If

    End Sub

    '---------------------------------------------------------------------------
    ' 機能      : テキストボックスコントロールの背景ROを制御する
    '
    ' 返り値    : Void
    ' 引数      : ByVal pTextBox As TextBox         - [I/ ]:制御対象のテキストボックス
    '           : ByRef bolReadOnly As Boolean      - [I/ ]:ReadOnly状態
    '
    ' 機能説明  :
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyForTextBox(ByVal pTextBox As TextBox, ByRef bolReadOnly As Boolean)
        If bolReadOnly Then
            ' A transparent parent would make the box see-through, so the form's colour is used
            ' instead.
            If pTextBox.Parent.BackColor.Equals(System.Drawing.Color.Transparent) Then
                pTextBox.BackColor = Me.BackColor
            Else
                pTextBox.BackColor = pTextBox.Parent.BackColor
            End If
        Else
            '以前の色を取得
            Dim colNormal As Color = New Color()
            If Me.BACK_COLOR_NORMAL IsNot Nothing Then
                colNormal = CType(Me.BACK_COLOR_NORMAL(pTextBox.Name), Color)
            End If
            ' With no snapshot or no entry for this name, the box falls back to white.
            If colNormal = New Color() Then
                colNormal = System.Drawing.Color.White
            End If

            pTextBox.BackColor = colNormal
        End If
        ' ReadOnly keeps the text selectable but not editable, and TabStop is cleared so the
        ' keyboard skips read-only boxes.
        pTextBox.ReadOnly = bolReadOnly
        pTextBox.TabStop = Not bolReadOnly
    End Sub

    '---------------------------------------------------------------------------
    ' 機能      : 指定されたコンテナ内のコントロールの背景ROおよびTabStopを制御する
    '
    ' 返り値    : Void
    ' 引数      : ByVal pContainer As Control  - [I/ ]:コンテナコントロール
    '           : ByRef bolReadOnly As Boolean - [I/ ]:ReadOnly状態
    '
    ' 機能説明  :
    '
    ' 備考      :
    '---------------------------------------------------------------------------
    Protected Sub SetReadOnlyOnContainer(ByVal pContainer As Control, ByRef bolReadOnly As Boolean)

        ' Layout is suspended while substitutes are added and shown, then resumed once at the end.
        pContainer.SuspendLayout()

        ' The loop runs over a copy, because the handlers add labels to this same Controls
        ' collection, and modifying a collection while enumerating it throws.
        For Each pControl As Control In New ArrayList(pContainer.Controls)
            ' Only direct children are handled. Controls inside nested containers need their own
            ' call.
            If TypeOf pControl Is TextBox Then
                Me.SetReadOnlyForTextBox(CType(pControl, TextBox), bolReadOnly)
            ElseIf TypeOf pControl Is TextBoxNumber Then
                ' The custom text box types are all cast to TextBox and go through the same colour
                ' and ReadOnly handling.
                Me.SetReadOnlyForTextBox(CType(pControl, TextBox), bolReadOnly)
            ElseIf TypeOf pControl Is TextBoxDate Then
                Me.SetReadOnlyForTextBox(CType(pControl, TextBox), bolReadOnly)
            ElseIf TypeOf pControl Is TextBoxKana Then
                Me.SetReadOnlyForTextBox(CType(pControl, TextBox), bolReadOnly)

            ElseIf TypeOf pControl Is System.Windows.Forms.ComboBox Then
                ' Each remaining control type is sent to its own handler. Types not listed here
                ' are left unchanged.
                Me.SetReadOnlyForComboBox(CType(pControl, ComboBox), bolReadOnly)
            ElseIf TypeOf pControl Is ButtonCalendar Then
                Me.SetReadOnlyForCalendarButton(CType(pControl, ButtonCalendar), bolReadOnly)
            ElseIf TypeOf pControl Is System.Windows.Forms.CheckBox Then
                Me.SetReadOnlyForCheckBox(CType(pControl, CheckBox), bolReadOnly)
            ElseIf TypeOf pControl Is System.Windows.Forms.RadioButton Then
                Me.SetReadOnlyForRadioButton(CType(pControl, RadioButton), bolReadOnly)
            ElseIf TypeOf pControl Is System.Windows.Forms.CheckedListBox Then
                Me.SetReadOnlyForCheckedListBox(CType(pControl, CheckedListBox), bolReadOnly)
            End If
        Next

        ' Resuming layout applies all the visibility and position changes in one pass.
        pContainer.ResumeLayout()
    End Sub

#End Region


End Class
