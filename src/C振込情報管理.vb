' Holds the bank account (振込情報) data for households, keyed by 種別コード, 国籍区分 and 世帯コード, and links it
' to the matching 定額給付情報 row. 口座情報登録 drives the main path. It looks up the existing account row,
' then inserts or updates it, and can then mark the benefit record as having an account. Every SQL
' statement is built as text by the SQL編集 helpers, and each change that succeeds is logged through
' gobjHistory. Each lookup reads into the shared mobjRecordSet, then closes it and sets it to
' Nothing. Every query is scoped by the instance field 種別コード, so callers must set it first.
Imports System.Text
Imports EturanKanri.C選挙人台帳管理.台帳データ検索種別enum
Imports EturanKanri.C選挙人台帳管理.国籍区分enum
Imports EturanKanri.C銀行マスタ管理.項目名enum
Imports EturanKanri.C銀行マスタ管理
Imports EturanKanri.C審査結果区分管理
Imports EturanKanri.C受付管理.受付区分enum
Imports EturanKanri.COCR管理.OCR取込女子名enum
Imports EturanKanri.COCR管理
Imports EturanKanri.C受付事由情報管理
Imports EturanKanri.C業務状況管理

''' <summary>
''' Uses members that are not declared here, such as SQL実行, データ抽出, mobjRecordSet and mstrエラー内容. They
''' are used as if they come from C管理ベース or from shared modules.
''' </summary>
Public Class C振込情報管理
    Inherits C管理ベース

#Region "構造体"

    '口座取り込み時の取り込みデータガイドライン項目定義構造体
    Friend Structure st口座取り込み項目
        'データ項目
        Public 照会番号 As String                     '給付書面の照会番号
        ''' <summary>
        ''' Each field in this structure has a matching item code constant with the same name in the
        ''' 項目コード region, for example 金融機関_支店コード = "A12".
        ''' </summary>
        Public 金融機関_金融機関コード As String     '必須項目（ゆうちょ用を除く全項目必須）
        Public 金融機関_支店コード As String
        Public 金融機関_科目 As String
        Public 金融機関_口座番号 As String
        Public ゆうちょ銀行_金融機関コード As String
        Public ゆうちょ銀行_記号 As String
        Public ゆうちょ銀行_番号 As String
        Public 口座名義人 As String
    End Structure

    '口座情報登録構造体
    Friend Structure st口座登録項目
        'デフォルト値未設定フラグ
        Friend デフォルト未設定 As Boolean

        'デフォルト値
        Private Const strフラグ_ON As String = "1"       'フラグＯＮ時の値

        ''' <summary>
        ''' A field left as Nothing is dropped from the generated INSERT or UPDATE, so that column
        ''' is not written. An empty string is still sent to the SQL literal helpers.
        ''' </summary>
        Public 種別コード As String
        Public 国籍区分 As String
        Public 世帯コード As String
        Public 支給方法区分 As String
        Public 金融機関区分 As String
        Public 金融機関コード As String
        Public 支店コード As String
        Public 口座種類コード As String
        Public 口座番号 As String
        Public 口座名義人カナ As String
        Public 削除フラグ As String


    End Structure

    '異動事由情報構造体
    Friend Structure st異動事由情報
        Public 取り込み項目コード As String
        Public 異動事由コード As String
        Public 優先順位 As String

    End Structure

#End Region

#Region "定数"

    ''' <summary>
    ''' Registration kind codes kept as strings; none of them is referenced by the methods in this
    ''' class.
    ''' </summary>
    Friend Const 登録区分_定時登録 As String = "1"
    Friend Const 登録区分_選挙時登録 As String = "2"
    Friend Const 登録区分_補正登録 As String = "3"


    'DB表示名
    Private Const 受付ＤＢ表示名 As String = "振込み受給者ＤＢ"

#End Region

#Region "プロパティ"
    ''' <summary>データベース名を取得する</summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            ' Gives a "database.dbo." prefix for fully qualifying table names in SQL text, built
            ' from the configured database name.
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>初期化</summary>
    Public Sub New()
        MyBase.new()
    End Sub

#End Region

#Region "変数"

    '''<summary>処理時間</summary>
    Friend mstr処理時間 As String = ""
    ''' <summary>
    ''' 種別コード is cast with CInt into the WHERE clause of every query and the INSERT below, so it
    ''' must be assigned before any method here is called.
    ''' </summary>
    Friend 国籍区分 As C選挙人台帳管理.国籍区分enum
    Friend 種別コード As cモード
    Private mDebug As Boolean = False

