''' <summary>
''' ホストシステム項目設定管理クラス
''' </summary>
Public Class Cホスト項目設定管理

    ''' <summary>
    ''' Set once by the constructor. When True, 設定チェック marks two details at the same start column
    ''' that share a non-empty 該当値, and the check fails.
    ''' </summary>
    Private m該当値同一エラー使用 As Boolean
    ''' <summary>
    ''' When True, 設定チェック marks every detail with an empty 該当値, but only at start columns that hold
    ''' two or more details.
    ''' </summary>
    Private m該当値未設定複数項目エラー使用 As Boolean
#Region "各オブジェクトからの共有部分"
    ''' <summary>
    ''' Holds the last error text. It is copied from a lookup manager when 項目名データ検索実行 fails, or from
    ''' the transfer manager when the household lookup fails. Callers read it through エラー内容.
    ''' </summary>
    Private mstrエラー内容 As String

    ''' <summary>
    ''' Written twice by 項目名データ検索実行. First it takes キー１ of the first era entry, then キー１ of the
    ''' first municipality entry, so the municipality value wins when both lookups return rows.
    ''' </summary>
    Private mstr自治体コード As String = String.Empty
    Private mbln異動事由県内県外判定 As Boolean = False
    ''' <summary>
    ''' Compared against st項目設定.str属性. 設定チェック rewrites "jiyu" to "jiyuf" when no start column with
    ''' two or more details held a "jiyu" detail. 項目別データ識別 then clears an unmatched "jiyuf" value
    ''' instead of reporting it.
    ''' </summary>
    Private Const mstr項目属性_フラグ As String = "flag"
    Private Const mstr項目属性_異動事由 As String = "jiyu"
    Private Const mstr項目属性_異動事由フラグ As String = "jiyuf"
    Private Const mstrフラグ項目設定値_ON As String = "1"
    Private Const mstrフラグ項目設定値_OFF As String = "0"

    ''' <summary>
    ''' Stored in st項目.int詳細Index when one field carries several sub-values, each cut out by a
    ''' "start,length" 該当値. It lies outside the real detail indexes and the -1 and -2 markers, so
    ''' the save steps can branch on it.
    ''' </summary>
    Private Const mint詳細Index_１項目複数データ As Integer = 9999

    ''' <summary>
    ''' When True, 日付データチェック replaces a zero day or month with "01". It also builds a fallback
    ''' first-of-month date, which it turns into the last day of that month when the full date will
    ''' not parse.
    ''' </summary>
    Friend オプション_日付エラー修正 As Boolean = False
    ''' <summary>
    ''' When True, a single-detail field coded "104" is split at a full-width space. The first half
    ''' is saved as "104" and the second half as "105".
    ''' </summary>
    Friend オプション_住所１分割 As Boolean = False
    'オプション選択（2015/6/7追加）
    Friend 既存バーコード桁数 As Integer = Integer.MinValue

    ''' <summary>
    ''' These four values are saved through 取込データＤＢ登録用項目別保存 at the start of each record, but only
    ''' when the per-field table has exactly one entry.
    ''' </summary>
    Friend デフォルト項目コード As String = String.Empty
    Friend デフォルト項目設定値 As String = String.Empty
    Friend デフォルト項目名 As String = String.Empty
    Friend デフォルト項目属性 As String = String.Empty

    ''' <summary>
    ''' When True, a blank value for an "f" attribute item stays blank instead of becoming "0".
    ''' </summary>
    Friend Is異動データ処理 As Boolean = False
#End Region


#Region "項目設定定義ストラクチャー"
    ''' <summary>
    ''' One configured detail of a field. str該当値 is either the file value that selects this detail
    ''' or, for several sub-values in one field, a "start,length" pair. int行番号 is the slot this
    ''' detail uses in the error array passed to 設定チェック.
    ''' </summary>
    Public Structure st項目設定

        Dim str項目CD As String              '項目コード
        Dim str項目名 As String              '項目名
        Dim bln必須 As Boolean               '必須項目の時、True
        Dim str属性 As String                '属性
        Dim str個別属性 As String            '個別属性
        Dim str型 As String                  '型
        Dim str幅 As String                  '幅
        Dim str該当値 As String              '該当値
        Dim int行番号 As Integer             '行番号（エラー表示用）
        Dim str取込値 As String              '取込値（エラー表示用）

    End Structure
    ''' <summary>
    ''' Fixed-length files use widths for the width, overlap and length checks and for 項目長配列. CSV
    ''' files skip all of those.
    ''' </summary>
    Friend Enum ファイル形式enum As Integer
        ＣＳＶ = 0
        固定長 = 1
    End Enum

    ''' <summary>項目設定エラー</summary>
    Friend Structure st項目設定エラー

        Dim bln先頭重複 As Boolean
        Dim bln幅不統一 As Boolean                          '項目設定で、幅に統一性がないときに設定
        Dim bln項目重なり As Boolean                        '項目設定で、項目が重なっているときに設定
        Dim bln該当値未設定_複数項目 As Boolean             '項目設定で、該当値が未設定である項目が複数項目ある時に設定
        Dim bln該当値未設定_フラグ項目 As Boolean     '項目設定で、該当値がフラグ項目で該当値未設定があるときに設定
        Dim bln該当値桁数オーバー As Boolean             '該当値が幅を超えているときに設定
        Dim bln該当値同一 As Boolean                        '該当値が同じである項目が同じ先頭文字に設定されている時に設定

    End Structure

    ''' <summary>
    ''' Per-field import error flags. Isエラー folds one field's flags into a record-level accumulator.
    ''' </summary>
    Public Structure st取込エラー

        'データエラー
        Dim bln必須項目未設定 As Boolean               '必須項目で値が空のとき設定
        Dim bln該当値以外 As Boolean                    '項目設定で設定している場合、該当値以外を取り込もうとした時に設定
        Dim bln日付形式不一致 As Boolean                '日付形式の時、形式に合わないとき設定
        Dim blnデータ長オーバー As Boolean              'データ長が項目設定されている幅を超えている時設定
        Dim bln項目コード未登録 As Boolean              '項目コードが未登録の時設定
        Dim bln異動事由なし As Boolean                  '異動事由が含まれていない時設定（未使用）
        Dim bln全角項目半角あり As Boolean              '全角項目に半角が含まれているとき設定
        Dim bln非数値データ As Boolean                  '数値項目に非数値データが設定されているとき設定

        Dim bln金融機関両方設定 As Boolean              '金融機関口座、ゆうちょ銀行の両方に値が設定されているとき設定
        Dim bln金融機関両方未設定 As Boolean            '金融機関口座、ゆうちょ銀行の両方とも値が設定されていないとき設定
        Dim bln金融機関口座不正 As Boolean              '入力された口座情報が誤っている場合に設定
        Dim bln口座名義人不正 As Boolean               '全角入力でない場合に設定（警告）
        Dim bln給付情報未登録 As Boolean               '照会番号が登録データと合わない場合に設定（DBアクセスエラー）
        Dim bln給付方法手渡し設定 As Boolean           '支給方法が手渡しになっている場合に設定
        Dim bln取込項目マスタ不正 As Boolean           '取込項目マスタの幅に数字以外値やからの場合設定

        '共通メンバー
        Friend Function Isエラー(ByRef obj取込エラー As st取込エラー) As Boolean

            ' Returns True when any listed flag is set, and only then copies flags into obj取込エラー.
            ' Each copy is an OR with the existing value, so flags already set by earlier fields
            ' are never cleared.
            Dim blnReturn As Boolean = False

            If blnデータ長オーバー Or _
                bln該当値以外 Or _
                bln項目コード未登録 Or _
                bln取込項目マスタ不正 Or _
                bln日付形式不一致 Or _
                bln必須項目未設定 Or _
                bln異動事由なし Or _
                bln全角項目半角あり Or _
                bln非数値データ Or _
                bln金融機関両方設定 Or _
                bln金融機関両方未設定 Or _
                bln金融機関口座不正 Or _
                bln口座名義人不正 Or _
                bln給付情報未登録 Or _
                bln給付方法手渡し設定 Then

                blnReturn = True

                obj取込エラー.blnデータ長オーバー = obj取込エラー.blnデータ長オーバー Or blnデータ長オーバー
                obj取込エラー.bln該当値以外 = obj取込エラー.bln該当値以外 Or bln該当値以外
                obj取込エラー.bln項目コード未登録 = obj取込エラー.bln項目コード未登録 Or bln項目コード未登録
                obj取込エラー.bln取込項目マスタ不正 = obj取込エラー.bln取込項目マスタ不正 Or bln取込項目マスタ不正
                obj取込エラー.bln日付形式不一致 = obj取込エラー.bln日付形式不一致 Or bln日付形式不一致
                obj取込エラー.bln必須項目未設定 = obj取込エラー.bln必須項目未設定 Or bln必須項目未設定
                obj取込エラー.bln異動事由なし = obj取込エラー.bln異動事由なし Or bln異動事由なし
                obj取込エラー.bln全角項目半角あり = obj取込エラー.bln全角項目半角あり Or bln全角項目半角あり
                obj取込エラー.bln非数値データ = obj取込エラー.bln非数値データ Or bln非数値データ
                obj取込エラー.bln金融機関両方設定 = obj取込エラー.bln金融機関両方設定 Or bln金融機関両方設定
                obj取込エラー.bln金融機関両方未設定 = obj取込エラー.bln金融機関両方未設定 Or bln金融機関両方未設定
                obj取込エラー.bln金融機関口座不正 = obj取込エラー.bln金融機関口座不正 Or bln金融機関口座不正
                obj取込エラー.bln口座名義人不正 = obj取込エラー.bln口座名義人不正 Or bln口座名義人不正
                obj取込エラー.bln給付情報未登録 = obj取込エラー.bln給付情報未登録 Or bln給付情報未登録
                obj取込エラー.bln給付方法手渡し設定 = obj取込エラー.bln給付方法手渡し設定 Or bln給付方法手渡し設定

            End If

            Return blnReturn

        End Function

    End Structure
    ''' <summary>項目ストラクチャー</summary>
    ''' <remarks>項目設定、取込、エラーデータ等を含む</remarks>
    Public Structure st項目

        ''' <summary>
        ''' The trimmed and width-truncated value of this field. After classification it may be
        ''' replaced by a normalized date, a lookup key, "1"/"0", or the last character of the
        ''' matched detail's code.
        ''' </summary>
        Dim str取込値 As String
        ''' <summary>
        ''' Values: 0 or more means the matched detail; -1 means a required value is missing or no
        ''' 該当値 matched; -2 means the field has no details or is absent from the record; 9999 means
        ''' several sub-values.
        ''' </summary>
        Dim int詳細Index As Integer               '項目詳細のIndex
        Dim strエラー As st取込エラー
        Dim 項目詳細() As st項目設定

        ''' <summary>
        ''' Returns a copy of the structure element, so changing a member of the result does not
        ''' change the array. Code that writes a detail does so through 項目詳細(i) directly.
        ''' </summary>
        Default Friend ReadOnly Property 詳細項目(ByVal intIndex As Integer) As st項目設定
            Get
                Return 項目詳細(intIndex)
            End Get
        End Property

        ''' <summary>
        ''' Returns 0 when the array was never created, so a column with no details reads as empty
        ''' instead of failing.
        ''' </summary>
        Friend ReadOnly Property 詳細項目件数() As Integer
            Get
                If 項目詳細 Is Nothing Then Return 0
                Return 項目詳細.GetLength(0)
            End Get
        End Property

        Friend Sub 詳細項目追加(ByVal obj項目詳細 As st項目設定)

            Dim intUbound As Integer = 0

            ' The first append finds 項目詳細 as Nothing and index 0; ReDim Preserve then creates a
            ' one-element array.
            If 項目詳細 IsNot Nothing Then intUbound = 項目詳細.GetUpperBound(0) + 1

            ReDim Preserve 項目詳細(intUbound)

            項目詳細(intUbound) = obj項目詳細

        End Sub

    End Structure

