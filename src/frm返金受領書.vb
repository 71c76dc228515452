' Builds and prints refund receipts for benefit households, either for every household matching a
' status and date filter or, when opened with a barcode, for that one household. Load reads the
' benefit category table, the font name and the municipality settings. The preview and print
' buttons set the output mode and call Print, which validates input and then runs GetPrintData,
' MakePrintData and SetPrintData in that order. GetPrintData fills dKyuufuData and dKojinData,
' MakePrintData joins them into one dPrintData entry per household, and SetPrintData writes those
' entries into a freshly copied local .mdb file for ExecProc. SetSentDate then stamps each
' household's receipt send date, which moves it out of the first-issue filter and into the
' reissue-by-date filter.
Option Explicit On

Imports ADODB
Imports EturanKanri.mdlメイン
Imports EturanKanri.mdlACPrin

Public Class frm返金受領書
    Inherits frm受付系画面ベース

    '#6.0.0
    Dim dServerNow As Date
    '#6.0.0

    Private Structure JITITAI_DATA
        ''' <summary>
        ''' Filled in Load from the municipality view rows keyed 1 to 6, one key per field;
        ''' SetPrintData copies these values into every 申請書 row.
        ''' </summary>
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String
    End Structure
    ''' <summary>
    ''' One entry per household, at the same index as dKyuufuData. MakePrintData resizes the member
    ''' arrays to 15 slots: slot 0 for the representative and slots 1 upward for the other refunding
    ''' members.
    ''' </summary>
    Private Structure PRINT_DATA
        Dim バーコード As String
        Dim 照会番号 As String
        Dim カスタマーバーコード As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所1 As String
        Dim 住所2 As String
        Dim 住所3 As String
        Dim 住所4 As String
        Dim 送付氏名1 As String
        Dim 送付氏名2 As String
        Dim 送付氏名3 As String
        Dim 給付額計 As String
        Dim 基準額計 As String
        Dim 加算額計 As String
        Dim 給付対象数 As String
        Dim 発送日 As String
        Dim 氏名() As String
        Dim 続柄() As String
        Dim 生年月日() As String
        Dim 給付額() As String
        Dim 年齢() As String
        Dim 給付対象() As String
        Dim 世帯コード As Long
        Dim 送付日 As Date
        Dim 不備理由内容 As String
        Dim 返金日 As String
        Dim cb住所1 As String

        Dim 国籍区分 As Integer

    End Structure
    ''' <summary>
    ''' One 定額給付情報 row as read by GetPrintData; 世帯コード links it to KOJIN_DATA rows, and 代表者番号 picks
    ''' the person who supplies the address and the addressee name.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
        Dim 世帯コード As Long
        Dim 代表者番号 As Long
        Dim バーコード As String
        Dim 申請者番号 As Long
        Dim 支給番号 As Long
        Dim 返金日 As Date
    End Structure
    ''' <summary>
    ''' One person from 個人情報. 住所１ and 住所２ hold whichever of the mailing, moved-to or current address
    ''' was chosen, and 市内外 records that choice: 1 for the first two and 0 for the current address.
    ''' </summary>
    Private Structure KOJIN_DATA
        Dim 個人番号 As Long
        Dim 世帯コード As Long
        Dim 氏名 As String
        Dim 生年月日 As Date
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所１ As String
        Dim 住所２ As String
        Dim 給付額区分 As Integer

        ''' <summary>
        ''' Only the value "1" puts a person on the receipt and into the totals; the column it is
        ''' read from depends on gSystemMode.
        ''' </summary>
        Dim 返金フラグ As String

        Dim 市内外 As Integer

    End Structure
    Private Structure FUBI_DATA
        Dim 状態フラグ As Integer
        Dim 不備理由 As Integer
        Dim 不備理由内容 As String
    End Structure

    ''' <summary>
    ''' When the caller sets this before showing the form, the form works in reprint mode for that
    ''' single barcode; FormClosing clears it.
    ''' </summary>
    Public pバーコード As String = ""
    ''' <summary>
    ''' In reprint mode, "1" makes Print tick only the foreign-resident box and any other value only
    ''' the household box, so the nationality filter on persons matches the one record.
    ''' </summary>
    Public p国籍区分 As String = ""

    Public p支給番号 As String = ""

    Dim ErrorMSG As String

    '------------------------------------------------------------------------------------------------
    '　データーベース接続関係
    '------------------------------------------------------------------------------------------------
    Protected mstrエラー内容 As String
    ''' <summary>
    ''' Shared by every query in this form; each データ抽出 call replaces it with the new result set.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing

    Private Const cTitle As String = "返金受領書印刷"

    '------------------------------------------------------------------------------------------------
    ' 印刷対象データ関連
    '------------------------------------------------------------------------------------------------
    Dim d続柄コード() As String

    ''' <summary>
    ''' Parsed from txt発送日 by Print, printed on every receipt, and written back by SetSentDate.
    ''' </summary>
    Dim d発送日 As Date

    ''' <summary>
    ''' Bounds used only by the reissue filter, which matches the previous send date inclusively at
    ''' both ends.
    ''' </summary>
    Dim d開始日 As Date
    Dim d終了日 As Date

    Dim dPrintData() As PRINT_DATA

    Dim dKyuufuData() As KYUUFU_DATA
    Dim dKojinData() As KOJIN_DATA
    Dim dJititaiData As JITITAI_DATA

    Dim dFubiData() As FUBI_DATA

    ''' <summary>
    ''' Benefit categories in キー１ order. The array index is the row position, and MakePrintData
    ''' indexes it directly with each person's 給付額区分, reading 区分名称 for display and 区分金額 for the
    ''' totals.
    ''' </summary>
    Private 給付金区分Info() As s給付金区分

    ''' <summary>
    ''' Path of the print work database without its extension; SetPrintData chooses it and Print
    ''' passes it with ".mdb" added to ExecProc.
    ''' </summary>
    Dim wMDB As String = ""
    ''' <summary>
    ''' Set by the button handlers, "1" for preview and "0" for print, and stored as Set1 in the 設定
    ''' table.
    ''' </summary>
    Dim dPMode As String


    ''' <summary>
    ''' Prefix ending in ".dbo." that GetPrintData puts before 個人情報 to reach the recipient database.
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            受給者ＤＢ物理名 = gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Prefix for the acceptance database, used by the UPDATE of 定額給付情報 in SetSentDate.
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            受付ＤＢ物理名 = gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' One handler serves all three calendar buttons; the sender's name picks the text box, and any
    ''' button other than the start and end buttons maps to the send date box.
    ''' </summary>
    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click, cmdカレンダー発送日.Click
        Dim wDte As Date

        Dim objFormCalendar As New frmカレンダー
        Dim objTextBox As TextBox
        If DirectCast(sender, System.Windows.Forms.Button).Name = cmdカレンダー開始.Name Then
            objTextBox = txt日付開始
        ElseIf DirectCast(sender, System.Windows.Forms.Button).Name = cmdカレンダー終了.Name Then
            objTextBox = txt日付終了
        Else
            objTextBox = txt発送日
        End If

        With objFormCalendar
            ' Opens the calendar on the box's current date only when that text parses; otherwise
            ' the calendar keeps its own default.
            If C日付.TryParse(objTextBox.Text, wDte) Then .選択日付 = wDte
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Writes the chosen date back in the Japanese era format that Load also uses for
                ' its defaults.
                objTextBox.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With

        objFormCalendar.Dispose()
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the form, then fetches, builds, writes, executes and stamps, in that order. A
    ''' validation or fetch failure shows a message and stops before the work file is touched, and a
    ''' failed SetPrintData stops before ExecProc and SetSentDate run.
    ''' </summary>
    Private Sub Print()

        Dim bKyouyo As Boolean = False
        Dim bKyuufu As Boolean = False


        ' The send date is required in both modes and is parsed into d発送日 before any other check.
        If txt発送日.Text.Trim = "" Then
            ShowErrorMessageCommon("発送日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        Else
            If Not (C日付.TryParse(txt発送日.Text, d発送日)) Then
                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Range mode requires both dates, a range that is not reversed, at least one status box
        ' and at least one nationality box. GetPrintData relies on this to keep the parentheses in
        ' its WHERE clause balanced.
        If pバーコード = "" Then
            If txt日付開始.Text.Trim = "" Then
                ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
            If txt日付終了.Text.Trim = "" Then
                ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Not (C日付.TryParse(txt日付開始.Text, d開始日)) Then
                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not (C日付.TryParse(txt日付終了.Text, d終了日)) Then
                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
                Exit Sub

            ElseIf d開始日 > d終了日 Then
                ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If

            With Me
                If .chk1_4.Checked = True Then
                    bKyouyo = True
                End If
                If .chk1_5.Checked = True Then
                    bKyouyo = True
                End If


                If bKyouyo = False Then
                    ShowErrorMessageCommon("出力対象（受付状況）が選択されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If

                If .chk2_1.Checked = True Then
                    bKyuufu = True
                End If
                If .chk2_2.Checked = True Then
                    bKyuufu = True
                End If


                If bKyuufu = False Then
                    ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End With

        Else
            ' Reprint mode skips the range and status checks because GetPrintData then filters by
            ' barcode. It still sets the nationality boxes, because the 個人情報 query reads them.
            If p国籍区分 = "1" Then
                '外国人
                chk2_1.Checked = False
                chk2_2.Checked = True
            Else
                '世帯
                chk2_1.Checked = True
                chk2_2.Checked = False
            End If

        End If

        If GetPrintData() = False Then
            ' mstrエラー内容 is non-empty only when a database call failed, so an empty value means the
            ' query ran but matched nothing.
            If mstrエラー内容 = "" Then
                ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
            Else
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        MakePrintData()

        If SetPrintData(dPMode, "返金受領書") = False Then
            Exit Sub
        End If

        ' ExecProc gets the freshly filled work file; the send dates are stamped only after it
        ' returns.
        ExecProc(wMDB & ".mdb", cTitle)
        SetSentDate()

    End Sub

    ''' <summary>
    ''' Runs two queries in sequence: first 定額給付情報 rows into dKyuufuData, then every person of those
    ''' households into dKojinData. Returns False with ErrorMSG set when either query fails or
    ''' returns no rows.
    ''' </summary>
    Private Function GetPrintData() As Boolean

        Dim i As Long
        Dim DoCnt As Integer

        Dim strSQL As String = ""
        Dim bRet As Boolean = False

        Dim staus As String = ""
        Dim b支給 As String = ""


        Dim b国籍 As String = ""
        Dim b国籍2 As String = ""

        mstrエラー内容 = String.Empty

        If pバーコード = "" Then

            '
            '対象者絞り込み
            '

            '給付情報
            strSQL = ""
            strSQL &= "SELECT *"
            strSQL &= " FROM "
            strSQL &= gobjDBRelate.TableAccept("定額給付情報")
            ' Range-mode shape is ((種別コード = mode) AND (status terms joined by OR) AND (nationality
            ' terms joined by OR)). With chk1_4 and chk2_1 ticked, the tail reads AND ( (状態フラグ =
            ' 18 AND 返金受領書発送日 IS NULL )) AND ( (国籍区分 = 0) )).
            strSQL &= " WHERE ("

            strSQL &= " (種別コード = " & gSystemMode & ") "
            strSQL &= " AND ("

            ' First issue: households with state flag 18 that have no receipt send date yet.
            If chk1_4.Checked = True Then
                '返金済み(18)
                staus = " (状態フラグ = 18"
                staus &= " AND 返金受領書発送日 IS NULL )"
                strSQL &= staus
            End If
            ' Reissue: state-18 households whose earlier send date falls inside the entered range,
            ' with both ends inclusive.
            If chk1_5.Checked = True Then
                '返金済み再発(18)
                If staus <> "" Then strSQL &= " OR "
                b支給 = " (状態フラグ =18"
                b支給 &= " AND 返金受領書発送日 >= " & To日付型(d開始日) & ""
                b支給 &= " AND 返金受領書発送日 <= " & To日付型(d終了日) & ")"
                strSQL &= b支給
            End If
            ' Print guarantees that one status box is ticked, so this join is always added in
            ' range mode.
            If staus <> "" Or b支給 <> "" Then
                strSQL &= ") AND ("
            End If

            If chk2_1.Checked = True Then
                b国籍 = " (国籍区分 = 0) "
                strSQL &= b国籍
            End If
            If chk2_2.Checked = True Then
                If b国籍 <> "" Then
                    strSQL &= " OR "
                End If
                b国籍2 = " (国籍区分 = 1) "
                strSQL &= b国籍2
            End If
            strSQL &= "))"
            strSQL &= " ORDER BY 支給番号"
        Else
            '
            '対象者絞り込み
            '

            '給付情報
            strSQL = ""
            strSQL &= "SELECT *"
            strSQL &= " FROM "
            strSQL &= gobjDBRelate.TableAccept("定額給付情報")
            strSQL &= " WHERE ("

            strSQL &= " (種別コード = " & gSystemMode & ") "
            ' Reprint mode selects the single barcode, with any embedded quotes doubled by
            ' EscapeSql, restricted to state flags 10, 16 and 17.
            strSQL &= " AND (バーコード ='" & EscapeSql(pバーコード) & "')"

            '再発行
            strSQL &= " AND (状態フラグ IN (10,16,17)))"

        End If
        ' Starting from an empty array (upper bound -1) leaves DoCnt at -1 when no row is read,
        ' which is the no-data signal checked below.
        DoCnt = -1
        ReDim dKyuufuData(DoCnt)

        bRet = データ抽出(strSQL, mobjRecordSet, 1800)

        If bRet = True Then
            With mobjRecordSet
                While .EOF = False
                    DoCnt = UBound(dKyuufuData) + 1
                    ' Reading stops once the next index would reach 1000. Unread households keep
                    ' their send date untouched, so they are not stamped by SetSentDate.
                    If DoCnt >= 1000 Then
                        ShowInformationMessage("印刷対象世帯数が1000件を越えました。" & vbNewLine &
                                               "該当世帯の最初の1000件分を出力します。", cTitle)
                        Exit While
                    End If
                    ReDim Preserve dKyuufuData(DoCnt)

                    ' A null column becomes 0, and a null 返金日 becomes Date.MinValue.
                    dKyuufuData(DoCnt).種別コード = IIf(IsDBNull(.Fields("種別コード").Value), 0, .Fields("種別コード").Value)
                    dKyuufuData(DoCnt).国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)

                    dKyuufuData(DoCnt).世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                    dKyuufuData(DoCnt).代表者番号 = IIf(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)
                    dKyuufuData(DoCnt).バーコード = NullToSpace(.Fields("バーコード").Value).ToString
                    dKyuufuData(DoCnt).申請者番号 = IIf(IsDBNull(.Fields("申請者番号").Value), 0, .Fields("申請者番号").Value)
                    dKyuufuData(DoCnt).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                    dKyuufuData(DoCnt).返金日 = IIf(IsDBNull(.Fields("返金日").Value), Date.MinValue, .Fields("返金日").Value)

                    .MoveNext()
                End While
            End With
        End If

        If bRet = False Or DoCnt = -1 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            Return False
        End If

        '
        '　個人情報
        '
        b国籍 = ""
        b国籍2 = ""
        strSQL = ""
        strSQL &= "SELECT *"
        strSQL &= " FROM"
        strSQL &= " " & 受給者ＤＢ物理名 & "個人情報"
        strSQL &= " WHERE "
        strSQL &= " ("
        ' Adds one OR term per household read above; for example, households 101 and 205 give (
        ' (世帯コード = 101) OR (世帯コード = 205)).
        For i = 0 To UBound(dKyuufuData)
            strSQL &= " (世帯コード = " & dKyuufuData(i).世帯コード & ")"
            If i <> UBound(dKyuufuData) Then
                strSQL &= " OR"
            End If
        Next i
        strSQL &= ")"

        ' A nationality term is added only for a ticked box; with both boxes ticked the clause
        ' becomes AND ( (国籍区分 = 0)  OR  (国籍区分 = 1) ).
        If chk2_1.Checked = True Then
            strSQL &= " AND ("

            b国籍 = " (国籍区分 = 0) "
            strSQL &= b国籍

        End If
        If chk2_2.Checked = True Then
            If b国籍 <> "" Then
                strSQL &= " OR "
            Else
                strSQL &= " AND ("
            End If
            b国籍2 = " (国籍区分 = 1) "
            strSQL &= b国籍2
        End If

        If b国籍 <> "" Or b国籍2 <> "" Then
            strSQL &= ")"
        End If

        ' This order decides which member lands in which slot, because MakePrintData fills slots 1
        ' upward in the order persons are read within a household.
        strSQL &= " ORDER BY 世帯コード, 続柄コード, 生年月日, 個人番号"

        DoCnt = -1
        ReDim dKojinData(DoCnt)
        bRet = データ抽出(strSQL, mobjRecordSet, 1800)

        If bRet = True Then
            With mobjRecordSet
                ' Each call appends one element, so DoCnt ends as the last index, or stays -1 if
                ' no row was read.
                While .EOF = False
                    個人情報抽出データ保存(mobjRecordSet, dKojinData)
                    DoCnt = UBound(dKojinData)
                    .MoveNext()
                End While
            End With
        Else
            ErrorMSG = "個人情報が取得できませんでした"
            Return bRet
        End If

        ' A query that succeeds but returns no persons still counts as a failure.
        If DoCnt = -1 Then
            bRet = False
            ErrorMSG = "該当する個人情報が取得できませんでした"
        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Runs a select through the shared gobjDB and copies its error text into mstrエラー内容 only on
    ''' failure. A successful call leaves the previous text in place, which is why GetPrintData
    ''' clears it first.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As Recordset, Optional ByVal intCommandTimeout As Integer = 30) As Boolean
        Dim fuctionReturnValue As Boolean = False
        Dim objdb As CDB = gobjDB
        fuctionReturnValue = objdb.RsSelect(strSql, objRecordSet, intCommandTimeout)
        If fuctionReturnValue = False Then
            mstrエラー内容 = objdb.エラー内容
        End If
        objdb = Nothing
        Return fuctionReturnValue
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for example, ab'c
    ''' becomes ab''c.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Appends one KOJIN_DATA built from the current row of objRS; the caller is the one that
    ''' advances the recordset.
    ''' </summary>
    Private Sub 個人情報抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj個人情報() As KOJIN_DATA)
        Dim i As Integer
        i = UBound(obj個人情報) + 1

        ReDim Preserve obj個人情報(i)
        With objRS
            obj個人情報(i).個人番号 = NullToSpace(.Fields("個人番号").Value).ToString
            obj個人情報(i).世帯コード = NullToSpace(.Fields("世帯コード").Value).ToString

            ' The kanji name is preferred, and the kana name is used only when the kanji column is
            ' empty.
            If NullToSpace(.Fields("漢字氏名").Value).ToString <> "" Then
                obj個人情報(i).氏名 = NullToSpace(.Fields("漢字氏名").Value).ToString
            Else
                obj個人情報(i).氏名 = NullToSpace(.Fields("カナ氏名").Value).ToString
            End If
            obj個人情報(i).続柄コード = NullToSpace(.Fields("続柄コード").Value).ToString
            obj個人情報(i).続柄名 = NullToSpace(.Fields("続柄名").Value).ToString

            ' The address comes from the mailing fields if their postal code is non-blank, else
            ' from the moved-to fields, else from the current address. Postal codes are
            ' zero-padded to seven digits, so 123 becomes 0000123.
            If NullToSpace(.Fields("送付先郵便番号").Value).ToString.Trim <> "" Then
                obj個人情報(i).住所コード = NullToSpace(.Fields("送付先住所コード").Value).ToString
                obj個人情報(i).郵便番号 = Format(Val(.Fields("送付先郵便番号").Value), "0000000")
                obj個人情報(i).住所１ = NullToSpace(.Fields("送付先住所１").Value).ToString
                obj個人情報(i).住所２ = NullToSpace(.Fields("送付先住所２").Value).ToString
                obj個人情報(i).市内外 = 1
            ElseIf NullToSpace(.Fields("異動先郵便番号").Value).ToString.Trim <> "" Then
                obj個人情報(i).住所コード = NullToSpace(.Fields("異動先住所コード").Value).ToString
                obj個人情報(i).郵便番号 = Format(Val(.Fields("異動先郵便番号").Value), "0000000")
                obj個人情報(i).住所１ = NullToSpace(.Fields("異動先住所１").Value).ToString
                obj個人情報(i).住所２ = NullToSpace(.Fields("異動先住所２").Value).ToString
                obj個人情報(i).市内外 = 1
            Else
                obj個人情報(i).住所コード = NullToSpace(.Fields("現住所住所コード").Value).ToString
                obj個人情報(i).郵便番号 = Format(Val(IIf(IsDBNull(.Fields("現住所郵便番号").Value), 0, .Fields("現住所郵便番号").Value)), "0000000")
                ' Only the current-address branch can get the municipality name from Load put in
                ' front, and chkCName controls whether it does.
                If chkCName.Checked = True Then
                    obj個人情報(i).住所１ = dJititaiData.市区町村名 & NullToSpace(.Fields("現住所１").Value).ToString

                Else
                    obj個人情報(i).住所１ = NullToSpace(.Fields("現住所１").Value).ToString

                End If
                obj個人情報(i).住所２ = NullToSpace(.Fields("現住所２").Value).ToString
                ' 市内外 = 0 marks the current address, the only case for which MakePrintData builds
                ' a customer barcode.
                obj個人情報(i).市内外 = 0
            End If


            ' gSystemMode picks which pair of category and refund columns is read. For any other
            ' mode both fields keep their defaults, so nobody is flagged for refund.
            If gSystemMode = 0 Then

                obj個人情報(i).給付額区分 = IIf(IsDBNull(.Fields("定額給付額区分").Value), 0, .Fields("定額給付額区分").Value)
                obj個人情報(i).返金フラグ = IIf(IsDBNull(.Fields("臨時給付返金フラグ").Value), "", .Fields("臨時給付返金フラグ").Value)
            ElseIf gSystemMode = 1 Then

                obj個人情報(i).給付額区分 = IIf(IsDBNull(.Fields("子育て給付金フラグ").Value), 0, .Fields("子育て給付金フラグ").Value)
                obj個人情報(i).返金フラグ = IIf(IsDBNull(.Fields("子育て給付返金フラグ").Value), "", .Fields("子育て給付返金フラグ").Value)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the キー１ values of relationship entries whose 属性２ is '2' into d続柄コード in key order; the
    ''' array stays empty when the query fails.
    ''' </summary>
    Private Function 続柄コード情報取得() As Boolean
        Dim DoCnt As Integer
        Dim wRs As ADODB.Recordset = Nothing
        Dim wBooL As Boolean = False
        Dim wSQL As String = ""
        wSQL &= "SELECT"
        wSQL &= " キー１"
        wSQL &= " FROM"
        wSQL &= " v項目名_続柄"
        wSQL &= " WHERE 属性２ = '2'"
        wSQL &= " ORDER BY キー１"

        wBooL = データ抽出(wSQL, wRs)

        ReDim d続柄コード(-1)
        If wBooL = True Then
            With wRs
                Do Until .EOF
                    DoCnt = UBound(d続柄コード) + 1
                    ReDim Preserve d続柄コード(DoCnt)
                    d続柄コード(DoCnt) = NullToSpace(.Fields("キー１").Value).ToString
                    .MoveNext()
                Loop


            End With
        End If

        Return wBooL
    End Function
    ''' <summary>
    ''' Joins each household in dKyuufuData with its persons in dKojinData by 世帯コード to build
    ''' dPrintData at the same index. The representative (個人番号 equal to 代表者番号) supplies the address,
    ''' postal code, customer barcode and addressee name. Every person with 返金フラグ "1" is listed and
    ''' counted in the totals.
    ''' </summary>
    Private Sub MakePrintData()

        Dim i, j As Long
        Dim cnt As Integer
        Dim gokei As Long
        Dim kaikyu As Long
        Dim kyounin As Long
        Dim imei As Integer

        ' Erase followed by ReDim Preserve at each index rebuilds the array from scratch on every
        ' run.
        Erase dPrintData

        For i = 0 To UBound(dKyuufuData)

            ReDim Preserve dPrintData(i)
            ' Fifteen slots per household: slot 0 for the representative and slots 1 to 14 for the
            ' other members.
            ReDim Preserve dPrintData(i).氏名(14)
            ReDim Preserve dPrintData(i).続柄(14)
            ReDim Preserve dPrintData(i).生年月日(14)
            ReDim Preserve dPrintData(i).給付額(14)
            ReDim Preserve dPrintData(i).年齢(14)


            For j = 0 To 14
                dPrintData(i).氏名(j) = ""
                dPrintData(i).続柄(j) = ""
                dPrintData(i).生年月日(j) = ""
                dPrintData(i).給付額(j) = ""
                dPrintData(i).年齢(j) = ""
            Next j

            dPrintData(i).バーコード = dKyuufuData(i).バーコード
            dPrintData(i).照会番号 = dKyuufuData(i).バーコード
            dPrintData(i).発送日 = C日付.和暦変換(d発送日, "gy年M月d日")
            ' 返金日 from the benefit row; SetPrintData writes it to the work file's 振込予定日 column.
            dPrintData(i).返金日 = C日付.和暦変換(dKyuufuData(i).返金日, "gy年M月d日")

            dPrintData(i).国籍区分 = dKyuufuData(i).国籍区分


            ' cnt is the next free slot for non-representatives. It advances only when such a
            ' person is actually listed, so unflagged members leave no gaps.
            cnt = 1
            gokei = 0
            kaikyu = 0
            kyounin = 0
            For j = 0 To UBound(dKojinData)

                If dKyuufuData(i).世帯コード = dKojinData(j).世帯コード Then

                    ' The representative goes to slot 0 and also supplies the addressing fields.
                    If (dKojinData(j).個人番号 = dKyuufuData(i).代表者番号) Then
                        imei = 0

                        ' For one municipality name, a non-blank address line is first passed
                        ' through RepChouNo before it goes to the barcode routine, and a blank one
                        ' leaves cb住所1 unset. For all other names the raw 住所１ is used.
                        If dJititaiData.市区町村名 = "新座市" Then
                            If Not String.IsNullOrEmpty(dKojinData(j).住所１.Trim) Then
                                dPrintData(i).cb住所1 = mdlACPrin.RepChouNo(dKojinData(j).住所１)
                            End If
                        Else
                            dPrintData(i).cb住所1 = dKojinData(j).住所１
                        End If


                        ' A customer barcode is built only for persons at their current address
                        ' (市内外 = 0); otherwise a single space is stored.
                        If (dKojinData(j).郵便番号.Trim <> "" And dKojinData(j).市内外 = 0) Then
                            dPrintData(i).カスタマーバーコード = mdlACPrin.CBar処理(dKojinData(j).郵便番号, dPrintData(i).cb住所1, "　" & dKojinData(j).住所２)
                        Else
                            dPrintData(i).カスタマーバーコード = " "
                        End If

                        dPrintData(i).郵便番号 = dKojinData(j).郵便番号
                        dPrintData(i).住所コード = dKojinData(j).住所コード
                        ' Address lines are cut at 20 characters, so a 25-character 住所１ gives 20
                        ' characters in 住所1 and 5 in 住所2. 住所２ is split the same way into 住所3 and
                        ' 住所4.
                        If Len(dKojinData(j).住所１) > 20 Then
                            dPrintData(i).住所1 = dKojinData(j).住所１.Substring(0, 20)
                            dPrintData(i).住所2 = dKojinData(j).住所１.Substring(20)
                        Else
                            dPrintData(i).住所1 = dKojinData(j).住所１
                        End If

                        If Len(dKojinData(j).住所２) > 20 Then
                            dPrintData(i).住所3 = dKojinData(j).住所２.Substring(0, 20)
                            dPrintData(i).住所4 = dKojinData(j).住所２.Substring(20)
                        Else
                            dPrintData(i).住所3 = dKojinData(j).住所２
                        End If

                        ' Inserts a hyphen after the third digit, so 1234567 becomes 123-4567;
                        ' this relies on the seven-digit form built by 個人情報抽出データ保存.
                        dPrintData(i).郵便番号 = dPrintData(i).郵便番号.Substring(0, 3) & "-" & dPrintData(i).郵便番号.Substring(3, 4)
                        ' The addressee name is cut into 20-character pieces, so a 45-character
                        ' name gives 20, 20 and 5.
                        If Len(dKojinData(j).氏名) > 40 Then
                            dPrintData(i).送付氏名1 = dKojinData(j).氏名.Substring(0, 20)
                            dPrintData(i).送付氏名2 = dKojinData(j).氏名.Substring(20, 20)
                            dPrintData(i).送付氏名3 = dKojinData(j).氏名.Substring(40)
                        ElseIf Len(dKojinData(j).氏名) > 20 Then
                            dPrintData(i).送付氏名1 = dKojinData(j).氏名.Substring(0, 20)
                            dPrintData(i).送付氏名2 = dKojinData(j).氏名.Substring(20)
                            dPrintData(i).送付氏名3 = ""
                        Else
                            dPrintData(i).送付氏名1 = dKojinData(j).氏名
                            dPrintData(i).送付氏名2 = ""
                            dPrintData(i).送付氏名3 = ""
                        End If
                    Else
                        ' A non-representative goes into the next free slot.
                        imei = cnt
                    End If

                    ' Only refunding persons are listed and totalled. An unflagged representative
                    ' leaves slot 0 blank but still supplies the address.
                    If dKojinData(j).返金フラグ = "1" Then
                        dPrintData(i).氏名(imei) = dKojinData(j).氏名
                        dPrintData(i).続柄(imei) = dKojinData(j).続柄名
                        dPrintData(i).給付額(imei) = 給付金区分Info(dKojinData(j).給付額区分).区分名称

                        ' gokei adds each person's own category amount, while kaikyu adds category
                        ' 1's amount once per listed person; the addition total is their
                        ' difference. For example, two listed persons with 10,000 and 15,000, and
                        ' a category-1 amount of 10,000, give 25,000, 20,000 and 5,000.
                        gokei += 給付金区分Info(dKojinData(j).給付額区分).区分金額
                        kaikyu += 給付金区分Info(1).区分金額

                        If dKojinData(j).個人番号 <> dKyuufuData(i).代表者番号 Then
                            cnt += 1
                        End If
                    End If
                End If
            Next j

            ' Formatted with thousands separators and 円; a zero total gives just 円, because the
            ' pattern has no required digit.
            dPrintData(i).給付額計 = Format(gokei, "#,###,###") & "円"
            dPrintData(i).基準額計 = Format(kaikyu, "#,###,###") & "円"
            dPrintData(i).加算額計 = Format((gokei - kaikyu), "#,###,###") & "円"
        Next i
    End Sub

    ''' <summary>
    ''' Prepares a fresh copy of the print template database and fills it: one 設定 row with the mode,
    ''' form name and font, then one 申請書 row per dPrintData entry. Returns True only when both
    ''' transactions commit.
    ''' </summary>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean

        Dim i As Long
        Dim stSQL As String
        Dim wFname As String


        wMDB = ""

        wFname = ""
        ' A template under custom\ takes precedence over the one in the application folder; wMDB
        ' keeps the chosen path without its extension.
        wFname = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If wFname <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If
        ' Deletes any earlier work file and replaces it with a copy of the .org template, so each
        ' run starts from the template contents.
        If Dir(wMDB & ".mdb") <> "" Then Kill(wMDB & ".mdb")
        FileCopy(wMDB & ".org", wMDB & ".mdb")

        If OpenDataBase() = False Then Return False

        ReDim dFubiData(-1)

        stSQL = ""
        stSQL &= "INSERT INTO 設定 (Set1,Set2,Set3)"
        ' Set1 is the preview/print mode, Set2 is the form name passed by Print, and Set3 is the
        ' font name read in Load.
        stSQL &= " VALUES ( '" & EscapeSql(pFlg) & "','" & EscapeSql(pPrint) & "','" & EscapeSql(mFontName) & "')"

        ' The settings row commits in its own transaction before the data rows start, so a later
        ' failure rolls back only the 申請書 rows.
        gConElect.BeginTrans()

        On Error GoTo ErrorHandler

        gConElect.Execute(stSQL & ";")
        gConElect.CommitTrans()
        On Error GoTo 0

        ' All household rows go into one transaction; the first insert that fails jumps to
        ' ErrorHandler, which rolls back every row.
        gConElect.BeginTrans()

        For i = 0 To UBound(dPrintData)

            stSQL = ""

            stSQL &= "INSERT INTO 申請書 "
            stSQL &= " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            stSQL &= "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
            stSQL &= "振込予定日,問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,給付金タイトル)"
            stSQL &= " VALUES ('" & EscapeSql(dPrintData(i).バーコード)
            stSQL &= "','" & EscapeSql(dPrintData(i).照会番号)
            stSQL &= "','" & EscapeSql(dJititaiData.市区町村名)
            stSQL &= "','" & EscapeSql(dJititaiData.市区町村長氏名)
            stSQL &= "','" & EscapeSql(dJititaiData.市区町村長役職)
            stSQL &= "','" & EscapeSql(dPrintData(i).カスタマーバーコード)
            stSQL &= "','" & EscapeSql(dPrintData(i).郵便番号)
            stSQL &= "','" & EscapeSql(dPrintData(i).住所1)
            stSQL &= "','" & EscapeSql(dPrintData(i).住所2)
            stSQL &= "','" & EscapeSql(dPrintData(i).住所3)
            stSQL &= "','" & EscapeSql(dPrintData(i).住所4)
            stSQL &= "','" & EscapeSql(dPrintData(i).給付額計)

            stSQL &= "','" & EscapeSql(dJititaiData.申請期限日)
            stSQL &= "','" & EscapeSql(dPrintData(i).発送日)


            ' The refund date fills the template's 振込予定日 column.
            stSQL &= "','" & EscapeSql(dPrintData(i).返金日)

            stSQL &= "','" & EscapeSql(dJititaiData.問合せ先)
            stSQL &= "','" & EscapeSql(dJititaiData.問合せ先電話)
            stSQL &= "','" & EscapeSql(dPrintData(i).送付氏名1)
            stSQL &= "','" & EscapeSql(dPrintData(i).送付氏名2)
            stSQL &= "','" & EscapeSql(dPrintData(i).送付氏名3)
            stSQL &= "','" & EscapeSql(dPrintData(i).住所コード)

            Dim mMode As String = String.Empty
            ' ModeDocumentText fills the 給付金タイトル column; it is the same text Load shows on the
            ' nationality checkboxes.
            mMode = ModeDocumentText

            stSQL &= "','" & EscapeSql(mMode)

            stSQL &= "')"

            On Error GoTo ErrorHandler

            gConElect.Execute(stSQL & ";")

        Next i

        gConElect.CommitTrans()
        CloseDataBase()

        On Error GoTo 0

        SetPrintData = True
        Exit Function
