' Supplies the shared behaviour of the acceptance screens. At construction it sets the icon and
' title from the current mode. When a database connection exists, it also loads the date base, the
' pay SQL and the municipality name. On first show it recolours the whole control tree to the
' current colour mode and then calls the SetModeImage hook. The mode comes from gSystemMode and
' the logged-in user through GetActionMode and GetColorMode, and it indexes the palette, text and
' image arrays. The other helpers build grid cells, cache per-instance lookups, reset pay and
' provision rows with history entries, build SQL fragments and LIKE patterns, and show and log
' messages.
Imports ADODB

Public Class frm受付系画面ベース

#Region "リテラル"
    Protected Const SEARCH_MAX_COUNT As Integer = 100                       '検索時の最大取得件数
    Protected Const DEFAULT_TRUE_VALUE As String = "1"                      '既定の有効値
    Protected Const DEFAULT_FALSE_VALUE As String = "0"                     '既定の無効値

    Protected Const EXCEL_MAX_COL As Integer = 255
    Protected Const EXCEL_MAX_ROW As Integer = 65535
#End Region

#Region "定数"
    ''' <summary>
    ''' True for frm返金系画面ベース and for any form derived from it, because TypeOf tests the runtime type
    ''' of Me against the whole inheritance chain.
    ''' </summary>
    Protected Overloads ReadOnly Property IsFormRepayment As Boolean
        Get
            Return TypeOf Me Is frm返金系画面ベース
        End Get
    End Property
#End Region

#Region "フィールド"
    ''' <summary>
    ''' Holds Nothing, that is Date.MinValue, until the constructor loads it. It keeps that value
    ''' when gobjDB was Nothing at construction.
    ''' </summary>
    Protected DATE_DATUM As Date = Nothing                                  '日付起算日
    ''' <summary>
    ''' Filled once in the constructor from gobjDBRelate. While it is empty, the
    ''' municipality-dependent properties below take their default branch: IsUseSearchTrivialName
    ''' and IsShowToolTipData return False and IsShowPersonDataDV returns True.
    ''' </summary>
    Public GOVERNMENT_NAME As String = String.Empty
    ''' <summary>
    ''' These SQL snippets are copied from Cデータベース関連定義 when the instance is created. Each form
    ''' therefore holds its own references, and reassigning one here changes only this instance.
    ''' </summary>
    Protected SQL_SERVER_NOW As String = Cデータベース関連定義.SQL_SERVER_NOW
    Protected SQL_SERVER_DATE As String = Cデータベース関連定義.SQL_SERVER_DATE
    Protected SQL_PAY_FIXED_FIELD As String = Cデータベース関連定義.SQL_PAY_FIXED_FIELD
    Protected SQL_PAY_CHILD_FIELD As String = Cデータベース関連定義.SQL_PAY_CHILD_FIELD
    ''' <summary>
    ''' These stay Nothing unless gobjDB existed at construction. The constructor fills them from
    ''' gobjDBRelate, and only after calling SetSqlPay.
    ''' </summary>
    Protected SQL_PAY_FIXED As String
    Protected SQL_PAY_CHILD As String
    Protected Const ADD_ITEM_FIELD_COUNT As Integer = 14

    Protected Const TEXT_PERSON_ATTRIBUTE_DV As String = "ＤＶ"
    Protected Const TEXT_PERSON_ATTRIBUTE_PUBLIC As String = "公務員"
    Protected Const TEXT_PERSON_ATTRIBUTE_LAST_PAYMENT As String = "H28申請あり"
    Protected Const TEXT_PERSON_ATTRIBUTE_LAST_PAYMENT2 As String = "H28支給あり"
    Protected Const TEXT_PERSON_ATTRIBUTE_LAST_PAYMENT_LIST As String = "★"

    Protected Const TEXT_APPLY_ATTRIBUTE_SEND_NO_NONE As String = "未作成"

    ''' <summary>
    ''' Three-state cache filled by SetFontFamilyForPersonName. Nothing means not loaded yet, or the
    ''' last read threw. An empty string means the lookup found no row. Any other value is the
    ''' family name to apply to person-name controls.
    ''' </summary>
    Protected FONT_FAMILY_PERSON_NAME As String = Nothing
    ''' <summary>
    ''' Same three-state cache as the font family, filled by SetSaveImageDirectryPath: Nothing means
    ''' not loaded, and an empty string means no row was found.
    ''' </summary>
    Protected SAVE_IMAGE_DIRECTRY_PATH As String = Nothing

#Region "色定数"
#Region " - 色 - "
    ''' <summary>
    ''' VB runs field initializers in declaration order, so these single colours must stay declared
    ''' above the palette arrays that read them. An array declared above them would capture
    ''' Color.Empty entries. The settings values are read once per form instance.
    ''' </summary>
    Private 臨給画面背景色 As Color = My.Settings.臨給画面背景色
    Private 臨給ラベル背景色 As Color = My.Settings.臨給ラベル背景色
    Private 臨給角丸画像背景色 As Color = My.Settings.臨給角丸画像背景色
    Private 臨給検索入力欄背景色 As Color = My.Settings.臨給検索入力欄背景色
    Private 臨給見出し上読取専用欄背景色 As Color = My.Settings.臨給見出し上読取専用欄背景色
    Private 臨給一覧セル選択背景色 As Color = My.Settings.臨給一覧セル選択背景色
    Private 臨給一括一覧セル通常背景色 As Color = My.Settings.臨給一括一覧セル通常背景色
    Private 臨給検索ボタン文字色 As Color = My.Settings.臨給検索ボタン文字色
    Private 臨給受付ボタン文字色 As Color = My.Settings.臨給受付ボタン文字色
    Private 検証画面背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(0, Byte), Integer))
    Private 子育て画面背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(243, Byte), Integer))
    Private 子育てラベル背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(103, Byte), Integer))
    Private 子育て角丸画像背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(173, Byte), Integer))
    Private 子育て検索入力欄背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(255, Byte), Integer))
    Private 子育て見出し上読取専用欄背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(214, Byte), Integer))
    Private 子育て一覧セル選択背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(81, Byte), Integer))
    Private 子育て一括一覧セル通常背景色 As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(226, Byte), Integer))
    Private 子育て検索ボタン文字色 As Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer))
    Private 子育て受付ボタン文字色 As Color = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(101, Byte), Integer))
    Private 臨給画面背景系濃色 As Color = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(107, Byte), Integer))
    Private 臨給画面上強調文字色 As Color = System.Drawing.Color.SaddleBrown
    Private 子育て画面背景系濃色 As Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer))
    Private 子育て画面上強調文字色 As Color = System.Drawing.Color.Crimson
    '''タイトル背景色
    Private COLOR_FORM_BACK() As Color = {臨給画面背景色, 子育て画面背景色, 臨給画面背景色, 検証画面背景色, Color.FromArgb(200, 224, 255)}           'メイン画面
    ''' <summary>
    ''' Each palette array has five entries. Indexes 0 to 3 line up with ColorModeIndex and are the
    ''' colours written when recolouring. The fifth entry is never written, because ColorMode only
    ''' yields 0 to 3. isReplaceColorTarget still scans it, so a control designed with that colour
    ''' is also moved to the current mode. Index 0 and index 2 hold the same colour in every array.
    ''' </summary>
    Private COLOR_FORM_BACK_HEIRIGHT() As Color = {臨給一括一覧セル通常背景色, 子育て一括一覧セル通常背景色, 臨給一括一覧セル通常背景色, 臨給一括一覧セル通常背景色, Color.FromArgb(203, 238, 255)}           'メイン画面
    Private COLOR_HEADER_BACK() As Color = {臨給ラベル背景色, 子育てラベル背景色, 臨給ラベル背景色, 臨給ラベル背景色, Color.FromArgb(36, 85, 157)}      'メイン画面
    Private COLOR_TITLE_ON_BACK() As Color = {臨給見出し上読取専用欄背景色, 子育て見出し上読取専用欄背景色, 臨給見出し上読取専用欄背景色, 臨給見出し上読取専用欄背景色, Color.FromArgb(151, 188, 242)}      'メイン画面
    Private COLOR_LIST_SELECT_BACK() As Color = {臨給一覧セル選択背景色, 子育て一覧セル選択背景色, 臨給一覧セル選択背景色, 臨給一覧セル選択背景色, Color.FromArgb(174, 239, 169)}  'メイン画面
    Private COLOR_SEARCH_INPUT_BACK() As Color = {臨給検索入力欄背景色, 子育て検索入力欄背景色, 臨給検索入力欄背景色, 臨給検索入力欄背景色, Color.FromArgb(151, 255, 248)}      'メイン画面
    Private COLOR_SEARCH_BUTTON_FORE() As Color = {臨給検索ボタン文字色, 子育て検索ボタン文字色, 臨給検索ボタン文字色, 臨給検索ボタン文字色, Color.FromArgb(0, 102, 102)} 'メイン画面
    Private COLOR_ACCEPT_BUTTON_FORE() As Color = {臨給受付ボタン文字色, 子育て受付ボタン文字色, 臨給受付ボタン文字色, 臨給受付ボタン文字色, Color.FromArgb(36, 85, 157)} 'メイン画面
    Private COLOR_LUMP_LIST_CELL_BACK() As Color = {臨給一括一覧セル通常背景色, 子育て一括一覧セル通常背景色, 臨給一括一覧セル通常背景色, 臨給一括一覧セル通常背景色, Color.FromArgb(203, 238, 255)} 'メイン画面
#End Region
    ''' <summary>
    ''' Only the Label and ReadonlyText branch of setModeColor consults this palette, and only after
    ''' the header, title-on and form palettes have failed to match.
    ''' </summary>
    Private COLOR_EMPHASIS_BACK() As Color = {臨給画面背景系濃色, 子育て画面背景系濃色, 臨給画面背景系濃色, 臨給画面背景系濃色, Color.FromArgb(188, 215, 238)}
    ''' <summary>
    ''' Unlike the private palettes, this one is never applied by setModeColor. It is Protected so
    ''' that derived forms can pick an emphasis text colour by mode themselves.
    ''' </summary>
    Protected COLOR_STRONG_TEXT() As Color = {臨給画面上強調文字色, 子育て画面上強調文字色, 臨給画面上強調文字色, 臨給画面上強調文字色, Color.Blue}               'メイン画面
