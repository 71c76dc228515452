''' <summary>
''' Registers a household for a fixed-sum benefit and looks up the code that marks a household head.
''' 定額給付情報登録 builds one INSERT into the table named by gobjDBRelate.TableAccept. It fills 世帯コード and
''' 支給番号 from the household code, 代表者番号 and 申請者番号 from 個人番号, and 状態フラグ with 1, passing numbers
''' through SqlNumeric so that blanks become NULL; SQL実行 leaves any error in エラー内容. 世帯主続柄コード検索 reads
''' item category "02" and returns the キー１ of the first entry whose 属性２ is "1". It leaves the
''' argument unchanged when nothing matches and copies the lookup's error into strメッセージ.
''' </summary>
Public Class C給付情報管理
    Inherits C管理ベース
    Friend Structure st給付対象世帯情報
        Dim 個人番号 As String      '個人ＩＤ
        Dim 国籍区分 As String      '国籍区分
        Dim 世帯コード As String
        Dim バーコード As String    'バーコード
        Dim 人数 As String          '人数
        Dim 登録済国籍区分 As String '国籍区分
        Dim 登録済人数 As String    '人数
        Dim 発送日 As String
    End Structure

    ''' <summary>
    ''' 定額給付情報登録
    ''' </summary>
    Friend Function 定額給付情報登録(ByVal 給付種別 As cモード, ByRef obj給付対象世帯情報 As st給付対象世帯情報) As Boolean
        Dim strSql As String = ""

        strSql += "INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") & "  "
        strSql += " ("
        strSql += " 種別コード"
        strSql += ",国籍区分"
        strSql += ",世帯コード"
        strSql += ",支給番号"
        strSql += ",世帯人数"
        strSql += ",代表者番号"
        strSql += ",バーコード"
        strSql += ",申請者番号"
        strSql += ",状態フラグ"
        strSql += ",発送日"
        strSql += " )"
        strSql += "  VALUES"
        strSql += " ("

        strSql += " " & 給付種別
        strSql += "," & SqlNumeric(obj給付対象世帯情報.国籍区分)
        strSql += "," & SqlNumeric(obj給付対象世帯情報.世帯コード)
        strSql += "," & SqlNumeric(obj給付対象世帯情報.世帯コード)
        strSql += "," & SqlNumeric(obj給付対象世帯情報.人数)
        strSql += "," & SqlNumeric(obj給付対象世帯情報.個人番号)
        strSql += "," & SqlString(obj給付対象世帯情報.バーコード)
        strSql += "," & SqlNumeric(obj給付対象世帯情報.個人番号)
        strSql += ",1"
        strSql += "," & CDB.To日付型(obj給付対象世帯情報.発送日)
        strSql += " )"

        Return SQL実行(strSql)
    End Function

    ''' <summary>
    ''' 世帯主続柄コード検索
    ''' </summary>
    Friend Function 世帯主続柄コード検索(ByRef str世帯主続柄コード As String, ByRef strメッセージ As String) As Boolean
        世帯主続柄コード検索 = True

        With New C項目名管理
            世帯主続柄コード検索 = .項目名検索("02", "")
            If 世帯主続柄コード検索 = False Then
                'エラーの場合
                strメッセージ = .エラー内容
                GoTo lab_End
            End If

            For intLoop As Integer = 0 To .項目名件数 - 1
                With .項目名(intLoop)
                    If .属性２ = "1" Then
                        str世帯主続柄コード = .キー１
                        Exit For
                    End If
                End With
            Next
        End With

lab_End:
    End Function
End Class