#End Region

    ''' <summary>
    ''' Indexed by start column, as given to 設定追加. Columns with no details are left as default
    ''' entries. Every loop starts at index 1, so column numbers are 1-based.
    ''' </summary>
    Private m桁別設定情報() As st項目                   '桁別設定情報
    ''' <summary>
    ''' One entry per field of an input record, in record order. 項目別設定情報作成 rebuilds it from the
    ''' column table, and 項目別データ識別 refills the values for each record.
    ''' </summary>
    Friend m項目別設定情報() As st項目                  '項目別設定情報

    ''' <summary>
    ''' 項目長配列 is filled only for fixed-length files; 項目名配列 holds one name per field, empty for
    ''' filler or placeholder fields.
    ''' </summary>
    Private mint項目長配列() As Integer
    Private mstr項目名配列() As String

    'ホスト取込処理にて保持する情報（ＤＢアクセス状態を保持）
    Private mobj選挙人台帳 As C選挙人台帳管理.st選挙人台帳
    ''' <summary>
    ''' 口座取り込みデータ holds the raw account values parsed from the record. 口座登録データ holds the
    ''' registration result, which is built only after every account check passes.
    ''' </summary>
    Private mobj口座登録データ As C振込情報管理.st口座登録項目
    Private mobj口座取り込みデータ As C振込情報管理.st口座取り込み項目

    ''' <summary>
    ''' Created by 口座取り込み用初期設定. 取込口座データ識別 uses it for the bank existence and household lookups, so
    ''' that set-up must run first.
    ''' </summary>
    Private mobj振込情報管理 As C振込情報管理

    ''' <summary>
    ''' Each manager is filled by 初期設定 with one lookup category. 項目コードデータチェック, 元号数字to元号漢字 and
    ''' 異動事由優先順取得 read them, so 初期設定 must succeed before records are classified.
    ''' </summary>
    Private mobj項目名管理_性別 As C項目名管理
    Private mobj項目名管理_続柄 As C項目名管理
    Private mobj項目名管理_町丁目 As C項目名管理
    Private mobj項目名管理_在留資格 As C項目名管理
    Private mobj項目名管理_異動事由 As C項目名管理
    Private mobj項目名管理_住定事由 As C項目名管理
    Private mobj項目名管理_消除事由 As C項目名管理
    Private mobj項目名管理_定額給付額区分 As C項目名管理
    Private mobj項目名管理_子育て給付金区分 As C項目名管理
    Private mobj項目名管理_和暦元号 As C項目名管理
    Private mobj項目名管理_自治体 As C項目名管理

    Public Sub New(ByRef bln該当値同一エラー使用 As Boolean,
                   ByRef bln該当値未設定複数項目エラー使用 As Boolean)

        ' Empty arrays from ReDim (-1) have an upper bound of -1, so the For loops over them run
        ' zero times instead of failing on Nothing.
        ReDim m桁別設定情報(-1)
        ReDim m項目別設定情報(-1)
        ReDim mint項目長配列(-1)
        ReDim mstr項目名配列(-1)
        mobj項目名管理_性別 = New C項目名管理
        mobj項目名管理_続柄 = New C項目名管理
        mobj項目名管理_町丁目 = New C項目名管理
        mobj項目名管理_在留資格 = New C項目名管理
        mobj項目名管理_異動事由 = New C項目名管理
        mobj項目名管理_住定事由 = New C項目名管理
        mobj項目名管理_消除事由 = New C項目名管理
        mobj項目名管理_定額給付額区分 = New C項目名管理
        mobj項目名管理_子育て給付金区分 = New C項目名管理
        mobj項目名管理_和暦元号 = New C項目名管理
        mobj項目名管理_自治体 = New C項目名管理

        m該当値同一エラー使用 = bln該当値同一エラー使用
        m該当値未設定複数項目エラー使用 = bln該当値未設定複数項目エラー使用

    End Sub
    Public ReadOnly Property エラー内容() As String
        Get
            Return mstrエラー内容
        End Get
    End Property

    Public ReadOnly Property 項目長配列() As Integer()
        Get
            Return mint項目長配列
        End Get
    End Property

    Public ReadOnly Property 項目名配列() As String()
        Get
            Return mstr項目名配列
        End Get
    End Property

    Private Function Is取り込み項目設定(ByVal str取り込み項目コード As String) As Boolean

        Dim blnReturn As Boolean = False
        Dim intIndex As Integer = Nothing

        Dim intCount As Integer = Nothing

        With Me

            '項目別情報から取り込まれようとしている項目のＩＮＤＥＸが得られるかチェック
            For intIndex = 0 To .m項目別設定情報.GetUpperBound(0)

                For intCount = 0 To .m項目別設定情報(intIndex).詳細項目件数 - 1
                    If .m項目別設定情報(intIndex).詳細項目(intCount).str項目CD = str取り込み項目コード Then
                        blnReturn = True
                        Exit For
                    End If
                Next

                ' The inner Exit For leaves only the detail loop, so this second exit is needed to
                ' stop the field loop once a match is found.
                If blnReturn = True Then Exit For

            Next '項目別情報からの検索

        End With

        Return blnReturn

    End Function

#Region "import プロパティ"

    ''' <summary>
    ''' ＤＢ登録選挙人台帳データ
    ''' </summary>
    Friend ReadOnly Property ＤＢ登録データ() As C選挙人台帳管理.st選挙人台帳
        Get
            ' Filled by 取込データ識別 for the current record and reset at the start of the next one; the
            ' property returns a structure copy.
            Return mobj選挙人台帳
        End Get
    End Property

    ''' <summary>
    ''' ＤＢ登録用口座データ
    ''' </summary>
    Friend ReadOnly Property ＤＢ登録口座データ() As C振込情報管理.st口座登録項目
        Get
            Return mobj口座登録データ
        End Get
    End Property
#End Region