#End Region

    ''' <summary>
    ''' Each of these arrays has four entries, one per ColorModeIndex value. GetModeTitleText and
    ''' GetModeDocumentText read indexes 0 to 2 by action mode as fallbacks when the ini names are
    ''' empty. The fourth entry repeats the first.
    ''' </summary>
    Protected MODE_TITLE_TEXT() As String = {My.Resources.名称表記0臨給, My.Resources.名称表記1子育, My.Resources.名称表記2年金, My.Resources.名称表記0臨給}
    Protected MODE_DOCUMENT_TEXT() As String = {My.Resources.帳票印字名0臨給, My.Resources.帳票印字名1子育, My.Resources.帳票印字名2年金, My.Resources.帳票印字名0臨給}
    ''' <summary>
    ''' The constructor indexes IMAGE_FORM_ICON by ColorMode, so the fourth icon is used in the
    ''' verification colour mode. Within this class no other image array is read; they are Protected
    ''' so that derived forms can use them.
    ''' </summary>
    Protected IMAGE_FORM_ICON() As Icon = {My.Resources.hikazei, My.Resources.画面アイコンH29子育て, My.Resources.画面アイコンR02特給, My.Resources.画面アイコンR02特給}
    Protected IMAGE_MAIN_FORM_BACK() As Image = {My.Resources.非課税世帯給付金main画面, My.Resources.子育て画面背景H29, My.Resources.臨時画面背景R02, My.Resources.臨時画面背景H29検証}                  'メイン画面
    Protected IMAGE_MAIN_HEADER_BACK() As Image = {My.Resources.非課税バーコード背景01, My.Resources.子育て画面バーコード背景, My.Resources.臨時画面バーコード背景, My.Resources.臨時画面バーコード背景検証}               'メイン　バーコード行背景
    Protected IMAGE_MAIN_BANKINFO_BACK() As Image = {My.Resources.振込背景01, My.Resources.子育て画面振込背景, My.Resources.臨時画面振込背景, My.Resources.臨時画面振込背景検証}                 'main振込情報背景
    Protected IMAGE_SEARCH_BUTTON_BACK() As Image = {My.Resources.btn検索01, My.Resources.子育て画面検索ボタン, My.Resources.臨時画面検索ボタン, My.Resources.臨時画面検索ボタン}                 'main検索ボタン背景
    Protected IMAGE_ACCEPT_BUTTON_BACK() As Image = {My.Resources.btn受付01, My.Resources.子育て画面受付ボタン, My.Resources.臨時画面受付ボタン, My.Resources.臨時画面受付ボタン}                 'main受付ボタン背景
    Protected IMAGE_COMMON_BUTTON_BACK() As Image = {My.Resources.btn120_30, My.Resources.子育て画面ボタン120_30非選択, My.Resources.臨時画面ボタン120_30非選択, My.Resources.臨時画面ボタン120_30非選択}                'main汎用ボタン背景
    Protected IMAGE_COMMON_SELECTED_BACK() As Image = {My.Resources.btn120_30set, My.Resources.子育て画面ボタン120_30選択, My.Resources.臨時画面ボタン120_30選択, My.Resources.臨時画面ボタン120_30選択}                'main汎用ボタン選択
    Protected IMAGE_OPERATE_BUTTON_BACK() As Image = {My.Resources.btn戻る01, My.Resources.子育て画面戻るボタン背景, My.Resources.臨時画面戻るボタン背景, My.Resources.臨時画面戻るボタン背景}                  'main画面操作ボタン
    Protected IMAGE_FUNCTION_BUTTON_USABLE_BACK() As Image = {My.Resources.ファンクション有効, My.Resources.ファンクション有効, My.Resources.ファンクション有効, My.Resources.ファンクション有効}                          'ファンクションボタン活発
    Protected IMAGE_FUNCTION_BUTTON_UNUSABLE_BACK() As Image = {My.Resources.ファンクション無効, My.Resources.ファンクション無効, My.Resources.ファンクション無効, My.Resources.ファンクション無効}                        'ファンクションボタン不活発
    Protected IMAGE_FUNCTION_LABEL_USABLE_BACK() As Image = {My.Resources.btnF背景01, My.Resources.子育て画面ファンクション背景有効, My.Resources.臨時画面ファンクション背景有効, My.Resources.臨時画面ファンクション背景有効検証}               'ファンクションラベル活発
    Protected IMAGE_FUNCTION_LABEL_UNUSABLE_BACK() As Image = {My.Resources.btnF背景01off, My.Resources.子育て画面ファンクション背景無効, My.Resources.臨時画面ファンクション背景無効, My.Resources.臨時画面ファンクション背景無効検証}   'ファンクションラベル不活発

#End Region

#Region "列挙"
    Protected Enum PersonClassificationKind As Integer
        日本人 = 0
        外国人 = 1
    End Enum

    ''' <summary>
    ''' GetActionMode is the only place that maps gSystemMode onto these values. The values also
    ''' serve as the indexes of the title and document-name fallbacks.
    ''' </summary>
    Protected Enum ActionModeIndex As Integer
        臨時給付 = 0
        子育給付 = 1
        臨給年金 = 2
    End Enum
    ''' <summary>
    ''' These values index the palette and icon arrays. 臨給検証 (3) has no ActionModeIndex counterpart;
    ''' GetColorMode chooses it from the title text.
    ''' </summary>
    Protected Enum ColorModeIndex As Integer
        臨時給付 = 0
        子育給付 = 1
        臨給年金 = 2
        臨給検証 = 3
    End Enum
    ''' <summary>
    ''' SetReasonCombobox switches on these values and stores the chosen one in the combo's Tag.
    ''' 不達状態I has no lookup view and gets two fixed items instead. Any other value makes
    ''' SetReasonCombobox return False.
    ''' </summary>
    Protected Enum ReasonItemKind As Integer
        組戻理由I = Integer.MinValue
        不達状態I = 1
        返戻理由I = 2
        不備理由I = 5
        障害理由I = 8
        返金理由I = 10
    End Enum
#End Region

    Private Const ERROR_MESSAGE_TITLE_DB As String = "データベースエラー"              'MessageBox用タイトル文字列
    Private Const ERROR_MESSAGE_TITLE_INPUT As String = "入力確認"

#Region "プロパティ"
    ''' <summary>
    ''' True only when GOVERNMENT_NAME exactly equals the single municipality listed in the Case. An
    ''' empty name gives False.
    ''' </summary>
    Protected Overloads ReadOnly Property IsUseSearchTrivialName As Boolean
        '瑣末名検索対象自治体か判定
        Get
            Select Case GOVERNMENT_NAME
                Case "船橋市"
                    Return True
            End Select
            Return False
        End Get
    End Property
    Protected Overloads ReadOnly Property IsShowAddItem As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Hides DV person data only when the user lacks management-update rights and the municipality
    ''' matches the listed name. Every other combination returns True, including an empty
    ''' GOVERNMENT_NAME.
    ''' </summary>
    Protected Overloads ReadOnly Property IsShowPersonDataDV As Boolean
        Get
            If gobjユーザー.Is管理情報更新可 = False Then
                Select Case GOVERNMENT_NAME
                    Case "八潮市"
                        Return False
                End Select
            End If
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Applies the same single-municipality test as IsUseSearchTrivialName.
    ''' </summary>
    Protected ReadOnly Property IsShowToolTipData As Boolean
        Get
            Select Case GOVERNMENT_NAME
                Case "船橋市"
                    Return True
            End Select
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Chooses by the raw gSystemMode rather than by ColorMode. A value of 0 picks entry 0 and any
    ''' other value picks entry 1. The verification and pension colour modes therefore get entry 0
    ''' only because they arise from gSystemMode 0.
    ''' </summary>
    Protected ReadOnly Property LumpListCellBackColor As Color
        Get
            If gSystemMode = 0 Then
                Return COLOR_LUMP_LIST_CELL_BACK(0)
            Else
                Return COLOR_LUMP_LIST_CELL_BACK(1)
            End If
        End Get
    End Property

    Protected ReadOnly Property ModeTitleText As String                'タイトル表記
        Get
            Return Me.GetModeTitleText(gSystemMode)
        End Get
    End Property
    ''' <summary>
    ''' For each action mode, the ini name replaces the resource fallback only when gobjIni情報 exists
    ''' and the name is not empty. 臨時給付 and 臨給年金 both read 動作種別名称1 but fall back to different
    ''' resources, index 0 and index 2.
    ''' </summary>
    Protected Function GetModeTitleText(ByVal intSystemMode As Integer) As String
        Select Case Me.GetActionMode(intSystemMode)
            Case ActionModeIndex.臨時給付
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別名称1) = False Then
                    Return gobjIni情報.動作種別名称1
                Else
                    Return Me.MODE_TITLE_TEXT(0)
                End If
            Case ActionModeIndex.子育給付
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別名称2) = False Then
                    Return gobjIni情報.動作種別名称2
                Else
                    Return Me.MODE_TITLE_TEXT(1)
                End If
            Case ActionModeIndex.臨給年金
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別名称1) = False Then
                    Return gobjIni情報.動作種別名称1
                Else
                    Return Me.MODE_TITLE_TEXT(2)
                End If
            Case Else
                Return Application.ProductName
        End Select
    End Function
    Protected ReadOnly Property ModeDocumentText As String                 '帳票印字名
        Get
            Return Me.GetModeDocumentText(gSystemMode)
        End Get
    End Property
    ''' <summary>
    ''' Mirrors GetModeTitleText using the document print names. 臨時給付 and 臨給年金 share 動作種別帳票印字名1,
    ''' 子育給付 uses 動作種別帳票印字名2, and an empty ini value falls back to MODE_DOCUMENT_TEXT.
    ''' </summary>
    Protected Function GetModeDocumentText(ByVal intSystemMode As Integer) As String
        Select Case Me.GetActionMode(intSystemMode)
            Case ActionModeIndex.臨時給付
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別帳票印字名1) = False Then
                    Return gobjIni情報.動作種別帳票印字名1
                Else
                    Return Me.MODE_DOCUMENT_TEXT(0)
                End If
            Case ActionModeIndex.子育給付
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別帳票印字名2) = False Then
                    Return gobjIni情報.動作種別帳票印字名2
                Else
                    Return Me.MODE_DOCUMENT_TEXT(1)
                End If
            Case ActionModeIndex.臨給年金
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別帳票印字名1) = False Then
                    Return gobjIni情報.動作種別帳票印字名1
                Else
                    Return Me.MODE_DOCUMENT_TEXT(2)
                End If
            Case Else
                Return Application.ProductName
        End Select
    End Function
#End Region

    ''' <summary>
    ''' Field initializers have already run when this body starts, so the icon and palette arrays
    ''' are ready. The login form gets a fixed icon and the product name. Other forms use ColorMode
    ''' and ModeTitleText, and those fall back to mode 0 while no user ID is set.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If TypeOf Me Is frmログイン Then
            Me.Icon = My.Resources.icon_tokurin
            Me.Text = Application.ProductName
        Else
            Me.Icon = Me.IMAGE_FORM_ICON(Me.ColorMode)
            Me.Text = Me.ModeTitleText
        End If
        ' SetSqlPay must run before SQL_PAY_FIXED and SQL_PAY_CHILD are read, because the copies
        ' here take whatever gobjDBRelate holds at that moment. Without a connection, all four
        ' values keep their initial state.
        If Not (gobjDB Is Nothing) Then
            Me.DATE_DATUM = gobjDBRelate.GetDateDatum()
            gobjDBRelate.SetSqlPay()
            Me.SQL_PAY_FIXED = gobjDBRelate.SQL_PAY_FIXED
            Me.SQL_PAY_CHILD = gobjDBRelate.SQL_PAY_CHILD
            Me.GOVERNMENT_NAME = gobjDBRelate.GetGovernmentName()
        End If
    End Sub

    ''' <summary>
    ''' Recolouring happens only once a user ID is set, so a form shown before login keeps its
    ''' designer colours. Colours and SetModeImage are applied before MyBase.OnShown raises the
    ''' Shown event, so handlers of that event already see the mode appearance.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        If String.IsNullOrEmpty(gobjユーザー.ユーザーID) = False Then
            Dim intColorMode As Integer = CInt(Me.ColorMode)
            Dim ctlForm As Control = Me
            Me.setModeColor(intColorMode, ctlForm)
            Me.SetModeImage()
        End If
        MyBase.OnShown(e)
    End Sub

#Region "オブジェクトファクトリ"
    ''' <summary>
    ''' Reports whether colTarget equals a palette entry at any index other than intSetIndex, in
    ''' which case the control should take the entry at intSetIndex. A null palette or an
    ''' out-of-range index returns False. Example: with intSetIndex 1, a colour equal to entry 0
    ''' returns True, while a colour found only at entry 1, or in no entry, returns False. The
    ''' parameters are ByRef, so an assignment to colTarget here would be copied back into the
    ''' property that setModeColor passes in.
    ''' </summary>
    Private Function isReplaceColorTarget(ByRef colTarget As Color, ByRef colList() As Color, ByRef intSetIndex As Integer) As Boolean
        If colList Is Nothing Then
            Return False
        End If
        If intSetIndex < 0 OrElse intSetIndex >= colList.Length Then
            Return False
        End If
        Dim intCheckLoop As Integer
        For intCheckLoop = 0 To colList.Length - 1 Step 1
            If intSetIndex <> intCheckLoop AndAlso colList(intCheckLoop).Equals(colTarget) = True Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' This overload passes Color.Empty, which leaves the cell's default style colours in place.
    ''' </summary>
    Protected Function CreateCellComboBox(ByRef datSource() As ComboItemString) As DataGridViewCell
        Return Me.CreateCellComboBox(datSource, Color.Empty)
    End Function
    ''' <summary>
    ''' The kind of cell depends on the item count. No items gives an empty text cell without
    ''' colour. Exactly one item gives a plain text cell showing that item's Display, with the
    ''' colour. Two or more give a combo cell bound to the array, showing Display, storing Code and
    ''' preselecting the first item's Code.
    ''' </summary>
    Protected Function CreateCellComboBox(ByRef datSource() As ComboItemString, ByRef colForeColor As Color) As DataGridViewCell
        Dim objResult As System.Windows.Forms.DataGridViewComboBoxCell
        Dim strColValue As String
        If datSource Is Nothing OrElse datSource.Length < 1 Then
            strColValue = String.Empty
            Return Me.CreateCellTextBox(strColValue)
        ElseIf datSource.Length = 1 Then
            strColValue = datSource(0).Display
            Return Me.CreateCellTextBox(strColValue, colForeColor)
        End If
        objResult = New System.Windows.Forms.DataGridViewComboBoxCell
        objResult.DataSource = datSource
        objResult.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.DropDownButton   '常に参照ボタン表示
        objResult.DisplayMember = "Display"                     ' 表示フィールド
        objResult.ValueMember = "Code"                    ' 選択された項目のデータ値
        objResult.ValueType = GetType(String)
        If colForeColor <> Color.Empty AndAlso colForeColor <> Color.Empty Then
            objResult.Style.ForeColor = colForeColor
            objResult.Style.SelectionForeColor = colForeColor
        End If
        objResult.Value = datSource(0).Code
        Return objResult
    End Function
    Protected Function CreateCellTextBox(ByRef strValue As String) As DataGridViewCell
        Return Me.CreateCellTextBox(strValue, Color.Empty)
    End Function
    ''' <summary>
    ''' Color.Empty means no override. Any other colour is set as both the normal and the selected
    ''' text colour, so selecting the cell does not change its text colour.
    ''' </summary>
    Protected Function CreateCellTextBox(ByRef strValue As String, ByRef colForeColor As Color) As DataGridViewCell
        Dim objResult As System.Windows.Forms.DataGridViewTextBoxCell
        objResult = New DataGridViewTextBoxCell()
        objResult.ValueType = GetType(String)
        If colForeColor <> Color.Empty AndAlso colForeColor <> Color.Empty Then
            objResult.Style.ForeColor = colForeColor
            objResult.Style.SelectionForeColor = colForeColor
        End If
        objResult.Value = strValue
        Return objResult
    End Function