#End Region

#Region "項目コード"
    ''' <summary>
    ''' Item codes are strings, not numbers, so comparisons against them must be string comparisons;
    ''' "A01" and "A1" are different codes.
    ''' </summary>
    Public Const 照会番号 As String = "A01"
    Public Const 金融機関_金融機関コード As String = "A11"
    Public Const 金融機関_支店コード As String = "A12"
    Public Const 金融機関_科目 As String = "A13"
    Public Const 金融機関_口座番号 As String = "A14"
    Public Const ゆうちょ銀行_金融機関コード As String = "A31"
    Public Const ゆうちょ銀行_記号 As String = "A32"
    Public Const ゆうちょ銀行_番号 As String = "A33"
    Public Const 口座名義人 As String = "A91"
#End Region

#Region "振込情報関連処理"

    'コード：SH-005
    ''' <summary>口座情報の登録をする</summary>
    ''' <param name="bln異動データ">個人単位処理の場合True</param>
    ''' <param name="bln論理エラー">物理エラーの場合False</param>
    ''' <param name="blnデータ相違">データ相違の場合True</param>
    ''' <returns>True:OK/False:NG</returns>
    Friend Function 口座情報登録(ByVal obj口座登録項目 As st口座登録項目, ByVal bln異動データ As Boolean, ByVal bol口座登録のみ As Boolean, ByRef bln論理エラー As Boolean, ByRef blnデータ相違 As Boolean) As Boolean
        ' The return value reports whether every database step ran. Data mismatches are reported
        ' through the ByRef flags instead, so the function can return True even when blnデータ相違 is
        ' set.
        Dim fncRtn As Boolean = True
        Dim blnデータ有無 As Boolean = False
        Dim blnデータ取得 As Boolean = True

        Dim objデータ編集用取り込み口座情報 As st口座登録項目 = Nothing
        ' The buffer is filled only when an existing row is found. Without one, its fields stay
        ' Nothing, and the mismatch check skips a field only when it is empty.
        objデータ編集用取り込み口座情報.デフォルト未設定 = True
        fncRtn = 口座データ存在チェック実行(obj口座登録項目, blnデータ有無, blnデータ取得, objデータ編集用取り込み口座情報)
        If fncRtn = True Then
            If blnデータ有無 = False Then
                '台帳データ登録実行
                fncRtn = 台帳データ登録実行(obj口座登録項目)
            Else
                '相違チェック
                If 登録済みデータ相違チェック(obj口座登録項目, objデータ編集用取り込み口座情報) = True Then
                    bln論理エラー = True
                    blnデータ相違 = True
                    mstrエラー内容 = "世帯コード[" & obj口座登録項目.世帯コード & "]のデータが登録済みです。（取り込みデータと相違あり）"        'エラーメッセージ設定
                End If
                '台帳データ更新実行
                fncRtn = 台帳データ更新実行(obj口座登録項目)
            End If
            ' When only the account should be registered, the 定額給付情報 status update is skipped. A
            ' failed account insert or update also skips it, through the fncRtn check.
            If bol口座登録のみ = False Then
                If fncRtn = True Then
                    '給付情報更新
                    fncRtn = 給付情報更新実行(obj口座登録項目)
                    If fncRtn = False Then
                        ' A failure in the benefit update counts as a physical (database) error,
                        ' so it clears any logical-error flag set by the mismatch check above.
                        bln論理エラー = False
                    End If
                End If
            End If
        End If
        Return fncRtn

    End Function

    ''' <summary>登録済みデータ相違チェック実行（振込情報テーブル）</summary>
    ''' <param name="obj口座登録項目">口座情報登録項目構造体</param>
    ''' <param name="obj口座登録項目_登録済">登録済情報取得用口座登録項目構造体</param>
    ''' <returns>True:相違あり</returns>
    Private Function 登録済みデータ相違チェック(ByVal obj口座登録項目 As st口座登録項目, ByVal obj口座登録項目_登録済 As st口座登録項目) As Boolean

        登録済みデータ相違チェック = False

        ' Each column is compared only when the stored value is non-empty, so blank stored columns
        ' never count as a mismatch. Codes and account numbers are compared after stripping
        ' leading zeros from the input: stored "9" against input "0009" gives "9" = "9", so there
        ' is no difference.
        If obj口座登録項目_登録済.支給方法区分 <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.支給方法区分 <> obj口座登録項目.支給方法区分
        End If
        If obj口座登録項目_登録済.金融機関区分 <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.金融機関区分 <> obj口座登録項目.金融機関区分
        End If
        If obj口座登録項目_登録済.金融機関コード <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.金融機関コード <> obj口座登録項目.金融機関コード.TrimStart("0"c)
        End If
        If obj口座登録項目_登録済.支店コード <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.支店コード <> obj口座登録項目.支店コード.TrimStart("0"c)
        End If
        If obj口座登録項目_登録済.口座種類コード <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.口座種類コード <> obj口座登録項目.口座種類コード
        End If
        If obj口座登録項目_登録済.口座番号 <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.口座番号 <> obj口座登録項目.口座番号.TrimStart("0"c)
        End If
        If obj口座登録項目_登録済.口座名義人カナ <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.口座名義人カナ <> obj口座登録項目.口座名義人カナ
        End If
        ' The incoming deletion flag is not looked at here. Any stored non-empty value other than
        ' "0" counts as a difference by itself.
        If obj口座登録項目_登録済.削除フラグ <> "" Then
            登録済みデータ相違チェック = 登録済みデータ相違チェック Or obj口座登録項目_登録済.削除フラグ <> "0"
        End If

    End Function

    '選挙人台帳更新　振込更新削除実行
    Friend Function 選挙人台帳削除(Optional ByVal str世帯コード As String = "") As Boolean

        Dim strSQL As String
        ' With no 世帯コード, every 振込情報 row for the current 種別コード is deleted.
        Dim strWhere As String = "種別コード = " & CInt(種別コード)
        If String.IsNullOrEmpty(str世帯コード) = False Then
            strWhere += " AND 世帯コード = " & SQL数値条件値(str世帯コード)
        End If

        strSQL = "DELETE" & " FROM " & gobjDBRelate.TableAccept("振込情報")
        strSQL += " WHERE " & strWhere
        'Countにて履歴用件数を取得するため。
        gobjHistory.BatchTargetClear()
        ' History is recorded before the DELETE, using the same WHERE text, so that it can count
        ' the rows that are about to go. If it ran after the delete, nothing would match.
        gobjHistory.BatchTargetSavePayInfo(True, strWhere, HistoryAction.DELETE)
        gobjHistory.BatchInsertHistory()

        '台帳データ削除実行
        選挙人台帳削除 = SQL実行(strSQL.ToString, 30)

    End Function


    ''' <summary>データベースから該当口座データ有無の有無を判定する</summary>
    ''' <param name="bln有無">取得データ有の場合True</param>
    ''' <returns>取得データ有の場合True</returns>
    Private Function 口座データ存在チェック実行(ByVal obj口座登録項目 As st口座登録項目, ByRef bln有無 As Boolean, ByVal blnデータ取得 As Boolean, ByRef obj口座登録項目_登録済 As st口座登録項目) As Boolean
        口座データ存在チェック実行 = False
        ' The return value means only that the query ran. Whether a row exists comes back through
        ' bln有無. When no data is needed, SELECT 1 avoids reading the columns.
        Dim strSQL As String = ""
        strSQL += "SELECT TOP 1  "
        If blnデータ取得 = False Then
            strSQL += " 1 "
        Else
            strSQL += " * "
        End If
        strSQL += " FROM 振込情報"
        strSQL += " WHERE"

        strSQL += "     種別コード = " & CInt(種別コード)
        ' 国籍区分 filters only when it is set. 世帯コード filters whenever it is not Nothing, so an empty
        ' string is still passed on as a condition.
        If IsNothing(obj口座登録項目.国籍区分) = False AndAlso obj口座登録項目.国籍区分 <> "" Then
            strSQL += " AND 国籍区分 = " & SQL数値条件値(obj口座登録項目.国籍区分)
        End If
        If IsNothing(obj口座登録項目.世帯コード) = False Then
            strSQL += " AND 世帯コード = " & SQL数値条件値(obj口座登録項目.世帯コード)
        End If

        口座データ存在チェック実行 = データ抽出(strSQL, mobjRecordSet, 30)

        If 口座データ存在チェック実行 = True Then
            With mobjRecordSet
                bln有無 = (.EOF = False)
                If bln有無 = True Then
                    If blnデータ取得 Then
                        '取得データ退避用変数への台帳データ設定処理
                        Call 台帳データ設定(mobjRecordSet, obj口座登録項目_登録済, False)
                    End If
                End If
                ' The shared recordset is closed and released on every successful path. Other
                ' lookups in this class reuse the same field, so none of them may keep it open.
                .Close()
            End With
        End If

        mobjRecordSet = Nothing

    End Function

    ''' <summary>データベースから該当口座データ有無の有無を判定する</summary>
    ''' <param name="blnデータ有無">取得データ有の場合True</param>
    ''' <returns>取得データ有の場合True</returns>
    Friend Function 口座データ存在チェック(ByRef blnデータ有無 As Boolean) As Boolean

        ' Passing Nothing leaves every field unset, so only the 種別コード condition applies. The
        ' result tells whether any account row exists for the current 種別コード.
        Return 口座データ存在チェック実行(Nothing, blnデータ有無, False, Nothing)

    End Function


    Private Function 台帳データ更新実行(ByVal obj口座登録項目 As st口座登録項目) As Boolean

        台帳データ更新実行 = True

        Dim strSQL As New StringBuilder
        Dim strSQL_FIELDS As New StringBuilder
        Dim strWhere As New StringBuilder

        Dim bln金融機関区分null As Boolean = False

        更新SQL編集(strSQL_FIELDS, "世帯コード", obj口座登録項目.世帯コード, True)
        更新SQL編集(strSQL_FIELDS, "支給方法区分", obj口座登録項目.支給方法区分)
        更新SQL編集(strSQL_FIELDS, "金融機関区分", obj口座登録項目.金融機関区分)
        更新SQL編集(strSQL_FIELDS, "金融機関コード", obj口座登録項目.金融機関コード, True)
        更新SQL編集(strSQL_FIELDS, "支店コード", obj口座登録項目.支店コード, True)
        更新SQL編集(strSQL_FIELDS, "口座種類コード", obj口座登録項目.口座種類コード)
        更新SQL編集(strSQL_FIELDS, "口座番号", obj口座登録項目.口座番号, True)
        更新SQL編集(strSQL_FIELDS, "口座名義人カナ", obj口座登録項目.口座名義人カナ)
        更新SQL編集(strSQL_FIELDS, "削除フラグ", obj口座登録項目.削除フラグ)

        ' Rows are located by the same three keys that the existence check uses. 世帯コード also
        ' appears in the SET list, but it is rewritten with the same value.
        strWhere.Append(" 種別コード = " & CInt(種別コード))
        strWhere.Append(" AND 国籍区分 = " & SQL数値条件値(obj口座登録項目.国籍区分))
        strWhere.Append(" AND 世帯コード = " & SQL数値条件値(obj口座登録項目.世帯コード))

        With strSQL
            .Append("UPDATE 振込情報")
            .Append(" SET ")
            .Append(strSQL_FIELDS.ToString)
            .Append(" WHERE")
            .Append(strWhere.ToString)
        End With
        台帳データ更新実行 = SQL実行(strSQL.ToString, 30)
        ' History is written only when 世帯コード parses as a Long. For a non-numeric code the update
        ' still stands, but no history entry is added.
        If 台帳データ更新実行 = True Then
            '更新履歴格納（トランザクション内で访る必要あり。呆アップはトランザクション内では馒けない。）
            Dim png世帯コードUpd As Long = Long.MinValue
            If Long.TryParse(obj口座登録項目.世帯コード, png世帯コードUpd) Then
                gobjHistory.InsertHistoryPayInfo(True, gSystemMode, png世帯コードUpd, HistoryAction.UPDATE)
            End If
        End If

    End Function


    Private Function 給付情報更新実行(ByVal obj口座登録項目 As st口座登録項目) As Boolean

        給付情報更新実行 = True

        Dim strSQL As New StringBuilder
        Dim strSQL_FIELDS As New StringBuilder
        Dim strWhere As New StringBuilder

        Dim bln金融機関区分null As Boolean = False

        更新SQL編集(strSQL_FIELDS, "状態フラグ", "6")
        ' Appended by hand with a leading comma, because 状態フラグ has already been added. The nested
        ' CONVERT with style 111 formats today as yyyy/mm/dd and parses it back, so the time of
        ' day is dropped.
        strSQL_FIELDS.Append(",口座情報登録日 = CONVERT(datetime, CONVERT(nvarchar, GETDATE(), 111), 111)")
        更新SQL編集(strSQL_FIELDS, "給付方法", "1")                  'ファイル取り込みの場合は"1"固定

        strWhere.Append(" 種別コード = " & CInt(種別コード))
        strWhere.Append(" AND 国籍区分 = " & SQL数値条件値(obj口座登録項目.国籍区分))
        strWhere.Append(" AND 世帯コード = " & SQL数値条件値(obj口座登録項目.世帯コード))

        With strSQL
            .Append("UPDATE 定額給付情報")
            .Append(" SET ")
            .Append(strSQL_FIELDS.ToString)
            .Append(" WHERE")
            .Append(strWhere.ToString)
        End With

        給付情報更新実行 = SQL実行(strSQL.ToString, 30)
        If 給付情報更新実行 = True Then
            '更新履歴格納（トランザクション内で访る必要あり。呆アップはトランザクション内では馒けない。）
            Dim png世帯コードUpd As Long = Long.MinValue
            ' This follows the same rule as the account update: the benefit history entry is added
            ' only for a numeric 世帯コード.
            If Long.TryParse(obj口座登録項目.世帯コード, png世帯コードUpd) Then
                gobjHistory.InsertHistoryProvision(gSystemMode, png世帯コードUpd, HistoryAction.UPDATE)
            End If
        End If


    End Function

    ''' <summary>条件値をＳＱＬリテラルに編集（数値は数値のまま、それ以外は文字列リテラル）</summary>
    Private Function SQL数値条件値(ByVal str値 As String) As String
        Dim lng値 As Long
        ' Numeric text becomes a bare number with leading zeros removed, for example "00123"
        ' becomes 123. Text that does not parse, such as "12A", is quoted through SqlString
        ' instead.
        If Long.TryParse(str値, lng値) Then
            Return lng値.ToString()
        End If
        Return SqlString(str値)
    End Function

    ''' <summary>更新ＳＱＬ文編集</summary>
    Private Sub 更新SQL編集(ByRef strSet As StringBuilder,
                               ByVal str列名 As String,
                               ByVal str更新データ As String,
                               Optional ByVal bln数値型 As Boolean = False,
                               Optional ByVal blnユニコード文字 As Boolean = False)


        ' A Nothing value leaves the column out of the SET list entirely. A comma is added only
        ' before the second and later assignments, so the list never starts with one.
        If IsNothing(str更新データ) = False Then
            With strSet
                .Append(IIf(strSet.Length = 0, "", ","))
                .Append(str列名 & " = ")
                If bln数値型 = True Then
                    .Append(SqlNumeric(str更新データ))
                Else
                    .Append(SqlSpaceToNULL(str更新データ, blnユニコード文字))
                End If
            End With
        End If

    End Sub

    Private Function 台帳データ登録実行(ByVal obj口座登録項目 As st口座登録項目) As Boolean
        '口座情報登録処理
        Dim strSQL As New StringBuilder
        Dim strFields As New StringBuilder
        Dim strValues As New StringBuilder

        登録SQL編集(strFields, strValues, "種別コード", CInt(種別コード), True)
        登録SQL編集(strFields, strValues, "国籍区分", obj口座登録項目.国籍区分, True)           'tabletmp
        登録SQL編集(strFields, strValues, "世帯コード", obj口座登録項目.世帯コード, True)      'tabletmp
        登録SQL編集(strFields, strValues, "支給方法区分", obj口座登録項目.支給方法区分)
        登録SQL編集(strFields, strValues, "金融機関区分", obj口座登録項目.金融機関区分)
        登録SQL編集(strFields, strValues, "金融機関コード", obj口座登録項目.金融機関コード, True)
        登録SQL編集(strFields, strValues, "支店コード", obj口座登録項目.支店コード, True)
        登録SQL編集(strFields, strValues, "口座種類コード", obj口座登録項目.口座種類コード)
        登録SQL編集(strFields, strValues, "口座番号", obj口座登録項目.口座番号, True)
        登録SQL編集(strFields, strValues, "口座名義人カナ", obj口座登録項目.口座名義人カナ)
        登録SQL編集(strFields, strValues, "削除フラグ", obj口座登録項目.削除フラグ)
        With strSQL
            .Append("INSERT INTO 振込情報")
            .Append(" (" & strFields.ToString & ") VALUES (" & strValues.ToString & ")")
        End With
        台帳データ登録実行 = SQL実行(strSQL.ToString, 30)

        ' Insert history follows the same numeric-世帯コード rule as the update history.
        If 台帳データ登録実行 = True Then
            '登録履歴格納（トランザクション内で访る必要あり。呆アップはトランザクション内では馒けない。）
            Dim png世帯コード As Long = Long.MinValue
            If Long.TryParse(obj口座登録項目.世帯コード, png世帯コード) Then
                gobjHistory.InsertHistoryPayInfo(True, gSystemMode, png世帯コード, HistoryAction.INSERT)
            End If
        End If

    End Function

    ''' <summary>登録ＳＱＬ文編集</summary>
    ''' <param name="strFields">フィールド一覧文字列</param>
    ''' <param name="strValues">フィールド値一覧文字列</param>
    ''' <param name="str列名">処理対象列名</param>
    ''' <param name="str登録データ">登録データ値</param>
    ''' <param name="bln数値型">数値列の場合True</param>
    ''' <param name="blnユニコード文字">文字列がユニコード文字の場合True</param>
    Private Sub 登録SQL編集(ByRef strFields As StringBuilder,
                               ByRef strValues As StringBuilder,
                               ByVal str列名 As String,
                               ByVal str登録データ As String,
                               Optional ByVal bln数値型 As Boolean = False,
                               Optional ByVal blnユニコード文字 As Boolean = False)

        ' Column and value lists grow in step, with the same comma rule, so the nth column always
        ' lines up with the nth value. A Nothing value drops the pair from both lists.
        If IsNothing(str登録データ) = False Then
            If strFields.Length <> 0 Then
                strFields.Append(",")
                strValues.Append(",")
            End If
            strFields.Append(str列名)
            If bln数値型 = True Then
                strValues.Append(SqlNumeric(str登録データ))
            Else
                strValues.Append(SqlSpaceToNULL(str登録データ, blnユニコード文字))
            End If
        End If

    End Sub


    ''' <summary>
    ''' Copies all account columns into the structure through NullToSpace. The mismatch check then
    ''' reads its empty-string test against these copied values.
    ''' </summary>
    Private Sub 台帳データ設定(ByRef objRecordSet As ADODB.Recordset, ByRef obj口座登録項目 As st口座登録項目, Optional ByVal bln名称取得 As Boolean = False)
        '取得データ退避用変数へのデータ設定処理
        With objRecordSet
            obj口座登録項目.種別コード = CDB.NullToSpace(.Fields("種別コード").Value).ToString
            obj口座登録項目.国籍区分 = CDB.NullToSpace(.Fields("国籍区分").Value).ToString
            obj口座登録項目.世帯コード = CDB.NullToSpace(.Fields("世帯コード").Value).ToString
            obj口座登録項目.支給方法区分 = CDB.NullToSpace(.Fields("支給方法区分").Value).ToString
            obj口座登録項目.金融機関区分 = CDB.NullToSpace(.Fields("金融機関区分").Value).ToString
            obj口座登録項目.金融機関コード = CDB.NullToSpace(.Fields("金融機関コード").Value).ToString
            obj口座登録項目.支店コード = CDB.NullToSpace(.Fields("支店コード").Value).ToString
            obj口座登録項目.口座種類コード = CDB.NullToSpace(.Fields("口座種類コード").Value).ToString
            obj口座登録項目.口座番号 = CDB.NullToSpace(.Fields("口座番号").Value).ToString
            obj口座登録項目.口座名義人カナ = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString
            obj口座登録項目.削除フラグ = CDB.NullToSpace(.Fields("削除フラグ").Value).ToString
        End With

    End Sub

    ''' <summary>データベースから金融機関コードおよび支店コードの有効性を調べる</summary>
    ''' <param name="str金融機関コード">金融機関コード</param>
    ''' <param name="str支店コード">支店コード</param>
    ''' <param name="bln有無">銀行マスタにデータが存在する場合はTrue</param>
    ''' <returns>True:OK/False:NG</returns>
    Friend Function 金融機関存在チェック(ByVal str金融機関コード As String, ByVal str支店コード As String, ByRef bln有無 As Boolean) As Boolean
        ' Missing or non-numeric codes return True, meaning the check ran, with bln有無 False. So
        ' the function returns False only when the query itself fails.
        If String.IsNullOrEmpty(str金融機関コード) = True OrElse _
           String.IsNullOrEmpty(str支店コード) = True Then
            bln有無 = False
            Return True
        End If

        '数値以外のコードは該当なしとする
        Dim lng金融機関コード As Long
        Dim lng支店コード As Long
        If Long.TryParse(str金融機関コード, lng金融機関コード) = False OrElse _
           Long.TryParse(str支店コード, lng支店コード) = False Then
            bln有無 = False
            Return True
        End If


        Dim strSQL As String
        strSQL = "SELECT TOP 1"
        strSQL += " 1 "
        strSQL += " FROM " & gobjDBRelate.TableAccept("銀行マスタ")
        ' Both sides are compared as integers, so a master row holding "0005" matches the input
        ' "5". Input "0005" and "012" become 5 and 12 before they reach the SQL.
        strSQL += " WHERE CAST([銀行コード] AS int)=" & lng金融機関コード & ""
        strSQL += " AND CAST([支店コード] AS int)=" & lng支店コード & ""


        bln有無 = False
        金融機関存在チェック = データ抽出(strSQL, mobjRecordSet, 30)
        If 金融機関存在チェック = True Then
            With mobjRecordSet
                bln有無 = (.EOF = False)
                .Close()
            End With
        End If

        mobjRecordSet = Nothing
    End Function

    ''' <summary>世帯コード指定情報を返す</summary>
    ''' <param name="str照会番号">照会番号</param>
    ''' <param name="str世帯コード">世帯コード</param>
    ''' <param name="str国籍区分">国籍区分</param>
    ''' <param name="str状態フラグ">状態フラグ</param>
    ''' <param name="str審査結果">審査結果</param>
    ''' <param name="str給付方法">給付方法</param>
    ''' <returns>True:OK/False:NG</returns>
    Friend Function 照会番号指定世帯コード取得(ByVal str照会番号 As String,
                                         ByRef str世帯コード As String,
                                         ByRef str国籍区分 As String,
                                         ByRef str状態フラグ As String,
                                         ByRef str審査結果 As String,
                                         ByRef str給付方法 As String) As Boolean

        Dim strSQL As String
        strSQL = "SELECT TOP 1  "
        strSQL += " 世帯コード "
        strSQL += ",国籍区分 "
        strSQL += ",状態フラグ "
        strSQL += ",審査結果 "
        strSQL += ",給付方法 "

        strSQL += " FROM " & gobjDBRelate.TableAccept("定額給付情報")
        strSQL += " WHERE"
        strSQL += " 種別コード = " & CInt(種別コード)
        ' Matches the barcode either as given or with leading zeros stripped, so "000123" finds
        ' rows stored as "000123" or "123". str照会番号 must not be Nothing, because TrimStart is
        ' called on it.
        strSQL += " AND バーコード IN (" & SqlString(str照会番号) & "," & SqlString(str照会番号.TrimStart("0"c)) & ")"

        照会番号指定世帯コード取得 = データ抽出(strSQL, mobjRecordSet, 30)

        If 照会番号指定世帯コード取得 = True Then
            With mobjRecordSet
                'データ有の場合
                If .BOF = False Then
                    str世帯コード = CDB.NullToSpace(.Fields("世帯コード").Value).ToString
                    str国籍区分 = CDB.NullToSpace(.Fields("国籍区分").Value).ToString
                    str状態フラグ = CDB.NullToSpace(.Fields("状態フラグ").Value).ToString
                    str審査結果 = CDB.NullToSpace(.Fields("審査結果").Value).ToString
                    str給付方法 = CDB.NullToSpace(.Fields("給付方法").Value).ToString

                End If
                .Close()
            End With
        End If

        ' The shared recordset is released here, as in the other lookups, so the next query starts
        ' with a fresh one.
        mobjRecordSet = Nothing

    End Function

    Public Enum 台帳データ検索種別enum
        種別_ＤＶ
        種別_成年被後見人
        種別_子育て応援
    End Enum

#End Region


End Class