#Region "import function"
    Friend Function 初期設定() As Boolean
        Dim blnReturn As Boolean = False

        ' Loads every code lookup in order; a False result leaves the reason in エラー内容.
        blnReturn = 項目名データ検索実行()

        Return blnReturn

    End Function

    Friend Sub 口座取り込み用初期設定(ByVal enmSystemMode As mdlメイン.cモード, _
                                ByVal enm国籍区分 As C選挙人台帳管理.国籍区分enum)

        ' Replaces any previous manager, so nationality and mode apply to every account record
        ' imported after this call.
        mobj振込情報管理 = New C振込情報管理
        With mobj振込情報管理
            .国籍区分 = enm国籍区分
            .種別コード = enmSystemMode
        End With

    End Sub
    Friend Sub 設定クリア()

        ' Clears only the column table. The per-field table and the two arrays keep their old
        ' contents until a later successful 設定チェック rebuilds them.
        ReDim m桁別設定情報(-1)

    End Sub

    Friend Sub 設定追加(ByVal str先頭 As String,
                        ByRef obj項目設定 As st項目設定)

        ' The start column must parse with CInt. The array grows only when this column lies beyond
        ' its end. For example, adding at "5" and then at "3" gives six slots, and the second add
        ' fits without growing.
        Dim intTopIndex As Integer = CInt(str先頭)

        If m桁別設定情報.GetUpperBound(0) < intTopIndex Then
            ReDim Preserve m桁別設定情報(intTopIndex)
        End If

        With m桁別設定情報(intTopIndex)
            '文字インデックスの項目が所有している項目が存在する時は追加する。
            .詳細項目追加(obj項目設定)
        End With


    End Sub

    ''' <summary>
    ''' Checks every start column in the column table and sets flags in エラー情報 by each detail's
    ''' int行番号, so that array must already cover every line number used. It returns False if any
    ''' check failed, and the per-field table is rebuilt only when all checks pass.
    ''' </summary>
    Friend Function 設定チェック(ByVal enmファイル形式 As ファイル形式enum,
                                 ByRef エラー情報() As st項目設定エラー) As Boolean

        Dim blnReturn As Boolean = True
        Dim blnHasJiyu As Boolean = False

        Dim intNidx As Integer = Nothing
        Dim intNidx1 As Integer = Nothing
        Dim intNidx2 As Integer = Nothing


        For intNidx = 1 To m桁別設定情報.GetUpperBound(0)


            With m桁別設定情報(intNidx)
                If .詳細項目件数 >= 1 Then
                    'フラグ項目該当値未設定エラーチェック
                    For intNidx1 = 0 To .詳細項目件数 - 1


                        If enmファイル形式 = ファイル形式enum.固定長 Then
                            ' For fixed-length files a 該当値 longer than the detail's numeric width
                            ' cannot fit in the field.
                            If .詳細項目(intNidx1).str該当値.Length > CInt(.詳細項目(intNidx1).str幅) Then
                                エラー情報(.詳細項目(intNidx1).int行番号).bln該当値桁数オーバー = True
                                blnReturn = False
                            End If
                        End If

                        ' Only "flag" and "jiyu" details need a 該当値 to pick them, so every other
                        ' attribute skips the empty-value check.
                        If .詳細項目(intNidx1).str属性 <> mstr項目属性_フラグ AndAlso
                            .詳細項目(intNidx1).str属性 <> mstr項目属性_異動事由 Then Continue For

                        If .詳細項目(intNidx1).str該当値 = String.Empty Then
                            エラー情報(.詳細項目(intNidx1).int行番号).bln該当値未設定_フラグ項目 = True
                            blnReturn = False
                        End If

                    Next

                    If .詳細項目件数 >= 2 Then
                        For intNidx1 = 0 To .詳細項目件数 - 1

                            '複数項目該当値未設定エラーチェック
                            If m該当値未設定複数項目エラー使用 Then
                                If .詳細項目(intNidx1).str該当値 = String.Empty Then
                                    エラー情報(.詳細項目(intNidx1).int行番号).bln該当値未設定_複数項目 = True
                                    blnReturn = False
                                End If
                            End If
                            ' blnHasJiyu is set only inside this branch. A "jiyu" detail that is
                            ' alone at its column does not count, and it is rewritten to "jiyuf"
                            ' after the loop.
                            If .詳細項目(intNidx1).str属性 = mstr項目属性_異動事由 Then blnHasJiyu = True
                        Next

                        ' Compares each pair of details once. A mismatch or duplicate marks both
                        ' lines, so the user sees both sides of the conflict.
                        For intNidx1 = 0 To .詳細項目件数 - 2
                            For intNidx2 = intNidx1 + 1 To .詳細項目件数 - 1

                                If enmファイル形式 = ファイル形式enum.固定長 Then
                                    'フィールド幅チェック
                                    If .詳細項目(intNidx1).str幅 <> .詳細項目(intNidx2).str幅 Then
                                        エラー情報(.詳細項目(intNidx1).int行番号).bln幅不統一 = True
                                        エラー情報(.詳細項目(intNidx2).int行番号).bln幅不統一 = True
                                        blnReturn = False
                                    End If
                                End If

                                '該当値同一チェック
                                If m該当値同一エラー使用 Then
                                    ' Empty values are excluded, so two details with no 該当値 are
                                    ' not reported as duplicates.
                                    If .詳細項目(intNidx1).str該当値 <> String.Empty Then
                                        If .詳細項目(intNidx1).str該当値 = .詳細項目(intNidx2).str該当値 Then
                                            エラー情報(.詳細項目(intNidx1).int行番号).bln該当値同一 = True
                                            エラー情報(.詳細項目(intNidx2).int行番号).bln該当値同一 = True
                                            blnReturn = False
                                        End If
                                    End If
                                End If

                            Next
                        Next

                    End If

                    ' The width of the first detail defines the field's span. Any column inside it
                    ' that has details overlaps. For example, column 10 with width 4 checks
                    ' columns 11 to 13; details at column 12 mark both column 12's lines and
                    ' column 10's lines.
                    If enmファイル形式 = ファイル形式enum.固定長 Then

                        Dim blnItemReplace As Boolean = False

                        '項目重なりチェック
                        For intNidx2 = intNidx + 1 To intNidx + CInt(.詳細項目(0).str幅) - 1
                            ' A span that runs past the last configured column stops at the table
                            ' end instead of indexing outside the array.
                            If intNidx2 > m桁別設定情報.GetUpperBound(0) Then Exit For
                            With m桁別設定情報(intNidx2)
                                If .詳細項目件数 = 0 Then Continue For
                                blnItemReplace = True
                                '項目重なりエラーが発生した場合、該当終端までのすべての項目をエラーにする（各フィールドで終端の情報が異なるため）
                                For intNidx1 = 0 To .詳細項目件数 - 1
                                    エラー情報(.詳細項目(intNidx1).int行番号).bln項目重なり = True
                                Next
                            End With
                        Next

                        If blnItemReplace Then

                            '先頭項目にも項目重なりエラー情報を設定
                            For intNidx1 = 0 To .詳細項目件数 - 1
                                エラー情報(.詳細項目(intNidx1).int行番号).bln項目重なり = True
                            Next

                            blnReturn = False
                        End If

                    End If

                    '項目設定部分チェック終了

                End If

            End With '桁別設定情報


        Next

        ' With no multi-detail "jiyu" column anywhere, every "jiyu" detail becomes "jiyuf". The
        ' change is made through the shared detail array, so it shows in the per-field table built
        ' next.
        If Not blnHasJiyu Then
            For intNidx = 1 To m桁別設定情報.GetUpperBound(0)
                '異動事由が含まれていないフラグ項目を通常のフラグ項目にする。
                With m桁別設定情報(intNidx)
                    If .詳細項目件数 >= 1 Then
                        For intNidx1 = 0 To .詳細項目件数 - 1

                            If .詳細項目(intNidx1).str属性 = mstr項目属性_異動事由 Then
                                .項目詳細(intNidx1).str属性 = mstr項目属性_異動事由フラグ
                            End If

                        Next

                    End If
                End With '桁別設定情報
            Next
        End If

        ' Building the table only on success keeps the previous table in place when the new
        ' settings fail.
        If blnReturn Then 項目別設定情報作成(enmファイル形式)

        Return blnReturn

    End Function

    ''' <summary>
    ''' For a fixed-length file, each configured column becomes one field and its width is skipped,
    ''' while each run of empty columns becomes one unnamed filler field counted column by column.
    ''' Trace: column 1 width 3, columns 4–5 empty, column 6 width 2 gives lengths [3, 2, 2]. For a
    ''' CSV file, every column slot is a field, so configured column n maps to record field n-1.
    ''' </summary>
    Private Sub 項目別設定情報作成(ByVal enmファイル形式 As ファイル形式enum)

        Dim intItemIndex As Integer = -1
        Dim blnAbsnt As Boolean = True
        Dim intNidx As Integer = Nothing

        ReDim mint項目長配列(-1)
        ReDim mstr項目名配列(-1)
        ReDim m項目別設定情報(-1)
        For intNidx = 1 To m桁別設定情報.GetUpperBound(0)

            With m桁別設定情報(intNidx)

                If .詳細項目件数 >= 1 Then

                    blnAbsnt = False
                    intItemIndex += 1

                    Dim strItemSize As Integer
                    If enmファイル形式 = ファイル形式enum.固定長 Then
                        ReDim Preserve mint項目長配列(intItemIndex)
                        strItemSize = CInt(.詳細項目(0).str幅)
                        mint項目長配列(intItemIndex) = strItemSize
                    End If

                    ReDim Preserve mstr項目名配列(intItemIndex)
                    mstr項目名配列(intItemIndex) = .詳細項目(0).str項目名

                    ReDim Preserve m項目別設定情報(intItemIndex)

                    m項目別設定情報(intItemIndex) = m桁別設定情報(intNidx)

                    If enmファイル形式 = ファイル形式enum.固定長 Then
                        ' Advancing the loop variable by width-1 makes the next pass start at the
                        ' column just after this field.
                        intNidx += strItemSize - 1
                    End If

                Else

                    If enmファイル形式 = ファイル形式enum.固定長 Then
                        ' A filler starts on a leading gap, when there is no field yet, or right
                        ' after a real field. Later empty columns in the same run only add 1 to
                        ' its length.
                        If intItemIndex < 0 Or blnAbsnt = False Then
                            intItemIndex += 1
                            ReDim Preserve mint項目長配列(intItemIndex)
                            mint項目長配列(intItemIndex) = 0
                            ReDim Preserve mstr項目名配列(intItemIndex)
                            mstr項目名配列(intItemIndex) = String.Empty
                            blnAbsnt = True
                            ReDim Preserve m項目別設定情報(intItemIndex)
                        End If

                        mint項目長配列(intItemIndex) += 1

                    Else

                        ' CSV placeholders keep field positions aligned with the record; the
                        ' default entry has no details, so its value is classified as -2.
                        intItemIndex += 1
                        ReDim Preserve mstr項目名配列(intItemIndex)
                        mstr項目名配列(intItemIndex) = String.Empty
                        ReDim Preserve m項目別設定情報(intItemIndex)

                    End If

                End If

            End With

        Next

    End Sub

    Friend Function 取込データ識別(ByRef str項目別データ() As String,
                              ByRef str項目別エラー() As Cホスト項目設定管理.st取込エラー,
                              ByRef bln強制登録可 As Boolean) As Boolean

        Dim blnReturn As Boolean = True

        ' Classification runs first and fills the per-field table. The ledger is then built from
        ' it when classification passed, or when forced registration is still allowed despite
        ' errors; the result is the AND of both steps.
        blnReturn = 項目別データ識別(str項目別データ, str項目別エラー, bln強制登録可)

        If blnReturn OrElse bln強制登録可 Then blnReturn = blnReturn And 取込データＤＢ登録用取得(str項目別エラー)

        Return blnReturn

    End Function

    Friend Function 取込口座データ識別(ByRef bol口座登録のみ As Boolean,
                                 ByRef str項目別データ() As String,
                              ByRef str項目別エラー() As Cホスト項目設定管理.st取込エラー,
                              ByRef bln強制登録可 As Boolean) As Boolean

        Dim blnReturn As Boolean = True
        Dim blnＤＢアクセスエラー As Boolean
        Dim blnワーニングエラー As Boolean

        ' Same classification as 取込データ識別, followed by the account build. An account failure also
        ' withdraws forced registration, so account errors cannot be forced through.
        blnReturn = 項目別データ識別(str項目別データ, str項目別エラー, bln強制登録可)

        If blnReturn OrElse bln強制登録可 Then
            Dim blnDataResult As Boolean
            blnDataResult = 取込口座データＤＢ登録用取得(bol口座登録のみ, str項目別エラー, blnＤＢアクセスエラー, blnワーニングエラー)
            blnReturn = blnReturn And blnDataResult
            If blnDataResult = False Then bln強制登録可 = False
        End If

        Return blnReturn

    End Function

    ''' <summary>
    ''' Classifies one record field by field against the per-field table, writing normalized values
    ''' and the chosen detail index back into it. It sets a field's error flags and copies them into
    ''' str項目別エラー at that index. It clears bln強制登録可 for errors that must block forced registration.
    ''' </summary>
    Private Function 項目別データ識別(ByRef str項目別データ() As String,
                                ByRef str項目別エラー() As Cホスト項目設定管理.st取込エラー,
                                ByRef bln強制登録可 As Boolean) As Boolean

        Dim blnReturn As Boolean = True

        Dim intNidx As Integer
        Dim intNidx1 As Integer
        Dim intItemSiz As Integer

        ' The error array is sized by the record, not the configuration. Fields missing from a
        ' short record are skipped before any write to it, so the index stays in range.
        ReDim str項目別エラー(str項目別データ.Length - 1)

        With Me

            ' In a record with fewer fields than configured, each missing field is cleared and
            ' marked -2, so nothing from an earlier record is saved for it.
            For intNidx = 0 To .m項目別設定情報.GetUpperBound(0)

                '取り込んだデータが項目設定で定義した項目数にたりない項目は空にする
                If str項目別データ.GetUpperBound(0) < intNidx Then
                    .m項目別設定情報(intNidx).str取込値 = String.Empty
                    .m項目別設定情報(intNidx).int詳細Index = -2
                    Continue For
                End If

                With .m項目別設定情報(intNidx)

                    '取り込んだデータから前後の空白をとる

                    .str取込値 = str項目別データ(intNidx).Trim

                    '項目種類判別

                    .int詳細Index = 0

                    ' The -2 set for a field with no details makes both save steps ignore it.
                    Select Case .詳細項目件数

                        Case 0
                            '項目無し
                            .int詳細Index = -2

                        Case Else

                            intItemSiz = 0

                            ' TryParse leaves 0 for a non-numeric width, which turns off
                            ' truncation. With width 5, "ABCDEFG" becomes "ABCDE"; this applies to
                            ' CSV fields too.
                            Integer.TryParse(.詳細項目(0).str幅, intItemSiz)

                            If intItemSiz > 0 Then
                                If .str取込値.Length > intItemSiz Then
                                    .str取込値 = .str取込値.Substring(0, intItemSiz)
                                End If
                            End If

                            ' Any first-detail attribute other than "jiyu" and "jiyuf" is handled
                            ' here, either as a single detail or as several sub-values. The
                            ' "jiyu"/"jiyuf" selection by 該当値 is handled further down.
                            If .詳細項目(0).str属性 <> mstr項目属性_異動事由 AndAlso _
                               .詳細項目(0).str属性 <> mstr項目属性_異動事由フラグ Then

                                If .詳細項目件数 = 1 Then

                                    '確定項目、または該当値不確定項目
                                    'Ｖ２．３０ 手入力得る項目設定上の種別＝「その他」を追加に伴う変更
                                    .int詳細Index = 0

                                    '住所番目１分割オプションがチェックされているときの処理
                                    If .詳細項目(0).str項目CD = "104" AndAlso オプション_住所１分割 Then
                                        ' Both halves are checked against the same detail, but the
                                        ' required check still sees the unsplit value. The first
                                        ' half stays in the field and the second is parked in
                                        ' 項目詳細(0).str取込値, which 取込データＤＢ登録用取得 saves as "105".
                                        Dim str104val As String = String.Empty
                                        Dim str105val As String = String.Empty
                                        '文字列を空白(全角)を区切りに2分割する
                                        文字列２分割(.str取込値, str104val, str105val)
                                        '分割した住所１を格納
                                        If Not 取込データチェック(str104val, .項目詳細(.int詳細Index), .strエラー, bln強制登録可) _
                                        OrElse Not 必須項目未設定チェック(m項目別設定情報(intNidx), bln強制登録可) Then
                                            blnReturn = False
                                            str項目別エラー(intNidx) = .strエラー
                                        End If

                                        '分割した住所２を格納
                                        If Not 取込データチェック(str105val, .項目詳細(.int詳細Index), .strエラー, bln強制登録可) Then
                                            blnReturn = False
                                            str項目別エラー(intNidx) = .strエラー
                                        End If

                                        .str取込値 = str104val
                                        .項目詳細(0).str取込値 = str105val

                                        Continue For

                                    End If

                                    ' The value is passed ByRef, so the check's normalized form
                                    ' replaces the raw one. Because of OrElse, the required check
                                    ' runs only when the data check passes.
                                    If Not 取込データチェック(.str取込値, .項目詳細(.int詳細Index), .strエラー, bln強制登録可) _
                                    OrElse Not 必須項目未設定チェック(m項目別設定情報(intNidx), bln強制登録可) Then
                                        blnReturn = False
                                        str項目別エラー(intNidx) = .strエラー
                                    End If
                                    Continue For

                                End If

                                '１項目複数データ
                                .int詳細Index = mint詳細Index_１項目複数データ

                                ' Each detail with a "start,length" 該当値 takes its own slice. With
                                ' value "ABCDEF", "3,4" gives "CDEF", "5,4" is cut short to "EF",
                                ' and a start past the end gives "".
                                For intNidx1 = 0 To .詳細項目件数 - 1

                                    If Not String.IsNullOrEmpty(.項目詳細(intNidx1).str該当値) Then
                                        '該当値（開始位置,長さ）で取込値を切り出す
                                        Dim index As Integer = .項目詳細(intNidx1).str該当値.IndexOf(",")
                                        Dim intStart As Integer = CInt(.項目詳細(intNidx1).str該当値.Substring(0, index))
                                        Dim intLen As Integer = CInt(.項目詳細(intNidx1).str該当値.Substring(index + 1))
                                        Dim value As String = String.Empty
                                        If .str取込値.Length >= intStart Then
                                            If .str取込値.Length >= (intStart + intLen - 1) Then
                                                value = .str取込値.Substring(intStart - 1, intLen)
                                            Else
                                                value = .str取込値.Substring(intStart - 1)
                                            End If
                                        End If

                                        ' An empty required sub-value sets the field to -1. The
                                        ' save step then stores none of this field's sub-values,
                                        ' because -1 is saved only for a "jiyu" detail.
                                        If Not 取込データチェック(value, .項目詳細(intNidx1), .strエラー, bln強制登録可) Then
                                            blnReturn = False
                                            str項目別エラー(intNidx) = .strエラー
                                        ElseIf value.Length = 0 Then
                                            If .項目詳細(intNidx1).bln必須 Then
                                                .int詳細Index = -1
                                                .strエラー.bln必須項目未設定 = True
                                                blnReturn = False
                                                str項目別エラー(intNidx) = .strエラー
                                            End If
                                        End If

                                        .項目詳細(intNidx1).str取込値 = value

                                    Else

                                        ' A detail without a 該当値 takes the whole trimmed raw
                                        ' value, not the width-truncated field value.
                                        Dim str値 As String = str項目別データ(intNidx).Trim

                                        If Not 取込データチェック(str値, .項目詳細(intNidx1), .strエラー, bln強制登録可) Then
                                            blnReturn = False
                                            str項目別エラー(intNidx) = .strエラー

                                        ElseIf String.IsNullOrEmpty(str値) Then

                                            If .項目詳細(intNidx1).bln必須 Then
                                                .int詳細Index = -1
                                                .strエラー.bln必須項目未設定 = True
                                                blnReturn = False
                                                str項目別エラー(intNidx) = .strエラー
                                            End If

                                        End If

                                        .項目詳細(intNidx1).str取込値 = str値

                                    End If
                                Next

                                Continue For

                            End If

                            ' ２項目割り当て項目のフラグの場合

                            If Not 必須項目未設定チェック(m項目別設定情報(intNidx), bln強制登録可) Then
                                blnReturn = False
                                str項目別エラー(intNidx) = .strエラー
                            ' With a value present, the field starts at -1 and takes the index of
                            ' the first detail whose 該当値 equals it exactly. The value becomes the
                            ' last character of that detail's code: details "301" and "302" with
                            ' 該当値 "A" and "B" turn "B" into index 1 and value "2".
                            ElseIf .str取込値.Length > 0 Then

                                .int詳細Index = -1  '２項目割り当て項目にフラグがついてない場合、該当値チェックで存在していない時は-1になる。

                                '該当値に存在するならIndexを入れる
                                For intNidx1 = 0 To .詳細項目件数 - 1
                                    If .項目詳細(intNidx1).str該当値 = .str取込値 Then
                                        .int詳細Index = intNidx1
                                        .str取込値 = Right(.項目詳細(intNidx1).str項目CD, 1)
                                        Exit For
                                    End If
                                Next

                                ' An unmatched "jiyuf" value is cleared, so the save step skips it
                                ' without error. Any other unmatched value is an error, and it
                                ' blocks forced registration only when it is longer than one
                                ' character.
                                If .int詳細Index = -1 Then '項目設定で該当の取込データが取り込まれるはずだが、該当しない場合

                                    If .詳細項目(0).str属性 = mstr項目属性_異動事由フラグ Then

                                        .str取込値 = String.Empty

                                    Else
                                        'V2.75追加 該当地外取込用
                                        .strエラー.bln該当値以外 = True
                                        blnReturn = False
                                        str項目別エラー(intNidx) = .strエラー

                                        '条件クリアー判断時含む
                                        If .str取込値.Length > 1 Then bln強制登録可 = False

                                    End If

                                End If

                            End If

                    End Select

                End With


            Next
        End With

        Return blnReturn

    End Function

    Private Sub 文字列２分割(ByVal str文字列 As String,
                             ByRef str前半 As String,
                             ByRef str後半 As String)

        str前半 = str文字列
        str後半 = String.Empty


        Dim intBar As Integer
        Dim intIndex As Integer
        With str文字列

            If .Length > 0 Then

                '先頭部分に空白があった場合
                For intIndex = 0 To .Length
                    If .Substring(intIndex, 1) <> "　" Then Exit For
                Next

                '値を格納
                intBar = .IndexOf("　", intIndex)

                If intBar > 0 Then
                    str前半 = .Substring(0, intBar)
                    str後半 = .Substring(intBar + 1)
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Acts only on an empty value. The first required detail sets -1 and the required flag and
    ''' ends the scan. The "001" code, which the save step maps to 個人番号, also withdraws forced
    ''' registration. Callers pass the table element ByRef, so the changes land in the table.
    ''' </summary>
    Private Function 必須項目未設定チェック(ByRef obj項目別設定情報 As st項目,
                                     ByRef bln強制登録可 As Boolean) As Boolean

        Dim blnReturn As Boolean = True
        Dim intIndex As Integer

        With obj項目別設定情報

            If .str取込値.Length = 0 Then
                For intIndex = 0 To .詳細項目件数 - 1
                    If .項目詳細(intIndex).bln必須 Then
                        .int詳細Index = -1
                        .strエラー.bln必須項目未設定 = True
                        blnReturn = False
                        If .項目詳細(intIndex).str項目CD <> "001" Then
                            Exit For
                        Else
                            bln強制登録可 = False
                            Exit For
                        End If
                    End If
                Next
            End If

        End With

        Return blnReturn
    End Function

    ''' <summary>
    ''' Chooses the check by the first character of the detail's attribute. It returns True only
    ''' when the value is accepted and may rewrite strデータ to its stored form. Error flags go into
    ''' strエラー, and some failures clear bln強制登録可.
    ''' </summary>
    Private Function 取込データチェック(ByRef strデータ As String,
                                ByVal 項目詳細 As st項目設定,
                                ByRef strエラー As st取込エラー,
                                ByRef bln強制登録可 As Boolean) As Boolean

        Dim blnReturn As Boolean
        Dim str日付チェック結果 As String = String.Empty

        'データチェック
        '属性に従ってチェック
        blnReturn = False

        Dim str属性１文字 As String
        str属性１文字 = 項目詳細.str属性.Substring(0, 1)

        Select Case str属性１文字

            Case "d"

                ' An all-zero value such as "00000000", or a blank one, is accepted as an empty
                ' date instead of being parsed.
                If strデータ = StrDup(strデータ.Length, "0") OrElse
                   strデータ.Trim = String.Empty Then

                    strデータ = String.Empty
                    blnReturn = True

                Else

                    str日付チェック結果 = 日付データチェック(項目詳細.str型, strデータ)
                    If str日付チェック結果 <> String.Empty Then
                        strデータ = str日付チェック結果
                        blnReturn = True
                    Else
                        strエラー.bln日付形式不一致 = True
                        ' Bad dates of up to eight characters can still be forced in; longer ones
                        ' cannot.
                        If strデータ.Length > 8 Then bln強制登録可 = False
                    End If

                End If

            ' Any value other than the detail's 該当値 becomes "0", so this branch always accepts.
            ' Only a blank value during change-data processing is left untouched.
            Case "f"
                '異動データ以外の場合　数字以外はすべて０と同等に扱う。
                If Is異動データ処理 AndAlso strデータ.Trim = String.Empty Then
                ElseIf 項目詳細.str該当値 = strデータ Then
                    strデータ = "1"
                Else
                    strデータ = "0"
                End If
                blnReturn = True

            ' Serves both "jiyu" and "jiyuf". A match yields characters two and three of the
            ' detail code, so "301" gives "01"; no match yields Nothing. Either way the value is
            ' accepted.
            Case "j"

                If 項目詳細.str該当値 = strデータ Then
                    strデータ = 項目詳細.str項目CD.Substring(1, 2)
                Else
                    strデータ = Nothing
                End If
                blnReturn = True

            ' Characters two and three of the attribute pick the lookup category, so "c01" uses
            ' the category "01" manager. A found value is replaced by its key. An empty value
            ' fails only when required, and an unknown non-empty value is reported as an
            ' unregistered code.
            Case "c"

                str日付チェック結果 = 項目コードデータチェック(項目詳細.str属性.Substring(1, 2), strデータ)
                If str日付チェック結果 <> String.Empty Then
                    strデータ = str日付チェック結果
                    blnReturn = True
                Else
                    If strデータ.Length = 0 Then


                        If 項目詳細.bln必須 Then
                            strエラー.bln必須項目未設定 = True
                        Else
                            blnReturn = True
                        End If


                    Else
                        strエラー.bln項目コード未登録 = True
                    End If

                    ' Forced registration is withdrawn when the failed value is longer than the
                    ' numeric 個別属性.
                    If strデータ.Length > CInt(項目詳細.str個別属性) Then bln強制登録可 = False
                End If

            ' For "z" the rest of the attribute is the maximum length and half-width characters
            ' are rejected. For "n"/"N" the value must be numeric, and "n" also drops leading
            ' zeros: "n5" turns "00123" into "123", while "N5" keeps "00123". Any other attribute
            ' is itself the maximum length.
            Case Else

                Dim strSaizu As String
                Dim blnAllow As Boolean
                Dim str全角チェック結果 As String

                blnAllow = True

                If str属性１文字 = "z" Then
                    str全角チェック結果 = String.Empty
                    If mdlLib.全角データチェック(strデータ, str全角チェック結果) = False Then
                        strデータ = str全角チェック結果
                        blnAllow = False
                        strエラー.bln全角項目半角あり = True
                    End If
                    strSaizu = 項目詳細.str属性.Substring(1)

                ElseIf str属性１文字 = "n" OrElse str属性１文字 = "N" Then

                    strSaizu = 項目詳細.str属性.Substring(1)

                    If strデータ.Trim() = String.Empty Then
                        strデータ = String.Empty
                    ElseIf IsNumeric(strデータ) Then
                        If str属性１文字 = "n" Then
                            '先頭ゼロの削除
                            strデータ = CStr(CLng(strデータ))
                        End If
                    Else
                        blnAllow = False
                        strエラー.bln非数値データ = True
                        bln強制登録可 = False
                    End If

                Else
                    strSaizu = 項目詳細.str属性
                End If

                ' A non-numeric length in the attribute leaves the result False and reports a bad
                ' import master instead of a data error.
                If IsNumeric(strSaizu) Then

                    If strデータ.Length <= CInt(strSaizu) Then
                        ' blnAllow carries an earlier half-width or non-numeric failure, so a
                        ' value of acceptable length can still be rejected.
                        blnReturn = blnAllow
                    Else
                        strエラー.blnデータ長オーバー = True
                        bln強制登録可 = False
                    End If

                Else
                    strエラー.bln取込項目マスタ不正 = True
                End If

        End Select

        Return blnReturn

    End Function

    ''' <summary>
    ''' Returns the date as yyyy/MM/dd, or an empty string when it cannot be read. For era formats,
    ''' the leading one or two era digits are first replaced by the era name from the lookup; an
    ''' unknown era empties the input, so the date fails.
    ''' </summary>
    Private Function 日付データチェック(ByVal str形式 As String,
                                  ByVal str日付データ As String) As String

        Dim intIdx As Integer
        Dim str文字 As String
        Dim dtmResult As DateTime

        Dim strResult As String = String.Empty
        Dim str日付File As String = String.Empty
        Dim str日付Alt As String = String.Empty
        Dim strArr(0 To 2) As String

        Dim intSIdx As Integer

        Dim strTmp As String = String.Empty
        Dim str元号 As String = String.Empty

        strArr(0) = String.Empty
        strArr(1) = String.Empty
        strArr(2) = String.Empty


        Select Case str形式
            Case "nyy/mm/dd", "nyymmdd"
                strTmp = str日付データ
                str元号 = 元号数字to元号漢字(strTmp.Substring(0, 1))
                ' A non-zero length converts to True, so the era name is used only when the lookup
                ' found one.
                If str元号.Length Then
                    str日付データ = str元号 & strTmp.Substring(1)
                Else
                    str日付データ = String.Empty
                End If
            Case "nnyy/mm/dd", "nnyymmdd"
                strTmp = str日付データ
                str元号 = 元号数字to元号漢字(strTmp.Substring(0, 2))
                If str元号.Length Then
                    str日付データ = str元号 & strTmp.Substring(2)
                Else
                    str日付データ = String.Empty
                End If
        End Select

        strTmp = str日付データ

        ' With a slash format, digits are collected from the end into day, then month, and each
        ' non-digit moves to the previous part. At the year part, everything before the current
        ' position becomes the year text, era name included. "2023/4/1" gives "2023", "4", "1".
        If str形式.IndexOf("/") > 0 Then

            intSIdx = 2

            For intIdx = strTmp.Length - 1 To 0 Step -1

                str文字 = strTmp.Substring(intIdx, 1)

                If IsNumeric(str文字) Then

                    strArr(intSIdx) = str文字 & strArr(intSIdx)

                Else
                    intSIdx = intSIdx - 1
                End If

                If intSIdx = 0 Then
                    strArr(intSIdx) = strTmp.Substring(0, intIdx)
                    Exit For
                End If

            Next

        Else

            ' Without slashes, the last four characters are month and day and the rest is the
            ' year, so "20230401" gives "2023", "04", "01". Inputs shorter than six characters
            ' leave all three parts empty.
            If strTmp.Length >= 6 Then
                strArr(0) = strTmp.Substring(0, strTmp.Length - 4)
                strArr(1) = strTmp.Substring(strTmp.Length - 4, 2)
                strArr(2) = strTmp.Substring(strTmp.Length - 2, 2)
            End If
        End If

        If オプション_日付エラー修正 Then


            Dim strTmp日 As String
            Dim strTmp月 As String

            ' Narrowing first lets full-width zeros count as zero too.
            strTmp日 = StrConv(strArr(2), VbStrConv.Narrow)
            strTmp月 = StrConv(strArr(1), VbStrConv.Narrow)

            If strTmp日 = "0" OrElse strTmp日 = "00" Then
                strArr(2) = "01"
            End If

            If strTmp月 = "0" OrElse strTmp月 = "00" Then
                strArr(1) = "01"
            End If

            ' The fallback is built only under the option. It uses the repaired month and day 1,
            ' so an impossible day can still resolve to the month end.
            str日付Alt = strArr(0) & "/" & strArr(1) & "/01"

        End If

        str日付File = strArr(0) & "/" & strArr(1) & "/" & strArr(2)


        ' With the option on, "2023/02/30" fails as given. The fallback "2023/02/01" parses, and
        ' adding a month and subtracting a day gives "2023/02/28".
        If C日付.TryParse(str日付File, dtmResult) Then
            strResult = C日付.西暦変換(str日付File, "yyyy/MM/dd")
        ElseIf C日付.TryParse(str日付Alt, dtmResult) Then
            strResult = C日付.西暦変換(dtmResult.AddMonths(1).AddDays(-1), "yyyy/MM/dd")
        End If


        Return strResult

    End Function
    Private Function 元号数字to元号漢字(ByVal str元号数字 As String) As String

        Dim strResult As String = String.Empty
        Dim intIndex As Integer

        With mobj項目名管理_和暦元号

            ' Looks up the era digits in the "Z9" category and returns the entry's 翻訳１, or an
            ' empty string when nothing matches.
            intIndex = .項目名抽出データ検索(str元号数字)
            If intIndex >= 0 Then
                strResult = .項目名(intIndex).翻訳１
            End If

        End With

        Return strResult


    End Function

    ''' <summary>
    ''' Rebuilds the ledger for the current record from the per-field table, choosing what to save
    ''' by each field's int詳細Index. In the shown code the result is True on every path.
    ''' </summary>
    Private Function 取込データＤＢ登録用取得(ByRef str項目別エラー() As Cホスト項目設定管理.st取込エラー) As Boolean

        Dim blnReturn As Boolean = True

        Dim intNidx As Integer
        Dim intNidx1 As Integer
        Dim str取込項目コード As String = String.Empty
        Dim str保存値 As String = String.Empty
        Dim str項目名 As String = String.Empty

        Dim int住民異動履歴番号 As Integer


        With Me

            int住民異動履歴番号 = 0

            ' Assigning Nothing to a structure resets all its fields, so no value from the
            ' previous record carries over.
            mobj選挙人台帳 = Nothing

            If .m項目別設定情報.Length = 1 Then
                .取込データＤＢ登録用項目別保存(.デフォルト項目コード, .デフォルト項目設定値, .デフォルト項目名, .デフォルト項目属性)
            End If

            For intNidx = 0 To .m項目別設定情報.GetUpperBound(0)

                With .m項目別設定情報(intNidx)

                    ' Empty fields are skipped, which covers missing fields, cleared "jiyuf"
                    ' values and empty required fields; the ledger keeps its reset values for
                    ' them.
                    If .str取込値 Is Nothing OrElse .str取込値.Length = 0 Then Continue For

                    Dim strID As String

                    Select Case .int詳細Index

                        ' For -1 only a "jiyu" field is saved, with its unmatched raw value under
                        ' the first detail's code.
                        Case -1
                            'すべての詳細項目が１つの取込項目に該当している場合

                            If .詳細項目(0).str属性 = mstr項目属性_異動事由 Then
                                取込データＤＢ登録用項目別保存(.詳細項目(0).str項目CD,
                                                                .str取込値,
                                                                .詳細項目(0).str項目名,
                                                                .詳細項目(0).str属性)
                            End If

                        Case mint詳細Index_１項目複数データ

                            'すべての詳細項目に１項目複数データ
                            For intNidx1 = 0 To .詳細項目件数 - 1

                                With .詳細項目(intNidx1)
                                    取込データＤＢ登録用項目別保存(.str項目CD, .str取込値, .str項目名, .str属性)
                                End With

                            Next

                        ' The matched detail's code decides the ledger member. Under the split
                        ' option a "104" match also saves the parked second half as "105".
                        Case Is >= 0

                            '取込された項目に該当する項目のみ

                            str取込項目コード = .詳細項目(.int詳細Index).str項目CD
                            strID = str取込項目コード.Substring(0, 1)

                            取込データＤＢ登録用項目別保存(str取込項目コード,
                                                            .str取込値,
                                                            .詳細項目(.int詳細Index).str項目名,
                                                            .詳細項目(.int詳細Index).str属性)
                            '住所番地１分割用
                            If str取込項目コード = "104" AndAlso オプション_住所１分割 Then

                                取込データＤＢ登録用項目別保存("105", .詳細項目(0).str取込値,
                                                                .詳細項目(0).str項目名,
                                                                .詳細項目(0).str属性)
                            End If

                    End Select


                End With

            Next

        End With

        Return blnReturn

    End Function

    ''' <summary>
    ''' Stores one value by item code. The code is first matched against the ledger members and then
    ''' against the account members, so one call can fill either structure. Codes of "C" plus two
    ''' digits fill 加算項目 slots 1 to 14. Codes starting with "H" fill a table keyed by item name, so
    ''' two "H" items with the same name overwrite each other.
    ''' </summary>
    Friend Sub 取込データＤＢ登録用項目別保存(ByVal str項目CD As String,
                                              ByVal str取込値 As String,
                                              ByRef str項目名 As String,
                                              ByRef str項目属性 As String)


        With Me

            With .mobj選挙人台帳

                Select Case str項目CD

                    Case "001" : .個人番号 = str取込値
                    Case "002" : .国籍区分 = str取込値

                    Case "106" : .世帯コード = str取込値

                    Case "801" : .バーコード = str取込値
                    Case "811" : .子育てバーコード = str取込値

                    Case "011" : .漢字氏名 = str取込値
                    Case "012" : .カナ氏名 = str取込値
                    Case "013" : .性別 = str取込値
                    Case "014" : .生年月日 = str取込値

                    Case "107" : .続柄コード = str取込値
                    Case "108" : .続柄名 = str取込値

                    Case "101" : .現住所自治体コード = str取込値
                    Case "102" : .現住所住所コード = str取込値
                    Case "103" : .現住所郵便番号 = str取込値

                        'Ver2.60 住所・番号・号を分けられないためそれぞれ住所１、住所２にセットする
                    Case "104" : .現住所１ = str取込値
                    Case "105" : .現住所２ = str取込値

                    Case "201" : .住民日 = str取込値
                    Case "202" : .住民届出日 = str取込値

                    ' A string range: it compares code text, not numbers.
                    Case "301" To "302" : .住定事由コード = str取込値
                    Case "203" : .住定日 = str取込値
                    Case "204" : .住定届出日 = str取込値

                    Case "401" To "403" : .消除事由コード = str取込値
                    Case "501" : .消除日 = str取込値
                    Case "502" : .消除届出日 = str取込値

                    Case "601" : .異動先自治体コード = str取込値

                        'Ver2.60 住所・番号・号を分けられないためそれぞれ住所１、住所２にセットする
                    Case "602" : .異動先住所コード = str取込値
                    Case "603" : .異動先郵便番号 = str取込値
                    Case "604" : .異動先住所１ = str取込値
                    Case "605" : .異動先住所２ = str取込値

                    Case "702" : .送付先自治体コード = str取込値

                        'Ver2.60 住所・番号・号を分けられないためそれぞれ住所１、住所２にセットする
                    Case "701" : .送付先住所コード = str取込値
                    Case "703" : .送付先郵便番号 = str取込値
                    Case "704" : .送付先住所１ = str取込値
                    Case "705" : .送付先住所２ = str取込値

                    Case "706" : .送付先宛名 = str取込値

                    Case "821" : .申請書画像ファイル名 = str取込値
                    Case "822" : .申請書画像パス = str取込値

                    Case "901" : .定額給付額区分 = str取込値
                    Case "902" : .臨時給付返金フラグ = str取込値
                    Case "903" : .臨時給付返金日 = str取込値
                    Case "904" : .臨時給付判定履歴 = str取込値
                    Case "905" : .定額給付リスト区分 = str取込値

                    Case "911" : .子育て給付金フラグ = str取込値
                    Case "912" : .子育て給付返金フラグ = str取込値
                    Case "913" : .子育て給付返金日 = str取込値
                    Case "914" : .子育て給付判定履歴 = str取込値

                    Case "931" : .ＤＶフラグ = str取込値
                    Case "941" : .扶養主フラグ = str取込値
                    Case "942" : .受給者フラグ = str取込値
                    Case "951" : .通称名漢字 = str取込値

                    Case "952" : .在留資格 = str取込値
                    Case "953" : .在留始期 = str取込値
                    Case "954" : .在留終期 = str取込値

                End Select

            End With

            With .mobj口座取り込みデータ

                Select Case str項目CD

                    Case "A01"
                        ' The reference number is trimmed, then left-padded with zeros when a
                        ' positive width is set: width 8 turns "1234" into "00001234". An empty
                        ' number stays empty.
                        Dim celanBarcode = str取込値.Trim()
                        If Not String.IsNullOrEmpty(celanBarcode) AndAlso 既存バーコード桁数 > 0 Then
                            .照会番号 = celanBarcode.PadLeft(既存バーコード桁数, "0"c)
                        Else
                            .照会番号 = celanBarcode
                        End If
                    Case "A11" : .金融機関_金融機関コード = str取込値.Trim
                    Case "A12" : .金融機関_支店コード = str取込値.Trim
                    Case "A13" : .金融機関_科目 = str取込値.Trim
                    Case "A14" : .金融機関_口座番号 = str取込値.Trim

                    Case "A31" : .ゆうちょ銀行_金融機関コード = str取込値.Trim
                    Case "A32" : .ゆうちょ銀行_記号 = str取込値.Trim
                    Case "A33" : .ゆうちょ銀行_番号 = str取込値.Trim

                    Case "A91" : .口座名義人 = str取込値.Trim

                    Case Else

                        If Not String.IsNullOrEmpty(str項目CD) Then
                            If "C".Length + 2 = str項目CD.Length AndAlso
                               "C" = str項目CD.Substring(0, "C".Length) Then
                                Dim nextedt1 As Integer = Integer.MinValue
                                If Integer.TryParse(str項目CD.Substring("C".Length), nextedt1) Then
                                    If mobj選挙人台帳.加算項目 Is Nothing Then
                                        ' The array holds 14 slots, so "C01" to "C14" map to
                                        ' indexes 0 to 13. "C15" fails the range test and, since
                                        ' it does not start with "H", is not stored.
                                        mobj選挙人台帳.加算項目 = New String(13) {}
                                    End If
                                    If 1 <= nextedt1 AndAlso nextedt1 <= mobj選挙人台帳.加算項目.Length Then
                                        mobj選挙人台帳.加算項目(nextedt1 - 1) = str取込値
                                        ' Returning here keeps an addition-item code out of the
                                        ' custom-item table.
                                        Return
                                    End If
                                End If
                            End If

                            If str項目CD(0) = "H"c Then
                                If mobj選挙人台帳.独自追加項目 Is Nothing Then
                                    mobj選挙人台帳.独自追加項目 = New System.Collections.Hashtable()
                                End If
                                mobj選挙人台帳.独自追加項目(str項目名) = New C選挙人台帳管理.Info独自追加項目(str項目属性, str取込値)
                            End If
                        End If

                End Select


            End With

        End With

    End Sub

    ''' <summary>
    ''' Saves each field, remembers which record field holds each account code, then checks that
    ''' exactly one of bank or postal-bank was entered and that the entered account is well formed.
    ''' Only after that does it look up the household by reference number, and only a fully valid
    ''' record produces 口座登録データ.
    ''' </summary>
    Private Function 取込口座データＤＢ登録用取得(ByRef bol口座登録のみ As Boolean,
                                            ByRef str項目別エラー() As Cホスト項目設定管理.st取込エラー,
                                            ByRef blnＤＢアクセスエラー As Boolean,
                                            ByRef blnワーニングエラー As Boolean) As Boolean

        Dim blnReturn As Boolean = True

        Dim intNidx As Integer
        Dim intNidx1 As Integer

        ' These indexes stay 0 when a code is not configured, so errors for that code are reported
        ' on record field 0.
        Dim i照会番号 As Integer = 0
        Dim i金融機関コード As Integer = 0
        Dim i支店コード As Integer = 0
        Dim i科目 As Integer = 0
        Dim i口座番号 As Integer = 0
        Dim iゆうちょ金融機関コード As Integer = 0
        Dim iゆうちょ記号 As Integer = 0
        Dim iゆうちょ番号 As Integer = 0
        Dim i名義人 As Integer = 0

        Dim b金融機関入力有 As Boolean = False
        Dim bゆうちょ入力有 As Boolean = False

        Dim str種別コード_国籍区分 As String = String.Empty
        Dim str種別コード As String = String.Empty
        Dim str国籍区分 As String
        Dim str世帯コード As String = String.Empty
        Dim str支給区分 As String = String.Empty
        Dim str名義人_全角 As String = String.Empty

        str支給区分 = String.Empty
        str名義人_全角 = String.Empty
        str国籍区分 = String.Empty

        mobj口座取り込みデータ = Nothing
        mobj口座登録データ = Nothing

        '口座情報に関してのエラーの総評
        '②金融機関名が存在するか
        '④金融機関口座、ゆうちょの両方が同時に入力されていないか
        '⑤どちらかの口座が入力されているか
        '⑥ゆうちょの場合、記号0番1が成り立っているか

        With Me

            For intNidx = 0 To .m項目別設定情報.GetUpperBound(0)

                With .m項目別設定情報(intNidx)
                    Dim str取込項目コード As String
                    Dim strID As String

                    ' Unlike 取込データＤＢ登録用取得, -1 fields are not saved here and empty values are not
                    ' skipped.
                    Select Case .int詳細Index

                        Case -1
                            'すべての詳細項目が１つの取込項目に該当している場合

                        Case mint詳細Index_１項目複数データ
                            'すべての詳細項目に１項目複数データ
                            For intNidx1 = 0 To .詳細項目件数 - 1

                                With .詳細項目(intNidx1)
                                    取込データＤＢ登録用項目別保存(.str項目CD, .str取込値, .str項目名, .str属性)
                                End With

                            Next

                        Case Is >= 0
                            '取込された項目に該当する項目のみ

                            str取込項目コード = .詳細項目(.int詳細Index).str項目CD
                            strID = str取込項目コード.Substring(0, 1)

                            Select Case str取込項目コード
                                Case "A01" : i照会番号 = intNidx

                                Case "A11" : i金融機関コード = intNidx
                                    ' Any non-blank value in the four bank fields counts as bank
                                    ' input. The postal-bank flag below is built the same way, and
                                    ' the two flags together choose the validation branch.
                                    b金融機関入力有 = b金融機関入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)
                                Case "A12" : i支店コード = intNidx
                                    b金融機関入力有 = b金融機関入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)
                                Case "A13" : i科目 = intNidx
                                    b金融機関入力有 = b金融機関入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)
                                Case "A14" : i口座番号 = intNidx
                                    b金融機関入力有 = b金融機関入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)

                                Case "A31" : iゆうちょ金融機関コード = intNidx
                                    bゆうちょ入力有 = bゆうちょ入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)
                                Case "A32" : iゆうちょ記号 = intNidx
                                    bゆうちょ入力有 = bゆうちょ入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)
                                Case "A33" : iゆうちょ番号 = intNidx
                                    bゆうちょ入力有 = bゆうちょ入力有 Or (m項目別設定情報(intNidx).str取込値.Trim.Length <> 0)

                                Case "A91"
                                    i名義人 = intNidx

                            End Select

                            取込データＤＢ登録用項目別保存(str取込項目コード,
                                            .str取込値,
                                            .詳細項目(.int詳細Index).str項目名,
                                            .詳細項目(.int詳細Index).str属性)

                    End Select

                End With

            Next

            If Not b金融機関入力有 AndAlso Not bゆうちょ入力有 Then
                str項目別エラー(i金融機関コード).bln金融機関両方未設定 = True
                str項目別エラー(iゆうちょ金融機関コード).bln金融機関両方未設定 = True
                blnReturn = False
            ElseIf b金融機関入力有 AndAlso bゆうちょ入力有 Then '両方とも入力があったら
                str項目別エラー(i金融機関コード).bln金融機関両方設定 = True
                str項目別エラー(iゆうちょ金融機関コード).bln金融機関両方設定 = True
                blnReturn = False
            ElseIf b金融機関入力有 Then
                Dim b金融機関存在 As Boolean = False
                ' A failed query is a database error. A query that runs but finds nothing marks
                ' both the institution and branch fields.
                If Not .mobj振込情報管理.金融機関存在チェック(.mobj口座取り込みデータ.金融機関_金融機関コード,
                                            .mobj口座取り込みデータ.金融機関_支店コード, b金融機関存在) Then
                    blnＤＢアクセスエラー = True
                    blnReturn = False
                ElseIf Not b金融機関存在 Then
                    str項目別エラー(i金融機関コード).bln金融機関口座不正 = True
                    str項目別エラー(i支店コード).bln金融機関口座不正 = True
                    blnReturn = False
                End If

                ' The account type is remapped before registration: "1" becomes "0", "2" becomes
                ' "1", and "4" stays "4". Any other value, empty included, is an account error.
                Select Case .mobj口座取り込みデータ.金融機関_科目
                    Case "1"
                        .mobj口座取り込みデータ.金融機関_科目 = "0"    '普通
                    Case "2"
                        .mobj口座取り込みデータ.金融機関_科目 = "1"    '当座
                    Case "4"
                        .mobj口座取り込みデータ.金融機関_科目 = "4"    '貯蓄
                    Case Else
                        str項目別エラー(i科目).bln金融機関口座不正 = True
                        blnReturn = False
                End Select

                If .mobj口座取り込みデータ.金融機関_口座番号.Length = 0 Then
                    str項目別エラー(i口座番号).bln金融機関口座不正 = True
                    blnReturn = False
                End If
            Else
                'ゆうちょの処理
                If Not .mobj口座取り込みデータ.ゆうちょ銀行_金融機関コード = "9900" Then
                    str項目別エラー(iゆうちょ金融機関コード).bln金融機関口座不正 = True
                    blnReturn = False

                End If
                With .mobj口座取り込みデータ.ゆうちょ銀行_記号
                    '1xxx0の形になっているか
                    If .Length < 5 OrElse .Substring(0, 1) <> "1" OrElse .Substring(4, 1) <> "0" Then
                        str項目別エラー(iゆうちょ記号).bln金融機関口座不正 = True
                        blnReturn = False
                    End If
                End With
                'バリデートチェック（番号の最後は1であるか）

                If .mobj口座取り込みデータ.ゆうちょ銀行_番号.Length = 0 OrElse
                   Not .mobj口座取り込みデータ.ゆうちょ銀行_番号.EndsWith("1") Then
                    str項目別エラー(iゆうちょ番号).bln金融機関口座不正 = True
                    blnReturn = False
                End If
            End If
            If blnReturn Then
                ' Runs only when every account check passed. A failed query copies the manager's
                ' error text into エラー内容.
                If Not .mobj振込情報管理.照会番号指定世帯コード取得(.mobj口座取り込みデータ.照会番号,
                                                    str世帯コード, str国籍区分, str種別コード, str種別コード_国籍区分, str支給区分) Then
                    blnＤＢアクセスエラー = True
                    mstrエラー内容 = .mobj振込情報管理.エラー内容
                    blnReturn = False
                Else
                    '対象世帯が無い場合エラー
                    If str世帯コード = String.Empty Then
                        str項目別エラー(i照会番号).bln給付情報未登録 = True
                        blnReturn = False
                    Else
                        '世帯コードにはいっているが支給対象外の人だった場合はエラー
                        If Not bol口座登録のみ Then
                            ' Unless only the account is being registered, the household entry
                            ' must have 種別コード "5" and 種別コード_国籍区分 "0". Otherwise the jump skips the
                            ' hand-delivery check and goes straight to the name conversion.
                            If str種別コード <> 5.ToString OrElse _
                               str種別コード_国籍区分 <> 0.ToString Then
                                str項目別エラー(i照会番号).bln給付情報未登録 = True
                                blnReturn = False
                                GoTo exit_取込口座データＤＢ登録用取得
                            End If
                        End If

                        '手渡し設定されている人はエラー
                        If str支給区分 = "2" Then
                            str項目別エラー(i照会番号).bln給付方法手渡し設定 = True
                            blnReturn = False
                        End If

                    End If
                End If

            End If

' The name conversion runs on every path, after failures too. An empty result only raises the
' warning and the field flag; it does not change the return value, though Isエラー still counts the
' flag.
exit_取込口座データＤＢ登録用取得:

            str名義人_全角 = mdlメイン.GetBankText(.mobj口座取り込みデータ.口座名義人, 1)
            If str名義人_全角 Is Nothing OrElse str名義人_全角.Length = 0 Then
                str項目別エラー(i名義人).bln口座名義人不正 = True
                blnワーニングエラー = True
            End If

            ' With bank input, the record uses 支給方法区分 "1", 金融機関区分 "0" and the bank codes.
            ' Otherwise it uses "2", "1", the postal institution code, the symbol as branch and
            ' the number as account, with an empty account type.
            If blnReturn AndAlso Not blnＤＢアクセスエラー Then
                .mobj口座登録データ.国籍区分 = str国籍区分
                .mobj口座登録データ.世帯コード = str世帯コード
                .mobj口座登録データ.支給方法区分 = IIf(b金融機関入力有, "1", "2").ToString

                .mobj口座登録データ.金融機関区分 = IIf(b金融機関入力有, "0", "1").ToString
                .mobj口座登録データ.金融機関コード = IIf(b金融機関入力有, .mobj口座取り込みデータ.金融機関_金融機関コード, .mobj口座取り込みデータ.ゆうちょ銀行_金融機関コード).ToString
                .mobj口座登録データ.支店コード = IIf(b金融機関入力有, .mobj口座取り込みデータ.金融機関_支店コード, .mobj口座取り込みデータ.ゆうちょ銀行_記号).ToString
                .mobj口座登録データ.口座種類コード = IIf(b金融機関入力有, .mobj口座取り込みデータ.金融機関_科目, String.Empty).ToString
                .mobj口座登録データ.口座番号 = IIf(b金融機関入力有, .mobj口座取り込みデータ.金融機関_口座番号, .mobj口座取り込みデータ.ゆうちょ銀行_番号).ToString
                ' The raw name is used only when the conversion returned Nothing; an empty string
                ' result is stored as it is.
                If IsNothing(str名義人_全角) Then
                    .mobj口座登録データ.口座名義人カナ = .mobj口座取り込みデータ.口座名義人
                Else
                    .mobj口座登録データ.口座名義人カナ = str名義人_全角
                End If
                .mobj口座登録データ.削除フラグ = "0"

            End If

        End With

        Return blnReturn

    End Function

    ''' <summary>
    ''' Loads each category only while the previous load succeeded. The first failure stops the
    ''' chain and leaves its error text in エラー内容, so a True result means every manager was filled.
    ''' </summary>
    Private Function 項目名データ検索実行() As Boolean

        'ＤＢデータテーブルの改造に伴う処理見直し
        Dim blnReturn As Boolean = True

        If blnReturn Then
            With mobj項目名管理_性別

                blnReturn = .項目名検索("01", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If

        If blnReturn Then
            With mobj項目名管理_続柄

                blnReturn = .項目名検索("02", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If

        If blnReturn Then
            With mobj項目名管理_町丁目

                blnReturn = .項目名検索("22", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_異動事由

                blnReturn = .項目名検索("10", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_在留資格

                blnReturn = .項目名検索("31", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_住定事由

                blnReturn = .項目名検索("11", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_消除事由

                blnReturn = .項目名検索("12", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_定額給付額区分

                blnReturn = .項目名検索("39", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If

        If blnReturn Then
            With mobj項目名管理_子育て給付金区分

                blnReturn = .項目名検索("46", "")
                If Not blnReturn Then mstrエラー内容 = .エラー内容

            End With
        End If

        If blnReturn Then
            With mobj項目名管理_和暦元号

                blnReturn = .項目名検索("Z9", "")
                If Not blnReturn Then
                    mstrエラー内容 = .エラー内容
                ElseIf .項目名件数 >= 1 Then
                    mstr自治体コード = .項目名(0).キー１
                End If

            End With
        End If
        If blnReturn Then
            With mobj項目名管理_自治体

                blnReturn = .項目名検索("43", "")
                If Not blnReturn Then
                    mstrエラー内容 = .エラー内容
                ElseIf .項目名件数 >= 1 Then
                    mstr自治体コード = .項目名(0).キー１
                End If

            End With
        End If

        Return blnReturn
    End Function
    ''' <summary>
    ''' The category picks the manager. Entries with an empty 属性１ match the value against キー１. Other
    ''' entries translate the file value through 属性１, and an entry whose 属性１ is a single space
    ''' matches an empty value. The matched キー１ is returned, or an empty string, which the caller
    ''' treats as not found.
    ''' </summary>
    Private Function 項目コードデータチェック(ByVal str種別コード As String,
                                         ByVal str項目コード As String) As String


        Dim obj項目名 As C項目名管理 = Nothing
        Dim strKey As String = String.Empty


        Dim intIndex As Integer

        Select Case str種別コード
            Case "01" : obj項目名 = mobj項目名管理_性別
            Case "02" : obj項目名 = mobj項目名管理_続柄
            Case "22" : obj項目名 = mobj項目名管理_町丁目
            Case "31" : obj項目名 = mobj項目名管理_在留資格
            Case "11" : obj項目名 = mobj項目名管理_住定事由
            Case "12" : obj項目名 = mobj項目名管理_消除事由
            Case "39" : obj項目名 = mobj項目名管理_定額給付額区分
            Case "46" : obj項目名 = mobj項目名管理_子育て給付金区分
        End Select

        With obj項目名

            For intIndex = 0 To .項目名件数 - 1

                With .項目名(intIndex)

                    If .属性１.Length = 0 Then

                        If .キー１ = str項目コード Then
                            strKey = .キー１
                            Exit For
                        End If

                    Else

                        ' For example, an entry with キー１ "1" and 属性１ "M" turns input "M" into "1".
                        If .属性１ = str項目コード OrElse
                           (.属性１ = " " AndAlso str項目コード = String.Empty) Then

                            strKey = .キー１
                            Exit For

                        End If

                    End If

                End With

            Next

        End With

        Return strKey


    End Function

    ''' <summary>
    ''' Returns 属性２ of the first change-reason entry whose キー１ equals the code, or an empty string
    ''' when none matches; it depends on 初期設定 having loaded category "10".
    ''' </summary>
    Friend Function 異動事由優先順取得(ByVal str異動事由コード As String) As String

        Dim strResult As String = String.Empty
        Dim intIndex As Integer

        With mobj項目名管理_異動事由

            For intIndex = 0 To .項目名件数 - 1

                With .項目名(intIndex)

                    If .キー１ = str異動事由コード Then

                        strResult = .属性２
                        Exit For

                    End If

                End With

            Next

        End With

        Return strResult


    End Function
#End Region

End Class
