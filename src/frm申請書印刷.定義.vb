' Holds the definitions and option handlers for the application-form printing screen. The enums
' number the household and per-person CSV columns. The private structures carry municipality
' settings, defect status and one household's print record while output is built.
' Csv_putPersonData appends one person's fields to a CSV line, in the order given by a list of
' codes. The CheckedChanged handlers keep the output options consistent with each other. Setting
' Checked in code raises the target control's own CheckedChanged, so one click can cascade through
' several handlers, and some behaviour depends on the municipality name held in dJititaiData.
Imports ADODB

Imports GalneNix.LightCommon

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Household-level CSV column codes. Names map to fixed numbers 1 to 40, and Empty is set apart
    ''' at 99.
    ''' </summary>
    Public Enum CsvColumn
        システム区分 = 1
        代表国籍 = 2
        市内外 = 3
        連番 = 4
        バーコード = 5
        口座情報有無 = 6
        枚数 = 7
        郵便番号 = 8
        住所 = 9
        基準日郵便番号 = 10
        基準日住所 = 11
        送付氏名 = 12
        住所コード = 13
        対象者情報 = 14
        給付額計 = 15
        世帯番号 = 16
        外国人含む = 17
        未申告含む = 18
        代表番号 = 19
        発送日 = 20
        ファイル住民区分 = 21
        給付額計値 = 22
        本世帯コード = 23
        宛名申請者 = 24
        前年度振込実績 = 25
        金融機関区分 = 26
        金融機関コード = 27
        金融機関名 = 28
        支店コード = 29
        支店名 = 30
        口座種別 = 31
        口座名義 = 32
        口座番号 = 33
        前年度申請書管理番号 = 34
        ファイル区分 = 35
        世帯代表者区分 = 36
        文書番号 = 37
        代表氏名カナ = 38
        市長名 = 39
        支給方法 = 40
        ''' <summary>
        ''' Empty sits at 99, outside the contiguous range, so columns added after 40 do not collide
        ''' with it.
        ''' </summary>
        [Empty] = 99
    End Enum

    ''' <summary>
    ''' Per-person field codes. The numbers must stay in step with the literal Case labels in
    ''' Csv_putPersonData, because that Select Case compares against plain integers rather than
    ''' these enum members.
    ''' </summary>
    Public Enum CsvPerson
        氏名 = 1
        カナ = 2
        性別 = 3
        続柄 = 4
        生年月日 = 5
        国籍 = 6
        加算 = 7            '加算あり＝１／対象者＝０／該当者なし＝Empty
        加算No = 8          '加算者Noに該当する場合のみ
        給付額 = 9
        年齢 = 10
        扶養関係 = 11
        個人番号 = 12
        老齢年金受給 = 13
        住民区分 = 14
        対象通番 = 15
        給付対象 = 16
        高齢者向け給付金受給 = 17
        遺族障害基礎年金 = 18
        併給分受給対象 = 19
        ''' <summary>
        ''' Matches Case 99 in Csv_putPersonData, which writes an empty field so the column count
        ''' stays fixed.
        ''' </summary>
        [Empty] = 99
    End Enum

    ''' <summary>
    ''' Municipality settings. The checkbox handlers compare 市区町村名 against specific municipality
    ''' names to switch on local behaviour.
    ''' </summary>
    Private Structure JITITAI_DATA
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String
        Dim 市区町村コード As String
    End Structure

    ''' <summary>
    ''' Defect status of an application: a state flag, a numeric reason code and its text.
    ''' </summary>
    Private Structure FUBI_DATA
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 不備理由内容 As String
    End Structure

    ''' <summary>
    ''' Pairs a sequence number with a household code.
    ''' </summary>
    Private Structure SeqInfo
        Dim SNumber As Long
        Dim 世帯コード As Long
    End Structure

    Private Structure KOJIN_DATA
        Dim 未申告 As Boolean
    End Structure

    ''' <summary>
    ''' One household's print record. It holds household-level strings plus parallel arrays indexed
    ''' by person position. Csv_putPersonData reads every array it uses at the same index ix2, so
    ''' each of those arrays must have an element at that index.
    ''' </summary>
    Private Structure PRINT_DATA
        Implements IComparable
        Dim バーコード As String
        Dim 照会番号 As String
        Dim カスタマーバーコード As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所1 As String
        Dim 住所2 As String
        Dim 住所3 As String
        Dim 住所4 As String
        Dim CSV住所１ As String
        Dim CSV住所２ As String
        Dim 送付氏名1 As String
        Dim 送付氏名2 As String
        Dim 送付氏名3 As String
        Dim CSV送付氏名 As String
        Dim 給付額計 As String
        Dim 基準額計 As String
        Dim 加算額計 As String
        Dim 給付対象数 As String
        Dim 加算対象数 As String
        Dim 発送日 As String
        Dim 対象者() As KOJIN_DATA
        Dim 氏名() As String
        Dim カナ氏名() As String
        Dim 続柄() As String
        Dim 生年月日() As String
        Dim 生年月日値() As String
        Dim 性別() As String
        Dim 給付額() As String
        Dim 給付額値() As String
        Dim 年齢() As String
        Dim 給付対象() As String
        Dim 個人国籍区分() As String
        Dim 加算フラグ() As String
        Dim 加算対象番号() As String
        Dim 個人番号() As String
        Dim 扶養主フラグ() As String
        Dim 被扶養者フラグ() As String
        Dim 課税状況() As String
        Dim 不備理由内容 As String
        Dim 世帯コード As Long
        Dim 本世帯コード As String
        Dim 送付番号 As Integer
        Dim 再送付番号 As Integer
        Dim 市内外 As Integer
        Dim 代表者番号 As String
        Dim 文字数超過 As Integer
        Dim cb住所1 As String
        Dim cb住所2 As String
        Dim 現住所郵便番号 As String
        Dim 現住所１ As String
        Dim 現住所２ As String
        Dim 基準日住所コード As String
        Dim 基準日郵便番号 As String
        Dim 基準日住所１ As String
        Dim 基準日住所２ As String
        Dim 外国人含む As String
        Dim 未申告含む As String
        ''' <summary>
        ''' Sort key. CompareTo orders records by this string alone, so sorting an array of
        ''' PRINT_DATA orders households by it.
        ''' </summary>
        Dim ソート As String
        Dim 重複対象 As String
        Dim 国籍区分 As Integer
        Dim 審査日時 As Date
        Dim 銀行名 As String
        Dim 支店名 As String
        Dim 口座種目 As String
        Dim 口座種別コード As String
        Dim 口座番号 As String
        Dim 口座名義人 As String
        Dim 金融機関区分 As String
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 前年度管理番号 As String
        Dim 個人在留資格() As String
        Dim 個人住民区分() As String
        Dim 住民区分 As Integer
        Dim 基準住所１ As String
        Dim 基準住所２ As String
        Dim H27支給状況() As String
        Dim 高齢者向け給付金受給() As Integer                      'データ番号（該当データのaryNo)
        Dim 遺族障害年金受給数 As Integer
        Dim 遺族障害年金受給() As Integer                      'データ番号（該当データのaryNo)
        Dim 送付先住所使用 As Boolean                               'CSV用フラグ　住所２が市町村名から始まる場合に使用
        Dim 口座情報有無 As String

        ''' <summary>
        ''' DirectCast throws InvalidCastException if obj is not a PRINT_DATA. String.CompareTo
        ''' compares using the current culture, so the order follows that culture's rules rather
        ''' than raw character codes.
        ''' </summary>
        Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim other As PRINT_DATA = DirectCast(obj, PRINT_DATA)
            Return Me.ソート.CompareTo(other.ソート)
        End Function

    End Structure

    ''' <summary>
    ''' Benefit record identifiers (household, representative, applicant, payment numbers) with
    ''' status, defect reason and send counters.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
        Dim 世帯コード As Long
        Dim 代表者番号 As Long
        Dim バーコード As String
        Dim 申請者番号 As Long
        Dim 支給番号 As Long
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 送付番号 As Integer
        Dim 再送付番号 As Integer
    End Structure

    ''' <summary>
    ''' Appends the fields of person ix2 to strBuild, one for each code in dPutNoT and in that
    ''' order. Each field is written as strSplit followed by the value, so the caller supplies the
    ''' line start and nothing trails the last field. dCodeS gives the output code for male (index
    ''' 0) or any other gender (index 1). dCodeJ maps the resident class. dTStart is the array index
    ''' of the household's first person, used for the sequence number.
    ''' </summary>
    Private Sub Csv_putPersonData(strBuild As System.Text.StringBuilder, dPutNoT() As Integer, ByVal strSplit As String, dCodeS() As String, dCodeJ() As String, _
                                      ByVal bln氏名分割 As Boolean, ByVal dNameMax As Integer, ByVal bln外国人カナ As Boolean, ByVal bln日付値 As Boolean, dPrintData As PRINT_DATA, _
                                      ix2 As Integer, dTStart As Integer)

        Dim dPut As Integer
        Dim strPut As String
        ' A code with no matching Case appends nothing, not even the separator, so every code in
        ' dPutNoT must be one of the listed values.
        For dPut = 0 To dPutNoT.GetUpperBound(0)
            strPut = ""
            Select Case CInt(dPutNoT(dPut))
                Case 1  '氏名
                    ' Split mode always writes two fields. The first holds the first dNameMax
                    ' characters and the second the remainder. For example, dNameMax 10 and a
                    ' 14-character name give 10 characters, then 4; a 6-character name gives the
                    ' full name, then an empty field.
                    If bln氏名分割 Then
                        strBuild.Append(strSplit)
                        If Len(dPrintData.氏名(ix2)) > dNameMax Then
                            strPut = dPrintData.氏名(ix2).Substring(0, dNameMax)
                            strBuild.Append(strPut)
                            strBuild.Append(strSplit)
                            strPut = dPrintData.氏名(ix2).Substring(dNameMax)
                        Else
                            strPut = dPrintData.氏名(ix2)
                            strBuild.Append(strPut)
                            strBuild.Append(strSplit)
                            strPut = ""
                        End If
                        strBuild.Append(strPut)
                    Else
                        ' Unsplit mode writes one field truncated to dNameMax; characters beyond
                        ' the limit are dropped.
                        strBuild.Append(strSplit)
                        If Len(dPrintData.氏名(ix2)) > dNameMax Then
                            strPut = dPrintData.氏名(ix2).Substring(0, dNameMax)
                        Else
                            strPut = dPrintData.氏名(ix2)
                        End If
                        strBuild.Append(strPut)
                    End If
                Case 2  'カナ氏名
                    strBuild.Append(strSplit)
                    ' Kana uses the same dNameMax limit as the name.
                    If Len(dPrintData.カナ氏名(ix2)) > dNameMax Then
                        strPut = dPrintData.カナ氏名(ix2).Substring(0, dNameMax)
                    Else
                        strPut = dPrintData.カナ氏名(ix2)
                    End If
                    ' When bln外国人カナ is False, kana is blanked for persons whose 個人住民区分 is "1". The
                    ' separator is still written, so the columns keep their positions.
                    If bln外国人カナ = False AndAlso dPrintData.個人住民区分(ix2) = "1" Then
                        strPut = ""
                    End If
                    strBuild.Append(strPut)
                Case 3  '性別
                    strBuild.Append(strSplit)
                    ' A blank or whitespace gender gives an empty field, "男" gives dCodeS(0), and
                    ' any other non-blank value gives dCodeS(1).
                    If dPrintData.性別(ix2).Trim = "" Then
                        strPut = ""
                    Else
                        strPut = IIf(dPrintData.性別(ix2) = "男", dCodeS(0), dCodeS(1))
                    End If
                    strBuild.Append(strPut)
                Case 4  '続柄
                    strBuild.Append(strSplit)
                    strPut = dPrintData.続柄(ix2)
                    strBuild.Append(strPut)
                Case 5  '生年月日
                    strBuild.Append(strSplit)
                    strPut = dPrintData.生年月日(ix2)
                    ' bln日付値 selects the 生年月日値 array instead of the 生年月日 display text.
                    If bln日付値 Then
                        strPut = dPrintData.生年月日値(ix2)
                    End If
                    strBuild.Append(strPut)
                Case 6  '国籍区分(住民or外国人)
                    strBuild.Append(strSplit)
                    strPut = dPrintData.個人住民区分(ix2)
                    strBuild.Append(strPut)
                Case 7  '加算フラグ
                    strBuild.Append(strSplit)
                    ' Gives "1" when the person has an addition number. Otherwise it gives "0" if
                    ' the slot has a name and empty if the name is blank, which matches the enum
                    ' comment for 加算.
                    If dPrintData.加算対象番号(ix2).Trim = "" Then
                        If dPrintData.氏名(ix2).Trim = "" Then
                            strPut = ""
                        Else
                            strPut = "0"
                        End If
                    Else
                        strPut = "1"
                    End If
                    strBuild.Append(strPut)
                Case 8  '加算Ｎｏ
                    strBuild.Append(strSplit)
                    strPut = dPrintData.加算対象番号(ix2)
                    strBuild.Append(strPut)
                Case 9  '給付額
                    strBuild.Append(strSplit)
                    ' Writes 給付額値 rather than the 給付額 display array.
                    strPut = dPrintData.給付額値(ix2)
                    strBuild.Append(strPut)
                Case 10 '年齢
                    strBuild.Append(strSplit)
                    strPut = dPrintData.年齢(ix2)
                    strBuild.Append(strPut)
                Case 11 '扶養関係
                    strBuild.Append(strSplit)
                    ' Writes "1" for any slot with a non-blank name; no relationship field is
                    ' consulted.
                    strPut = ""
                    If Not dPrintData.氏名(ix2).Trim = "" Then
                        strPut = "1"
                    End If
                    strBuild.Append(strPut)
                Case 12 '個人番号
                    strBuild.Append(strSplit)
                    strPut = ""
                    If Not dPrintData.個人番号(ix2).Trim = "" Then
                        ' Val reads the leading numeric part and the result is zero-padded to ten
                        ' digits, so "12345" becomes "0000012345". Text with no leading digits
                        ' becomes "0000000000", and numbers longer than ten digits are written in
                        ' full.
                        strPut = Val(dPrintData.個人番号(ix2)).ToString("0000000000")
                    End If
                    strBuild.Append(strPut)
                Case 13 '老齢年金受給
                    strBuild.Append(strSplit)
                    ' This column is always written empty.
                    strPut = ""
                    strBuild.Append(strPut)
                Case 14 '住民区分
                    strBuild.Append(strSplit)
                    strPut = ""
                    If Not dPrintData.個人住民区分(ix2).Trim = "" Then
                        ' "0" maps to dCodeJ(0) and any other non-blank class maps to dCodeJ(2);
                        ' dCodeJ(1) is not used here.
                        strPut = IIf(dPrintData.個人住民区分(ix2) = "0", dCodeJ(0), dCodeJ(2))
                    End If
                    strBuild.Append(strPut)
                Case 15 '対象通番
                    strBuild.Append(strSplit)
                    strPut = ""
                    If Not dPrintData.個人番号(ix2).Trim = "" Then
                        ' Sequence number relative to the household's first person, as two digits.
                        ' For example, ix2 5 with dTStart 3 gives "03". It is written only for
                        ' persons with a 個人番号.
                        strPut = (ix2 + 1 - dTStart).ToString("00")
                    End If
                    strBuild.Append(strPut)
                Case 16 '給付対象
                    strBuild.Append(strSplit)
                    strPut = ""
                    ' Writes "1" whenever a benefit amount value is present.
                    If Not dPrintData.給付額値(ix2).Trim = "" Then
                        strPut = "1"
                    End If
                    strBuild.Append(strPut)
                Case 17 '高齢者向け給付金受給
                    strBuild.Append(strSplit)
                    strPut = ""
                    ' Any value above zero counts as receiving; zero or a negative value gives an
                    ' empty field.
                    If dPrintData.高齢者向け給付金受給(ix2) > 0 Then
                        strPut = "1"
                    End If
                    strBuild.Append(strPut)
                Case 18 '遺族障害基礎年金
                    strBuild.Append(strSplit)
                    strPut = ""
                    If dPrintData.遺族障害年金受給(ix2) > 0 Then
                        strPut = "1"
                    End If
                    strBuild.Append(strPut)
                Case 19 '併給分対象
                    strBuild.Append(strSplit)
                    strPut = ""
                    ' Priority order: the elderly benefit gives "1", otherwise survivor/disability
                    ' pension gives "2", otherwise any person with a 個人番号 gives "3", and an empty
                    ' slot gives an empty field.
                    If dPrintData.高齢者向け給付金受給(ix2) > 0 Then
                        strPut = "1"
                    ElseIf dPrintData.遺族障害年金受給(ix2) > 0 Then
                        strPut = "2"
                    ElseIf Not dPrintData.個人番号(ix2).Trim = "" Then
                        strPut = "3"                                '個人番号がある場合は対象者
                    End If
                    strBuild.Append(strPut)
                ' Filler column that keeps the CSV layout aligned.
                Case 99 'Empty
                    strBuild.Append(strSplit)
                    strPut = ""
                    strBuild.Append(strPut)
            End Select
        Next

    End Sub

    Private Sub chkFubi_CheckedChanged(sender As Object, e As EventArgs) Handles chkFubi.CheckedChanged

        ' Makes 不備, 組込み and 新規 mutually exclusive. The cleared boxes' handlers act only on
        ' becoming checked, so clearing them causes no further changes. For one municipality,
        ' checking this box also checks chkNotSin. Unchecking changes nothing.
        If chkFubi.Checked = True Then
            '不備郵便チェックありのとき選択は不備のみ

            chkKumi.Checked = False
            chkSin.Checked = False
            If dJititaiData.市区町村名 = "富士宮市" Then
                chkNotSin.Checked = True
            End If
        End If

    End Sub

    Private Sub chkKumi_CheckedChanged(sender As Object, e As EventArgs) Handles chkKumi.CheckedChanged

        ' Checking 組込み clears the other two modes. Unchecking leaves all three unchecked.
        If chkKumi.Checked = True Then
            'チェックありなとき選択は組込み
            chkFubi.Checked = False
            chkSin.Checked = False
        End If

    End Sub

    Private Sub chkSin_CheckedChanged(sender As Object, e As EventArgs) Handles chkSin.CheckedChanged

        ' Checking 新規 clears the other two modes.
        If chkSin.Checked = True Then
            '新規作成チェックありのとき選択は新規
            chkFubi.Checked = False
            chkKumi.Checked = False
        End If

    End Sub

    Protected Overrides Sub SetModeImage()
        ' Applies images and text colour chosen by the current ColorMode to the calendar and
        ' operation buttons and to chkNotSin.
        Dim mode = ColorMode
        ' カレンダー発送日
        Me.cmdカレンダー発送日.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)


        ' カレンダー開始
        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)

        'カレンダー終了
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.chkNotSin.ForeColor = COLOR_STRONG_TEXT(mode)

    End Sub

    Private Sub chkPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDF.CheckedChanged

        '2021.02.12.追加
        'チェック時の処理
        If chkPDF.Checked = True Then

            'PDF出力時は選択不可にするボタン
            chkFubi.Enabled = False
            chkFubi.Checked = False
            chkKumi.Enabled = False
            chkKumi.Checked = False
            chkSin.Enabled = False
            chkSin.Checked = False
            cmdPrint.Enabled = False

            cmdPreview.Text = "出力"
        Else
            'PDF出力ボタンが選択されていない場合
            chkFubi.Enabled = True
            chkKumi.Enabled = True
            chkSin.Enabled = True
            cmdPrint.Enabled = True

            'チェックなしになった場合
            cmdPreview.Text = "ﾌﾟﾚﾋﾞｭｰ"
        End If

    End Sub

    Private Sub chk2_1_CheckedChanged(sender As Object, e As EventArgs) Handles chk2_1.CheckedChanged

        '佐倉市　特有の　高額世帯主と該当者
        If dJititaiData.市区町村名 = "佐倉市" Then
            If chk2_1.Checked = True Then
                chk2_2.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub chk2_2_CheckedChanged(sender As Object, e As EventArgs) Handles chk2_2.CheckedChanged

        '佐倉市　特有の　高額世帯主と該当者
        If dJititaiData.市区町村名 = "佐倉市" Then
            If chk2_2.Checked = True Then
                chk2_1.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub chk1_4_CheckedChanged(sender As Object, e As EventArgs) Handles chk1_4.CheckedChanged

        '上尾市　の場合
        If dJititaiData.市区町村名 = "上尾市" Then
            If Me.chk1_4.Checked = True Then
                Me.chkADD.Enabled = (Me.chk1_4.Checked)
                Me.chkPDF.Enabled = (Me.chk1_4.Checked)
                Me.chkCSV.Enabled = (Me.chk1_4.Checked)     '加算確認システム用
            End If
            If Me.chk1_4.Checked = False And Me.chk1_1.Checked = False Then
                Me.chkADD.Enabled = False                   '選択不可にする
                Me.chkPDF.Enabled = False                   '選択不可にする
                Me.chkCSV.Enabled = False                   '加算確認システム用

                Me.chkADD.Checked = False                   'チェック無し
                Me.chkPDF.Checked = False                   'チェック無し
                Me.chkCSV.Checked = False     '加算確認システム用
            End If
        Else
            ' For other municipalities the three options follow chk1_4 alone, because chk1_1's
            ' handler acts only for the special municipality.
            Me.chkADD.Enabled = (Me.chk1_4.Checked)
            Me.chkPDF.Enabled = (Me.chk1_4.Checked)
            Me.chkCSV.Enabled = (Me.chk1_4.Checked)    '加算確認システム用
            ' Clearing chkPDF raises its handler, which re-enables the mode checkboxes and the
            ' print button.
            If Me.chk1_4.Checked = False Then
                Me.chkADD.Checked = (Me.chk1_4.Checked)
                Me.chkPDF.Checked = (Me.chk1_4.Checked)
                Me.chkCSV.Checked = (Me.chk1_4.Checked)
            End If
        End If

    End Sub

    Private Sub chk1_1_CheckedChanged(sender As Object, e As EventArgs) Handles chk1_1.CheckedChanged

        ' Mirror of the chk1_4 logic for this municipality, testing both boxes so that unchecking
        ' one keeps the options usable while the other stays checked.
        If dJititaiData.市区町村名 = "上尾市" Then
            '上尾市　の場合
            If Me.chk1_1.Checked = True Then
                Me.chkADD.Enabled = (Me.chk1_1.Checked)
                Me.chkPDF.Enabled = (Me.chk1_1.Checked)
                Me.chkCSV.Enabled = (Me.chk1_1.Checked)     '加算確認システム用
            End If
            If Me.chk1_1.Checked = False And Me.chk1_4.Checked = False Then
                Me.chkADD.Enabled = False                   '選択不可にする
                Me.chkPDF.Enabled = False                   '選択不可にする
                Me.chkCSV.Enabled = False                   '加算確認システム用
                Me.chkADD.Checked = False                   'チェック無し
                Me.chkPDF.Checked = False                   'チェック無し
                Me.chkCSV.Checked = False                   'チェック無し
            End If
        End If

    End Sub

    '1_1と1_4の共通処理
    Private Sub chk1_1_CheckedChanged2(sender As Object, e As EventArgs) Handles chk1_4.CheckedChanged, chk1_1.CheckedChanged
        '変更したコントロールがチェックされた場合
        If CType(sender, CheckBox).Checked Then
            ' Runs for both chk1_1 and chk1_4 in addition to their own handlers. Checking either
            ' selects 新規, whose handler then clears 不備 and 組込み, and clears chkNotSin.
            chkSin.Checked = True
            chkNotSin.Checked = False
        End If
    End Sub

    Private ReadOnly Property useIrregularDefault As Boolean
        Get
            ' True only when the owner form is one of the two screening-NG forms; no owner gives
            ' False.
            If Me.Owner Is Nothing Then Return False
            Return TypeOf Me.Owner Is frm審査NG OrElse TypeOf Me.Owner Is frm審査NG一括更新
        End Get
    End Property

    '不備郵便物を選んだ時のチェック措置
    Private Sub chk1_2_CheckedChanged(sender As Object, e As EventArgs) Handles chk1_2.CheckedChanged

        ' Checking chk1_2 selects 不備 (its handler clears 組込み and 新規), checks chkNotSin and enables
        ' the reason list. Unchecking resets the list to its first item, so cmbFubiRiyu must hold
        ' at least one item or setting SelectedIndex to 0 throws.
        With CType(sender, CheckBox)
            If .Checked Then
                chkFubi.Checked = True
                chkNotSin.Checked = True
                cmbFubiRiyu.Enabled = True
            Else
                cmbFubiRiyu.SelectedIndex = 0
                cmbFubiRiyu.Enabled = False
            End If
        End With

    End Sub
End Class