#End Region

#Region "各保持データ・構造体関連"
    ''' <summary>
    ''' Only a positive amount produces text. For zero or negative amounts the decline and
    ''' non-payment flags are ignored and the result is empty. With a positive amount, decline wins
    ''' over non-payment; otherwise the amount is formatted with the #,##0 pattern, so 12000 becomes
    ''' 12,000.
    ''' </summary>
    Protected Function GetAmountMoneyText(ByRef int給付額 As Integer, ByRef is給付辞退 As Boolean, ByRef is個人不支給 As Boolean) As String      '金額文字列作成
        If int給付額 > 0 Then
            If is給付辞退 Then
                Return "辞退"
            ElseIf is個人不支給 Then
                Return "不支給"
            Else
                Return C日付.NumberFormat(int給付額, "#,##0")
            End If
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Returns the barcode to search for. A null or empty array gives Nothing, and a single entry
    ''' gives its barcode directly. With several entries, the user picks one in frm氏名検索結果表示, and it
    ''' is read from that dialog's Tag after OK; cancelling gives Nothing. In the multi-entry path
    ''' the dialog is always closed and disposed.
    ''' </summary>
    Protected Function SearchDataExtract(ByRef objData() As SearchListData) As String        '検索対象選択処理
        Dim strResult As String = Nothing
        If objData Is Nothing = False Then
            Select Case objData.Length
                Case 1
                    strResult = objData(0).バーコードS
                Case Is > 1
                    Dim objSearchResultFrom As frm氏名検索結果表示
                    Dim bolResultSearchResult As Boolean
                    objSearchResultFrom = New frm氏名検索結果表示(objData)
                    bolResultSearchResult = objSearchResultFrom.ShowDialog(Me) = DialogResult.OK
                    If bolResultSearchResult = True Then
                        strResult = DirectCast(objSearchResultFrom.Tag, SearchListData).バーコードS
                    End If
                    objSearchResultFrom.Close()
                    objSearchResultFrom.Dispose()
                    objSearchResultFrom = Nothing
            End Select
        End If
        Return strResult
    End Function
    ''' <summary>
    ''' Runs its query at most once per successful read for each form instance, because it only acts
    ''' while the cache is Nothing and a connection exists. The first row's 翻訳２ value becomes the
    ''' family name, and no row stores an empty string so the query is not repeated. A read
    ''' exception resets the cache to Nothing, and a failed RsSelect also leaves it Nothing, so a
    ''' later call tries again.
    ''' </summary>
    Protected Sub SetFontFamilyForPersonName()
        If FONT_FAMILY_PERSON_NAME Is Nothing AndAlso gobjDB Is Nothing = False Then
            Dim strSQL As String = "SELECT [翻訳２]AS[FontFamily] FROM " & Me.TableAccept("項目名") & "WHERE [項目種別コード]='62'"
            strSQL &= " AND [キー1]='1';"
            Dim rsResult As Recordset = Nothing
            If gobjDB.RsSelect(strSQL, rsResult, 60) = True Then
                Try
                    If rsResult.EOF = False Then
                        FONT_FAMILY_PERSON_NAME = Me.GetDBString(rsResult.Fields("FontFamily").Value)
                    Else
                        FONT_FAMILY_PERSON_NAME = String.Empty
                    End If
                Catch ex As Exception
                    FONT_FAMILY_PERSON_NAME = Nothing
                Finally
                    rsResult.Close()
                    rsResult = Nothing
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks for a base font on the column style, then on the grid's row template, then on the
    ''' grid's default style, then on the grid's parent, and gives up if none is found. The column
    ''' must already belong to a DataGridView. The column style is replaced only when
    ''' GetFontForPersonName returns a different font, so a missing or style-incompatible family
    ''' leaves the column unchanged.
    ''' </summary>
    Protected Sub SetFontForPersonNameList(ByRef colPersonName As DataGridViewTextBoxColumn)
        If String.IsNullOrEmpty(FONT_FAMILY_PERSON_NAME) = False Then
            Dim objFont As Font = colPersonName.DefaultCellStyle.Font
            If objFont Is Nothing Then
                objFont = colPersonName.DataGridView.RowTemplate.DefaultCellStyle.Font
            End If
            If objFont Is Nothing Then
                objFont = colPersonName.DataGridView.DefaultCellStyle.Font
            End If
            If objFont Is Nothing Then
                objFont = colPersonName.DataGridView.Parent.Font
            End If
            If objFont Is Nothing Then
                Exit Sub
            End If
            Dim objSetFont As Font = Me.GetFontForPersonName(objFont)
            If objSetFont Is Nothing = False Then
                If objSetFont.Equals(objFont) = False Then
                    colPersonName.DefaultCellStyle.Font = objSetFont
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counterpart for a single control: it starts from the control's own font and swaps it only
    ''' when a different font comes back.
    ''' </summary>
    Protected Sub SetFontForPersonNameText(ByVal cntPersonName As Control)
        If String.IsNullOrEmpty(FONT_FAMILY_PERSON_NAME) = False Then
            Dim objFont As Font = cntPersonName.Font
            Dim objSetFont As Font = Me.GetFontForPersonName(objFont)
            If objSetFont Is Nothing = False Then
                If objSetFont.Equals(objFont) = False Then
                    cntPersonName.Font = objSetFont
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches the installed families for an exact, case-sensitive name match. If the family
    ''' exists but lacks the basis font's style, the search still stops and the basis font is
    ''' returned unchanged. On success a new Font is built with the same size, style, unit and GDI
    ''' charset, so only the family differs. The font collection is disposed before returning, and
    ''' the caller owns any new Font.
    ''' </summary>
    Protected Function GetFontForPersonName(ByRef fontBasis As Font) As Font
        Dim fontResult As Font = fontBasis
        If String.IsNullOrEmpty(FONT_FAMILY_PERSON_NAME) = False Then
            Dim objFontCollection As System.Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection
            Dim objFontFamily() As System.Drawing.FontFamily = objFontCollection.Families
            Dim objSetFamily As System.Drawing.FontFamily = Nothing
            Dim intFontLopp As Integer
            For intFontLopp = 0 To objFontFamily.Length - 1 Step 1
                If objFontFamily(intFontLopp).Name.Equals(FONT_FAMILY_PERSON_NAME) Then
                    If objFontFamily(intFontLopp).IsStyleAvailable(fontBasis.Style) = True Then
                        objSetFamily = objFontFamily(intFontLopp)
                    End If
                    Exit For
                End If
            Next
            If objSetFamily Is Nothing = False Then
                fontResult = New Font(objSetFamily, fontBasis.Size, fontBasis.Style, fontBasis.Unit, fontBasis.GdiCharSet)
            End If
            objFontCollection.Dispose()
        End If
        Return fontResult
    End Function

    ''' <summary>
    ''' Recolours ctlTarget and then recurses into every child, so calling it on the form covers the
    ''' whole tree. For each control type a fixed list of palettes is tried in order, and the first
    ''' palette that matches the current colour wins. The order of the ElseIf tests therefore
    ''' decides which palette a shared colour belongs to. Unlisted types, and colours that match no
    ''' palette, keep their designer values.
    ''' </summary>
    Private Sub setModeColor(ByRef intSetIndex As Integer, ByRef ctlTarget As Control)
        ' A form background may come from either the plain palette or the highlight background
        ' palette, and the plain one is tried first.
        If TypeOf ctlTarget Is Form Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK_HEIRIGHT, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK_HEIRIGHT(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is DataGridView Then
            Dim pDataGrid As DataGridView = DirectCast(ctlTarget, DataGridView)
            If Me.isReplaceColorTarget(pDataGrid.BackgroundColor, COLOR_FORM_BACK, intSetIndex) = True Then
                pDataGrid.BackgroundColor = COLOR_FORM_BACK(intSetIndex)
            End If
            If pDataGrid.ColumnHeadersDefaultCellStyle Is Nothing = False Then
                If Me.isReplaceColorTarget(pDataGrid.ColumnHeadersDefaultCellStyle.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                    pDataGrid.ColumnHeadersDefaultCellStyle.BackColor = COLOR_HEADER_BACK(intSetIndex)
                End If
                If Me.isReplaceColorTarget(pDataGrid.ColumnHeadersDefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                    pDataGrid.ColumnHeadersDefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                End If
            End If
            If pDataGrid.RowHeadersDefaultCellStyle Is Nothing = False Then
                If Me.isReplaceColorTarget(pDataGrid.RowHeadersDefaultCellStyle.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                    pDataGrid.RowHeadersDefaultCellStyle.BackColor = COLOR_HEADER_BACK(intSetIndex)
                End If
                If Me.isReplaceColorTarget(pDataGrid.RowHeadersDefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                    pDataGrid.RowHeadersDefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                End If
            End If
            If pDataGrid.RowsDefaultCellStyle Is Nothing = False Then
                If Me.isReplaceColorTarget(pDataGrid.RowsDefaultCellStyle.BackColor, COLOR_LUMP_LIST_CELL_BACK, intSetIndex) = True Then
                    pDataGrid.RowsDefaultCellStyle.BackColor = COLOR_LUMP_LIST_CELL_BACK(intSetIndex)
                End If
                If Me.isReplaceColorTarget(pDataGrid.RowsDefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                    pDataGrid.RowsDefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                End If
            End If
            If pDataGrid.RowTemplate.DefaultCellStyle Is Nothing = False Then
                If Me.isReplaceColorTarget(pDataGrid.RowTemplate.DefaultCellStyle.BackColor, COLOR_LUMP_LIST_CELL_BACK, intSetIndex) = True Then
                    pDataGrid.RowTemplate.DefaultCellStyle.BackColor = COLOR_LUMP_LIST_CELL_BACK(intSetIndex)
                End If
                If Me.isReplaceColorTarget(pDataGrid.RowTemplate.DefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                    pDataGrid.RowTemplate.DefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                End If
            End If
            If pDataGrid.DefaultCellStyle Is Nothing = False Then
                If Me.isReplaceColorTarget(pDataGrid.DefaultCellStyle.BackColor, COLOR_LUMP_LIST_CELL_BACK, intSetIndex) = True Then
                    pDataGrid.DefaultCellStyle.BackColor = COLOR_LUMP_LIST_CELL_BACK(intSetIndex)
                End If
                If Me.isReplaceColorTarget(pDataGrid.DefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                    pDataGrid.DefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                End If
            End If
            Dim intRowLoop As Integer
            For intRowLoop = 0 To pDataGrid.RowCount - 1 Step 1
                ' HasDefaultCellStyle is tested first because reading Rows(i).DefaultCellStyle
                ' would create a style object for rows that have none.
                If pDataGrid.Rows(intRowLoop).HasDefaultCellStyle = True Then
                    If Me.isReplaceColorTarget(pDataGrid.Rows(intRowLoop).DefaultCellStyle.BackColor, COLOR_LUMP_LIST_CELL_BACK, intSetIndex) = True Then
                        pDataGrid.Rows(intRowLoop).DefaultCellStyle.BackColor = COLOR_LUMP_LIST_CELL_BACK(intSetIndex)
                    End If
                    If Me.isReplaceColorTarget(pDataGrid.Rows(intRowLoop).DefaultCellStyle.SelectionBackColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                        pDataGrid.Rows(intRowLoop).DefaultCellStyle.SelectionBackColor = COLOR_LIST_SELECT_BACK(intSetIndex)
                    End If
                End If
            Next
        ElseIf TypeOf ctlTarget Is GrapeCity.Win.ElTabelle.Sheet Then
            Dim pSheet As GrapeCity.Win.ElTabelle.Sheet = DirectCast(ctlTarget, GrapeCity.Win.ElTabelle.Sheet)
            If Me.isReplaceColorTarget(pSheet.GrayAreaColor, COLOR_FORM_BACK, intSetIndex) = True Then
                pSheet.GrayAreaColor = COLOR_FORM_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.ColumnHeaders.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.ColumnHeaders.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.ColumnFooters.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.ColumnFooters.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.RowHeaders.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.RowHeaders.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.RowFooters.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.RowFooters.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.CornerHeaders.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.CornerHeaders.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.CornerFooters.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.CornerFooters.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.LeftFooters.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.LeftFooters.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.TopFooters.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pSheet.TopFooters.BackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
            If Me.isReplaceColorTarget(pSheet.HighlightColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                pSheet.HighlightColor = COLOR_LIST_SELECT_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is Label OrElse TypeOf ctlTarget Is ReadonlyText Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_HEADER_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_TITLE_ON_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_TITLE_ON_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_EMPHASIS_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_EMPHASIS_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is TextBox OrElse TypeOf ctlTarget Is ComboBox Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_SEARCH_INPUT_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_SEARCH_INPUT_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_TITLE_ON_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_TITLE_ON_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is Panel OrElse TypeOf ctlTarget Is GroupBox Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_HEADER_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_SEARCH_INPUT_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_SEARCH_INPUT_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is RadioButton OrElse TypeOf ctlTarget Is CheckBox Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_SEARCH_INPUT_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_SEARCH_INPUT_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is Button Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_HEADER_BACK(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.ForeColor, COLOR_SEARCH_BUTTON_FORE, intSetIndex) = True Then
                ctlTarget.ForeColor = COLOR_SEARCH_BUTTON_FORE(intSetIndex)
            ElseIf Me.isReplaceColorTarget(ctlTarget.ForeColor, COLOR_ACCEPT_BUTTON_FORE, intSetIndex) = True Then
                ctlTarget.ForeColor = COLOR_ACCEPT_BUTTON_FORE(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is ComboBox OrElse TypeOf ctlTarget Is RadioButton OrElse TypeOf ctlTarget Is CheckBox Then
            If Me.isReplaceColorTarget(ctlTarget.BackColor, COLOR_FORM_BACK, intSetIndex) = True Then
                ctlTarget.BackColor = COLOR_FORM_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is ProgressBar Then
            If Me.isReplaceColorTarget(ctlTarget.ForeColor, COLOR_LIST_SELECT_BACK, intSetIndex) = True Then
                ctlTarget.ForeColor = COLOR_LIST_SELECT_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is MonthCalendar Then
            Dim pCal As MonthCalendar = DirectCast(ctlTarget, MonthCalendar)
            If Me.isReplaceColorTarget(pCal.TitleBackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pCal.TitleBackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
        ElseIf TypeOf ctlTarget Is DateTimePicker Then
            Dim pDate As DateTimePicker = DirectCast(ctlTarget, DateTimePicker)
            If Me.isReplaceColorTarget(pDate.CalendarTitleBackColor, COLOR_HEADER_BACK, intSetIndex) = True Then
                pDate.CalendarTitleBackColor = COLOR_HEADER_BACK(intSetIndex)
            End If
        End If

        ' The recursion runs after the control's own colours for every control type, grids and
        ' sheets included, so nested panels and group boxes are covered at any depth.
        Dim ctlChild As Control
        For Each ctlChild In ctlTarget.Controls
            setModeColor(intSetIndex, ctlChild)
        Next
    End Sub

#End Region

#Region "セットアップ"
    ''' <summary>
    ''' Returns the title-on entry for the current ColorMode, which is the mode-0 entry until a user
    ''' ID is set.
    ''' </summary>
    Protected ReadOnly Property TitleOnBackColor As Color
        Get
            Return Me.COLOR_TITLE_ON_BACK(Me.ColorMode)
        End Get
    End Property
    ''' <summary>
    ''' Empty hook that OnShown calls right after the colours are applied, and only when a user is
    ''' logged in. Derived forms can override it to apply their mode images.
    ''' </summary>
    Protected Overridable Sub SetModeImage()
    End Sub

    ''' <summary>
    ''' Uses the same caching pattern as SetFontFamilyForPersonName, reading 翻訳１ from the row whose
    ''' キー1 is gSystemMode plus one. Mode 0 therefore reads key '1' and mode 1 reads key '2'. The
    ''' value is cached per instance, so a later change of gSystemMode does not reload it.
    ''' </summary>
    Protected Sub SetSaveImageDirectryPath()
        If SAVE_IMAGE_DIRECTRY_PATH Is Nothing AndAlso gobjDB Is Nothing = False Then
            Dim strSQL As String = "SELECT [翻訳１]AS[DirectryPath] FROM " & Me.TableAccept("項目名") & "WHERE [項目種別コード]='64'"
            strSQL &= " AND [キー1]='" & (gSystemMode + 1).ToString & "';"
            Dim rsResult As Recordset = Nothing
            If gobjDB.RsSelect(strSQL, rsResult, 60) = True Then
                Try
                    If rsResult.EOF = False Then
                        SAVE_IMAGE_DIRECTRY_PATH = Me.GetDBString(rsResult.Fields("DirectryPath").Value)
                    Else
                        SAVE_IMAGE_DIRECTRY_PATH = String.Empty
                    End If
                Catch ex As Exception
                    SAVE_IMAGE_DIRECTRY_PATH = Nothing
                Finally
                    rsResult.Close()
                    rsResult = Nothing
                End Try
            End If
        End If
    End Sub

#End Region

#Region "コントロールオンコントロール系クリア"
    ''' <summary>
    ''' Clears only the direct children of pContainer; nested containers are not visited. Types are
    ''' matched exactly, so a subclass of a listed type that is not itself listed is left alone.
    ''' Labels whose name contains lblH_ keep their text, check and radio buttons with any Tag keep
    ''' their state, combo boxes lose their selection, and numeric boxes drop to their Minimum.
    ''' </summary>
    Protected Sub ClearControlOnContainer(ByVal pContainer As Control)
        Dim ctlLoop As Control
        For Each ctlLoop In pContainer.Controls
            Dim objType As System.Type = ctlLoop.GetType
            If objType Is GetType(TextBox) Then
                ctlLoop.Text = String.Empty
            ElseIf objType Is GetType(TextBoxNumber) Then
                ctlLoop.Text = String.Empty
            ElseIf objType Is GetType(TextBoxKana) Then
                ctlLoop.Text = String.Empty
            ElseIf objType Is GetType(TextBoxDate) Then
                ctlLoop.Text = String.Empty
            ElseIf objType Is GetType(ReadonlyText) Then
                ctlLoop.Text = String.Empty
            ElseIf objType Is GetType(Label) Then
                If ctlLoop.Name.IndexOf("lblH_") < 0 Then
                    ctlLoop.Text = String.Empty
                End If
            ElseIf objType Is GetType(CheckBox) Then
                If ctlLoop.Tag Is Nothing Then
                    DirectCast(ctlLoop, CheckBox).Checked = False
                End If
            ElseIf objType Is GetType(RadioButton) Then
                If ctlLoop.Tag Is Nothing Then
                    DirectCast(ctlLoop, RadioButton).Checked = False
                End If
            ElseIf objType Is GetType(ComboBox) Then
                DirectCast(ctlLoop, ComboBox).SelectedIndex = -1
            ElseIf objType Is GetType(CheckedListBox) Then
                Dim objListBox As CheckedListBox = DirectCast(ctlLoop, CheckedListBox)
                Dim LoopCount As Integer
                For LoopCount = 0 To objListBox.Items.Count - 1 Step 1
                    objListBox.SetItemCheckState(LoopCount, CheckState.Unchecked)
                Next
            ElseIf objType Is GetType(NumericUpDown) Then
                Dim objNumeric As NumericUpDown = DirectCast(ctlLoop, NumericUpDown)
                objNumeric.Value = objNumeric.Minimum
            End If
        Next
    End Sub
#End Region

#Region "一覧表示項目クリア"
    ''' <summary>
    ''' Empties the grid and adds intRowCount blank rows, so a count of zero or less leaves it
    ''' empty. Rows.Clear and Rows.Add only work on unbound grids; a grid with a DataSource raises
    ''' an exception here. PerformLayout and Refresh redraw the grid immediately.
    ''' </summary>
    Protected Sub ClearListTable(ByRef pControl As DataGridView, ByRef intRowCount As Integer)
        If pControl.RowCount > 0 Then
            pControl.Rows.Clear()
        End If
        Dim intRowLoop As Integer
        For intRowLoop = 0 To intRowCount - 1 Step 1
            pControl.Rows.Add()
        Next
        pControl.PerformLayout()
        pControl.Refresh()
    End Sub
#End Region

#Region "カラーモード取得"
    ''' <summary>
    ''' While the user ID is empty, mode 0 is used whatever gSystemMode holds. The login form and
    ''' forms built before login therefore see the mode-0 result.
    ''' </summary>
    Protected ReadOnly Property ActionMode As ActionModeIndex         'システムモード識別子
        Get
            If String.IsNullOrEmpty(gobjユーザー.ユーザーID) = False Then
                Return Me.GetActionMode(gSystemMode)
            Else
                Return Me.GetActionMode(0)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Maps gSystemMode to an action mode. A value of 0 becomes 臨給年金 when the resource 臨時給付動作モード is
    ''' exactly 年金, and 臨時給付 otherwise. A value of 1 becomes 子育給付. Any other value, for example 2 or
    ''' -1, becomes 臨時給付.
    ''' </summary>
    Protected Function GetActionMode(ByVal intSystemMode As Integer) As ActionModeIndex       'システムモード識別子
        Select Case intSystemMode
            Case 0          '臨給・年金
                If My.Resources.臨時給付動作モード = "年金" Then
                    Return ActionModeIndex.臨給年金
                Else
                    Return ActionModeIndex.臨時給付
                End If
            Case 1          '子育給付
                Return ActionModeIndex.子育給付
            Case Else
                Return ActionModeIndex.臨時給付
        End Select
    End Function
    ''' <summary>
    ''' Follows the same login rule as ActionMode: mode 0 until a user ID is set.
    ''' </summary>
    Protected ReadOnly Property ColorMode As ColorModeIndex         '色モード識別子
        Get
            If String.IsNullOrEmpty(gobjユーザー.ユーザーID) = False Then
                Return Me.GetColorMode(gSystemMode)
            Else
                Return Me.GetColorMode(0)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Only 臨時給付 can switch to the verification colours. Its title text, the ini name 1 or else the
    ''' first resource title, is searched for テスト, and a match gives 臨給検証. For example, an ini name
    ''' containing テスト anywhere selects palette index 3. 臨給年金 never does, even if its title contains
    ''' that word.
    ''' </summary>
    Protected Function GetColorMode(ByVal intSystemMode As Integer) As ColorModeIndex       'システムモード識別子
        Dim intActionMode As ActionModeIndex = Me.GetActionMode(intSystemMode)
        Select Case intActionMode
            Case ActionModeIndex.臨時給付
                Dim strTitleText As String = Nothing
                If gobjIni情報 Is Nothing = False AndAlso String.IsNullOrEmpty(gobjIni情報.動作種別名称1) = False Then
                    strTitleText = gobjIni情報.動作種別名称1
                Else
                    strTitleText = Me.MODE_TITLE_TEXT(0)
                End If
                If strTitleText.IndexOf("テスト") >= 0 Then
                    Return ColorModeIndex.臨給検証
                Else
                    Return ColorModeIndex.臨時給付
                End If
            Case ActionModeIndex.子育給付
                Return ColorModeIndex.子育給付
            Case ActionModeIndex.臨給年金
                Return ColorModeIndex.臨給年金
            Case Else
                Return ColorModeIndex.臨時給付
        End Select
    End Function
#End Region

#Region "コントロールプロパティコピー"
    ''' <summary>
    ''' Maps a text box's horizontal alignment to the matching vertical-middle ContentAlignment of a
    ''' label; any other value falls back to MiddleLeft.
    ''' </summary>
    Private Function conversionAlignToLabel(ByRef intInputAlign As HorizontalAlignment) As ContentAlignment
        Select Case intInputAlign
            Case HorizontalAlignment.Left
                Return ContentAlignment.MiddleLeft
            Case HorizontalAlignment.Center
                Return ContentAlignment.MiddleCenter
            Case HorizontalAlignment.Right
                Return ContentAlignment.MiddleRight
            Case Else
                Return ContentAlignment.MiddleLeft
        End Select
    End Function

    ''' <summary>
    ''' Both overloads funnel into copyPropertyToLabel, so a Label or a ReadonlyText can stand in
    ''' for an input control at the same place and size.
    ''' </summary>
    Protected Sub CopyControlProperty(ByRef ctlSource As Control, ByRef lblTarget As Label)
        Me.copyPropertyToLabel(ctlSource, lblTarget)
    End Sub
    Protected Sub CopyControlProperty(ByRef ctlSource As Control, ByRef rotTarget As ReadonlyText)
        Me.copyPropertyToLabel(ctlSource, rotTarget)
    End Sub
    ''' <summary>
    ''' Copies the font, location and size first, then sets the border and text alignment according
    ''' to the source type. The fore colour comes from the form, not from the source, and the
    ''' transparent back lets the form background show through. For an unsupported source the method
    ''' exits after the geometry and colours, leaving the border and alignment untouched.
    ''' </summary>
    Private Sub copyPropertyToLabel(ByRef ctlSource As Control, ByRef ctlTarget As Control)
        ctlTarget.AutoSize = False
        ctlTarget.ForeColor = Me.ForeColor
        ctlTarget.BackColor = Color.Transparent
        ctlTarget.Font = ctlSource.Font
        ctlTarget.Location = ctlSource.Location
        ctlTarget.Size = ctlSource.Size
        '引き継ぐ
        Dim borderResult As System.Windows.Forms.BorderStyle = BorderStyle.None
        Dim alignResult As System.Drawing.ContentAlignment = Drawing.ContentAlignment.MiddleLeft                                       'ラベル上の文字アライン
        If TypeOf ctlSource Is TextBox OrElse TypeOf ctlSource Is TextBoxNumber OrElse TypeOf ctlSource Is TextBoxKana OrElse TypeOf ctlSource Is TextBoxDate Then
            borderResult = BorderStyle.FixedSingle
            alignResult = Me.conversionAlignToLabel(DirectCast(ctlSource, TextBox).TextAlign)
        ElseIf TypeOf ctlSource Is CheckBox OrElse TypeOf ctlSource Is RadioButton Then
            borderResult = BorderStyle.None
            Dim intCheckAlign As ContentAlignment
            If TypeOf ctlSource Is CheckBox Then
                intCheckAlign = DirectCast(ctlSource, CheckBox).CheckAlign
            Else
                intCheckAlign = DirectCast(ctlSource, RadioButton).CheckAlign
            End If
            ' For check and radio sources, the label is moved off the check glyph by a quarter of
            ' the font size, rounded by Math.Round to the nearest even number. A 12 pt font gives
            ' 3, and 10 pt gives 2.5, which rounds to 2. A middle-left or centred glyph moves the
            ' left edge in and narrows the label. Middle-right only narrows it. Top alignments
            ' move the top down and shorten it, and bottom alignments only shorten it.
            Dim intShiftValue As Integer = Math.Round(ctlSource.Font.Size * 0.25)
            Select Case intCheckAlign
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter
                    ctlTarget.Left += intShiftValue
                    ctlTarget.Width -= intShiftValue
                Case ContentAlignment.MiddleRight
                    ctlTarget.Width -= intShiftValue
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    ctlTarget.Top += intShiftValue
                    ctlTarget.Height -= intShiftValue
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    ctlTarget.Height -= intShiftValue
            End Select
            ' The text alignment is copied as is, because ButtonBase already uses
            ' ContentAlignment.
            alignResult = DirectCast(ctlSource, ButtonBase).TextAlign
        ElseIf TypeOf ctlSource Is NumericUpDown Then
            borderResult = BorderStyle.FixedSingle
            alignResult = Me.conversionAlignToLabel(DirectCast(ctlSource, NumericUpDown).TextAlign)
        Else
            Exit Sub
        End If

        If TypeOf ctlTarget Is Label Then
            DirectCast(ctlTarget, Label).BorderStyle = borderResult
            DirectCast(ctlTarget, Label).TextAlign = alignResult
        ElseIf TypeOf ctlTarget Is ReadonlyText Then
            DirectCast(ctlTarget, ReadonlyText).BorderStyle = borderResult
            DirectCast(ctlTarget, ReadonlyText).TextAlign = alignResult
        End If
    End Sub
#End Region

#Region "データベース関連"
    ''' <summary>
    ''' Uses the current gSystemMode as the mode.
    ''' </summary>
    Protected Function FormatPayInfo(ByRef intFamilyCode As Long) As Boolean
        Return Me.FormatPayInfo(intFamilyCode, gSystemMode)
    End Function
    ''' <summary>
    ''' Soft-deletes the family's rows in two tables in turn: transfer information on pass 0 and the
    ''' refund account on pass 1. Each pass sets 削除フラグ to '1' for the given mode and family code,
    ''' then writes a history entry, passing True only on pass 0. The first failure shows a message
    ''' and ends the loop, so a failure on pass 1 leaves pass 0 already applied. The result is that
    ''' of the last step that ran.
    ''' </summary>
    Protected Function FormatPayInfo(ByRef intFamilyCode As Long, ByRef intSystemMode As Integer) As Boolean
        Dim bolResult As Boolean = True
        Dim intLoop As Integer
        For intLoop = 0 To 1 Step 1
            Dim strSQL As String
            If intLoop = 0 Then
                strSQL = "UPDATE " & TableAccept("振込情報") & " SET"
            Else
                strSQL = "UPDATE " & TableAccept("返金口座情報") & " SET"
            End If
            strSQL &= " [削除フラグ]='1'"
            strSQL &= " WHERE [種別コード]=" & intSystemMode.ToString
            strSQL &= " AND [世帯コード]=" & intFamilyCode.ToString
            strSQL &= ";"
            bolResult = gobjDB.DbExecute(strSQL, 60)
            If bolResult = False Then
                Me.ShowErrorMessageDB("振込情報の初期化処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
            If bolResult = True Then
                bolResult = gobjHistory.BatchTargetSavePayInfo(intLoop = 0, intSystemMode, intFamilyCode, HistoryAction.UPDATE)
                If bolResult = False Then
                    Me.ShowErrorMessageDB("振込情報の初期化処理中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
            If bolResult = False Then
                Exit For
            End If
        Next
        Return bolResult
    End Function
    Protected Function FormatPersonDecline(ByRef intFamilyCode As Long) As Boolean
        Return Me.FormatPersonDecline(intFamilyCode, gSystemMode)
    End Function
    Protected Function FormatPersonDecline(ByRef intFamilyCode As Long, ByRef intSystemMode As Integer) As Boolean
        Return True
    End Function
    Protected Function FormatProvision(ByRef intFamilyCode As Long) As Boolean
        Return Me.FormatProvision(intFamilyCode, gSystemMode)
    End Function
    ''' <summary>
    ''' Resets the family's provision row with the SET list from GetFormatProvisionValueSql and then
    ''' writes a history entry. A failed update skips the history step. Either failure shows the
    ''' message and returns False.
    ''' </summary>
    Protected Function FormatProvision(ByRef intFamilyCode As Long, ByRef intSystemMode As Integer) As Boolean
        Dim strSQL As String = "UPDATE " & TableAccept("定額給付情報") & " SET "
        strSQL &= GetFormatProvisionValueSql()
        strSQL &= " WHERE [種別コード]=" & intSystemMode.ToString
        strSQL &= " AND [世帯コード]=" & intFamilyCode.ToString
        strSQL &= ";"
        Dim bolResult As Boolean = gobjDB.DbExecute(strSQL, 60)
        If bolResult = False Then
            Me.ShowErrorMessageDB("給付情報の初期化処理中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        If bolResult = True Then
            bolResult = gobjHistory.BatchTargetSaveProvision(intSystemMode, intFamilyCode, HistoryAction.UPDATE)
            If bolResult = False Then
                Me.ShowErrorMessageDB("給付情報の初期化処理中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If
        Return bolResult
    End Function
    ''' <summary>
    ''' Builds ComboItemAttribute entries from the add-item view, ordered by キー１. Each entry starts
    ''' with a Value of 0, supplied by the query itself. The result is an empty list when the view
    ''' has no rows, and Nothing after any failure, by which point the error has already been shown.
    ''' </summary>
    Protected Function GetAddItemCodeMaster() As ArrayList
        Dim dscatResult As ArrayList = Nothing              '加算対象一覧データ
        Dim bolResult As Boolean                            'データ取得処理結果
        Dim strSQL As String = "SELECT " _
                & " [キー１]AS[Code]" _
                & ",[翻訳１]AS[Display]" _
                & ",[属性２]AS[Attribute]" _
                & ",(0)AS[Value]" _
                & " FROM " & TableAccept("v項目名_加算対象項目") _
                & " ORDER BY [キー１] ASC;"
        Dim rsResult As Recordset = Nothing                 'SQL検索結果
        bolResult = gobjDB.RsSelect(strSQL, rsResult, 60)  'データ取得処理結果
        If bolResult = True Then
            Try
                dscatResult = New ArrayList
                Do Until rsResult.EOF = True
                    Dim strCode As String = Me.GetDBString(rsResult.Fields("Code").Value)           '項目コード
                    Dim strDisplay As String = Me.GetDBString(rsResult.Fields("Display").Value)     '項目表示名称
                    Dim chrAttribute As Char = Me.GetDBChar(rsResult.Fields("Attribute").Value)     '項目属性
                    Dim intValue As Integer = Me.GetDBInteger(rsResult.Fields("Value").Value)       'デフォルト値
                    dscatResult.Add(New ComboItemAttribute(strDisplay, strCode, chrAttribute, intValue))
                    rsResult.MoveNext()
                Loop
            Catch ex As Exception
                Me.ShowErrorMessageDB("加算対象項目の候補取得中にエラーが発生しました。", ex.Message)
                bolResult = False
            Finally
                rsResult.Close()
            End Try
        Else
            Me.ShowErrorMessageDB("加算対象項目の候補取得中にエラーが発生しました。", gobjDB.エラー内容)
        End If
        rsResult = Nothing
        ' A list partly filled before a read error is discarded, so callers never receive an
        ' incomplete list.
        If bolResult = False AndAlso dscatResult Is Nothing = False Then
            dscatResult.Clear()
            dscatResult = Nothing
        End If
        Return dscatResult
    End Function
    ''' <summary>
    ''' The GetDB helpers forward to gobjDBRelate, so derived forms convert recordset values the
    ''' same way everywhere. The two-argument overloads pass their extra value through unchanged.
    ''' </summary>
    Protected Function GetDBChar(ByVal Value As Object) As Char
        Return gobjDBRelate.GetDBChar(Value)
    End Function
    Protected Function GetDBDate(ByVal Value As Object) As Date
        Return gobjDBRelate.GetDBDate(Value)
    End Function
    Protected Function GetDBInteger(ByVal Value As Object) As Integer
        Return gobjDBRelate.GetDBInteger(Value)
    End Function
    Protected Function GetDBInteger(ByVal Value As Object, ByRef intNullValue As Integer) As Integer
        Return gobjDBRelate.GetDBInteger(Value, intNullValue)
    End Function
    Protected Function GetDBLong(ByVal Value As Object) As Long
        Return gobjDBRelate.GetDBLong(Value)
    End Function
    Protected Function GetDBLong(ByVal Value As Object, ByRef lngNullValue As Long) As Long
        Return gobjDBRelate.GetDBLong(Value, lngNullValue)
    End Function
    Protected Function GetDBProgressCode(ByVal Value As Object) As ProgressCode
        Return gobjDBRelate.GetDBProgressCode(Value)
    End Function
    Protected Function GetDBString(ByVal Value As Object) As String
        Return gobjDBRelate.GetDBString(Value)
    End Function

    ''' <summary>
    ''' Leading and trailing backslashes are stripped from the folder name first, because
    ''' Path.Combine treats a leading backslash as a rooted path and would drop the application
    ''' folder. A copy in the custom subfolder is preferred: for a.xls the result is the application
    ''' folder plus Xls\custom\a.xls when that file exists. Otherwise it is Xls\a.xls, returned
    ''' without checking that it exists.
    ''' </summary>
    Protected Function GetExcelSourceFilePath(ByRef strFileName As String) As String
        Dim strDirectory As String = "\Xls\"
        If strDirectory.Chars(0) = "\"c Then
            strDirectory = strDirectory.Substring(1)
        End If
        If strDirectory.Chars(strDirectory.Length - 1) = "\"c Then
            strDirectory = strDirectory.Substring(0, strDirectory.Length - 1)
        End If
        Dim strResult As String = System.IO.Path.Combine(System.IO.Path.Combine(My.Application.Info.DirectoryPath, strDirectory), System.IO.Path.Combine("custom", strFileName))
        If System.IO.File.Exists(strResult) = False Then
            strResult = System.IO.Path.Combine(System.IO.Path.Combine(My.Application.Info.DirectoryPath, strDirectory), strFileName)
        End If
        Return strResult
    End Function
    ''' <summary>
    ''' Copies the template into the PRTTEMP folder under the application folder and returns the
    ''' copy's path. A failure to create the folder is ignored here and shows up later as a copy
    ''' error. An existing copy has its read-only flag cleared and is deleted first. A read-only
    ''' copy is then set to Normal, so the caller can open it for writing.
    ''' </summary>
    Protected Function GetExcelTempFilePath(ByRef strSourceFilePath As String) As String
        Dim exResult As Exception = Nothing
        Dim strDirectory As String = "\PRTTEMP\"
        If strDirectory.Chars(0) = "\"c Then
            strDirectory = strDirectory.Substring(1)
        End If
        If strDirectory.Chars(strDirectory.Length - 1) = "\"c Then
            strDirectory = strDirectory.Substring(0, strDirectory.Length - 1)
        End If
        Dim strResult As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, strDirectory)
        If System.IO.Directory.Exists(strResult) = False Then
            Try
                System.IO.Directory.CreateDirectory(strResult)
            Catch ex As Exception
            End Try
        End If
        strResult = System.IO.Path.Combine(strResult, System.IO.Path.GetFileName(strSourceFilePath))
        Try
            Dim atrCopy As System.IO.FileAttributes
            If System.IO.File.Exists(strResult) = True Then
                Dim atrExist As System.IO.FileAttributes = System.IO.File.GetAttributes(strResult)
                If (atrExist And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                    System.IO.File.SetAttributes(strResult, atrExist And (Not System.IO.FileAttributes.ReadOnly))
                End If
                System.IO.File.Delete(strResult)
            End If
            System.IO.File.Copy(strSourceFilePath, strResult, True)
            atrCopy = System.IO.File.GetAttributes(strResult)
            If (atrCopy And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                System.IO.File.SetAttributes(strResult, System.IO.FileAttributes.Normal)
            End If
        Catch ex As Exception
            exResult = ex
            strResult = Nothing
        End Try
        ' The exception caught above is thrown again here, so callers receive the IO error rather
        ' than a Nothing path.
        If exResult Is Nothing = False Then
            Throw exResult
        End If
        Return strResult
    End Function
    ''' <summary>
    ''' Returns only the SET list, without the SET keyword or a WHERE, so that FormatProvision can
    ''' append its own conditions. It sets 状態フラグ back to '1' and nulls the listed date, result,
    ''' amount and reason columns of the provision row.
    ''' </summary>
    Protected Function GetFormatProvisionValueSql() As String
        Dim strResult As String = "[状態フラグ]='" & (1).ToString & "'"
        strResult &= ",[返戻日]=NULL,[返戻理由]=NULL,[再発送日]=NULL,[受付日]=NULL,[口座情報登録日]=NULL"
        strResult &= ",[審査日]=NULL,[審査結果]=NULL,[審査日時]=NULL,[不備理由]=NULL,[支給通知書発送日]=NULL"
        strResult &= ",[振込み予定日]=NULL,[振込み日]=NULL,[振込み結果]=NULL,[振込み障害理由]=NULL"
        strResult &= ",[給付方法]=NULL,[給付額計]=NULL,[受付場所コード]=NULL,[受付端末]=NULL,[辞退日]=NULL"
        strResult &= ",[返金日]=NULL,[返金理由]=NULL,[返金依頼書発送日]=NULL,[返金受領書発送日]=NULL,[返金対象登録日]=NULL,[返金口座登録日]=NULL,[返金データ作成日]=NULL"
        strResult &= ",[勧奨通知送付日]=NULL,[不備通知送付日]=NULL,[申請書転送日]=NULL,[勧奨通知転送日]=NULL"
        strResult &= ",[再送付番号]=NULL"
        strResult &= ",[申請勧奨不達]=NULL,[組戻し理由]=NULL"
        Return strResult
    End Function

    ''' <summary>
    ''' Parses the text with C日付.TryParse and keeps only the precision the text shows, judged by its
    ''' last character. Text ending in 年 gives yyyy, text ending in 月 gives yyyyMM, and anything
    ''' else gives yyyyMMdd, all in the Western calendar. Null, empty or unparsable text gives an
    ''' empty string.
    ''' </summary>
    Protected Function GetSqlDateTextValue(ByRef strDateText As String) As String       '西暦日付文字列取得
        If String.IsNullOrEmpty(strDateText) = False Then
            Dim datParse As Date = Nothing
            If C日付.TryParse(strDateText, datParse) = True Then
                Select Case strDateText.Chars(strDateText.Length - 1)
                    Case "年"c
                        Return C日付.西暦変換(datParse, "yyyy")
                    Case "月"c
                        Return C日付.西暦変換(datParse, "yyyyMM")
                    Case Else
                        Return C日付.西暦変換(datParse, "yyyyMMdd")
                End Select
            End If
        End If
        Return String.Empty
    End Function
    Protected Function GetSqlDateValue(ByVal Value As Date) As String
        Return gobjDBRelate.GetSqlDateValue(Value)
    End Function
    Protected Function GetSqlDateValueString(ByVal Value As Date) As String
        Return gobjDBRelate.GetSqlDateValueString(Value)
    End Function
    Protected Function GetSqlFieldCalcAge(ByRef FieldName As String) As String
        Return gobjDBRelate.GetSqlFieldCalcAge(FieldName)
    End Function
    Protected Function GetSqlFieldCharToDate(ByRef FieldName As String) As String
        Return gobjDBRelate.GetSqlFieldCharToDate(FieldName)
    End Function
    Protected Function GetSqlFieldGetChangesText(ByRef FieldName As String) As String
        Return gobjDBRelate.GetSqlFieldGetChangesText(FieldName)
    End Function
    ''' <summary>
    ''' Builds a quoted LIKE pattern. Single quotes are doubled, the wildcard characters %, [, ] and
    ''' _ are prefixed with a tab, and an ESCAPE clause naming the tab is added only when something
    ''' was escaped. intKind 0 gives a prefix match, a positive value a suffix match, and a negative
    ''' value a contains match. Example: A_B with kind 0 becomes 'A&lt;tab&gt;_B%' ESCAPE
    ''' '&lt;tab&gt;', and abc with kind -1 becomes '%abc%'.
    ''' </summary>
    Protected Function GetSQLOutWild(ByVal strWord As String, ByRef intKind As Integer) As String
        Dim bolEscapeUse As Boolean = False
        If strWord.IndexOf("'"c) >= 0 Then
            strWord = strWord.Replace("'", "''")
        End If
        If strWord.IndexOf("%"c) >= 0 Then
            strWord = strWord.Replace("%", vbTab & "%")
            bolEscapeUse = True
        End If
        If strWord.IndexOf("["c) >= 0 Then
            strWord = strWord.Replace("[", vbTab & "[")
            bolEscapeUse = True
        End If
        If strWord.IndexOf("]"c) >= 0 Then
            strWord = strWord.Replace("]", vbTab & "]")
            bolEscapeUse = True
        End If
        If strWord.IndexOf("_"c) >= 0 Then
            strWord = strWord.Replace("_", vbTab & "_")
            bolEscapeUse = True
        End If
        If intKind = 0 Then
            strWord = strWord & "%"
        ElseIf intKind > 0 Then
            strWord = "%" & strWord
        Else
            strWord = "%" & strWord & "%"
        End If
        If bolEscapeUse = True Then
            strWord = "'" & strWord & "' ESCAPE '" & vbTab & "'"
        Else
            strWord = "'" & strWord & "'"
        End If
        Return strWord
    End Function
    ''' <summary>
    ''' These forward the municipality name to gobjDBRelate, and for ordering also the current
    ''' gSystemMode. The overloads without a table name pass an empty string in its place.
    ''' </summary>
    Protected Function GetSqlOrderFamilyPerson() As String
        Return gobjDBRelate.GetSqlOrderFamilyPerson(Me.GOVERNMENT_NAME, gSystemMode, String.Empty)
    End Function
    Protected Function GetSqlOrderFamilyPerson(ByRef strTableName As String) As String
        Return gobjDBRelate.GetSqlOrderFamilyPerson(Me.GOVERNMENT_NAME, gSystemMode, strTableName)
    End Function
    Protected Function GetSqlWhereFamilyPerson(ByRef intFamilyCode As Long) As String
        Return Me.GetSqlWhereFamilyPerson(intFamilyCode, String.Empty)
    End Function
    Protected Function GetSqlWhereFamilyPerson(ByRef intFamilyCode As Long, ByRef strTableName As String) As String
        Return gobjDBRelate.GetSqlWhereFamilyPerson(Me.GOVERNMENT_NAME, intFamilyCode, strTableName)
    End Function
    Protected Function GetSqlWhereTargetChildren() As String
        Return gobjDBRelate.GetSqlWhereTargetChildren()
    End Function
    ''' <summary>
    ''' Table helpers resolve a logical table name through gobjDBRelate. Every query built in this
    ''' class goes through TableAccept.
    ''' </summary>
    Protected Function TableAccept(ByRef strTableName As String) As String
        Return gobjDBRelate.TableAccept(strTableName)
    End Function
    Protected Function TableRecipient(ByRef strTableName As String) As String
        Return gobjDBRelate.TableRecipient(strTableName)
    End Function
    Protected Function TableMemo(ByRef strTableName As String) As String
        Return gobjDBRelate.TableMemo(strTableName)
    End Function
#End Region

#Region "ラジオボタン"
    ''' <summary>
    ''' Returns the string Tag of the first checked radio button among the panel's direct children.
    ''' The result is Nothing when none is checked, and also when the checked button has no string
    ''' Tag, because the loop stops at the first checked button either way.
    ''' </summary>
    Protected Function GetRadioSelectValue(ByRef pnlTarget As Panel) As String
        Dim strResult As String = Nothing
        Dim CheckControl As System.Windows.Forms.Control
        For Each CheckControl In pnlTarget.Controls
            If TypeOf CheckControl Is RadioButton Then
                Dim radSet As RadioButton = DirectCast(CheckControl, RadioButton)
                If radSet.Checked = True Then
                    If CheckControl.Tag Is Nothing OrElse TypeOf CheckControl.Tag Is String = False Then
                        Exit For
                    Else
                        strResult = DirectCast(CheckControl.Tag, String)
                        Exit For
                    End If
                End If
            End If
        Next
        Return strResult
    End Function
    ''' <summary>
    ''' Checks each radio button whose string Tag equals strValue and unchecks the others, including
    ''' those without a string Tag. A value that matches no Tag leaves every button unchecked.
    ''' </summary>
    Protected Sub SetRadioSelectValue(ByRef pnlTarget As Panel, ByRef strValue As String)
        Dim CheckControl As System.Windows.Forms.Control
        For Each CheckControl In pnlTarget.Controls
            If TypeOf CheckControl Is RadioButton Then
                Dim radSet As RadioButton = DirectCast(CheckControl, RadioButton)
                If CheckControl.Tag Is Nothing OrElse TypeOf CheckControl.Tag Is String = False Then
                    radSet.Checked = False
                Else
                    radSet.Checked = DirectCast(CheckControl.Tag, String).Equals(strValue)
                End If
            End If
        Next
    End Sub
#End Region

#Region "日付"
    ''' <summary>
    ''' Date.MinValue stands for no date and gives an empty string. Any other date is formatted by
    ''' C日付.和暦変換 with the gy.M.d pattern.
    ''' </summary>
    Protected Function GetSearchFormatBD(ByRef datValue As Date) As String
        If datValue <> Date.MinValue Then
            Return C日付.和暦変換(datValue, "gy.M.d", 1)
        End If
        Return String.Empty
    End Function
#End Region

#Region "コンボボックス"
    ''' <summary>
    ''' Sets the header text, then rebuilds the combo list. The list starts with a blank item, or
    ''' （なし） for 組戻理由I, followed by the rows of the view named v項目名_ plus the identifier, ordered by
    ''' キー１, with 翻訳１ shown and キー１ as the value. 不達状態I has no view and gets two fixed items whose
    ''' values come from GetNotReachDBValue. An unlisted kind returns False with the combo
    ''' untouched.
    ''' </summary>
    Protected Function SetReasonCombobox(ByRef intKind As ReasonItemKind, ByVal cmbTarget As ComboBox, ByVal lblTargetHeader As Label) As Boolean
        Dim strIdentifierName As String = Nothing                           '取得識別名称
        Dim dscatResult As ArrayList                                        'データリスト
        Dim bolResult As Boolean
        Select Case intKind
            Case ReasonItemKind.組戻理由I
                lblTargetHeader.Text = "組み戻し"
                strIdentifierName = "組戻し理由"
            Case ReasonItemKind.不達状態I
                lblTargetHeader.Text = "不達状態"
            Case ReasonItemKind.返戻理由I
                lblTargetHeader.Text = "返戻理由"
                strIdentifierName = "返戻理由"
            Case ReasonItemKind.不備理由I
                lblTargetHeader.Text = "不備理由"
                strIdentifierName = "不備理由"
            Case ReasonItemKind.障害理由I
                lblTargetHeader.Text = "障害理由"
                strIdentifierName = "振込み障害理由"
            Case ReasonItemKind.返金理由I
                lblTargetHeader.Text = "返金理由"
                strIdentifierName = "返金理由"
            Case Else
                Return False
        End Select
        bolResult = True
        ' DataSource is cleared before Items.Clear because a bound ComboBox does not allow its
        ' Items to be modified.
        cmbTarget.DataSource = Nothing
        cmbTarget.Items.Clear()
        dscatResult = New ArrayList
        Select Case intKind
            Case ReasonItemKind.組戻理由I
                dscatResult.Add(New ComboItemString("（なし）", String.Empty))
            Case Else
                dscatResult.Add(New ComboItemString(String.Empty, String.Empty))
        End Select
        If String.IsNullOrEmpty(strIdentifierName) = False Then
            ' Without a connection the method returns False, leaving the combo emptied and
            ' unbound, before the list is bound or Tag is set.
            If gobjDB Is Nothing OrElse gobjDBRelate Is Nothing Then
                Return False
            End If
            Dim strSQL As String = "SELECT * FROM " & TableAccept("v項目名_" & strIdentifierName) & " ORDER BY [キー１] ASC;"
            Dim rsResult As Recordset = Nothing
            bolResult = gobjDB.RsSelect(strSQL, rsResult, 60)
            ' A failed query still binds the list with only the leading item and returns False. A
            ' read error shows the message and binds whatever rows were read before it, also
            ' returning False.
            If bolResult = True Then
                Try
                    Do Until rsResult.EOF = True
                        dscatResult.Add(New ComboItemString(Me.GetDBString(rsResult.Fields("翻訳１").Value), Me.GetDBString(rsResult.Fields("キー１").Value)))
                        rsResult.MoveNext()
                    Loop
                Catch ex As Exception
                    Me.ShowErrorMessageDB(lblTargetHeader.Text & "の候補取得中にエラーが発生しました。", ex.Message)
                    bolResult = False
                Finally
                    rsResult.Close()
                End Try
            Else
                Me.ShowErrorMessageDB(lblTargetHeader.Text & "の候補取得中にエラーが発生しました。", gobjDB.エラー内容)
            End If
            rsResult = Nothing
        End If
        If String.IsNullOrEmpty(strIdentifierName) Then
            Select Case intKind
                Case ReasonItemKind.不達状態I
                    dscatResult.Add(New ComboItemString("申請書勧奨通知が不達で戻ってきた", gobjDBRelate.GetNotReachDBValue(True)))
                    dscatResult.Add(New ComboItemString("不達情報なし", gobjDBRelate.GetNotReachDBValue(False)))
            End Select
        End If
        cmbTarget.DataSource = dscatResult
        cmbTarget.DisplayMember = "Display"                     '表示フィールド
        cmbTarget.ValueMember = "Code"                    '選択された項目のデータ値
        ' Tag receives the ReasonItemKind, which ties the combo to the kind of list it was filled
        ' with.
        cmbTarget.Tag = intKind
        Return bolResult
    End Function
    ''' <summary>
    ''' Calls the two-argument overload without a label, which turns an empty selection into an
    ''' empty string without showing a message.
    ''' </summary>
    Protected Function GetValueCombobox(ByVal cmbTarget As ComboBox) As String
        Return (Me.GetValueCombobox(cmbTarget, Nothing))
    End Function
    ''' <summary>
    ''' Reads the Code of the selected item, so the items must be ComboItemString instances. With a
    ''' label, an empty or missing selection shows a prompt naming the label, moves focus to the
    ''' combo and returns that empty or Nothing value. Without a label it returns an empty string.
    ''' </summary>
    Protected Function GetValueCombobox(ByVal cmbTarget As ComboBox, ByVal lblTargetHeader As Label) As String

        Dim strResult As String = Nothing
        If cmbTarget.SelectedIndex >= 0 And cmbTarget.SelectedIndex < cmbTarget.Items.Count Then
            strResult = DirectCast(cmbTarget.SelectedItem, ComboItemString).Code
        End If
        If String.IsNullOrEmpty(strResult) = True Then
            If lblTargetHeader Is Nothing = False Then
                Me.ShowErrorMessageInput(lblTargetHeader.Text & "を選択してください。")
                cmbTarget.Select()
            Else
                strResult = String.Empty
            End If
        End If
        Return strResult
    End Function
#End Region

#Region "給付・返金対象"
    ''' <summary>
    ''' Decides which progress code to store from the amounts and flags of the first intFamilyCount
    ''' members. If someone has a positive amount and every such member declined, the result is 辞退P.
    ''' Otherwise, if bolRescission is given and every such member is marked not paid, the result is
    ''' ResultRescission. In all other cases it is intSetProgress. Example: pay {0, 3000, 2000} with
    ''' decline {False, True, True} gives 辞退P.
    ''' </summary>
    Protected Function GetValueSetProgress(ByRef intNowProgress As ProgressCode, ByRef intSetProgress As ProgressCode, ByRef intFamilyCount As Integer, ByRef intPay() As Integer, ByRef bolDecline() As Boolean, ByRef bolRescission() As Boolean, ByRef isShowMessage As Boolean) As ProgressCode
        Dim bolChangeTrivial As Boolean = False
        Dim intChenkLoop As Integer
        For intChenkLoop = 0 To intFamilyCount - 1 Step 1
            If intPay(intChenkLoop) > 0 Then
                bolChangeTrivial = True
                Exit For
            End If
        Next
        ''★給付・辞退

        Dim isChangeTrivial As Boolean = True
        ' When no member has a positive amount, both tests are skipped and intSetProgress comes
        ' back unchanged: isChangeTrivial stays True, and the non-payment test requires
        ' bolChangeTrivial.
        If bolChangeTrivial = True Then
            isChangeTrivial = False
            For intChenkLoop = 0 To intFamilyCount - 1 Step 1
                If intPay(intChenkLoop) > 0 AndAlso bolDecline(intChenkLoop) = False Then
                    isChangeTrivial = True
                    Exit For
                End If
            Next
        End If
        If isChangeTrivial = False Then
            ' With isShowMessage, a forced result is confirmed only when the current progress
            ' differs from it. A No answer returns ProgressCode.None so the caller can abandon the
            ' registration.
            If isShowMessage = True Then
                If intNowProgress <> ProgressCode.辞退P Then
                    If MessageBox.Show("全ての給付対象者が辞退しています。" & vbCrLf _
                            & "登録を行いますか？", Me.Text, MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                        Return ProgressCode.None
                    End If
                End If
            End If
            Return ProgressCode.辞退P
        End If

        ' A bolRescission of Nothing skips this test. Example: pay {3000, 2000} with no declines
        ' and rescission {True, True} gives ResultRescission. With rescission {True, False} the
        ' second member still counts, so intSetProgress is returned.
        If bolChangeTrivial = True AndAlso bolRescission Is Nothing = False Then
            Dim bolResultChange As Boolean = False
            bolResultChange = True
            If bolChangeTrivial = True Then
                bolResultChange = False
                For intChenkLoop = 0 To intFamilyCount - 1 Step 1
                    If intPay(intChenkLoop) > 0 AndAlso bolRescission(intChenkLoop) = False Then
                        bolResultChange = True
                        Exit For
                    End If
                Next
            End If
            If bolResultChange = False Then
                If isShowMessage = True Then
                    If intNowProgress <> ProgressCode.ResultRescission Then
                        If MessageBox.Show("全ての給付対象者が不支給となっています。" & vbCrLf _
                                & "登録を行いますか？", Me.Text, MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                            Return ProgressCode.None
                        End If
                    End If
                End If
                Return ProgressCode.ResultRescission
            End If
        End If

        Return intSetProgress
    End Function

    ''' <summary>
    ''' Sums the positive amounts of members who neither declined nor are marked not paid, so both
    ''' flag arrays need at least intFamilyCount entries. Example: pay {3000, 2000, 0}, decline
    ''' {False, True, False} and rescission all False give 3000.
    ''' </summary>
    Protected Function GetValuePaySum(ByRef intFamilyCount As Integer, ByRef intPay() As Integer, ByRef bolDecline() As Boolean, ByRef bolRescission() As Boolean) As Integer
        Dim intSumAmount As Integer = 0
        Dim intAmountLoop As Integer
        For intAmountLoop = 0 To intFamilyCount - 1 Step 1
            If bolDecline(intAmountLoop) = False AndAlso bolRescission(intAmountLoop) = False Then
                If intPay(intAmountLoop) > 0 Then
                    intSumAmount += intPay(intAmountLoop)
                End If
            End If
        Next
        Return intSumAmount
    End Function

    ''' <summary>
    ''' Counts members with a positive amount who are not marked not paid; declined members still
    ''' count here. When bolRescission is Nothing the count is 0.
    ''' </summary>
    Protected Function GetValueTargetCount(ByRef intFamilyCount As Integer, ByRef intPay() As Integer, ByRef bolRescission() As Boolean) As Integer
        Dim intSumCount As Integer = 0
        If bolRescission Is Nothing = False Then
            Dim intCountLoop As Integer
            For intCountLoop = 0 To intFamilyCount - 1 Step 1
                If intPay(intCountLoop) > 0 AndAlso bolRescission(intCountLoop) = False Then
                    intSumCount += 1
                End If
            Next
        End If
        Return intSumCount
    End Function
#End Region

#Region "メッセージ表示"
    ''' <summary>
    ''' Shows a plain message box without logging, and nothing at all for an empty message. The
    ''' shorter overloads use the Asterisk icon.
    ''' </summary>
    Protected Sub ShowErrorMessageCommon(ByRef strMessage As String)
        Me.ShowErrorMessageCommon(strMessage, String.Empty, MessageBoxIcon.Asterisk)
    End Sub
    Protected Sub ShowErrorMessageCommon(ByRef strMessage As String, ByRef strTitle As String)
        Me.ShowErrorMessageCommon(strMessage, strTitle, MessageBoxIcon.Asterisk)
    End Sub
    Protected Sub ShowErrorMessageCommon(ByRef strMessage As String, ByRef strTitle As String, ByRef icoIcon As MessageBoxIcon)
        If String.IsNullOrEmpty(strMessage) = False Then
            MessageBox.Show(strMessage, strTitle, MessageBoxButtons.OK, icoIcon)
        End If
    End Sub
    ''' <summary>
    ''' Database errors default to the Exclamation icon and, when no title is given, to the fixed
    ''' database error title. They then pass through ShowErrorMessageException, so they are also
    ''' logged.
    ''' </summary>
    Protected Sub ShowErrorMessageDB(ByRef strMessage As String, ByRef strException As String)
        Me.ShowErrorMessageDB(strMessage, strException, Nothing, MessageBoxIcon.Exclamation)
    End Sub
    Protected Sub ShowErrorMessageDB(ByRef strMessage As String, ByRef strException As String, ByRef strTitle As String)
        Me.ShowErrorMessageDB(strMessage, strException, strTitle, MessageBoxIcon.Exclamation)
    End Sub
    Protected Sub ShowErrorMessageDB(ByRef strMessage As String, ByRef strException As String, ByRef strTitle As String, ByRef icoIcon As MessageBoxIcon)
        Dim strSetTitle As String = strTitle
        If String.IsNullOrEmpty(strSetTitle) Then
            strSetTitle = ERROR_MESSAGE_TITLE_DB
        End If
        Me.ShowErrorMessageException(strMessage, strException, strSetTitle, icoIcon)
    End Sub
    Protected Sub ShowErrorMessageException(ByRef strMessage As String, ByRef strException As String, ByRef strTitle As String)
        Me.ShowErrorMessageException(strMessage, strException, strTitle, MessageBoxIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' Joins the message and the exception text on separate lines, or uses whichever one is not
    ''' empty; when both are empty, nothing is logged or shown. The text is written to gobjErrorLog
    ''' before the box appears, so the log holds it even while the box stays open.
    ''' </summary>
    Protected Sub ShowErrorMessageException(ByRef strMessage As String, ByRef strException As String, ByRef strTitle As String, ByRef icoIcon As MessageBoxIcon)
        Dim strShowMessage As String = Nothing
        If String.IsNullOrEmpty(strMessage) = False AndAlso String.IsNullOrEmpty(strException) = False Then
            strShowMessage = strMessage & vbCrLf & strException
        ElseIf String.IsNullOrEmpty(strMessage) = False Then
            strShowMessage = strMessage
        ElseIf String.IsNullOrEmpty(strException) = False Then
            strShowMessage = strException
        End If
        If String.IsNullOrEmpty(strShowMessage) = False Then
            gobjErrorLog.WriteErrorMessage(strShowMessage, strTitle)
            MessageBox.Show(strShowMessage, strTitle, MessageBoxButtons.OK, icoIcon)
        End If
    End Sub
    ''' <summary>
    ''' Input prompts use the fixed input-check title and are not logged.
    ''' </summary>
    Protected Sub ShowErrorMessageInput(ByRef strMessage As String)
        If String.IsNullOrEmpty(strMessage) = False Then
            MessageBox.Show(strMessage, ERROR_MESSAGE_TITLE_INPUT, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
    ''' <summary>
    ''' Informational counterpart of ShowErrorMessageCommon, with the same rule that an empty
    ''' message shows nothing.
    ''' </summary>
    Protected Sub ShowInformationMessage(ByRef strMessage As String, ByRef strTitle As String)
        If String.IsNullOrEmpty(strMessage) = False Then
            MessageBox.Show(strMessage, strTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
#End Region

End Class