' Either transaction can jump here. The handler turns the error number into message text, rolls
' back the open transaction and closes the work file.
ErrorHandler:
        ShowErrorMessageException("印刷情報設定時(MDB)にエラーが発生しました", ErrorToString(Err.Number), cTitle, MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        SetPrintData = False
    End Function


    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        ' Preview and print share Print and differ only in dPMode; "1" means preview.
        dPMode = "1"
        Print()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        dPMode = "0"
        Print()
    End Sub

    ''' <summary>
    ''' Clearing the barcode and 支給番号 makes the next showing of this instance start in range mode
    ''' unless the caller sets them again.
    ''' </summary>
    Private Sub frm申請書印刷_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pバーコード = ""
        p支給番号 = ""
    End Sub

    ''' <summary>
    ''' Shows the reprint panel when a barcode was given, sets the default dates, and loads the
    ''' benefit categories, font name and municipality settings. If the category or municipality
    ''' query fails, both output buttons are disabled.
    ''' </summary>
    Private Sub frm申請書印刷_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If pバーコード <> "" Then
            pnlRePrint.Top = 40
            pnlRePrint.Left = 5
            pnlRePrint.Visible = True
        Else
            pnlRePrint.Visible = False
        End If

        Dim bl As Boolean = False
        Dim i As Integer
        Dim strSQL As String

        Dim doc As String = String.Empty
        doc = ModeDocumentText
        chk2_1.Text = doc & "（世帯）"
        chk2_2.Text = doc & "（外国人登録者）"

        ' Defaults are a send date of today and a range from today to tomorrow.
        txt発送日.Text = C日付.和暦変換(Now, "gy年M月d日")

        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")


        bl = False
        strSQL = ""
        strSQL = ""
        strSQL &= "SELECT"
        strSQL &= " キー１,翻訳１,翻訳２"
        strSQL &= " FROM"

        ' gSystemMode 0 selects v項目名_定額給付額区分 and any other value selects v項目名_子育て給付金区分.
        If gSystemMode = 0 Then
            strSQL &= " v項目名_定額給付額区分"
        Else
            strSQL &= " v項目名_子育て給付金区分"
        End If

        strSQL &= " ORDER BY キー１"


        bl = データ抽出(strSQL, mobjRecordSet)

        i = -1
        ReDim 給付金区分Info(i)

        If bl = True Then
            With mobjRecordSet
                Do Until .EOF

                    ' Rows are appended in key order. 区分ID keeps the key, but lookups in
                    ' MakePrintData use the array position.
                    i = 給付金区分Info.GetUpperBound(0) + 1
                    ReDim Preserve 給付金区分Info(i)
                    給付金区分Info(i).区分ID = .Fields("キー１").Value
                    給付金区分Info(i).区分名称 = NullToSpace(.Fields("翻訳１").Value).ToString
                    給付金区分Info(i).区分金額 = NullToZero(.Fields("翻訳２").Value)

                    .MoveNext()
                Loop
                mobjRecordSet = Nothing
            End With

        Else
            ErrorMSG = "給付金区分情報が取得できませんでした"
            ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False
            Exit Sub
        End If

        'フォントの設定
        strSQL = "SELECT [属性１],[翻訳２] "
        strSQL &= " FROM [項目名] "
        ' The font name comes from the 翻訳２ column of the matching 項目名 row. If several rows match,
        ' the last one wins, and a failed query leaves mFontName empty.
        strSQL &= " WHERE [項目種別コード] = '62' AND [キー1] = '1'"

        bl = データ抽出(strSQL, mobjRecordSet)
        mFontName = ""
        If bl = True Then
            With mobjRecordSet
                Do Until .EOF
                    mFontName = NullToSpace(.Fields("翻訳２").Value)
                    .MoveNext()
                Loop
            End With
        End If

        '自治体情報
        '#6.0.0
        strSQL = "SELECT"
        ' Each row also carries the server's current time from GetDate(), which is kept in
        ' dServerNow.
        strSQL &= " GetDate()AS[サーバー日時],キー１"
        strSQL &= ",翻訳１"
        strSQL &= " FROM "
        strSQL &= gobjDBRelate.TableAccept("v項目名_自治体")

        strSQL &= " ORDER BY キー１"

        bl = データ抽出(strSQL, mobjRecordSet)

        If bl = True Then
            With mobjRecordSet
                Do Until .EOF

                    ' キー１ values 1 to 6 choose which JITITAI_DATA field the row's 翻訳１ fills; rows
                    ' with other keys are ignored.
                    If .Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If

                    If .Fields("キー１").Value = 2 Then
                        dJititaiData.市区町村長氏名 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If


                    If .Fields("キー１").Value = 3 Then
                        dJititaiData.市区町村長役職 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If


                    If .Fields("キー１").Value = 4 Then
                        dJititaiData.申請期限日 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If

                    If .Fields("キー１").Value = 5 Then
                        dJititaiData.問合せ先 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If

                    If .Fields("キー１").Value = 6 Then
                        dJititaiData.問合せ先電話 = NullToSpace((.Fields("翻訳１").Value)).ToString
                    End If

                    dServerNow = IIf(IsDBNull(.Fields("サーバー日時").Value), Date.MinValue, CDate(.Fields("サーバー日時").Value))


                    .MoveNext()
                Loop
            End With

        Else

            ErrorMSG = "自治体情報が取得できませんでした"
            ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
            cmdPreview.Enabled = False
            cmdPrint.Enabled = False

            Exit Sub
        End If

        ' For three listed municipality names, the option that puts the municipality name in front
        ' of the address starts unticked.
        Select Case dJititaiData.市区町村名
            Case "富士宮市", "弘前市", "市川市"
                chkCName.Checked = False
        End Select


    End Sub

    ''' <summary>
    ''' Stamps d発送日 as 返金受領書発送日 on each household read by GetPrintData and records history, all in
    ''' one database transaction. The loop stops at the first failure, and any failure rolls back
    ''' every update made so far.
    ''' </summary>
    Private Sub SetSentDate()

        Dim bRet As Boolean = False
        Dim i As Integer
        Dim wStr As String = ""

        ' Clears history targets left from an earlier batch before this batch adds its own.
        gobjHistory.BatchTargetClear()

        bRet = gobjDB.DbBeginTrans()
        If bRet = False Then
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            Exit Sub
        End If

        For i = 0 To UBound(dKyuufuData)
            wStr = ""
            wStr = wStr & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            wStr = wStr & " SET "
            wStr = wStr & " 返金受領書発送日 = " & To日付型(d発送日) & ""
            wStr = wStr & " WHERE"
            ' The WHERE clause matches household, 種別コード and 国籍区分, so every 定額給付情報 row with that
            ' combination is stamped, not only the row that was read.
            wStr = wStr & " 世帯コード = " & dKyuufuData(i).世帯コード & ""
            wStr = wStr & " AND 種別コード = " & gSystemMode & ""
            wStr = wStr & " AND 国籍区分 = " & dKyuufuData(i).国籍区分 & ""
            bRet = gobjDB.DbExecute(wStr, 60)
            If bRet = False Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            End If

            If bRet = True Then
                wStr = "世帯コード = " & dKyuufuData(i).世帯コード
                wStr = wStr & " AND 種別コード = " & gSystemMode & ""
                wStr = wStr & " AND 国籍区分 = " & dKyuufuData(i).国籍区分 & ""
                ' Registers the same condition as a history target after each update;
                ' BatchInsertHistory writes all of them once the loop ends.
                bRet = gobjHistory.BatchTargetSaveProvision(wStr, HistoryAction.UPDATE)

                If bRet = False Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
                End If
            End If
            If bRet = False Then Exit For
        Next i

        If bRet = True Then
            bRet = gobjHistory.BatchInsertHistory
            If bRet = False Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
            End If
        End If

        If bRet = True Then
            bRet = gobjDB.DbCommitTrans()
            If bRet = False Then
                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            End If
        End If

        ' Rollback covers update, history and commit failures alike; the result of the rollback
        ' itself is not reported.
        If bRet = False Then
            bRet = gobjDB.DbRollbackTrans()
        End If

    End Sub

    ''' <summary>
    ''' Applies the background images for the current color mode to the three calendar buttons and
    ''' the three operation buttons.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim mode As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        With Me
            .cmdカレンダー発送日.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(CInt(mode))
            .cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(CInt(mode))
            .cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(CInt(mode))
            .cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
            .cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
            .cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
        End With
    End Sub
End Class
