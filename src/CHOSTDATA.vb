'***************************************************************
'       Module      :   Cホストデータ管理
'***************************************************************
Public Class Cホストデータ管理
    ''' <summary>
    ''' Holds the error text copied from whichever C項目名管理 call last failed. It is never cleared on
    ''' success, so it only describes the most recent failure, not the latest call.
    ''' </summary>
    Private mstrエラー内容 As String

    '設定情報種別 共通設定値-----------------------------------------------
    Friend Const 設定_なし As String = "0"
    Friend Const 設定_あり As String = "1"

    ''' <summary>
    ''' Like the other setting constants, this is a string code compared against setting values read
    ''' back as strings. It is not a Boolean.
    ''' </summary>
    Friend Const 改行有無_なし As String = "0"
    Friend Const 改行有無_あり As String = "1"

    ''' <summary>
    ''' These values are meant to be stored in st取込設定.ファイル形式 and 文字コード. They are persisted as-is by
    ''' 取込設定登録.
    ''' </summary>
    Friend Const ファイル形式_ＣＳＶ As String = "1"
    Friend Const ファイル形式_固定長 As String = "2"

    Friend Const 文字コード_SJis As String = "1"
    Friend Const 文字コード_Unicode As String = "2"
    Friend Const 文字コード_UnicodeBE As String = "3"
    Friend Const 文字コード_UTF As String = "4"

    Friend Const 日付エラーシステム修正_する As String = "1"
    Friend Const 日付エラーシステム修正_しない As String = "0"

    ''' <summary>
    ''' 取込項目登録 compares st取込項目.項目属性 with 項目属性_日付 to decide whether 型 holds a date-format list index
    ''' that must be converted to a date-format code.
    ''' </summary>
    Friend Const 項目属性_日付 As String = "date"
    Friend Const 項目属性_フラグ As String = "flag"
    Friend Const 項目属性_コード As String = "c"

    Friend Const 入力必須項目 As String = "1"


    '-----------------------------------------------------------------------
    Private mint取り込みデータ種別 As 取り込みデータ種別enum
    ''' <summary>
    ''' These two codes are set once by the constructor from the data kind. The setting code selects
    ''' the record set used by 取込設定検索 and 取込設定登録; the item code selects the one used by 取込項目検索 and
    ''' 取込項目登録. An enum value outside the Select leaves both as Nothing.
    ''' </summary>
    Private mstr取り込み設定データ種別 As String
    Private mstr取り込み項目データ種別 As String

    Private mobj取込項目管理 As C項目名管理
    Private mobj取込設定管理 As C項目名管理


    ''' <summary>
    ''' The members are numbered 0 to 13 in declaration order. The constructor maps them in the same
    ''' order to type codes X1..X9 and XA..XE for settings, and Y1..Y9 and YA..YE for items.
    ''' </summary>
    Friend Enum 取り込みデータ種別enum
        住基データ           '0
        住基異動データ       '1
        外国人登録データ     '2
        外国人登録異動データ '3
        子育て給付データ     '4
        成年被後見人データ   '5
        ＤＶデータ           '6
        子育て給付外国人登録データ '7
        成年被後見人外国人登録データ '8
        ＤＶ外国人登録データ   '9
        振込み口座_定額_住基データ     '10
        振込み口座_定額_外国人データ  '11
        振込み口座_子育て_住基データ   '12
        振込み口座_子育て_外国人データ '13

    End Enum

    '日付形式-----------------------------------------------------------
    Friend Structure st日付形式
        ''' <summary>
        ''' The four fields are filled by 日付形式データ検索実行 from each Z4 record's キー１, 翻訳１, 翻訳２ and 属性１
        ''' respectively.
        ''' </summary>
        Dim 日付形式CD As String
        Dim 日付形式名 As String
        Dim 日付例 As String
        Dim 日付形式 As String

        ''' <summary>
        ''' Pads the name with two half-width spaces per missing character up to 12 characters, so
        ''' full-width names line up before the example. For example, a 5-character name gets (12 -
        ''' 5) * 2 = 14 spaces. The padding count is only valid for names of at most 12 characters.
        ''' </summary>
        Public ReadOnly Property 日付表示用() As String
            Get
                日付表示用 = 日付形式名 & Space((12 - Me.日付形式名.Length) * 2) & 日付例
            End Get
        End Property
    End Structure
    '総範囲-----------------------------------------------------------------------------------------------
    Public ReadOnly Property エラー内容() As String
        Get
            エラー内容 = mstrエラー内容
        End Get
    End Property
    '初期設定---------------------------------------------------------------------------------------------
    Friend Function 初期設定() As Boolean
        ' Only loads the date-format list. Until this succeeds the list is empty, so 日付形式データ件数 is
        ' 0 and 取込項目登録 cannot resolve date items.
        Dim blnRet As Boolean = False

        blnRet = 日付形式データ検索実行()

        初期設定 = blnRet
    End Function

    '取込項目管理-----------------------------------------------------------------------------------------
    Friend Function 取込項目検索() As Boolean
        Dim blnRtn As Boolean
        Dim strキー As String = ""

        With mobj取込項目管理
            ' The empty second argument is passed through unchanged. The loaded records stay
            ' inside mobj取込項目管理 and are read later through 取込項目件数 and 取込項目, so this call must come
            ' first.
            blnRtn = .項目名検索(mstr取り込み項目データ種別, "")
            If blnRtn = False Then
                mstrエラー内容 = .エラー内容
            End If
        End With

        取込項目検索 = blnRtn
    End Function

    Friend ReadOnly Property 取込項目件数() As Integer
        Get
            取込項目件数 = mobj取込項目管理.項目名件数
        End Get
    End Property
    ''' <summary>
    ''' Maps the generic record's keys, translations and attributes onto the import-item fields, so
    ''' valid indexes run from 0 to 取込項目件数 - 1. 型 comes back as stored: for date items that is a
    ''' date-format code, which 日付形式CDtoIndex turns into a list index.
    ''' </summary>
    Default Friend ReadOnly Property 取込項目(ByVal intIndex As Integer) As st取込項目
        Get
            Dim st取込項目 As st取込項目
            Dim st項目名 As C項目名管理.st項目名

            st項目名 = mobj取込項目管理.項目名(intIndex)
            st取込項目.項目CD = st項目名.キー１
            st取込項目.異動事由CD = st項目名.キー２
            st取込項目.項目名 = st項目名.翻訳１
            st取込項目.項目属性 = st項目名.翻訳２
            st取込項目.個別属性 = st項目名.属性１
            st取込項目.表示順 = st項目名.属性２
            st取込項目.必須区分 = st項目名.属性３
            st取込項目.型 = st項目名.属性４
            st取込項目.先頭位置 = st項目名.属性５
            st取込項目.桁数 = st項目名.属性６
            st取込項目.該当値 = st項目名.属性７

            取込項目 = st取込項目
        End Get
    End Property
    ''' <summary>
    ''' Every field is a string, including the numeric ones such as 先頭位置 and 桁数, because they are
    ''' copied straight to and from the string fields of C項目名管理.st項目名.
    ''' </summary>
    Friend Structure st取込項目
        Dim 項目CD As String
        Dim 項目名 As String
        Dim 異動事由CD As String

        Dim 項目属性 As String    '日付項目等
        Dim 個別属性 As String    '名簿で必要な項目
        Dim 表示順 As String
        Dim 必須区分 As String
        Dim 型 As String
        Dim 先頭位置 As String
        Dim 桁数 As String
        Dim 該当値 As String       'フラグ項目用
    End Structure
    ''' <summary>
    ''' Builds one record per element and saves them all in one 項目名更新 call. Only the keys and 属性４ to
    ''' 属性７ are filled; 項目名, 項目属性, 個別属性, 表示順 and 必須区分 are not copied into the records.
    ''' </summary>
    Friend Function 取込項目登録(ByRef obj取込項目() As st取込項目) As Boolean
        Dim blnRtn As Boolean
        Dim i As Integer
        ' An array declared with upper bound -1 gives -1 here, so the loop is skipped and an empty
        ' array is passed to 項目名更新.
        Dim intUBound As Integer = obj取込項目.GetUpperBound(0)
        Dim objPtr() As C項目名管理.st項目名
        ReDim objPtr(intUBound)

        For i = 0 To intUBound
            With obj取込項目(i)
                objPtr(i).項目種別 = mstr取り込み項目データ種別
                objPtr(i).キー１ = .項目CD
                objPtr(i).キー２ = .異動事由CD
                If .項目属性 = 項目属性_日付 Then
                    ' For date items, 型 must be a numeric index into the loaded date-format list,
                    ' and it is saved as that entry's code. For example, 型 "2" stores
                    ' mobj日付形式(2).日付形式CD. A non-numeric or out-of-range value throws, so 初期設定 must
                    ' have succeeded beforehand.
                    objPtr(i).属性４ = mobj日付形式(CInt(.型)).日付形式CD
                Else
                    objPtr(i).属性４ = .型
                End If
                objPtr(i).属性５ = .先頭位置
                objPtr(i).属性６ = .桁数
                objPtr(i).属性７ = .該当値
            End With
        Next i

        With mobj取込項目管理
            blnRtn = .項目名更新(objPtr)
            If blnRtn = False Then
                mstrエラー内容 = .エラー内容
            End If
        End With

        取込項目登録 = blnRtn

    End Function
    '取込設定管理-----------------------------------------------------------------------------------------
    Friend Structure st取込設定
        Dim ホストデータファイル As String
        Dim レコード長 As String
        Dim 改行コード有無 As String
        Dim ファイル形式 As String
        Dim 文字コード As String
        Dim 日付エラーシステム修正 As String
        Dim 住所１分割 As String
    End Structure
    ''' <summary>
    ''' Each setting is stored as its own record keyed by one of these codes in キー１, with the value
    ''' in 属性１.
    ''' </summary>
    Const mc取込設定_ホストデータファイル As String = "001"
    Const mc取込設定_レコード長 As String = "002"
    Const mc取込設定_改行コード有無 As String = "003"
    Const mc取込設定_ファイル形式 As String = "004"
    Const mc取込設定_文字コード As String = "005"
    Const mc取込設定_日付エラーシステム修正 As String = "006"
    Const mc取込設定_住所１分割 As String = "007"
    ''' <summary>
    ''' Fills only the fields whose key code is found among the loaded records. Fields with no
    ''' matching record keep whatever the caller passed in. Unknown keys are ignored, and if a key
    ''' repeats, the later record wins.
    ''' </summary>
    Friend Function 取込設定検索(ByRef obj取込設定 As st取込設定) As Boolean
        Dim blnRtn As Boolean
        Dim i As Integer
        Dim strキー As String = ""
        Dim strパラメータ As String

        With mobj取込設定管理
            blnRtn = .項目名検索(mstr取り込み設定データ種別, "")
            If blnRtn = False Then
                mstrエラー内容 = .エラー内容
            Else
                For i = 0 To .項目名件数 - 1
                    With .項目名(i)
                        strパラメータ = .属性１

                        Select Case .キー１
                            Case mc取込設定_ホストデータファイル
                                obj取込設定.ホストデータファイル = strパラメータ
                            Case mc取込設定_レコード長
                                obj取込設定.レコード長 = strパラメータ
                            Case mc取込設定_改行コード有無
                                obj取込設定.改行コード有無 = strパラメータ
                            Case mc取込設定_ファイル形式
                                obj取込設定.ファイル形式 = strパラメータ
                            Case mc取込設定_文字コード
                                obj取込設定.文字コード = strパラメータ
                            Case mc取込設定_日付エラーシステム修正
                                obj取込設定.日付エラーシステム修正 = strパラメータ
                            Case mc取込設定_住所１分割
                                obj取込設定.住所１分割 = strパラメータ
                        End Select
                    End With
                Next
            End If
        End With

        取込設定検索 = blnRtn

    End Function
    Friend Function 取込設定登録(ByRef obj取込設定 As st取込設定) As Boolean
        Dim blnRtn As Boolean
        Dim i As Integer
        ' The bound 6 gives seven records, one per Case below and per mc取込設定 constant. Adding a
        ' setting needs a new constant, a new Case here, a new Case in 取込設定検索 and this bound
        ' raised.
        Dim intUBound As Integer = 6
        Dim objPtr(intUBound) As C項目名管理.st項目名

        For i = 0 To intUBound
            With objPtr(i)
                .項目種別 = mstr取り込み設定データ種別
                ' All setting records use キー２ "0"; only キー１ tells them apart.
                .キー２ = "0"
                Select Case i
                    Case 0
                        .キー１ = mc取込設定_ホストデータファイル
                        .属性１ = obj取込設定.ホストデータファイル
                    Case 1
                        .キー１ = mc取込設定_レコード長
                        .属性１ = obj取込設定.レコード長
                    Case 2
                        .キー１ = mc取込設定_改行コード有無
                        .属性１ = obj取込設定.改行コード有無
                    Case 3
                        .キー１ = mc取込設定_ファイル形式
                        .属性１ = obj取込設定.ファイル形式
                    Case 4
                        .キー１ = mc取込設定_文字コード
                        .属性１ = obj取込設定.文字コード
                    Case 5
                        .キー１ = mc取込設定_日付エラーシステム修正
                        .属性１ = obj取込設定.日付エラーシステム修正
                    Case 6
                        .キー１ = mc取込設定_住所１分割
                        .属性１ = obj取込設定.住所１分割
                End Select
            End With
        Next i

        With mobj取込設定管理
            blnRtn = .項目名更新(objPtr)
            If blnRtn = False Then
                mstrエラー内容 = .エラー内容
            End If
        End With

        取込設定登録 = blnRtn

    End Function

    '日付形式-----------------------------------------------------------
    Private Function 日付形式データ検索実行() As Boolean
        Dim iRet As Boolean = False
        Dim i As Integer

        Dim obj日付形式管理 As New C項目名管理
        With obj日付形式管理

            ' Date formats are stored under the fixed type code Z4, independent of the data kind
            ' chosen in the constructor.
            iRet = .項目名検索("Z4", "")
            If (iRet = False) Then
                mstrエラー内容 = .エラー内容
                GoTo ErrorLabel
            End If
            ' The array is resized to exactly the record count. A count of 0 gives bound -1, an
            ' empty list. On a failed search the jump above skips this, leaving any earlier list
            ' untouched.
            ReDim Preserve mobj日付形式(.項目名件数 - 1)
            For i = 0 To .項目名件数 - 1
                With .項目名(i)
                    mobj日付形式(i).日付形式CD = .キー１
                    mobj日付形式(i).日付形式名 = .翻訳１
                    mobj日付形式(i).日付例 = .翻訳２
                    mobj日付形式(i).日付形式 = .属性１
                End With
            Next i
        End With

' Both the success path and ErrorLabel end here, so the result is always returned through iRet.
PostProcess:
        日付形式データ検索実行 = iRet
        obj日付形式管理 = Nothing
        Exit Function

ErrorLabel:
        GoTo PostProcess
    End Function

    ''' <summary>
    ''' Starts as an empty array (bound -1) from the constructor, so 日付形式データ件数 yields UBound -1 + 1
    ''' = 0 before 初期設定.
    ''' </summary>
    Dim mobj日付形式() As st日付形式
    Public ReadOnly Property 日付形式データ件数() As Integer
        Get
            日付形式データ件数 = UBound(mobj日付形式) + 1
        End Get
    End Property
    Friend ReadOnly Property 日付形式データ(ByVal intIndex As Integer) As st日付形式
        Get
            日付形式データ = mobj日付形式(intIndex)
        End Get
    End Property
    ''' <summary>
    ''' Linear search over the loaded list. A code that is not found, and an empty list, both return
    ''' 0, which is the same index as a match on the first entry.
    ''' </summary>
    Friend Function 日付形式CDtoIndex(ByVal str日付形式CD As String) As Integer
        Dim i As Integer
        Dim intRetIndex As Integer = 0

        For i = 0 To mobj日付形式.GetUpperBound(0)
            If mobj日付形式(i).日付形式CD = str日付形式CD Then
                intRetIndex = i
                Exit For
            End If
        Next i

        日付形式CDtoIndex = intRetIndex

    End Function

    '-----------------------------------------------------------------------
    Friend Sub New(ByVal enmデータ種別 As Cホストデータ管理.取り込みデータ種別enum)

        mobj取込項目管理 = New C項目名管理
        mobj取込設定管理 = New C項目名管理
        ReDim mobj日付形式(-1)

        ' Each data type has its own setting type code and item type code.
        Select Case enmデータ種別
            Case 取り込みデータ種別enum.住基データ
                mstr取り込み設定データ種別 = "X1"
                mstr取り込み項目データ種別 = "Y1"
            Case 取り込みデータ種別enum.住基異動データ
                mstr取り込み設定データ種別 = "X2"
                mstr取り込み項目データ種別 = "Y2"
            Case 取り込みデータ種別enum.外国人登録データ
                mstr取り込み設定データ種別 = "X3"
                mstr取り込み項目データ種別 = "Y3"
            Case 取り込みデータ種別enum.外国人登録異動データ
                mstr取り込み設定データ種別 = "X4"
                mstr取り込み項目データ種別 = "Y4"
            Case 取り込みデータ種別enum.子育て給付データ
                mstr取り込み設定データ種別 = "X5"
                mstr取り込み項目データ種別 = "Y5"
            Case 取り込みデータ種別enum.成年被後見人データ
                mstr取り込み設定データ種別 = "X6"
                mstr取り込み項目データ種別 = "Y6"
            Case 取り込みデータ種別enum.ＤＶデータ
                mstr取り込み設定データ種別 = "X7"
                mstr取り込み項目データ種別 = "Y7"
            Case 取り込みデータ種別enum.子育て給付外国人登録データ
                mstr取り込み設定データ種別 = "X8"
                mstr取り込み項目データ種別 = "Y8"
            Case 取り込みデータ種別enum.成年被後見人外国人登録データ
                mstr取り込み設定データ種別 = "X9"
                mstr取り込み項目データ種別 = "Y9"
            Case 取り込みデータ種別enum.ＤＶ外国人登録データ
                mstr取り込み設定データ種別 = "XA"
                mstr取り込み項目データ種別 = "YA"
            Case 取り込みデータ種別enum.振込み口座_定額_住基データ
                mstr取り込み設定データ種別 = "XB"
                mstr取り込み項目データ種別 = "YB"
            Case 取り込みデータ種別enum.振込み口座_定額_外国人データ
                mstr取り込み設定データ種別 = "XC"
                mstr取り込み項目データ種別 = "YC"
            Case 取り込みデータ種別enum.振込み口座_子育て_住基データ
                mstr取り込み設定データ種別 = "XD"
                mstr取り込み項目データ種別 = "YD"
            Case 取り込みデータ種別enum.振込み口座_子育て_外国人データ
                mstr取り込み設定データ種別 = "XE"
                mstr取り込み項目データ種別 = "YE"
        End Select

    End Sub

End Class
