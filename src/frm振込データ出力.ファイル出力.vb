' Writes the transfer data held in dFurikomiData to a fixed-width, Shift_JIS, CRLF-terminated text
' file, then lets the user copy that file to a location of their choice. Each generator builds the
' same four record kinds in order: one header "1", one detail "2" per array element, a trailer "8"
' with count and total, and an end record "9". They share form state: dJititaiData for issuer
' settings, Furikomibi, optType1, and the Kensuu/Kingaku counters. SaveData copies an already
' written file, whose path it is given, through the ファイル保存 dialog. Small handlers for the
' calendar, back button and numeric key filtering plus a query wrapper complete the class.
Imports adodb
Imports excel = Microsoft.Office.Interop.Excel
Imports System.IO
Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Builds the whole file in one pass, with optType1 choosing one layout for every detail
    ''' record: checked gives the fixed "9900" layout, unchecked gives per-record bank data. Returns
    ''' True only after all records are written and the file closed. On any exception it returns
    ''' False with ErrorMSG and mstrエラー内容 set, and the partly written file remains in the
    ''' application folder.
    ''' </summary>
    Private Function PutFileData() As Boolean

        ' Cleared first so the caller sees only this run's error text.
        mstrエラー内容 = String.Empty
        Dim fs As System.IO.FileStream = Nothing
        Dim i As Long
        Dim k As Integer
        Dim sw As System.IO.StreamWriter = Nothing

        Try
            PutFileData = False

            ' Both paths end in a backslash so file names can be appended directly.
            dTempPath = My.Application.Info.DirectoryPath & "\"
            dLogPath = My.Application.Info.DirectoryPath & "\txtlog\"

            '出力用フォルダが存在しない場合は作成
            If Not System.IO.Directory.Exists(dLogPath) Then
                System.IO.Directory.CreateDirectory(dLogPath)
            End If

            '文字列中の文字
            Dim str As String
            ' An empty array (UBound -1) gives Kensuu 0 and skips the detail loop, leaving only
            ' header, trailer and end records; a Nothing array makes UBound throw into the Catch.
            Kensuu = UBound(dFurikomiData) + 1
            Kingaku = 0
            'DBから読み取ったデータをファイルに出力する
            'ファイルのオープン（今回は書き込み）

            If optType1.Checked Then
                ' The same optType1 rule picks the name in SaveData, so the save dialog proposes
                ' the matching name.
                dTempFile = dTempPath & dJititaiData.ファイル名
            Else
                dTempFile = dTempPath & dJititaiData.ファイル名2
            End If

            ' File.Create replaces any existing file of that name.
            fs = File.Create(dTempFile)

            'ここで文字コードをWindows用のにしておく
            sw = New StreamWriter(fs, System.Text.Encoding.GetEncoding("shift_jis"))
            '最後に改行を入れる
            sw.NewLine = vbCrLf

            '文字列を書き込む
            str = ""
            ' In the optType1 branch the widths sum to 120 characters (1+2+11+40+4+4+15+20+6+17),
            ' provided 事業主番号 is at most 11 and 事業主名 at most 40 characters; longer values give
            ' Space a negative count, which throws.
            str = str & "1"
            If optType1.Checked Then
                str = str & "21"
                ' Space(11 - Len) right-aligns the number in 11 columns, e.g. a 7-character number
                ' gets 4 leading spaces.
                str = str & Space(11 - Len(dJititaiData.事業主番号))
                str = str & dJititaiData.事業主番号
                str = str & dJititaiData.事業主名
                str = str & Space(40 - Len(dJititaiData.事業主名))
                ' The date is formatted as yyyyMMdd and its first four characters are dropped, so
                ' only MMdd is written.
                str = str & C日付.西暦変換(Furikomibi, "yyyyMMdd").Substring(4)
                str = str & "9900"
                str = str & "ﾕｳﾁｮｷﾞﾝｺｳ      "
                str = str & Space(20)
                str = str & Space(6)
                str = str & Space(17)
            Else
                ' The stored code is used only when it is exactly two characters; anything else,
                ' including empty, falls back to "21".
                If Len(dJititaiData.ヘッダ種別コード) = 2 Then
                    str = str & dJititaiData.ヘッダ種別コード
                Else
                    str = str & "21"
                End If

                str = str & "0"
                str = str & dJititaiData.委託者コード
                str = str & dJititaiData.振込依頼人名
                ' Names are padded to 40 and 15 characters, while code fields are appended as
                ' stored, so this header's width depends on their stored lengths.
                str = str & Space(40 - Len(dJititaiData.振込依頼人名))
                str = str & C日付.西暦変換(Furikomibi, "yyyyMMdd").Substring(4)
                str = str & dJititaiData.指定金融機関コード
                str = str & dJititaiData.指定金融機関名
                str = str & Space(15 - Len(dJititaiData.指定金融機関名))
                str = str & dJititaiData.指定金融機関支店コード
                str = str & dJititaiData.指定金融機関支店名
                str = str & Space(15 - Len(dJititaiData.指定金融機関支店名))
                str = str & dJititaiData.預金種目
                str = str & dJititaiData.口座番号
                str = str & Space(17)
            End If
            sw.WriteLine(str)


            ' One detail record per array element, written in array order.
            For i = 0 To UBound(dFurikomiData)


                str = ""
                str = str & "2"

                If optType1.Checked Then
                    str = str & "9900"
                    str = str & "ﾕｳﾁｮｷﾞﾝｺｳ"
                    str = str & Space(6)
                    ' Takes characters 2 to 4 of 総合口座記号, so it must be at least 4 characters long
                    ' or Substring throws.
                    str = str & dFurikomiData(i).総合口座記号.Substring(1, 3)
                    str = str & Space(17)
                    str = str & Space(2)
                    str = str & Space(1)

                    ' Normalizes the account number to seven characters by dropping its last
                    ' character and left-padding with zeros: "12345678" → "1234567", "1234567" →
                    ' "0123456", "123456" → "0012345". Other lengths append nothing and shift
                    ' every later field.
                    If Len(dFurikomiData(i).総合口座番号) = 8 Then
                        str = str & dFurikomiData(i).総合口座番号.Substring(0, 7)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 7 Then
                        str = str & "0" & dFurikomiData(i).総合口座番号.Substring(0, 6)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 6 Then
                        str = str & "00" & dFurikomiData(i).総合口座番号.Substring(0, 5)
                    End If

                    ' Names over 30 characters are cut and shorter ones padded to 30; Len counts
                    ' characters, so the Shift_JIS byte width matches only for single-byte
                    ' characters such as half-width katakana.
                    If Len(dFurikomiData(i).氏名) > 30 Then
                        str = str & dFurikomiData(i).氏名.Substring(0, 30)
                    Else
                        str = str & dFurikomiData(i).氏名
                        str = str & Space(30 - Len(dFurikomiData(i).氏名))
                    End If
                    ' Zero-pads the amount to 10 digits: 12345 has length 5, so the loop adds 5
                    ' zeros, giving "0000012345". With 10 or more digits the loop body never runs.
                    For k = 1 To 10 - Len(CStr(dFurikomiData(i).給付額計))
                        str = str & "0"
                    Next
                    str = str & dFurikomiData(i).給付額計
                    str = str & Space(1)


                    ' Only 佐倉市 gets the barcode; appending 20 spaces and taking 20 characters pads
                    ' or truncates it to exactly 20.
                    Select Case dJititaiData.市区町村名
                        Case "佐倉市"
                            str = str & (dFurikomiData(i).バーコード & Space(20)).Substring(0, 20)
                        Case Else
                            str = str & Space(20)
                    End Select

                    str = str & Space(1)
                    str = str & Space(6)
                    str = str & Space(2)

                    Kingaku = Kingaku + dFurikomiData(i).給付額計
                Else
                    ' In the bank layout, 総合口座記号 fills the branch-code position and is written as
                    ' stored.
                    str = str & dFurikomiData(i).金融機関コード
                    str = str & dFurikomiData(i).金融機関名
                    str = str & Space(15 - Len(dFurikomiData(i).金融機関名))
                    str = str & dFurikomiData(i).総合口座記号
                    str = str & dFurikomiData(i).支店名
                    str = str & Space(15 - Len(dFurikomiData(i).支店名))
                    str = str & Space(4)

                    ' Maps "0" to "1" and "1" to "2"; any other code is written unchanged.
                    If dFurikomiData(i).口座種類コード = "0" Then
                        str = str & "1"
                    ElseIf dFurikomiData(i).口座種類コード = "1" Then
                        str = str & "2"
                    Else
                        str = str & dFurikomiData(i).口座種類コード
                    End If

                    str = str & dFurikomiData(i).総合口座番号
                    If Len(dFurikomiData(i).氏名) > 30 Then
                        str = str & dFurikomiData(i).氏名.Substring(0, 30)
                    Else
                        str = str & dFurikomiData(i).氏名
                        str = str & Space(30 - Len(dFurikomiData(i).氏名))
                    End If
                    For k = 1 To 10 - Len(CStr(dFurikomiData(i).給付額計))
                        str = str & "0"
                    Next
                    str = str & dFurikomiData(i).給付額計
                    str = str & Space(1)

                    Select Case dJititaiData.市区町村名
                        Case "佐倉市"
                            str = str & (dFurikomiData(i).バーコード & Space(20)).Substring(0, 20)
                        Case Else
                            str = str & Space(20)
                    End Select

                    str = str & Space(1)
                    str = str & Space(8)

                    Kingaku = Kingaku + dFurikomiData(i).給付額計

                End If
                sw.WriteLine(str)
            Next


            ' Trailer record: "8", a 6-digit count and a 12-digit total, then 101 spaces, for 120
            ' characters; e.g. 3 records totalling 45000 give "8000003000000045000" followed by
            ' the spaces. Both branches pad identically.
            str = ""
            str = str & "8"

            str = str & Format(Kensuu, "000000")

            str = str & Format(Kingaku, "000000000000")

            If optType1.Checked Then
                str = str & Space(101)
            Else
                str = str & Space(101)
            End If

            sw.WriteLine(str)


            ' End record: "9" padded with spaces to 120 characters.
            str = ""
            str = str & "9"


            str = str & Space(119)

            sw.WriteLine(str)

            'ファイルのクローズ
            sw.Close()
            ' sw.Close flushes the buffered text into fs. The Finally block disposes both again,
            ' which also covers the exception path where these Close calls are skipped.
            fs.Close()

            PutFileData = True
        Catch Ex As Exception
            ' ErrorMSG carries the message shown to the user, and mstrエラー内容 carries the exception
            ' text.
            ErrorMSG = "ﾌｧｲﾙ出力時にエラーが発生しました"
            mstrエラー内容 = Ex.Message
        Finally
            If sw IsNot Nothing Then
                sw.Dispose()
            End If

            If fs IsNot Nothing Then
                fs.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Writes the same four-record file as PutFileData, but chooses the detail layout per record:
    ''' the postal layout applies when 金融機関コード is "9900" and 総合口座記号 has 5 characters, and the bank
    ''' layout applies otherwise. optType1 therefore affects only the file name and the header.
    ''' While a bank-layout record is built, it tracks the field being written so the error message
    ''' can name the record number, field and barcode.
    ''' </summary>
    Private Function PutFileDataNew() As Boolean


        Dim str As String
        Dim k As Integer
        Dim i As Long
        ' Both values are reset for each record and set only in the bank branch, so a failure in
        ' the postal branch reports them empty.
        Dim ElementName As String = ""
        Dim ERRValueName As String = "" 'ERR時点の保持値
        mstrエラー内容 = String.Empty
        Dim fs As System.IO.FileStream = Nothing
        Dim sw As System.IO.StreamWriter = Nothing

        Try
            PutFileDataNew = False

            dTempPath = My.Application.Info.DirectoryPath & "\"
            dLogPath = My.Application.Info.DirectoryPath & "\txtlog\"

            '出力用フォルダが存在しない場合は作成
            If Not System.IO.Directory.Exists(dLogPath) Then
                System.IO.Directory.CreateDirectory(dLogPath)
            End If

            Kensuu = UBound(dFurikomiData) + 1
            Kingaku = 0
            If optType1.Checked Then
                dTempFile = dTempPath & dJititaiData.ファイル名
            Else
                dTempFile = dTempPath & dJititaiData.ファイル名2
            End If

            fs = File.Create(dTempFile)

            'ここで文字コードをWindows用のにしておく
            sw = New StreamWriter(fs, System.Text.Encoding.GetEncoding("shift_jis"))
            '最後に改行を入れる
            sw.NewLine = vbCrLf

            '文字列を書き込む
            str = ""
            str = str & "1"
            If optType1.Checked Then
                str = str & "21"
                str = str & Space(11 - Len(dJititaiData.事業主番号))
                str = str & dJititaiData.事業主番号
                str = str & dJititaiData.事業主名
                str = str & Space(40 - Len(dJititaiData.事業主名))
                str = str & C日付.西暦変換(Furikomibi, "yyyyMMdd").Substring(4)
                str = str & "9900"
                str = str & "ﾕｳﾁｮｷﾞﾝｺｳ      "
                str = str & Space(20)
                str = str & Space(6)
                str = str & Space(17)
            Else
                If Len(dJititaiData.ヘッダ種別コード) = 2 Then
                    str = str & dJititaiData.ヘッダ種別コード
                Else
                    str = str & "21"
                End If

                str = str & "0"
                str = str & dJititaiData.委託者コード
                str = str & dJititaiData.振込依頼人名
                str = str & Space(40 - Len(dJititaiData.振込依頼人名))
                str = str & C日付.西暦変換(Furikomibi, "yyyyMMdd").Substring(4)
                str = str & dJititaiData.指定金融機関コード
                str = str & dJititaiData.指定金融機関名
                str = str & Space(15 - Len(dJititaiData.指定金融機関名))
                str = str & dJititaiData.指定金融機関支店コード
                str = str & dJititaiData.指定金融機関支店名
                str = str & Space(15 - Len(dJititaiData.指定金融機関支店名))
                str = str & dJititaiData.預金種目
                str = str & dJititaiData.口座番号
                str = str & Space(17)
            End If
            sw.WriteLine(str)

            For i = 0 To UBound(dFurikomiData)

                str = ""
                str = str & "2"

                '単位明細データのチェック 
                ElementName = "" 'ERR時点のエレメント名保持
                ERRValueName = "" 'ERR時点の保持値
                '部分的金融機関コードチェックだが表記の都合全文記述
                If dFurikomiData(i).金融機関コード = "9900" = True And dFurikomiData(i).総合口座記号.Length = 5 = True Then
                    '郵便貯金の場合
                    str = str & "9900"
                    str = str & "ﾕｳﾁﾖｷﾞﾝｺｳ"
                    str = str & Space(6)

                    ' For these three cities the 3-character symbol is rebuilt from the
                    ' 5-character value: a leading "0" gives characters 2 to 3 plus "9" ("01234" →
                    ' "129"), a leading "1" gives characters 2 to 3 plus "8" ("11234" → "128"),
                    ' and any other leading character keeps characters 2 to 4.
                    Select Case dJititaiData.市区町村名
                        Case "佐倉市", "市川市", "富士宮市"
                            If dFurikomiData(i).総合口座記号.Substring(0, 1) = "0" Then
                                str = str & dFurikomiData(i).総合口座記号.Substring(1, 2) & "9"
                            ElseIf dFurikomiData(i).総合口座記号.Substring(0, 1) = "1" Then
                                str = str & dFurikomiData(i).総合口座記号.Substring(1, 2) & "8"
                            Else
                                str = str & dFurikomiData(i).総合口座記号.Substring(1, 3)
                            End If
                        Case Else
                            str = str & dFurikomiData(i).総合口座記号.Substring(1, 3)
                    End Select

                    str = str & Space(17)

                    str = str & Space(2)


                    ' The same three cities get a one-character flag, "2" when 総合口座記号 starts with
                    ' "0" and "1" otherwise; all other cities get a space.
                    Select Case dJititaiData.市区町村名
                        Case "佐倉市", "市川市", "富士宮市"
                            If dFurikomiData(i).総合口座記号.Substring(0, 1) = "0" Then '口座番号先頭が
                                str = str & "2"
                            Else
                                str = str & "1"
                            End If
                        Case Else
                            str = str & Space(1)
                    End Select

                    If Len(dFurikomiData(i).総合口座番号) = 8 Then
                        str = str & dFurikomiData(i).総合口座番号.Substring(0, 7)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 7 Then
                        str = str & "0" & dFurikomiData(i).総合口座番号.Substring(0, 6)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 6 Then
                        str = str & "00" & dFurikomiData(i).総合口座番号.Substring(0, 5)
                    End If

                    '30文字以上ならとりあえず30文字で出力
                    If Len(dFurikomiData(i).氏名) > 30 Then
                        str = str & dFurikomiData(i).氏名.Substring(0, 30)
                    Else
                        str = str & dFurikomiData(i).氏名
                        str = str & Space(30 - Len(dFurikomiData(i).氏名))
                    End If

                    For k = 1 To 10 - Len(CStr(dFurikomiData(i).給付額計))
                        str = str & "0"
                    Next

                    str = str & dFurikomiData(i).給付額計

                    str = str & Space(1)

                    ' The barcode cities here are 佐倉市, 市川市 and 船橋市, which differ from the city set
                    ' used for the symbol rules above.
                    Select Case dJititaiData.市区町村名
                        Case "佐倉市", "市川市", "船橋市"
                            str = str & (dFurikomiData(i).バーコード & Space(20)).Substring(0, 20)
                        Case Else
                            str = str & Space(20)
                    End Select

                    str = str & Space(1)

                    str = str & Space(6)
                    str = str & Space(2)

                    Kingaku = Kingaku + dFurikomiData(i).給付額計
                Else
                    '郵便貯金ではない場合
                    ERRValueName = dFurikomiData(i).バーコード
                    ElementName = "金融機関コード"
                    str = str & dFurikomiData(i).金融機関コード
                    ElementName = "金融機関名"
                    '15桁こえるなら15文字で出力
                    If dFurikomiData(i).金融機関名.Length > 15 Then
                        str = str & dFurikomiData(i).金融機関名.Substring(0, 15)
                    Else
                        str = str & dFurikomiData(i).金融機関名
                        str = str & Space(15 - Len(dFurikomiData(i).金融機関名))
                    End If
                    ElementName = "支店コード"
                    str = str & dFurikomiData(i).総合口座記号
                    ElementName = "支店名"
                    str = str & dFurikomiData(i).支店名
                    str = str & Space(15 - Len(dFurikomiData(i).支店名))
                    str = str & Space(4)
                    ElementName = "口座種類コード"
                    ' Unknown codes become "4" here, while PutFileData writes them unchanged.
                    If dFurikomiData(i).口座種類コード = "0" Then
                        str = str & "1"
                    ElseIf dFurikomiData(i).口座種類コード = "1" Then
                        str = str & "2"
                    Else
                        str = str & "4"
                    End If
                    ElementName = "総合口座番号"
                    str = str & dFurikomiData(i).総合口座番号
                    ElementName = "氏名"
                    '氏名30文字収容できるので
                    If Len(dFurikomiData(i).氏名) > 30 Then
                        str = str & dFurikomiData(i).氏名.Substring(0, 30)
                    Else
                        str = str & dFurikomiData(i).氏名
                        str = str & Space(30 - Len(dFurikomiData(i).氏名))
                    End If
                    ElementName = "給付額計"
                    For k = 1 To 10 - Len(CStr(dFurikomiData(i).給付額計))
                        str = str & "0"
                    Next
                    str = str & dFurikomiData(i).給付額計
                    str = str & Space(1)
                    ElementName = "バーコード"
                    Select Case dJititaiData.市区町村名
                        Case "佐倉市", "市川市", "船橋市"
                            str = str & (dFurikomiData(i).バーコード & Space(20)).Substring(0, 20)
                        Case Else
                            str = str & Space(20)
                    End Select

                    str = str & Space(1)
                    str = str & Space(8)

                    Kingaku = Kingaku + dFurikomiData(i).給付額計

                End If
                sw.WriteLine(str)
            Next


            str = ""
            str = str & "8"

            str = str & Format(Kensuu, "000000")

            str = str & Format(Kingaku, "000000000000")

            If optType1.Checked Then
                str = str & Space(101)
            Else
                str = str & Space(101)
            End If

            sw.WriteLine(str)


            str = ""
            str = str & "9"

            str = str & Space(119)

            sw.WriteLine(str)

            'ファイルのクローズ
            sw.Close()
            fs.Close()
            PutFileDataNew = True
        Catch Ex As Exception
            ' & binds more loosely than +, so i + 1 is added as a number and the first record
            ' reports "1件目". After the loop finishes, i is UBound + 1, so a failure in the trailer
            ' reports one past the last record.
            ErrorMSG = "ﾌｧｲﾙ出力時にエラーが発生しました" & "(" & i + 1 & "件目:" & ElementName & ":" & ERRValueName & ")"
            mstrエラー内容 = Ex.Message
        Finally
            If sw IsNot Nothing Then
                sw.Dispose()
            End If

            If fs IsNot Nothing Then
                fs.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Delegates to gobjDB.RsSelect, which fills objRecordSet ByRef, and passes the timeout through
    ''' with a default of 180. On failure it copies the database object's エラー内容 into mstrエラー内容, the
    ''' same field the file writers use.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As Recordset, _
                           Optional ByVal intCommandTimeout As Integer = 180) As Boolean

        Dim mblnRet As Boolean = False
        With mdlメイン.gobjDB
            mblnRet = .RsSelect(strSql, objRecordSet, intCommandTimeout)
            If Not mblnRet Then
                mstrエラー内容 = .エラー内容
            End If
        End With

        Return mblnRet

    End Function
    Private Sub cmd戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd戻る.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' One handler serves three buttons, and the target text box is chosen by comparing the
    ''' sender's Name.
    ''' </summary>
    Private Sub cmdカレンダー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdカレンダー.Click, _
                                                                                             cmdカレンダー開始.Click, _
                                                                                             cmdカレンダー終了.Click

        Dim objカレンダー As New frmカレンダー
        Dim objTextBox As TextBox
        Dim dtmDate As Date
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            objTextBox = txt日付開始
        ElseIf CType(sender, Button).Name = cmdカレンダー終了.Name Then
            objTextBox = txt日付終了
        Else
            objTextBox = txt振込予定日
        End If

        With objカレンダー
            ' The calendar is preselected only when the box already holds a parsable date;
            ' otherwise it keeps its own default.
            If C日付.TryParse(objTextBox.Text, dtmDate) Then
                .選択日付 = dtmDate
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The box is written back in Japanese-era format only on OK; Cancel leaves it
                ' unchanged.
                objTextBox.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' Forms shown with ShowDialog are not disposed when closed, so Dispose is called
        ' explicitly.
        objカレンダー.Dispose()
        objカレンダー = Nothing

    End Sub
    ''' <summary>
    ''' Copies the generated file str作成ファイル to a path the user picks. Returns True only when the
    ''' dialog was confirmed and the copy succeeded. A cancelled dialog returns False with no
    ''' message because ファイル保存 clears strエラー情報.
    ''' </summary>
    Private Function SaveData(ByVal str作成ファイル As String) As Boolean

        Dim blnRet As Boolean = False
        Dim bln保存 As Boolean

        Dim tmpFilename As String

        '・ファイルに出力
        'ファイルは必ず同じフォルダに作成されているため、パスはいじっていません
        If optType1.Checked Then
            tmpFilename = dJititaiData.ファイル名
        Else
            tmpFilename = dJititaiData.ファイル名2
        End If

        ' tmpFilename goes in as a bare file name and, being ByRef, comes back as the chosen full
        ' path, or "" on cancel.
        blnRet = ファイル保存(gobjIni情報.ExcelFolder, tmpFilename)

        If blnRet Then
            Try
                FileCopy(str作成ファイル, tmpFilename)
                メッセージ表示_情報("ファイルを保存しました。", "ファイル保存")
                ' Reached only after FileCopy succeeds, so a failed copy leaves the result False
                ' even though the dialog was confirmed.
                bln保存 = blnRet
            Catch EX As Exception
                メッセージ表示_エラー("ファイル出力時にエラーが発生しました" & vbCrLf & _
                         "(" & EX.Message & ")", "")        'システムエラーの場合は、詳細を保持する
            End Try
        ElseIf strエラー情報 <> "" Then
            メッセージ表示_エラー("ファイル出力時にエラーが発生しました" & vbCrLf & _
                     "(" & strエラー情報 & ")", "")        'システムエラーの場合は、詳細を保持する
        End If

        Return bln保存

    End Function

    ''' <summary>
    ''' Shows a save dialog opened at str保存先フォルダー with str保存ファイル名 proposed. OK writes the full
    ''' chosen path back through the ByRef parameter. Cancel empties both the name and strエラー情報. An
    ''' exception stores its message in strエラー情報 and returns False.
    ''' </summary>
    Private Function ファイル保存(ByVal str保存先フォルダー As String, _
                                  ByRef str保存ファイル名 As String) As Boolean

        Dim blnRet As Boolean = False
        Dim SaveFileDialog1 As New SaveFileDialog

        Try

            With SaveFileDialog1
                .Title = "ファイル出力先の選択"
                .Filter = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
                .FilterIndex = 1
                .FileName = str保存ファイル名
                .InitialDirectory = str保存先フォルダー
                ' RestoreDirectory puts the process's current directory back after the dialog
                ' closes, so later relative paths still resolve as before.
                .RestoreDirectory = True

                Select Case .ShowDialog
                    Case System.Windows.Forms.DialogResult.OK
                        str保存ファイル名 = .FileName
                        blnRet = True
                    Case System.Windows.Forms.DialogResult.Cancel
                        str保存ファイル名 = ""
                        strエラー情報 = ""
                        blnRet = False
                End Select

            End With

        Catch ex As Exception
            ' This message is what SaveData shows when the dialog itself fails.
            strエラー情報 = ex.Message
        Finally
        End Try


        Return blnRet

    End Function
    Private Sub txt出力件数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt出力件数.KeyPress


        ' Keys the numeric-input check rejects are marked as handled, so they never reach the text
        ' box.
        If 数字フィールド入力チェック(e.KeyChar) = False Then
            e.Handled = True
        End If

    End Sub
End Class
