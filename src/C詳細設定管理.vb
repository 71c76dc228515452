''' <summary>
''' Holds detail settings stored as item-name rows of type 項目種別_詳細設定, each identified by a code in
''' キー１ with its value in 属性１. 詳細設定検索 loads those rows through the inherited 項目名検索 and copies 属性１
''' into the matching field, but only for the report output folder and the five 機能使用 flags; every
''' other field keeps its initial value. 詳細設定登録 writes exactly those six settings back through
''' 項目名更新, as rows with キー２ "0". Loading before saving preserves stored values, since saving
''' unloaded fields writes their defaults, "0" or empty.
''' </summary>
Public Class C詳細設定管理
    Inherits C項目名管理

    Friend Const 表示方法_表示しない = "0"
    Friend Const 表示方法_表示する = "1"
    Friend Const 表示方法_空白表示 = "2"

    Friend 表示方法_ＤＶ As String = 表示方法_表示しない
    Friend 表示方法_１１条 As String = 表示方法_表示しない
    Friend 表示方法_抹消者 As String = 表示方法_表示しない
    Friend 表示方法_転出者 As String = 表示方法_表示しない

    Friend 使用者ログ時間 As String = 表示方法_表示しない

    Friend 閲覧最大頁数 As String = 表示方法_表示しない

    Friend ログファイル出力先 As String = ""
    Friend 公開ファイル出力先 As String = ""

    Friend 閲覧画面一覧表示件数 As String = ""

    Friend 名簿データ１頁行数 As String = ""

    Friend 帳票ファイル出力先 As String = ""

    Friend Const 機能使用_使用しない = "0"
    Friend Const 機能使用_使用する = "1"

    Friend Const 閲覧日付書式_１ = "1"
    Friend Const 閲覧日付書式_２ = "2"
    Friend Const 閲覧日付書式_３ = "3"
    Friend 閲覧日付書式 As String = 閲覧日付書式_１

    Friend 閲覧検索条件_簿冊番号 As String = 表示方法_表示しない
    Friend 閲覧検索条件_町丁目 As String = 表示方法_表示しない
    Friend 閲覧検索条件_枝番 As String = 表示方法_表示しない

    Private Const mc表示方法_ＤＶ As String = "001"
    Private Const mc表示方法_１１条 As String = "002"
    Private Const mc表示方法_抹消者 As String = "003"
    Private Const mc表示方法_転出者 As String = "004"
    Private Const mc閲覧最大頁数 As String = "011"
    Private Const mc使用者ログ時間 As String = "031"
    Private Const mcログファイル出力先 As String = "041"
    Private Const mc帳票ファイル出力先 As String = "042"
    Private Const mc公開ファイル出力先 As String = "043"
    Private Const mc閲覧画面一覧表示件数 As String = "051"
    Private Const mc名簿データ１頁行数 As String = "061"
    Private Const mc閲覧日付書式 As String = "071"
    Private Const mc閲覧検索条件_簿冊番号 As String = "081"
    Private Const mc閲覧検索条件_町丁目 As String = "082"
    Private Const mc閲覧検索条件_枝番 As String = "083"

    Friend 機能使用_受付 As String = 機能使用_使用しない
    Friend 機能使用_審査ＯＫ As String = 機能使用_使用しない
    Friend 機能使用_審査ＮＧ As String = 機能使用_使用しない
    Friend 機能使用_支給区分選択 As String = 機能使用_使用しない
    Friend 機能使用_検索表示履歴 As String = 機能使用_使用しない

    Private Const mc機能使用_受付 As String = "091"
    Private Const mc機能使用_審査ＯＫ As String = "092"
    Private Const mc機能使用_審査ＮＧ As String = "093"
    Private Const mc機能使用_支給区分選択 As String = "101"
    Private Const mc機能使用_検索表示履歴 As String = "102"

    Friend Function 詳細設定検索() As Boolean
        詳細設定検索 = 項目名検索(項目種別_詳細設定, "")
        If 詳細設定検索 = True Then
            Dim 表示方法 As String

            With Me
                For intLoop As Integer = 0 To .項目名件数 - 1
                    With .項目名(intLoop)
                        表示方法 = .属性１
                        Select Case .キー１
                            Case mc帳票ファイル出力先
                                帳票ファイル出力先 = 表示方法
                            Case mc機能使用_受付
                                機能使用_受付 = 表示方法
                            Case mc機能使用_審査ＯＫ
                                機能使用_審査ＯＫ = 表示方法
                            Case mc機能使用_審査ＮＧ
                                機能使用_審査ＮＧ = 表示方法
                            Case mc機能使用_支給区分選択
                                機能使用_支給区分選択 = 表示方法
                            Case mc機能使用_検索表示履歴
                                機能使用_検索表示履歴 = 表示方法
                        End Select
                    End With
                Next
            End With
        End If
    End Function

    Friend Function 詳細設定登録() As Boolean
        Dim int順 As Integer
        Dim udt項目名(5) As C項目名管理.st項目名

        '--------------------
        '   帳票ファイル出力先
        '--------------------
        int順 = 0
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc帳票ファイル出力先
            .キー２ = "0"
            .属性１ = 帳票ファイル出力先
        End With

        '--------------------
        '   機能使用_受付
        '--------------------
        int順 += 1
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc機能使用_受付
            .キー２ = "0"
            .属性１ = 機能使用_受付
        End With

        '--------------------
        '   機能使用_審査ＯＫ
        '--------------------
        int順 += 1
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc機能使用_審査ＯＫ
            .キー２ = "0"
            .属性１ = 機能使用_審査ＯＫ
        End With

        '--------------------
        '   機能使用_審査ＮＧ
        '--------------------
        int順 += 1
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc機能使用_審査ＮＧ
            .キー２ = "0"
            .属性１ = 機能使用_審査ＮＧ
        End With

        '----------------------------
        '   機能使用_支給区分選択
        '----------------------------
        int順 += 1
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc機能使用_支給区分選択
            .キー２ = "0"
            .属性１ = 機能使用_支給区分選択
        End With

        '----------------------------
        '   機能使用_検索表示履歴
        '----------------------------
        int順 += 1
        With udt項目名(int順)
            .項目種別 = 項目種別_詳細設定
            .キー１ = mc機能使用_検索表示履歴
            .キー２ = "0"
            .属性１ = 機能使用_検索表示履歴
        End With

        '--------------------
        '   更新
        '--------------------
        詳細設定登録 = 項目名更新(udt項目名)

    End Function
End Class
